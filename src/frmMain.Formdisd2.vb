' Fills a new formula display form from one tbMain row, which the shared field value selects. The
' method first splits the row's comma-separated unit IDs into the shared arrays arrUnitID and
' arrUnitName, looking up each name in tbUnits. It then shows a frmFormulaDisp1 and hides and
' clears all eight of its input rows and eight output rows. Only the rows whose names are set in
' the row are shown, each labelled with its unit. All queries go through the shared connection
' con, and the recordsets, counters and arrays it uses are fields of frmMain.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' flap11 is set to 1 before any check, so it is already 1 even when the method leaves early
    ''' because the selection or the group is empty.
    ''' </summary>
    Private Sub formdisd2()
        Dim lblid As String
        Dim ch As String
        flap11 = 1
        ' Any error lands in the Catch, which shows its message. This includes a missing tbMain
        ' row and CLng on a non-numeric token. The calculation form may already be showing with
        ' only some fields filled.
        Try
            ' Both checks come before any database access, so an empty selection or group ends the
            ' method without opening a recordset or a form.
            If Len(lblDisplay.Text) = 0 Then
                MsgBox("No Items Selected", MsgBoxStyle.OkOnly, "EngCalc - Northwind Labs")
                Exit Sub
            End If
            If (Len(Trim(cbGroup.Text)) = 0) Then
                ' Either button ends the method, because the result of MsgBox is not read.
                MsgBox("Group is not Selected", MsgBoxStyle.OkCancel, "EngCalc - Northwind Labs")
                Exit Sub
            End If
            ' strUnitsCSV is cleared first, so a failed read below does not leave the previous
            ' formula's list in place.
            strUnitsCSV = ""
            Dim charPos As Integer
            strformName = "a"
            rec1 = New InTheHand.AdoceNet.Recordset
            ' Single quotes in value are doubled so the ID stays inside the SQL string literal.
            ' Field 37 of this row holds the unit list that is parsed below.
            rec1.Open("select * from tbMain where ID =  '" & Replace(value, "'", "''") & "'", con)
            strUnitsCSV = rec1.Fields(37).Value
            charPos = 1
            Z = 0
            ' Walks the list one character at a time and builds lblid until a comma is reached.
            ' Each comma stores the finished token in slot Z and moves Z on. Only tokens followed
            ' by a comma are stored, so any text after the last comma is never used. Example:
            ' "12,9999,7," fills slot 0 with unit 12, leaves slot 1 unwritten and fills slot 2
            ' with unit 7, ending with Z = 3.
            Do While charPos <= Len(Trim(strUnitsCSV))
                ch = Mid(strUnitsCSV, charPos, 1)
                Select Case ch
                    Case ","
                        ' The token 9999 reserves a slot without a unit. Z still advances, so the
                        ' units that follow keep their positions, but arrUnitID and arrUnitName
                        ' are not written for that slot.
                        If (lblid = "9999") Then
                            Z = Z + 1
                            charPos = charPos + 1
                            lblid = ""
                        Else
                            ' CLng throws on a token that is not numeric, which sends control to
                            ' the Catch before the form is created.
                            arrUnitID(Z) = CLng(lblid)
                            rec2 = New InTheHand.AdoceNet.Recordset
                            ' Each stored ID costs one tbUnits query. Field 1 is UName, following
                            ' the column order in the select.
                            rec2.Open("Select UID,UName from tbUnits where UID = '" & lblid & "' ", con)
                            arrUnitName(Z) = rec2.Fields(1).Value
                            rec2.Close()
                            Z = Z + 1
                            charPos = charPos + 1
                            lblid = ""
                        End If
                    Case Else
                        ' Every character other than a comma, spaces included, is appended to the
                        ' current token.
                        lblid = lblid + Mid(strUnitsCSV, charPos, 1)
                        charPos = charPos + 1
                End Select
            Loop
            ' The form is shown here, before its title and rows are set from the row read next.
            Dim frmF As New frmFormulaDisp1
            frmF.Show()
            rec3 = New InTheHand.AdoceNet.Recordset
            ' The same tbMain row is read again into rec3, which supplies every display field from
            ' here on.
            rec3.Open("Select * from tbMain where ID = '" & Replace(value, "'", "''") & "'", con)
            Dim bunit As Integer
            ' bunit, read from field 3, is the index in arrUnitName where the output units start.
            ' The same field also decides x below.
            bunit = rec3.Fields(3).Value
            ' strformName changes from "a" to "b" only after Show has run, so any code reached
            ' during Show still sees "a".
            strformName = "b"
            lngColNo = 0
            frmF.lblTitle.Text = rec3.Fields(2).Value

            frmF.Label1.Text = rec3.Fields(2).Value
            ' x is 351 when field 3 is 3 or less and 117 otherwise, since both remaining branches
            ' give 117. Example: field 3 = 2 gives 351, and field 3 = 5 or 8 gives 117.
            If rec3.Fields(3).Value <= 3 Then
                x = 351
            Else
                If rec3.Fields(3).Value <= 6 Then
                    x = 117
                Else
                    x = 117
                End If
            End If
            ' All sixteen rows start hidden, and the blocks below show only the slots the row
            ' fills.
            frmF.txtValues1.Visible = False
            frmF.txtValues2.Visible = False
            frmF.txtValues3.Visible = False
            frmF.txtValues4.Visible = False
            frmF.txtValues5.Visible = False
            frmF.txtValues6.Visible = False
            frmF.txtValues7.Visible = False
            frmF.txtValues8.Visible = False
            frmF.lblValues1.Visible = False
            frmF.lblValues2.Visible = False
            frmF.lblValues3.Visible = False
            frmF.lblValues4.Visible = False
            frmF.lblValues5.Visible = False
            frmF.lblValues6.Visible = False
            frmF.lblValues7.Visible = False
            frmF.lblValues8.Visible = False
            frmF.txtValOP1.Visible = False
            frmF.txtValOP2.Visible = False
            frmF.txtValOP3.Visible = False
            frmF.txtValOP4.Visible = False
            frmF.txtValOP5.Visible = False
            frmF.txtValOP6.Visible = False
            frmF.txtValOP7.Visible = False
            frmF.txtValOP8.Visible = False
            frmF.bunit1.Visible = False
            frmF.bunit2.Visible = False
            frmF.bunit3.Visible = False
            frmF.bunit4.Visible = False
            frmF.bunit5.Visible = False
            frmF.bunit6.Visible = False
            frmF.bunit7.Visible = False
            frmF.bunit8.Visible = False
            frmF.lblValO1.Visible = False
            frmF.lblValO2.Visible = False
            frmF.lblValO3.Visible = False
            frmF.lblValO4.Visible = False
            frmF.lblValO5.Visible = False
            frmF.lblValO6.Visible = False
            frmF.lblValO7.Visible = False
            frmF.lblValO8.Visible = False
            ' Texts are cleared as well, so every row starts empty whatever its controls held
            ' before.
            frmF.txtValues1.Text = ""
            frmF.txtValues2.Text = ""
            frmF.txtValues3.Text = ""
            frmF.txtValues4.Text = ""
            frmF.txtValues5.Text = ""
            frmF.txtValues6.Text = ""
            frmF.txtValues7.Text = ""
            frmF.txtValues8.Text = ""
            frmF.txtValOP1.Text = ""
            frmF.txtValOP2.Text = ""
            frmF.txtValOP3.Text = ""
            frmF.txtValOP4.Text = ""
            frmF.txtValOP5.Text = ""
            frmF.txtValOP6.Text = ""
            frmF.txtValOP7.Text = ""
            frmF.txtValOP8.Text = ""
            frmF.lblValO1.Text = ""
            frmF.lblValO2.Text = ""
            frmF.lblValO3.Text = ""
            frmF.lblValO4.Text = ""
            frmF.lblValO5.Text = ""
            frmF.lblValO6.Text = ""
            frmF.lblValO7.Text = ""
            frmF.lblValO8.Text = ""
            frmF.lblValues1.Text = ""
            frmF.lblValues2.Text = ""
            frmF.lblValues3.Text = ""
            frmF.lblValues4.Text = ""
            frmF.lblValues5.Text = ""
            frmF.lblValues6.Text = ""
            frmF.lblValues7.Text = ""
            frmF.lblValues8.Text = ""
            I = 0
            ' A name of "0", or an empty one, marks an unused slot, which stays hidden. Input n is
            ' labelled with the unit in arrUnitName(n - 1).
            If rec3.Fields(5).Value.ToString <> "0" Then
                ' The first half repeats the outer test. The second half also rejects an empty
                ' name, because in VB a String compared with Nothing is equal when it is empty.
                If Not (rec3.Fields(5).Value.ToString = Nothing) And Not (rec3.Fields(5).Value.ToString = "0") Then
                    ' Names of 26 to 49 trimmed characters get a label height of 28. Shorter
                    ' names, and names of 50 characters or more, keep the height the label already
                    ' has.
                    If Len(Trim(CStr(rec3.Fields(5).Value))) > 25 And Len(Trim(CStr(rec3.Fields(5).Value))) < 50 Then
                        frmF.lblValues1.Height = 28
                    End If
                    ' Example: an input name Length with arrUnitName(0) = m gives the label
                    ' "Length (m)". A slot reserved by 9999 adds nothing between the brackets,
                    ' giving "Length ()".
                    frmF.lblValues1.Text = rec3.Fields(5).Value & " (" & arrUnitName(0) & ")"
                    frmF.lblValues1.Visible = True
                    frmF.txtValues1.Visible = True
                    frmF.bunit1.Visible = True
                End If
            End If
            ' Input slots 2 to 8 repeat the same steps for fields 6 to 12, each using the next
            ' entry of arrUnitName.
            If rec3.Fields(6).Value.ToString <> "0" Then
                If Not (rec3.Fields(6).Value.ToString = Nothing) And Not (rec3.Fields(6).Value.ToString = "0") Then
                    If Len(Trim(CStr(rec3.Fields(6).Value))) > 25 And Len(Trim(CStr(rec3.Fields(6).Value))) < 50 Then
                        frmF.lblValues2.Height = 28
                    End If
                    frmF.lblValues2.Text = rec3.Fields(6).Value & " (" & arrUnitName(1) & ")"
                    frmF.lblValues2.Visible = True
                    frmF.txtValues2.Visible = True
                    frmF.bunit2.Visible = True
                End If
            End If
            If rec3.Fields(7).Value.ToString <> "0" Then
                If Not (rec3.Fields(7).Value.ToString = Nothing) And Not (rec3.Fields(7).Value.ToString = "0") Then
                    If Len(Trim(CStr(rec3.Fields(7).Value))) > 25 And Len(Trim(CStr(rec3.Fields(7).Value))) < 50 Then
                        frmF.lblValues3.Height = 28
                    End If
                    frmF.lblValues3.Text = rec3.Fields(7).Value & " (" & arrUnitName(2) & ")"
                    frmF.lblValues3.Visible = True
                    frmF.txtValues3.Visible = True
                    frmF.bunit3.Visible = True
                End If
            End If
            If rec3.Fields(8).Value.ToString <> "0" Then
                If Not (rec3.Fields(8).Value.ToString = Nothing) And Not (rec3.Fields(8).Value.ToString = "0") Then
                    If Len(Trim(CStr(rec3.Fields(8).Value))) > 25 And Len(Trim(CStr(rec3.Fields(8).Value))) < 50 Then
                        frmF.lblValues4.Height = 28
                    End If
                    frmF.lblValues4.Text = rec3.Fields(8).Value & " (" & arrUnitName(3) & ")"
                    frmF.lblValues4.Visible = True
                    frmF.txtValues4.Visible = True
                    frmF.bunit4.Visible = True
                End If
            End If
            If rec3.Fields(9).Value.ToString <> "0" Then
                If Not (rec3.Fields(9).Value.ToString = Nothing) And Not (rec3.Fields(9).Value.ToString = "0") Then
                    If Len(Trim(CStr(rec3.Fields(9).Value))) > 25 And Len(Trim(CStr(rec3.Fields(9).Value))) < 50 Then
                        frmF.lblValues5.Height = 28
                    End If
                    frmF.lblValues5.Text = rec3.Fields(9).Value & " (" & arrUnitName(4) & ")"
                    frmF.lblValues5.Visible = True
                    frmF.txtValues5.Visible = True
                    frmF.bunit5.Visible = True
                End If
            End If
            If rec3.Fields(10).Value.ToString <> "0" Then
                If Not (rec3.Fields(10).Value.ToString = Nothing) And Not (rec3.Fields(10).Value.ToString = "0") Then
                    If Len(Trim(CStr(rec3.Fields(10).Value))) > 25 And Len(Trim(CStr(rec3.Fields(10).Value))) < 50 Then
                        frmF.lblValues6.Height = 28
                    End If
                    frmF.lblValues6.Text = rec3.Fields(10).Value & " (" & arrUnitName(5) & ")"
                    frmF.lblValues6.Visible = True
                    frmF.txtValues6.Visible = True
                    frmF.bunit6.Visible = True
                End If
            End If
            If rec3.Fields(11).Value.ToString <> "0" Then
                If Not (rec3.Fields(11).Value.ToString = Nothing) And Not (rec3.Fields(11).Value.ToString = "0") Then
                    If Len(Trim(CStr(rec3.Fields(11).Value))) > 25 And Len(Trim(CStr(rec3.Fields(11).Value))) < 50 Then
                        frmF.lblValues7.Height = 28
                    End If
                    frmF.lblValues7.Text = rec3.Fields(11).Value & " (" & arrUnitName(6) & ")"
                    frmF.lblValues7.Visible = True
                    frmF.txtValues7.Visible = True
                    frmF.bunit7.Visible = True
                End If
            End If
            If rec3.Fields(12).Value.ToString <> "0" Then
                If Not (rec3.Fields(12).Value.ToString = Nothing) And Not (rec3.Fields(12).Value.ToString = "0") Then
                    If Len(Trim(CStr(rec3.Fields(12).Value))) > 25 And Len(Trim(CStr(rec3.Fields(12).Value))) < 50 Then
                        frmF.lblValues8.Height = 28
                    End If
                    frmF.lblValues8.Text = rec3.Fields(12).Value & " (" & arrUnitName(7) & ")"
                    frmF.lblValues8.Visible = True
                    frmF.txtValues8.Visible = True
                    frmF.bunit8.Visible = True
                End If
            End If
            '''''Result
            If rec3.Fields(21).Value.ToString <> "0" Then
                ' Outputs use fields 21 to 28 and take their units from arrUnitName starting at
                ' bunit rather than 0. Their labels keep a fixed height, and no bunit control is
                ' shown for them.
                If Not (rec3.Fields(21).Value.ToString = Nothing) And Not (rec3.Fields(21).Value.ToString = "0") Then
                    ' Example: with bunit = 3, three input units occupy slots 0 to 2. Output 1
                    ' then shows arrUnitName(3), the fourth stored token, and output 8 shows
                    ' arrUnitName(10).
                    frmF.lblValO1.Text = rec3.Fields(21).Value & " (" & arrUnitName(bunit) & ")"
                    frmF.lblValO1.Visible = True
                    frmF.txtValOP1.Visible = True
                End If
            End If
            If rec3.Fields(22).Value.ToString <> "0" Then
                If Not (rec3.Fields(22).Value.ToString = Nothing) And Not (rec3.Fields(22).Value.ToString = "0") Then
                    frmF.lblValO2.Text = rec3.Fields(22).Value & " (" & arrUnitName(bunit + 1) & ")"
                    frmF.lblValO2.Visible = True
                    frmF.txtValOP2.Visible = True
                End If
            End If
            If rec3.Fields(23).Value.ToString <> "0" Then
                If Not (rec3.Fields(23).Value.ToString = Nothing) And Not (rec3.Fields(23).Value.ToString = "0") Then
                    frmF.lblValO3.Text = rec3.Fields(23).Value & " (" & arrUnitName(bunit + 2) & ")"
                    frmF.lblValO3.Visible = True
                    frmF.txtValOP3.Visible = True
                End If
            End If
            If rec3.Fields(24).Value.ToString <> "0" Then
                If Not (rec3.Fields(24).Value.ToString = Nothing) And Not (rec3.Fields(24).Value.ToString = "0") Then
                    frmF.lblValO4.Text = rec3.Fields(24).Value & " (" & arrUnitName(bunit + 3) & ")"
                    frmF.lblValO4.Visible = True
                    frmF.txtValOP4.Visible = True
                End If
            End If
            If rec3.Fields(25).Value.ToString <> "0" Then
                If Not (rec3.Fields(25).Value.ToString = Nothing) And Not (rec3.Fields(25).Value.ToString = "0") Then
                    frmF.lblValO5.Text = rec3.Fields(25).Value & " (" & arrUnitName(bunit + 4) & ")"
                    frmF.lblValO5.Visible = True
                    frmF.txtValOP5.Visible = True
                End If
            End If
            If rec3.Fields(26).Value.ToString <> "0" Then
                If Not (rec3.Fields(26).Value.ToString = Nothing) And Not (rec3.Fields(26).Value.ToString = "0") Then
                    frmF.lblValO6.Text = rec3.Fields(26).Value & " (" & arrUnitName(bunit + 5) & ")"
                    frmF.lblValO6.Visible = True
                    frmF.txtValOP6.Visible = True
                End If
            End If
            If rec3.Fields(27).Value.ToString <> "0" Then
                If Not (rec3.Fields(27).Value.ToString = Nothing) And Not (rec3.Fields(27).Value.ToString = "0") Then
                    frmF.lblValO7.Text = rec3.Fields(27).Value & " (" & arrUnitName(bunit + 6) & ")"
                    frmF.lblValO7.Visible = True
                    frmF.txtValOP7.Visible = True
                End If
            End If
            If rec3.Fields(28).Value.ToString <> "0" Then
                If Not (rec3.Fields(28).Value.ToString = Nothing) And Not (rec3.Fields(28).Value.ToString = "0") Then
                    frmF.lblValO8.Text = rec3.Fields(28).Value & " (" & arrUnitName(bunit + 7) & ")"
                    frmF.lblValO8.Visible = True
                    frmF.txtValOP8.Visible = True
                End If
            End If
            ' These Close calls run only when every step above has succeeded. If any step throws,
            ' control moves to the Catch and the calls that remain are skipped.
            rec1.Close()
            rec4.Close()
            rec2.Close()
            rec3.Close()
            rec5.Close()
            rec6.Close()

        Catch ex As Exception
            ' Only the message is shown and the exception is not rethrown, so the caller carries
            ' on as if the method had returned normally.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EngCalc - Northwind Labs")
        Finally
            ' Slots 0 to 16 are reset, so the next formula starts without the unit names and IDs
            ' parsed here, after a failure too.
            For Z = 0 To 16
                arrUnitName(Z) = Nothing
                arrUnitID(Z) = 0
            Next Z
        End Try

    End Sub
End Class
