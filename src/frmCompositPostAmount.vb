Imports System.Data.OleDb
''' <summary>
''' Posts the amounts of one bill reference for every employee in one go: G.P.F., Personal A/c,
''' Income Tax, one deduction head and N.P.S., into the same tables as frmPostAmount. Saving
''' replaces the reference's postings (for the deduction, those of the head named) with the
''' non-zero amounts of the grid, as the arrear and bonus bills do when they post.
''' </summary>
Public Class frmCompositPostAmount
    Private Perm As New PermissionOnCCC(912)

    Private Sub frmCompositPostAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select ReferenceID From PS_GPFPostedAmount Union Select ReferenceID From PS_CashPostedAmount Union Select ReferenceID From PS_IncomeTaxPostedAmt Union Select ReferenceID From PS_DeductionPostedAmount Union Select ReferenceID From PS_NPSPostedAmount", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        While Dr.Read
            cmbReferenceID.Items.Add(Trim(Dr.GetString(0)))
        End While
        Cn.Close()
        FillGrid()
    End Sub

    Private Sub frmCompositPostAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 27 Then
            ExitPoint()
        ElseIf iKeyAscii = 13 And Me.ActiveControl.Name <> Grid.Name And Me.ActiveControl.Name <> TxtTemp.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmCompositPostAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short : KeyCode = e.KeyCode : Dim Shift As Short : Shift = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then SaveData()
    End Sub

    Private Sub cmbReferenceID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.LostFocus
        FillGrid()
    End Sub

    Private Sub cmbReferenceID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedIndexChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Only the deduction column goes by the head: a head posted under the reference shows its amounts,
    ''' otherwise the amounts typed stay, as frmPostAmount keeps its amount.
    ''' </summary>
    Private Sub txtHeadDesc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeadDesc.LostFocus
        Dim i As Integer, strAmt As String
        For i = 1 To Grid.Rows - 1
            strAmt = PostedAmount("PS_DeductionPostedAmount", Val(Grid.TextMatrix(i, 1)))
            If strAmt <> "" Then Grid.TextMatrix(i, 6) = strAmt
        Next
    End Sub

    ''' <summary>
    ''' The amount columns, 3 to 7, are typed through TxtTemp laid over the cell.
    ''' </summary>
    Private Sub Grid_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.EnterCell
        If Grid.Col < 3 Or Grid.Row < 1 Then Exit Sub
        ' CellTop, CellLeft and CellWidth are in twips. Dividing by 15 gives pixels at 96 DPI.
        TxtTemp.Top = Grid.Top + Grid.CellTop / 15
        TxtTemp.Left = Grid.Left + Grid.CellLeft / 15
        TxtTemp.Width = Grid.CellWidth / 15
        TxtTemp.Text = Grid.TextMatrix(Grid.Row, Grid.Col)
        TxtTemp.Visible = True : TxtTemp.BringToFront() : TxtTemp.Focus()
    End Sub

    Private Sub Grid_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.LeaveCell
        TxtTemp.Visible = False
    End Sub

    Private Sub TxtTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTemp.TextChanged
        If TxtTemp.Visible Then Grid.TextMatrix(Grid.Row, Grid.Col) = TxtTemp.Text
    End Sub

    Private Sub TxtTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTemp.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 13 Then
            ' Enter moves down the column.
            TxtTemp.Visible = False
            If Grid.Row < Grid.Rows - 1 Then Grid.Row = Grid.Row + 1
            Grid.Focus()
            iKeyAscii = 0
        Else
            GetDigit(TxtTemp.Text, iKeyAscii, Mode.SignedFloat)
        End If
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' One row per employee, with the amounts already posted under the reference.
    ''' </summary>
    Private Sub FillGrid()
        TxtTemp.Visible = False
        Grid.Clear() : Grid.Cols = 8 : Grid.Rows = 2
        Grid.FormatString = "|<Emp ID  |<Name                         |>G.P.F.       |>Personal A/c |>Income Tax   |>Deduction    |>N.P.S.       "
        Grid.ColWidth(0) = 0
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display posted amounts.", MsgBoxStyle.Information) : Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Emp_ID,Emp_Name From PS_Employee Order By Emp_ID", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        Dim i As Integer = 1
        While Dr.Read
            Grid.TextMatrix(i, 1) = Dr.GetInt64(0)
            Grid.TextMatrix(i, 2) = Trim(Dr.GetString(1))
            If Trim(cmbReferenceID.Text) <> "" Then
                Grid.TextMatrix(i, 3) = PostedAmount("PS_GPFPostedAmount", Dr.GetInt64(0))
                Grid.TextMatrix(i, 4) = PostedAmount("PS_CashPostedAmount", Dr.GetInt64(0))
                Grid.TextMatrix(i, 5) = PostedAmount("PS_IncomeTaxPostedAmt", Dr.GetInt64(0))
                Grid.TextMatrix(i, 6) = PostedAmount("PS_DeductionPostedAmount", Dr.GetInt64(0))
                Grid.TextMatrix(i, 7) = PostedAmount("PS_NPSPostedAmount", Dr.GetInt64(0))
            End If
            Grid.Rows = Grid.Rows + 1 : i = i + 1
        End While
        If Grid.Rows > 2 Then Grid.Rows = Grid.Rows - 1
        ' A saved reference shows the month its postings are under, so saving it again keeps that month.
        Cmd = New OleDbCommand("Select P_Year,P_Mon From PS_GPFPostedAmount Where ReferenceID=? Union Select P_Year,P_Mon From PS_CashPostedAmount Where ReferenceID=? Union Select P_Year,P_Mon From PS_IncomeTaxPostedAmt Where ReferenceID=? Union Select P_Year,P_Mon From PS_DeductionPostedAmount Where ReferenceID=? Union Select P_Year,P_Mon From PS_NPSPostedAmount Where ReferenceID=?", Cn)
        For i = 1 To 5 : Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text)) : Next
        Dr = Cmd.ExecuteReader
        If Dr.Read Then dtPostOn.Value = New Date(Dr.GetInt16(0), Dr.GetInt16(1), 1)
        Cn.Close()
    End Sub

    ''' <summary>
    ''' The employee's amount under the reference in one posting table, blank when none.
    ''' </summary>
    Private Function PostedAmount(ByVal strTable As String, ByVal lngEmpID As Long) As String
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Sum(Amount) From " & strTable & " Where ReferenceID=? And EmpID=?" & IIf(strTable = "PS_DeductionPostedAmount", " And HeadDesc=?", ""), Cn)
        Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text))
        Cmd.Parameters.AddWithValue("?", lngEmpID)
        If strTable = "PS_DeductionPostedAmount" Then Cmd.Parameters.AddWithValue("?", Trim(txtHeadDesc.Text))
        Dim objAmt As Object = Cmd.ExecuteScalar()
        Cn.Close()
        ' Sum over no rows is NULL.
        If IsDBNull(objAmt) Or objAmt Is Nothing Then Return ""
        Return FormatNum(CDbl(objAmt), 2)
    End Function

    Private Sub SaveData()
        If Perm.AddNew <> "Y" Then MsgBox("You are not authorised to post amount.", MsgBoxStyle.Information) : Exit Sub
        If Trim(cmbReferenceID.Text) = "" Then MsgBox("Reference ID Should Not be Blank.", MsgBoxStyle.Critical) : cmbReferenceID.Focus() : Exit Sub
        Dim i As Integer
        ' A deduction amount needs the head it is posted under.
        If Trim(txtHeadDesc.Text) = "" Then
            For i = 1 To Grid.Rows - 1
                If MSNum(Grid.TextMatrix(i, 6)) <> 0 Then MsgBox("Deduction Head Should Not be Blank.", MsgBoxStyle.Critical) : txtHeadDesc.Focus() : Exit Sub
            Next
        End If
        ShowQuit(1)
        If MYQUIT = 1 Then
            Dim Cn As Object = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Dim Cmd As OleDbCommand
            Dim strTables() As String = {"", "", "", "PS_GPFPostedAmount", "PS_CashPostedAmount", "PS_IncomeTaxPostedAmt", "PS_DeductionPostedAmount", "PS_NPSPostedAmount"}
            Dim j As Integer
            Try
                For j = 3 To 7
                    If j = 6 Then
                        Cmd = New OleDbCommand("Delete From PS_DeductionPostedAmount Where ReferenceID=? And HeadDesc=?", Cn)
                        Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text))
                        Cmd.Parameters.AddWithValue("?", Trim(txtHeadDesc.Text))
                    Else
                        Cmd = New OleDbCommand("Delete From " & strTables(j) & " Where ReferenceID=?", Cn)
                        Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text))
                    End If
                    Cmd.Transaction = tr : Cmd.ExecuteNonQuery()
                    For i = 1 To Grid.Rows - 1
                        ' Zero amounts are not posted.
                        If Trim(Grid.TextMatrix(i, 1)) <> "" And MSNum(Grid.TextMatrix(i, j)) <> 0 Then
                            If j = 6 Then
                                Cmd = New OleDbCommand("Insert Into PS_DeductionPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments,HeadDesc) Values(?,?,?,?,?,?,?)", Cn)
                            Else
                                Cmd = New OleDbCommand("Insert Into " & strTables(j) & " (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", Cn)
                            End If
                            Cmd.Parameters.AddWithValue("?", Trim(cmbReferenceID.Text))
                            Cmd.Parameters.AddWithValue("?", Val(Grid.TextMatrix(i, 1)))
                            Cmd.Parameters.AddWithValue("?", dtPostOn.Value.Year)
                            Cmd.Parameters.AddWithValue("?", dtPostOn.Value.Month)
                            Cmd.Parameters.AddWithValue("?", MSNum(Grid.TextMatrix(i, j)))
                            Cmd.Parameters.AddWithValue("?", Trim(txtComments.Text))
                            If j = 6 Then Cmd.Parameters.AddWithValue("?", Trim(txtHeadDesc.Text))
                            Cmd.Transaction = tr : Cmd.ExecuteNonQuery()
                        End If
                    Next
                Next
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            If Not cmbReferenceID.Items.Contains(Trim(cmbReferenceID.Text)) Then cmbReferenceID.Items.Add(Trim(cmbReferenceID.Text))
            FillGrid()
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
