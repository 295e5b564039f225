' Lets the user type numbers into up to eight input boxes with an on-screen keypad, then evaluates
' a stored formula set against them. Each input box's GotFocus handler records its index in
' bytCntrIndex, and the digit, decimal and backspace buttons edit only the box with that index
' through NumDisplay and MidValBS. MenuItem1 collects the inputs and reads the tbMain row whose ID
' equals value. It checks as many inputs as that row specifies, substitutes them into each stored
' formula and evaluates it with MyParser. It fills the output boxes and then switches TabControl1
' to its second tab.
Imports InTheHand.AdoceNet

Partial Public Class frmFormulaDisp1
     inherits System.Windows.Forms.Form

''' <summary>
''' Closes the list overlay by emptying and hiding lstbox and Panel4, then brings the tab control
''' back into view.
''' </summary>
Private Sub butcnl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butcnl.Click
        lstbox.Items.Clear()
        lstbox.visible = False
        Panel4.Visible = False
        TabControl1.Visible = True
        Panel4.Hide()
End Sub
''' <summary>
''' Drops the last character, so "12.5" becomes "12.". For an empty or whitespace-only string no
''' assignment happens and the function returns Nothing, which leaves the box empty when assigned to
''' Text.
''' </summary>
Private Function MidValBS(ByVal strTxtVal As String) As String
        If Len(Trim(strTxtVal)) > 0 Then
            MidValBS = Mid(strTxtVal, 1, Len(strTxtVal) - 1)
        End If
    End Function
Private Sub ibacksp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibacksp.Click

        ' The loop runs exactly once with i equal to bytCntrIndex. Any index outside 1 to 8
        ' matches no branch, so backspace does nothing until an input box has had focus.
        For i = bytCntrIndex To bytCntrIndex

            If i = 1 Then
                txtValues1.Text = MidValBS(txtValues1.Text)
            End If
            If i = 2 Then
                txtValues2.Text = MidValBS(txtValues2.Text)
            End If
            If i = 3 Then
                txtValues3.Text = MidValBS(txtValues3.Text)
            End If
            If i = 4 Then
                txtValues4.Text = MidValBS(txtValues4.Text)
            End If
            If i = 5 Then
                txtValues5.Text = MidValBS(txtValues5.Text)
            End If
            If i = 6 Then
                txtValues6.Text = MidValBS(txtValues6.Text)
            End If
            If i = 7 Then
                txtValues7.Text = MidValBS(txtValues7.Text)
            End If
            If i = 8 Then
                txtValues8.Text = MidValBS(txtValues8.Text)
            End If
        Next i
    End Sub
Private Sub ibut0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut0.Click
        NumDisplay("0")
    End Sub
Private Sub ibutdec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibutdec.Click
        NumDisplay(".")
    End Sub
''' <summary>
''' Appends one keypad character to the active box, so "3" followed by "." gives "3.". Nothing stops
''' a second decimal point here; malformed text is only rejected by the IsNumeric check when the
''' calculation runs. Like the backspace handler, an index outside 1 to 8 edits nothing.
''' </summary>
Private Function NumDisplay(ByVal strNV As String)
        For i = bytCntrIndex To bytCntrIndex

            If i = 1 Then

                txtValues1.Text = txtValues1.Text & strNV
            End If
            If i = 2 Then

                txtValues2.Text = txtValues2.Text & strNV
            End If
            If i = 3 Then

                txtValues3.Text = txtValues3.Text & strNV
            End If
            If i = 4 Then

                txtValues4.Text = txtValues4.Text & strNV
            End If
            If i = 5 Then

                txtValues5.Text = txtValues5.Text & strNV
            End If
            If i = 6 Then

                txtValues6.Text = txtValues6.Text & strNV
            End If
            If i = 7 Then
                txtValues7.Text = txtValues7.Text & strNV
            End If
            If i = 8 Then

                txtValues8.Text = txtValues8.Text & strNV
            End If
        Next i
    End Function
''' <summary>
''' Shows the full "label = value" pair for an input in a message box. These eight handlers carry no
''' Handles clause, so they run only if attached with AddHandler.
''' </summary>
Private Sub lblValues1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues1.Text + " = " + txtValues1.Text, , "EngCalc- CYVELOR Tech")
    End Sub

Private Sub lblValues2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues2.Text + " = " + txtValues2.Text, , "EngCalc- CYVELOR Tech")
    End Sub
Private Sub lblValues3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues3.Text + " = " + txtValues3.Text, , "EngCalc- CYVELOR Tech")
    End Sub
Private Sub lblValues4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues4.Text + " = " + txtValues4.Text, , "EngCalc- CYVELOR Tech")
    End Sub
Private Sub lblValues5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues5.Text + " = " + txtValues5.Text, , "EngCalc- CYVELOR Tech")
    End Sub
Private Sub lblValues6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues6.Text + " = " + txtValues6.Text, , "EngCalc- CYVELOR Tech")
    End Sub
Private Sub lblValues7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues7.Text + " = " + txtValues7.Text, , "EngCalc- CYVELOR Tech")
    End Sub
Private Sub lblValues8_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox(lblValues8.Text + " = " + txtValues8.Text, , "EngCalc- CYVELOR Tech")
    End Sub
Private Sub ibut1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut1.Click
        NumDisplay("1")
    End Sub
Private Sub ibut2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut2.Click
        NumDisplay("2")
    End Sub
Private Sub ibut3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut3.Click
        NumDisplay("3")
    End Sub
Private Sub ibut4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut4.Click
        NumDisplay("4")
    End Sub
Private Sub ibut5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut5.Click
        NumDisplay("5")
    End Sub
Private Sub ibut6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut6.Click
        NumDisplay("6")
    End Sub
Private Sub ibut7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut7.Click
        NumDisplay("7")
    End Sub
Private Sub ibut8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut8.Click
        NumDisplay("8")
    End Sub
Private Sub ibut9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ibut9.Click
        NumDisplay("9")
    End Sub
''' <summary>
''' Each of the eight GotFocus handlers follows this pattern. It stores its own index (1 to 8) so
''' the keypad targets this box. When the box already holds text, it also mirrors "label = value"
''' into Label1.
''' </summary>
Private Sub txtValues1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues1.GotFocus
        bytCntrIndex = 1
        If Len(txtValues1.Text) > 0 Then
            Label1.Text = lblValues1.Text + " = " + txtValues1.Text
            txtValues1.Focus()
        End If
        Exit Sub
    End Sub
Private Sub txtValues2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues2.GotFocus
        bytCntrIndex = 2
        If Len(txtValues2.Text) > 0 Then
            Label1.Text = lblValues2.Text + " = " + txtValues2.Text
            txtValues2.Focus()
        End If
        Exit Sub
    End Sub
Private Sub txtValues3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues3.GotFocus
        bytCntrIndex = 3
        If Len(txtValues3.Text) > 0 Then
            Label1.Text = lblValues3.Text + " = " + txtValues3.Text
            txtValues3.Focus()
        End If
        Exit Sub
    End Sub
Private Sub txtValues4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues4.GotFocus
        bytCntrIndex = 4
        If Len(txtValues4.Text) > 0 Then
            Label1.Text = lblValues4.Text + " = " + txtValues4.Text
            txtValues4.Focus()
        End If
        Exit Sub
    End Sub
Private Sub txtValues5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues5.GotFocus
        bytCntrIndex = 5
        If Len(txtValues5.Text) > 0 Then
            Label1.Text = lblValues5.Text + " = " + txtValues5.Text
            txtValues5.Focus()
        End If
        Exit Sub
    End Sub
Private Sub txtValues6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues6.GotFocus
        bytCntrIndex = 6
        If Len(txtValues6.Text) > 0 Then
            Label1.Text = lblValues6.Text + " = " + txtValues6.Text
            txtValues6.Focus()
        End If
        Exit Sub
    End Sub
Private Sub txtValues7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues7.GotFocus
        bytCntrIndex = 7
        If Len(txtValues7.Text) > 0 Then
            Label1.Text = lblValues7.Text + " = " + txtValues7.Text
            txtValues7.Focus()
        End If
        Exit Sub
    End Sub
Private Sub txtValues8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValues8.GotFocus
        bytCntrIndex = 8
        If Len(txtValues8.Text) > 0 Then
            Label1.Text = lblValues8.Text + " = " + txtValues8.Text
            txtValues8.Focus()
        End If
        Exit Sub
    End Sub
Private Sub SaveFileDialog1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
''' <summary>
''' Runs the calculation: gather inputs, load the formula row, validate, substitute, evaluate and
''' display. Any invalid input aborts before anything is evaluated, so earlier output boxes keep
''' their previous results.
''' </summary>
Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim result5 As Double()
        ' Declaring val(8) gives nine slots, 0 to 8. Only slots 0 to 7 are filled, one per input
        ' box.
        Dim val(8) As String
        Dim iTmp As String
        Dim bit As Byte
        Const ERLabel = "EngCalc- CYVELOR Tech"

        ' With strnum empty, every value comes straight from the text boxes. Otherwise each
        ' non-empty v1 to v8 overrides its box, and an empty one falls back to the box text.
        If Len(strnum) = 0 Then
            val(0) = txtValues1.Text
            val(1) = txtValues2.Text
            val(2) = txtValues3.Text
            val(3) = txtValues4.Text
            val(4) = txtValues5.Text
            val(5) = txtValues6.Text
            val(6) = txtValues7.Text
            val(7) = txtValues8.Text
        Else
            If Len(v1) <> 0 Then
                val(0) = v1
            Else
                val(0) = txtValues1.Text
            End If
            If Len(v2) <> 0 Then
                val(1) = v2
            Else
                val(1) = txtValues2.Text
            End If
            If Len(v3) <> 0 Then
                val(2) = v3
            Else
                val(2) = txtValues3.Text
            End If
            If Len(v4) <> 0 Then
                val(3) = v4
            Else
                val(3) = txtValues4.Text
            End If
            If Len(v5) <> 0 Then
                val(4) = v5
            Else
                val(4) = txtValues5.Text
            End If
            If Len(v6) <> 0 Then
                val(5) = v6
            Else
                val(5) = txtValues6.Text
            End If
            If Len(v7) <> 0 Then
                val(6) = v7
            Else
                val(6) = txtValues7.Text
            End If
            If Len(v8) <> 0 Then
                val(7) = v8
            Else
                val(7) = txtValues8.Text
            End If

        End If

        rec4 = New Recordset
        ' Single quotes in value are doubled so the ID stays one SQL string literal. In the row,
        ' field index 3 holds the number of inputs, field index 4 the number of outputs, and
        ' fields from index 38 onward the formulas.
        rec4.Open("select * from tbMain where ID ='" & Replace(value, "'", "''") & "'", con)
' validation for null variable to input values.'
        For i = 0 To CInt(rec4.Fields(3).Value) - 1
            ' Only the first count-of-inputs entries are checked. The first blank or non-numeric
            ' one shows a warning, moves focus to its box, closes the recordset and leaves the
            ' handler.
            If Len(Trim(val(i))) = 0 Or IsNumeric(Trim(val(i))) = False Then
                MsgBox("Invalid Input", MsgBoxStyle.Exclamation, ERLabel)
                If i = 0 Then txtValues1.Focus()
                If i = 1 Then txtValues2.Focus()
                If i = 2 Then txtValues3.Focus()
                If i = 3 Then txtValues4.Focus()
                If i = 4 Then txtValues5.Focus()
                If i = 5 Then txtValues6.Focus()
                If i = 6 Then txtValues7.Focus()
                If i = 7 Then txtValues8.Focus()
                rec4.Close()
                Exit Sub
            Else

                ' A leading decimal point gets a zero in front, so ".5" becomes "0.5". "-.5" takes
                ' the second branch: Mid from position 2 gives ".5", which is prefixed with "-0"
                ' to make "-0.5".
                If Mid(val(i), 1, 1) = "." Then
                    val(i) = "0" & val(i)

                ElseIf Mid(val(i), 1, 1) = "-" And Mid(val(i), 2, 1) = "." Then
                    val(i) = "-0" & Mid(val(i), 2, Len(val(i)))
                End If
            End If
        Next i
' end of the validation'
        ReDim result5(CInt(rec4.Fields(4).Value) - 1)

        For Z = 0 To CInt(rec4.Fields(4).Value) - 1
            ' Output Z reads its formula from field Z + 38, so output 0 uses field 38 and output 1
            ' uses field 39.
            iTmp = rec4.Fields(Z + 38).Value
            ' Replaces the placeholders "Iput1" to "IputN" with the input strings, matching case
            ' exactly. For example, "Iput1*Iput2" with inputs 2 and 3.5 becomes "2*3.5".
            For i = 1 To rec4.Fields(3).Value
                iTmp = Replace(iTmp, "Iput" & i, val(i - 1), , , vbBinaryCompare)
            Next i
            ' The substituted text is handed to MyParser.ParseExpression, and its Double result is
            ' stored for output Z.
            result5(Z) = MyParser.ParseExpression(iTmp, xxx)
        Next Z
        ' Copies each result into its matching output box. Results beyond index 7 have no box and
        ' are not shown. Any result whose string form exceeds seven characters sets bit;
        ' 3.14159265, for instance, is ten characters long.
        For i = 0 To UBound(result5)
            If i = 0 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP1.Text = result5(i)
            End If
            If i = 1 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP2.Text = result5(i)
            End If
            If i = 2 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP3.Text = result5(i)
            End If
            If i = 3 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP4.Text = result5(i)
            End If
            If i = 4 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP5.Text = result5(i)
            End If
            If i = 5 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP6.Text = result5(i)
            End If
            If i = 6 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP7.Text = result5(i)
            End If
            If i = 7 Then
                If Len(CStr(result5(i))) > 7 Then
                    bit = 1
                End If
                txtValOP8.Text = result5(i)
            End If

        Next i
        ' A single notice is shown however many results were long.
        If bit = 1 Then
            MsgBox("To see the full value please tap on the Labels next to the Output Value with Colored Background", , "EngCalc- CYVELOR Tech")
        End If
        ' The recordset is closed only after every field it supplies has been read. Selecting tab
        ' index 1 then brings the filled output boxes into view.
        rec4.Close()
        TabControl1.SelectedIndex = 1
End Sub

End Class
