' Builds a table of pay amounts per department and pay head for a range of months, then copies it
' into a new Excel workbook. Clicking Show reads the range from the two date pickers and collects
' the matching pay bill IDs into a quoted list. It then lays out a hidden grid whose columns are
' the pay heads of three types used by those bills and whose rows are departments. Each cell gets
' one summed query, a TOTAL row is appended, and the grid is copied cell by cell into Excel. The
' bill ID field must be filled before the grid is built, because the head and title queries splice
' it into their SQL.
Imports DatabaseLibrary
Public Class frmDeptPaySummary

    ''' <summary>
    ''' Its Display flag decides whether the workbook is produced.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(930)
    Dim isChange As Boolean
    ''' <summary>
    ''' The Cur values come from the To picker and the Pre values from the From picker; each Show
    ''' click sets them again.
    ''' </summary>
    Dim CurYear, CurMon, PreYear, PreMon As Integer
    ''' <summary>
    ''' BillIdsOfCurMonth holds a comma-separated list of quoted bill IDs ready for an SQL IN
    ''' clause; PHCurNetAmt keeps the net-amount head of the last bill read.
    ''' </summary>
    Dim strCurMon, strPreMon, BillIdsOfCurMonth, BillIdsOfPreMonth, PHCurNetAmt As String

    Private Sub frmPayBillSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MDIParent = MDIParent1
        isChange = False
        ' Both pickers default to the month before the current date, so the first range covers one
        ' month.
        dtBillFrom.Value = G__CUR_DATE.AddMonths(-1) 
        dtBillTo.Value = G__CUR_DATE.AddMonths(-1) 
        ' The grid is never shown; it serves as working storage for the export.
        Grid.Visible = False
    End Sub

    Private Sub frmPayBillSummary_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Escape
                ExitPoint()
            Case Keys.Enter
                SendKeys.Send("{TAB}")
        End Select
        e.KeyChar = Chr(Asc(e.KeyChar))
        ' A key with character code zero is marked handled so the form does not process it
        ' further.
        If Asc(e.KeyChar) = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Rows 0 to 4 form the header: row 0 holds pay head IDs, which later code uses as keys, and
    ''' row 4 holds captions. Columns 0 and 1 hold the serial number and the department, so data
    ''' starts at row 5, column 2.
    ''' </summary>
    Private Sub SetGrid()
        Dim Conn = New OleDb.OleDbConnection
        Dim comm As OleDb.OleDbCommand
        Dim dReader As OleDb.OleDbDataReader
        Dim i As Integer

        Conn.ConnectionString = ConString
        Conn.Open()
        Try

        Grid.Clear()
        Grid.Cols = 2
        Grid.Rows = 5
        Grid.TextMatrix(4, 0) = "Sr.No."
        Grid.TextMatrix(4, 1) = "Department"

        ' Distinct applies to the pair of head ID and sequence number, so one head can return more
        ' than once. IsPHInGrid drops the repeats and keeps the first, which has the lowest
        ' sequence number.
        comm = New OleDb.OleDbCommand("Select Distinct PayHeadID,PH_SeqNo From PS_PayBillHeadDetails Where (PHHeadType='NI_' or PHHeadType='NS_' or PHHeadType='ND_') And ColumnWidth>0 And PayBillID IN (" & BillIdsOfCurMonth & ") Order By PH_SeqNo", Conn)
        dReader = comm.ExecuteReader 
        While dReader.Read = True
            If IsPHInGrid(dReader.GetString(0)) = False Then
                Grid.Cols = Grid.Cols + 1
                Grid.TextMatrix(0, Grid.Cols - 1) = dReader.GetString(0)
                ' The caption row shows the head's title from the selected bills, not its ID.
                Grid.TextMatrix(4, Grid.Cols - 1) = PGTitleToId(dReader.GetString(0))
            End If
        End While
        dReader.Close()
        comm = Nothing
        dReader = Nothing

        ' Every department gets a row in SeqNo order, even one with no pay, and serial numbers
        ' start at 1.
        comm = New OleDb.OleDbCommand("Select DepartmentName,SeqNo From PS_Department order By SeqNo", Conn)
        dReader = comm.ExecuteReader
        i = 1
        While dReader.Read = True
            Grid.Rows = Grid.Rows + 1
            Grid.TextMatrix(Grid.Rows - 1, 0) = i
            Grid.TextMatrix(Grid.Rows - 1, 1) = dReader.GetString(0)
            i = i + 1
        End While
        comm = Nothing
        dReader = Nothing
        Finally
            Conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Compares trimmed text in row 0 from column 2 onward and returns True at the first match.
    ''' </summary>
    Private Function IsPHInGrid(ByVal PHID As String) As Boolean
        Dim i As Integer
        IsPHInGrid = False
        For i = 2 To Grid.Cols - 1
            If Trim(Grid.TextMatrix(0, i)) = Trim(PHID) Then
                IsPHInGrid = True
                Exit For
            End If

        Next
    End Function

    ''' <summary>
    ''' Runs one query per cell. For example, 10 departments and 8 heads give 80 connections and
    ''' queries. getTotPayedValue takes its range from the pickers, so the month and year passed
    ''' here do not narrow it.
    ''' </summary>
    Private Sub fillPaidData()
        Dim i, j As Integer
        Dim curData As Double
        For i = 5 To Grid.Rows - 1
            For j = 2 To Grid.Cols - 1
                curData = getTotPayedValue(Grid.TextMatrix(i, 1), Grid.TextMatrix(0, j), CurMon, CurYear)
                Grid.TextMatrix(i, j) = curData
            Next
        Next
    End Sub

    ''' <summary>
    ''' Appends a single TOTAL row and sums each head column from row 5 to the row above it. Val
    ''' turns blank or non-numeric text into 0.
    ''' </summary>
    Private Sub CollTotal()
        Dim i, j As Integer
        Dim TotSum As Double
        Grid.Rows = Grid.Rows + 1
        Grid.TextMatrix(Grid.Rows - 1, 1) = "TOTAL"
        For j = 2 To Grid.Cols - 1
            TotSum = 0
            For i = 5 To Grid.Rows - 2
                TotSum = TotSum + Val(Grid.TextMatrix(i, j))
            Next
            Grid.TextMatrix(Grid.Rows - 1, j) = TotSum
        Next
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ' Order matters. The bill IDs must exist before SetGrid splices them into SQL, filling
        ' needs the grid, the totals need the filled cells, and the export reads the totals.
        CurMon = dtBillTo.Value.Month 
        CurYear = dtBillTo.Value.Year
        PreMon = dtBillFrom.Value.Month 
        PreYear = dtBillFrom.Value.Year 

        strCurMon = CommonLibrary.GetShortMonthName(CurMon)
        strPreMon = CommonLibrary.GetShortMonthName(PreMon)
        setBillIdsOfCurMonth()
        SetGrid()
        fillPaidData()
        CollTotal()
        SendInMSExcel()
    End Sub

    Private Sub SendInMSExcel()
        Dim CurColNo As Integer
        Dim xlApp As Excel.Application

        Dim CurRow As Long
        Dim CurCol As String
        Dim j, k As Integer
        ' This check comes after the grid has been built and queried, so it only decides whether
        ' Excel is opened.
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to show Department Summary.", MsgBoxStyle.Information)
            Exit Sub
        End If
        xlApp = New Excel.Application
        
        With xlApp
            .Caption = "Department Summary"
            .Workbooks.Add()

            ' The title rows are merged across A:H here and merged again further down to the width
            ' actually used.
            .Cells.Range("A1:H1").Merge()
            .Cells.Range("A1").Value = "Department Wise Pay Bill Description"
            .Cells.Range("A1:H1").Font.Size = 16
            .Cells.Range("A1:H1").Font.Bold = True
            .Cells.Range("A1:H1").HorizontalAlignment = 3

            .Cells.Range("A2:H2").Merge()
            .Cells.Range("A2").Value = Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2)
            .Cells.Range("A2:H2").Font.Size = 12
            .Cells.Range("A2:H2").Font.Bold = True
            .Cells.Range("A2:H2").HorizontalAlignment = 3

            .Cells.Range("A3:H3").Merge()
            ' A single month is shown as month and year, and a range as From and To. The leading
            ' apostrophe makes Excel keep the text as typed instead of parsing it.
            If CurMon = PreMon And CurYear = PreYear Then
                .Cells.Range("A3").Value = "'" & Trim(strCurMon) & " " & CurYear
            Else
                .Cells.Range("A3").Value = "'From " & Trim(strPreMon) & " " & PreYear & " To " & Trim(strCurMon) & " " & CurYear
            End If
            .Cells.Range("A3:H3").Font.Size = 12
            .Cells.Range("A3:H3").Font.Bold = True
            .Cells.Range("A3:H3").HorizontalAlignment = 3

            CurCol = ""
            .Cells.Range("A4").ColumnWidth = 5
            .Cells.Range("B4").ColumnWidth = 20
            CurRow = 4
            ' Starting at grid row 4 leaves out rows 0 to 3, including the ID row. The captions
            ' land on sheet row 4, and each following grid row goes to the next sheet row. Cells
            ' outside the grid's fixed rows and columns get width 11 and two decimals.
            For j = 4 To Grid.Rows - 1
                CurColNo = 65
                CurCol = ""
                For k = 0 To Grid.Cols - 1
                    If j >= Grid.FixedRows And k >= Grid.FixedCols Then
                        .Cells.Range(Trim(CurCol) & Trim(CStr(Chr(CurColNo))) & Trim(CStr(CurRow))).Value = Grid.TextMatrix(j, k)
                        .Cells.Range(Trim(CurCol) & Trim(CStr(Chr(CurColNo))) & Trim(CStr(CurRow))).ColumnWidth = 11
                        .Cells.Range(Trim(CurCol) & Trim(CStr(Chr(CurColNo))) & Trim(CStr(CurRow))).NumberFormat = "########0.00"
                    Else
                        .Cells.Range(Trim(CurCol) & Trim(CStr(Chr(CurColNo))) & Trim(CStr(CurRow))).Value = Grid.TextMatrix(j, k)
                    End If
                    ' CurColNo walks the character codes of A to Z. After Z, the prefix becomes A,
                    ' then B, and CurColNo starts again at A. The k test skips this reset after
                    ' the last column, so CurColNo - 1 names the final column. With 28 columns, k
                    ' 0 to 25 fill A to Z, k 26 and 27 fill AA and AB, and the last column is AB.
                    CurColNo = CurColNo + 1
                    If CurColNo > 90 And k < Grid.Cols - 1 Then
                        If Trim(CurCol) = "" Then
                            CurCol = "A"
                        Else
                            CurCol = Chr(Asc(CurCol) + 1)
                        End If
                        CurColNo = 65
                    End If
                Next
                CurRow = CurRow + 1
            Next
            ' Uses the column letters left by the final grid row, so the titles span the full
            ' table width.
            .Cells.Range("A1:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & "1").Merge()
            .Cells.Range("A2:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & "2").Merge()
            .Cells.Range("A3:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & "3").Merge()

            .Cells.Range("A4:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & "4").Font.Bold = True
            .Cells.Range("A4:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & "4").Orientation = 90
            ' CurRow - 1 is the sheet row of the TOTAL line.
            .Cells.Range("A" & Trim(CStr(CurRow - 1)) & ":" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & Trim(CStr(CurRow - 1))).Font.Bold = True
            .Cells.Range("A4:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & Trim(CStr(CurRow - 1))).Borders.LineStyle = 1

            .Cells.Range("A4:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & "4").HorizontalAlignment = 2
            .Cells.Range("A5:" & Trim(CurCol) & Trim(CStr(Chr(CurColNo - 1))) & Trim(CStr(CurRow - 1))).RowHeight = 25

            ' Excel is made visible only after all cells are written, and it stays open for the
            ' user.
            .Visible = True
        End With 
    End Sub

    ''' <summary>
    ''' Sums PayAmt for one head over employees of one department. A period counts when its
    ''' first-of-month date falls between the first days of the From and To months, inclusive. Any
    ''' exception gives 0; this includes a null sum when nothing matches, which fails the conversion
    ''' to Double.
    ''' </summary>
    Private Function getTotPayedValue(ByVal Dept As String, ByVal PHID As String, ByVal pMon As Integer, ByVal pYear As Integer) As Double
        Dim Conn = New OleDb.OleDbConnection
        Dim comm As OleDb.OleDbCommand
        Dim curdata As Double
        Dim x As Exception

        Conn.ConnectionString = ConString
        Conn.open()

        ' Trim removes the leading space that VB's Str puts before non-negative numbers, so the
        ' date text has no blanks. The head and department go in as positional parameters, in the
        ' order they are added.
        comm = New OleDb.OleDbCommand("Select Sum(PayAmt) From PS_PayBillDetails Where Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & Trim(Str(dtBillFrom.Value.Year)) & "-" & Trim(Str(dtBillFrom.Value.Month)) & "-1' And '" & Trim(Str(dtBillTo.Value.Year)) & "-" & Trim(Str(dtBillTo.Value.Month)) & "-1' And PayHead=? And Emp_ID IN (Select Emp_ID From PS_Employee Where Department=?)", Conn)
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PHID)))
        comm.Parameters.Add(New OleDb.OleDbParameter("@Department", Trim(Dept)))
        Try

            curdata = comm.ExecuteScalar

        Catch x
            curdata = 0
        End Try
        Conn.Close()
        getTotPayedValue = curdata
    End Function

    ''' <summary>
    ''' Collects every bill in the picker range, not just one month. The list starts with '', so
    ''' with no bills the clause reads IN ('') and matches nothing instead of failing. Quotes inside
    ''' IDs are doubled. For example, bills B1 and B2 give '','B1','B2'.
    ''' </summary>
    Private Sub setBillIdsOfCurMonth()
        Dim Conn = New OleDb.OleDbConnection
        Dim comm As OleDb.OleDbCommand
        Dim dReader As OleDb.OleDbDataReader

        BillIdsOfCurMonth = "''"
        PHCurNetAmt = ""
        Conn.ConnectionString = ConString
        Conn.Open()
        comm = New OleDb.OleDbCommand("Select PayBillID,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayBill Where Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & Trim(Str(dtBillFrom.Value.Year)) & "-" & Trim(Str(dtBillFrom.Value.Month)) & "-1' And '" & Trim(Str(dtBillTo.Value.Year)) & "-" & Trim(Str(dtBillTo.Value.Month)) & "-1'", Conn)
        dReader = comm.ExecuteReader

        While dReader.Read = True
            BillIdsOfCurMonth = BillIdsOfCurMonth & ",'" & Replace(Trim(dReader.GetString(0)), "'", "''") & "'"
            ' This is overwritten on every row, so only the last bill's head remains.
            PHCurNetAmt = Trim(dReader.GetString(4))
        End While
        comm = Nothing
        dReader = Nothing
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Returns the first non-blank title found for the head among the selected bills, or "" when
    ''' none is found.
    ''' </summary>
    Private Function PGTitleToId(ByVal PHId As String) As String
        Dim Conn = New OleDb.OleDbConnection
        Dim comm As OleDb.OleDbCommand
        Dim dReader As OleDb.OleDbDataReader
        Dim PHTitle As String

        PHTitle = ""
        Conn.ConnectionString = ConString
        Conn.Open()
        comm = New OleDb.OleDbCommand("Select PH_Title From PS_PayBillHeadDetails Where PayHeadID=? And PayBillID IN (" & BillIdsOfCurMonth & ")", Conn)
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", PHId))
        dReader = comm.ExecuteReader
        While dReader.Read = True
            PHTitle = Trim(dReader.GetString(0))
            If Trim(PHTitle) <> "" Then
                Exit While
            End If
        End While
        comm = Nothing
        dReader = Nothing
        Conn.Close()
        PGTitleToId = PHTitle
    End Function

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ' Closes the form, just as Escape does.
        ExitPoint()
    End Sub

End Class
