Imports System.Data.OleDb
''' <summary>
''' The N.P.S. dues of an employee from before N.P.S. was deducted in the pay bill: one row of
''' NPS_PreDetails per month with the basic pay and D.A. of that month. A new pay bill marks the
''' oldest unpaid row with its ID in PaidWithBillId, and the N.P.S. balance reports count 10% of
''' basic pay plus D.A. per row as owed and the marked rows as deducted.
''' </summary>
Public Class frmNPSPreDetails
    ''' <summary>
    ''' 1 adds, 2 modifies and 3 deletes the month shown.
    ''' </summary>
    Public ByteOperation As Byte
    Private Perm As New PermissionOnCCC(930)

    Private Sub frmNPSPreDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ByteOperation = 1 : txtOperation.Text = "NEW"
        SetGrid()
    End Sub

    Private Sub frmNPSPreDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 27 Then
            ExitPoint()
        ElseIf iKeyAscii = 13 And Me.ActiveControl.Name <> txtDA.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmNPSPreDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

    Private Sub txtBasicPay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBasicPay.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        GetDigit(txtBasicPay.Text, iKeyAscii, Mode.UnsignedFloat)
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtDA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 13 Then
            SaveData()
        Else
            GetDigit(txtDA.Text, iKeyAscii, Mode.UnsignedFloat)
            e.KeyChar = Chr(iKeyAscii)
            If iKeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then
            PrintData()
            CheckExistance()
        End If
    End Sub

    Private Sub dtBalMonth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBalMonth.ValueChanged
        CheckExistance()
    End Sub

    Private Sub Grid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        ' Pressing "1" on a row loads that month.
        If e.keyAscii = 49 And Trim(Grid.TextMatrix(Grid.Row, 1)) <> "" Then
            dtBalMonth.Value = New Date(Val(Grid.TextMatrix(Grid.Row, 1)), Val(Grid.TextMatrix(Grid.Row, 2)), 1)
            CheckExistance()
        End If
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        ' A blank ID keeps the LostFocus lookup from running while the form closes.
        txtEmpID.Text = ""
        Me.Close()
    End Sub

    Private Sub SetGrid()
        Grid.Clear() : Grid.Cols = 8 : Grid.Rows = 2
        ' Columns 1 and 2 keep the year and month number for the "1" key.
        Grid.FormatString = "|||<Month     |>Basic Pay     |>D.A.          |>N.P.S. (10%)  |<Paid With Bill"
        Grid.ColWidth(0) = 0 : Grid.ColWidth(1) = 0 : Grid.ColWidth(2) = 0
    End Sub

    Private Sub FillGrid()
        SetGrid()
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display N.P.S. pre details.", MsgBoxStyle.Information) : Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select BalYear,BalMon,BasicPay,DA,PaidWithBillId From NPS_PreDetails Where EmpId=? Order By BalYear,BalMon", Cn)
        Cmd.Parameters.AddWithValue("?", Val(txtEmpID.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        Dim i As Integer = 1
        While Dr.Read
            Grid.TextMatrix(i, 1) = Dr.GetInt16(0)
            Grid.TextMatrix(i, 2) = Dr.GetInt16(1)
            Grid.TextMatrix(i, 3) = GetShortMonthName(Dr.GetInt16(1)) & "-" & Dr.GetInt16(0)
            Grid.TextMatrix(i, 4) = FormatNum(Dr.GetDouble(2), 2)
            Grid.TextMatrix(i, 5) = FormatNum(Dr.GetDouble(3), 2)
            ' Rounded per month as the balance reports round it.
            Grid.TextMatrix(i, 6) = FormatNum(Math.Round((Dr.GetDouble(2) + Dr.GetDouble(3)) / 10, 0), 2)
            Grid.TextMatrix(i, 7) = Trim(Dr.GetString(4))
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
            FillGrid()
        Else
            txtEmpName.Text = "" : SetGrid()
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
        End If
        Cn.Close()
    End Sub

    Private Sub CheckExistance()
        If ByteOperation = 3 Or Trim(txtEmpName.Text) = "" Then Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select BasicPay,DA From NPS_PreDetails Where EmpId=? And BalMon=? And BalYear=?", Cn)
        Cmd.Parameters.AddWithValue("?", Val(txtEmpID.Text))
        Cmd.Parameters.AddWithValue("?", dtBalMonth.Value.Month)
        Cmd.Parameters.AddWithValue("?", dtBalMonth.Value.Year)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        If Dr.Read Then
            txtBasicPay.Text = Dr.GetDouble(0) : txtDA.Text = Dr.GetDouble(1)
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        Else
            ByteOperation = 1 : txtOperation.Text = "NEW"
        End If
        Cn.Close()
    End Sub

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to add N.P.S. pre details.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify N.P.S. pre details.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete N.P.S. pre details.", MsgBoxStyle.Information) : Exit Sub
        If Trim(txtEmpName.Text) = "" Then MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Exit Sub
        If Val(txtBasicPay.Text) <= 0 And ByteOperation <> 3 Then MsgBox("Basic Pay Should Not be Blank.", MsgBoxStyle.Critical) : txtBasicPay.Focus() : Exit Sub
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim Cn As Object = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Dim Cmd As OleDbCommand
            Try
                If ByteOperation = 1 Then
                    Cmd = New OleDbCommand("Insert Into NPS_PreDetails (BasicPay,DA,EmpId,BalMon,BalYear,PaidWithBillId) Values(?,?,?,?,?,'')", Cn)
                ElseIf ByteOperation = 2 Then
                    Cmd = New OleDbCommand("Update NPS_PreDetails Set BasicPay=?,DA=? Where EmpId=? And BalMon=? And BalYear=?", Cn)
                Else
                    Cmd = New OleDbCommand("Delete From NPS_PreDetails Where EmpId=? And BalMon=? And BalYear=?", Cn)
                End If
                If ByteOperation <> 3 Then
                    Cmd.Parameters.AddWithValue("?", Val(txtBasicPay.Text))
                    Cmd.Parameters.AddWithValue("?", Val(txtDA.Text))
                End If
                Cmd.Parameters.AddWithValue("?", Val(txtEmpID.Text))
                Cmd.Parameters.AddWithValue("?", dtBalMonth.Value.Month)
                Cmd.Parameters.AddWithValue("?", dtBalMonth.Value.Year)
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            ' The employee stays for the next month.
            txtBasicPay.Text = "" : txtDA.Text = ""
            ByteOperation = 1 : txtOperation.Text = "NEW"
            FillGrid()
            dtBalMonth.Focus()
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
