Imports System.Data.OleDb

Public Class frmChangePassword

    Private Sub frmChangePassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserID.Text = G__CURRENT_UID
        txtOldPassword.Text = ""
        txtNewPassword.Text = ""
        txtRetypePassword.Text = ""
    End Sub

    Private Sub frmChangePassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 And Me.ActiveControl.Name <> txtRetypePassword.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtRetypePassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetypePassword.KeyPress
        If Asc(e.KeyChar) = 13 Then
            SaveData()
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The old password must match the stored one. The new one is stored with Encrypt_v1, as
    ''' frmUserCreation stores it.
    ''' </summary>
    Private Sub SaveData()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Con.ConnectionString = ConString
        Con.Open()
        cmd = New OleDbCommand("Select Password From P_User Where U_ID=?", Con)
        cmd.Parameters.AddWithValue("@U_ID", Trim(G__CURRENT_UID))
        If Trim(cmd.ExecuteScalar) <> Encrypt_v1(txtOldPassword.Text) Then
            MsgBox("Old Password Is Wrong.", MsgBoxStyle.Critical)
            txtOldPassword.Focus()
            Con.Close()
            Exit Sub
        ElseIf Trim(txtNewPassword.Text) = "" Then
            MsgBox("User Must Have Password.", MsgBoxStyle.Critical)
            txtNewPassword.Focus()
            Con.Close()
            Exit Sub
        ElseIf txtNewPassword.Text <> txtRetypePassword.Text Then
            MsgBox("Password Mismatch.", MsgBoxStyle.Critical)
            txtNewPassword.Focus()
            Con.Close()
            Exit Sub
        End If
        cmd = New OleDbCommand("Update P_User Set Password=? Where U_ID=?", Con)
        cmd.Parameters.AddWithValue("@Password", Encrypt_v1(txtNewPassword.Text))
        cmd.Parameters.AddWithValue("@U_ID", Trim(G__CURRENT_UID))
        cmd.ExecuteNonQuery()
        cmd = Nothing
        Con.Close()
        MsgBox("Password Changed.", MsgBoxStyle.Information)
        ExitPoint()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ExitPoint()
    End Sub
End Class
