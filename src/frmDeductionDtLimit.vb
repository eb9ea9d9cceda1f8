' Records, changes or deletes one employee's last date of deduction for a pay head under a pay
' rule, kept in PS_DeductionDtLimit and keyed by employee, pay rule and pay head ID. Leaving the
' employee box looks the employee up and lists their existing limits in the grid. Picking a rule
' fills the deduction heads, and picking a head resolves its ID into strPHId. Once employee, rule
' and head are all set, PrintData2 loads any stored date and switches between NEW and MODIFY.
' ByteOperation and txtOperation are kept in step and decide what SaveData writes; after a save
' attempt the form closes and ShowDeductionDtLimit is called.
Imports BriraTo.PayRollHeadsLib
Imports BriraTo.DatabaseLibrary
Imports BriraTo.CommonLibrary
Imports System.Data.OleDb

Public Class frmDeductionDtLimit
    ''' <summary>
    ''' Current mode, matching SaveData's branches: 1 inserts, 2 updates and 3 deletes.
    ''' </summary>
    Public ByteOperation As Byte
    ''' <summary>
    ''' FillGrid and SaveData test the Display, AddNew, Modify and Delete flags of this object
    ''' against "Y".
    ''' </summary>
    Dim Perm As New DatabaseLibrary.PermissionOnCCC(920)
    ''' <summary>
    ''' Pay head ID for the selected head title. PrintData2 and SaveData use it as the third key
    ''' column, so it must be resolved before either runs.
    ''' </summary>
    Dim strPHId As String

    ''' <summary>
    ''' Opens in NEW mode with an empty grid and fills the pay rule list with distinct rule IDs.
    ''' </summary>
    Private Sub frmLoanOnGPF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn_local As Object = New OleDbConnection
        cn_local.ConnectionString = ConString
        cn_local.Open()
        Me.MdiParent = My.Forms.MDIParent1
        ByteOperation = 1
        txtOperation.Text = "NEW"

        ''------------- Fetching Latest Record from Database Table -------------------------''
        SetGrid()

        Dim cmd As OleDbCommand
        Dim dbrreader As OleDbDataReader
        cmd = New OleDbCommand("Select Distinct PayRuleID From PS_PayRule", cn_local)
        dbrreader = cmd.ExecuteReader()

        While dbrreader.Read()
            cmbPayRuleID.Items.Add(Trim(dbrreader.GetString(0)))
        End While

        cmd = Nothing
        cn_local.Close()
    End Sub

    ''' <summary>
    ''' Escape leaves through ExitPoint. Enter acts like Tab, except in the date picker and the
    ''' grid.
    ''' </summary>
    Private Sub frmDeductionDtLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = Keys.Escape Then
            Call ExitPoint()
        ElseIf KeyAscii = Keys.Enter And Not Me.ActiveControl.Name = dtDtLimit.Name And Not Me.ActiveControl.Name = Grid.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmDeductionDtLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Integer division by &H10000 shifts the modifier bits down, so Shift alone gives 1, Ctrl
        ' gives 2 and Alt gives 4. For example, Ctrl+S has KeyData &H20053, and &H20053 \ &H10000
        ' = 2.
        Dim Shift As Short = e.KeyData \ &H10000
        ' The Down arrow moves focus to the grid, starting at column 0.
        If KeyCode = Keys.Down Then
            Grid.Col = 0
            Grid.Focus()
        End If
        If KeyCode = Keys.S And Shift = 2 Then
            Call SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            txtOperation.Text = "DELETE"
            ByteOperation = 3
            Call SaveData()
            ' If SaveData returned early on a permission or validation check, the mode is still 3,
            ' so it is put back to MODIFY. The IsDisposed test skips this once SaveData has closed
            ' the form.
            If ByteOperation = 3 AndAlso Not Me.IsDisposed Then ByteOperation = 2 : txtOperation.Text = "MODIFY"
        ElseIf KeyCode = Keys.F And Shift = 2 And ByteOperation = 1 Then
            ' Ctrl+F opens the employee finder into txtEmpID, and only in NEW mode.
            CommonLibrary.ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub

    Private Sub cmbPayRuleID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayRuleID.SelectedValueChanged
        Dim cmd As OleDbCommand
        Dim dbrreader As OleDbDataReader
        Dim cn_local As Object = New OleDbConnection
        cn_local.ConnectionString = ConString
        cn_local.Open()

        ''It will find built-in PayHead which are in Note book and also find it is subjected to Deduction

        cmbDeductionHead.Items.Clear()
        ' Only heads printed in the pay bill are read, ordered by their sequence number.
        cmd = New OleDbCommand("Select Distinct PayHeadID,PH_SeqNo From PS_PayRule_PayHeads Where PayRuleID=? And IsPrintInPayBill='Y' Order By PH_SeqNo", cn_local)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
        dbrreader = cmd.ExecuteReader()

        While dbrreader.Read()
            ' A head is listed if it is a built-in ND_ head other than the GPF percent head, or if
            ' it is any NJ_ head. The parentheses keep the Or outside the built-in test. The
            ' non-short-circuit And calls all three library functions for every row.
            If ( _
                PayRollHeadsLib.IsBuiltInPH(dbrreader.GetString(0)) And _
                PayRollHeadsLib.GetPHType(dbrreader.GetString(0)) = "ND_" And _
                Trim(dbrreader.GetString(0)) <> "GPF Percent [v1001]" _
                ) _
                Or PayRollHeadsLib.GetPHType(dbrreader.GetString(0)) = "NJ_" _
                Then
                ' The combo holds titles, not IDs; cmbDeductionHead_SelectedValueChanged maps the
                ' title back to an ID.
                cmbDeductionHead.Items.Add(Trim(PayRollHeadsLib.GetPHTitle(cmbPayRuleID.Text, dbrreader.GetString(0))))
            End If
        End While

        cmd = Nothing
        cn_local.Close()

        ' The stored date is reloaded only when employee, rule and head are all present.
        If Trim(cmbPayRuleID.Text) <> "" And Trim(cmbDeductionHead.Text) <> "" And Trim(txtEmpID.Text) <> "" Then
            Call PrintData2()
        End If
    End Sub

    Private Sub cmbDeductionHead_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDeductionHead.SelectedValueChanged

        ''Find Selected Pay Head Id from Pay Head Title
        strPHId = GetPH_IdToTitle(cmbPayRuleID.Text, cmbDeductionHead.Text)

        If Trim(cmbPayRuleID.Text) <> "" And Trim(cmbDeductionHead.Text) <> "" And Trim(txtEmpID.Text) <> "" Then
            Call PrintData2()
        End If
    End Sub

    ''' <summary>
    ''' A known employee fills the name, designation and grid. The date lookup then runs only if
    ''' rule and head are already chosen.
    ''' </summary>
    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then
            Call PrintData(Trim(txtEmpID.Text))
        End If

        If Trim(cmbPayRuleID.Text) <> "" And Trim(cmbDeductionHead.Text) <> "" And Trim(txtEmpID.Text) <> "" Then
            Call PrintData2()
        End If
    End Sub

    Private Sub Grid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        Dim KeyAscii As Short = e.keyAscii
        ' Pressing "1" (character code 49) on a filled data row loads that row for editing. Row 0
        ' is the header, and rows with a blank column 5 hold no record.
        If KeyAscii = 49 Then
            If Grid.Row > 0 And Trim(Grid.TextMatrix(Grid.Row, 5)) <> "" Then 'if grid is containing some value then (from the 2nd line) 
                ' The employee box and grid are locked so the key of the row being modified cannot
                ' change before saving.
                txtEmpID.Enabled = False
                Grid.Enabled = False
                ByteOperation = 2
                txtOperation.Text = "MODIFY"
                cmbPayRuleID.Text = Trim(Grid.TextMatrix(Grid.Row, 5))
                cmbDeductionHead.Text = Trim(Grid.TextMatrix(Grid.Row, 6))
                ' CDate parses the dd-MMM-yyyy text that FillGrid wrote.
                dtDtLimit.Value = CDate(Trim(Grid.TextMatrix(Grid.Row, 7)))
            End If
        End If
    End Sub

    Private Sub ExitPoint()
        ' Blanking the ID means any LostFocus raised on txtEmpID while the form closes fails the
        ' blank check and skips the lookup.
        txtEmpID.Text = ""
        Call Close()
    End Sub

    ''' <summary>
    ''' The FormatString defines eight columns. Columns 0 to 4 are hidden by zero width, and columns
    ''' 5 to 7 show rule, head and date. Two rows give a header plus one empty data row.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.FormatString = "|||||<Pay Rule ID   |<Deduction Head    |<Last Date of Deduction"
        Grid.Rows = 2
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 1500
        Grid.ColWidth(6) = 3500
        Grid.ColWidth(7) = 2500
    End Sub

    ''' <summary>
    ''' Each record is written into row i, then a row is appended, and the spare row is dropped at
    ''' the end. For 3 records, Rows goes 2 to 5, then down to 4 (header plus 3 rows). With no
    ''' records it ends at 1.
    ''' </summary>
    Private Sub FillGrid(ByVal EmpID As Long)
        Dim cmd As OleDbCommand
        Dim dbrreader As OleDbDataReader
        Dim i As Integer
        Dim cn_local As Object

        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        End If

        cn_local = New OleDbConnection
        cn_local.ConnectionString = ConString
        cn_local.open()

        ''------------- Fetching Latest Record from Database Table -------------------------''

        cmd = New OleDbCommand("Select PayRuleID,PayHeadID,DateLimit From PS_DeductionDtLimit Where Emp_ID=" & EmpID & "", cn_local)
        dbrreader = cmd.ExecuteReader()
        i = 1
        Call SetGrid()
        While dbrreader.Read()

            Grid.Col = 5
            Grid.Row = i
            Grid.Text = dbrreader.GetString(0)

            Grid.Col = 6
            Grid.Row = i
            ' The head title is looked up from the row's own rule and head IDs.
            Grid.Text = Trim(PayRollHeadsLib.GetPHTitle(dbrreader.GetString(0), dbrreader.GetString(1)))

            Grid.Col = 7
            Grid.Row = i
            Grid.Text = Format(dbrreader.GetDateTime(2), "dd-MMM-yyyy")

            Grid.Rows = Grid.Rows + 1
            i += 1
        End While

        Grid.Rows = Grid.Rows - 1
        ' When data exists, the whole first data row is selected.
        If Grid.Rows > 1 Then
            Grid.Row = 1
            Grid.Col = 0
            Grid.ColSel = Grid.Cols - 1
        End If
        cn_local.close()
    End Sub

    ''' <summary>
    ''' The permission check depends on the mode. Validation tests txtEmpName rather than txtEmpID
    ''' because PrintData fills the name only for a known employee, so an unknown ID is rejected.
    ''' </summary>
    Private Sub SaveData()
        Dim cmd As OleDbCommand
        Dim cn_local As Object

        If Perm.AddNew <> "Y" And ByteOperation = 1 Then
            MsgBox("You are not authorised to add new loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Modify <> "Y" And ByteOperation = 2 Then
            MsgBox("You are not authorised to modify loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Delete <> "Y" And ByteOperation = 3 Then
            MsgBox("You are not authorised to delete loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        End If

        cn_local = New OleDbConnection
        cn_local.ConnectionString = ConString
        cn_local.open()

        ''------------------- Validation For Control ------------------------

        If Trim(txtEmpName.Text) = "" Then
            MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical)
            txtEmpID.Focus()
            cn_local.Close()
            Exit Sub
        End If

        If Trim(cmbDeductionHead.Text) = "" Then
            MsgBox("Deduction Head Should Not be Blank.", MsgBoxStyle.Critical)
            cmbDeductionHead.Focus()
            cn_local.Close()
            Exit Sub
        End If

        ' ShowQuit sets MYQUIT. Only 1 continues to the write; any other value closes the
        ' connection here.
        Call ShowQuit(ByteOperation)
        If MYQUIT <> 1 Then cn_local.Close()

        If MYQUIT = 1 Then
            Dim trn As OleDbTransaction
            ' Two transactions are opened, one on the local connection and one on
            ' G__CONNECTIONtmp. They are committed or rolled back together, although only the
            ' local one carries a command here.
            trn = cn_local.BeginTransaction()
            G__CONNECTIONtmp.Open()
            Dim trntmp As OleDbTransaction
            trntmp = G__CONNECTIONtmp.BeginTransaction()
            Try
                If ByteOperation = 1 Then
                    cmd = New OleDbCommand("Insert Into PS_DeductionDtLimit (Emp_ID,PayRuleID,PayHeadID,DateLimit) Values(?,?,?,?)", cn_local)

                    ' Emp_ID is sent untrimmed, while the rule and head keys are trimmed.
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPHId)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@DateLimit", dtDtLimit.Value))

                    cmd.Transaction = trn
                    cmd.ExecuteNonQuery()
                ElseIf ByteOperation = 2 Then
                    cmd = New OleDbCommand("Update PS_DeductionDtLimit Set DateLimit=? Where Emp_ID=? And PayRuleID=? And PayHeadID=?", cn_local)

                    ' OleDb parameters bind by position, so DateLimit must come first to match the
                    ' first "?" in the UPDATE.
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@DateLimit", dtDtLimit.Value))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPHId)))

                    cmd.Transaction = trn
                    cmd.ExecuteNonQuery()
                ElseIf ByteOperation = 3 Then
                    cmd = New OleDbCommand("Delete From PS_DeductionDtLimit Where Emp_ID=? And PayRuleID=? And PayHeadID=?", cn_local)

                    cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPHId)))

                    cmd.Transaction = trn
                    cmd.ExecuteNonQuery()
                End If

                ' Both transactions are committed only after the single command has succeeded.
                trn.Commit()
                trntmp.Commit()
                G__CONNECTIONtmp.Close()
                cn_local.Close()

            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                ' On any error, both transactions are rolled back and both connections closed
                ' before the form closes.
                trn.Rollback()
                trntmp.Rollback()
                cn_local.Close()
                G__CONNECTIONtmp.Close()
            End Try

            ' The form closes and ShowDeductionDtLimit is called after a success and after a
            ' failure alike.
            Call Me.Close()
            Call ShowDeductionDtLimit()
        ElseIf ByteOperation = 3 Then
            ByteOperation = 2
            txtOperation.Text = "MODIFY"
        End If
    End Sub

    ''' <summary>
    ''' An unknown ID blanks the name, which makes SaveData refuse, and cuts the grid back to header
    ''' plus one row.
    ''' </summary>
    Private Sub PrintData(ByVal EmpID As String)
        Dim cmd As OleDbCommand
        Dim DBRReader As OleDbDataReader
        Dim cn_local As Object = New OleDbConnection
        cn_local.ConnectionString = ConString
        cn_local.open()

        cmd = New OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=?", cn_local)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        DBRReader = cmd.ExecuteReader()
        If DBRReader.Read Then
            txtEmpName.Text = Trim(DBRReader.GetString(0))
            txtDesignation.Text = Trim(DBRReader.GetString(1))
            Call FillGrid(EmpID)
            Grid.Enabled = True
        Else
            txtEmpName.Text = ""
            txtDesignation.Text = ""
            Grid.Rows = 2
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
        End If
        cn_local.Close()
    End Sub

    ''' <summary>
    ''' Looks up the date for the employee, rule and head key. A hit loads the date and sets MODIFY;
    ''' a miss sets NEW and leaves the date picker's value as it was.
    ''' </summary>
    Private Sub PrintData2()
        'PrintData on Selected Changed of Pay Rule
        Dim cmd As OleDbCommand
        Dim DBRReader As OleDbDataReader
        Dim cn_local As Object = New OleDbConnection
        cn_local.ConnectionString = ConString
        cn_local.open()

        cmd = New OleDbCommand("Select DateLimit From PS_DeductionDtLimit Where Emp_ID=? And PayRuleID=? And PayHeadID=?", cn_local)

        cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPHId)))

        DBRReader = cmd.ExecuteReader()
        If DBRReader.Read Then
            dtDtLimit.Value = DBRReader.GetDateTime(0)
            ByteOperation = 2
            txtOperation.Text = "MODIFY"
        Else
            ByteOperation = 1
            txtOperation.Text = "NEW"
        End If
        cn_local.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        Call ExitPoint()
    End Sub


    ''' <summary>
    ''' Reverse lookup from title to ID within one pay rule. ExecuteScalar takes the first column of
    ''' the first row. No match gives Nothing, which VB's Trim turns into "", and any exception also
    ''' returns "".
    ''' </summary>
    Function GetPH_IdToTitle(ByVal PayRuleID As String, ByVal PayHeadTitle As String) As String
        Dim cmd As OleDbCommand
        Dim ReturnStr As String
        Dim cn_local As Object = New OleDbConnection
        cn_local.ConnectionString = ConString
        cn_local.open()

        Dim PayHeadID As String
        cmd = New OleDbCommand("Select PayHeadID From PS_PayRule_PayHeads Where PayRuleID=? And PH_Title=?", cn_local)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PH_Title", Trim(PayHeadTitle)))
        Try
            PayHeadID = cmd.ExecuteScalar
            ReturnStr = Trim(PayHeadID)
        Catch ex As Exception
            ReturnStr = ""
        End Try

        cn_local.Close()
        Return ReturnStr
    End Function

End Class
