Imports System.Data.OleDb

Public Class frmEmployeeDesignation
    ''' <summary>
    ''' 1 = NEW, 2 = MODIFY, 3 = DELETE. The designation text is the only column and
    ''' PS_Employee.Designation holds it, so a stored designation can be deleted but not changed.
    ''' </summary>
    Public ByteOperation As Byte
    Private Perm As PermissionOnCCC = New PermissionOnCCC(800)

    Private Sub frmEmployeeDesignation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        If ByteOperation = 1 Then txtOperation.Text = "NEW"
        FillList()
    End Sub

    Private Sub frmEmployeeDesignation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 And Me.ActiveControl Is txtDesignation Then
            SaveData()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmEmployeeDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        End If
    End Sub

    Private Sub txtDesignation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.LostFocus
        PrintData()
    End Sub

    ' Enter or a double click on the list picks that designation (for Ctrl+D).
    Private Sub lstDesignation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstDesignation.KeyPress
        If Asc(e.KeyChar) = 13 And lstDesignation.SelectedIndex >= 0 Then
            txtDesignation.Text = lstDesignation.Text : PrintData()
        End If
    End Sub

    Private Sub lstDesignation_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDesignation.DoubleClick
        If lstDesignation.SelectedIndex >= 0 Then txtDesignation.Text = lstDesignation.Text : PrintData()
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub FillList()
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display employee designations.", MsgBoxStyle.Information) : Exit Sub
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select EmployeeDesignation From PS_EmployeeDesignation Order By EmployeeDesignation", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        lstDesignation.Items.Clear()
        While Dr.Read
            lstDesignation.Items.Add(Trim(Dr.GetString(0)))
        End While
        Cn.Close()
    End Sub

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation <> 3 Then MsgBox("You are not authorised to add new employee designation.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete employee designation.", MsgBoxStyle.Information) : Exit Sub
        If Trim(txtDesignation.Text) = "" Then MsgBox("Employee Designation Should Not be Blank.", MsgBoxStyle.Critical) : txtDesignation.Focus() : Exit Sub
        If ByteOperation <> 3 And IsExistStrValue("PS_EmployeeDesignation", "EmployeeDesignation", Trim(txtDesignation.Text)) Then
            MsgBox("Employee Designation Already Exists.", MsgBoxStyle.Critical) : txtDesignation.Focus() : Exit Sub
        End If
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim Cn = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Try
                Dim Cmd As OleDbCommand
                If ByteOperation = 3 Then
                    Cmd = New OleDbCommand("Delete From PS_EmployeeDesignation Where EmployeeDesignation=?", Cn)
                Else
                    Cmd = New OleDbCommand("Insert Into PS_EmployeeDesignation (EmployeeDesignation) Values(?)", Cn)
                End If
                Cmd.Parameters.AddWithValue("?", Trim(txtDesignation.Text))
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            Me.Close() : ShowEmployeeDesignationForm(1)
        ElseIf ByteOperation = 3 Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        End If
    End Sub

    ''' <summary>
    ''' A stored designation switches to MODIFY (so Ctrl+D may delete it), an unknown one to NEW.
    ''' </summary>
    Private Sub PrintData()
        If Trim(txtDesignation.Text) = "" Or ByteOperation = 3 Then Exit Sub
        If IsExistStrValue("PS_EmployeeDesignation", "EmployeeDesignation", Trim(txtDesignation.Text)) Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        Else
            ByteOperation = 1 : txtOperation.Text = "NEW"
        End If
    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
