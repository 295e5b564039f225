Partial Public Class frmFormulaDisp1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFormulaDisp1))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.TextBox
        Me.lblValues1 = New System.Windows.Forms.Label
        Me.lblValues3 = New System.Windows.Forms.Label
        Me.lblValues4 = New System.Windows.Forms.Label
        Me.lblValues5 = New System.Windows.Forms.Label
        Me.lblValues6 = New System.Windows.Forms.Label
        Me.lblValues7 = New System.Windows.Forms.Label
        Me.lblValues8 = New System.Windows.Forms.Label
        Me.txtValues1 = New System.Windows.Forms.TextBox
        Me.txtValues2 = New System.Windows.Forms.TextBox
        Me.txtValues3 = New System.Windows.Forms.TextBox
        Me.txtValues5 = New System.Windows.Forms.TextBox
        Me.txtValues6 = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtValues7 = New System.Windows.Forms.TextBox
        Me.txtValues4 = New System.Windows.Forms.TextBox
        Me.txtValues8 = New System.Windows.Forms.TextBox
        Me.lblValues2 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblTitle = New System.Windows.Forms.TextBox
        Me.txtValOP8 = New System.Windows.Forms.TextBox
        Me.txtValOP7 = New System.Windows.Forms.TextBox
        Me.txtValOP6 = New System.Windows.Forms.TextBox
        Me.txtValOP5 = New System.Windows.Forms.TextBox
        Me.txtValOP4 = New System.Windows.Forms.TextBox
        Me.txtValOP3 = New System.Windows.Forms.TextBox
        Me.txtValOP2 = New System.Windows.Forms.TextBox
        Me.lblValO8 = New System.Windows.Forms.Label
        Me.lblValO7 = New System.Windows.Forms.Label
        Me.lblValO6 = New System.Windows.Forms.Label
        Me.lblValO5 = New System.Windows.Forms.Label
        Me.lblValO4 = New System.Windows.Forms.Label
        Me.lblValO3 = New System.Windows.Forms.Label
        Me.lblValO2 = New System.Windows.Forms.Label
        Me.lblValO1 = New System.Windows.Forms.Label
        Me.txtValOP1 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lstbox = New System.Windows.Forms.ListBox
        Me.IList1 = New System.Windows.Forms.ImageList
        Me.IList2 = New System.Windows.Forms.ImageList
        Me.IList3 = New System.Windows.Forms.ImageList
        Me.IList4 = New System.Windows.Forms.ImageList
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(-22, 248)
        Me.Panel2.Size = New System.Drawing.Size(312, 2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 248)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lblValues1)
        Me.TabPage1.Controls.Add(Me.lblValues3)
        Me.TabPage1.Controls.Add(Me.lblValues4)
        Me.TabPage1.Controls.Add(Me.lblValues5)
        Me.TabPage1.Controls.Add(Me.lblValues6)
        Me.TabPage1.Controls.Add(Me.lblValues7)
        Me.TabPage1.Controls.Add(Me.lblValues8)
        Me.TabPage1.Controls.Add(Me.txtValues1)
        Me.TabPage1.Controls.Add(Me.txtValues2)
        Me.TabPage1.Controls.Add(Me.txtValues3)
        Me.TabPage1.Controls.Add(Me.txtValues5)
        Me.TabPage1.Controls.Add(Me.txtValues6)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.txtValues7)
        Me.TabPage1.Controls.Add(Me.txtValues4)
        Me.TabPage1.Controls.Add(Me.txtValues8)
        Me.TabPage1.Controls.Add(Me.lblValues2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(232, 221)
        Me.TabPage1.Text = "Inputs"
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.MaxLength = 30
        Me.Label1.Multiline = True
        Me.Label1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Label1.Size = New System.Drawing.Size(240, 30)
        Me.Label1.Text = ""
        Me.lblValues1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues1.Location = New System.Drawing.Point(2, 30)
        Me.lblValues1.Size = New System.Drawing.Size(164, 26)
        Me.lblValues3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues3.Location = New System.Drawing.Point(2, 80)
        Me.lblValues3.Size = New System.Drawing.Size(164, 26)
        Me.lblValues4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues4.Location = New System.Drawing.Point(2, 104)
        Me.lblValues4.Size = New System.Drawing.Size(164, 26)
        Me.lblValues5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues5.Location = New System.Drawing.Point(2, 128)
        Me.lblValues5.Size = New System.Drawing.Size(164, 26)
        Me.lblValues6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues6.Location = New System.Drawing.Point(2, 152)
        Me.lblValues6.Size = New System.Drawing.Size(164, 26)
        Me.lblValues7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues7.Location = New System.Drawing.Point(2, 176)
        Me.lblValues7.Size = New System.Drawing.Size(164, 26)
        Me.lblValues8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues8.Location = New System.Drawing.Point(2, 202)
        Me.lblValues8.Size = New System.Drawing.Size(164, 26)
        Me.txtValues1.Location = New System.Drawing.Point(168, 30)
        Me.txtValues1.Size = New System.Drawing.Size(58, 22)
        Me.txtValues1.Text = ""
        Me.txtValues2.Location = New System.Drawing.Point(168, 54)
        Me.txtValues2.Size = New System.Drawing.Size(58, 22)
        Me.txtValues2.Text = ""
        Me.txtValues3.Location = New System.Drawing.Point(168, 78)
        Me.txtValues3.Size = New System.Drawing.Size(58, 22)
        Me.txtValues3.Text = ""
        Me.txtValues5.Location = New System.Drawing.Point(168, 126)
        Me.txtValues5.Size = New System.Drawing.Size(58, 22)
        Me.txtValues5.Text = ""
        Me.txtValues6.Location = New System.Drawing.Point(168, 150)
        Me.txtValues6.Size = New System.Drawing.Size(58, 22)
        Me.txtValues6.Text = ""
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(-5, 26)
        Me.Panel3.Size = New System.Drawing.Size(252, 3)
        Me.txtValues7.Location = New System.Drawing.Point(168, 174)
        Me.txtValues7.Size = New System.Drawing.Size(58, 22)
        Me.txtValues7.Text = ""
        Me.txtValues4.Location = New System.Drawing.Point(168, 102)
        Me.txtValues4.Size = New System.Drawing.Size(58, 22)
        Me.txtValues4.Text = ""
        Me.txtValues8.Location = New System.Drawing.Point(168, 198)
        Me.txtValues8.Size = New System.Drawing.Size(58, 22)
        Me.txtValues8.Text = ""
        Me.lblValues2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValues2.Location = New System.Drawing.Point(2, 54)
        Me.lblValues2.Size = New System.Drawing.Size(164, 26)
        Me.TabPage2.Controls.Add(Me.lblTitle)
        Me.TabPage2.Controls.Add(Me.txtValOP8)
        Me.TabPage2.Controls.Add(Me.txtValOP7)
        Me.TabPage2.Controls.Add(Me.txtValOP6)
        Me.TabPage2.Controls.Add(Me.txtValOP5)
        Me.TabPage2.Controls.Add(Me.txtValOP4)
        Me.TabPage2.Controls.Add(Me.txtValOP3)
        Me.TabPage2.Controls.Add(Me.txtValOP2)
        Me.TabPage2.Controls.Add(Me.lblValO8)
        Me.TabPage2.Controls.Add(Me.lblValO7)
        Me.TabPage2.Controls.Add(Me.lblValO6)
        Me.TabPage2.Controls.Add(Me.lblValO5)
        Me.TabPage2.Controls.Add(Me.lblValO4)
        Me.TabPage2.Controls.Add(Me.lblValO3)
        Me.TabPage2.Controls.Add(Me.lblValO2)
        Me.TabPage2.Controls.Add(Me.lblValO1)
        Me.TabPage2.Controls.Add(Me.txtValOP1)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(232, 221)
        Me.TabPage2.Text = "Outputs"
        Me.lblTitle.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTitle.MaxLength = 30
        Me.lblTitle.Multiline = True
        Me.lblTitle.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblTitle.Size = New System.Drawing.Size(240, 28)
        Me.lblTitle.Text = ""
        Me.txtValOP8.Location = New System.Drawing.Point(182, 198)
        Me.txtValOP8.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP8.Text = ""
        Me.txtValOP7.Location = New System.Drawing.Point(182, 174)
        Me.txtValOP7.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP7.Text = ""
        Me.txtValOP6.Location = New System.Drawing.Point(182, 150)
        Me.txtValOP6.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP6.Text = ""
        Me.txtValOP5.Location = New System.Drawing.Point(182, 126)
        Me.txtValOP5.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP5.Text = ""
        Me.txtValOP4.Location = New System.Drawing.Point(182, 102)
        Me.txtValOP4.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP4.Text = ""
        Me.txtValOP3.Location = New System.Drawing.Point(182, 78)
        Me.txtValOP3.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP3.Text = ""
        Me.txtValOP2.Location = New System.Drawing.Point(182, 54)
        Me.txtValOP2.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP2.Text = ""
        Me.lblValO8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO8.Location = New System.Drawing.Point(2, 198)
        Me.lblValO8.Size = New System.Drawing.Size(174, 26)
        Me.lblValO7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValO7.Location = New System.Drawing.Point(2, 176)
        Me.lblValO7.Size = New System.Drawing.Size(174, 26)
        Me.lblValO6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO6.Location = New System.Drawing.Point(2, 152)
        Me.lblValO6.Size = New System.Drawing.Size(174, 26)
        Me.lblValO5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO5.Location = New System.Drawing.Point(2, 128)
        Me.lblValO5.Size = New System.Drawing.Size(174, 26)
        Me.lblValO4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO4.Location = New System.Drawing.Point(2, 104)
        Me.lblValO4.Size = New System.Drawing.Size(174, 26)
        Me.lblValO3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValO3.Location = New System.Drawing.Point(2, 80)
        Me.lblValO3.Size = New System.Drawing.Size(174, 26)
        Me.lblValO2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO2.Location = New System.Drawing.Point(2, 54)
        Me.lblValO2.Size = New System.Drawing.Size(174, 26)
        Me.lblValO1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblValO1.Location = New System.Drawing.Point(2, 28)
        Me.lblValO1.Size = New System.Drawing.Size(174, 26)
        Me.txtValOP1.Location = New System.Drawing.Point(182, 30)
        Me.txtValOP1.Size = New System.Drawing.Size(58, 22)
        Me.txtValOP1.Text = ""
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(-5, 26)
        Me.Panel1.Size = New System.Drawing.Size(252, 3)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem3)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.Text = "Calc|"
        Me.MenuItem2.Text = "Save|"
        Me.MenuItem3.Text = "Clear|"
        Me.MenuItem4.Text = "Help"
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.lstbox)
        Me.Panel4.Location = New System.Drawing.Point(-2, 0)
        Me.Panel4.Size = New System.Drawing.Size(248, 270)
        Me.Panel4.Visible = False
        Me.lstbox.Location = New System.Drawing.Point(4, 4)
        Me.lstbox.Size = New System.Drawing.Size(234, 226)
        Me.lstbox.Visible = False
        Me.IList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.IList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.IList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.IList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.IList1.ImageSize = New System.Drawing.Size(110, 24)
        Me.IList2.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource18"), System.Drawing.Image))
        Me.IList2.Images.Add(CType(resources.GetObject("resource19"), System.Drawing.Image))
        Me.IList2.ImageSize = New System.Drawing.Size(12, 22)
        Me.IList3.Images.Add(CType(resources.GetObject("resource20"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource22"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource23"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource24"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource25"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource26"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource27"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource28"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource29"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource30"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource31"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource32"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource33"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource34"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource35"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource36"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource37"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource38"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource39"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource40"), System.Drawing.Image))
        Me.IList3.Images.Add(CType(resources.GetObject("resource41"), System.Drawing.Image))
        Me.IList3.ImageSize = New System.Drawing.Size(17, 20)
        Me.IList4.Images.Add(CType(resources.GetObject("resource42"), System.Drawing.Image))
        Me.IList4.Images.Add(CType(resources.GetObject("resource43"), System.Drawing.Image))
        Me.IList4.ImageSize = New System.Drawing.Size(41, 20)
        Me.ClientSize = New System.Drawing.Size(240, 270)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "Calculator - EngCalc"

    End Sub

#End Region

End Class
