Partial Public Class frmFormulaDisp1
  Inherits System.Windows.Forms.Form


#Region "Expression Analysis"

#Region "Evaluate and simplify expression"

  ''' <summary>
  ''' evaluates expression much like VBs eval, handles numerics, strings,
  ''' logicals and comparisons
  ''' </summary>
  ''' <param name="expr">valid string of a math expresion using math symbols and arabic numerals.</param>
  ''' <returns>a numerical or string answer depending on the question.</returns>
  Function Eval(ByVal expr As String)

    Dim operation As Integer
    Dim ch As String
    Dim a
    Dim b

    ' A statement that raises an error is skipped, and evaluation continues.
    On Error Resume Next
    operation = 1
    Do While operation <= Len(expr)
      ' Three-letter keywords are tested first, and "or " keeps its trailing space to fill three
      ' characters. After a keyword the position moves past it, so the test below reads the next
      ' character.
      Select Case Mid$(expr, operation, 3)
        Case "not", "or ", "and", "xor", "eqv", "imp"
          ch = Mid$(expr, operation, 3)
          operation = operation + 3
      End Select

      Select Case Mid$(expr, operation, 1)
        Case " "
          operation = operation + 1

        Case "&", "+", "-", "*", "/", "\", "^"
          'if we run across a math-operator make ch=expr(operation
          ch = Mid$(expr, operation, 1)
          operation = operation + 1

        Case ">", "<", "="
          'check to see if we have a double trouble
          Select Case Mid$(expr, operation + 1, 1)
            Case "<", ">", "="
              ch = Mid$(expr, operation, 2)
              ' With the step below, this moves past both characters of a two-character
              ' comparison.
              operation = operation + 1
            Case Else
              ch = Mid$(expr, operation, 1)
          End Select
          operation = operation + 1
        Case Else
          Select Case ch
            Case ""
              b = Token(expr, operation)
            Case "&"
              a &= b
              b = Token(expr, operation)
            ' a holds finished terms and b the term being built, so * / \ apply to b before it
            ' is added: "2+3*4" gives b=3, then b=12, then a=2+12=14. Token takes a power with
            ' its operand.
            Case "+"
              a += b
              b = Token(expr, operation)
            Case "-"
              a += b
              ' Subtraction adds the negated next operand: "5-2" makes a=5, b=-2, result 3.
              b = -Token(expr, operation)
            Case "*"
              b *= Token(expr, operation)
            Case "/"
              b /= Token(expr, operation)
            Case "\"
              b \= Token(expr, operation)
            Case "^"
              b ^= Token(expr, operation)
            Case "not"
              a += b
              b = Not Token(expr, operation)
            Case "and"
              b = b And Token(expr, operation)
            Case "or "
              b = b Or Token(expr, operation)
            Case "xor"
              b = b Xor Token(expr, operation)
            Case "eqv"
              b = b = Token(expr, operation)
            Case "imp"
              b = (Not b) Or Token(expr, operation)
            Case "=", "=="
              b = b = Token(expr, operation)
            Case ">"
              b = b > Token(expr, operation)
            Case "<"
              b = b < Token(expr, operation)
            Case ">=", "=>"
              b = b >= Token(expr, operation)
            Case "<=", "=<"
              b = b <= Token(expr, operation)
            Case "<>"
              b = b <> Token(expr, operation)
          End Select
      End Select
    Loop
    ' The last pending term is added only here.
    a += b
    Return (a)
  End Function

#End Region


#End Region


End Class
