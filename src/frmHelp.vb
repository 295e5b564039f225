''' <summary>
''' Shows the help page that strformName names when the form loads: "a" main menu, "b" calculator,
''' "d" new values, "help1" galvanic series of metals, "help2" aluminium temper designations.
''' </summary>
Public Class frmHelp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LblTitle is a read-only TextBox that InitializeComponent places across the top, 240 by 22,
    ''' in bold Tahoma. frmHelp_Load never sets its text.
    ''' </summary>
    Friend WithEvents LblTitle As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtHelp starts at y 24, just under the title, and fills the rest of the 240 by 268 client
    ''' area. It is multiline with a vertical scroll bar, so a long page scrolls inside the box
    ''' instead of growing the form.
    ''' </summary>
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The constructor only builds the controls. The page text is chosen later, when the Load event
    ''' fires.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.LblTitle = New System.Windows.Forms.TextBox
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.LblTitle.BackColor = System.Drawing.Color.Gainsboro
        Me.LblTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTitle.ReadOnly = True
        Me.LblTitle.Size = New System.Drawing.Size(240, 22)
        Me.txtHelp.Location = New System.Drawing.Point(0, 24)
        Me.txtHelp.Multiline = True
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(240, 244)
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.txtHelp)
        Me.Controls.Add(Me.LblTitle)
        Me.MinimizeBox = False
        Me.Text = "Help - EngCalc"
    End Sub

    ''' <summary>
    ''' strformName is read once, when the form loads, so it must hold the page key before the form
    ''' is shown. Changing it afterwards does not change the page already on screen.
    ''' </summary>
    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' There is no Case Else, so a key that matches none of the five cases leaves txtHelp empty
        ' under an empty title.
        Select Case strformName
            Case "a"
                txtHelp.Text = "Choose a group in the box at the top. The list below it shows the group's formulas and, " & _
                    "for the constants groups, its tables of constants first. Tap an item to show its title, then tap " & _
                    "the button under the list to open it." & vbCrLf & vbCrLf & _
                    "MxCalc opens MxCalc, Tools > Options the options and Tools > New Values the screen that adds " & _
                    "properties and units."
            ' Paragraphs are split with vbCrLf pairs, because a multiline TextBox breaks lines on
            ' carriage return plus line feed.
            Case "b"
                txtHelp.Text = "Enter each input with the keypad or the keyboard." & vbCrLf & vbCrLf & _
                    "The button beside an input lists the units of its property: choose one and tap OK to convert the " & _
                    "entered value from that unit to the formula's unit." & vbCrLf & vbCrLf & _
                    "Calc works out the outputs and shows them on the Outputs tab. Save writes the inputs and outputs " & _
                    "to a text file in \My Documents. Clear empties every box."
            Case "d"
                txtHelp.Text = "Property: enter the name of the property and of its base unit, then tap Add." & vbCrLf & vbCrLf & _
                    "Unit: choose a property and one of its units, enter the name of the new unit and its factor, " & _
                    "how many of the chosen unit make one new unit, then tap Add."
            Case "help1"
                txtHelp.Text = "Galvanic series of metals in sea water, from the anodic end, which corrodes, to the " & _
                    "cathodic end, which is protected:" & vbCrLf & vbCrLf & _
                    "Magnesium, Zinc, Galvanized steel, Aluminium, Cadmium, Mild steel, Cast iron, Lead, Tin, Brass, " & _
                    "Copper, Bronze, Nickel, Stainless steel (passive), Silver, Titanium, Graphite, Gold, Platinum." & vbCrLf & vbCrLf & _
                    "The further apart two metals stand, the faster the anodic one corrodes when they touch."
            ' Single vbCrLf breaks put each temper code on its own line, with the code first and
            ' its meaning after two spaces.
            Case "help2"
                txtHelp.Text = "Aluminium temper designations:" & vbCrLf & vbCrLf & _
                    "F  as fabricated" & vbCrLf & "O  annealed" & vbCrLf & _
                    "H1x  strain-hardened only" & vbCrLf & "H2x  strain-hardened and partially annealed" & vbCrLf & _
                    "H3x  strain-hardened and stabilized" & vbCrLf & "W  solution heat-treated" & vbCrLf & _
                    "T3  solution heat-treated, cold worked and naturally aged" & vbCrLf & _
                    "T4  solution heat-treated and naturally aged" & vbCrLf & _
                    "T5  cooled from hot working and artificially aged" & vbCrLf & _
                    "T6  solution heat-treated and artificially aged" & vbCrLf & _
                    "T7  solution heat-treated and overaged" & vbCrLf & _
                    "T8  solution heat-treated, cold worked and artificially aged"
        End Select
    End Sub
End Class
