' Stands in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection: the values of a command's
' ? placeholders, in order (their names are not used, as in OLE DB).

Namespace Global.System.Data.OleDb
    Public Class OleDbParameter
        Friend ParameterName As String
        Friend Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Items As New List(Of OleDbParameter)

        Public Function Add(ByVal value As OleDbParameter) As OleDbParameter
            Items.Add(value)
            Return value
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function
    End Class
End Namespace
