' Stands in for System.Data.OleDb.OleDbCommand: hands the command's SQL to PostgreSQL through Npgsql.
' ? placeholders (outside quoted text and comments) become positional parameters; their values go as
' untyped text (dates as yyyy-MM-dd HH:mm:ss, Boolean as 1/0, byte arrays as bytea) so that PostgreSQL
' converts them to the column's type as SQL Server would. ExecuteReader reads all rows at once, so a
' reader left open never blocks the connection. SQL Server's "Backup Database <db> To Disk='<file>'"
' is done with pg_dump, "Restore Database <db> From Disk='<file>'" by dropping and recreating the
' database and pg_restore.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

Namespace Global.System.Data.OleDb
    Public Class OleDbCommand
        Private strCommandText As String
        Private objConnection As OleDbConnection
        Private objParameters As New OleDbParameterCollection
        Private objTransaction As OleDbTransaction

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            strCommandText = cmdText
            objConnection = connection
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return objParameters
            End Get
        End Property

        ' The commands of a connection run in its pending transaction, the one set here or not.
        Public Property Transaction As OleDbTransaction
            Get
                Return objTransaction
            End Get
            Set(ByVal value As OleDbTransaction)
                objTransaction = value
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return CInt(Run(0, "ExecuteNonQuery"))
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return CType(Run(1, "ExecuteReader"), OleDbDataReader)
        End Function

        ' The first column of the first row; Nothing when there is no row, DBNull.Value for a NULL.
        Public Function ExecuteScalar() As Object
            Return Run(2, "ExecuteScalar")
        End Function

        Private Function Run(ByVal intKind As Integer, ByVal strMethod As String) As Object
            If objConnection Is Nothing Then Throw New InvalidOperationException(strMethod & ": Connection property has not been initialized.")
            objConnection.CheckOpen(strMethod)
            If BackupOrRestore() Then Return If(intKind = 0, CObj(-1), If(intKind = 1, New OleDbDataReader(Nothing), Nothing))
            Dim trans As OleDbTransaction = objConnection.ActiveTransaction
            Dim con As NpgsqlConnection = If(trans IsNot Nothing, trans.PgConnection, objConnection.NewPgConnection())
            Try
                If trans Is Nothing Then con.Open() Else trans.PgTransaction.Save("oledb_statement")
                Using cmd As New NpgsqlCommand(PgText(strCommandText), con)
                    For i As Integer = 0 To objParameters.Items.Count - 1
                        cmd.Parameters.Add(PgParameter(i + 1, objParameters.Items(i).Value))
                    Next
                    Dim result As Object
                    If intKind = 0 Then
                        result = cmd.ExecuteNonQuery()
                    ElseIf intKind = 1 Then
                        Using rd As NpgsqlDataReader = cmd.ExecuteReader()
                            result = New OleDbDataReader(rd)
                        End Using
                    Else
                        result = cmd.ExecuteScalar()
                    End If
                    If trans IsNot Nothing Then trans.PgTransaction.Release("oledb_statement")
                    Return result
                End Using
            Catch ex As Exception When trans IsNot Nothing
                Try
                    trans.PgTransaction.Rollback("oledb_statement")
                Catch
                End Try
                Throw
            Finally
                If trans Is Nothing Then con.Close()
            End Try
        End Function

        ' ? outside '..', "..", -- and /* */ becomes @p1, @p2 ... in order.
        Private Shared Function PgText(ByVal sql As String) As String
            Dim sb As New Text.StringBuilder(sql.Length + 16)
            Dim i, j, n As Integer
            While i < sql.Length
                Dim c As Char = sql(i)
                j = -1
                If c = "'"c OrElse c = """"c Then
                    j = sql.IndexOf(c, i + 1)
                ElseIf c = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                    j = sql.IndexOf(ControlChars.Lf, i)
                ElseIf c = "/"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "*"c Then
                    j = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    If j >= 0 Then j += 1
                ElseIf c = "?"c Then
                    n += 1
                    sb.Append("@p").Append(n)
                    i += 1
                    Continue While
                Else
                    sb.Append(c)
                    i += 1
                    Continue While
                End If
                If j < 0 Then j = sql.Length - 1
                sb.Append(sql, i, j - i + 1)
                i = j + 1
            End While
            Return sb.ToString()
        End Function

        Private Shared Function PgParameter(ByVal n As Integer, ByVal v As Object) As NpgsqlParameter
            Dim p As New NpgsqlParameter("p" & n, NpgsqlDbType.Unknown)
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                p.Value = DBNull.Value
            ElseIf TypeOf v Is Byte() Then
                p.NpgsqlDbType = NpgsqlDbType.Bytea
                p.Value = v
            ElseIf TypeOf v Is Date Then
                Dim d As Date = CDate(v)
                p.Value = d.ToString(If(d.Millisecond = 0, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff"), CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is Boolean Then
                p.Value = If(CBool(v), "1", "0")
            ElseIf TypeOf v Is Double OrElse TypeOf v Is Single Then
                p.Value = CType(v, IFormattable).ToString("R", CultureInfo.InvariantCulture)
            Else
                p.Value = Convert.ToString(v, CultureInfo.InvariantCulture)
            End If
            Return p
        End Function

        ' Backup Database <db> To Disk='<file>' / Restore Database <db> From Disk='<file>' (other options ignored).
        Private Function BackupOrRestore() As Boolean
            Dim m As Match = Regex.Match(strCommandText, "^\s*(Backup|Restore)\s+Database\s+\[?([^\]\s]+)\]?\s+(To|From)\s+Disk\s*=\s*N?'((?:[^']|'')*)'", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            Dim strDatabase As String = m.Groups(2).Value
            Dim strFile As String = m.Groups(4).Value.Replace("''", "'").Replace("\", "/")
            If m.Groups(1).Value.ToLowerInvariant() = "backup" Then
                RunTool("pg_dump", "-Fc --no-owner --no-privileges -f " & Quote(strFile) & " -d " & Quote(strDatabase))
            Else
                NpgsqlConnection.ClearAllPools()
                Using con As NpgsqlConnection = objConnection.NewPgConnection("postgres")
                    con.Open()
                    Dim strName As String = """" & strDatabase.Replace("""", """""") & """"
                    For Each strSQL As String In {"DROP DATABASE IF EXISTS " & strName & " WITH (FORCE)", "CREATE DATABASE " & strName & " TEMPLATE template0"}
                        Using cmd As New NpgsqlCommand(strSQL, con)
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                End Using
                RunTool("pg_restore", "--no-owner --no-privileges --exit-on-error -d " & Quote(strDatabase) & " " & Quote(strFile))
            End If
            Return True
        End Function

        Private Sub RunTool(ByVal strTool As String, ByVal strArguments As String)
            Dim psi As New ProcessStartInfo(strTool, "-h " & Quote(objConnection.Host) & " -p " & objConnection.Port & " -U " & Quote(objConnection.UserID) & " -w " & strArguments)
            psi.UseShellExecute = False
            psi.RedirectStandardError = True
            psi.EnvironmentVariables("PGPASSWORD") = objConnection.Password
            Using p As Process = Process.Start(psi)
                Dim strError As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New InvalidOperationException(strTool & " failed: " & strError.Trim())
            End Using
        End Sub

        Private Shared Function Quote(ByVal s As String) As String
            Return """" & s.Replace("\", "\\").Replace("""", "\""") & """"
        End Function
    End Class
End Namespace
