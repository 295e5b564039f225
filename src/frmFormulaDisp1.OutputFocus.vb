' Each handler runs when one of output boxes 4 to 8 receives focus and holds text. It rewrites the
' form's title label as the same-numbered caption label, " = ", and the box's value, so the
' focused result is echoed at the top. Empty boxes leave the title as it was.
Option Strict Off
Option Explicit On

Partial Public Class frmFormulaDisp1
	Inherits System.Windows.Forms.Form

	Private Sub txtValOP4_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtValOP4.GotFocus
		' An empty Text has Len 0, so a blank output never overwrites the title. For example,
		' caption "Area" with text "12.5" gives "Area = 12.5".
		If Len(txtValOP4.Text) > 0 Then
			lblTitle.Text = lblValO4.Text & " = " & txtValOP4.Text
			txtValOP4.Focus()
		End If
	End Sub

    ''' <summary>
    ''' Same pattern as box 4, paired with lblValO5.
    ''' </summary>
    Private Sub txtValOP5_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtValOP5.GotFocus
        If Len(txtValOP5.Text) > 0 Then
            lblTitle.Text = lblValO5.Text & " = " & txtValOP5.Text
            txtValOP5.Focus()
        End If
    End Sub

    Private Sub txtValOP6_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtValOP6.GotFocus
        If Len(txtValOP6.Text) > 0 Then
            lblTitle.Text = lblValO6.Text & " = " & txtValOP6.Text
            txtValOP6.Focus()
        End If
    End Sub

    Private Sub txtValOP7_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtValOP7.GotFocus
        If Len(txtValOP7.Text) > 0 Then
            lblTitle.Text = lblValO7.Text & " = " & txtValOP7.Text
            txtValOP7.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same pairing rule, using lblValO8 for the caption.
    ''' </summary>
    Private Sub txtValOP8_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtValOP8.GotFocus
        If Len(txtValOP8.Text) > 0 Then
            lblTitle.Text = lblValO8.Text & " = " & txtValOP8.Text
            txtValOP8.Focus()
        End If
    End Sub

    Private Sub Panel4_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Panel4.GotFocus

    End Sub

	Private Sub frmFormulaDisp1_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Me.Close()
	End Sub


End Class
