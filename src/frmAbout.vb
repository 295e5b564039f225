''' <summary>
''' Shows the program's name and version.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Builds the whole form in code: one bold title label, then a client area of 240 by 268.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 40)
        ' The label is 240 wide, the same as the client width set below, so TopCenter centres the
        ' text across the whole form.
        Me.Label1.Size = New System.Drawing.Size(240, 24)
        Me.Label1.Text = "EngCalc Struc v1.4"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Label1)
        Me.MinimizeBox = False
        Me.Text = "About - EngCalc"
    End Sub
End Class
