Imports System.Data.OleDb

Public Class frmTerminalLock
    ''' <summary>
    ''' The form is shown with ShowDialog and will not close until the logged-in user's password
    ''' is given, so the program stays locked meanwhile.
    ''' </summary>
    Private blnUnlocked As Boolean

    Private Sub frmTerminalLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnUnlocked = False
        lblUser.Text = "User: " & Trim(G__CURRENT_UNAME) & " (" & G__CURRENT_UID & ")"
        txtPassword.Text = ""
        txtPassword.Focus()
    End Sub

    Private Sub frmTerminalLock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            UnlockTerminal()
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmTerminalLock_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not blnUnlocked And e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub UnlockTerminal()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Con.ConnectionString = ConString
        Con.Open()
        cmd = New OleDbCommand("Select Password From P_User Where U_ID=?", Con)
        cmd.Parameters.AddWithValue("@U_ID", Trim(G__CURRENT_UID))
        If Trim(cmd.ExecuteScalar) = Encrypt_v1(txtPassword.Text) Then
            blnUnlocked = True
        End If
        cmd = Nothing
        Con.Close()
        If blnUnlocked Then
            Me.Close()
        Else
            MsgBox("Invalid Password. Terminal Remains Locked.", MsgBoxStyle.Critical, "Terminal Locked")
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub cmdUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnlock.Click
        UnlockTerminal()
    End Sub
End Class
