Imports InTheHand.AdoceNet

Partial Public Class frmFormulaDisp1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the input chosen by strnum from the unit picked in lstbox to the unit with ID
    ''' strval2. It then shows the result and updates that input's label. Finally it hides lstbox
    ''' and Panel4 and shows TabControl1.
    ''' </summary>
    Private Sub butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butok.Click
        ' Only the local that matches strnum is filled. It holds that input's captured text while
        ' its block runs, and the block sets it back to Nothing once the result and message are
        ' done.
        Dim strvaltext1, strvaltext2, strvaltext3, strvaltext4, strvaltext5, strvaltext6, strvaltext7, strvaltext8, strtextcon As String
        ' strunitid and strunit1txt describe the unit picked in lstbox, which is the unit the
        ' entered number is read in. strunit2txt and strunit2ID describe the target unit named by
        ' strval2.
        Dim strunitid, struntstr, strBtnText, strunit1txt, strunit2txt, strunit1ID, strunit2ID, strunit1decp, strunit2decp, strTitleText, strunittext As String
        ' Any exception in this block ends processing without a message. Examples are no list
        ' selection, a missing table row or non-numeric input. The Finally block still runs.
        Try


            ' With nothing selected, SelectedItem is Nothing and ToString throws, so nothing is
            ' converted.
            strBtnText = lstbox.SelectedItem.ToString

            ' rec4 is a form-level recordset. It gets a fresh Recordset on every click, so nothing
            ' from an earlier OK click is read through it. This query and the three below all run
            ' over the same connection, con.
            rec4 = New Recordset
            ' Single quotes in the selected name and in strPropID are doubled so they stay inside the
            ' SQL string literals, and every query below does the same. A row must match both the
            ' name and strPropID.
            rec4.Open("select * from tbUnits where UName = '" & Replace(strBtnText, "'", "''") & "' and  PropID ='" & Replace(strPropID, "'", "''") & "'", con)
            ' Column 0 of the matching row is taken as the selected unit's ID. Any exception here
            ' or later skips all conversions and label updates and goes straight to the Finally
            ' block.
            strunitid = rec4.Fields(0).Value
            ' The second lookup uses the ID just found, not the list text. strunit1txt therefore
            ' holds the name as stored in tbUnits, and that name is what the temperature branches
            ' compare and the label shows.
            rec1 = New Recordset
            ' Reads the selected unit again by its ID, taking its name from column 1 and column 2
            ' into strunit1decp. All column indexes follow the column order of tbUnits, because
            ' the query uses select *.
            rec1.Open("select * from tbUnits where UID='" & Replace(strunitid, "'", "''") & "'", con)
            strunit1decp = rec1.Fields(2).Value
            strunit1txt = rec1.Fields(1).Value

            ' strval2 must already hold the target unit's ID when OK is clicked. A lookup that
            ' finds no row ends the handler in the Catch, before any input is converted.
            rec2 = New Recordset
            ' strval2 is the ID of the target unit. Its name goes on the right-hand side of every
            ' message, and column 3 goes to DoConvert.
            rec2.Open("select * from tbUnits where UID='" & Replace(strval2, "'", "''") & "'", con)
            strunit2decp = rec2.Fields(2).Value
            strunit2txt = rec2.Fields(1).Value
            ' strunit2ID is used only on the DoConvert path. The temperature formulas choose by
            ' unit names alone.
            strunit2ID = rec2.Fields(3).Value

            ' strnum selects one of the eight inputs: 0 to 7 map to txt1..txt8, v1..v8 and
            ' lblValues1..lblValues8. These If blocks are separate, so exactly one runs for a
            ' value in 0..7 and none runs for any other value. A non-numeric strnum throws on the
            ' first CDbl.
            If CDbl(strnum) = 0 Then
                ' txt1 was copied from txtValues1 when the first unit button was clicked. Edits
                ' made to that box after the click are not part of this conversion.
                strvaltext1 = txt1

                ' For these four unit IDs the conversion is done here by unit name, and every
                ' other ID goes to DoConvert. The text is read as being in strunit1txt and the
                ' result is in strunit2txt. If strunit1txt matches none of the four names, v1
                ' keeps its old value and no message appears.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    ' The source unit is tested in the order Fahrenheit, Celsius, Rankine, Kelvin
                    ' through If and ElseIf, so at most one source branch runs. Each scale is
                    ' accepted either spelled out or as its degree-sign symbol.
                    If strunit1txt = "Fahrenheit" Or strunit1txt = "ºF" Then
                        ' The names are compared with = as whole strings, so the table text must
                        ' match one of the two spellings exactly, degree sign included.
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Same unit on both sides, so the entered text is taken over as is,
                            ' without Trim or parsing.
                            v1 = strvaltext1
                            ' The left side shows the text as entered, without Trim, and the right
                            ' side shows v1 turned into text, for example "212 ºF=100 ºC".
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Each target check is its own If rather than ElseIf. Since the names
                            ' differ, at most one fires, and if none matches v1 is left unchanged.
                            ' Subtracting from Trim(...) makes VB convert the text to Double, so
                            ' non-numeric text throws. Example: 212 ºF gives (212 - 32) / 1.8 =
                            ' 100 ºC.
                            v1 = (Trim(strvaltext1) - 32) / 1.8
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Because one operand is a number, + adds here instead of
                            ' concatenating. Example: 32 ºF + 459.67 = 491.67 ºR.
                            v1 = Trim(strvaltext1) + 459.67
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' This goes through Rankine first. Example: 32 ºF gives (32 + 459.67)
                            ' / 1.8 = 273.15 K.
                            v1 = (Trim(strvaltext1) + 459.67) / 1.8
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Celsius" Or strunit1txt = "ºC" Then
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' The Fahrenheit and Celsius same-unit cases copy the text with any
                            ' surrounding spaces. The Rankine and Kelvin same-unit cases pass it
                            ' through Trim first.
                            v1 = strvaltext1
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 100 ºC * 1.8 + 32 = 212 ºF.
                            v1 = ((CDbl(Trim(strvaltext1)) * 1.8 + 32))
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' 491.67 equals 459.67 + 32, so this is the Fahrenheit result plus
                            ' 459.67. Example: 100 ºC gives 180 + 491.67 = 671.67 ºR.
                            v1 = Trim(strvaltext1) * 1.8 + 491.67
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Example: 25 ºC + 273.15 = 298.15 K.
                            v1 = Trim(strvaltext1) + 273.15
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Rankine" Or strunit1txt = "ºR" Then
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Trim only drops leading and trailing spaces, so " 500 " becomes
                            ' "500". No arithmetic is done on this path.
                            v1 = Trim(strvaltext1)
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 491.67 ºR - 459.67 = 32 ºF.
                            v1 = Trim(strvaltext1) - 459.67
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 671.67 ºR gives (671.67 - 491.67) / 1.8 = 100 ºC.
                            v1 = (Trim(strvaltext1) - 491.67) / 1.8
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Rankine and Kelvin both start at absolute zero, so only the scale
                            ' factor applies. Example: 491.67 / 1.8 = 273.15 K.
                            v1 = Trim(strvaltext1) / 1.8
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If

                    ElseIf strunit1txt = "Kelvin" Or strunit1txt = "ºK" Then

                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v1 = Trim(strvaltext1)
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 273.15 K * 1.8 = 491.67, and 491.67 - 459.67 = 32 ºF.
                            v1 = Trim(strvaltext1) * 1.8 - 459.67
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 300 K - 273.15 = 26.85 ºC.
                            v1 = Trim(strvaltext1) - 273.15
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' No offset is needed, since both scales start at zero. Example:
                            ' 273.15 K * 1.8 = 491.67 ºR.
                            v1 = Trim(strvaltext1) * 1.8
                            MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    End If
                Else
                    ' DoConvert gets the target unit's ID from column 3 of rec2. CSng narrows the
                    ' text to Single, about seven significant digits, so 123456789 arrives as
                    ' 123456792. Non-numeric text throws here too.
                    v1 = DoConvert(CSng(strvaltext1), strunit1txt, strunit2txt, strunit2ID)
                    ' Style 64 shows the information icon. The message appears only when a
                    ' conversion ran.
                    MsgBox(strvaltext1 & " " & strunit1txt & "=" & v1 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If

                ' Only the local is cleared. txt1 keeps the captured text, and v1 keeps the
                ' result.
                strvaltext1 = Nothing
            End If
            ' CDbl accepts strnum whether it holds a number or numeric text. Both 1 and "1" select
            ' this block, the one for the second input.
            If CDbl(strnum) = 1 Then

                ' Same capture rule as the first input: txt2 holds the second box's text as it was
                ' when the second unit button was clicked.
                strvaltext2 = txt2

                ' These are the same formulas as for the first input, reading txt2 and writing v2.
                ' A change to one block must be repeated in the blocks for inputs 1, 2, 3, 4 and
                ' 8.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    If strunit1txt = "Fahrenheit" Or strunit1txt = "ºF" Then
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            v2 = strvaltext2
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example with a negative input: -40 ºF gives (-40 - 32) / 1.8 = -40
                            ' ºC, the one reading where both scales agree.
                            v2 = (Trim(strvaltext2) - 32) / 1.8
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Example: 0 ºF + 459.67 = 459.67 ºR.
                            v2 = Trim(strvaltext2) + 459.67
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Example: 0 ºF gives 459.67 / 1.8, about 255.37 K.
                            v2 = (Trim(strvaltext2) + 459.67) / 1.8
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Celsius" Or strunit1txt = "ºC" Then
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            v2 = strvaltext2
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: -40 ºC * 1.8 + 32 = -40 ºF.
                            v2 = ((CDbl(Trim(strvaltext2)) * 1.8 + 32))
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Example: 0 ºC * 1.8 + 491.67 = 491.67 ºR, the Rankine value of the
                            ' freezing point.
                            v2 = Trim(strvaltext2) * 1.8 + 491.67
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Example: -273.15 ºC + 273.15 = 0 K.
                            v2 = Trim(strvaltext2) + 273.15
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Rankine" Or strunit1txt = "ºR" Then
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v2 = Trim(strvaltext2)
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 0 ºR - 459.67 = -459.67 ºF.
                            v2 = Trim(strvaltext2) - 459.67
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 0 ºR gives -491.67 / 1.8 = -273.15 ºC.
                            v2 = (Trim(strvaltext2) - 491.67) / 1.8
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Example: 180 ºR / 1.8 = 100 K.
                            v2 = Trim(strvaltext2) / 1.8
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If

                    ElseIf strunit1txt = "Kelvin" Or strunit1txt = "ºK" Then

                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v2 = Trim(strvaltext2)
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 0 K * 1.8 - 459.67 = -459.67 ºF.
                            v2 = Trim(strvaltext2) * 1.8 - 459.67
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 0 K - 273.15 = -273.15 ºC.
                            v2 = Trim(strvaltext2) - 273.15
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Example: 100 K * 1.8 = 180 ºR.
                            v2 = Trim(strvaltext2) * 1.8
                            MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    End If
                Else
                    ' DoConvert gets the Single value, both unit names and the target ID. Whatever
                    ' it returns is stored in v2 and shown in the message.
                    v2 = DoConvert(CSng(strvaltext2), strunit1txt, strunit2txt, strunit2ID)
                    MsgBox(strvaltext2 & " " & strunit1txt & "=" & v2 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If
                strvaltext2 = Nothing
            End If
            ' Each input test compares against a different constant, so after the second input's
            ' block this test fails and the code moves on.
            If CDbl(strnum) = 2 Then

                ' txt3 was captured by the third unit button, so the text converted is the one the
                ' box held at that click.
                strvaltext3 = txt3


                ' These are the same formulas as for the first input, reading txt3 and writing v3.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    If strunit1txt = "Fahrenheit" Or strunit1txt = "ºF" Then
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            v3 = strvaltext3
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 98.6 ºF gives (98.6 - 32) / 1.8, about 37 ºC.
                            v3 = (Trim(strvaltext3) - 32) / 1.8
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Example: 100 ºF + 459.67 = 559.67 ºR.
                            v3 = Trim(strvaltext3) + 459.67
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Example: 212 ºF gives 671.67 / 1.8, about 373.15 K.
                            v3 = (Trim(strvaltext3) + 459.67) / 1.8
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Celsius" Or strunit1txt = "ºC" Then
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            v3 = strvaltext3
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 37 ºC * 1.8 + 32, about 98.6 ºF.
                            v3 = ((CDbl(Trim(strvaltext3)) * 1.8 + 32))
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Example: -273.15 ºC * 1.8 + 491.67, about 0 ºR.
                            v3 = Trim(strvaltext3) * 1.8 + 491.67
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Example: 100 ºC + 273.15 = 373.15 K.
                            v3 = Trim(strvaltext3) + 273.15
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Rankine" Or strunit1txt = "ºR" Then
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v3 = Trim(strvaltext3)
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 671.67 ºR - 459.67 = 212 ºF.
                            v3 = Trim(strvaltext3) - 459.67
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 491.67 ºR gives 0 / 1.8 = 0 ºC.
                            v3 = (Trim(strvaltext3) - 491.67) / 1.8
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            ' Example: 671.67 ºR / 1.8, about 373.15 K.
                            v3 = Trim(strvaltext3) / 1.8
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If

                    ElseIf strunit1txt = "Kelvin" Or strunit1txt = "ºK" Then

                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v3 = Trim(strvaltext3)
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 373.15 K * 1.8 = 671.67, and 671.67 - 459.67 = 212 ºF.
                            v3 = Trim(strvaltext3) * 1.8 - 459.67
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 373.15 K - 273.15 = 100 ºC.
                            v3 = Trim(strvaltext3) - 273.15
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            ' Example: 0 K * 1.8 = 0 ºR.
                            v3 = Trim(strvaltext3) * 1.8
                            MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    End If
                Else
                    ' As for the other inputs, CSng is applied before DoConvert, so the third
                    ' input reaches DoConvert with Single precision.
                    v3 = DoConvert(CSng(strvaltext3), strunit1txt, strunit2txt, strunit2ID)
                    MsgBox(strvaltext3 & " " & strunit1txt & "=" & v3 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If
                ' Only the local is cleared. txt3 and v3 keep their values after the handler ends.
                strvaltext3 = Nothing
            End If
            If CDbl(strnum) = 3 Then

                ' txt4 holds the fourth box's text from the moment the fourth unit button was
                ' clicked.
                strvaltext4 = txt4

                ' These are the same formulas as for the first input, reading txt4 and writing v4.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    If strunit1txt = "Fahrenheit" Or strunit1txt = "ºF" Then
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            v4 = strvaltext4
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 50 ºF gives (50 - 32) / 1.8 = 10 ºC.
                            v4 = (Trim(strvaltext4) - 32) / 1.8
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v4 = Trim(strvaltext4) + 459.67
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v4 = (Trim(strvaltext4) + 459.67) / 1.8
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Celsius" Or strunit1txt = "ºC" Then
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            v4 = strvaltext4
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 10 ºC * 1.8 + 32 = 50 ºF.
                            v4 = ((CDbl(Trim(strvaltext4)) * 1.8 + 32))
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v4 = Trim(strvaltext4) * 1.8 + 491.67
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v4 = Trim(strvaltext4) + 273.15
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Rankine" Or strunit1txt = "ºR" Then
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v4 = Trim(strvaltext4)
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 559.67 ºR - 459.67 = 100 ºF.
                            v4 = Trim(strvaltext4) - 459.67
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            v4 = (Trim(strvaltext4) - 491.67) / 1.8
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v4 = Trim(strvaltext4) / 1.8
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If

                    ElseIf strunit1txt = "Kelvin" Or strunit1txt = "ºK" Then

                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v4 = Trim(strvaltext4)
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 255.37 K * 1.8 - 459.67, about 0 ºF.
                            v4 = Trim(strvaltext4) * 1.8 - 459.67
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            v4 = Trim(strvaltext4) - 273.15
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v4 = Trim(strvaltext4) * 1.8
                            MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    End If
                Else
                    ' For any unit ID outside the four listed, the fourth input is converted
                    ' through DoConvert, exactly as the first three are.
                    v4 = DoConvert(CSng(strvaltext4), strunit1txt, strunit2txt, strunit2ID)
                    MsgBox(strvaltext4 & " " & strunit1txt & "=" & v4 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If
                strvaltext4 = Nothing
            End If
            ' The fifth, sixth and seventh inputs have only two paths: the four IDs pass the text
            ' through, and every other ID goes to DoConvert.
            If CDbl(strnum) = 4 Then

                strvaltext5 = txt5
                ' For the fifth input the four IDs get no formula. The text is copied unchanged,
                ' and the message shows the same number under both unit names.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    ' The text is copied without Trim or parsing, so even non-numeric text reaches
                    ' v5 on this path without throwing here.
                    v5 = strvaltext5
                    MsgBox(strvaltext5 & " " & strunit1txt & "=" & v5 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                Else
                    ' CSng parses the fifth input here, so non-numeric text throws on this path
                    ' and ends the handler in the Catch.
                    v5 = DoConvert(CSng(strvaltext5), strunit1txt, strunit2txt, strunit2ID)
                    MsgBox(strvaltext5 & " " & strunit1txt & "=" & v5 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If
                ' Only the local is cleared. txt5 keeps the captured text, and v5 keeps the
                ' result.
                strvaltext5 = Nothing
            End If

            If CDbl(strnum) = 5 Then

                ' txt6 was captured by the sixth unit button, which hides the tab view and shows
                ' the list at the same time.
                strvaltext6 = txt6

                ' As with the fifth input, these IDs pass the text through unchanged.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    v6 = strvaltext6
                    MsgBox(strvaltext6 & " " & strunit1txt & "=" & v6 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                Else
                    ' Same DoConvert call as the fifth input, storing the result in v6.
                    v6 = DoConvert(CSng(strvaltext6), strunit1txt, strunit2txt, strunit2ID)
                    MsgBox(strvaltext6 & " " & strunit1txt & "=" & v6 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If
                strvaltext6 = Nothing
            End If
            If CDbl(strnum) = 6 Then

                ' txt7 holds the seventh box's text as it was when the seventh unit button was
                ' clicked.
                strvaltext7 = txt7

                ' As with the fifth input, these IDs pass the text through unchanged.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    v7 = strvaltext7
                    MsgBox(strvaltext7 & " " & strunit1txt & "=" & v7 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                Else
                    ' Same DoConvert call as the fifth input, storing the result in v7.
                    v7 = DoConvert(CSng(strvaltext7), strunit1txt, strunit2txt, strunit2ID)
                    MsgBox(strvaltext7 & " " & strunit1txt & "=" & v7 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If
                strvaltext7 = Nothing
            End If
            ' The value 7 selects the eighth and last input. A strnum outside 0 to 7 matches no
            ' block, so nothing is converted and no message appears.
            If CDbl(strnum) = 7 Then

                ' txt8 was captured by the eighth unit button, which is also the handler that sets
                ' strnum to 7.
                strvaltext8 = txt8

                ' These are the same formulas as for the first input, reading txt8 and writing v8.
                If strunitid = "1021" Or strunitid = "1015" Or strunitid = "1017" Or strunitid = "1020" Then
                    ' Unlike inputs five to seven, the eighth input has the full temperature
                    ' branches again, with the same four-way source check.
                    If strunit1txt = "Fahrenheit" Or strunit1txt = "ºF" Then
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            v8 = strvaltext8
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 32 ºF gives 0 / 1.8 = 0 ºC.
                            v8 = (Trim(strvaltext8) - 32) / 1.8
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v8 = Trim(strvaltext8) + 459.67
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v8 = (Trim(strvaltext8) + 459.67) / 1.8
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Celsius" Or strunit1txt = "ºC" Then
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            v8 = strvaltext8
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            ' Example: 0 ºC * 1.8 + 32 = 32 ºF.
                            v8 = ((CDbl(Trim(strvaltext8)) * 1.8 + 32))
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v8 = Trim(strvaltext8) * 1.8 + 491.67
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v8 = Trim(strvaltext8) + 273.15
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    ElseIf strunit1txt = "Rankine" Or strunit1txt = "ºR" Then
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v8 = Trim(strvaltext8)
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            v8 = Trim(strvaltext8) - 459.67
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 491.67 ºR gives (491.67 - 491.67) / 1.8 = 0 ºC.
                            v8 = (Trim(strvaltext8) - 491.67) / 1.8
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v8 = Trim(strvaltext8) / 1.8
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If

                    ElseIf strunit1txt = "Kelvin" Or strunit1txt = "ºK" Then

                        If strunit2txt = "Kelvin" Or strunit2txt = "ºK" Then
                            v8 = Trim(strvaltext8)
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Fahrenheit" Or strunit2txt = "ºF" Then
                            v8 = Trim(strvaltext8) * 1.8 - 459.67
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Celsius" Or strunit2txt = "ºC" Then
                            ' Example: 273.15 K - 273.15 = 0 ºC.
                            v8 = Trim(strvaltext8) - 273.15
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                        If strunit2txt = "Rankine" Or strunit2txt = "ºR" Then
                            v8 = Trim(strvaltext8) * 1.8
                            MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                        End If
                    End If

                Else
                    ' The result of DoConvert goes into v8 and is shown with the untrimmed entered
                    ' text on the left.
                    v8 = DoConvert(CSng(strvaltext8), strunit1txt, strunit2txt, strunit2ID)
                    MsgBox(strvaltext8 & " " & strunit1txt & "=" & v8 & " " & strunit2txt, MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
                End If
                ' Only the local is cleared. txt8 and v8 keep their values.
                strvaltext8 = Nothing
            End If
            ' Reads the tbMain row whose ID equals value. Columns 5 to 12 hold the label text for
            ' inputs 1 to 8, so input strnum uses column 5 + strnum.
            rec3 = New Recordset
            ' value is a form-level field holding the tbMain ID, with single quotes doubled as in
            ' the unit queries. This lookup runs after the conversion, so if it fails, the new
            ' result and its message remain while the label keeps its old text.
            rec3.Open("select * from tbMain where ID =  '" & Replace(value, "'", "''") & "'", con)
            ' Labels change only when a unit ID was found. With an empty ID they keep their old
            ' text.
            If Len(strunitid) <> 0 Then
                ' strnum picks the label the same way it picked the input above: 0 gives
                ' lblValues1 and column 5.
                If CDbl(strnum) = 0 Then
                    ' If no tbMain row matches, reading this field throws. The Catch then ends
                    ' processing, and the label keeps its previous text even though v1 was already
                    ' updated.
                    strtextcon = rec3.Fields(5).Value
                    ' The label shows the stored text with the selected unit in brackets, so
                    ' "Range" and "Kelvin" give "Range(Kelvin)".
                    lblValues1.Text = strtextcon & "(" & strunit1txt & ")"
                End If


                ' For the second input the column is 5 + 1 = 6.
                If CDbl(strnum) = 1 Then
                    strtextcon = rec3.Fields(6).Value
                    lblValues2.Text = strtextcon & "(" & strunit1txt & ")"
                End If

                ' For the third input the column is 5 + 2 = 7.
                If CDbl(strnum) = 2 Then
                    strtextcon = rec3.Fields(7).Value
                    lblValues3.Text = strtextcon & "(" & strunit1txt & ")"
                End If
                ' For the fourth input the column is 5 + 3 = 8.
                If CDbl(strnum) = 3 Then
                    strtextcon = rec3.Fields(8).Value
                    lblValues4.Text = strtextcon & "(" & strunit1txt & ")"
                End If
                ' For the fifth input the column is 5 + 4 = 9. The label text comes from
                ' strunit1txt, so even on the pass-through path it names the unit chosen in the
                ' list.
                If CDbl(strnum) = 4 Then
                    strtextcon = rec3.Fields(9).Value
                    lblValues5.Text = strtextcon & "(" & strunit1txt & ")"
                End If
                ' For the sixth input the column is 5 + 5 = 10.
                If CDbl(strnum) = 5 Then
                    strtextcon = rec3.Fields(10).Value
                    lblValues6.Text = strtextcon & "(" & strunit1txt & ")"
                End If
                ' For the seventh input the column is 5 + 6 = 11.
                If CDbl(strnum) = 6 Then
                    strtextcon = rec3.Fields(11).Value
                    lblValues7.Text = strtextcon & "(" & strunit1txt & ")"


                End If
                ' For the eighth input the column is 5 + 7 = 12, the last label column read.
                If CDbl(strnum) = 7 Then
                    strtextcon = rec3.Fields(12).Value
                    lblValues8.Text = strtextcon & "(" & strunit1txt & ")"
                End If
            End If
            ' The four recordsets are closed here, once every lookup and the label update have
            ' finished.
            rec1.Close()
            rec2.Close()
            rec3.Close()
            rec4.Close()

        Catch
        Finally
            ' This runs after both success and failure, hiding the unit list and returning to the
            ' tab view. Its own Try keeps an error here from escaping the event handler.
            Try
                ' After any OK click the list holds no items, whether the conversion worked or
                ' not.
                lstbox.Items.Clear()
                lstbox.Visible = False
                Panel4.Visible = False
                ' Showing TabControl1 undoes what the unit button did when it hid the tabs to show
                ' the list.
                TabControl1.Visible = True
                ' Hide sets Visible to False, the same state the line two above already set.
                Panel4.Hide()
            Catch
            End Try

        End Try

    End Sub


End Class
