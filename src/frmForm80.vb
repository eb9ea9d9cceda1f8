Imports System.Data.OleDb
''' <summary>
''' Form-80: an employee's pay for each month of a session from the saved pay bills, gross pay
''' (income heads), G.P.F., income tax, total deductions and net pay, with the session's total.
''' </summary>
Public Class frmForm80
    Private Perm As New PermissionOnCCC(1070)
    Private prnObj As New CommonLibrary.PrintReport
    ''' <summary>
    ''' The grid row PD_PrintPage prints next; it carries the place from one page to the next.
    ''' </summary>
    Private iRR As Integer
    Private Const strPrintSetupSource As String = "Form_80"

    Private Sub frmForm80_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        txtYear.Text = GetCurrentSessionFrom() : txtYearTo.Text = GetCurrentSessionTo()
        SetGrid()
    End Sub

    Private Sub frmForm80_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmForm80_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode : Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = Keys.F And Shift = 2 Then ShowFindAndSetEmpID(txtEmpID)
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtYear.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then
            txtEmpName.Text = GetEmpNameToEmpID(Val(txtEmpID.Text))
            If Trim(txtEmpName.Text) = "" Then MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical) : SetGrid()
        End If
    End Sub

    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        ' The session runs over two years, so 2015 shows as 2015-2016.
        If Trim(txtYear.Text) <> "" Then txtYearTo.Text = Val(txtYear.Text) + 1
    End Sub

    Private Sub ExitPoint()
        txtEmpID.Text = ""
        Me.Close()
    End Sub

    Private Sub SetGrid()
        Grid.Clear() : Grid.Cols = 8 : Grid.Rows = 2
        Grid.FormatString = "|<Month        |<Pay Bill ID          |>Gross Pay     |>G.P.F.        |>Income Tax    |>Tot. Deduction|>Net Pay       "
        Grid.ColWidth(0) = 0
    End Sub

    ''' <summary>
    ''' Twelve months from the session's first month, then the TOTAL row. A month without a pay
    ''' bill for the employee stays at zero.
    ''' </summary>
    Private Sub FillGrid()
        Dim lngEmpID As Long = Val(txtEmpID.Text)
        Dim AMonth As Integer = G__STARTMONTHOFYEAR, AYear As Integer = Val(txtYear.Text)
        Dim strBillID As String, strHead As String
        Dim iCC As Integer, MonthNo As Integer
        Dim dblTot(7) As Double
        SetGrid()
        Grid.Rows = 14
        For MonthNo = 1 To 12
            Grid.TextMatrix(MonthNo, 1) = GetMonthName(AMonth) & " " & AYear
            strBillID = Trim(GetPayBillIdOfEmp(lngEmpID, AYear, AMonth) & "")
            Grid.TextMatrix(MonthNo, 2) = strBillID
            If strBillID <> "" Then
                Grid.TextMatrix(MonthNo, 3) = HeadTypeTotal(strBillID, lngEmpID, "NI_")
                strHead = GetGPFHeadofPayBill(strBillID)
                If Trim(strHead) <> "" Then Grid.TextMatrix(MonthNo, 4) = GetPayHeadOldValue(strHead, lngEmpID, strBillID)
                strHead = GetTaxDeductionHeadofPayment(lngEmpID, AMonth, AYear)
                If Trim(strHead) <> "" Then Grid.TextMatrix(MonthNo, 5) = GetPayHeadOldValue(strHead, lngEmpID, strBillID)
                Grid.TextMatrix(MonthNo, 6) = HeadTypeTotal(strBillID, lngEmpID, "ND_")
                Grid.TextMatrix(MonthNo, 7) = GetNetPayedAmount(lngEmpID, AMonth, AYear)
            End If
            For iCC = 3 To 7
                dblTot(iCC) = dblTot(iCC) + Val(Grid.TextMatrix(MonthNo, iCC))
                Grid.TextMatrix(MonthNo, iCC) = FormatNum(Val(Grid.TextMatrix(MonthNo, iCC)), 2)
            Next
            If AMonth = 12 Then
                AMonth = 1 : AYear = AYear + 1
            Else
                AMonth = AMonth + 1
            End If
        Next
        Grid.TextMatrix(13, 1) = "TOTAL :->"
        For iCC = 3 To 7
            Grid.TextMatrix(13, iCC) = FormatNum(dblTot(iCC), 2)
        Next
    End Sub

    ''' <summary>
    ''' Sum of the employee's amounts in a bill over the heads of one type (NI_ income, ND_
    ''' deduction).
    ''' </summary>
    Private Function HeadTypeTotal(ByVal strBillID As String, ByVal lngEmpID As Long, ByVal strType As String) As Double
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Sum(A.PayAmt) From PS_PayBillDetails A,PS_PayBillHeadDetails B Where A.PayBillID=B.PayBillID And A.PayHead=B.PayHeadID And A.PayBillID=? And A.Emp_ID=? And B.PHHeadType=?", Cn)
        Cmd.Parameters.AddWithValue("?", strBillID)
        Cmd.Parameters.AddWithValue("?", lngEmpID)
        Cmd.Parameters.AddWithValue("?", strType)
        Dim objSum As Object = Cmd.ExecuteScalar()
        Cn.Close()
        ' Sum over no rows is NULL.
        If IsDBNull(objSum) Or objSum Is Nothing Then Return 0
        Return CDbl(objSum)
    End Function

    ''' <summary>
    ''' Checks the employee and session and fills the grid; False when there is nothing to show.
    ''' </summary>
    Private Function ShowReport() As Boolean
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to show Form-80.", MsgBoxStyle.Information) : Return False
        If Trim(txtEmpName.Text) = "" Then MsgBox("Wrong Employee ID.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Return False
        If Val(txtYear.Text) < 1900 Then MsgBox("Wrong Session Year.", MsgBoxStyle.Critical) : txtYear.Focus() : Return False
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
            prnObj.PrintField(e, "FORM - 80 For The Session " & Trim(txtYear.Text) & "-" & Trim(txtYearTo.Text), e.MarginBounds.Width, 5, 2, MyBoldFont, Brushes.Black) : prnObj.NewLine(5)
            prnObj.PrintField(e, "Employee : " & Trim(txtEmpID.Text) & "  " & Trim(txtEmpName.Text), e.MarginBounds.Width, 5, 1, MyFont, Brushes.Black) : prnObj.NewLine(10)
        End If
        For iCC = 1 To Grid.Cols - 1
            prnObj.PrintField(e, Trim(Grid.TextMatrix(0, iCC)), Grid.ColWidth(iCC) / 15, 5, IIf(iCC < 3, 1, 3), MyBoldFont, Brushes.Black)
        Next
        prnObj.NewLine(5)
        ' One grid row per line; a full page hands the rest to the next page.
        Do While iRR < Grid.Rows
            For iCC = 1 To Grid.Cols - 1
                prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Grid.ColWidth(iCC) / 15, 5, IIf(iCC < 3, 1, 3), IIf(iRR = Grid.Rows - 1, MyBoldFont, MyFont), Brushes.Black)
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
        If Perm.Print <> "Y" Then MsgBox("You are not authorised to print Form-80.", MsgBoxStyle.Information) : Exit Sub
        If Not ShowReport() Then Exit Sub
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrintSetup.ShowPrintDialog()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
