' Stands in for System.Data.OleDb.OleDbDataReader: the rows of one PostgreSQL result, read at once.
' Columns are named as PostgreSQL names them (unquoted names in lower case) and looked up by name without
' regard to case, as SQL Server does. The typed getters convert the value they find (GetInt32 of a
' numeric, GetString of a number); a NULL gives InvalidCastException, as in OLE DB.
Imports Npgsql

Namespace Global.System.Data.OleDb
    Public Class OleDbDataReader
        Private strNames As New List(Of String)
        Private objRows As New List(Of Object())
        Private intRow As Integer = -1
        Private boolClosed As Boolean

        Friend Sub New(ByVal rd As NpgsqlDataReader)
            If rd Is Nothing Then Return
            For i As Integer = 0 To rd.FieldCount - 1
                strNames.Add(rd.GetName(i))
            Next
            While rd.Read()
                Dim values(rd.FieldCount - 1) As Object
                rd.GetValues(values)
                objRows.Add(values)
            End While
        End Sub

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return boolClosed
            End Get
        End Property

        Public Sub Close()
            boolClosed = True
        End Sub

        Public Function Read() As Boolean
            If boolClosed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            If intRow < objRows.Count Then intRow += 1
            Return intRow < objRows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If boolClosed Then Throw New InvalidOperationException("Invalid attempt to read when reader is closed.")
                If intRow < 0 OrElse intRow >= objRows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return objRows(intRow)(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim i As Integer = strNames.FindIndex(Function(s) String.Equals(s, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                Return Item(i)
            End Get
        End Property

        Private Function Value(ByVal ordinal As Integer) As Object
            Dim v As Object = Item(ordinal)
            If TypeOf v Is DBNull Then Throw New InvalidCastException("Specified cast is not valid.")
            Return v
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return Convert.ToString(Value(ordinal))
        End Function

        Public Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(Value(ordinal))
        End Function

        Public Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(Value(ordinal))
        End Function

        Public Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(Value(ordinal))
        End Function

        Public Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(Value(ordinal))
        End Function

        Public Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(Value(ordinal))
        End Function

        Public Function GetDateTime(ByVal ordinal As Integer) As Date
            Return Convert.ToDateTime(Value(ordinal))
        End Function
    End Class
End Namespace
