Imports System.IO
Imports InTheHand.AdoceNet

Public Class CalculatorTests
    Inherits ProgramTest

    ''' <summary>
    ''' Gives the box focus the way the control would, then taps each keypad button in the order
    ''' given; KeypadEntriesAreCalculated relies on the taps landing in the box that was focused
    ''' last.
    ''' </summary>
    Private Shared Sub Keys(ByVal box As TextBox, ByVal ParamArray keys() As PictureButton)
        Raise(box, "OnGotFocus")
        For Each key In keys
            Raise(key, "OnClick")
        Next
    End Sub

    ''' <summary>
    ''' Presses the calculator's MenuItem1 and returns the text of each message box it raised, in
    ''' order, so an empty list means the calculation ran without any message.
    ''' </summary>
    Private Shared Function RunCalc(ByVal screen As frmFormulaDisp1) As List(Of String)
        Return Answer(Sub() screen.MenuItem1.PerformClick())
    End Function

    ''' <summary>Adds a formula of one input and one output, in the units given, to the database.</summary>
    Private Shared Sub AddFormula(ByVal id As String, ByVal group As String, ByVal title As String, ByVal units As String)
        ' Opening a SELECT on tbMain lets AddNew size the new row to tbMain's columns; every
        ' column not set below stays DBNull, and Update inserts all of them by name into the table
        ' named after FROM.
        Dim formulas As New Recordset
        formulas.Open("select * from tbMain", con)
        formulas.AddNew()
        ' Columns are set by position, so these lines hold only while tbMain keeps its column
        ' order; an index past the last column throws from the row array.
        formulas.Fields(0).Value = id
        formulas.Fields(1).Value = group
        formulas.Fields(2).Value = title
        formulas.Fields(3).Value = "1"
        formulas.Fields(4).Value = "1"
        formulas.Fields(5).Value = "Mass"
        formulas.Fields(21).Value = "Weight"
        formulas.Fields(37).Value = units
        formulas.Fields(38).Value = "Iput1*9.81"
        ' Update writes the row to the database and also appends it to this recordset, leaving the
        ' cursor on it; the tests then read the formula back through the program's own screens.
        formulas.Update()
    End Sub

    <Fact>
    Public Sub ShortIdFormulaShowsItsInputsAndOutputsWithUnits()
        ' Calculator launches the formula from the main window as a user would; each caption joins
        ' a name with its unit in brackets, and an unused input is hidden while an unused output
        ' caption is left empty.
        Dim calc = Calculator("Mechanics", "Rectangular Section")
        Assert.Equal("Width (mm)", calc.lblValues1.Text)
        Assert.Equal("Height (mm)", calc.lblValues2.Text)
        Assert.True(calc.txtValues2.Visible)
        Assert.False(calc.txtValues3.Visible)
        Assert.Equal("Area (mm2)", calc.lblValO1.Text)
        Assert.Equal("Second Moment of Area (mm4)", calc.lblValO2.Text)
        Assert.Equal("", calc.lblValO3.Text)
    End Sub

    <Fact>
    Public Sub LongIdFormulaShowsItsInputsAndOutputsWithUnits()
        ' Both formulas are launched from the same main window, so the count of two checks that a
        ' second launch opens another calculator beside the first instead of reusing it.
        Dim main = ShowMain("Mechanics", "Rectangular Section")
        Launch(main)
        main.lstMain.SelectedIndex = main.lstMain.FindStringExact("Inclined Plane")
        Launch(main)
        ' Opened returns the newest open form of the type, which is the Inclined Plane calculator.
        Dim calc = Opened(Of frmFormulaDisp1)()
        Assert.Equal(2, Application.OpenForms.OfType(Of frmFormulaDisp1)().Count())
        Assert.Equal("Weight (N)", calc.lblValues1.Text)
        Assert.Equal("Slope Angle (grad)", calc.lblValues2.Text)
        Assert.False(calc.txtValues3.Visible)
        Assert.Equal("Normal Force (N)", calc.lblValO2.Text)
        Assert.Equal("", calc.lblValO3.Text)
    End Sub

    <Fact>
    Public Sub SixCharacterIdInAConstantsGroupOpensTheCalculator()
        ' The formula gets a six-character id and group "21", which the test then finds under
        ' Material Constants; the constants group must open it in the calculator rather than as a
        ' table.
        AddFormula("CN0002", "21", "Weight from Mass", "2071,2011,")
        Dim calc = Calculator("Material Constants", "Weight from Mass")
        Assert.Equal("Mass (kg)", calc.lblValues1.Text)
        Assert.Equal("Weight (N)", calc.lblValO1.Text)
    End Sub

    <Fact>
    Public Sub AFailedLaunchSaysWhyAndKeepsNoUnitOfIt()
        ' The ids are three and seven characters long, so both kinds of formula are launched with
        ' the same unknown unit "x".
        AddFormula("BX1", "1", "Broken Short", "2002,x")
        AddFormula("BX00001", "1", "Broken Long", "2002,x,")
        For Each title In New String() {"Broken Short", "Broken Long"}
            ' Each failed launch must give one message naming the bad unit, and arrUnitName must
            ' have no first entry afterwards, so nothing of the failed formula is kept for the
            ' next screen.
            Assert.Contains("""x""", Launch(ShowMain("Mechanics", title)).Single())
            Assert.Null(arrUnitName(0))
        Next
    End Sub

    <Fact>
    Public Sub KeypadEntriesAreCalculated()
        Dim calc = Calculator("Mechanics", "Rectangular Section")
        ' Trace: 1, 0, 0 gives 100; 5, 0, the point and a backspace leave 50; width 100 by height
        ' 50 gives area 5000 and 100*50^3/12 = 1041666.6667.
        Keys(calc.txtValues1, calc.ibut1, calc.ibut0, calc.ibut0)
        Keys(calc.txtValues2, calc.ibut5, calc.ibut0, calc.ibutdec, calc.ibacksp)
        Assert.Equal("50", calc.txtValues2.Text)
        RunCalc(calc)
        Assert.Equal("5000", calc.txtValOP1.Text)
        Assert.Equal(1041666.6667, CDbl(calc.txtValOP2.Text), 4)
        Assert.Equal("", calc.txtValOP3.Text)
        ' After a calculation the tab control shows its second page, index 1.
        Assert.Equal(1, calc.TabControl1.SelectedIndex)
    End Sub

    <Fact>
    Public Sub EmptyOrNonNumericInputIsInvalid()
        Dim calc = Calculator("Mechanics", "Rectangular Section")
        ' Only the first input is filled, so the empty second one must fail; then a non-numeric
        ' second one fails the same way, and neither run writes an output.
        calc.txtValues1.Text = "100"
        Assert.Equal(New String() {"Invalid Input"}, RunCalc(calc).ToArray())
        calc.txtValues2.Text = "5x"
        Assert.Equal(New String() {"Invalid Input"}, RunCalc(calc).ToArray())
        Assert.Equal("", calc.txtValOP1.Text)
    End Sub

    <Fact>
    Public Sub UnitButtonConvertsTheInputForCalc()
        Dim calc = Calculator("Mechanics", "Inclined Plane")
        calc.txtValues1.Text = "100"
        calc.txtValues2.Text = "30"
        ' Picking degree, entry 1, turns the typed 30 into the formula's unit and reports it: 30
        ' degrees are 30*400/360 = 33.333 grad.
        Raise(calc.bunit2, "OnClick")
        Assert.Equal(New String() {"grad", "degree", "radian"}, Items(calc.lstbox))
        calc.lstbox.SelectedIndex = 1
        Dim said = Answer(Sub() Raise(calc.butok, "OnClick"))
        Assert.StartsWith("30 degree=33.333", said(0))
        Assert.Equal("Slope Angle(degree)", calc.lblValues2.Text)
        Assert.True(calc.TabControl1.Visible)
        RunCalc(calc)
        ' With the angle held as 33.333 grad, that is 30 degrees, the outputs are 100*sin 30 = 50
        ' and 100*cos 30 = 86.6025.
        Assert.Equal(50.0, CDbl(calc.txtValOP1.Text), 4)
        Assert.Equal(86.6025, CDbl(calc.txtValOP2.Text), 4)
    End Sub

    <Fact>
    Public Sub TemperaturesConvertByName()
        ' With V1 = 1, 27 Celsius becomes 300.15 Kelvin and 600.3 Rankine becomes 600.3*5/9 =
        ' 333.5 Kelvin, so the first output is 333.5/300.15.
        Dim calc = Calculator("Heat and Gases", "Charles's Law")
        calc.txtValues1.Text = "1"
        calc.txtValues2.Text = "27"
        calc.txtValues3.Text = "600.3"
        Raise(calc.bunit2, "OnClick")
        Assert.Equal(New String() {"Celsius", "Fahrenheit", "Kelvin", "Rankine"}, Items(calc.lstbox))
        calc.lstbox.SelectedIndex = 0
        Assert.Equal("27 Celsius=300.15 Kelvin", Answer(Sub() Raise(calc.butok, "OnClick"))(0))
        Raise(calc.bunit3, "OnClick")
        calc.lstbox.SelectedIndex = 3
        Assert.Equal("600.3 Rankine=333.5 Kelvin", Answer(Sub() Raise(calc.butok, "OnClick"))(0))
        RunCalc(calc)
        Assert.Equal(333.5 / 300.15, CDbl(calc.txtValOP1.Text), 6)
    End Sub

    <Fact>
    Public Sub UnitButtonNeedsAValueAndCancelGoesBack()
        Dim calc = Calculator("Heat and Gases", "Charles's Law")
        ' With the first input empty, the unit button only shows its message and keeps the unit
        ' list hidden.
        Assert.Equal(New String() {"Please enter a value first"}, Answer(Sub() Raise(calc.bunit1, "OnClick")).ToArray())
        Assert.False(calc.lstbox.Visible)
        calc.txtValues1.Text = "2"
        Raise(calc.bunit1, "OnClick")
        Assert.True(calc.lstbox.Visible)
        ' Cancel must bring back the tabs, hide Panel4 and leave the input caption with its
        ' original unit.
        Raise(calc.butcnl, "OnClick")
        Assert.True(calc.TabControl1.Visible)
        Assert.False(calc.Panel4.Visible)
        Assert.Equal("Volume V1 (m3)", calc.lblValues1.Text)
    End Sub

    <Fact>
    Public Sub SaveWritesTheReportAndClearEmptiesTheScreen()
        Dim calc = Calculator("Mechanics", "Rectangular Section")
        calc.txtValues1.Text = "100"
        calc.txtValues2.Text = "50"
        RunCalc(calc)
        ' MenuItem2 saves the report; its message holds the saved path after "File Saved As ",
        ' which the test then reads back.
        Dim said = Answer(Sub() calc.MenuItem2.PerformClick())(0)
        Assert.StartsWith("File Saved As \My Documents\Rectangular Section", said)
        Dim report = File.ReadAllText(said.Substring("File Saved As ".Length))
        Assert.Contains("Width (mm) = 100", report)
        Assert.Contains("Area (mm2) = 5000", report)
        ' MenuItem3 clears inputs, outputs and the shared strnum; MenuItem4 then opens the
        ' calculator's help.
        calc.MenuItem3.PerformClick()
        Assert.Equal("", calc.txtValues1.Text)
        Assert.Equal("", calc.txtValOP1.Text)
        Assert.Null(strnum)
        calc.MenuItem4.PerformClick()
        Assert.Equal("Calculator", Opened(Of frmHelp)().LblTitle.Text)
        Assert.StartsWith("Enter each input", Opened(Of frmHelp)().txtHelp.Text)
    End Sub

    <Fact>
    Public Sub ANewCalculatorKeepsNoConversionOfAnEarlierOne()
        ' The first calculator converts an angle; a second calculator on another formula must
        ' start without that conversion, or 100 by 50 would not give 5000.
        Dim first = Calculator("Mechanics", "Inclined Plane")
        first.txtValues2.Text = "30"
        Raise(first.bunit2, "OnClick")
        first.lstbox.SelectedIndex = 1
        Answer(Sub() Raise(first.butok, "OnClick"))
        Dim calc = Calculator("Mechanics", "Rectangular Section")
        calc.txtValues1.Text = "100"
        calc.txtValues2.Text = "50"
        RunCalc(calc)
        Assert.Equal("5000", calc.txtValOP1.Text)
    End Sub

    <Fact>
    Public Sub FocusOnAnOutputShowsItsCaptionAndValue()
        Dim calc = Calculator("Mechanics", "Rectangular Section")
        ' An output past the three in use, such as the seventh, still builds the title from its
        ' label and its text when it gets focus.
        calc.txtValOP1.Text = "5000"
        Raise(calc.txtValOP1, "OnGotFocus")
        Assert.Equal("Area (mm2) = 5000", calc.lblTitle.Text)
        calc.lblValO7.Text = "Seventh (m)"
        calc.txtValOP7.Text = "7"
        Raise(calc.txtValOP7, "OnGotFocus")
        Assert.Equal("Seventh (m) = 7", calc.lblTitle.Text)
    End Sub

    <Fact>
    Public Sub EvalWorksOutAnExpression()
        ' Eval runs without the form being shown; 2*3^2 = 18 shows the power binds before the
        ' product, and fact(13) = 6227020800 is above the Integer range, so the result must be
        ' carried as a Double.
        Using calc As New frmFormulaDisp1
            Assert.Equal(14.0, calc.Eval("2+3*4"))
            Assert.Equal(9.0, calc.Eval("(1+2)*3"))
            Assert.Equal(6.0, calc.Eval("10-sqr(16)"))
            Assert.Equal(18.0, calc.Eval("2*3^2"))
            Assert.Equal(6227020800.0, calc.Eval("fact(13)"))
            Assert.Equal(1.0, calc.Eval("fact(0)"))
        End Using
    End Sub
End Class
