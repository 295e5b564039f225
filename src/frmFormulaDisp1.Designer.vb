Partial Class frmFormulaDisp1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Friend WithEvents txtValues1 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtValOP8 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents txtValOP7 As System.Windows.Forms.TextBox
    Friend WithEvents lblValO6 As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents txtValOP6 As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents txtValOP5 As System.Windows.Forms.TextBox
    Friend WithEvents lblValO5 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lblValO4 As System.Windows.Forms.Label
    Friend WithEvents lblValO3 As System.Windows.Forms.Label
    Friend WithEvents txtValues4 As System.Windows.Forms.TextBox
    Friend WithEvents txtValOP4 As System.Windows.Forms.TextBox
    Friend WithEvents txtValues5 As System.Windows.Forms.TextBox
    Friend WithEvents txtValues3 As System.Windows.Forms.TextBox
    Friend WithEvents IList4 As System.Windows.Forms.ImageList
    Friend WithEvents lblValO2 As System.Windows.Forms.Label
    Friend WithEvents lblValO1 As System.Windows.Forms.Label
    Friend WithEvents txtValOP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblValues1 As System.Windows.Forms.Label
    Friend WithEvents lblValues3 As System.Windows.Forms.Label
    Friend WithEvents lblValues4 As System.Windows.Forms.Label
    Friend WithEvents lblValues5 As System.Windows.Forms.Label
    Friend WithEvents lblValues6 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtValOP3 As System.Windows.Forms.TextBox
    Friend WithEvents IList3 As System.Windows.Forms.ImageList
    Friend WithEvents lblValues7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.TextBox
    Friend WithEvents IList2 As System.Windows.Forms.ImageList
    Friend WithEvents txtValues8 As System.Windows.Forms.TextBox
    Friend WithEvents txtValues2 As System.Windows.Forms.TextBox
    Friend WithEvents IList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtValues7 As System.Windows.Forms.TextBox
    Friend WithEvents lblValO8 As System.Windows.Forms.Label
    Friend WithEvents txtValues6 As System.Windows.Forms.TextBox
    Friend WithEvents txtValOP2 As System.Windows.Forms.TextBox
    Friend WithEvents lblValues8 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lstbox As System.Windows.Forms.ListBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblValues2 As System.Windows.Forms.Label
    Friend WithEvents lblValO7 As System.Windows.Forms.Label

#End Region

End Class
