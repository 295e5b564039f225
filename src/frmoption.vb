''' <summary>
''' The window of the Tools > Options menu item.
''' </summary>
Public Class frmoption
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "Options"
    End Sub
End Class
