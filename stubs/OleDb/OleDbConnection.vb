' Stands in for System.Data.OleDb.OleDbConnection (SQL Server through its OLE DB provider), which Mono
' lacks: it keeps SQL Server's OLE DB connection string (Provider=SQLOLEDB.1;User ID=..;Password=..;
' Initial Catalog=..;Data Source=host) and reaches PostgreSQL through Npgsql. Data Source is the host
' ("host,port" for another port), Initial Catalog the database, Master PostgreSQL's maintenance database.
' Outside a transaction each command borrows a pooled PostgreSQL connection and gives it back, so several
' commands (and readers left open, as OLE DB allows) can share one OleDbConnection; BeginTransaction holds
' one PostgreSQL connection until Commit, Rollback or Close.
Imports Npgsql

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Private strConnectionString As String = ""
        Private boolOpen As Boolean
        Friend ActiveTransaction As OleDbTransaction
        Friend Host, Port, UserID, Password, Database As String

        Public Property ConnectionString As String
            Get
                Return strConnectionString
            End Get
            Set(ByVal value As String)
                If boolOpen Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                strConnectionString = If(value, "")
                Dim csb As New Global.System.Data.Common.DbConnectionStringBuilder()
                csb.ConnectionString = strConnectionString
                Host = "localhost" : Port = "5432" : UserID = "" : Password = "" : Database = ""
                Dim v As Object = Nothing
                If csb.TryGetValue("Data Source", v) AndAlso CStr(v) <> "" Then
                    Dim parts() As String = CStr(v).Split(","c)
                    Host = parts(0).Split("\"c)(0).Trim()
                    If Host = "." OrElse Host.ToLowerInvariant() = "(local)" Then Host = "localhost"
                    If parts.Length > 1 Then Port = parts(1).Trim()
                End If
                If csb.TryGetValue("User ID", v) Then UserID = CStr(v)
                If csb.TryGetValue("Password", v) Then Password = CStr(v)
                If csb.TryGetValue("Initial Catalog", v) Then Database = CStr(v)
                If Database.ToLowerInvariant() = "master" Then Database = "postgres"
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(boolOpen, ConnectionState.Open, ConnectionState.Closed)
            End Get
        End Property

        Public Sub Open()
            If boolOpen Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            ' OLE DB reaches the server on Open: so does the stand-in, then gives the connection back to the pool.
            Using con As NpgsqlConnection = NewPgConnection()
                con.Open()
            End Using
            boolOpen = True
        End Sub

        Public Sub Close()
            If ActiveTransaction IsNot Nothing Then ActiveTransaction.Finish(False)
            boolOpen = False
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            CheckOpen("BeginTransaction")
            If ActiveTransaction IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            Dim con As NpgsqlConnection = NewPgConnection()
            con.Open()
            ActiveTransaction = New OleDbTransaction(Me, con, con.BeginTransaction())
            Return ActiveTransaction
        End Function

        Friend Sub CheckOpen(ByVal strMethod As String)
            If Not boolOpen Then Throw New InvalidOperationException(strMethod & " requires an open and available Connection. The connection's current state is closed.")
        End Sub

        Friend Function NewPgConnection(Optional ByVal strDatabase As String = Nothing) As NpgsqlConnection
            Dim csb As New NpgsqlConnectionStringBuilder()
            csb.Host = Host
            csb.Port = CInt(Port)
            csb.Username = UserID
            csb.Password = Password
            csb.Database = If(strDatabase, Database)
            csb.Enlist = False
            Return New NpgsqlConnection(csb.ConnectionString)
        End Function
    End Class
End Namespace
