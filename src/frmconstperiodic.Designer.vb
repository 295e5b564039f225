Partial Class FrmConstperiodic
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblchem = New System.Windows.Forms.Label
        Me.cbochem = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblval6 = New System.Windows.Forms.Label
        Me.cboval6 = New System.Windows.Forms.ComboBox
        Me.cboval5 = New System.Windows.Forms.ComboBox
        Me.cboval4 = New System.Windows.Forms.ComboBox
        Me.cboval3 = New System.Windows.Forms.ComboBox
        Me.cboval2 = New System.Windows.Forms.ComboBox
        Me.cboval1 = New System.Windows.Forms.ComboBox
        Me.cboval0 = New System.Windows.Forms.ComboBox
        Me.lblval5 = New System.Windows.Forms.Label
        Me.lblval4 = New System.Windows.Forms.Label
        Me.lblval3 = New System.Windows.Forms.Label
        Me.lblval2 = New System.Windows.Forms.Label
        Me.lblval1 = New System.Windows.Forms.Label
        Me.lblval0 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cboval13 = New System.Windows.Forms.ComboBox
        Me.lblval13 = New System.Windows.Forms.Label
        Me.cboval12 = New System.Windows.Forms.ComboBox
        Me.cboval11 = New System.Windows.Forms.ComboBox
        Me.cboval10 = New System.Windows.Forms.ComboBox
        Me.cboval9 = New System.Windows.Forms.ComboBox
        Me.cboval8 = New System.Windows.Forms.ComboBox
        Me.cboval7 = New System.Windows.Forms.ComboBox
        Me.lblval12 = New System.Windows.Forms.Label
        Me.lblval11 = New System.Windows.Forms.Label
        Me.lblval10 = New System.Windows.Forms.Label
        Me.lblval9 = New System.Windows.Forms.Label
        Me.lblval8 = New System.Windows.Forms.Label
        Me.lblval7 = New System.Windows.Forms.Label
        Me.lbltype = New System.Windows.Forms.Label
        Me.cbotype = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.TextBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Size = New System.Drawing.Size(242, 3)
        Me.lblchem.Location = New System.Drawing.Point(0, 32)
        Me.lblchem.Size = New System.Drawing.Size(132, 20)
        Me.lblchem.Text = "Chem Name"
        Me.cbochem.Location = New System.Drawing.Point(136, 30)
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Location = New System.Drawing.Point(0, 80)
        Me.Panel2.Size = New System.Drawing.Size(238, 212)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 212)
        Me.TabPage1.Controls.Add(Me.lblval6)
        Me.TabPage1.Controls.Add(Me.cboval6)
        Me.TabPage1.Controls.Add(Me.cboval5)
        Me.TabPage1.Controls.Add(Me.cboval4)
        Me.TabPage1.Controls.Add(Me.cboval3)
        Me.TabPage1.Controls.Add(Me.cboval2)
        Me.TabPage1.Controls.Add(Me.cboval1)
        Me.TabPage1.Controls.Add(Me.cboval0)
        Me.TabPage1.Controls.Add(Me.lblval5)
        Me.TabPage1.Controls.Add(Me.lblval4)
        Me.TabPage1.Controls.Add(Me.lblval3)
        Me.TabPage1.Controls.Add(Me.lblval2)
        Me.TabPage1.Controls.Add(Me.lblval1)
        Me.TabPage1.Controls.Add(Me.lblval0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(232, 186)
        Me.TabPage1.Text = "TabPage1"
        Me.lblval6.Location = New System.Drawing.Point(-1, 158)
        Me.lblval6.Size = New System.Drawing.Size(146, 24)
        Me.cboval6.Location = New System.Drawing.Point(148, 158)
        Me.cboval6.Size = New System.Drawing.Size(86, 22)
        Me.cboval5.Location = New System.Drawing.Point(148, 132)
        Me.cboval5.Size = New System.Drawing.Size(86, 22)
        Me.cboval4.Location = New System.Drawing.Point(148, 106)
        Me.cboval4.Size = New System.Drawing.Size(86, 22)
        Me.cboval3.Location = New System.Drawing.Point(148, 80)
        Me.cboval3.Size = New System.Drawing.Size(86, 22)
        Me.cboval2.Location = New System.Drawing.Point(148, 54)
        Me.cboval2.Size = New System.Drawing.Size(86, 22)
        Me.cboval1.Location = New System.Drawing.Point(148, 28)
        Me.cboval1.Size = New System.Drawing.Size(86, 22)
        Me.cboval0.Location = New System.Drawing.Point(148, 2)
        Me.cboval0.Size = New System.Drawing.Size(86, 22)
        Me.lblval5.Location = New System.Drawing.Point(0, 132)
        Me.lblval5.Size = New System.Drawing.Size(146, 24)
        Me.lblval4.Location = New System.Drawing.Point(0, 106)
        Me.lblval4.Size = New System.Drawing.Size(146, 24)
        Me.lblval3.Location = New System.Drawing.Point(0, 80)
        Me.lblval3.Size = New System.Drawing.Size(146, 24)
        Me.lblval2.Location = New System.Drawing.Point(0, 54)
        Me.lblval2.Size = New System.Drawing.Size(146, 24)
        Me.lblval1.Location = New System.Drawing.Point(0, 28)
        Me.lblval1.Size = New System.Drawing.Size(146, 24)
        Me.lblval0.Location = New System.Drawing.Point(0, 2)
        Me.lblval0.Size = New System.Drawing.Size(146, 24)
        Me.TabPage2.Controls.Add(Me.cboval13)
        Me.TabPage2.Controls.Add(Me.lblval13)
        Me.TabPage2.Controls.Add(Me.cboval12)
        Me.TabPage2.Controls.Add(Me.cboval11)
        Me.TabPage2.Controls.Add(Me.cboval10)
        Me.TabPage2.Controls.Add(Me.cboval9)
        Me.TabPage2.Controls.Add(Me.cboval8)
        Me.TabPage2.Controls.Add(Me.cboval7)
        Me.TabPage2.Controls.Add(Me.lblval12)
        Me.TabPage2.Controls.Add(Me.lblval11)
        Me.TabPage2.Controls.Add(Me.lblval10)
        Me.TabPage2.Controls.Add(Me.lblval9)
        Me.TabPage2.Controls.Add(Me.lblval8)
        Me.TabPage2.Controls.Add(Me.lblval7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(232, 186)
        Me.TabPage2.Text = "TabPage2"
        Me.cboval13.Location = New System.Drawing.Point(148, 158)
        Me.cboval13.Size = New System.Drawing.Size(86, 22)
        Me.lblval13.Location = New System.Drawing.Point(0, 158)
        Me.lblval13.Size = New System.Drawing.Size(146, 24)
        Me.cboval12.Location = New System.Drawing.Point(148, 132)
        Me.cboval12.Size = New System.Drawing.Size(86, 22)
        Me.cboval11.Location = New System.Drawing.Point(148, 106)
        Me.cboval11.Size = New System.Drawing.Size(86, 22)
        Me.cboval10.Location = New System.Drawing.Point(148, 80)
        Me.cboval10.Size = New System.Drawing.Size(86, 22)
        Me.cboval9.Location = New System.Drawing.Point(148, 54)
        Me.cboval9.Size = New System.Drawing.Size(86, 22)
        Me.cboval8.Location = New System.Drawing.Point(148, 28)
        Me.cboval8.Size = New System.Drawing.Size(86, 22)
        Me.cboval7.Location = New System.Drawing.Point(148, 2)
        Me.cboval7.Size = New System.Drawing.Size(86, 22)
        Me.lblval12.Location = New System.Drawing.Point(0, 132)
        Me.lblval12.Size = New System.Drawing.Size(146, 24)
        Me.lblval11.Location = New System.Drawing.Point(0, 106)
        Me.lblval11.Size = New System.Drawing.Size(146, 24)
        Me.lblval10.Location = New System.Drawing.Point(0, 80)
        Me.lblval10.Size = New System.Drawing.Size(146, 24)
        Me.lblval9.Location = New System.Drawing.Point(0, 54)
        Me.lblval9.Size = New System.Drawing.Size(146, 24)
        Me.lblval8.Location = New System.Drawing.Point(0, 28)
        Me.lblval8.Size = New System.Drawing.Size(146, 24)
        Me.lblval7.Location = New System.Drawing.Point(0, 2)
        Me.lblval7.Size = New System.Drawing.Size(146, 24)
        Me.lbltype.Location = New System.Drawing.Point(0, 54)
        Me.lbltype.Size = New System.Drawing.Size(132, 20)
        Me.lbltype.Text = "Type"
        Me.cbotype.Location = New System.Drawing.Point(136, 54)
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(0, 76)
        Me.Panel3.Size = New System.Drawing.Size(274, 2)
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Multiline = True
        Me.Label1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Label1.Size = New System.Drawing.Size(240, 28)
        Me.Label1.Text = ""
        Me.DataGrid1.Size = New System.Drawing.Size(240, 294)
        Me.DataGrid1.Text = "DataGrid1"
        Me.ClientSize = New System.Drawing.Size(240, 293)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.cbotype)
        Me.Controls.Add(Me.lbltype)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cbochem)
        Me.Controls.Add(Me.lblchem)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.Text = "ConstantPeriodic - EngCalc "

    End Sub

#End Region
    Friend WithEvents lblchem As System.Windows.Forms.Label
    Friend WithEvents cbochem As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblval0 As System.Windows.Forms.Label
    Friend WithEvents lblval1 As System.Windows.Forms.Label
    Friend WithEvents lblval2 As System.Windows.Forms.Label
    Friend WithEvents lblval3 As System.Windows.Forms.Label
    Friend WithEvents lblval4 As System.Windows.Forms.Label
    Friend WithEvents lblval5 As System.Windows.Forms.Label
    Friend WithEvents lblval12 As System.Windows.Forms.Label
    Friend WithEvents cboval0 As System.Windows.Forms.ComboBox
    Friend WithEvents lblval11 As System.Windows.Forms.Label
    Friend WithEvents lblval10 As System.Windows.Forms.Label
    Friend WithEvents lblval9 As System.Windows.Forms.Label
    Friend WithEvents cboval7 As System.Windows.Forms.ComboBox
    Friend WithEvents lbltype As System.Windows.Forms.Label
    Friend WithEvents cbotype As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblval6 As System.Windows.Forms.Label
    Friend WithEvents cboval6 As System.Windows.Forms.ComboBox
    Friend WithEvents lblval13 As System.Windows.Forms.Label
    Friend WithEvents cboval13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lblval7 As System.Windows.Forms.Label
    Friend WithEvents cboval1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval12 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval10 As System.Windows.Forms.ComboBox
    Friend WithEvents cboval11 As System.Windows.Forms.ComboBox
    Friend WithEvents lblval8 As System.Windows.Forms.Label
End Class
