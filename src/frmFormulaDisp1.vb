' Lays out this form's custom image buttons once InitializeComponent has built the rest of the
' form. The constructor creates PictureButton controls in three groups: an OK and Cancel pair on
' Panel4, eight narrow buttons in a column on TabPage1, and a keypad row on the form itself. Each
' button takes two consecutive images from one image list, using the even index as its normal face
' and the next odd index as its pressed face. Dispose only forwards to the base form.
Option Strict Off
Option Explicit On 
Partial Public Class frmFormulaDisp1
	Inherits System.Windows.Forms.Form
	'-----------------------------------------------------------------------------
	' Name: Variable Declarations
	'-----------------------------------------------------------------------------
	Public xxx As Integer
	Dim z3 As New frmMain
	Private i As Integer ' integer used in for loop
	Private arrtxtValues As System.Array ' array containing the txt collection of values used by the calculation module
	Private arrFieldValues As System.Array ' array containing the txt field values used by the calculation module
	Private num As String
	Private strPropID As String
	Private bytCntrIndex As String
	''' <summary>
	''' Created by the field initializer, which VB runs right after MyBase.New and before
	''' InitializeComponent, so each form instance gets its own parser.
	''' </summary>
	Dim MyParser As New clsExpressionParser
	Public strval1 As String
	Public strval2 As String
	''' <summary>
	''' Because these fields are WithEvents, assigning a new PictureButton to one in the constructor
	''' attaches any Handles-clause event handlers for it; replacing the instance later would move
	''' those handlers to the new button.
	''' </summary>
	Friend WithEvents butok As PictureButton
	Friend WithEvents butcnl As PictureButton
	Friend WithEvents bunit1 As PictureButton
	Friend WithEvents bunit2 As PictureButton
	Friend WithEvents bunit3 As PictureButton
	Friend WithEvents bunit4 As PictureButton
	Friend WithEvents bunit5 As PictureButton
	Friend WithEvents bunit6 As PictureButton
	Friend WithEvents bunit7 As PictureButton
	Friend WithEvents bunit8 As PictureButton
	Friend WithEvents ibut0 As PictureButton
	Friend WithEvents ibut1 As PictureButton
	Friend WithEvents ibut2 As PictureButton
	Friend WithEvents ibut3 As PictureButton
	Friend WithEvents ibut4 As PictureButton
	Friend WithEvents ibut5 As PictureButton
	Friend WithEvents ibut6 As PictureButton
	Friend WithEvents ibut7 As PictureButton
	Friend WithEvents ibut8 As PictureButton
	Friend WithEvents ibut9 As PictureButton
	Friend WithEvents ibutdec As PictureButton
	Friend WithEvents ibacksp As PictureButton

Public Sub New()
	MyBase.New()
	'This call is required by the Windows Form Designer.
	InitializeComponent()
	' InitializeComponent has to run before this point, because Panel4, TabPage1 and the image
	' lists must already be assigned; otherwise setting Parent or reading Images fails on Nothing.
	' OK and Cancel sit side by side at y=240, each 110 wide, at x=4 and x=126, leaving a 12-pixel
	' gap between them. They take IList1 images 0/1 and 2/3.
	butok = New PictureButton
	butok.Parent = Panel4
	butok.Bounds = New System.Drawing.Rectangle(4, 240, 110, 24)
	butok.ForeColor = System.Drawing.Color.Black
	butok.BackgroundImage = IList1.Images.Item(0)
	butok.PressedImage = IList1.Images.Item(1)
	
	butcnl = New PictureButton
	butcnl.Parent = Panel4
	butcnl.Bounds = New System.Drawing.Rectangle(126, 240, 110, 24)
	butcnl.ForeColor = System.Drawing.Color.Black
	butcnl.BackgroundImage = IList1.Images.Item(2)
	butcnl.PressedImage = IList1.Images.Item(3)
	
	' The eight TabPage1 buttons share x=228 and a size of 12x22. Each one's y starts at 30 and
	' steps by 24, so bunitN sits at 30+24*(N-1); bunit8 lands at 198. bunitN uses IList2 images
	' 2(N-1) and 2N-1, so bunit3 takes 4 and 5.
	bunit1 = New PictureButton
	bunit1.Parent = TabPage1
	bunit1.Bounds = New System.Drawing.Rectangle(228, 30, 12, 22)
	bunit1.ForeColor = System.Drawing.Color.Black
	bunit1.BackgroundImage = IList2.Images.Item(0)
	bunit1.PressedImage = IList2.Images.Item(1)
	
	bunit2 = New PictureButton
	bunit2.Parent = TabPage1
	bunit2.Bounds = New System.Drawing.Rectangle(228, 54, 12, 22)
	bunit2.ForeColor = System.Drawing.Color.Black
	bunit2.BackgroundImage = IList2.Images.Item(2)
	bunit2.PressedImage = IList2.Images.Item(3)
	
	bunit3 = New PictureButton
	bunit3.Parent = TabPage1
	bunit3.Bounds = New System.Drawing.Rectangle(228, 78, 12, 22)
	bunit3.ForeColor = System.Drawing.Color.Black
	bunit3.BackgroundImage = IList2.Images.Item(4)
	bunit3.PressedImage = IList2.Images.Item(5)
	
	bunit4 = New PictureButton
	bunit4.Parent = TabPage1
	bunit4.Bounds = New System.Drawing.Rectangle(228, 102, 12, 22)
	bunit4.ForeColor = System.Drawing.Color.Black
	bunit4.BackgroundImage = IList2.Images.Item(6)
	bunit4.PressedImage = IList2.Images.Item(7)
	
	bunit5 = New PictureButton
	bunit5.Parent = TabPage1
	bunit5.Bounds = New System.Drawing.Rectangle(228, 126, 12, 22)
	bunit5.ForeColor = System.Drawing.Color.Black
	bunit5.BackgroundImage = IList2.Images.Item(8)
	bunit5.PressedImage = IList2.Images.Item(9)
	
	bunit6 = New PictureButton
	bunit6.Parent = TabPage1
	bunit6.Bounds = New System.Drawing.Rectangle(228, 150, 12, 22)
	bunit6.ForeColor = System.Drawing.Color.Black
	bunit6.BackgroundImage = IList2.Images.Item(10)
	bunit6.PressedImage = IList2.Images.Item(11)
	
	bunit7 = New PictureButton
	bunit7.Parent = TabPage1
	bunit7.Bounds = New System.Drawing.Rectangle(228, 174, 12, 22)
	bunit7.ForeColor = System.Drawing.Color.Black
	bunit7.BackgroundImage = IList2.Images.Item(12)
	bunit7.PressedImage = IList2.Images.Item(13)
	
	bunit8 = New PictureButton
	bunit8.Parent = TabPage1
	bunit8.Bounds = New System.Drawing.Rectangle(228, 198, 12, 22)
	bunit8.ForeColor = System.Drawing.Color.Black
	bunit8.BackgroundImage = IList2.Images.Item(14)
	bunit8.PressedImage = IList2.Images.Item(15)
	
	' The keypad row is parented to the form at y=250 with an 18-pixel pitch (17 wide plus a
	' 1-pixel gap). Digits 1 to 9 start at x=0 and come first, so ibutN sits at 18*(N-1) and uses
	' IList3 images 2N and 2N+1; ibut7, for example, is at 108 with images 14/15. ibut0 is placed
	' after ibut9 at x=162 but uses images 0/1.
	ibut0 = New PictureButton
	ibut0.Parent = Me
	ibut0.Bounds = New System.Drawing.Rectangle(162, 250, 17, 20)
	ibut0.ForeColor = System.Drawing.Color.Black
	ibut0.BackgroundImage = IList3.Images.Item(0)
	ibut0.PressedImage = IList3.Images.Item(1)
	
	ibut1 = New PictureButton
	ibut1.Parent = Me
	ibut1.Bounds = New System.Drawing.Rectangle(0, 250, 17, 20)
	ibut1.ForeColor = System.Drawing.Color.Black
	ibut1.BackgroundImage = IList3.Images.Item(2)
	ibut1.PressedImage = IList3.Images.Item(3)
	
	ibut2 = New PictureButton
	ibut2.Parent = Me
	ibut2.Bounds = New System.Drawing.Rectangle(18, 250, 17, 20)
	ibut2.ForeColor = System.Drawing.Color.Black
	ibut2.BackgroundImage = IList3.Images.Item(4)
	ibut2.PressedImage = IList3.Images.Item(5)
	
	ibut3 = New PictureButton
	ibut3.Parent = Me
	ibut3.Bounds = New System.Drawing.Rectangle(36, 250, 17, 20)
	ibut3.ForeColor = System.Drawing.Color.Black
	ibut3.BackgroundImage = IList3.Images.Item(6)
	ibut3.PressedImage = IList3.Images.Item(7)
	
	ibut4 = New PictureButton
	ibut4.Parent = Me
	ibut4.Bounds = New System.Drawing.Rectangle(54, 250, 17, 20)
	ibut4.ForeColor = System.Drawing.Color.Black
	ibut4.BackgroundImage = IList3.Images.Item(8)
	ibut4.PressedImage = IList3.Images.Item(9)
	
	ibut5 = New PictureButton
	ibut5.Parent = Me
	ibut5.Bounds = New System.Drawing.Rectangle(72, 250, 17, 20)
	ibut5.ForeColor = System.Drawing.Color.Black
	ibut5.BackgroundImage = IList3.Images.Item(10)
	ibut5.PressedImage = IList3.Images.Item(11)
	
	ibut6 = New PictureButton
	ibut6.Parent = Me
	ibut6.Bounds = New System.Drawing.Rectangle(90, 250, 17, 20)
	ibut6.ForeColor = System.Drawing.Color.Black
	ibut6.BackgroundImage = IList3.Images.Item(12)
	ibut6.PressedImage = IList3.Images.Item(13)
	
	ibut7 = New PictureButton
	ibut7.Parent = Me
	ibut7.Bounds = New System.Drawing.Rectangle(108, 250, 17, 20)
	ibut7.ForeColor = System.Drawing.Color.Black
	ibut7.BackgroundImage = IList3.Images.Item(14)
	ibut7.PressedImage = IList3.Images.Item(15)
	
	ibut8 = New PictureButton
	ibut8.Parent = Me
	ibut8.Bounds = New System.Drawing.Rectangle(126, 250, 17, 20)
	ibut8.ForeColor = System.Drawing.Color.Black
	ibut8.BackgroundImage = IList3.Images.Item(16)
	ibut8.PressedImage = IList3.Images.Item(17)
	
	ibut9 = New PictureButton
	ibut9.Parent = Me
	ibut9.Bounds = New System.Drawing.Rectangle(144, 250, 17, 20)
	ibut9.ForeColor = System.Drawing.Color.Black
	ibut9.BackgroundImage = IList3.Images.Item(18)
	ibut9.PressedImage = IList3.Images.Item(19)
	
	' The decimal key continues the same 18-pixel pitch at x=180 and takes IList3 images 20/21,
	' the pair after ibut9's.
	ibutdec = New PictureButton
	ibutdec.Parent = Me
	ibutdec.Bounds = New System.Drawing.Rectangle(180, 250, 17, 20)
	ibutdec.ForeColor = System.Drawing.Color.Black
	ibutdec.BackgroundImage = IList3.Images.Item(20)
	ibutdec.PressedImage = IList3.Images.Item(21)
	
	' Backspace is the only button drawn from IList4 (images 0/1). It is 41 wide starting at
	' x=198, so its right edge at 239 closes the row.
	ibacksp = New PictureButton
	ibacksp.Parent = Me
	ibacksp.Bounds = New System.Drawing.Rectangle(198, 250, 41, 20)
	ibacksp.ForeColor = System.Drawing.Color.Black
	ibacksp.BackgroundImage = IList4.Images.Item(0)
	ibacksp.PressedImage = IList4.Images.Item(1)
	
End Sub
'Form overrides dispose to clean up the component list.
Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
	' Passes the flag straight to the base Form. Disposing a form disposes its child controls, so
	' the PictureButtons created above are released through their parents without any separate
	' cleanup here.
	MyBase.Dispose(disposing)
End Sub
	
	''' <summary>
	''' These fields hold Nothing until InitializeComponent assigns them. The constructor reads
	''' TabPage1 as a parent, so it must keep creating buttons only after that call.
	''' </summary>
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	End Class
