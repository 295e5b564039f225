Partial Public Class frmMain

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lstMain As System.Windows.Forms.ListBox
    Friend WithEvents lblDisplay As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmdLaunch As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents MainMenu2 As System.Windows.Forms.MainMenu
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents IList1 As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.lstMain = New System.Windows.Forms.ListBox
        Me.lblDisplay = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cbGroup = New System.Windows.Forms.ComboBox
        Me.cmdLaunch = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.MainMenu2 = New System.Windows.Forms.MainMenu
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.IList1 = New System.Windows.Forms.ImageList
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(-15, 144)
        Me.Panel2.Size = New System.Drawing.Size(272, 3)
        Me.MenuItem1.Text = "MxCalc |"
        Me.lstMain.Location = New System.Drawing.Point(0, 148)
        Me.lstMain.Size = New System.Drawing.Size(240, 86)
        Me.lblDisplay.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDisplay.Location = New System.Drawing.Point(0, 100)
        Me.lblDisplay.Multiline = True
        Me.lblDisplay.Size = New System.Drawing.Size(240, 42)
        Me.lblDisplay.Text = "Select a Group from above"
        Me.lblDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(-11, 238)
        Me.Panel1.Size = New System.Drawing.Size(262, 3)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem10)
        Me.MenuItem2.MenuItems.Add(Me.MenuItem9)
        Me.MenuItem2.Text = "Tools |"
        Me.MenuItem10.Text = "Options"
        Me.MenuItem9.Text = "New Values"
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox1.Size = New System.Drawing.Size(60, 52)
        Me.cbGroup.Location = New System.Drawing.Point(0, 70)
        Me.cbGroup.Size = New System.Drawing.Size(240, 22)
        Me.cmdLaunch.Enabled = False
        Me.cmdLaunch.Location = New System.Drawing.Point(2, 182)
        Me.cmdLaunch.Size = New System.Drawing.Size(240, 24)
        Me.cmdLaunch.Text = "Launch Calculator"
        Me.cmdLaunch.Visible = False
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(-17, 94)
        Me.Panel4.Size = New System.Drawing.Size(264, 3)
        Me.MainMenu2.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu2.MenuItems.Add(Me.MenuItem2)
        Me.MainMenu2.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem4.MenuItems.Add(Me.MenuItem7)
        Me.MenuItem4.MenuItems.Add(Me.MenuItem8)
        Me.MenuItem4.Text = "Help"
        Me.MenuItem7.Text = "Contents"
        Me.MenuItem8.Text = "About"
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(-7, 62)
        Me.Panel3.Size = New System.Drawing.Size(248, 3)
        Me.Panel5.BackColor = System.Drawing.Color.Olive
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Location = New System.Drawing.Point(88, 20)
        Me.Panel5.Size = New System.Drawing.Size(140, 18)
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Size = New System.Drawing.Size(140, 24)
        Me.Label1.Text = "EngCalc Struc v1.4"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.IList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.IList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.IList1.ImageSize = New System.Drawing.Size(240, 24)
        Me.ClientSize = New System.Drawing.Size(240, 270)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.lstMain)
        Me.Controls.Add(Me.lblDisplay)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cbGroup)
        Me.Controls.Add(Me.cmdLaunch)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Menu = Me.MainMenu2
        Me.MinimizeBox = False
        Me.Text = "Main Menu - EngCalc "
    End Sub

End Class
