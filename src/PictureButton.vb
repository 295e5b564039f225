''' <summary>
''' A button drawn from images: BackgroundImage normally, PressedImage while the mouse button is
''' held down on it.
''' </summary>
Public Class PictureButton
    Inherits System.Windows.Forms.Control

    Public PressedImage As Image
    Private mPressed As Boolean

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        mPressed = True
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        mPressed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If mPressed AndAlso PressedImage IsNot Nothing Then
            e.Graphics.DrawImage(PressedImage, ClientRectangle)
        End If
        MyBase.OnPaint(e)
    End Sub
End Class
