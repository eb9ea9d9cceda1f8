''' <summary>
''' Lets an operator pick any user except ADMIN and edit which services that user may use and which
''' actions are permitted within each service. On load the user list is filled and the grid is
''' loaded with every service's default permissions, with editing disabled until a user is chosen.
''' Choosing a user reloads the defaults with FillGrid and then overlays that user's stored rows
''' with MarkAuthentication; the order matters because MarkAuthentication relies on the read-only
''' flags that FillGrid sets. cmbSet replaces all of the user's stored rows inside one transaction,
''' while cmdDefault restores the defaults on screen without saving. Hidden grid column 1 holds
''' ServiceNo, which links each grid row to P_Services and P_ServiceAuthentication.
''' </summary>
Public Class frmServiceAuthentication
    Private Sub frmServiceAuthentication_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ConData As New OleDb.OleDbConnection
        Dim UserRead As OleDb.OleDbDataReader
        Dim Comm As OleDb.OleDbCommand

        ConData.ConnectionString = DatabaseLibrary.ConString
        ConData.Open()

        Me.MdiParent = MDIParent1

        ' ADMIN is left out of the list, so its permissions cannot be edited from this form; each
        ' ID is trimmed before display, and the same trimmed text is later used as the U_ID key.
        Comm = New OleDb.OleDbCommand("Select U_ID From P_User Where Not U_ID='ADMIN'", ConData)
        UserRead = Comm.ExecuteReader()
        While UserRead.Read
            cmbUser.Items.Add(Trim(UserRead.GetString(0)))
        End While

        Comm = Nothing : UserRead = Nothing
        FillGrid()
        ' These stay disabled until cmbUser_SelectedValueChanged sees a non-empty user, so nothing
        ' can be saved against a blank user from the initial state.
        Grid.Enabled = False
        cmbSet.Enabled = False
        cmdDefault.Enabled = False

        ConData.Close()

    End Sub

    Private Sub frmServiceAuthentication_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Esc (27) closes the form through ExitPoint, the same path as the Exit button; Enter (13)
        ' is turned into a Tab so focus moves to the next control.
        If KeyAscii = 27 Then
            Call ExitPoint()
        ElseIf KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        e.KeyChar = Chr(KeyAscii)
        ' Only a NUL character gives KeyAscii 0 and marks the key as handled; Esc and Enter
        ' themselves are passed on unchanged.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from P_Services in ServiceNo order, one row per service: column 0 is the
    ''' Allowed check, 1 the hidden ServiceNo, 2 the name, and 3 to 8 the AddNew, Mod, Del, Disp,
    ''' Prn and PrnDupt flags.
    ''' </summary>
    Private Sub FillGrid()
        Dim ConMain As New OleDb.OleDbConnection
        Dim Comm As OleDb.OleDbCommand
        Dim SerName As OleDb.OleDbDataReader
        Dim ListPos As Integer

        ConMain.ConnectionString = DatabaseLibrary.ConString
        ConMain.Open()

        Comm = New OleDb.OleDbCommand("Select DefaultPermission,ServiceNo,ServiceName,AddNew,Mod,Del,Disp,Prn,PrnDupt From P_Services Order By ServiceNo", ConMain)
        SerName = Comm.ExecuteReader
        ListPos = 0
        ' Clearing the rows first means repeated calls from user changes or the Default button
        ' never append duplicates, and every cell starts fresh, so read-only flags from an earlier
        ' load do not carry over.
        Grid.RowCount = 0

        Grid.Columns(0).Width = 60
        ' Column 1 is hidden already and stays so (a width of 0, under MinimumWidth, throws).
        Grid.Columns(1).Visible = False
        Grid.Columns(2).Width = 300
        Grid.Columns(3).Width = 70
        Grid.Columns(4).Width = 70
        Grid.Columns(5).Width = 70
        Grid.Columns(6).Width = 70
        Grid.Columns(7).Width = 70
        Grid.Columns(8).Width = 100

        While SerName.Read
            ' ListPos always equals the current row count, so each insert appends and the rows
            ' keep the query's ServiceNo order.
            Grid.Rows.Insert(ListPos)
            ' Only a DefaultPermission of "1" (after trimming) checks the box; any other text
            ' leaves the service unchecked.
            If Trim(SerName.GetString(0)) = "1" Then
                Grid.Item(0, ListPos).Value = True
            Else
                Grid.Item(0, ListPos).Value = False
            End If
            ' GetInt16 expects ServiceNo to be a 16-bit integer column; a value of any other type
            ' throws here, partway through filling the grid.
            Grid.Item(1, ListPos).Value = SerName.GetInt16(1)
            Grid.Item(2, ListPos).Value = SerName.GetString(2)

            ' The flag is case-insensitive and tolerates padding, so " y " gives True. Any value
            ' other than Y or N, such as "X", marks the action as not applicable: the cell is
            ' unchecked and made read-only, and MarkAuthentication and cmbSet_Click both read that
            ' read-only state back.
            If Trim(UCase(SerName.GetString(3))) = "Y" Then
                Grid.Item(3, ListPos).Value = True
            ElseIf Trim(UCase(SerName.GetString(3))) = "N" Then
                Grid.Item(3, ListPos).Value = False
            Else
                Grid.Item(3, ListPos).Value = False
                Grid.Item(3, ListPos).ReadOnly = True
            End If

            If Trim(UCase(SerName.GetString(4))) = "Y" Then
                Grid.Item(4, ListPos).Value = True
            ElseIf Trim(UCase(SerName.GetString(4))) = "N" Then
                Grid.Item(4, ListPos).Value = False
            Else
                Grid.Item(4, ListPos).Value = False
                Grid.Item(4, ListPos).ReadOnly = True
            End If

            If Trim(UCase(SerName.GetString(5))) = "Y" Then
                Grid.Item(5, ListPos).Value = True
            ElseIf Trim(UCase(SerName.GetString(5))) = "N" Then
                Grid.Item(5, ListPos).Value = False
            Else
                Grid.Item(5, ListPos).Value = False
                Grid.Item(5, ListPos).ReadOnly = True
            End If

            If Trim(UCase(SerName.GetString(6))) = "Y" Then
                Grid.Item(6, ListPos).Value = True
            ElseIf Trim(UCase(SerName.GetString(6))) = "N" Then
                Grid.Item(6, ListPos).Value = False
            Else
                Grid.Item(6, ListPos).Value = False
                Grid.Item(6, ListPos).ReadOnly = True
            End If

            If Trim(UCase(SerName.GetString(7))) = "Y" Then
                Grid.Item(7, ListPos).Value = True
            ElseIf Trim(UCase(SerName.GetString(7))) = "N" Then
                Grid.Item(7, ListPos).Value = False
            Else
                Grid.Item(7, ListPos).Value = False
                Grid.Item(7, ListPos).ReadOnly = True
            End If

            If Trim(UCase(SerName.GetString(8))) = "Y" Then
                Grid.Item(8, ListPos).Value = True
            ElseIf Trim(UCase(SerName.GetString(8))) = "N" Then
                Grid.Item(8, ListPos).Value = False
            Else
                Grid.Item(8, ListPos).Value = False
                Grid.Item(8, ListPos).ReadOnly = True
            End If

            ListPos = ListPos + 1

        End While

        Comm = Nothing : SerName = Nothing
        ConMain.Close()

    End Sub
    ''' <summary>
    ''' The name label is refreshed on every change. When no user matches, ExecuteScalar gives
    ''' Nothing and Trim turns it into an empty label.
    ''' </summary>
    Private Sub cmbUser_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUser.SelectedValueChanged
        Dim Conserv As New OleDb.OleDbConnection
        Dim Namecomm As OleDb.OleDbCommand

        Conserv.ConnectionString = DatabaseLibrary.ConString
        Conserv.Open()

        Namecomm = New OleDb.OleDbCommand("Select U_Name From P_User Where U_ID=?", Conserv)
        Namecomm.Parameters.AddWithValue("U_ID", Trim(cmbUser.Text))
        lblUserName.Text = Trim(Namecomm.ExecuteScalar)
        Namecomm = Nothing

        ' FillGrid must run before MarkAuthentication because it resets the defaults and read-only
        ' flags. As a result, a service with no stored row for this user shows its default
        ' permissions.
        If Not Trim(cmbUser.Text) = "" Then
            Call FillGrid()
            Call MarkAuthentication()
            Grid.Enabled = True
            cmbSet.Enabled = True
            cmdDefault.Enabled = True
        Else
            Grid.Enabled = False
            cmbSet.Enabled = False
            cmdDefault.Enabled = False
        End If

        Conserv.Close()
    End Sub

    ''' <summary>
    ''' Runs one query per grid row, keyed by the selected user and the row's hidden ServiceNo. Rows
    ''' with no stored record keep whatever FillGrid put there.
    ''' </summary>
    Private Sub MarkAuthentication()
        Dim ConMain As New OleDb.OleDbConnection
        Dim Comm As OleDb.OleDbCommand
        Dim UserCheck As OleDb.OleDbDataReader
        Dim Pos As Integer

        ConMain.ConnectionString = DatabaseLibrary.ConString
        ConMain.Open()

        Pos = 0
        While Pos < Grid.RowCount
            Comm = New OleDb.OleDbCommand("Select Allowed,AddNew,Mod,Del,Disp,Prn,PrnDupt From P_ServiceAuthentication Where U_ID=? And ServiceNo=?", ConMain)
            Comm.Parameters.AddWithValue("U_ID", Trim(cmbUser.Text))
            Comm.Parameters.AddWithValue("ServiceNo", Grid.Item(1, Pos).Value)
            UserCheck = Comm.ExecuteReader
            If UserCheck.Read Then
                ' Only a stored Allowed of "1" checks the box, matching the 1 or 0 that
                ' cmbSet_Click writes.
                If Trim(UserCheck.GetString(0)) = "1" Then
                    Grid.Item(0, Pos).Value = True
                Else
                    Grid.Item(0, Pos).Value = False
                End If

                ' A read-only (not applicable) action is always forced unchecked, whatever was
                ' stored. For an editable cell only Y or N change the value: a stored "N" over a
                ' default "Y" unchecks it, while any other stored text leaves the FillGrid default
                ' in place.
                If Not Grid.Item(3, Pos).ReadOnly Then
                    If Trim(UCase(UserCheck.GetString(1))) = "Y" Then
                        Grid.Item(3, Pos).Value = True
                    ElseIf Trim(UCase(UserCheck.GetString(1))) = "N" Then
                        Grid.Item(3, Pos).Value = False
                    End If
                Else
                    Grid.Item(3, Pos).Value = False
                End If

                If Not Grid.Item(4, Pos).ReadOnly Then
                    If Trim(UCase(UserCheck.GetString(2))) = "Y" Then
                        Grid.Item(4, Pos).Value = True
                    ElseIf Trim(UCase(UserCheck.GetString(2))) = "N" Then
                        Grid.Item(4, Pos).Value = False
                    End If
                Else
                    Grid.Item(4, Pos).Value = False
                End If

                If Not Grid.Item(5, Pos).ReadOnly Then
                    If Trim(UCase(UserCheck.GetString(3))) = "Y" Then
                        Grid.Item(5, Pos).Value = True
                    ElseIf Trim(UCase(UserCheck.GetString(3))) = "N" Then
                        Grid.Item(5, Pos).Value = False
                    End If
                Else
                    Grid.Item(5, Pos).Value = False
                End If

                If Not Grid.Item(6, Pos).ReadOnly Then
                    If Trim(UCase(UserCheck.GetString(4))) = "Y" Then
                        Grid.Item(6, Pos).Value = True
                    ElseIf Trim(UCase(UserCheck.GetString(4))) = "N" Then
                        Grid.Item(6, Pos).Value = False
                    End If
                Else
                    Grid.Item(6, Pos).Value = False
                End If

                If Not Grid.Item(7, Pos).ReadOnly Then
                    If Trim(UCase(UserCheck.GetString(5))) = "Y" Then
                        Grid.Item(7, Pos).Value = True
                    ElseIf Trim(UCase(UserCheck.GetString(5))) = "N" Then
                        Grid.Item(7, Pos).Value = False
                    End If
                Else
                    Grid.Item(7, Pos).Value = False
                End If

                If Not Grid.Item(8, Pos).ReadOnly Then
                    If Trim(UCase(UserCheck.GetString(6))) = "Y" Then
                        Grid.Item(8, Pos).Value = True
                    ElseIf Trim(UCase(UserCheck.GetString(6))) = "N" Then
                        Grid.Item(8, Pos).Value = False
                    End If
                Else
                    Grid.Item(8, Pos).Value = False
                End If
            End If

            Comm = Nothing : UserCheck = Nothing
            Pos = Pos + 1
        End While

        ConMain.Close()

    End Sub

    ''' <summary>
    ''' Saves the grid for the selected user by deleting all of that user's rows and inserting one
    ''' row per grid row. Both steps share one transaction, so any failure leaves the previous
    ''' permissions intact.
    ''' </summary>
    Private Sub cmbSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSet.Click
        Dim ConMain As New OleDb.OleDbConnection
        Dim Comm As OleDb.OleDbCommand
        Dim TRANS As OleDb.OleDbTransaction
        Dim Pos As Integer


        Dim AddNew, Modify, Delete, Disp, Prn, PrnDupt As String

        ConMain.ConnectionString = DatabaseLibrary.ConString
        ConMain.Open()

        ' The connection is opened before this check, so the empty-user branch has to close it
        ' itself.
        If Trim(cmbUser.Text) = "" Then
            MsgBox("Select User.", MsgBoxStyle.Critical)
            cmbUser.Focus()
            ConMain.Close()
        Else

            ' The flags are cleared once, not per row; each row below reassigns all six flags
            ' before its insert.
            AddNew = "" : Modify = "" : Delete = "" : Disp = "" : Prn = "" : PrnDupt = ""
            TRANS = ConMain.BeginTransaction

            Try

                Comm = New OleDb.OleDbCommand("Delete From P_ServiceAuthentication Where U_ID=?", ConMain)
                Comm.Parameters.AddWithValue("U_ID", Trim(cmbUser.Text))
                Comm.Transaction = TRANS
                Comm.ExecuteNonQuery()

                Pos = 0
                While Pos < Grid.RowCount
                    If Not Grid.Item(3, Pos).ReadOnly Then
                        If Grid.Item(3, Pos).Value = True Then
                            AddNew = "Y"
                        ElseIf Grid.Item(3, Pos).Value = False Then
                            AddNew = "N"
                        End If
                    Else
                        ' "X" is stored for actions that FillGrid marked read-only.
                        ' MarkAuthentication ignores stored flags on read-only cells, so this
                        ' value only records that the action is not applicable.
                        AddNew = "X"
                    End If

                    If Not Grid.Item(4, Pos).ReadOnly Then
                        If Grid.Item(4, Pos).Value = True Then
                            Modify = "Y"
                        ElseIf Grid.Item(4, Pos).Value = False Then
                            Modify = "N"
                        End If
                    Else
                        Modify = "X"
                    End If

                    If Not Grid.Item(5, Pos).ReadOnly Then
                        If Grid.Item(5, Pos).Value = True Then
                            Delete = "Y"
                        ElseIf Grid.Item(5, Pos).Value = False Then
                            Delete = "N"
                        End If
                    Else
                        Delete = "X"
                    End If

                    If Not Grid.Item(6, Pos).ReadOnly Then
                        If Grid.Item(6, Pos).Value = True Then
                            Disp = "Y"
                        ElseIf Grid.Item(6, Pos).Value = False Then
                            Disp = "N"
                        End If
                    Else
                        Disp = "X"
                    End If

                    If Not Grid.Item(7, Pos).ReadOnly Then
                        If Grid.Item(7, Pos).Value = True Then
                            Prn = "Y"
                        ElseIf Grid.Item(7, Pos).Value = False Then
                            Prn = "N"
                        End If
                    Else
                        Prn = "X"
                    End If

                    If Not Grid.Item(8, Pos).ReadOnly Then
                        If Grid.Item(8, Pos).Value = True Then
                            PrnDupt = "Y"
                        ElseIf Grid.Item(8, Pos).Value = False Then
                            PrnDupt = "N"
                        End If
                    Else
                        PrnDupt = "X"
                    End If

                    ' OleDb binds "?" placeholders by position, not by parameter name, so the
                    ' AddWithValue calls below must stay in the same order as the column list.
                    Comm = New OleDb.OleDbCommand("Insert Into P_ServiceAuthentication " & _
                    "(ServiceNo,U_ID,Allowed,AddNew,Mod,Del,Disp,Prn,PrnDupt) " & _
                    " Values(?,?,?,?,?,?,?,?,?) ", ConMain)
                    Comm.Parameters.AddWithValue("ServiceNo", Grid.Item(1, Pos).Value)
                    Comm.Parameters.AddWithValue("U_ID", Trim(cmbUser.Text))
                    ' Allowed is written as 1 or 0; MarkAuthentication reads it back as text and
                    ' treats only "1" as allowed.
                    Comm.Parameters.AddWithValue("Allowed", IIf(Grid.Item(0, Pos).Value = True, 1, 0))
                    Comm.Parameters.AddWithValue("AddNew", Trim(AddNew))
                    Comm.Parameters.AddWithValue("Mod", Trim(Modify))
                    Comm.Parameters.AddWithValue("Del", Trim(Delete))
                    Comm.Parameters.AddWithValue("Disp", Trim(Disp))
                    Comm.Parameters.AddWithValue("Prn", Trim(Prn))
                    Comm.Parameters.AddWithValue("PrnDupt", Trim(PrnDupt))

                    Comm.Transaction = TRANS
                    Comm.ExecuteNonQuery()
                    Pos = Pos + 1
                End While

                TRANS.Commit()
                ConMain.Close()
                ' Once the save succeeds, cmbSet is disabled until another user is chosen or
                ' Default is pressed, which prevents a repeated save of the same grid.
                cmbSet.Enabled = False
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                ' Rolling back restores the rows removed by the earlier delete. cmbSet stays
                ' enabled, so the save can be retried.
                TRANS.Rollback()
                ConMain.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only the grid is reset, to P_Services defaults; the user's stored rows are untouched until
    ''' cmbSet is clicked, which is enabled here for that purpose.
    ''' </summary>
    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefault.Click
        Call FillGrid()
        cmdDefault.Enabled = False
        cmbSet.Enabled = True
    End Sub

    ''' <summary>
    ''' Closes the form through ExitPoint, the same path the Esc key takes.
    ''' </summary>
    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        Call ExitPoint()
    End Sub
End Class
