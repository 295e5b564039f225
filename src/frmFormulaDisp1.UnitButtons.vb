' Eight click handlers share one flow for the form's eight value boxes. Each handler first checks
' that its box is not empty, and if it is empty it only shows an error box. Otherwise it calls
' formdi with the box's zero-based index and sets num to the one-based box number and strnum to
' the zero-based one. It then copies the box text into the matching txt field and hides
' TabControl1 to show Panel4, lstbox, butok and butcnl. The value is handed on only through these
' shared fields, because no handler returns anything.
Imports System.Drawing.Color
Partial Public Class frmFormulaDisp1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Box 1 maps to formdi(0), num 1 and strnum 0. The same step holds up to box 8, which maps to
    ''' formdi(7), num 8 and strnum 7.
    ''' </summary>
    Private Sub bunit1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit1.Click
        ' Len counts every character, so text made only of spaces passes this check and opens the
        ' list view just like a real number.
        If Len(txtValues1.Text) = 0 Then
            ' The critical icon with an OK button only; nothing else in this handler
            ' runs, so the tab view stays as it is.
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            ' strnum always matches the formdi argument, while num is one higher. Keep both in
            ' step if boxes are added or renumbered.
            strnum = 0
            formdi(0)
            num = 1
            ' txt1 stores the text as it is at click time, so typing in the box afterwards does
            ' not change it.
            txt1 = txtValues1.Text
            Panel4.Visible = True
            lstbox.Visible = True
            ' Every handler toggles the same five controls, only in a different order. A new
            ' handler needs all five or the view will be left half switched.
            TabControl1.Visible = False
            butok.Visible = True
            butcnl.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as bunit1 for box 2, giving formdi(1), num 2, strnum 1 and txt2.
    ''' </summary>
    Private Sub bunit2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit2.Click
        If Len(txtValues2.Text) = 0 Then
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            formdi(1)
            num = 2
            txt2 = txtValues2.Text
            strnum = 1
            TabControl1.Visible = False
            lstbox.Visible = True
            Panel4.Visible = True
            butok.Visible = True
            butcnl.Visible = True
        End If
    End Sub

    Private Sub bunit3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit3.Click
        If Len(txtValues3.Text) = 0 Then
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            formdi(2)
            num = 3
            strnum = 2
            txt3 = txtValues3.Text
            TabControl1.Visible = False
            Panel4.Visible = True
            lstbox.Visible = True
            butok.Visible = True
            butcnl.Visible = True
        End If
    End Sub

    Private Sub bunit4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit4.Click
        If Len(txtValues4.Text) = 0 Then
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            formdi(3)
            num = 4
            strnum = 3
            txt4 = txtValues4.Text
            TabControl1.Visible = False
            Panel4.Visible = True
            lstbox.Visible = True
            butok.Visible = True
            butcnl.Visible = True
        End If
    End Sub

    Private Sub bunit5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit5.Click
        If Len(txtValues5.Text) = 0 Then
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            formdi(4)
            num = 5
            strnum = 4
            txt5 = txtValues5.Text
            TabControl1.Visible = False
            lstbox.Visible = True
            Panel4.Visible = True
            butok.Visible = True
            butcnl.Visible = True
        End If
    End Sub

    Private Sub bunit6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit6.Click
        If Len(txtValues6.Text) = 0 Then
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            formdi(5)
            num = 6
            strnum = 5
            txt6 = txtValues6.Text
            TabControl1.Visible = False
            lstbox.Visible = True
            Panel4.Visible = True
            butok.Visible = True
            butcnl.Visible = True
        End If
    End Sub

    Private Sub bunit7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit7.Click
        If Len(txtValues7.Text) = 0 Then
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            formdi(6)
            num = 7
            txt7 = txtValues7.Text
            strnum = 6
            TabControl1.Visible = False
            lstbox.Visible = True
            Panel4.Visible = True
            butok.Visible = True
            butcnl.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' This is the last box, using index 7 throughout.
    ''' </summary>
    Private Sub bunit8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bunit8.Click
        If Len(txtValues8.Text) = 0 Then
            MsgBox("Please enter a value first", MsgBoxStyle.Critical, "EngCalc- Sample Software")
        Else
            formdi(7)
            num = 8
            txt8 = txtValues8.Text
            strnum = 7
            TabControl1.Visible = False
            lstbox.Visible = True
            Panel4.Visible = True
            butok.Visible = True
            ' butcnl is shown together with butok, so both choices are offered whenever the list
            ' is open.
            butcnl.Visible = True
        End If
    End Sub

End Class
