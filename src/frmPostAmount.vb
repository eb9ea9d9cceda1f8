Imports System.Data.OleDb
''' <summary>
''' Posts an amount for one employee, month and year against a bill reference. PostTo picks the
''' table: 1 G.P.F. (PS_GPFPostedAmount), 2 Personal A/c (PS_CashPostedAmount), 3 Income Tax
''' (PS_IncomeTaxPostedAmt), 4 Deductions (PS_DeductionPostedAmount, keyed also by HeadDesc) and
''' 5 N.P.S. (PS_NPSPostedAmount). These are the rows the arrear and bonus bills post and the pay
''' slip, salary statement and G.P.F. register read.
''' </summary>
Public Class frmPostAmount
    ''' <summary>
    ''' 1 adds, 2 modifies and 3 deletes the posting shown.
    ''' </summary>
    Public ByteOperation As Byte
    Public PostTo As Byte
    Private Perm As PermissionOnCCC
    Private strTable As String

    Private Sub frmPostAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        Select Case PostTo
            Case 1
                strTable = "PS_GPFPostedAmount" : lblHeading.Text = "Post Amount To G.P.F. A/c" : Perm = New PermissionOnCCC(900)
            Case 2
                strTable = "PS_CashPostedAmount" : lblHeading.Text = "Post Amount To Personal A/c" : Perm = New PermissionOnCCC(910)
            Case 3
                strTable = "PS_IncomeTaxPostedAmt" : lblHeading.Text = "Post Amount To Income Tax" : Perm = New PermissionOnCCC(911)
            Case 4
                strTable = "PS_DeductionPostedAmount" : lblHeading.Text = "Post Amount To Deductions" : Perm = New PermissionOnCCC(912)
            Case Else
                PostTo = 5
                strTable = "PS_NPSPostedAmount" : lblHeading.Text = "Post Amount To N.P.S." : Perm = New PermissionOnCCC(912)
        End Select
        Me.Text = lblHeading.Text
        ' Only deductions are kept per head.
        lblHeadDesc.Visible = (PostTo = 4) : txtHeadDesc.Visible = (PostTo = 4)
        ByteOperation = 1 : txtOperation.Text = "NEW"

        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Distinct ReferenceID From " & strTable & " Order By ReferenceID", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        While Dr.Read
            cmbReferenceID.Items.Add(Trim(Dr.GetString(0)))
        End While
        Cn.Close()
        FillGrid()
    End Sub

    Private Sub frmPostAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 27 Then
            ExitPoint()
        ElseIf iKeyAscii = 13 And Me.ActiveControl.Name <> txtComments.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmPostAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl alone gives 2 once the key code bits are divided away.
        Dim KeyCode As Short : KeyCode = e.KeyCode : Dim Shift As Short : Shift = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        ElseIf KeyCode = Keys.F And Shift = 2 Then
            ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        GetDigit(txtEmpID.Text, iKeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        GetDigit(txtAmount.Text, iKeyAscii, Mode.SignedFloat)
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtComments_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComments.KeyPress
        If Asc(e.KeyChar) = 13 Then SaveData()
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then
            PrintData()
            CheckExistance()
        End If
    End Sub

    Private Sub txtHeadDesc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeadDesc.LostFocus
        CheckExistance()
    End Sub

    Private Sub dtPostOn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPostOn.ValueChanged
        CheckExistance()
    End Sub

    Private Sub cmbReferenceID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.LostFocus
        FillGrid()
        CheckExistance()
    End Sub

    Private Sub cmbReferenceID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedIndexChanged
        FillGrid()
        CheckExistance()
    End Sub

    ''' <summary>
    ''' Pressing "1" on a row loads that posting for change or deletion.
    ''' </summary>
    Private Sub Grid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        If e.keyAscii = 49 And Grid.Row > 0 And Trim(Grid.TextMatrix(Grid.Row, 1)) <> "" Then
            txtEmpID.Text = Grid.TextMatrix(Grid.Row, 1)
            dtPostOn.Value = New Date(Val(Grid.TextMatrix(Grid.Row, 5)), Val(Grid.TextMatrix(Grid.Row, 4)), 1)
            txtHeadDesc.Text = Grid.TextMatrix(Grid.Row, 3)
            PrintData()
            CheckExistance()
        End If
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        ' A blank ID keeps the LostFocus lookup from running while the form closes.
        txtEmpID.Text = ""
        Me.Close()
    End Sub

    Private Sub FillGrid()
        Grid.Clear()
        ' Columns 4 and 5 keep the month number and year for the "1" key.
        Grid.Cols = 9 : Grid.Rows = 2
        Grid.FormatString = "|<Emp ID  |<Name                          |<Deduction Head    |||<Month   |>Amount        |<Comments"
        Grid.ColWidth(0) = 0 : Grid.ColWidth(4) = 0 : Grid.ColWidth(5) = 0
        If PostTo <> 4 Then Grid.ColWidth(3) = 0
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display posted amounts.", MsgBoxStyle.Information) : Exit Sub
        If Trim(cmbReferenceID.Text) = "" Then Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim strHead As String = IIf(PostTo = 4, "HeadDesc", "''")
        Dim Cmd As New OleDbCommand("Select EmpID," & strHead & ",P_Mon,P_Year,Amount,Comments From " & strTable & " Where ReferenceID=? Order By EmpID,P_Year,P_Mon", Cn)
        Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        Dim i As Integer = 1
        While Dr.Read
            ' Rows stay one ahead of the reader; the spare row is dropped after the loop.
            Grid.TextMatrix(i, 1) = Dr.GetInt64(0)
            Grid.TextMatrix(i, 2) = GetEmpNameToEmpID(Dr.GetInt64(0))
            Grid.TextMatrix(i, 3) = Trim(Dr.GetString(1))
            Grid.TextMatrix(i, 4) = Dr.GetInt16(2)
            Grid.TextMatrix(i, 5) = Dr.GetInt16(3)
            Grid.TextMatrix(i, 6) = GetShortMonthName(Dr.GetInt16(2)) & "-" & Dr.GetInt16(3)
            Grid.TextMatrix(i, 7) = FormatNum(Dr.GetDouble(4), 2)
            Grid.TextMatrix(i, 8) = Trim(Dr.GetString(5))
            Grid.Rows = Grid.Rows + 1 : i = i + 1
        End While
        If Grid.Rows > 2 Then Grid.Rows = Grid.Rows - 1
        Cn.Close()
    End Sub

    Private Sub PrintData()
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Emp_Name From PS_Employee Where Emp_ID=?", Cn)
        Cmd.Parameters.AddWithValue("?", Val(txtEmpID.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        If Dr.Read Then
            txtEmpName.Text = Trim(Dr.GetString(0))
        Else
            txtEmpName.Text = ""
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
        End If
        Cn.Close()
    End Sub

    ''' <summary>
    ''' A posting is one row per reference, employee, month and year (and head for deductions). A
    ''' found row switches the screen to MODIFY, otherwise it is NEW.
    ''' </summary>
    Private Sub CheckExistance()
        If ByteOperation = 3 Or strTable = "" Then Exit Sub
        If Trim(cmbReferenceID.Text) = "" Or Trim(txtEmpName.Text) = "" Then Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Amount,Comments From " & strTable & " Where ReferenceID=? And EmpID=? And P_Year=? And P_Mon=?" & IIf(PostTo = 4, " And HeadDesc=?", ""), Cn)
        Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text))
        Cmd.Parameters.AddWithValue("?", Val(txtEmpID.Text))
        Cmd.Parameters.AddWithValue("?", dtPostOn.Value.Year)
        Cmd.Parameters.AddWithValue("?", dtPostOn.Value.Month)
        If PostTo = 4 Then Cmd.Parameters.AddWithValue("?", Trim(txtHeadDesc.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        If Dr.Read Then
            txtAmount.Text = Dr.GetDouble(0)
            txtComments.Text = Trim(Dr.GetString(1))
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        Else
            ByteOperation = 1 : txtOperation.Text = "NEW"
        End If
        Cn.Close()
    End Sub

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to post amount.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify posted amount.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete posted amount.", MsgBoxStyle.Information) : Exit Sub
        If Trim(cmbReferenceID.Text) = "" Then MsgBox("Reference ID Should Not be Blank.", MsgBoxStyle.Critical) : cmbReferenceID.Focus() : Exit Sub
        ' txtEmpName is filled only when the ID is found.
        If Trim(txtEmpName.Text) = "" Then MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Exit Sub
        If PostTo = 4 And Trim(txtHeadDesc.Text) = "" Then MsgBox("Deduction Head Should Not be Blank.", MsgBoxStyle.Critical) : txtHeadDesc.Focus() : Exit Sub
        If Val(txtAmount.Text) = 0 And ByteOperation <> 3 Then MsgBox("Amount Should Not be Blank.", MsgBoxStyle.Critical) : txtAmount.Focus() : Exit Sub
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim Cn As Object = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Dim Cmd As OleDbCommand
            Dim strKey As String = " Where ReferenceID=? And EmpID=? And P_Year=? And P_Mon=?" & IIf(PostTo = 4, " And HeadDesc=?", "")
            Try
                If ByteOperation = 1 Then
                    If PostTo = 4 Then
                        Cmd = New OleDbCommand("Insert Into PS_DeductionPostedAmount (Amount,Comments,ReferenceID,EmpID,P_Year,P_Mon,HeadDesc) Values(?,?,?,?,?,?,?)", Cn)
                    Else
                        Cmd = New OleDbCommand("Insert Into " & strTable & " (Amount,Comments,ReferenceID,EmpID,P_Year,P_Mon) Values(?,?,?,?,?,?)", Cn)
                    End If
                ElseIf ByteOperation = 2 Then
                    Cmd = New OleDbCommand("Update " & strTable & " Set Amount=?,Comments=?" & strKey, Cn)
                Else
                    Cmd = New OleDbCommand("Delete From " & strTable & strKey, Cn)
                End If
                ' The key parameters follow the amount and comments in all three statements.
                If ByteOperation <> 3 Then
                    Cmd.Parameters.AddWithValue("?", Val(txtAmount.Text))
                    Cmd.Parameters.AddWithValue("?", Trim(txtComments.Text))
                End If
                Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text))
                Cmd.Parameters.AddWithValue("?", Val(txtEmpID.Text))
                Cmd.Parameters.AddWithValue("?", dtPostOn.Value.Year)
                Cmd.Parameters.AddWithValue("?", dtPostOn.Value.Month)
                If PostTo = 4 Then Cmd.Parameters.AddWithValue("?", Trim(txtHeadDesc.Text))
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            ' The reference and month stay for the next employee of the same bill.
            If Not cmbReferenceID.Items.Contains(Trim(cmbReferenceID.Text)) Then cmbReferenceID.Items.Add(Trim(cmbReferenceID.Text))
            txtEmpID.Text = "" : txtEmpName.Text = "" : txtAmount.Text = "" : txtComments.Text = ""
            ByteOperation = 1 : txtOperation.Text = "NEW"
            FillGrid()
            txtEmpID.Focus()
        ElseIf ByteOperation = 3 Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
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
