' Uses the shared flap11 flag to decide whether closing this form ends the whole application:
' opening the calculation form sets it, and activating this form clears it.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Application.Exit()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' While flap11 stays 1, closing this form does not call Application.Exit.
        flap11 = 1

        Dim frmMx As New frmMxCalc

        frmMx.Show()

    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Each activation resets the flag, so a later close exits again.
        flap11 = 0

    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Any exception raised during exit is swallowed by the empty Catch.
            If flap11 = 0 Then
                Application.Exit()
            End If
        Catch
        End Try
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

    End Sub

End Class
