' Evaluates single operands of a formula and drives a unit picker and unit conversion on the
' formula display form. Token reads one operand from an expression at a 1-based position and
' advances that position. The operand may be a number, a named function with a parenthesised
' argument, a bracketed group or quoted text, and a trailing power is taken by calling Token
' again. Named functions hand their argument text to Eval, and fact serves the fact function.
' formdi fills lstbox with every unit that shares a property with a chosen unit, and DoConvert
' rescales a value between two units; both reuse the form's rec1, rec2 and con.
Imports System.Math
Imports InTheHand.AdoceNet
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System

Imports EngCalc.Utility

Partial Public Class frmFormulaDisp1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one operand starting at pos and leaves pos on the character after it, so the caller
    ''' finds the next operator there. For "12+3" with pos 1 it collects "12", stops at "+" without
    ''' consuming it, returns 12 and leaves pos at 3.
    ''' </summary>
    Private Function Token(ByVal expr As String, ByRef pos As Integer)
        Dim ch As String
        Do While Not pos > Len(expr)
            ch = Mid(expr, pos, 1)
            Select Case ch
                ' Any of these ends the operand, and pos stays on it because Exit Do skips the
                ' increment at the bottom of the loop.
                Case "&", "+", "-", "/", "\", "*", "^", " ", ">", "<", "="
                    Exit Do
                Case "("
                    Dim numNestParens As Integer = 1
                    pos = pos + 1
                    Dim s As Integer = pos
                    Dim temp$ = ""
                    ' Counts nesting so that in sin((1+2)*3) the whole (1+2)*3 becomes the
                    ' argument; the count only reaches zero at the matching close paren, after
                    ' which pos is one past it.
                    While Not (numNestParens = 0 Or pos > Len(expr))
                        ch = Mid(expr, pos, 1)
                        Select Case ch
                            Case "("
                                numNestParens = numNestParens + 1
                            Case ")"
                                numNestParens = numNestParens - 1
                        End Select
                        pos = pos + 1
                    End While
                    ' The length pos - s - 1 drops the closing paren: for "sin(2)" s is 5 and pos
                    ' ends at 7, so temp$ is just "2".
                    temp$ = Mid(expr, s, pos - s - 1)
                    ' The text gathered before the paren picks the function, compared in lower
                    ' case. Any other name, including none, falls to Case Else, so "(1+2)" is
                    ' simply evaluated as a group.
                    Select Case LCase(token)
                        Case "exp"
                            token = Exp(Eval(temp$))
                        Case "log"
                            token = Log(Eval(temp$))
                        Case "abs"
                            token = Abs(Eval(temp$))
                        Case "sgn"
                            token = Sign(Eval(temp$))
                        Case "sqr"
                            token = Sqrt(Eval(temp$))
                        Case "rnd"
                            ' rnd ignores its argument text and draws a new value.
                            token = Rnd()
                        Case "int"
                            token = Int(Eval(temp$))
                        Case "log10"
                            ' Change of base: log10(100) is ln 100 / ln 10 = 2, and log2 works the
                            ' same way with 2.
                            token = Log(Eval(temp$)) / Log(10)
                        Case "log2"
                            token = Log(Eval(temp$)) / Log(2)
                        Case "fact"
                            ' fact takes a Long, so a fractional argument is converted before the
                            ' factorial is taken.
                            token = fact(Eval(temp$))
                        Case "sin"
                            token = Sin(Eval(temp$))
                        Case "cos"
                            token = Cos(Eval(temp$))
                        Case "tan"
                            token = Tan(Eval(temp$))
                        Case "cot"
                            token = 1 / Tan(Eval(temp$))
                        Case "sec"
                            token = 1 / Cos(Eval(temp$))
                        Case "csc"
                            token = 1 / Sin(Eval(temp$))
                        Case "asin"
                            ' Arcsine through the identity asin x = atan(x / sqrt(1 - x*x)): x =
                            ' 0.5 gives atan(0.577) = 0.5236 radians. Each Eval call parses the
                            ' argument text again.
                            token = Atan(Eval(temp$) / Sqrt(1 - Eval(temp$) * Eval(temp$)))
                    ' added to show in degrees radians and gradients
                        Case "asind"
                            ' Radians times 180/pi give degrees, so asind(0.5) is 30; the g
                            ' variants use 200/pi instead, giving 33.33 grads.
                            token = Atan(Eval(temp$) / Sqrt(1 - Eval(temp$) * Eval(temp$))) * 180 / 3.141592654
                        Case "asing"
                            token = Atan(Eval(temp$) / Sqrt(1 - Eval(temp$) * Eval(temp$))) * 200 / 3.141592654


                        Case "acos"
                            ' 1.570796327 is pi/2, so acos is pi/2 minus asin: acos(0.5) = 1.0472.
                            ' The degree and grad forms add 90 and 100, the right angle in those
                            ' units.
                            token = -Atan(Eval(temp$) / Sqrt(1 - Eval(temp$) * Eval(temp$))) + 1.570796327
                        Case "acosd"
                            token = (-Atan(Eval(temp$) / Sqrt(1 - Eval(temp$) * Eval(temp$))) * 180 / 3.141592654) + 90
                        Case "acosg"
                            token = (-Atan(Eval(temp$) / Sqrt(1 - Eval(temp$) * Eval(temp$))) * 200 / 3.141592654) + 100

                        Case "atn"
                            token = Atan(Eval(temp$))
                        Case "atnd"
                            token = (Atan(Eval(temp$))) * 180 / 3.141592654
                        Case "atng"
                            token = (Atan(Eval(temp$))) * 200 / 3.141592654

                        Case "acot"
                            ' 2 * Atan(1) is pi/2, so acot(1) = pi/2 - pi/4 = pi/4.
                            token = -Atan(Eval(temp$)) + (2 * Atan(1))
                        Case "acotd"
                            token = (-Atan(Eval(temp$))) * 180 / 3.141592654 + 90
                        Case "acotg"
                            token = (-Atan(Eval(temp$))) * 200 / 3.141592654 + 100
                        Case "acsc"
                            ' For x = 2 the first term is atan(1/sqrt(3)) = pi/6 and Sign(2) - 1
                            ' is 0, giving 0.5236. For negative x the second term subtracts pi.
                            token = Atan(1 / Sqrt(-1 + Eval(temp$) * Eval(temp$))) + (Sign(Eval(temp$)) - 1) * (2 * Atan(1))
                        Case "acscd"
                            token = (Atan(1 / Sqrt(-1 + Eval(temp$) * Eval(temp$))) * 180 / 3.141592654) + ((Sign(Eval(temp$)) - 1) * 90)
                        Case "acscg"
                            token = (Atan(1 / Sqrt(-1 + Eval(temp$) * Eval(temp$))) * 200 / 3.141592654) + ((Sign(Eval(temp$)) - 1) * 100)

                        Case "sinh"
                            ' Hyperbolic functions are built from their exponential definitions,
                            ' so sinh(0) = 0 and cosh(0) = 1.
                            token = (Exp(Eval(temp$)) - Exp(-Eval(temp$))) / 2
                        Case "cosh"
                            token = (Exp(Eval(temp$)) + Exp(-Eval(temp$))) / 2
                        Case "tanh"
                            token = (Exp(Eval(temp$)) - Exp(-Eval(temp$))) / (Exp(Eval(temp$)) + Exp(-Eval(temp$)))
                        Case "coth"
                            ' 2e^-x / (e^x - e^-x) + 1 simplifies to (e^x + e^-x) / (e^x - e^-x),
                            ' the usual coth.
                            token = Exp(-Eval(temp$)) / (Exp(Eval(temp$)) - Exp(-Eval(temp$))) * 2 + 1
                        Case "sech"
                            token = 2 / (Exp(Eval(temp$)) + Exp(-Eval(temp$)))
                        Case "csch"
                            token = 2 / (Exp(Eval(temp$)) - Exp(-Eval(temp$)))

                        Case "asinh"
                            ' Inverse hyperbolics use their logarithm forms: asinh(0) = ln(0 + 1)
                            ' = 0.
                            token = Log(Eval(temp$) + Sqrt(Eval(temp$) * Eval(temp$) + 1))
                        Case "acosh"
                            token = Log(Eval(temp$) + Sqrt(Eval(temp$) * Eval(temp$) - 1))
                        Case "atanh"
                            token = Log((1 + Eval(temp$)) / (1 - Eval(temp$))) / 2
                        Case "acoth"
                            token = Log((Eval(temp$) + 1) / (Eval(temp$) - 1)) / 2
                        Case "asech"
                            token = Log((Sqrt(1 - Eval(temp$) * Eval(temp$)) + 1) / Eval(temp$))
                        Case "acsch"
                            token = Log((Sign(Eval(temp$)) * Sqrt(Eval(temp$) * Eval(temp$) + 1) + 1) / Eval(temp$))
                        Case Else
                            token = Eval(temp$)
                    End Select
                    ' pos already sits past the closing paren, so the loop is left before its own
                    ' increment.
                    Exit Do
                 'This bit of code pulls out a text string
        Case """"
          'Handle strings
          Dim numNestParens As Integer = 1
          Dim contents As String
          Dim s As Integer
            pos = pos + 1
          s = pos
          
          ' Reads quoted text up to the first unpaired quote. A doubled quote yields one quote, so
          ' "a""b" gives a"b, and pos ends just past the closing quote.
          While Not ((numNestParens = 0) Or (pos > Len(expr)))
            ch = Mid(expr, pos, 1)
                    pos = pos + 1
            Select Case ch
                        Case """"
                            If Mid(expr, pos, 1) = """" Then
                                contents = contents & """"
                                pos = pos + 1
                Else
                  Exit While
              End If
                Case Else
                    contents = contents & ch
                End Select
                         
          End While
          ' Quoted text still passes through the CDbl below, so it must hold a number, as in "12".
          token = contents
          Exit Do
                Case Else
                    ' Letters and digits pile up here, forming either a function name awaiting "("
                    ' or the number itself.
                    token = token & ch
            End Select
            pos = pos + 1
        Loop
        token = CDbl(token)
        ' A power binds tighter than the operators around it, so it is taken here with its
        ' operand: 2*3^2 is 2*9 and 2-3^2 is 2-9.
        Dim rest As String = LTrim(Mid(expr, pos))
        If Mid(rest, 1, 1) = "^" Then
            ' Moves pos past the caret and any spaces after it: for "2^ 3", rest is "^ 3", the
            ' trimmed tail "3" has length 1, and pos becomes 4 - 1 + 1 = 4.
            pos = Len(expr) - Len(LTrim(Mid(rest, 2))) + 1
            ' Because the exponent is read by a recursive call, powers group from the right: 2^3^2
            ' is 2^9 = 512.
            token = token ^ Token(expr, pos)
        End If
    End Function

    ''' <summary>
    ''' The argument arrives as a Long, so a fractional result from Eval is converted on the way in.
    ''' Negatives and values above 25 show a message and return the input unchanged. Otherwise
    ''' fact(4) = 4 * 3 * 2 * 1 = 24 and fact(0) = 1; the product is a Double, as 13! and above
    ''' pass the Integer range.
    ''' </summary>
    Function fact(ByVal NUM As Long)
        If NUM < 0 Then
            MsgBox("Illegal Negative Factorial", vbCritical, "EngCalc- Contoso Labs")
            Return NUM
        Else
            If NUM > 25 Then
                MsgBox("value too large", vbCritical, "EngCalc- Contoso Labs")
                Return NUM
            Else
                Dim carryNum As Double = 1
                ' NUM is ByVal, so counting it down changes only the local copy.
                Do Until NUM <= 0
                    carryNum = carryNum * NUM
                    NUM = NUM - 1
                Loop
                Return carryNum
            End If
        End If

    End Function

    Private Sub Butfrmd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Butfrmd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Butfrmd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Butfrmd4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Butfrmd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Butfrmd6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Butfrmd7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Butfrmd8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Lists in lstbox every unit that has the same property as the unit at 0-based position num in
    ''' the form's unit list for the record whose ID is value.
    ''' </summary>
    Public Sub formdi(ByVal num As Integer)
        ' Any error ends the method silently. lstbox then keeps whatever was added, and the array
        ' reset and recordset closes below are skipped.
        Try
            Dim str1, str2 As String
            Dim i As Integer
            lstbox.Items.Clear()
            rec1 = New Recordset

            rec1.Open("select * from tbMain where ID =  '" & Replace(value, "'", "''") & "'", con)
            ' Field 37 of the matching tbMain row holds the unit IDs as comma-separated text.
            strUnitsCSV = rec1.Fields(37).Value
            i = 1
            Z = 0
            ' An entry is stored only when a comma follows it, so the comma appended here lets the
            ' final entry be stored.
            If Len(value) < 6 Then
                strUnitsCSV = strUnitsCSV & ","
            End If
            Do Until i > Len(Trim(strUnitsCSV))
                Dim Y As String
                Y = Mid(strUnitsCSV, i, 1)
                If Y = "," Then
                    ' A 9999 entry stores nothing but still advances Z, so later entries keep
                    ' their positions: "12,9999,7," puts 12 in slot 0 and 7 in slot 2.
                    If str2 = "9999" Then
                        Z = Z + 1
                        i = i + 1
                        str2 = ""
                    Else
                        arrUnitID(Z) = CLng(str2)
                        Z = Z + 1
                        i = i + 1
                        str2 = ""
                    End If
                Else
                    str2 = str2 & Mid(strUnitsCSV, i, 1)
                    i = i + 1
                End If
            Loop
            ' num picks a slot, so a skipped 9999 slot leaves nothing to look up.
            strval2 = arrUnitID(num)

            rec2 = New Recordset
            rec2.Open("select * from tbUnits where UID='" & strval2 & "'", con)
            strPropID = rec2.Fields(3).Value
            rec3 = New Recordset
            ' Fields(3) of the chosen unit gives its property ID, and all tbUnits rows with that
            ' ID supply the names in Fields(1).
            rec3.Open("select * from tbUnits  where PropID='" & Replace(strPropID, "'", "''") & "'", con)
            Do While rec3.EOF <> True
                lstbox.Items.Add(rec3.Fields(1).Value)
                rec3.MoveNext()
            Loop
            ' Clears slots 0 to 16 of both arrays so the next call starts from empty slots.
            Z = 0
            Do
                arrUnitName(Z) = Nothing
                arrUnitID(Z) = Nothing
                Z = Z + 1
            Loop Until Z > 16
            rec1.Close()
            rec2.Close()
            rec3.Close()

        Catch
        End Try
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstbox.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Converts InData between two units of the same property, looked up by name together with the
    ''' property ID that SID gives for f3.
    ''' </summary>
    Public Function DoConvert(ByVal InData As Single, ByVal FromIndex As String, _
          ByVal ToIndex As String, ByVal f3 As String) As Double
        Dim Ival, Oval As Double
        Try
            rec1 = New Recordset
            rec2 = New Recordset
            rec1.Open("select * from tbUnits where UName = '" & Replace(FromIndex, "'", "''") & "'  and  PropID ='" & Replace(SID(f3), "'", "''") & "'", con)
            ' Field 2 holds each unit's factor as text, which MyParser turns into a number.
            Ival = MyParser.ParseExpression(rec1.Fields(2).Value, 1)
            rec2.Open("select * from tbUnits where UName = '" & Replace(ToIndex, "'", "''") & "'  and  PropID ='" & Replace(SID(f3), "'", "''") & "'", con)
            Oval = MyParser.ParseExpression(rec2.Fields(2).Value, 1)
            ' Result is InData * to-factor / from-factor: with factors 1 and 100, 2.5 becomes 250.
            ' If an error occurs before this line, the function returns 0.
            DoConvert = (InData * Oval) / Ival
            rec1.Close()
            rec2.Close()
        Catch
        End Try
    End Function

    ''' <summary>
    ''' When the box holds text, the title shows the box's label and value, as "label = 12"; an
    ''' empty box leaves the title as it was.
    ''' </summary>
    Private Sub txtValOP1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValOP1.GotFocus

        If Len(txtValOP1.Text) > 0 Then
            lblTitle.Text = lblValO1.Text & " = " & txtValOP1.Text
            txtValOP1.Focus()
        End If
    End Sub


    Private Sub txtValOP2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValOP2.GotFocus
        If Len(txtValOP2.Text) > 0 Then
            lblTitle.Text = lblValO2.Text & " = " & txtValOP2.Text
            txtValOP2.Focus()
        End If
    End Sub
    Private Sub txtValOP3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValOP3.GotFocus
        If Len(txtValOP3.Text) > 0 Then
            lblTitle.Text = lblValO3.Text & " = " & txtValOP3.Text
            txtValOP3.Focus()
        End If
    End Sub


End Class
