Imports System.Data.OleDb

Public Class frmBackupSQLServer

    Private Sub frmBackupSQLServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDatabaseName.Text = G__DATABASENAME
    End Sub

    Private Sub frmBackupSQLServer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        If FileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtBackupFile.Text = FileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' The server writes the backup of the open database into the chosen file; the restore form
    ''' reads such a file back.
    ''' </summary>
    Private Sub BackupDataOfSQLServer()
        Dim cmd As OleDb.OleDbCommand
        Dim MyActiveConnection As Object = New OleDb.OleDbConnection
        If Trim(txtBackupFile.Text) = "" Then
            MsgBox("Must Select Backup To File Option", MsgBoxStyle.Critical, "Error...")
            cmdBrowse.Focus()
            Exit Sub
        End If
        MyActiveConnection.ConnectionString = ConString
        MyActiveConnection.Open()
        Try
            cmd = New OleDb.OleDbCommand("Backup Database " & G__DATABASENAME & " To Disk='" & Replace(Trim(txtBackupFile.Text), "'", "''") & "'", MyActiveConnection)
            cmd.ExecuteNonQuery()
            MsgBox("Database Backup Completed.", MsgBoxStyle.Information, "Backup")
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Database backup error...", MsgBoxStyle.Critical, "Error")
        End Try
        MyActiveConnection.Close()
        ExitPoint()
    End Sub

    Private Sub cmdBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackup.Click
        BackupDataOfSQLServer()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ExitPoint()
    End Sub
End Class
