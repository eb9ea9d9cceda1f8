Imports System.Data.OleDb

Public Class frmLogin
    ''' <summary>
    ''' Set only by a good user ID and password. Closing the form any other way leaves
    ''' USEANDTHROW as "Cancel", which frmMenu reads after ShowDialog.
    ''' </summary>
    Private blnLoggedIn As Boolean

    Private Sub frmLogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            ' Enter in the password box logs in; elsewhere it moves on like Tab.
            If Me.ActiveControl.Name = txtPassword.Name Then
                CheckLogin()
            Else
                SendKeys.Send("{TAB}")
            End If
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not blnLoggedIn Then
            USEANDTHROW = "Cancel"
        End If
    End Sub

    ''' <summary>
    ''' The typed password is encrypted with Encrypt_v1 and compared with the stored one. Only an
    ''' active user (Active='Y') can log in.
    ''' </summary>
    Private Sub CheckLogin()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Con.ConnectionString = ConString
        Con.Open()
        cmd = New OleDbCommand("Select U_Name,U_Type,Password From P_User Where U_ID=? And Active='Y'", Con)
        cmd.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
        rd = cmd.ExecuteReader
        If rd.Read Then
            If Trim(rd.GetString(2)) = Encrypt_v1(txtPassword.Text) Then
                G__CURRENT_UID = Trim(txtUserID.Text)
                G__CURRENT_UNAME = Trim(rd.GetString(0))
                G__CURRENT_UTYPE = Trim(rd.GetString(1))
                blnLoggedIn = True
            End If
        End If
        cmd = Nothing
        rd = Nothing
        Con.Close()
        If blnLoggedIn Then
            Me.Close()
        Else
            MsgBox("Invalid User ID Or Password.", MsgBoxStyle.Critical, "Login")
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        CheckLogin()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ExitPoint()
    End Sub
End Class
