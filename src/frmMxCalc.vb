''' <summary>
''' The window of the MxCalc menu item.
''' </summary>
Public Class frmMxCalc
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.Text = "MxCalc"
    End Sub
End Class
