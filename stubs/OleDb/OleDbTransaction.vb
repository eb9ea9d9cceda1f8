' Stands in for System.Data.OleDb.OleDbTransaction: a PostgreSQL transaction on the connection that
' OleDbConnection.BeginTransaction holds; the commands of that OleDbConnection run in it until Commit or
' Rollback. As in SQL Server, a statement that fails is undone alone (a savepoint before each statement),
' the transaction goes on.
Imports Npgsql

Namespace Global.System.Data.OleDb
    Public Class OleDbTransaction
        Private objOwner As OleDbConnection
        Friend PgConnection As NpgsqlConnection
        Friend PgTransaction As NpgsqlTransaction

        Friend Sub New(ByVal owner As OleDbConnection, ByVal con As NpgsqlConnection, ByVal trans As NpgsqlTransaction)
            objOwner = owner
            PgConnection = con
            PgTransaction = trans
        End Sub

        Public Sub Commit()
            Finish(True)
        End Sub

        Public Sub Rollback()
            Finish(False)
        End Sub

        Friend Sub Finish(ByVal boolCommit As Boolean)
            If PgConnection Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            Try
                If boolCommit Then PgTransaction.Commit() Else PgTransaction.Rollback()
            Finally
                PgConnection.Close()
                PgConnection = Nothing
                If objOwner.ActiveTransaction Is Me Then objOwner.ActiveTransaction = Nothing
            End Try
        End Sub
    End Class
End Namespace
