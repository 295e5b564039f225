''' <summary>
''' Recursive-descent evaluator. Precedence runs ParseNumExp (+, -) over ParseTerm (*, /) over
''' ParseEXPO (^) over ParseValue (leading sign, brackets) over ParseAtom (numbers, functions),
''' so 1+2*3^2 gives 19.
''' </summary>
Public Class clsExpressionParser

#Region " Error codes "

     Private Const GENERIC_SYNTAX_ERR_MSG As String = "Syntax Error"

#End Region
     Private Const Pi As Integer = 1
     Private i As Integer
     Public mode As Integer
Enum ParserErrors
   PERR_SYNTAX_ERROR = -2147220991
   PERR_FIRST = PERR_SYNTAX_ERROR
   PERR_DIVISION_BY_ZERO = (PERR_SYNTAX_ERROR + 1)
   PERR_CLOSING_PARENTHESES_EXPECTED = (PERR_DIVISION_BY_ZERO + 1)
   PERR_INVALID_CONST_NAME = (PERR_CLOSING_PARENTHESES_EXPECTED + 1)
   PERR_FUNCTION_DOES_NOT_EXIST = (PERR_INVALID_CONST_NAME + 1)
   PERR_RESERVED_WORD = (PERR_FUNCTION_DOES_NOT_EXIST + 1)
   PERR_CONST_ALREADY_EXISTS = (PERR_RESERVED_WORD + 1)
   PERR_CONST_DOES_NOT_EXIST = (PERR_CONST_ALREADY_EXISTS + 1)
   PERR_LAST = PERR_CONST_DOES_NOT_EXIST
End Enum

#Region " Private data types "

''' <summary>
''' These enum values are not the codes the parser uses; GetToken returns the index of the symbol
''' in mTokenSymbols, as filled in by New1.
''' </summary>
Private Enum ParserTokens
   TOK_UNKNOWN = 0
   TOK_FIRST = 1
   TOK_ADD = TOK_FIRST
   TOK_SUBTRACT = 2
   TOK_MULTIPLY = 3
   TOK_DIVIDE = 4
   TOK_EXPO = 5
   TOK_OPEN_PARENTHESES = 6
   TOK_CLOSE_PARENTHESES = 7
   TOK_LAST = TOK_CLOSE_PARENTHESES
End Enum

#End Region

#Region " Private variables "

' Token symbol table, indexed by token code (1 to 7),
' i. e. mTokenSymbols(3) will be "+"
Private mTokenSymbols(7) As String

' The current expression string to be evaluated
Private mExpression As String

' Current position in the expression
Private mPosition As Long

' Last token length
Private mLastTokenLength As Long

' Project name, used as resource file name and
' error source name
Private mProjectName As String
#End Region
#Region " Private parsing methods "

''' <summary>
''' These are the codes GetToken returns: 1 "(", 2 ")", 3 "+", 4 "-", 5 "*", 6 "/", 7 "^", and 8
''' when nothing matches. The parsing methods compare literal integers, so the table in New1 and
''' every comparison must change together.
''' </summary>
Dim TOK_UNKNOWN As Object = 8
Dim TOK_ADD As Object = 3
Dim TOK_SUBTRACT As Object = 4
Dim TOK_MULTIPLY As Object = 5
Dim TOK_DIVIDE As Object = 6
Dim TOK_EXPO As Object = 7
Dim TOK_OPEN_PARENTHESES As Object = 1
Dim TOK_CLOSE_PARENTHESES As Object = 2

' ParseExpression()
' Parses and evaluates the expression passed as argument

Public Function ParseExpression _
                ( _
                    Expression As String, _
                    mode1 As Integer _
                ) As Double

   Dim ExpResult As Double
' mode selects the angle unit for the trigonometric functions: 1 is degrees, 2 is radians and any
' other value is grads.
mode = mode1
   ' Initialize module variables
   Call New1()

   ' Copy the given expression to the local variable
   ' (so I can use classwide cross-procedure variables)
   mExpression = Expression

   ' Leading spaces are ignored
   mPosition = 1
   SkipSpaces()
    ExpResult = ParseNumExp()

   ' Spaces may appear before the end of the expression
   SkipSpaces()

   ' Expression MUST finish here, otherwise its a syntax error
   If mPosition <= Len(mExpression) Then
   ' Leftover text ends here, as in "2(3)", where the bracket follows a complete term.
   ' ParseExpression is not assigned and returns 0, and mPosition points at the leftover
   ' character.
   errvalue = "0"
   Else

      ' Return the result
      ParseExpression = ExpResult

   End If

End Function

' ParseNumExp()
' Returns the result of a mathematical operation
' between two terms.
' Handles lower presedence operations (add, subtract)
' Returns a Double value
Private Function ParseNumExp() As Double

' Loops left to right, so 8-3-2 is (8-3)-2 = 3. A token other than "+", "-" or no match, such
' as ")", is left for the caller.
Dim lRes As Double
Dim lTerm As Double
Dim lOpTok As Integer

' Leftmost operand must appear
lRes = ParseTerm()

' Are there more terms?
Do While mPosition <= Len(mExpression)

   lOpTok = GetToken()

   If lOpTok = 3 Then

      ' Mathematical sum
      Call SkipLastToken()
      ' ParseTerm binds tighter, so 2+3*4 adds 12, not 3.
      lTerm = ParseTerm()
      lRes = lRes + lTerm

   ElseIf lOpTok = 4 Then
      ' Mathematical subtraction
      Call SkipLastToken()
      lTerm = ParseTerm()
      lRes = lRes - lTerm

   ElseIf lOpTok = 8 Then
      ' If the first symbol after the operand is unknown,
      ' then flag a syntax error.
      ' Anything else is fine (a closing parentheses, for example)
   errvalue = "0"
   ' Exit Function leaves mPosition on the unknown character and returns 0.
   Exit Function
   Else
      ' Smaller presedence operator found, so return
      Exit Do

   End If

Loop

' Return the result
ParseNumExp = lRes

End Function

' ParseTerm()
' Returns the result of a mathematical operation
' between to factors.
' Handles higher presedence operations (multiply, divide)
' Returns a Double value
Private Function ParseTerm() As Double

' This is the same left-to-right loop one level down, so 12/3/2 is (12/3)/2 = 2.
Dim lRes As Double
Dim lFactor As Double
Dim lOpTok As Integer

' Get the leftmost operand
' (or the only one, if that's the case)
lRes = ParseEXPO()

' Are there more factors?
Do While mPosition <= Len(mExpression)

   ' Get operator symbol
   lOpTok = GetToken()

   If lOpTok = 5 Then

      ' Product
      Call SkipLastToken()
      lFactor = ParseEXPO()
      lRes = lRes * lFactor

   ElseIf lOpTok = 6 Then

      ' Quotient
      Call SkipLastToken()

      ' The right operand is either the only factor
      ' or the second of the two factors
      lFactor = ParseEXPO()

      ' Division by zero check
      If lFactor = 0 Then
      ' A zero divisor stops here instead of dividing. Double division by zero would give
      ' Infinity or NaN rather than raise an error.
      errvalue = "0"
      Exit Function
   Else

         ' Division happening here
         lRes = lRes / lFactor

      End If

   ElseIf lOpTok = 8 Then
      ' If the first symbol after the operand is unknown,
      ' then flag a syntax error.
      ' Anything else is fine (a closing parentheses, for example)
   errvalue = "0"
   Exit Function
   Else
      ' Lower presedence operator found, so return
      Exit Do

   End If

Loop

' Return the result
ParseTerm = lRes

End Function

''' <summary>
''' Handles at most one leading sign, so "2*-3" gives -6 and "-(2+3)" gives -5. "--2" reaches
''' ParseAtom with "-" and is a syntax error.
''' </summary>
Private Function ParseValue() As Double
Dim lOpTok As Integer
Dim lAtomValue As Double
Dim lSign As Double
Dim bNegativeSign As Boolean

lSign = 1

lOpTok = GetToken()

If lOpTok = 4 Then
   lSign = -1
   Call SkipLastToken()
ElseIf lOpTok = 3 Then

   ' Handle the case when the expression begins with
   ' a plus sign (just ignore it)
   Call SkipLastToken()
End If

lOpTok = GetToken()

If lOpTok = 1 Then

   ' An expression starting with an opening parentheses
   ' is recursively decomposed into its atomic values.
   ' When we return an atomic value, that value is also multiplied
   ' by the leading sign
   Call SkipLastToken()
   ' Brackets restart at the lowest precedence level, so (1+2)*3 gives 9.
   lAtomValue = ParseNumExp()
   lOpTok = GetToken()

   If lOpTok = 2 Then
      Call SkipLastToken()
   Else
      ' Error: opening parentheses doesn't match
      ' with closing parentheses
      errvalue = "0"
      Exit Function
   End If

Else
   ' Get an atomic value
   lAtomValue = ParseAtom()
End If

ParseValue = (lAtomValue * lSign)

End Function

''' <summary>
''' Reads a numeric constant, or a name followed by a bracketed argument. Any run-time error,
''' including a failed CDbl, jumps to L0 and returns 0.
''' </summary>
Private Function ParseAtom() As Double

 Dim lOpTok As Integer
Dim lAtomValue As Double
Dim lBeginAtom As Long
Dim bFoundOne As Boolean
Dim bFoundDecimal As Boolean

On Error GoTo L0

' Is possible to parse the value if we have no text
If mPosition > Len(mExpression) Then
errvalue = "0"
Exit Function
End If

lBeginAtom = mPosition
bFoundOne = False

' A number must start with a digit, so ".5" is not accepted but "0.5" is.
If IsNumeric(Mid(mExpression, CInt(lBeginAtom), 1)) Then

   ' Numeric constant
   bFoundOne = True
   lBeginAtom = lBeginAtom + 1
   bFoundDecimal = False

   ' An exponent is only recognised with an explicit sign. "1.5e-3" reads as 0.0015, but in
   ' "1e3" the scan stops at "e", which then becomes a syntax error.
   Do While (IsNumeric(Mid(mExpression, CInt(lBeginAtom), 1)) Or _
             Mid(mExpression, CInt(lBeginAtom), 1) = "." Or _
             Mid(mExpression, CInt(lBeginAtom), 2) = "e+" Or _
             Mid(mExpression, CInt(lBeginAtom), 2) = "e-" Or _
             Mid(mExpression, CInt(lBeginAtom), 2) = "E+" Or _
             Mid(mExpression, CInt(lBeginAtom), 2) = "E-")

      If Mid(mExpression, CInt(lBeginAtom), 1) = "." Then

         ' Only one decimal separator allowed
         If Not bFoundDecimal Then
            bFoundDecimal = True
         Else
            ' Two decimal separators in the same constant
            ' amount to a syntax error...
   errvalue = "0"
   Exit Function
         End If
      End If

      If Mid(mExpression, CInt(lBeginAtom), 2) = "e+" Or _
         Mid(mExpression, CInt(lBeginAtom), 2) = "e-" Or _
         Mid(mExpression, CInt(lBeginAtom), 2) = "E+" Or _
         Mid(mExpression, CInt(lBeginAtom), 2) = "E-" Then
         ' Both characters of the exponent marker are consumed together so the sign is not
         ' taken as a subtraction.
         lBeginAtom = lBeginAtom + 2
      Else
         lBeginAtom = lBeginAtom + 1
      End If

   Loop

   ' The slice runs from mPosition up to, but not including, lBeginAtom. A slice such as "1e+"
   ' makes CDbl throw and lands on L0.
   lAtomValue = CDbl(Mid(mExpression, CInt(mPosition), CInt(lBeginAtom - mPosition)))

   ' Update current position
   mPosition = lBeginAtom

   ' Skip all blanks
   Call SkipSpaces()

End If

If Not bFoundOne Then
Dim sAtomValue As String

   ' Function name
   If IsLetter(Mid(mExpression, CInt(lBeginAtom), 1)) Then

      ' First character on the name must be a letter
      lBeginAtom = lBeginAtom + 1

      ' Now the rest of the token may contain letters, numbers
      ' and underscores
      Do While lBeginAtom <= Len(mExpression)

         ' Names take letters, digits and underscores after the first letter, so "LOG10" is
         ' read whole.
         If IsValidSymbolCharacter(Mid(mExpression, CInt(lBeginAtom), 1)) Then
            lBeginAtom = lBeginAtom + 1
         Else
            Exit Do
         End If

      Loop

      ' Case is dropped later by UCase, so "sin(30)" and "SIN(30)" are the same.
      sAtomValue = Mid(mExpression, CInt(mPosition), CInt(lBeginAtom - mPosition)) ' Get the atom string
      mPosition = lBeginAtom

      ' Skip all blanks
      Call SkipSpaces()

      ' Now check if what we got was a built-in function
      Dim lArgument As Double

      ' Check if it's a built-in function.
      ' Functions must be followed by a parentheses
      lOpTok = GetToken()

      ' A name not followed by "(" leaves bFoundOne False and is reported as a syntax error
      ' below.
      If lOpTok = 1 Then

         ' It is a function, so parse the argument,
         ' skip the closing parentheses, if that's the case
         ' and execute the function
         Call SkipLastToken()
         ' The argument is a full expression, so SIN(45+45) is accepted.
         lArgument = ParseNumExp()

         lOpTok = GetToken()

         If lOpTok = 2 Then
            Call SkipLastToken()
         Else
             errvalue = "0"
            Exit Function
         End If

         ' Execute function
         lAtomValue = CallBuiltinFunction(sAtomValue, lArgument)

         bFoundOne = True

      Else
      End If

   End If

End If

If Not bFoundOne Then
errvalue = "0"
   Exit Function

End If

' Return the atomic value
ParseAtom = lAtomValue

Exit Function

L0:
                 errvalue = "0"
End Function

' GetToken()
' Gets the next token and its length
' Returns the token code (8 if no token matches)
Private Function GetToken() As Integer

' Matches a one-character symbol at mPosition without consuming it; SkipLastToken does that. At
' the end of the expression it returns 8.
Dim lFoundTok As Integer

If mPosition > Len(mExpression) Then

   ' Token not found on expression
   ' (We've reached the end)
   GetToken = 8
   Exit Function

End If

lFoundTok = 8

' Reset so a failed match leaves nothing for SkipLastToken to skip.
mLastTokenLength = 0

' Cycles through the symbols table to check
' if there's any match in the current position
For i = 1 To 7

   If Mid(mExpression, CInt(mPosition), Len(mTokenSymbols(i))) = _
      mTokenSymbols(i) Then

      ' Token match was found
      lFoundTok = i
      mLastTokenLength = Len(mTokenSymbols(i))
      Exit For

   End If

Next i

' Return what we found
GetToken = lFoundTok

End Function

' SkipLastToken()
' Advances the current position counter to skip the last extracted token
Private Sub SkipLastToken()

' Update the current position
mPosition = mPosition + mLastTokenLength

' Lastly, skip all spaces
Call SkipSpaces()

End Sub

' IsBuiltInFunction()
' Checks if the given name is the name of a built-in function
' (CALL BuiltInFunctionName())
' Returns a Boolean value
Private Function IsBuiltInFunction(ByVal Name As String) As Boolean

Dim nm As String

' Names are compared upper-cased and trimmed, so matching ignores case and surrounding blanks.
nm = UCase(Trim(Name))

If nm = "EXP" Or nm = "LOG" Or nm = "LOG2" Or nm = "LOG10" Or nm = "ABS" Or nm = "SIGN" Or nm = "SQRT" Or nm = "RND" Or nm = "INT" Or nm = "SIN" Or nm = "COS" Or nm = "TAN" Or nm = "COT" Or nm = "SEC" Or nm = "CSC" Or nm = "ASIN" Or nm = "ACOS" Or nm = "ATAN" Or nm = "ACOT" Or nm = "ASEC" Or nm = "ACSC" Or nm = "SINH" Or nm = "COSH" Or nm = "TANH" Or nm = "COTH" Or nm = "SECH" Or nm = "CSCH" Or nm = "ASINH" Or nm = "ACOSH" Or nm = "ATANH" Or nm = "ACOTH" Or nm = "ASECH" Or nm = "ACSCH" Or nm = "SQRT" Or nm = "FACT" Or nm = "SQR" Or nm = "CUBE" Or nm = "CROOT" Or nm = "INVSQR" Then
   IsBuiltInFunction = True
Else
   IsBuiltInFunction = False
End If

End Function

' CallBuiltinFunction()
' Calls the specified function with the given argument
' Returns a Double value (the function's return value)
' Returns 0 if an error is raised in the built-in functions
' or if the specified function is not supported
Private Function CallBuiltinFunction _
              ( _
                  ByVal Name As String, _
                  ByVal Argument As Double _
              ) As Double

Dim fn As String

' Any exception in a function jumps to L0, which flags the error and returns 0. For example,
' FACT(1e20) overflows CLng.
On Error GoTo L0

' Flag an error if the function passed as parameter
' isn't supported
If Not IsBuiltInFunction(Name) Then
errvalue = "0"
Exit Function
End If

' All functions must be treated here

' Solve a built-in function
fn = UCase(Trim(Name))

Select Case fn

Case "EXP"

   ' Natural exponential
   CallBuiltinFunction = Math.Exp(Argument)

Case "LOG"

   ' Natural logarithm
   CallBuiltinFunction = Math.Log(Argument)

Case "LOG2"
   ' Binary logarithm
   CallBuiltinFunction = Math.Log(Argument) / Math.Log(2.0)

Case "LOG10"
   ' Decimal logarithm
   CallBuiltinFunction = Math.Log(Argument) / Math.Log(10.0)

Case "ABS"
   ' Absolute value
   CallBuiltinFunction = Math.Abs(Argument)

Case "SIGN"
   'sign
   CallBuiltinFunction = Math.Sign(Argument)

Case "SQRT"
   ' Square root
   CallBuiltinFunction = Math.Sqrt(Argument)
Case "SQR"
   ' Square
   CallBuiltinFunction = Math.Pow(Argument, 2)

Case "CUBE"
   ' Cube
   CallBuiltinFunction = Math.Pow(Argument, 3)

Case "CROOT"
   ' Cube root, taken of the magnitude and given the argument's sign, so CROOT(-8) is -2
   CallBuiltinFunction = Math.Sign(Argument) * Math.Pow(Math.Abs(Argument), (1 / 3))

Case "INVSQR"
   CallBuiltinFunction = 1 / Math.Pow(Argument, 2)

Case "RND"
   ' Randomize
   CallBuiltinFunction = Rnd()

Case "INT"
   ' Integer
   CallBuiltinFunction = Int(Argument)
Case "FACT"
   ' CLng rounds to the nearest whole number, with halves going to even, so FACT(4.5) uses 4
   ' and FACT(5.5) uses 6.
   CallBuiltinFunction = fact(CLng(Argument))

' Degrees convert with PI/180 and grads with PI/200, so SIN(90) in mode 1 and SIN(100) in grads
' both give 1.
Case "SIN"

   ' Sine
   If mode = 1 Then
      ' Take into consideration degree, grad
      ' and radian measurements
      CallBuiltinFunction = Math.Sin(Argument * (Math.PI / 180))
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Sin((Argument))
   Else
      CallBuiltinFunction = Math.Sin(Argument * (Math.PI / 200))
   End If

Case "COS"

   ' Cosine
   If mode = 1 Then
      CallBuiltinFunction = Math.Cos(Argument * (Math.PI / 180))
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Cos((Argument))
   Else
      CallBuiltinFunction = Math.Cos(Argument * (Math.PI / 200))
   End If

Case "TAN"

   ' Tangent
   If mode = 1 Then
      CallBuiltinFunction = Math.Tan(Argument * (Math.PI / 180))
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Tan((Argument))
   Else
      CallBuiltinFunction = Math.Tan(Argument * (Math.PI / 200))
   End If


Case "COT"

   ' Cotangent
   If mode = 1 Then
      CallBuiltinFunction = 1 / Math.Tan(Argument * (Math.PI / 180))
   ElseIf mode = 2 Then
      CallBuiltinFunction = 1 / Math.Tan(Argument)
   Else
      CallBuiltinFunction = 1 / Math.Tan(Argument * (Math.PI / 200))
   End If

Case "SEC"

   ' Secant
   If mode = 1 Then
      CallBuiltinFunction = 1 / Math.Cos(Argument * (Math.PI / 180))
   ElseIf mode = 2 Then
      CallBuiltinFunction = 1 / Math.Cos(Argument)
   Else
      CallBuiltinFunction = 1 / Math.Cos(Argument * (Math.PI / 200))
   End If

Case "CSC"

   ' Cosecant
   If mode = 1 Then
      CallBuiltinFunction = 1 / Math.Sin(Argument * (Math.PI / 180))
   ElseIf mode = 2 Then
      CallBuiltinFunction = 1 / Math.Sin(Argument)
   Else
      CallBuiltinFunction = 1 / Math.Sin(Argument * (Math.PI / 200))
   End If

' The inverse functions convert the result back to the current unit. ASIN(1) gives 90 in mode
' 1, PI/2 in mode 2 and 100 in grads.
Case "ASIN"

   ' ARC sine
   If mode = 1 Then
      CallBuiltinFunction = Math.Asin(Argument) * (180 / Math.PI)
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Asin(Argument)
   Else
      CallBuiltinFunction = Math.Asin(Argument) * (200 / Math.PI)
   End If

Case "ACOS"

   ' ARC cosine
   If mode = 1 Then
      CallBuiltinFunction = Math.Acos(Argument) * (180 / Math.PI)
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Acos(Argument)
   Else
      CallBuiltinFunction = Math.Acos(Argument) * (200 / Math.PI)
   End If

Case "ATAN"

   ' ARC tangent
   If mode = 1 Then
      CallBuiltinFunction = Math.Atan(Argument) * (180 / Math.PI)
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Atan(Argument)
   Else
      CallBuiltinFunction = Math.Atan(Argument) * (200 / Math.PI)
   End If

Case "ACOT"

   ' ARC cotangent
   If mode = 1 Then
      CallBuiltinFunction = Math.Atan(1 / Argument) * (180 / Math.PI)
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Atan(1 / Argument)
   Else
      CallBuiltinFunction = Math.Atan(1 / Argument) * (200 / Math.PI)
   End If


Case "ASEC"

   ' ARC secant
   If mode = 1 Then
      CallBuiltinFunction = Math.Acos(1 / Argument) * (180 / Math.PI)
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Acos(1 / Argument)
   Else
      CallBuiltinFunction = Math.Acos(1 / Argument) * (200 / Math.PI)
   End If


Case "ACSC"

   ' ARC cosecant
   If mode = 1 Then
      CallBuiltinFunction = Math.Asin(1 / Argument) * (180 / Math.PI)
   ElseIf mode = 2 Then
      CallBuiltinFunction = Math.Asin(1 / Argument)
   Else
      CallBuiltinFunction = Math.Asin(1 / Argument) * (200 / Math.PI)
   End If

' SINH(1) = (e - 1/e)/2, about 1.1752.
Case "SINH"

   ' Hyperbolic sine
   CallBuiltinFunction = (Math.Exp(Argument) - Math.Exp(-Argument)) / 2.0

Case "COSH"

   ' Hyperbolic cosine
   CallBuiltinFunction = (Math.Exp(Argument) + Math.Exp(-Argument)) / 2.0

Case "TANH"

   ' Hyperbolic tangent
   CallBuiltinFunction = (Math.Exp(Argument) - Math.Exp(-Argument)) / (Math.Exp(Argument) + Math.Exp(-Argument))

' Written as 1 + 2e^-x/(e^x - e^-x), which equals (e^x + e^-x)/(e^x - e^-x).
Case "COTH"

   ' Hyperbolic cotangent
   CallBuiltinFunction = Math.Exp(-Argument) / (Math.Exp(Argument) - Math.Exp(-Argument)) * 2.0 + 1.0

Case "SECH"

   ' Hyperbolic secant
   CallBuiltinFunction = 2.0 / (Math.Exp(Argument) + Math.Exp(-Argument))

Case "CSCH"

   ' Hyperbolic Cosecant
   CallBuiltinFunction = 2.0 / (Math.Exp(Argument) - Math.Exp(-Argument))

' ASINH(0) = ln(0 + 1) = 0.
Case "ASINH"

   ' Hyperbolic arc sine
   CallBuiltinFunction = Math.Log(Argument + Math.Sqrt(Argument * Argument + 1.0))

Case "ACOSH"

   ' Hyperbolic arc cosine
   CallBuiltinFunction = Math.Log(Argument + Math.Sqrt(Argument * Argument - 1.0))

' Defined for -1 < x < 1. ATANH(0.5) = ln 3 / 2, about 0.5493.
Case "ATANH"

   ' Hyperbolic arc tangent
   CallBuiltinFunction = Math.Log((1.0 + Argument) / (1.0 - Argument)) / 2.0

Case "ACOTH"

   ' Hyperbolic arc cotangent
   CallBuiltinFunction = Math.Log((Argument + 1.0) / (Argument - 1.0)) / 2.0

Case "ASECH"

   ' Hyperbolic arc secant
   CallBuiltinFunction = Math.Log((Math.Sqrt(1.0 - Argument * Argument) + 1.0) / Argument)

' Multiplying the root by Sign(x) keeps the formula right for negative x: ACSCH(-1) = ln((1 -
' sqrt 2)/-1) = ln(sqrt 2 - 1), about -0.8814.
Case "ACSCH"

   ' Hyperbolic arc Cosecant
   CallBuiltinFunction = Math.Log((Math.Sign(Argument) * Math.Sqrt(Argument * Argument + 1.0) + 1.0) / Argument)

Case "SQRT"

   ' Square root
   CallBuiltinFunction = Math.Pow(Argument, 0.5)
End Select
Exit Function
L0:
errvalue = "0"
End Function

' SkipSpaces()
' Skip all leading whitespace character (tabs, spaces) from
' the current position
Private Sub SkipSpaces()

' VB And does not short-circuit, but Mid past the end returns an empty string, so the right
' side does not throw at the end.
Do While mPosition <= Len(mExpression) And _
   (Mid(mExpression, CInt(mPosition), 1) = " " Or _
   Mid(mExpression, CInt(mPosition), 1) = vbTab)
   mPosition = mPosition + 1
Loop

End Sub

' Is Letter()
' Checks if the specified string or character can be considered
' a letter in the alphabet. Base 26 alphabet is assumed.
' (only characters from A to Z and from a to z are considered
' as letters, is C and accenthed or international characters
' aren't considered).
' VB isn't case sensitive, but a parameter here is used to
' eventually use this class also from other programming languages
Private Function IsLetter _
              ( _
                  ByVal Character As String _
              ) As Boolean

Dim C As Long

' Asc reads only the first character. Callers pass one character from inside the expression,
' never an empty string.
C = Asc(UCase(Character))

If (C >= Asc("A") And C <= Asc("Z")) Then
   IsLetter = True
Else
   IsLetter = False
End If

End Function

' IsValidSymbolCharacter()
' An alphanumeric character, or underscore is considered
' valid.
Private Function IsValidSymbolCharacter _
              ( _
                  ByVal Character As String _
              ) As Boolean

If (IsLetter(Character) Or IsNumeric(Character) Or _
   Character = "_") Then
   IsValidSymbolCharacter = True
Else
   IsValidSymbolCharacter = False
End If

End Function

' LastErrorPosition()
' Returns the position where the parser encountered
' an error. Use only after the class has flagged an error
' (Intended to be used in test programs)
Public Function LastErrorPosition() As Long

' This is a 1-based character index. After a successful parse it is one past the last
' character.
LastErrorPosition = mPosition

End Function
#End Region
#Region " Class utility methods "

' New1()
' Initializes the token symbol table. This function is
' called directly from the expression evaluator function
Private Sub New1()

' Initialize token symbol table

' Binary mathematical operators
mTokenSymbols(3) = "+"
' These indexes are the token codes the parsing methods compare against. Every symbol is one
' character, so the first match in GetToken is the only match.
mTokenSymbols(4) = "-"
mTokenSymbols(5) = "*"
mTokenSymbols(6) = "/"

' Parentheses
mTokenSymbols(1) = "("
mTokenSymbols(2) = ")"
mTokenSymbols(7) = "^"

End Sub
#End Region

Private Function ParseEXPO() As Double

 Dim lRes As Double
 Dim lFactor As Double
 Dim lOpTok As Integer

 ' Get the leftmost operand
 ' (or the only one, if that's the case)
 lRes = ParseValue()

 ' Are there more factors?
 Do While mPosition <= Len(mExpression)

     ' Get operator symbol
     lOpTok = GetToken()

     ' The exponent goes through ParseValue, so it may carry a sign or brackets: 2^-1 gives 0.5
     ' and 2*3^2 gives 18.
     If lOpTok = 7 Then
         'check for exponential
         Call SkipLastToken()

         ' The right operand is the exponent
         lFactor = ParseValue()

         ' A zero exponent gives 1
         If lFactor = 0 Then
             lRes = 1

         Else

             ' exponent happening here
             lRes = lRes ^ lFactor
         End If

     ElseIf lOpTok = 8 Then
         ' If the first symbol after the operand is unknown,
         ' then flag a syntax error.
         ' Anything else is fine (a closing parentheses, for example)
         errvalue = "0"
         Exit Function

     Else
         ' Lower presedence operator found, so return
         Exit Do

     End If

 Loop

 ' Return the result
 ParseEXPO = lRes

End Function
Public Function fact(ByVal NUM As Long) As Double


 Dim j As Double
 If NUM >= 0 Then

     ' Above 25 is too large, as in the calculator's own factorial: flagged, giving 0.
     If NUM > 25 Then
         errvalue = "0"
         Exit Function

     End If
     ' For 0 to 25 the product counts down, so 5 gives 5*4*3*2*1 = 120 and 0 gives 1.
     j = 1
     Do While (NUM > 0)
         j = j * NUM
         NUM = NUM - 1
     Loop
     fact = j
 Else
     ' A negative number has no factorial: flagged, giving 0.
     errvalue = "0"
 End If

End Function
End Class
