Imports System.Data.OleDb

Public Class frmPayBandSetting
    ''' <summary>
    ''' Sets the pay scale, pay band and H.R.A. of an employee: the PS_Employee columns PayScale,
    ''' GradePay and HRA, which the "Pay Scale", "Pay Band [v1001]" and "H.R.A. [v1001]" heads read.
    ''' </summary>
    Private Perm As PermissionOnCCC = New PermissionOnCCC(825)

    Private Sub frmPayBandSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        txtOperation.Text = "MODIFY"
    End Sub

    Private Sub frmPayBandSetting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 And Me.ActiveControl IsNot txtHRA Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmPayBandSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.S And e.KeyData \ &H10000 = 2 Then SaveData()
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGradePay.KeyPress, txtHRA.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 And sender Is txtHRA Then SaveData() : Exit Sub
        GetDigit(sender.Text, KeyAscii, Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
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
        If Perm.Modify <> "Y" Then MsgBox("You are not authorised to set pay band and H.R.A.", MsgBoxStyle.Information) : Exit Sub
        ' The name is filled only by a successful ID lookup.
        If Trim(txtEmpName.Text) = "" Then MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Exit Sub
        If Val(txtGradePay.Text) <= 0 Then MsgBox("Pay Band Should Not be Blank.", MsgBoxStyle.Critical) : txtGradePay.Focus() : Exit Sub
        ShowQuit(2)
        If MYQUIT = 1 Then
            Dim Cn = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Try
                Dim Cmd As New OleDbCommand("Update PS_Employee Set PayScale=?,GradePay=?,HRA=? Where Emp_ID=?", Cn)
                Cmd.Parameters.AddWithValue("?", Trim(txtPayScale.Text))
                Cmd.Parameters.AddWithValue("?", Val(txtGradePay.Text))
                Cmd.Parameters.AddWithValue("?", Val(txtHRA.Text))
                Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            Me.Close() : ShowPayBandSettingForm()
        End If
    End Sub

    Private Sub PrintData()
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Emp_Name,Designation,PayScale,GradePay,HRA From PS_Employee Where Emp_ID=?", Cn)
        Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        If Dr.Read Then
            txtEmpName.Text = Trim(Dr.GetString(0))
            txtDesignation.Text = Trim(Dr.GetString(1))
            txtPayScale.Text = Trim(Dr("PayScale") & "")
            txtGradePay.Text = Val(Dr("GradePay") & "")
            txtHRA.Text = Val(Dr("HRA") & "")
            Cn.Close()
        Else
            txtEmpName.Text = "" : txtDesignation.Text = ""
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
