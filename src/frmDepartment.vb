Imports System.Data.OleDb

Public Class frmDepartment
    ''' <summary>
    ''' 1 = NEW, 2 = MODIFY, 3 = DELETE. The department name is the key (PS_Employee.Department holds
    ''' it), so MODIFY changes only the sequence in which frmDeptPaySummary lists the departments.
    ''' </summary>
    Public ByteOperation As Byte
    Private Perm As PermissionOnCCC = New PermissionOnCCC(800)

    Private Sub frmDepartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        If ByteOperation = 1 Then txtOperation.Text = "NEW"
        FillList()
    End Sub

    Private Sub frmDepartment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 And Me.ActiveControl IsNot lstDepartment And Me.ActiveControl IsNot txtSeqNo Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmDepartment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        End If
    End Sub

    Private Sub txtSeqNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSeqNo.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            SaveData()
        Else
            GetDigit(txtSeqNo.Text, KeyAscii, Mode.Unsignedint)
            e.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub txtDepartmentName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepartmentName.LostFocus
        PrintData()
    End Sub

    ' Enter or a double click on the list loads that department for modification.
    Private Sub lstDepartment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstDepartment.KeyPress
        If Asc(e.KeyChar) = 13 And lstDepartment.SelectedIndex >= 0 Then
            txtDepartmentName.Text = lstDepartment.Text : PrintData()
        End If
    End Sub

    Private Sub lstDepartment_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDepartment.DoubleClick
        If lstDepartment.SelectedIndex >= 0 Then txtDepartmentName.Text = lstDepartment.Text : PrintData()
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub FillList()
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display departments.", MsgBoxStyle.Information) : Exit Sub
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select DepartmentName,SeqNo From PS_Department Order By SeqNo", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        lstDepartment.Items.Clear()
        While Dr.Read
            lstDepartment.Items.Add(Trim(Dr.GetString(0)))
        End While
        Cn.Close()
    End Sub

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to add new department.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify department.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete department.", MsgBoxStyle.Information) : Exit Sub
        If Trim(txtDepartmentName.Text) = "" Then MsgBox("Department Name Should Not be Blank.", MsgBoxStyle.Critical) : txtDepartmentName.Focus() : Exit Sub
        If Val(txtSeqNo.Text) <= 0 And ByteOperation <> 3 Then MsgBox("Sequence No. Should Not be Blank.", MsgBoxStyle.Critical) : txtSeqNo.Focus() : Exit Sub
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Chk As New OleDbCommand("Select Count(*) From PS_Department Where DepartmentName=?", Cn)
        Chk.Parameters.AddWithValue("?", Trim(txtDepartmentName.Text))
        If Val(Chk.ExecuteScalar) > 0 And ByteOperation = 1 Then MsgBox("Department Already Exists.", MsgBoxStyle.Critical) : txtDepartmentName.Focus() : Cn.Close() : Exit Sub
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Try
                Dim Cmd As OleDbCommand
                If ByteOperation = 1 Then
                    Cmd = New OleDbCommand("Insert Into PS_Department (DepartmentName,SeqNo) Values(?,?)", Cn)
                    Cmd.Parameters.AddWithValue("?", Trim(txtDepartmentName.Text))
                    Cmd.Parameters.AddWithValue("?", Val(txtSeqNo.Text))
                ElseIf ByteOperation = 2 Then
                    Cmd = New OleDbCommand("Update PS_Department Set SeqNo=? Where DepartmentName=?", Cn)
                    Cmd.Parameters.AddWithValue("?", Val(txtSeqNo.Text))
                    Cmd.Parameters.AddWithValue("?", Trim(txtDepartmentName.Text))
                Else
                    Cmd = New OleDbCommand("Delete From PS_Department Where DepartmentName=?", Cn)
                    Cmd.Parameters.AddWithValue("?", Trim(txtDepartmentName.Text))
                End If
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            Me.Close() : ShowDepartmentForm(1)
        Else
            Cn.Close()
            If ByteOperation = 3 Then ByteOperation = 2 : txtOperation.Text = "MODIFY"
        End If
    End Sub

    ''' <summary>
    ''' Looks the typed name up: a stored department switches to MODIFY and shows its sequence, an
    ''' unknown one to NEW with the typed sequence kept. Skipped in delete mode.
    ''' </summary>
    Private Sub PrintData()
        If Trim(txtDepartmentName.Text) = "" Or ByteOperation = 3 Then Exit Sub
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select SeqNo From PS_Department Where DepartmentName=?", Cn)
        Cmd.Parameters.AddWithValue("?", Trim(txtDepartmentName.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        If Dr.Read Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY" : txtSeqNo.Text = Dr.GetInt64(0)
        Else
            ByteOperation = 1 : txtOperation.Text = "NEW"
        End If
        Cn.Close()
    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
