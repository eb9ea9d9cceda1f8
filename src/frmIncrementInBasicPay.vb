Imports System.Data.OleDb

Public Class frmIncrementInBasicPay
    ''' <summary>
    ''' Adds an increment to the basic pay of an employee: PS_Employee.BasicPay, which the
    ''' "Basic Pay [v1001]" head reads.
    ''' </summary>
    Private Perm As PermissionOnCCC = New PermissionOnCCC(830)

    Private Sub frmIncrementInBasicPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        txtOperation.Text = "MODIFY"
    End Sub

    Private Sub frmIncrementInBasicPay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 And Me.ActiveControl IsNot txtIncrement Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmIncrementInBasicPay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.S And e.KeyData \ &H10000 = 2 Then SaveData()
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtIncrement_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIncrement.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then SaveData() : Exit Sub
        GetDigit(txtIncrement.Text, KeyAscii, Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtIncrement_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIncrement.TextChanged
        txtNewBasicPay.Text = Val(txtBasicPay.Text) + Val(txtIncrement.Text)
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then PrintData()
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        txtEmpID.Text = ""
        Me.Close()
    End Sub

    Private Sub SaveData()
        If Perm.Modify <> "Y" Then MsgBox("You are not authorised to increment basic pay.", MsgBoxStyle.Information) : Exit Sub
        ' The name is filled only by a successful ID lookup.
        If Trim(txtEmpName.Text) = "" Then MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Exit Sub
        If Val(txtIncrement.Text) <= 0 Then MsgBox("Increment Should Not be Blank.", MsgBoxStyle.Critical) : txtIncrement.Focus() : Exit Sub
        ShowQuit(2)
        If MYQUIT = 1 Then
            Dim Cn = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Try
                Dim Cmd As New OleDbCommand("Update PS_Employee Set BasicPay=? Where Emp_ID=?", Cn)
                Cmd.Parameters.AddWithValue("?", Val(txtBasicPay.Text) + Val(txtIncrement.Text))
                Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            Me.Close() : ShowIncrementInBasicPayForm()
        End If
    End Sub

    Private Sub PrintData()
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Emp_Name,Designation,BasicPay From PS_Employee Where Emp_ID=?", Cn)
        Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        If Dr.Read Then
            txtEmpName.Text = Trim(Dr.GetString(0))
            txtDesignation.Text = Trim(Dr.GetString(1))
            txtBasicPay.Text = Val(Dr("BasicPay") & "")
            txtNewBasicPay.Text = Val(txtBasicPay.Text) + Val(txtIncrement.Text)
            Cn.Close()
        Else
            txtEmpName.Text = "" : txtDesignation.Text = "" : txtBasicPay.Text = ""
            Cn.Close()
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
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
