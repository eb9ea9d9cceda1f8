Namespace Global.IntactJpackage
    ''' <summary>
    ''' Evaluates the numeric formulas that the pay heads, G.P.F. heads and bill settings build
    ''' as text: numbers (with "." as the decimal point), + - * /, signs and parentheses, with
    ''' spaces anywhere between them. "20000 * 10 / 100" gives 2000. Any other text, an empty
    ''' expression or a division by zero raises an exception, which the callers catch to reject a
    ''' formula or to value the head at 0.
    ''' </summary>
    Public Class JClass
        Private strExpr As String
        Private intPos As Integer

        Public Function Evaluate(ByVal strExpression As String) As Double
            Dim dblResult As Double
            strExpr = strExpression & ""
            intPos = 0
            dblResult = ReadSum()
            SkipSpaces()
            If intPos < strExpr.Length Then Throw New FormatException("Unexpected '" & strExpr.Chars(intPos) & "' in expression: " & strExpr)
            Return dblResult
        End Function

        Private Sub SkipSpaces()
            While intPos < strExpr.Length AndAlso Char.IsWhiteSpace(strExpr.Chars(intPos))
                intPos += 1
            End While
        End Sub

        Private Function NextIs(ByVal chOp As Char) As Boolean
            SkipSpaces()
            If intPos < strExpr.Length AndAlso strExpr.Chars(intPos) = chOp Then
                intPos += 1
                Return True
            End If
            Return False
        End Function

        Private Function ReadSum() As Double
            Dim dblValue As Double = ReadProduct()
            Do
                If NextIs("+"c) Then
                    dblValue += ReadProduct()
                ElseIf NextIs("-"c) Then
                    dblValue -= ReadProduct()
                Else
                    Return dblValue
                End If
            Loop
        End Function

        Private Function ReadProduct() As Double
            Dim dblValue As Double = ReadFactor()
            Dim dblDivisor As Double
            Do
                If NextIs("*"c) Then
                    dblValue *= ReadFactor()
                ElseIf NextIs("/"c) Then
                    dblDivisor = ReadFactor()
                    If dblDivisor = 0 Then Throw New DivideByZeroException("Division by zero in expression: " & strExpr)
                    dblValue /= dblDivisor
                Else
                    Return dblValue
                End If
            Loop
        End Function

        Private Function ReadFactor() As Double
            Dim dblValue As Double
            Dim intStart As Integer
            If NextIs("-"c) Then Return -ReadFactor()
            If NextIs("+"c) Then Return ReadFactor()
            If NextIs("("c) Then
                dblValue = ReadSum()
                If Not NextIs(")"c) Then Throw New FormatException("Missing ')' in expression: " & strExpr)
                Return dblValue
            End If
            SkipSpaces()
            intStart = intPos
            While intPos < strExpr.Length AndAlso (Char.IsDigit(strExpr.Chars(intPos)) Or strExpr.Chars(intPos) = "."c)
                intPos += 1
            End While
            ' An exponent as Str writes very large or small values: 1E+16.
            If intPos > intStart AndAlso intPos < strExpr.Length AndAlso (strExpr.Chars(intPos) = "E"c Or strExpr.Chars(intPos) = "e"c) Then
                intPos += 1
                If intPos < strExpr.Length AndAlso (strExpr.Chars(intPos) = "+"c Or strExpr.Chars(intPos) = "-"c) Then intPos += 1
                While intPos < strExpr.Length AndAlso Char.IsDigit(strExpr.Chars(intPos))
                    intPos += 1
                End While
            End If
            If Not Double.TryParse(strExpr.Substring(intStart, intPos - intStart), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dblValue) Then
                Throw New FormatException("Number expected at position " & (intStart + 1) & " in expression: " & strExpr)
            End If
            Return dblValue
        End Function
    End Class
End Namespace
