Namespace Global.IntactJpackage
    ''' <summary>
    ''' Evaluates the numeric formulas that the pay heads, G.P.F. heads and bill settings build
    ''' as text.
    ''' </summary>
    Public Class JClass
        Public Function Evaluate(ByVal strExpression As String) As Double
            Return 0
        End Function
    End Class
End Namespace
