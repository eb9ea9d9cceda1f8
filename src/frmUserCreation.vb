''' <summary>
''' A form for creating, changing and deleting users, driven by the public ByteOperation mode: 1
''' creates, 2 alters, 3 deletes, and 5 turns off the live grid search. On load it fills a grid with
''' every P_User row. Typing an existing ID, or pressing Enter on a grid row, switches the form to
''' mode 2 and loads that user through PrintData. SaveData checks the inputs, asks ShowQuit for
''' confirmation, and writes through one transaction on its own connection; it reads ADMIN's
''' environment rows through a second connection. After writing, it closes the form and reopens it
''' in creation mode.
''' </summary>
Public Class frmUserCreation
    Public ByteOperation As Byte
    Private Sub frmUserCreation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1

        ' Only mode 1 sets the creation heading here; PrintData sets the alteration heading later,
        ' when a user is loaded.
        If ByteOperation = 1 Then
            lblHeading.Text = "User Creation"
        End If
        cmbGroup.Items.Add("Operator")
        cmbGroup.Items.Add("Admin")
        ' The defaults must match the combo texts that SaveData maps to "A"/"O" and "Y"/"N".
        cmbGroup.Text = "Operator"
        cmbYesNo.Text = "Yes"
        FillGrid()
    End Sub
    Private Sub frmUserCreation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim keyAscii As Short = CShort(Asc(e.KeyChar))
        ' Escape (27) leaves the form; Enter (13) acts as Tab, except in the retype box, whose own
        ' KeyPress handler saves on Enter instead.
        If keyAscii = Keys.Escape Then
            ExitPoint()
        ElseIf keyAscii = 13 And Me.ActiveControl.Name <> txtRetypePassword.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(keyAscii)
        If keyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmUserCreation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        ' Dividing KeyData by &H10000 keeps only the modifier bits, so Ctrl alone gives 2
        ' (Keys.Control is &H20000) and Shift alone gives 1.
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = 40 Then ' 40 = Down Arrow
            Grid.Col = 0
            Grid.Focus()
        End If
        ' Ctrl+S saves in the current mode; Ctrl+D switches to delete mode, but only when the form
        ' is not creating a user.
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3
            SaveData()
        End If
    End Sub
    Private Sub txtUserID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.TextChanged
        ' Each edit of the ID moves the grid to a match in column 5, the visible User ID column,
        ' unless the mode is 5 or the form is not yet shown.
        If ByteOperation <> 5 And Me.Visible = True Then
            MSHGridFind(Grid, txtUserID.Text, 5)
        End If
    End Sub

    Private Sub txtUserID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserID.KeyDown
        If ByteOperation <> 5 And Me.Visible = True Then
            MoveUpDown(Grid, e.KeyCode)
        End If
    End Sub

    Private Sub txtUserID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.LostFocus
        Dim lclm_Con = New OleDb.OleDbConnection
        lclm_Con.ConnectionString = ConString
        lclm_Con.open
        ' IDs are stored upper-cased, so the box is normalised before the lookup and before the
        ' later save.
        txtUserID.Text = UCase(txtUserID.Text)
        Dim Rs As New OleDb.OleDbCommand("Select U_ID From P_User Where U_ID=?", lclm_Con)
        Rs.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))

        ' ExecuteScalar gives Nothing when no row matches, and Trim turns that into "", so only an
        ' existing, non-blank ID switches the form to alteration mode and loads the record.
        If Trim(Rs.ExecuteScalar) = Trim(txtUserID.Text) And Trim(txtUserID.Text) <> "" Then
            ByteOperation = 2
            PrintData(Trim(txtUserID.Text))
        End If

        lclm_Con.Close()
    End Sub
    Private Sub txtUserName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.LostFocus
        txtUserName.Text = ProperText(txtUserName.Text)
    End Sub
    Private Sub txtRetypePassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRetypePassword.KeyPress
        Dim keyAscii As Short = CShort(Asc(e.KeyChar))
        If keyAscii = 13 Then
            SaveData()
        End If
    End Sub

    Private Sub Grid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        Dim KeyAscii As Short = e.keyAscii
        ' Keys.Enter is 13, so Enter on a grid row loads the user whose ID is in that row's column
        ' 5.
        If KeyAscii = Keys.Enter Then
            ByteOperation = 2
            PrintData(Grid.get_TextMatrix(Grid.Row, 5))
        End If
    End Sub
    Private Sub ExitPoint()
        txtUserID.Text = ""
        Me.Close()
    End Sub
    Private Sub FillGrid()
        Dim lclm_Con = New OleDb.OleDbConnection
        lclm_Con.ConnectionString = ConString
        lclm_Con.open
        Dim Rs As New OleDb.OleDbCommand("Select U_ID,U_Name,U_Type From P_User Order by U_ID", lclm_Con)
        Dim RR As OleDb.OleDbDataReader = Rs.ExecuteReader
        Dim rowcount As Integer = 1
        Grid.Clear()
        ' Row 0 is the header. Columns 0 to 4 get width 0 below, so only ID, name and group
        ' (columns 5 to 7) are visible.
        Grid.FormatString = "|||||<User ID   |<User Name    |<User Group"
        ' The grid starts with the header plus one empty row. Each record fills the empty row and
        ' then adds another, and the extra row is removed after the loop: 3 users give 2→5 rows,
        ' then 4.
        Grid.Rows = 2
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 800)
        Grid.set_ColWidth(6, 3000)
        Grid.set_ColWidth(7, 2200)

        While RR.Read
            Grid.Col = 5
            Grid.Row = rowcount
            Grid.Text = RR.GetString(0)
            Grid.Col = 6
            Grid.Row = rowcount
            Grid.Text = RR.GetString(1)
            Grid.Col = 7
            Grid.Row = rowcount
            ' Any U_Type other than "O" is shown as Admin.
            Grid.Text = IIf(RR.GetString(2) = "O", "Operator", "Admin")
            Grid.Rows = Grid.Rows + 1
            rowcount = rowcount + 1
        End While
        Grid.Rows = Grid.Rows - 1
        ' With no users the grid ends at 1 row (header only), so the first data row is selected
        ' only when one exists.
        If Grid.Rows > 1 Then
            Grid.Row = 1
            Grid.Col = 0
            Grid.ColSel = Grid.Cols - 1
        End If
        lclm_Con.close()
    End Sub
    Private Sub SaveData()
        Dim lclm_Con = New OleDb.OleDbConnection
        lclm_Con.ConnectionString = ConString
        lclm_Con.open
        ' Each failed check below shows a message, closes the connection and exits before anything
        ' is written.
        If Trim(txtUserID.Text) = "" Then
            MsgBox("User ID Should Not be Blank", MsgBoxStyle.Critical)
            txtUserID.Focus()
            lclm_Con.Close()
            Exit Sub
        End If
        Dim Chk As New OleDb.OleDbCommand("Select U_ID From P_User Where U_ID=?", lclm_Con)
        Chk.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
        ' A duplicate ID blocks only creation; in modes 2 and 3 the record is expected to exist.
        If Trim(Chk.ExecuteScalar) = Trim(txtUserID.Text) And ByteOperation = 1 Then
            MsgBox("User ID Already Exists.", MsgBoxStyle.Critical)
            txtUserID.Focus()
            Chk = Nothing
            lclm_Con.Close()
            Exit Sub
        End If
        Chk = Nothing
        If Trim(txtUserName.Text) = "" Then
            MsgBox("User Name Should Not be Blank", MsgBoxStyle.Critical)
            lclm_Con.Close()
            txtUserName.Focus()
            Exit Sub
        ElseIf Trim(txtNewPassword.Text) = "" Then
            MsgBox("User Must Have Password.", MsgBoxStyle.Critical)
            txtNewPassword.Focus()
            lclm_Con.close()
            Exit Sub
        ElseIf Trim(txtNewPassword.Text) <> Trim(txtRetypePassword.Text) Then
            MsgBox("Password Mismatch.", MsgBoxStyle.Critical)
            txtNewPassword.Focus()
            lclm_Con.close()
            Exit Sub
        ElseIf ByteOperation = 3 Then
            ' Deletion is refused for the logged-in user and for the fixed ADMIN account.
            If Trim(txtUserID.Text) = G__CURRENT_UID Then
                MsgBox("Deletion Ristricted...! You Are Current User.", MsgBoxStyle.Critical)
                lclm_Con.close()
                Exit Sub
            ElseIf Trim(txtUserID.Text) = "ADMIN" Then
                MsgBox("Deletion Ristricted...! This Is The Supper Administrator.", MsgBoxStyle.Critical)
                lclm_Con.Close()
                Exit Sub
            End If
        End If
        Call ShowQuit(ByteOperation)

        ' Writing goes ahead only if MYQUIT is 1 after ShowQuit has been called with the current
        ' mode.
        If MYQUIT = 1 Then
            Dim USER As OleDb.OleDbTransaction
            ' Every write uses the USER transaction on lclm_Con. The ENV transaction on
            ' G__CONNECTIONtmp only wraps the read of ADMIN's environment rows.
            USER = lclm_Con.BeginTransaction()

            G__CONNECTIONtmp.Open()
            Dim ENV As OleDb.OleDbTransaction
            ENV = G__CONNECTIONtmp.BeginTransaction()

            Try
                If ByteOperation = 1 Then
                    ' OleDb binds each ? by position in the order the parameters are added; the
                    ' parameter names do not matter.
                    Dim SAVE As New OleDb.OleDbCommand("Insert Into P_User (U_ID,U_Name,U_Type,Password,Active) Values(?,?,?,?,?)", lclm_Con)
                    SAVE.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
                    SAVE.Parameters.AddWithValue("@U_Name", txtUserName.Text)
                    SAVE.Parameters.AddWithValue("@U_Type", IIf(cmbGroup.Text = "Admin", "A", "O"))
                    SAVE.Parameters.AddWithValue("@Password", Encrypt_v1(txtNewPassword.Text))
                    SAVE.Parameters.AddWithValue("@Active", IIf(cmbYesNo.Text = "Yes", "Y", "N"))
                    SAVE.Transaction() = USER
                    SAVE.ExecuteNonQuery()

                    ' The new user gets one permission row per P_Services entry, with
                    ' DefaultPermission copied as Allowed.
                    SAVE = New OleDb.OleDbCommand("Insert Into P_ServiceAuthentication (ServiceNo,U_ID,Allowed,AddNew,Mod,Del,Disp,Prn,PrnDupt)  Select ServiceNo,?,DefaultPermission,AddNew,Mod,Del,Disp,Prn,PrnDupt From P_Services", lclm_Con)
                    SAVE.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
                    SAVE.Transaction() = USER
                    SAVE.ExecuteNonQuery()

                    'Default Environement Setting After Creations
                    Dim RR As OleDb.OleDbDataReader
                    ' The new user inherits ADMIN's environment settings. The rows are read on the
                    ' second connection while the inserts go through lclm_Con, so the open reader
                    ' and the insert commands use separate connections.
                    Dim ENVREADER As New OleDb.OleDbCommand("Select U_ID,FieldDetail,FieldValue From P_EnvironmentSetup Where U_ID='ADMIN'", G__CONNECTIONtmp)
                    ENVREADER.Transaction() = ENV
                    RR = ENVREADER.ExecuteReader
                    While RR.Read
                        SAVE = New OleDb.OleDbCommand("Insert Into P_EnvironmentSetup (U_ID,FieldDetail,FieldValue) Values(?,?,?)", lclm_Con)
                        SAVE.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
                        SAVE.Parameters.AddWithValue("@FieldDetail", Trim(RR.GetString(1)))
                        SAVE.Parameters.AddWithValue("@FieldValue", Trim(RR.GetString(2)))
                        SAVE.Transaction() = USER
                        SAVE.ExecuteNonQuery()
                        SAVE = Nothing
                    End While
                    RR.Close()
                    RR = Nothing
                    ENVREADER = Nothing

                ElseIf ByteOperation = 2 Then
                    ' The sixth parameter fills the WHERE clause. Since txtUserID is disabled once
                    ' a user is loaded, the SET and WHERE IDs normally hold the same text.
                    Dim SAVE As New OleDb.OleDbCommand("Update P_User Set U_ID=?, U_Name=?, U_Type=?,Password=?, Active=? Where U_ID=?", lclm_Con)
                    SAVE.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
                    SAVE.Parameters.AddWithValue("@U_Name", txtUserName.Text)
                    SAVE.Parameters.AddWithValue("@U_Type", IIf(cmbGroup.Text = "Admin", "A", "O"))
                    SAVE.Parameters.AddWithValue("@Password", Encrypt_v1(txtNewPassword.Text))
                    SAVE.Parameters.AddWithValue("@Active", IIf(cmbYesNo.Text = "Yes", "Y", "N"))
                    SAVE.Parameters.AddWithValue("@Old_U_ID", txtUserID.Text)
                    SAVE.Transaction() = USER
                    SAVE.ExecuteNonQuery()
                ElseIf ByteOperation = 3 Then
                    ' The user, permission and environment rows are removed in one transaction, so
                    ' a failure in any delete leaves all three tables as they were.
                    Dim SAVE As New OleDb.OleDbCommand("Delete From P_User Where U_ID=?", lclm_Con)
                    SAVE.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
                    SAVE.Transaction() = USER
                    SAVE.ExecuteNonQuery()
                    SAVE = New OleDb.OleDbCommand("Delete From P_ServiceAuthentication Where U_ID=?", lclm_Con)
                    SAVE.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
                    SAVE.Transaction() = USER
                    SAVE.ExecuteNonQuery()
                    SAVE = New OleDb.OleDbCommand("Delete From P_EnvironmentSetup Where U_ID=?", lclm_Con)
                    SAVE.Parameters.AddWithValue("@U_ID", Trim(txtUserID.Text))
                    SAVE.Transaction() = USER
                    SAVE.ExecuteNonQuery()
                End If

                'Committed After All saving done.
                USER.Commit()
                ENV.Commit()
                G__CONNECTIONtmp.Close()
                lclm_Con.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                USER.Rollback()
                ENV.Rollback()
                lclm_Con.Close()
                G__CONNECTIONtmp.Close()
            End Try
            ' The form closes, and ShowUserCreationForm is called with 1, whether the transaction
            ' was committed or rolled back.
            Me.Close()
            Call ShowUserCreationForm(1)
        Else
            ' If the user declines a delete, the form goes back to alteration mode, so a later
            ' save updates the record instead of deleting it.
            If ByteOperation = 3 Then
                ByteOperation = 2
            End If
            lclm_Con.Close()
        End If
    End Sub
    Private Sub PrintData(ByVal UID As String)
        Dim lclm_Con = New OleDb.OleDbConnection
        lclm_Con.ConnectionString = ConString
        lclm_Con.open
        ' In creation mode nothing is loaded; the connection is opened and closed without a query.
        If ByteOperation = 1 Then
        Else
            If ByteOperation = 2 Then
                lblHeading.Text = "User Alteration"
            End If
            Dim Rs As New OleDb.OleDbCommand("Select U_ID,U_Name,U_Type,Password,Active From P_User Where U_ID=?", lclm_Con)
            Rs.Parameters.AddWithValue("@U_ID", UID)
            Dim RR As OleDb.OleDbDataReader = Rs.ExecuteReader
            While RR.Read
                txtUserID.Text = Trim(RR.GetString(0))
                txtUserName.Text = Trim(RR.GetString(1))
                cmbGroup.Text = IIf(RR.GetString(2) = "O", "Operator", "Admin")
                ' Both password boxes get the decrypted stored password, so SaveData's mismatch
                ' check passes unless the user edits one box.
                txtNewPassword.Text = Trim(Decrypt_v1(RR.GetString(3)))
                txtRetypePassword.Text = Trim(Decrypt_v1(RR.GetString(3)))
                cmbYesNo.Text = IIf(Trim(RR.getstring(4)) = "Y", "Yes", "No")
            End While
            ' The ID box is locked once a record is loaded, which prevents a new lookup from
            ' LostFocus or the grid search.
            txtUserID.Enabled = False
        End If
        lclm_Con.Close()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Clicking Save does the same as Ctrl+S or Enter in the retype box.
        SaveData()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ExitPoint()
    End Sub
End Class
