Imports InTheHand.AdoceNet
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the selected formula's record and unit names, then opens frmFormulaDisp1 showing only
    ''' the input and output rows that the record fills in, each labelled with its unit. Any
    ''' exception ends the routine with its message, leaving the form however far it got.
    ''' </summary>
    Private Sub formdisd1()
        ' flap11 is set before the checks, so it is 1 even when the routine stops at one of the
        ' checks below.
        flap11 = 1
        Try
            ' Exit Sub inside the Try still runs the Finally block, so the unit arrays are cleared
            ' on this early return too.
            If Len(Me.lblDisplay.Text) = 0 Then
                MsgBox("No Items Selected", MsgBoxStyle.OkOnly, "EngCalc - CYVELOR Tech")
                Exit Sub
            End If

            If Len(Trim(Me.cbGroup.Text)) = 0 Then
                ' Whichever button is pressed, the routine stops here.
                MsgBox("Group is not Selected", MsgBoxStyle.OkCancel, "EngCalc - CYVELOR Tech")
                Exit Sub
            End If
            strUnitsCSV = ""
            ' strformName is set to "a" here and to "b" once the display record is loaded; both
            ' values go into a shared field of frmMain.
            strformName = "a"
            Dim strCount As Integer
            rec1 = New Recordset
            ' Doubling single quotes keeps an apostrophe in value from ending the SQL literal.
            ' Field 37 of this row holds the unit IDs as one comma-separated string.
            rec1.Open("select * from tbMain where ID =  '" & Replace(value, "'", "''") & "'", con)
            strUnitsCSV = rec1.Fields(37).Value
            Dim picup As String
            strCount = 1
            Z = 0
            ' The trailing comma makes the last token pass through the "," branch. Example:
            ' "4,9999,12" becomes "4,9999,12,", which puts unit 4 in slot 0, leaves slot 1 empty
            ' and puts unit 12 in slot 2, with Z ending at 3.
            strUnitsCSV = strUnitsCSV + ","
            Do While strCount <= Len(Trim(strUnitsCSV))
                ' Mid is 1-based, so strCount starts at 1 and moves one character per pass.
                Dim pic As String = Mid(strUnitsCSV, strCount, 1)
                Select Case pic
                    Case ","

                        ' The token 9999 marks a position with no unit. Z still advances so later
                        ' units keep their positions, but both arrays stay empty for that slot.
                        ' picup starts as Nothing, which concatenates like an empty string.
                        If picup = "9999" Then
                            Z = Z + 1
                            strCount = strCount + 1
                            picup = ""
                        Else
                            ' CLng needs a numeric token. An empty token, as from two adjacent
                            ' commas, or a token with letters throws and ends the routine through
                            ' the Catch. More tokens than array slots throw the same way.
                            arrUnitID(Z) = CLng(picup)
                            rec2 = New Recordset
                            ' The unit ID is matched as a quoted string, and Fields(1) is UName,
                            ' the second selected column.
                            rec2.Open("Select UID,UName from tbUnits where UID = '" & Replace(picup, "'", "''") & "' ", con)
                            arrUnitName(Z) = rec2.Fields(1).Value
                            rec2.Close()
                            Z = Z + 1
                            strCount = strCount + 1
                            picup = ""

                        End If
                    Case Else
                        ' Any character other than a comma, spaces included, is appended to the
                        ' current token.
                        picup = picup + Mid(strUnitsCSV, strCount, 1)
                        strCount = strCount + 1
                End Select
            Loop


            'formatting of forms & display of values
            Dim opUnit As Integer
            ' The window is shown before its rows are set up, so the changes below happen on a
            ' visible form.
            Dim frmF As New frmFormulaDisp1

            'START OF DISPLAY FORMULA 1
            frmF.Show()
            'Load formula 'a'
            rec3 = New Recordset
            ' rec3 reads the same row as rec1, and its fields drive everything shown on frmF.
            rec3.Open("Select * from tbMain where ID = '" & Replace(value, "'", "''") & "'", con)

            'Load the Unit for operational values to be assigned
            opUnit = rec3.Fields(3).Value

            strformName = "b"
            lngColNo = 0
            ' Field 2 supplies the text of both the title and Label1.
            frmF.lblTitle.Text = rec3.Fields(2).Value
            frmF.Label1.Text = rec3.Fields(2).Value

            ' x depends only on field 3: a value of 3 or less gives 351 and anything higher gives
            ' 117, so 2 yields 351 and 5 yields 117. x is a shared field and this routine does not
            ' read it.
            If CInt(rec3.Fields(3).Value) <= 3 Then
                x = 351
            ElseIf CInt(rec3.Fields(3).Value) <= 6 Then
                x = 117
            Else
                x = 117
            End If

            ' Every row starts hidden and blank, so only the rows whose name fields are filled
            ' below become visible.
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
            ' Fields 5 to 12 hold the eight input names and pair with unit slots 0 to 7. A
            ' database null becomes an empty string through ToString, so it counts as unfilled,
            ' while a name made only of spaces still shows the row.
            If rec3.Fields(5).Value.ToString <> vbNullString Then
                ' Names of 26 to 49 characters after trimming get a label height of 28. A
                ' 30-character name gets 28, while names of 25 or 50 characters keep the designer
                ' height.
                If Len(Trim(rec3.Fields(5).Value)) > 25 And Len(Trim(rec3.Fields(5).Value)) < 50 Then
                    frmF.lblValues1.Height = 28
                End If
                ' If 9999 skipped this slot, arrUnitName(0) is Nothing and the label text ends
                ' with " ()".
                frmF.lblValues1.Text = rec3.Fields(5).Value & " (" & arrUnitName(0) & ")"
                frmF.lblValues1.Visible = True
                frmF.txtValues1.Visible = True
                frmF.bunit1.Visible = True
            End If

            ' Rows 2 to 8 repeat the first row's steps, each with the next input field and the
            ' next unit slot.
            If rec3.Fields(6).Value.ToString <> vbNullString Then
                If Len(Trim(rec3.Fields(6).Value)) > 25 And Len(Trim(rec3.Fields(6).Value)) < 50 Then
                    frmF.lblValues2.Height = 28
                End If
                frmF.lblValues2.Text = rec3.Fields(6).Value & " (" & arrUnitName(1) & ")"
                frmF.lblValues2.Visible = True
                frmF.txtValues2.Visible = True
                frmF.bunit2.Visible = True
            End If
            If rec3.Fields(7).Value.ToString <> vbNullString Then
                If Len(Trim(rec3.Fields(7).Value)) > 25 And Len(Trim(rec3.Fields(7).Value)) < 50 Then
                    frmF.lblValues3.Height = 28
                End If
                frmF.lblValues3.Text = rec3.Fields(7).Value & " (" & arrUnitName(2) & ")"
                frmF.lblValues3.Visible = True
                frmF.txtValues3.Visible = True
                frmF.bunit3.Visible = True
            End If
            If rec3.Fields(8).Value.ToString <> vbNullString Then
                If Len(Trim(rec3.Fields(8).Value)) > 25 And Len(Trim(rec3.Fields(8).Value)) < 50 Then
                    frmF.lblValues4.Height = 28
                End If
                frmF.lblValues4.Text = rec3.Fields(8).Value & " (" & arrUnitName(3) & ")"
                frmF.lblValues4.Visible = True
                frmF.txtValues4.Visible = True
                frmF.bunit4.Visible = True
            End If
            If rec3.Fields(9).Value.ToString <> vbNullString Then
                If Len(Trim(rec3.Fields(9).Value)) > 25 And Len(Trim(rec3.Fields(9).Value)) < 50 Then
                    frmF.lblValues5.Height = 28
                End If
                frmF.lblValues5.Text = rec3.Fields(9).Value & " (" & arrUnitName(4) & ")"
                frmF.lblValues5.Visible = True
                frmF.txtValues5.Visible = True
                frmF.bunit5.Visible = True
            End If
            If rec3.Fields(10).Value.ToString <> vbNullString Then
                If Len(Trim(rec3.Fields(10).Value)) > 25 And Len(Trim(rec3.Fields(10).Value)) < 50 Then
                    frmF.lblValues6.Height = 28
                End If
                frmF.lblValues6.Text = rec3.Fields(10).Value & " (" & arrUnitName(5) & ")"
                frmF.lblValues6.Visible = True
                frmF.txtValues6.Visible = True
                frmF.bunit6.Visible = True
            End If
            If rec3.Fields(11).Value.ToString <> vbNullString Then
                If Len(Trim(rec3.Fields(11).Value)) > 25 And Len(Trim(rec3.Fields(11).Value)) < 50 Then
                    frmF.lblValues7.Height = 28
                End If
                frmF.lblValues7.Text = rec3.Fields(11).Value & " (" & arrUnitName(6) & ")"
                frmF.lblValues7.Visible = True
                frmF.txtValues7.Visible = True
                frmF.bunit7.Visible = True
            End If
            If rec3.Fields(12).Value.ToString <> vbNullString Then
                If Len(Trim(rec3.Fields(12).Value)) > 25 And Len(Trim(rec3.Fields(12).Value)) < 50 Then
                    frmF.lblValues8.Height = 28
                End If
                ' The eighth input row reads slot 7, so the input rows never read past that slot.
                frmF.lblValues8.Text = rec3.Fields(12).Value & " (" & arrUnitName(7) & ")"
                frmF.lblValues8.Visible = True
                frmF.txtValues8.Visible = True
                frmF.bunit8.Visible = True
            End If

            'Load Operational Values
            If rec3.Fields(21).Value.ToString <> vbNullString Then
                ' Output rows take consecutive slots starting at opUnit. With opUnit = 3, output 1
                ' reads slot 3 and output 8 reads slot 10. If opUnit + 7 is past the end of the
                ' array, the exception ends the routine through the Catch, which shows it.
                frmF.lblValO1.Text = rec3.Fields(21).Value & " (" & arrUnitName(opUnit) & ")"
                frmF.lblValO1.Visible = True
                frmF.txtValOP1.Visible = True
            End If
            ' Output rows keep the designer height of their labels whatever the name length, and
            ' they have no unit control to show.
            If rec3.Fields(22).Value.ToString <> vbNullString Then
                frmF.lblValO2.Text = rec3.Fields(22).Value & " (" & arrUnitName(opUnit + 1) & ")"
                frmF.lblValO2.Visible = True
                frmF.txtValOP2.Visible = True
            End If
            If rec3.Fields(23).Value.ToString <> vbNullString Then
                frmF.lblValO3.Text = rec3.Fields(23).Value & " (" & arrUnitName(opUnit + 2) & ")"
                frmF.lblValO3.Visible = True
                frmF.txtValOP3.Visible = True
            End If
            If rec3.Fields(24).Value.ToString <> vbNullString Then
                frmF.lblValO4.Text = rec3.Fields(24).Value & " (" & arrUnitName(opUnit + 3) & ")"
                frmF.lblValO4.Visible = True
                frmF.txtValOP4.Visible = True
            End If
            If rec3.Fields(25).Value.ToString <> vbNullString Then
                frmF.lblValO5.Text = rec3.Fields(25).Value & " (" & arrUnitName(opUnit + 4) & ")"
                frmF.lblValO5.Visible = True
                frmF.txtValOP5.Visible = True
            End If
            If rec3.Fields(26).Value.ToString <> vbNullString Then
                frmF.lblValO6.Text = rec3.Fields(26).Value & " (" & arrUnitName(opUnit + 5) & ")"
                frmF.lblValO6.Visible = True
                frmF.txtValOP6.Visible = True
            End If
            If rec3.Fields(27).Value.ToString <> vbNullString Then
                frmF.lblValO7.Text = rec3.Fields(27).Value & " (" & arrUnitName(opUnit + 6) & ")"
                frmF.lblValO7.Visible = True
                frmF.txtValOP7.Visible = True
            End If
            If rec3.Fields(28).Value.ToString <> vbNullString Then
                frmF.lblValO8.Text = rec3.Fields(28).Value & " (" & arrUnitName(opUnit + 7) & ")"
                frmF.lblValO8.Visible = True
                frmF.txtValOP8.Visible = True
            End If

            ' The first Close that throws sends control to the Catch and skips the closes after
            ' it. rec4, rec5 and rec6 are not opened in this routine, so each must already hold an
            ' object from elsewhere or this step throws.
            rec1.Close()
            rec4.Close()
            rec2.Close()
            rec3.Close()
            rec5.Close()
            rec6.Close()
        Catch ex As Exception
            ' Errors from any step, including the unit parsing and the closes above, are reported
            ' here and not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "EngCalc - CYVELOR Tech")
        Finally
            ' Clears all 17 slots so the next formula starts empty, after a failure too. Otherwise
            ' a slot skipped by 9999 would show a unit name left over from an earlier formula.
            For Z = 0 To 16
                ' Z is the same shared counter the parser used, and this loop leaves it at 17.
                arrUnitName(Z) = Nothing
                arrUnitID(Z) = Nothing
            Next
        End Try

    End Sub


End Class
