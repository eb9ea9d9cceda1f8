Imports System.Data.OleDb

''' <summary>
''' Days present of each active employee for a month, entered before the month's pay bill. They
''' are kept in PS_PayBillEmpDetails under PayBillID 'ForNewBill', where GetDaysPresent and
''' GetAttendanceFactor read them and frmPayBill's new bill takes them up (its save replaces
''' these rows). An employee already in a saved bill of the month shows that bill's days, locked.
''' </summary>
Public Class frmAttendanceEntry
    Private WantChange As Boolean

    Private Sub frmAttendanceEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        Me.MdiParent = MDIParent1
        WantChange = False
        cmbMonth.Items.Clear()
        For I = 1 To 12
            cmbMonth.Items.Add(GetMonthName(I))
        Next
        cmbMonth.Text = GetMonthName(Month(G__CUR_DATE))
        txtYear.Text = Year(G__CUR_DATE)
        WantChange = True
        FillGrid()
    End Sub

    Private Sub frmAttendanceEntry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 And Not Me.ActiveControl Is Grid1 And Not TypeOf Me.ActiveControl Is DataGridViewTextBoxEditingControl Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub cmbMonth_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMonth.SelectedValueChanged
        If WantChange Then FillGrid()
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        FillGrid()
    End Sub

    Private Sub FillGrid()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd, cmd1 As OleDbCommand
        Dim rd, rd1 As OleDbDataReader
        Dim P_Mon As Byte = GetMonthNumber(cmbMonth.Text)
        Dim P_Year As Integer = Val(txtYear.Text)
        Dim EmpID As Long
        Grid1.RowCount = 0
        If P_Mon = 0 Or P_Year < 1900 Then Exit Sub
        Con.ConnectionString = ConString
        Con.Open()
        cmd = New OleDbCommand("Select Emp_ID From PS_Employee Where IsActive='Y' Order By Emp_ID", Con)
        rd = cmd.ExecuteReader
        While rd.Read
            EmpID = rd.GetInt64(0)
            Grid1.RowCount = Grid1.RowCount + 1
            Grid1.Item(0, Grid1.RowCount - 1).Value = EmpID
            Grid1.Item(1, Grid1.RowCount - 1).Value = Trim(GetEmployeeNameToID(EmpID))
            Grid1.Item(2, Grid1.RowCount - 1).Value = Trim(GetEmployeeDesignation(EmpID))
            Grid1.Item(3, Grid1.RowCount - 1).Value = System.DateTime.DaysInMonth(P_Year, P_Mon)
            Grid1.Item(4, Grid1.RowCount - 1).Value = GetDaysPresent(EmpID, P_Mon, P_Year)
            cmd1 = New OleDbCommand("Select DaysInMonth From PS_PayBillEmpDetails Where EmpID=? And P_Year=? And P_Mon=? And PayBillID<>'ForNewBill'", Con)
            cmd1.Parameters.AddWithValue("@EmpID", EmpID)
            cmd1.Parameters.AddWithValue("@P_Year", P_Year)
            cmd1.Parameters.AddWithValue("@P_Mon", P_Mon)
            rd1 = cmd1.ExecuteReader
            If rd1.Read Then
                Grid1.Item(3, Grid1.RowCount - 1).Value = rd1.GetByte(0)
                Grid1.Item(4, Grid1.RowCount - 1).ReadOnly = True
            End If
            cmd1 = Nothing
            rd1 = Nothing
        End While
        cmd = Nothing
        rd = Nothing
        Con.Close()
    End Sub

    Private Sub SaveData()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Dim Trans As OleDbTransaction
        Dim P_Mon As Byte = GetMonthNumber(cmbMonth.Text)
        Dim P_Year As Integer = Val(txtYear.Text)
        Dim I As Integer
        Grid1.EndEdit()
        For I = 0 To Grid1.RowCount - 1
            If Not IsNumeric(Grid1.Item(4, I).Value) OrElse Val(Grid1.Item(4, I).Value) < 0 OrElse Val(Grid1.Item(4, I).Value) > Val(Grid1.Item(3, I).Value) Then
                MsgBox("Days Present Must Be From 0 To Days In Month.", MsgBoxStyle.Critical)
                Grid1.CurrentCell = Grid1.Item(4, I)
                Grid1.Focus()
                Exit Sub
            End If
        Next
        Call ShowQuit(1)
        If MYQUIT <> 1 Then Exit Sub
        Con.ConnectionString = ConString
        Con.Open()
        Trans = Con.BeginTransaction
        Try
            For I = 0 To Grid1.RowCount - 1
                If Not Grid1.Item(4, I).ReadOnly Then
                    cmd = New OleDbCommand("Delete From PS_PayBillEmpDetails Where EmpID=? And P_Year=? And P_Mon=? And PayBillID='ForNewBill'", Con)
                    cmd.Parameters.AddWithValue("@EmpID", CLng(Grid1.Item(0, I).Value))
                    cmd.Parameters.AddWithValue("@P_Year", P_Year)
                    cmd.Parameters.AddWithValue("@P_Mon", P_Mon)
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = New OleDbCommand("Insert Into PS_PayBillEmpDetails (EmpID,P_Year,P_Mon,PayBillID,SeqNo,DaysInMonth,DaysPresent) Values(?,?,?,'ForNewBill',?,?,?)", Con)
                    cmd.Parameters.AddWithValue("@EmpID", CLng(Grid1.Item(0, I).Value))
                    cmd.Parameters.AddWithValue("@P_Year", P_Year)
                    cmd.Parameters.AddWithValue("@P_Mon", P_Mon)
                    cmd.Parameters.AddWithValue("@SeqNo", I + 1)
                    cmd.Parameters.AddWithValue("@DaysInMonth", CByte(Grid1.Item(3, I).Value))
                    cmd.Parameters.AddWithValue("@DaysPresent", CByte(Grid1.Item(4, I).Value))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                End If
            Next
            Trans.Commit()
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
            Trans.Rollback()
        End Try
        Con.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ExitPoint()
    End Sub
End Class
