Imports System.Data.OleDb
''' <summary>
''' Month Wise Pay (Summary): for each month of a period, from the saved pay bills, the number of
''' employees paid, the gross pay (income heads), the deductions and the net amount (each bill's
''' net amount head), with the period's total.
''' </summary>
Public Class frmPayBillMonthWiseReport
    Private Perm As New PermissionOnCCC(1030)
    Private prnObj As New CommonLibrary.PrintReport
    ''' <summary>
    ''' The grid row PD_PrintPage prints next; it carries the place from one page to the next.
    ''' </summary>
    Private iRR As Integer
    Private Const strPrintSetupSource As String = "Pay Bill Month Wise Report"

    Private Sub frmPayBillMonthWiseReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ' The period defaults to the session up to the month before G__CUR_DATE.
        dtBillFrom.Value = New Date(GetCurrentSessionFrom(), G__STARTMONTHOFYEAR, 1)
        dtBillTo.Value = G__CUR_DATE.AddMonths(-1)
        SetGrid()
    End Sub

    Private Sub frmPayBillMonthWiseReport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub SetGrid()
        Grid.Clear() : Grid.Cols = 6 : Grid.Rows = 2
        Grid.FormatString = "|<Month           |>Employees  |>Gross Pay       |>Deductions      |>Net Amount      "
        Grid.ColWidth(0) = 0
    End Sub

    ''' <summary>
    ''' One row per month from the From month to the To month, then the TOTAL row.
    ''' </summary>
    Private Sub FillGrid()
        Dim dtMonth As Date = New Date(dtBillFrom.Value.Year, dtBillFrom.Value.Month, 1)
        Dim dtLast As Date = New Date(dtBillTo.Value.Year, dtBillTo.Value.Month, 1)
        Dim dblTot(5) As Double
        Dim iCC As Integer
        Dim Cn As Object = New OleDbConnection
        Dim Cmd As OleDbCommand
        Cn.ConnectionString = ConString : Cn.Open()
        SetGrid()
        Grid.Rows = 1
        Do While dtMonth <= dtLast
            Grid.Rows = Grid.Rows + 1
            Grid.TextMatrix(Grid.Rows - 1, 1) = GetMonthName(dtMonth.Month) & " " & dtMonth.Year
            Cmd = New OleDbCommand("Select Count(*) From PS_PayBillEmpDetails Where P_Year=? And P_Mon=?", Cn)
            Cmd.Parameters.AddWithValue("?", dtMonth.Year)
            Cmd.Parameters.AddWithValue("?", dtMonth.Month)
            Grid.TextMatrix(Grid.Rows - 1, 2) = Cmd.ExecuteScalar()
            Grid.TextMatrix(Grid.Rows - 1, 3) = MonthTotal(Cn, dtMonth, "And A.PayHead=B.PayHeadID And B.PHHeadType='NI_'", "PS_PayBillHeadDetails")
            Grid.TextMatrix(Grid.Rows - 1, 4) = MonthTotal(Cn, dtMonth, "And A.PayHead=B.PayHeadID And B.PHHeadType='ND_'", "PS_PayBillHeadDetails")
            Grid.TextMatrix(Grid.Rows - 1, 5) = MonthTotal(Cn, dtMonth, "And A.PayHead=B.NetAmountHead", "PS_PayBill")
            For iCC = 2 To 5
                dblTot(iCC) = dblTot(iCC) + Val(Grid.TextMatrix(Grid.Rows - 1, iCC))
                If iCC > 2 Then Grid.TextMatrix(Grid.Rows - 1, iCC) = FormatNum(Val(Grid.TextMatrix(Grid.Rows - 1, iCC)), 2)
            Next
            dtMonth = dtMonth.AddMonths(1)
        Loop
        Cn.Close()
        Grid.Rows = Grid.Rows + 1
        Grid.TextMatrix(Grid.Rows - 1, 1) = "TOTAL :->"
        For iCC = 3 To 5
            Grid.TextMatrix(Grid.Rows - 1, iCC) = FormatNum(dblTot(iCC), 2)
        Next
    End Sub

    ''' <summary>
    ''' Sum of the month's pay bill amounts joined to strTable (B) by the bill and strJoin.
    ''' </summary>
    Private Function MonthTotal(ByVal Cn As Object, ByVal dtMonth As Date, ByVal strJoin As String, ByVal strTable As String) As Double
        Dim Cmd As New OleDbCommand("Select Sum(A.PayAmt) From PS_PayBillDetails A," & strTable & " B Where A.PayBillID=B.PayBillID " & strJoin & " And A.P_Year=? And A.P_Mon=?", Cn)
        Cmd.Parameters.AddWithValue("?", dtMonth.Year)
        Cmd.Parameters.AddWithValue("?", dtMonth.Month)
        Dim objSum As Object = Cmd.ExecuteScalar()
        ' Sum over no rows is NULL.
        If IsDBNull(objSum) Or objSum Is Nothing Then Return 0
        Return CDbl(objSum)
    End Function

    ''' <summary>
    ''' Checks the period and fills the grid; False when there is nothing to show.
    ''' </summary>
    Private Function ShowReport() As Boolean
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to show Month Wise Pay Report.", MsgBoxStyle.Information) : Return False
        If New Date(dtBillFrom.Value.Year, dtBillFrom.Value.Month, 1) > dtBillTo.Value Then MsgBox("From Month Should Not Be After To Month.", MsgBoxStyle.Critical) : dtBillFrom.Focus() : Return False
        FillGrid()
        Return True
    End Function

    Private Sub PD_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PD.BeginPrint
        iRR = 1
    End Sub

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        Dim MyFont As New Font("Verdana", 9) : Dim MyBoldFont As New Font("Verdana", 10, FontStyle.Bold)
        Dim iCC As Integer
        prnObj.StartPrintFrom(e.MarginBounds.Left, e.MarginBounds.Top)
        If iRR = 1 Then
            prnObj.PrintField(e, Trim(G__COMPANYNAME), e.MarginBounds.Width, 5, 2, MyBoldFont, Brushes.Black) : prnObj.NewLine(5)
            prnObj.PrintField(e, "Month Wise Pay From " & Format(dtBillFrom.Value, "MMMM yyyy") & " To " & Format(dtBillTo.Value, "MMMM yyyy"), e.MarginBounds.Width, 5, 2, MyBoldFont, Brushes.Black) : prnObj.NewLine(10)
        End If
        For iCC = 1 To Grid.Cols - 1
            prnObj.PrintField(e, Trim(Grid.TextMatrix(0, iCC)), Grid.ColWidth(iCC) / 15, 5, IIf(iCC = 1, 1, 3), MyBoldFont, Brushes.Black)
        Next
        prnObj.NewLine(5)
        ' One grid row per line; a full page hands the rest to the next page.
        Do While iRR < Grid.Rows
            For iCC = 1 To Grid.Cols - 1
                prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Grid.ColWidth(iCC) / 15, 5, IIf(iCC = 1, 1, 3), IIf(iRR = Grid.Rows - 1, MyBoldFont, MyFont), Brushes.Black)
            Next
            prnObj.NewLine(5) : iRR = iRR + 1
            If prnObj.CurLine > e.MarginBounds.Bottom - 20 And iRR < Grid.Rows Then e.HasMorePages = True : Exit Sub
        Loop
        e.HasMorePages = False
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ShowReport()
    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrintSetup.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        If Not ShowReport() Then Exit Sub
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrintSetup.ShowPrintPreviewDialog()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If Perm.Print <> "Y" Then MsgBox("You are not authorised to print Month Wise Pay Report.", MsgBoxStyle.Information) : Exit Sub
        If Not ShowReport() Then Exit Sub
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrintSetup.ShowPrintDialog()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
