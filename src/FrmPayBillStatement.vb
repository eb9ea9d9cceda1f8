' Builds a month-over-month salary comparison and opens it as a new Excel workbook. Clicking Show
' works out the chosen month and the month before it, gathers each month's pay bill ids into
' quoted IN-lists, and fills three hidden grids: deduction heads, pay heads, and an
' employee-by-pay-head table. fillPaidData looks up both months' amounts for every table row and
' appends a totals row, which SendInMSExcel reads from the last grid row when it writes the
' summary, the per-employee differences and the transfer-list totals. The month fields, bill-id
' lists and net-amount head are form state shared by these steps, so they must run in the order
' cmdShow_Click calls them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmPayBillStatement
    Inherits System.Windows.Forms.Form
    Dim Perm As New DatabaseLibrary.PermissionOnCCC(930)
    Private isChange As Boolean
    ''' <summary>
    ''' Filled by cmdShow_Click before any query runs; PreMon/PreYear always name the calendar month
    ''' just before CurMon/CurYear.
    ''' </summary>
    Private CurYear, CurMon, PreYear, PreMon As Integer
    Private strCurMon, strPreMon As String
    ''' <summary>
    ''' Comma-separated, single-quoted pay bill ids that are pasted straight into SQL IN (...)
    ''' clauses; each list starts with an empty-string literal so the clause stays valid when a
    ''' month has no bills.
    ''' </summary>
    Private BillIdsOfCurMonth, BillIdsOfPreMonth As String
    ''' <summary>
    ''' Pay head that setBillIdsOfCurMonth read from the NetAmountHead column; SendInMSExcel totals
    ''' it as the "Net Payable Amt" row.
    ''' </summary>
    Private PHCurNetAmt As String

    Private Sub frmPayBillSummary_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Me.MdiParent = MDIParent1
        isChange = False

        ' Defaults the picker to the month before G__CUR_DATE. The grids stay hidden because they
        ' only hold working data for the Excel output.
        dtMonYear.Value = G__CUR_DATE.AddMonths(-1)
        Grid.Visible = False
        grdPayHeads.Visible = False
        grdPHDuctions.Visible = False
    End Sub

    Private Sub frmPayBillSummary_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Esc closes the form; Enter is turned into a Tab so focus moves to the next control.
        If KeyAscii = 27 Then 'Esc
            ExitPoint()
        ElseIf KeyAscii = 13 Then 'Enter Key
            SendKeys.Send("{TAB}")
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Needs both bill-id lists already set. Fills grdPHDuctions and grdPayHeads with pay head ids
    ''' (header at row 0, ids in column 1), then fills Grid with one row for every pairing of
    ''' employee and pay head.
    ''' </summary>
    Private Sub SetGrid()
        Dim oleCmd As OleDb.OleDbCommand
        Dim oleRdr As OleDb.OleDbDataReader
        Dim OleConn As Object = New OleDb.OleDbConnection
        Dim j As Integer

        OleConn.ConnectionString = ConString
        OleConn.Open()
        grdPHDuctions.Clear()
        grdPHDuctions.Cols = 10
        grdPHDuctions.Rows = 1
        grdPHDuctions.TextMatrix(0, 0) = ""
        grdPHDuctions.TextMatrix(0, 1) = "PHID"
        ''----For PayHead Ductions 
        oleCmd = New OleDb.OleDbCommand("Select Distinct PayHeadID From PS_PayBillHeadDetails Where " & _
            "PHHeadType='ND_' And ColumnWidth>0 And PayBillID IN (" & BillIdsOfCurMonth & ")", OleConn)
        oleRdr = oleCmd.ExecuteReader
        Do While oleRdr.Read
            grdPHDuctions.Rows = grdPHDuctions.Rows + 1
            grdPHDuctions.TextMatrix(grdPHDuctions.Rows - 1, 1) = oleRdr.GetString(0)
        Loop
        oleCmd = Nothing
        oleRdr = Nothing
        ''----For NI PayHead 
        grdPayHeads.Clear()
        grdPayHeads.Cols = 10
        grdPayHeads.Rows = 1
        grdPayHeads.TextMatrix(0, 0) = ""
        grdPayHeads.TextMatrix(0, 1) = "PHID"
        ' Pay heads are taken from both months' bills, so a head paid in only one of the two
        ' months still shows up as a difference.
        oleCmd = New OleDb.OleDbCommand("Select Distinct PayHeadID From PS_PayBillHeadDetails Where " & _
            "PHHeadType='NI_' And ColumnWidth>0 And PayBillID IN (" & BillIdsOfCurMonth & "," & BillIdsOfPreMonth & ")", OleConn)
        oleRdr = oleCmd.ExecuteReader
        Do While oleRdr.Read
            grdPayHeads.Rows = grdPayHeads.Rows + 1
            grdPayHeads.TextMatrix(grdPayHeads.Rows - 1, 1) = oleRdr.GetString(0)
        Loop
        oleCmd = Nothing
        oleRdr = Nothing

        Grid.Clear()
        Grid.Cols = 10
        Grid.Rows = 1
        Grid.TextMatrix(0, 0) = "Sr. No."
        Grid.TextMatrix(0, 1) = "EmpId"
        Grid.TextMatrix(0, 2) = "PHID" 
        Grid.TextMatrix(0, 3) = "CurAmt"
        Grid.TextMatrix(0, 4) = "PreAmt"
        Grid.TextMatrix(0, 5) = "Diff"
        Grid.TextMatrix(0, 6) = "EmpName"

        ' Employees paid in either month are listed, so someone who joined or left between the
        ' months gets rows too. The parameters are positional and must be added in the order of
        ' the ? marks.
        oleCmd = New OleDb.OleDbCommand("Select distinct EmpID From PS_PayBillEmpDetails Where (P_Mon=? And P_Year=?) Or (P_Mon=? And P_Year=?) Order By EmpID", OleConn)
        oleCmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CurMon))
        oleCmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CurYear))
        oleCmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon1", PreMon))
        oleCmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year1", PreYear))

        oleRdr = oleCmd.ExecuteReader
        Do While oleRdr.Read
            ' Cross product: with 3 employees and 4 pay heads this adds 12 rows below the header.
            ' Amounts are filled in later by fillPaidData.
            For j = 1 To grdPayHeads.Rows - 1
                Grid.Rows = Grid.Rows + 1
                Grid.TextMatrix(Grid.Rows - 1, 1) = oleRdr.GetInt64(0)
                Grid.TextMatrix(Grid.Rows - 1, 2) = grdPayHeads.TextMatrix(j, 1) 
            Next
        Loop
        oleCmd = Nothing
        oleRdr = Nothing
        OleConn.Close()
    End Sub

    ''' <summary>
    ''' Depends on SetGrid's layout. For each row it fetches the current and previous amount, stores
    ''' their difference and the employee name, and keeps running totals for the three amount
    ''' columns.
    ''' </summary>
    Private Sub fillPaidData()
        Dim curAmt, preAmt, diffAmt As Double
        Dim j As Integer
        Dim totPayedAmt, totCurAmt, totPreAmt As Double
        totPayedAmt = 0
        totCurAmt = 0
        totPreAmt = 0
        j = 1
        Do While j < Grid.Rows
            ' Every row makes two database round trips here, plus one for the name, each on a
            ' fresh connection, so a large employee-by-head grid multiplies the query count.
            curAmt = getPayedValue(CLng(Grid.TextMatrix(j, 1)), Grid.TextMatrix(j, 2), CurMon, CurYear)
            preAmt = getPayedValue(CLng(Grid.TextMatrix(j, 1)), Grid.TextMatrix(j, 2), PreMon, PreYear)
            diffAmt = curAmt - preAmt
            Grid.TextMatrix(j, 3) = curAmt
            Grid.TextMatrix(j, 4) = preAmt
            Grid.TextMatrix(j, 5) = diffAmt
            Grid.TextMatrix(j, 6) = GetEmpNameToEmpID(CLng(Grid.TextMatrix(j, 1)))
            totPayedAmt = totPayedAmt + diffAmt
            totCurAmt = totCurAmt + curAmt
            totPreAmt = totPreAmt + preAmt

            j = j + 1
        Loop
        ' When the loop ends, j equals the old row count, so the new last row takes the totals.
        ' SendInMSExcel reads them from Grid.Rows - 1.
        Grid.Rows = Grid.Rows + 1
        Grid.TextMatrix(j, 2) = "TotAmt"
        Grid.TextMatrix(j, 3) = totCurAmt
        Grid.TextMatrix(j, 4) = totPreAmt
        Grid.TextMatrix(j, 5) = totPayedAmt
    End Sub

    Private Sub cmdShow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShow.Click

        CurMon = dtMonYear.Value.Month
        CurYear = dtMonYear.Value.Year
        ' January rolls back to December of the year before: month 1 of year Y gives month 12 of
        ' year Y-1; any other month only subtracts one.
        If CurMon = 1 Then
            PreMon = 12
            PreYear = CurYear - 1
        Else
            PreMon = CurMon - 1
            PreYear = CurYear
        End If

        strCurMon = GetShortMonthName(CurMon)
        strPreMon = GetShortMonthName(PreMon)

        ' The order matters: SetGrid builds its SQL from the bill-id lists, fillPaidData needs the
        ' grid rows, and SendInMSExcel reads the totals row fillPaidData appends.
        setBillIdsOfCurMonth()
        setBillIdsOfPreMonth()
        SetGrid()
        fillPaidData()
        SendInMSExcel()

    End Sub

    Private Sub SendInMSExcel()

        Dim oXL As Excel.Application
        Dim irow, irowTemp As Long
        Dim i As Integer
        Dim TotDiffAmt, phTotAmt As Double

        ' The permission check runs only here, after all the grid queries are done, so an
        ' unauthorised user still triggers those queries before getting the message.
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to show Pay Bill Summary.", MsgBoxStyle.Information)
            Exit Sub
        End If
        oXL = New Excel.Application

        oXL.Caption = "Pay Bill Statement"

        oXL.Workbooks.Add()

        oXL.Cells.Range("A1:H1").Merge()
        oXL.Cells.Range("A1").Value = "Salary Statement"
        oXL.Cells.Range("A1:H1").Font.Size = 16
        oXL.Cells.Range("A1:H1").Font.Bold = True
        oXL.Cells.Range("A1:H1").HorizontalAlignment = 3

        oXL.Cells.Range("A2:H2").Merge()
        oXL.Cells.Range("A2").Value = Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2)
        oXL.Cells.Range("A2:H2").Font.Size = 12
        oXL.Cells.Range("A2:H2").Font.Bold = True
        oXL.Cells.Range("A2:H2").HorizontalAlignment = 3

        oXL.Cells.Range("A3:H3").Merge()
        ' The leading apostrophe makes Excel keep the cell as text instead of converting it to a
        ' date or number. The other cells prefixed with "'" rely on the same behaviour.
        oXL.Cells.Range("A3").Value = "'" & Trim(strCurMon) & " " & CurYear
        oXL.Cells.Range("A3:H3").Font.Size = 12
        oXL.Cells.Range("A3:H3").Font.Bold = True
        oXL.Cells.Range("A3:H3").HorizontalAlignment = 3

        oXL.Cells.Range("A4").ColumnWidth = 25
        oXL.Cells.Range("B4").ColumnWidth = 20
        oXL.Cells.Range("C4").ColumnWidth = 11
        oXL.Cells.Range("D4").ColumnWidth = 11
        oXL.Cells.Range("E4").ColumnWidth = 11
        oXL.Cells.Range("F4").ColumnWidth = 5
        oXL.Cells.Range("G4").ColumnWidth = 25
        oXL.Cells.Range("H4").ColumnWidth = 15

        ' Left-hand summary at B4:C6 gives current, previous and difference totals, all taken from
        ' the totals row of Grid.
        irow = 4

        oXL.Cells.Range("B" & Trim(irow)).Value = "Pay of Current Month"
        oXL.Cells.Range("C" & Trim(irow)).Value = "'" & MFNum(Grid.TextMatrix(Grid.Rows - 1, 3))
        oXL.Cells.Range("C" & Trim(irow)).HorizontalAlignment = 4

        irow = irow + 1
        oXL.Cells.Range("B" & Trim(irow)).Value = "Pay of Previous Month"
        oXL.Cells.Range("C" & Trim(irow)).Value = "'" & MFNum(Grid.TextMatrix(Grid.Rows - 1, 4))
        oXL.Cells.Range("C" & Trim(irow)).HorizontalAlignment = 4

        irow = irow + 1
        oXL.Cells.Range("B" & Trim(irow)).Value = "Difference"
        oXL.Cells.Range("C" & Trim(irow)).Value = "'" & MFNum(Grid.TextMatrix(Grid.Rows - 1, 5))
        oXL.Cells.Range("C" & Trim(irow)).HorizontalAlignment = 4
        oXL.Cells.Range("C" & Trim(irow)).Font.Bold = True

        irow = irow + 1
        oXL.Cells.Range("B4:C" & Trim(irow - 1)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        oXL.Cells.Range("B4:C" & Trim(irow - 1)).Font.Size = 10

        ' irowTemp marks the top of the details table, one blank row below the summary; irowTemp +
        ' 2 is its first data row, from which column C to E is right-aligned.
        irowTemp = irow + 1

        irow = irow + 1
        oXL.Cells.Range("A" & Trim(irow) & ":E" & Trim(irow)).Merge()
        oXL.Cells.Range("A" & Trim(irow)).Value = "Details of Difference"
        oXL.Cells.Range("A" & Trim(irow) & ":E" & Trim(irow)).HorizontalAlignment = 3
        oXL.Cells.Range("A" & Trim(irow) & ":E" & Trim(irow)).Font.Size = 12
        oXL.Cells.Range("A" & Trim(irow) & ":E" & Trim(irow)).Font.Bold = True
        irow = irow + 1
        oXL.Cells.Range("A" & Trim(irow)).Value = "Name of Employee"
        oXL.Cells.Range("B" & Trim(irow)).Value = "Pay Head"
        oXL.Cells.Range("C" & Trim(irow)).Value = "'" & Trim(strCurMon) & " " & CurYear & " "
        oXL.Cells.Range("D" & Trim(irow)).Value = "'" & Trim(strPreMon) & " " & PreYear & " "
        oXL.Cells.Range("E" & Trim(irow)).Value = "Difference"
        oXL.Cells.Range("A" & Trim(irow) & ":E" & Trim(irow)).Font.Bold = True

        i = 1
        ' Stops before the last grid row so the totals row is not listed, and skips rows whose
        ' difference is zero, leaving only changed employee and head pairs.
        Do While i < Grid.Rows - 1
            If CDbl(Grid.TextMatrix(i, 5)) <> 0 Then

                irow = irow + 1
                oXL.Cells.Range("A" & Trim(irow)).Value = Grid.TextMatrix(i, 6)
                oXL.Cells.Range("B" & Trim(irow)).Value = PGTitleToId(Grid.TextMatrix(i, 2))
                oXL.Cells.Range("C" & Trim(irow)).Value = MFNum(Val(Grid.TextMatrix(i, 3)))
                oXL.Cells.Range("D" & Trim(irow)).Value = MFNum(Val(Grid.TextMatrix(i, 4)))
                oXL.Cells.Range("E" & Trim(irow)).Value = MFNum(Val(Grid.TextMatrix(i, 5)))
            End If
            i = i + 1
        Loop
        irow = irow + 1
        oXL.Cells.Range("D" & Trim(irow)).Value = "Total:"
        oXL.Cells.Range("E" & Trim(irow)).Value = "'" & MFNum(Grid.TextMatrix(Grid.Rows - 1, 5))
        oXL.Cells.Range("C" & Trim(irowTemp + 2) & ":E" & Trim(irow)).HorizontalAlignment = 4
        oXL.Cells.Range("D" & Trim(irow) & ":E" & Trim(irow)).Font.Bold = True

        oXL.Cells.Range("A" & Trim(irowTemp) & ":E" & Trim(irow)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

        ' The transfer-list block sits in columns G:H next to the left-hand tables, starting again
        ' at row 4; irowTemp + 2 is the "Net Payable Amt" row, where right alignment begins.
        irow = 4
        irowTemp = irow

        oXL.Cells.Range("G" & Trim(irow) & ":H" & Trim(irow)).Merge()
        oXL.Cells.Range("G" & Trim(irow)).Value = "Summary of Transfer List"
        oXL.Cells.Range("G" & Trim(irow) & ":H" & Trim(irow)).HorizontalAlignment = 3
        oXL.Cells.Range("G" & Trim(irow) & ":H" & Trim(irow)).Font.Size = 12
        oXL.Cells.Range("G" & Trim(irow) & ":H" & Trim(irow)).Font.Bold = True

        irow = irow + 1

        oXL.Cells.Range("G" & Trim(irow)).Value = "Head"
        oXL.Cells.Range("H" & Trim(irow)).Value = "Total Amount"
        oXL.Cells.Range("G" & Trim(irow) & ":H" & Trim(irow)).Font.Bold = True
        ' Totals are for the whole current month, across all employees, and are not limited to the
        ' bill ids gathered earlier.
        phTotAmt = getTotPayedValue(PHCurNetAmt, CurMon, CurYear)
        TotDiffAmt = phTotAmt

        irow = irow + 1
        oXL.Cells.Range("G" & Trim(irow)).Value = "Net Payable Amt"
        oXL.Cells.Range("H" & Trim(irow)).Value = MFNum(phTotAmt)

        i = 1
        ' Adds one row per deduction head collected in grdPHDuctions; TotDiffAmt ends as net
        ' payable plus all deduction-head totals.
        Do While i < (grdPHDuctions.Rows)
            phTotAmt = getTotPayedValue(grdPHDuctions.TextMatrix(i, 1), CurMon, CurYear)
            TotDiffAmt = TotDiffAmt + phTotAmt
            irow = irow + 1
            oXL.Cells.Range("G" & Trim(irow)).Value = PGTitleToId(grdPHDuctions.TextMatrix(i, 1))
            oXL.Cells.Range("H" & Trim(irow)).Value = MFNum(phTotAmt)
            i = i + 1
        Loop

        irow = irow + 1
        oXL.Cells.Range("G" & Trim(irow)).Value = "Total:"
        oXL.Cells.Range("H" & Trim(irow)).Value = "'" & MFNum(TotDiffAmt)

        oXL.Cells.Range("H" & Trim(irowTemp + 2) & ":H" & Trim(irow)).HorizontalAlignment = 4
        oXL.Cells.Range("G" & Trim(irow) & ":H" & Trim(irow)).Font.Bold = True

        oXL.Cells.Range("G" & Trim(irowTemp) & ":H" & Trim(irow)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

        irow = irow + 1
        ' Writes NumWord's text for the grand total into a G:H block merged over three rows, with
        ' wrapping turned on so it fits.
        oXL.Cells.Range("G" & Trim(irow)).Value = NumWord(TotDiffAmt)
        oXL.Cells.Range("G" & Trim(irow) & ":H" & Trim(irow + 2)).Merge()
        oXL.Cells.Range("G" & Trim(irow)).WrapText = True
        oXL.Cells.Range("G" & Trim(irow)).Font.Bold = True

        ' Excel is shown only after all cells are written; the application object is handed over
        ' to the user and not closed here.
        oXL.Visible = True

    End Sub

    ''' <summary>
    ''' Returns the PayAmt for one employee, month and pay head, taking the first row if more than
    ''' one matches. No row gives Nothing, which becomes 0. A NULL amount fails the cast, which the
    ''' Catch turns into 0.
    ''' </summary>
    Private Function getPayedValue(ByVal empID As Long, ByVal PHID As String, ByVal pMon As Integer, ByVal pYear As Integer) As Double
        Dim cmd As OleDb.OleDbCommand
        Dim oleConn As Object = New OleDb.OleDbConnection
        Dim err As Exception
        Dim PaidAmt As Double = 0

        oleConn.ConnectionString = ConString
        oleConn.open()

        cmd = New OleDb.OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead=?", oleConn)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", empID))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", pYear))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", pMon))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PHID)))
        Try
            PaidAmt = cmd.ExecuteScalar
            getPayedValue = PaidAmt
        Catch err
            getPayedValue = 0
        End Try
        oleConn.Close()
    End Function

    ''' <summary>
    ''' Sums PayAmt over every employee for one month and pay head. Sum over no rows returns NULL,
    ''' the cast to Double fails, and the Catch returns 0.
    ''' </summary>
    Private Function getTotPayedValue(ByVal PHID As String, ByVal pMon As Integer, ByVal pYear As Integer) As Double
        Dim cmd As OleDb.OleDbCommand
        Dim oleConn As Object = New OleDb.OleDbConnection
        Dim err As Exception
        Dim PaidAmt As Double = 0

        oleConn.ConnectionString = ConString
        oleConn.open()
        cmd = New OleDb.OleDbCommand("Select Sum(PayAmt) From PS_PayBillDetails Where P_Year=? And P_Mon=? And PayHead=?", oleConn)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", pYear))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", pMon))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PHID)))
        Try
            PaidAmt = cmd.ExecuteScalar
            getTotPayedValue = PaidAmt
        Catch err
            getTotPayedValue = 0
        End Try
        oleConn.Close()
    End Function

    ''' <summary>
    ''' Rebuilds BillIdsOfCurMonth and PHCurNetAmt from scratch so a second Show click doesn't keep
    ''' ids from the earlier month.
    ''' </summary>
    Private Sub setBillIdsOfCurMonth()
        Dim cmdPB As OleDb.OleDbCommand
        Dim PayBillRdr As OleDb.OleDbDataReader
        Dim oleConn As Object = New OleDb.OleDbConnection
       

        BillIdsOfCurMonth = "''"
        PHCurNetAmt = ""
        oleConn.ConnectionString = ConString
        oleConn.Open()

        cmdPB = New OleDb.OleDbCommand("Select PayBillID,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayBill Where P_Mon=? And P_Year=? ", oleConn)
        cmdPB.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CurMon))
        cmdPB.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CurYear))
        PayBillRdr = cmdPB.ExecuteReader
        Do While PayBillRdr.Read
            ' Each id is trimmed and its single quotes doubled before quoting, so bills A1 and B'2
            ' give '','A1','B''2'.
            BillIdsOfCurMonth = BillIdsOfCurMonth & "," & "'" & Replace(Trim(PayBillRdr.GetString(0)), "'", "''") & "'"
            ' Overwritten on every bill, so with several bills in the month the last one read
            ' supplies the net amount head. With none it stays empty.
            PHCurNetAmt = Trim(PayBillRdr.GetString(4))
        Loop
        cmdPB = Nothing
        PayBillRdr = Nothing
        oleConn.Close()
    End Sub

    ''' <summary>
    ''' Same as setBillIdsOfCurMonth for the previous month, but keeps only the ids; the head
    ''' columns it selects are not read.
    ''' </summary>
    Private Sub setBillIdsOfPreMonth()
        Dim cmdPB As OleDb.OleDbCommand
        Dim PayBillRdr As OleDb.OleDbDataReader
        Dim oleConn As Object = New OleDb.OleDbConnection

        BillIdsOfPreMonth = "''"
        oleConn.ConnectionString = ConString
        oleConn.Open()

        cmdPB = New OleDb.OleDbCommand("Select PayBillID,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayBill Where P_Mon=? And P_Year=? ", oleConn)
        cmdPB.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", PreMon))
        cmdPB.Parameters.Add(New OleDb.OleDbParameter("@P_Year", PreYear))
        PayBillRdr = cmdPB.ExecuteReader
        Do While PayBillRdr.Read
            BillIdsOfPreMonth = BillIdsOfPreMonth & "," & "'" & Replace(Trim(PayBillRdr.GetString(0)), "'", "''") & "'"
        Loop
        cmdPB = Nothing
        PayBillRdr = Nothing
        oleConn.Close()
    End Sub

    ''' <summary>
    ''' Despite its name, takes a pay head id and returns that head's title from the current month's
    ''' bills: the first non-blank PH_Title found, or an empty string when no title is found.
    ''' </summary>
    Private Function PGTitleToId(ByVal PHId As String) As String
        Dim cmd As OleDb.OleDbCommand
        Dim OleRdr As OleDb.OleDbDataReader
        Dim oleConn As Object = New OleDb.OleDbConnection

        PGTitleToId = ""
        oleConn.ConnectionString = ConString
        oleConn.Open()
        cmd = New OleDb.OleDbCommand("Select PH_Title From PS_PayBillHeadDetails Where PayHeadID=? And PayBillID IN (" & BillIdsOfCurMonth & ")", oleConn)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", PHId))
        OleRdr = cmd.ExecuteReader
        Do While OleRdr.Read
            PGTitleToId = Trim(OleRdr.GetString(0))
            If Trim(PGTitleToId) <> "" Then Exit Do
        Loop

        cmd = Nothing
        OleRdr = Nothing
        oleConn.Close()
    End Function

    Private Sub cmbExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
