Imports System.Data.OleDb

Public Class frmRestoreToSQLServer

    Private Sub frmRestoreToSQLServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Otherwise the designer default name stays in the box.
        If G__DATABASE_ENV = 2 Then
            txtDatabaseName.Text = G__DATABASENAME
        End If
    End Sub
    ''' <summary>
    ''' KeyPreview is True, so this runs before the focused control sees the key.
    ''' </summary>
    Private Sub frmRestoreToSQLServer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'Set the KeyAscii variable to the ANSI number
        ' of the key that was pressed.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        'Check for the Escape key
        If KeyAscii = System.Windows.Forms.Keys.Escape Then
            ExitPoint()
            'Check for the Enter key
        ElseIf KeyAscii = System.Windows.Forms.Keys.Enter Then
            'Tab to the next field
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        'Set e.KeyChar to equal the value on the
        'KeyAscii key that was pressed
        e.KeyChar = Chr(KeyAscii)
        'If KeyAscii is equal to zero then
        'there is no e.KeyChar key to process,
        'therefore Handle the KeyPress event
        If KeyAscii = 0 Then
            ' Only a zero character is swallowed; Escape and Enter still reach the focused
            ' control.
            e.Handled = True
        End If
    End Sub
    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub Drive1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drive1.SelectedIndexChanged
        Dir1.Path = Drive1.Drive
    End Sub

    Private Sub Dir1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dir1.SelectedIndexChanged
        ' The label stays blank until the folder list selection first changes.
        lblDatabaseFolder.Text = Dir1.Path
    End Sub

    Private Sub CmbOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOpenFile.Click
        ' Only an OK result updates the label; after Cancel the label keeps its previous text.
        If FileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblBackupFile.Text = FileDialog.FileName
        End If
    End Sub


    Private Sub CmdRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRestore.Click
        RestoreDataToSQLServer()
    End Sub

    Private Sub RestoreDataToSQLServer()
        Dim cmd As OleDb.OleDbCommand
        ' Declared As Object, so ConnectionString, open and BeginTransaction are bound late and
        ' only checked at run time.
        Dim MyActiveConnection As Object = New OleDb.OleDbConnection
        Dim dbName As String = Trim(txtDatabaseName.Text)
        ' Both input checks run before any connection is opened.
        If Trim(lblBackupFile.Text) = "" Then
            MsgBox("Must Select Backup From File Option", MsgBoxStyle.Critical, "Error...")
            CmbOpenFile.Focus()
            Exit Sub
        End If
        If Trim(txtDatabaseName.Text) = "" Then
            MsgBox("Database Name should not be blank.", MsgBoxStyle.Critical, "Error...")
            txtDatabaseName.Focus()
            Exit Sub
        End If
        MyActiveConnection.ConnectionString = DatabaseLibrary.MasterDatabaseConString
        MyActiveConnection.open()

        Dim myOleDbTransaction As OleDb.OleDbTransaction = MyActiveConnection.BeginTransaction
        Try
            cmd = New OleDb.OleDbCommand("Restore Database " & dbName & " From Disk='" & Replace(Trim(lblBackupFile.Text), "'", "''") & "'", MyActiveConnection)
            cmd.Transaction = myOleDbTransaction
            cmd.ExecuteNonQuery()
            myOleDbTransaction.Commit()
            MsgBox("Database Restored Successfully.", MsgBoxStyle.Information, "Restore")
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Databse restoring error...", MsgBoxStyle.Critical, "Error")
            myOleDbTransaction.Rollback()
        End Try

        MyActiveConnection.Close()
        ' The form closes whether or not an error was shown.
        ExitPoint()
    End Sub

    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
End Class
