Imports System.Data.OleDb
''' <summary>
''' One employee's N.P.S. balance: the months of NPS_PreDetails with 10% of basic pay plus D.A.
''' and the pay bill that deducted each, then the owed, deducted and balance totals as
''' frmNPSBallenceReportAll computes them for all employees.
''' </summary>
Public Class frmNPSBallanceReport
    Private Perm As New PermissionOnCCC(1100)
    Private prnObj As New CommonLibrary.PrintReport
    ''' <summary>
    ''' The grid row PD_PrintPage prints next; it carries the place from one page to the next.
    ''' </summary>
    Private iRR As Integer
    Private Const strPrintSetupSource As String = "NPS Ballance Report"

    Private Sub frmNPSBallanceReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        SetGrid()
    End Sub

    Private Sub frmNPSBallanceReport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmNPSBallanceReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode : Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = Keys.F And Shift = 2 Then ShowFindAndSetEmpID(txtEmpID)
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then PrintDetails()
    End Sub

    Private Sub ExitPoint()
        txtEmpID.Text = ""
        Me.Close()
    End Sub

    Private Sub PrintDetails()
        txtEmpName.Text = GetEmpNameToEmpID(Val(txtEmpID.Text))
        txtDesignation.Text = GetEmpDesignationToEmpID(Val(txtEmpID.Text))
        If Trim(txtEmpName.Text) = "" Then MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical) : SetGrid()
    End Sub

    Private Sub SetGrid()
        Grid.Clear() : Grid.Cols = 6 : Grid.Rows = 2
        Grid.FormatString = "|<Month                   |>Basic Pay     |>D.A.          |>N.P.S. (10%)  |<Paid With Bill      "
        Grid.ColWidth(0) = 0
    End Sub

    ''' <summary>
    ''' Month rows, then the three totals with their month counts in the last column.
    ''' </summary>
    Private Sub FillGrid()
        SetGrid()
        Dim lngEmpID As Long = Val(txtEmpID.Text)
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select BalYear,BalMon,BasicPay,DA,PaidWithBillId From NPS_PreDetails Where EmpId=? Order By BalYear,BalMon", Cn)
        Cmd.Parameters.AddWithValue("?", lngEmpID)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        While Dr.Read
            Grid.TextMatrix(Grid.Rows - 1, 1) = GetShortMonthName(Dr.GetInt16(1)) & "-" & Dr.GetInt16(0)
            Grid.TextMatrix(Grid.Rows - 1, 2) = FormatNum(Dr.GetDouble(2), 2)
            Grid.TextMatrix(Grid.Rows - 1, 3) = FormatNum(Dr.GetDouble(3), 2)
            Grid.TextMatrix(Grid.Rows - 1, 4) = FormatNum(Math.Round((Dr.GetDouble(2) + Dr.GetDouble(3)) / 10, 0), 2)
            Grid.TextMatrix(Grid.Rows - 1, 5) = Trim(Dr.GetString(4))
            Grid.Rows = Grid.Rows + 1
        End While
        Cn.Close()

        ' The totals come from the all-employee report's own functions.
        Dim objAll As New frmNPSBallenceReportAll
        Dim dblTot As Double = objAll.getANPTot(lngEmpID)
        Dim intTotMonths As Integer = objAll.getANPTotMonths(lngEmpID)
        Dim dblDed As Double = objAll.getANPDeducted(lngEmpID)
        Dim intDedMonths As Integer = objAll.getANPDeductedMonths(lngEmpID)
        objAll.Dispose()
        Grid.TextMatrix(Grid.Rows - 1, 1) = "Tot.Pre.NPS(10%)"
        Grid.TextMatrix(Grid.Rows - 1, 4) = FormatNum(dblTot, 2)
        Grid.TextMatrix(Grid.Rows - 1, 5) = intTotMonths & " Months"
        Grid.Rows = Grid.Rows + 1
        Grid.TextMatrix(Grid.Rows - 1, 1) = "Tot.Deducted Pre.NPS"
        Grid.TextMatrix(Grid.Rows - 1, 4) = FormatNum(dblDed, 2)
        Grid.TextMatrix(Grid.Rows - 1, 5) = intDedMonths & " Months"
        Grid.Rows = Grid.Rows + 1
        Grid.TextMatrix(Grid.Rows - 1, 1) = "Balance NPS"
        Grid.TextMatrix(Grid.Rows - 1, 4) = FormatNum(dblTot - dblDed, 2)
        Grid.TextMatrix(Grid.Rows - 1, 5) = intTotMonths - intDedMonths & " Months"
    End Sub

    ''' <summary>
    ''' Checks the employee and fills the grid; False when there is nothing to show.
    ''' </summary>
    Private Function ShowReport() As Boolean
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to show N.P.S. Balance Report.", MsgBoxStyle.Information) : Return False
        If Trim(txtEmpName.Text) = "" Then MsgBox("Wrong Employee ID.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Return False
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
            prnObj.PrintField(e, "N.P.S. Balance Report", e.MarginBounds.Width, 5, 2, MyBoldFont, Brushes.Black) : prnObj.NewLine(5)
            prnObj.PrintField(e, "Employee : " & Trim(txtEmpID.Text) & "  " & Trim(txtEmpName.Text) & ", " & Trim(txtDesignation.Text), e.MarginBounds.Width, 5, 1, MyFont, Brushes.Black) : prnObj.NewLine(10)
        End If
        For iCC = 1 To Grid.Cols - 1
            prnObj.PrintField(e, Trim(Grid.TextMatrix(0, iCC)), Grid.ColWidth(iCC) / 15, 5, IIf(iCC = 1 Or iCC = 5, 1, 3), MyBoldFont, Brushes.Black)
        Next
        prnObj.NewLine(5)
        ' One grid row per line; a full page hands the rest to the next page.
        Do While iRR < Grid.Rows
            For iCC = 1 To Grid.Cols - 1
                prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Grid.ColWidth(iCC) / 15, 5, IIf(iCC = 1 Or iCC = 5, 1, 3), MyFont, Brushes.Black)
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
        If Perm.Print <> "Y" Then MsgBox("You are not authorised to print N.P.S. Balance Report.", MsgBoxStyle.Information) : Exit Sub
        If Not ShowReport() Then Exit Sub
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrintSetup.ShowPrintDialog()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
