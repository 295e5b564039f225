''' <summary>
''' Calls the expression parser and ButtonArray directly, with no program screen in between. The
''' parser's second argument picks the angle unit for trigonometric functions: in these tests 1
''' gives degrees, 2 radians, and 0 or 3 grads. A bracket error, a division by zero, an unknown
''' function or a factorial such as FACT(-3) or FACT(26) returns 0, and the checked cases also set
''' the shared errvalue to "0". ButtonArray puts each new combo box on its host form below the one
''' before.
''' </summary>
Public Class PublicCallTests
    Inherits ProgramTest

    Private ReadOnly parser As New clsExpressionParser

    <Fact>
    Public Sub ParserFollowsPrecedenceBracketsSignsAndFunctions()
        ' 1+2*3^2 = 1+2*9 = 19, since power binds before product and product before sum; 8-3-2 = 3
        ' shows subtraction runs left to right.
        Assert.Equal(19.0, parser.ParseExpression("1+2*3^2", 1))
        Assert.Equal(9.0, parser.ParseExpression("(1+2)*3", 1))
        Assert.Equal(-6.0, parser.ParseExpression("2*-3", 1))
        Assert.Equal(3.0, parser.ParseExpression("8-3-2", 1))
        Assert.Equal(4.0, parser.ParseExpression("SQRT(16)", 1))
        Assert.Equal(0.0015, parser.ParseExpression("1.5e-3", 1), 10)
        Assert.Equal(1.0, parser.ParseExpression("5^0", 1))
    End Sub

    <Fact>
    Public Sub ParserFunctionsGiveTheirValues()
        ' Under mode 1 the inverse functions answer in degrees: acot 1 = 45, asec 2 = acos 0.5 =
        ' 60, acsc 2 = asin 0.5 = 30; CROOT keeps the sign of a negative cube.
        Assert.Equal(45.0, parser.ParseExpression("ACOT(1)", 1), 10)
        Assert.Equal(60.0, parser.ParseExpression("ASEC(2)", 1), 10)
        Assert.Equal(30.0, parser.ParseExpression("ACSC(2)", 1), 10)
        Assert.Equal(-2.0, parser.ParseExpression("CROOT(-8)", 1), 10)
        Assert.Equal(1.0, parser.ParseExpression("FACT(0)", 1))
        Assert.Equal(120.0, parser.ParseExpression("FACT(5)", 1))
    End Sub

    <Fact>
    Public Sub ParserAnglesAreDegreesRadiansElseGrads()
        Assert.Equal(1.0, parser.ParseExpression("sin(90)", 1), 10)
        Assert.Equal(1.0, parser.ParseExpression("sin(1.5707963267949)", 2), 10)
        ' sin(100) is 1 under mode 0 because 100 grad is a right angle, and atan(1) under mode 3
        ' is 50 grad.
        Assert.Equal(1.0, parser.ParseExpression("sin(100)", 0), 10)
        Assert.Equal(50.0, parser.ParseExpression("atan(1)", 3), 10)
    End Sub

    <Fact>
    Public Sub ParserErrorsGiveZeroAndSetErrvalue()
        errvalue = Nothing
        Assert.Equal(0.0, parser.ParseExpression("2(3)", 1))
        Assert.Equal("0", errvalue)
        Assert.Equal(0.0, parser.ParseExpression("4/0", 1))
        Assert.Equal(0.0, parser.ParseExpression("foo(2)", 1))
        Assert.Equal(0.0, parser.ParseExpression("(2+3", 1))
        For Each outOfRange In New String() {"FACT(-3)", "FACT(26)"}
            errvalue = Nothing
            Assert.Equal(0.0, parser.ParseExpression(outOfRange, 1))
            Assert.Equal("0", errvalue)
        Next
    End Sub

    <Fact>
    Public Sub ButtonArrayPutsAComboOnItsHostAndKeepsItsSelection()
        Using host As New Form
            Dim buttons As New ButtonArray(host)
            Dim combo = buttons(0)
            Assert.Same(combo, host.Controls(0))
            Assert.Equal(25, combo.Top)
            combo.Items.AddRange(New Object() {"a", "b", "c"})
            ' Changing the selection shows one message and keeps index 2; the second combo goes
            ' after the first in the host's controls, 25 pixels lower at 50.
            Dim said = Answer(Sub() combo.SelectedIndex = 2)
            Assert.Equal(New String() {"you have clicked button "}, said.ToArray())
            Assert.Equal(2, combo.SelectedIndex)
            Dim second = buttons.AddNewButton()
            Assert.NotSame(combo, second)
            Assert.Equal(New Control() {combo, second}, host.Controls.Cast(Of Control)().ToArray())
            Assert.Equal(50, second.Top)
        End Using
    End Sub
End Class
