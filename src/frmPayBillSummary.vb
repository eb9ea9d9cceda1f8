' Compares two stored pay bills, a current one and a previous one, and exports the comparison to
' Excel. Choosing a bill in either reference combo rebuilds the hidden Grid or GridPre from that
' bill's employee and pay-head tables, fills each cell through the shared pay-head lookup
' functions, and writes column totals into a trailing total row. Clicking Show first merges the
' pay heads and employees of both grids into grdPayHeads and grdEmp. SendInMSExcel then reads all
' four grids to write the month totals, per-employee differences, a transfer summary and one
' transfer sheet for each printed ND head. Both grids share one layout: rows 0 to 5 hold head ID,
' total flag, width, expression, head type and title, and columns 2 to 5 hold days present, worked
' ratio, employee ID and serial number.
Imports IntactJpackage
Imports DatabaseLibrary.CommonLibrary
Imports DatabaseLibrary
Imports System.Data.OleDb
Imports DatabaseLibrary.PayRollHeadsLib

Public Class frmPayBillSummary

    ''' <summary>
    ''' Permission object for this form; its Display flag must be "Y" before the current grid is
    ''' filled or the workbook is built.
    ''' </summary>
    Private Perm As PermissionOnCCC = New PermissionOnCCC(930)
    ''' <summary>
    ''' Stays False while the load handler fills the combos, so the pay-rule change handlers skip
    ''' rebuilding until both lists are ready; the reference-ID handlers do not test it.
    ''' </summary>
    Private isChange As Boolean
    ''' <summary>
    ''' Year and month of the current and previous bills, set from PS_PayBill by SetGrid and
    ''' SetGridPre; if the selected ID has no PS_PayBill row they keep the values of the bill shown
    ''' before.
    ''' </summary>
    Private CurYear, CurMon, PreYear, PreMon As Integer
    ''' <summary>
    ''' Short month names used only for the headings written by SendInMSExcel.
    ''' </summary>
    Private strCurMon, strPreMon As String

    Private Sub frmPayBillSummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Con As Object = New OleDbConnection
        Dim cmdToExecute As OleDbCommand
        Dim drToExecute As OleDbDataReader

        Con.ConnectionString = ConString
        Call Con.Open()
        Try

        Me.MdiParent = MDIParent1
        isChange = False
        '================For Current Reference ID
        cmdToExecute = New OleDb.OleDbCommand("Select PayBillID From PS_PayBill Order By PayBillID DESC", Con)
        drToExecute = cmdToExecute.ExecuteReader()
        While drToExecute.Read
            cmbReferenceID.Items.Add(Trim(drToExecute.GetString(0)))
            cmbReferenceIDPre.Items.Add(Trim(drToExecute.GetString(0)))
        End While
        If cmbReferenceID.Items.Count > 0 Then
            cmbReferenceID.Text = cmbReferenceID.Items.Item(0)
            cmbReferenceIDPre.Text = cmbReferenceIDPre.Items.Item(0)
        End If
        cmdToExecute = Nothing

        '================For Current PayRule ID
        cmdToExecute = New OleDb.OleDbCommand("Select Distinct PayRuleID From PS_PayRule Order By PayRuleID DESC", Con)
        drToExecute = cmdToExecute.ExecuteReader()
        While drToExecute.Read
            cmbPayRuleID.Items.Add(Trim(drToExecute.GetString(0)))
            cmbPayRuleIDPre.Items.Add(Trim(drToExecute.GetString(0)))
        End While
        If cmbPayRuleID.Items.Count > 0 Then
            cmbPayRuleID.Text = cmbPayRuleID.Items.Item(0)
            cmbPayRuleIDPre.Text = cmbPayRuleIDPre.Items.Item(0)
        End If
        cmdToExecute = Nothing
        ' Set only after both lists are filled; if a query throws, it stays False and the Finally
        ' block still closes the connection.
        isChange = True
        Finally
        Call Con.Close()
        End Try

        ' The four grids only hold working data for the export, so they stay hidden.
        Grid.Visible = False
        GridPre.Visible = False
        grdPayHeads.Visible = False
        grdEmp.Visible = False
    End Sub
    Private Sub frmPayBillSummary_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim keyAscii As Short = CShort(Asc(e.KeyChar))
        Select Case keyAscii
            Case 27 ''Esc key pressed
                Call ExitPoint()
            Case 13 ''Enter key pressed
                ' Enter moves focus to the next control by sending a Tab keystroke.
                Call SendKeys.Send("{TAB}")
        End Select
        e.KeyChar = Chr(keyAscii)
        If keyAscii = CShort(0) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds Grid for the bill in cmbReferenceID. It resets the 6 by 6 header block, reads the
    ''' bill's month, appends one row per employee and one column per pay head, then adds the total
    ''' row and calls FillGrid. Header rows 0 to 4 and columns 0 to 4 get zero height or width, so
    ''' only the titles in row 5 and the serial numbers in column 5 are visible.
    ''' </summary>
    Private Sub SetGrid()
        Dim Con As OleDbConnection = New OleDbConnection
        Dim cmdToExecute As OleDbCommand
        Dim drtoExecute As OleDbDataReader
        Dim tt As Integer = 0
        Dim lastWorkedDays As Double
        Con.ConnectionString = ConString
        Call Con.Open()

        Try
        '=================Set Fixed Rows and Columns======================
        Grid.Clear()

        ' Resetting Cols and Rows to 6 drops the employee rows and head columns of the bill shown
        ' before.
        Grid.Cols = 6
        Grid.Rows = 6
        Grid.RowHeight(0) = 0
        Grid.RowHeight(1) = 0
        Grid.RowHeight(2) = 0
        Grid.RowHeight(3) = 0
        Grid.RowHeight(4) = 0
        Grid.RowHeight(5) = 800
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 800
        '==========================================================================
        cmdToExecute = New OleDbCommand("Select P_Year,P_Mon,BillNote From PS_PayBill Where PayBillID=?", Con)
        ' When no row matches, CurYear, CurMon and strCurMon keep their earlier values, and the
        ' lookups and headings use that older month.
        cmdToExecute.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceID.Text)))
        drtoExecute = cmdToExecute.ExecuteReader
        If drtoExecute.Read = True Then
            CurYear = drtoExecute.GetInt16(0)
            CurMon = drtoExecute.GetInt16(1)
            strCurMon = GetShortMonthName(CByte(drtoExecute.GetInt16(1)))
        End If
        cmdToExecute = Nothing
        drtoExecute = Nothing
        tt = 1
        '==================Serial No Row================================
        Grid.TextMatrix(5, 5) = "Sr. No."
        ' Column 5 carries the same header slots as a pay-head column: width 500 in row 2 and type
        ' "S__" in row 4.
        Grid.TextMatrix(2, 5) = CStr(500)
        Grid.TextMatrix(4, 5) = "S__"

        ' Employees are read in SeqNo order. Each one gets a new row with EmpID in column 4,
        ' DaysPresent in column 2, the worked ratio in column 3 and a serial number from tt,
        ' counting from 1, in column 5.
        cmdToExecute = New OleDbCommand("Select EmpID,DaysInMonth,DaysPresent From PS_PayBillEmpDetails Where PayBillID=? Order By SeqNo", Con)
        cmdToExecute.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceID.Text)))
        drtoExecute = cmdToExecute.ExecuteReader()
        While drtoExecute.Read
            Grid.Rows = Grid.Rows + 1
            Grid.TextMatrix(Grid.Rows - 1, 4) = CStr(drtoExecute.GetInt64(0))
            Grid.TextMatrix(Grid.Rows - 1, 2) = CStr(drtoExecute.GetByte(2))
            ' The "/" operator divides as Double, so 12 days present of 30 gives 0.4; a
            ' DaysInMonth of 0 yields infinity or NaN here rather than an exception.
            lastWorkedDays = CDbl(drtoExecute.GetByte(2) / drtoExecute.GetByte(1))
            Grid.TextMatrix(Grid.Rows - 1, 3) = CStr(lastWorkedDays)
            Grid.TextMatrix(Grid.Rows - 1, 5) = CStr(tt)
            tt = tt + 1
        End While
        cmdToExecute = Nothing
        drtoExecute = Nothing


        '========================Get Column Headings============================
        cmdToExecute = New OleDbCommand("Select PayHeadID,PH_Title,PH_SeqNo,IsPrintHeadTotal,ColumnWidth,IsPrintInPayBill,PHHeadType,Expression From PS_PayBillHeadDetails Where PayBillID=? Order By PH_SeqNo", Con)
        ' Each pay head, in PH_SeqNo order, appends one column whose rows 0 to 5 receive the ID,
        ' IsPrintHeadTotal, width, Expression, head type and title.
        cmdToExecute.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceID.Text)))
        drtoExecute = cmdToExecute.ExecuteReader
        While drtoExecute.Read
            Grid.Cols = Grid.Cols + 1
            Grid.TextMatrix(0, Grid.Cols - 1) = drtoExecute.GetString(0) ' PayHead ID
            Grid.TextMatrix(1, Grid.Cols - 1) = Trim(drtoExecute.GetString(3))  ' Print Head Total
            Grid.TextMatrix(2, Grid.Cols - 1) = CStr(drtoExecute.GetInt64(4)) 'Width
            Grid.TextMatrix(3, Grid.Cols - 1) = drtoExecute.GetString(7)  ' Expression
            Grid.TextMatrix(4, Grid.Cols - 1) = drtoExecute.GetString(6)  'Pay Head Type
            Grid.TextMatrix(5, Grid.Cols - 1) = drtoExecute.GetString(1)  'Pay Head Title
            ' Heads marked "Y" keep their width. Others get width 0 and "0" in row 2, and
            ' SendInMSExcel and fillGridPH treat a zero in row 2 as a head that is left out of the
            ' NI and ND selections.
            If Trim(drtoExecute.GetString(5)) = "Y" Then
                Grid.ColWidth(Grid.Cols - 1) = CInt(drtoExecute.GetInt64(4))
                Grid.TextMatrix(2, Grid.Cols - 1) = CStr(drtoExecute.GetInt64(4))
            Else
                Grid.ColWidth(Grid.Cols - 1) = 0
                Grid.TextMatrix(2, Grid.Cols - 1) = CStr(0)
            End If
        End While
        cmdToExecute = Nothing
        Finally
        Call Con.Close()
        End Try
        ' These checks run after the connection is closed. With no pay-head column the form is
        ' closed; with no employee row the method returns before the total row is added or any
        ' cell is filled.
        If Grid.Cols <= Grid.FixedCols Then
            MsgBox("No any Pay Head is set in the selected Rule ID.", MsgBoxStyle.Critical)
            Call ExitPoint()
            Exit Sub
        ElseIf Grid.Rows <= Grid.FixedRows Then
            MsgBox("There Are No Remaining Employees For Pay, In The Selected Rule ID For The The Selected Month.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The extra last row receives the column totals, which is why every later loop over
        ' employees stops at Rows - 2.
        Grid.Rows = Grid.Rows + 1
        Grid.TextMatrix(Grid.Rows - 1, Grid.FixedCols) = "TOTAL :->"
        ' Places the current cell on the first employee row and then on the first pay-head column.
        Grid.Row = 6
        Grid.Col = 5
        Grid.Col = 6
        Call FillGrid()
    End Sub
    ''' <summary>
    ''' Mirrors SetGrid for GridPre, using cmbReferenceIDPre and the Pre year and month fields, and
    ''' ends by calling FillGridPre.
    ''' </summary>
    Private Sub SetGridPre()
        Dim Con As OleDbConnection = New OleDbConnection
        Dim cmdToExecute As OleDbCommand
        Dim drtoExecute As OleDbDataReader
        Dim tt As Integer = 0
        Dim lastWorkedDays As Double
        Con.ConnectionString = ConString
        Call Con.Open()
        Try

        '========================Set Fixed Rows and Columns======================
        GridPre.Clear()

        GridPre.Cols = 6
        GridPre.Rows = 6
        GridPre.RowHeight(0) = 0
        GridPre.RowHeight(1) = 0
        GridPre.RowHeight(2) = 0
        GridPre.RowHeight(3) = 0
        GridPre.RowHeight(4) = 0
        GridPre.RowHeight(5) = 800
        GridPre.ColWidth(0) = 0
        GridPre.ColWidth(1) = 0
        GridPre.ColWidth(2) = 0
        GridPre.ColWidth(3) = 0
        GridPre.ColWidth(4) = 0
        GridPre.ColWidth(5) = 800
        '==========================================================================
        cmdToExecute = New OleDbCommand("Select P_Year,P_Mon,BillNote From PS_PayBill Where PayBillID=?", Con)
        ' As in SetGrid, PreYear, PreMon and strPreMon keep their earlier values when the ID has
        ' no PS_PayBill row.
        cmdToExecute.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceIDPre.Text)))
        drtoExecute = cmdToExecute.ExecuteReader
        If drtoExecute.Read = True Then
            PreYear = drtoExecute.GetInt16(0)
            PreMon = drtoExecute.GetInt16(1)
            strPreMon = GetShortMonthName(CByte(drtoExecute.GetInt16(1)))
        End If
        cmdToExecute = Nothing
        drtoExecute = Nothing
        tt = 1
        '==================Serial No Row================================
        GridPre.TextMatrix(5, 5) = "Sr. No."
        GridPre.TextMatrix(2, 5) = CStr(500)
        GridPre.TextMatrix(4, 5) = "S__"

        cmdToExecute = New OleDbCommand("Select EmpID,DaysInMonth,DaysPresent From PS_PayBillEmpDetails Where PayBillID=? Order By SeqNo", Con)
        cmdToExecute.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceIDPre.Text)))
        drtoExecute = cmdToExecute.ExecuteReader()
        While drtoExecute.Read
            GridPre.Rows = GridPre.Rows + 1
            GridPre.TextMatrix(GridPre.Rows - 1, 4) = CStr(drtoExecute.GetInt64(0))
            GridPre.TextMatrix(GridPre.Rows - 1, 2) = CStr(drtoExecute.GetByte(2))
            ' Same days ratio as in SetGrid, for example 15 of 30 gives 0.5.
            lastWorkedDays = CDbl(drtoExecute.GetByte(2) / drtoExecute.GetByte(1))
            GridPre.TextMatrix(GridPre.Rows - 1, 3) = CStr(lastWorkedDays)
            GridPre.TextMatrix(GridPre.Rows - 1, 5) = CStr(tt)
            tt = tt + 1
        End While
        cmdToExecute = Nothing
        drtoExecute = Nothing

        '==================Get Column Headings==================================
        cmdToExecute = New OleDbCommand("Select PayHeadID,PH_Title,PH_SeqNo,IsPrintHeadTotal,ColumnWidth,IsPrintInPayBill,PHHeadType,Expression From PS_PayBillHeadDetails Where PayBillID=? Order By PH_SeqNo", Con)
        cmdToExecute.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceIDPre.Text)))
        drtoExecute = cmdToExecute.ExecuteReader
        While drtoExecute.Read
            GridPre.Cols = GridPre.Cols + 1
            GridPre.TextMatrix(0, GridPre.Cols - 1) = drtoExecute.GetString(0) ' PayHead ID
            GridPre.TextMatrix(1, GridPre.Cols - 1) = Trim(drtoExecute.GetString(3))  ' Print Head Total
            GridPre.TextMatrix(2, GridPre.Cols - 1) = CStr(drtoExecute.GetInt64(4)) 'Width
            GridPre.TextMatrix(3, GridPre.Cols - 1) = drtoExecute.GetString(7)  ' Expression
            GridPre.TextMatrix(4, GridPre.Cols - 1) = drtoExecute.GetString(6)  'Pay Head Type
            GridPre.TextMatrix(5, GridPre.Cols - 1) = drtoExecute.GetString(1)  'Pay Head Title
            ' A zero in row 2 here also keeps the head out of the previous-month total and out of
            ' grdPayHeads.
            If Trim(drtoExecute.GetString(5)) = "Y" Then
                GridPre.ColWidth(GridPre.Cols - 1) = CInt(drtoExecute.GetInt64(4))
                GridPre.TextMatrix(2, GridPre.Cols - 1) = CStr(drtoExecute.GetInt64(4))
            Else
                GridPre.ColWidth(GridPre.Cols - 1) = 0
                GridPre.TextMatrix(2, GridPre.Cols - 1) = CStr(0)
            End If
        End While
        cmdToExecute = Nothing
        Finally
        Call Con.Close()
        End Try
        ' Same outcomes as in SetGrid: with no heads the form closes, and with no employees
        ' GridPre is left without a total row.
        If GridPre.Cols <= GridPre.FixedCols Then
            MsgBox("No any Pay Head is set in the selected Rule ID.", MsgBoxStyle.Critical)
            Call ExitPoint()
            Exit Sub
        ElseIf GridPre.Rows <= GridPre.FixedRows Then
            MsgBox("There Are No Remaining Employees For Pay, In The Selected Rule ID For The The Selected Month.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        GridPre.Rows = GridPre.Rows + 1
        GridPre.TextMatrix(GridPre.Rows - 1, GridPre.FixedCols) = "TOTAL :->"
        GridPre.Row = 6
        GridPre.Col = 5
        GridPre.Col = 6
        Call FillGridPre()
    End Sub
    ''' <summary>
    ''' Fills every employee cell of Grid according to the head type in row 4. "S__" heads take a
    ''' string value for the employee, year, month and current pay rule, and "SB_" heads take the
    ''' blank-type value. Every other type takes the stored numeric amount formatted to two
    ''' decimals. The employee ID is read from column 4, and the total row is skipped.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim CurRow, CurCol As Integer
        Dim lastAmount As Double
        Dim ReturnStringValue As String

        For CurRow = Grid.FixedRows To Grid.Rows - 2
            For CurCol = Grid.FixedCols To Grid.Cols - 1
                If Trim(Grid.TextMatrix(4, CurCol)) = "S__" Then
                    ReturnStringValue = GetPayHeadStringValue(Trim(Grid.TextMatrix(0, CurCol)), CLng(Grid.TextMatrix(CurRow, 4)), CurYear, CurMon, cmbPayRuleID.Text)
                    Grid.TextMatrix(CurRow, CurCol) = Trim(ReturnStringValue)
                ElseIf Trim(Grid.TextMatrix(4, CurCol)) = "SB_" Then
                    ReturnStringValue = GetBlankPHTypeValue(Trim(Grid.TextMatrix(0, CurCol)), CLng(Grid.TextMatrix(CurRow, 4)), CurYear, CurMon)
                    Grid.TextMatrix(CurRow, CurCol) = Trim(ReturnStringValue)
                Else
                    lastAmount = GetPayHeadOldValue(Trim(Grid.TextMatrix(0, CurCol)), CLng(Grid.TextMatrix(CurRow, 4)), CurYear, CurMon)
                    Grid.TextMatrix(CurRow, CurCol) = FormatNum(lastAmount, 2)
                End If
            Next CurCol
        Next CurRow
    End Sub

    ''' <summary>
    ''' Same fill for GridPre, using PreYear, PreMon and the previous pay rule.
    ''' </summary>
    Private Sub FillGridByOldDataPre()
        Dim CurRow, CurCol As Integer
        Dim lastAmount As Double
        Dim ReturnStringValue As String

        For CurRow = GridPre.FixedRows To GridPre.Rows - 2
            For CurCol = GridPre.FixedCols To GridPre.Cols - 1
                If Trim(GridPre.TextMatrix(4, CurCol)) = "S__" Then
                    ReturnStringValue = GetPayHeadStringValue(Trim(GridPre.TextMatrix(0, CurCol)), CLng(GridPre.TextMatrix(CurRow, 4)), PreYear, PreMon, cmbPayRuleIDPre.Text)
                    GridPre.TextMatrix(CurRow, CurCol) = Trim(ReturnStringValue)
                ElseIf Trim(GridPre.TextMatrix(4, CurCol)) = "SB_" Then
                    ReturnStringValue = GetBlankPHTypeValue(Trim(GridPre.TextMatrix(0, CurCol)), CLng(GridPre.TextMatrix(CurRow, 4)), PreYear, PreMon)
                    GridPre.TextMatrix(CurRow, CurCol) = Trim(ReturnStringValue)
                Else
                    lastAmount = GetPayHeadOldValue(Trim(GridPre.TextMatrix(0, CurCol)), CLng(GridPre.TextMatrix(CurRow, 4)), PreYear, PreMon)
                    GridPre.TextMatrix(CurRow, CurCol) = FormatNum(lastAmount, 2)
                End If
            Next CurCol
        Next CurRow
    End Sub

    ''' <summary>
    ''' Totals every column whose type in row 4 does not start with "S", so the text-valued "S__"
    ''' and "SB_" columns get no total. For example, cells of 1000.00 and 500.00 are deformatted,
    ''' summed to 1500 and written to the last row with two decimals.
    ''' </summary>
    Private Sub CalculateColumnTotal()
        Dim TotalAmount As Double = 0
        Dim CurCol, CurRow As Integer
        For CurCol = Grid.FixedCols To Grid.Cols - 1
            If Mid(Grid.TextMatrix(4, CurCol), 1, 1) <> "S" Then
                ' Reset for each column so every total starts from zero.
                TotalAmount = 0
                For CurRow = Grid.FixedRows To Grid.Rows - 2
                    TotalAmount = TotalAmount + DeformatNum(Grid.TextMatrix(CurRow, CurCol))
                Next CurRow
                Grid.TextMatrix(Grid.Rows - 1, CurCol) = FormatNum(TotalAmount, 2)
            End If
        Next CurCol
    End Sub
    ''' <summary>
    ''' Same totals for GridPre.
    ''' </summary>
    Private Sub CalculateColumnTotalPre()
        Dim TotalAmount As Double = 0
        Dim CurCol, CurRow As Integer
        For CurCol = GridPre.FixedCols To GridPre.Cols - 1
            If Mid(GridPre.TextMatrix(4, CurCol), 1, 1) <> "S" Then
                TotalAmount = 0
                For CurRow = GridPre.FixedRows To GridPre.Rows - 2
                    TotalAmount = TotalAmount + DeformatNum(GridPre.TextMatrix(CurRow, CurCol))
                Next CurRow
                GridPre.TextMatrix(GridPre.Rows - 1, CurCol) = FormatNum(TotalAmount, 2)
            End If
        Next CurCol
    End Sub
    ''' <summary>
    ''' The wait window brackets the fill and the totals. Without Display permission the grid keeps
    ''' its headers and empty employee cells, and the export refuses to run anyway.
    ''' </summary>
    Private Sub FillGrid()
        If Perm.Display = "Y" Then
            Call ShowWaitWindow()
            Call FillGridByOldData()
            Call CalculateColumnTotal()
            Call HideWaitWindow()
        Else
            MsgBox("You are not authorised to display the Pay Bill Summary.", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Same fill-then-total order for GridPre; the totals need the filled cells.
    ''' </summary>
    Private Sub FillGridPre()
        Call ShowWaitWindow()
        Call FillGridByOldDataPre()
        Call CalculateColumnTotalPre()
        Call HideWaitWindow()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        Call ExitPoint()
    End Sub

    ''' <summary>
    ''' One exit route, shared by the Esc key, the Exit button and the no-pay-head case in SetGrid
    ''' and SetGridPre.
    ''' </summary>
    Private Sub ExitPoint()
        Me.Close()
    End Sub
    ''' <summary>
    ''' A rule change rebuilds the grid because the "S__" cells are looked up with the rule ID.
    ''' </summary>
    Private Sub cmbPayRuleID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayRuleID.SelectedValueChanged
        If isChange Then Call SetGrid()
    End Sub

    ''' <summary>
    ''' Any change of the current bill rebuilds Grid and its totals from scratch.
    ''' </summary>
    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        Call SetGrid()
    End Sub
    Private Sub cmbPayRuleIDPre_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayRuleIDPre.SelectedValueChanged
        If isChange Then Call SetGridPre()
    End Sub

    Private Sub cmbReferenceIDPre_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReferenceIDPre.SelectedValueChanged
        Call SetGridPre()
    End Sub

    ''' <summary>
    ''' Order matters: grdPayHeads and grdEmp must be rebuilt from the filled Grid and GridPre
    ''' before SendInMSExcel reads them.
    ''' </summary>
    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        fillGridPH()
        fillGridEmpID()
        Call SendInMSExcel()
    End Sub

    ''' <summary>
    ''' Writes the workbook in four parts: month totals in B4:C6, per-employee differences below
    ''' them in columns A to E, a transfer summary in G:H from row 4, then one extra sheet per
    ''' printed ND head. Figures come from the already filled grids; only names, designations and
    ''' the net-amount head are looked up here.
    ''' </summary>
    Private Sub SendInMSExcel()

        Dim AppExcel As Excel.Application
        Dim TotalDeduc As Double
        Dim TotalDeducPre As Double
        Dim CurRow As Long
        Dim CurCol As Long
        Dim Counter As Long
        Dim StartCol As Long
        Dim IsOneRecord As Boolean
        Dim CurCounter As Long
        Dim PayHeadCounter As Long
        Dim ActuallySubTotal As Double
        Dim ReplaceSubTotal As Double
        Dim TotalDeduction As Double
        Dim NetAmountHeadID As String


        ' Checked before Excel is started, so a refused request leaves no Excel instance behind.
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to show Pay Bill Summary.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The new instance stays invisible until every sheet is written.
        AppExcel = New Excel.Application

        '======================Heading Part Setting =======================================
        AppExcel.Caption = "Pay Bill Summary"
        AppExcel.Workbooks.Add()

        AppExcel.Cells.Range("A1:H1").Merge()
        AppExcel.Cells.Range("A1").Value = "Salary Statement"
        AppExcel.Cells.Range("A1:H1").Font.Size = 16
        AppExcel.Cells.Range("A1:H1").Font.Bold = True
        AppExcel.Cells.Range("A1:H1").HorizontalAlignment = Excel.Constants.xlCenter

        AppExcel.Cells.Range("A2:H2").Merge()
        AppExcel.Cells.Range("A2").Value = Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2)
        AppExcel.Cells.Range("A2:H2").Font.Size = 12
        AppExcel.Cells.Range("A2:H2").Font.Bold = True
        AppExcel.Cells.Range("A2:H2").HorizontalAlignment = Excel.Constants.xlCenter

        AppExcel.Cells.Range("A3:H3").Merge()
        ' The leading apostrophe makes Excel keep the month-and-year label as text instead of
        ' converting it to a date.
        AppExcel.Cells.Range("A3").Value = "'" & Trim(strCurMon) & " " & CurYear
        AppExcel.Cells.Range("A3:H3").Font.Size = 12
        AppExcel.Cells.Range("A3:H3").Font.Bold = True
        AppExcel.Cells.Range("A3:H3").HorizontalAlignment = Excel.Constants.xlCenter


        AppExcel.Cells.Range("A4").ColumnWidth = 25
        AppExcel.Cells.Range("B4").ColumnWidth = 20
        AppExcel.Cells.Range("C4").ColumnWidth = 11
        AppExcel.Cells.Range("D4").ColumnWidth = 11
        AppExcel.Cells.Range("E4").ColumnWidth = 11
        AppExcel.Cells.Range("F4").ColumnWidth = 5
        AppExcel.Cells.Range("G4").ColumnWidth = 25
        AppExcel.Cells.Range("H4").ColumnWidth = 15

        ' Row 4 is shared: the totals block uses columns B and C here, and the transfer summary
        ' later restarts at row 4 in columns G and H.
        CurRow = 4
        '=============================Net Pay............==================
        TotalDeduc = 0
        ' TotalDeduc here holds the sum of the total-row values of printed heads whose type starts
        ' with "NI". That sum is shown as the current month's pay.
        For CurCol = Grid.FixedCols To Grid.Cols - 1
            If Mid(Grid.TextMatrix(4, CurCol), 1, 2) = "NI" And CDbl(Grid.TextMatrix(2, CurCol)) <> 0 Then
                TotalDeduc = TotalDeduc + DeformatNum(Grid.TextMatrix(Grid.Rows - 1, CurCol))
            End If
        Next CurCol
        AppExcel.Cells.Range("B" & Trim(CurRow)).Value = "Pay of Current Month"
        AppExcel.Cells.Range("C" & Trim(CurRow)).Value = "'" & Trim(MFNum(TotalDeduc))
        AppExcel.Cells.Range("C" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
        CurRow = CurRow + 1

        ' Same NI sum taken from GridPre for the previous month.
        TotalDeducPre = 0
        For CurCol = GridPre.FixedCols To GridPre.Cols - 1
            If Mid(GridPre.TextMatrix(4, CurCol), 1, 2) = "NI" And CDbl(GridPre.TextMatrix(2, CurCol)) <> 0 Then
                TotalDeducPre = TotalDeducPre + DeformatNum(GridPre.TextMatrix(GridPre.Rows - 1, CurCol))
            End If
        Next CurCol
        AppExcel.Cells.Range("B" & Trim(CurRow)).Value = "Pay of Previous Month"
        AppExcel.Cells.Range("C" & Trim(CurRow)).Value = "'" & Trim(MFNum(TotalDeducPre))
        AppExcel.Cells.Range("C" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
        CurRow = CurRow + 1
        AppExcel.Cells.Range("B" & Trim(CurRow)).Value = "Difference"
        ' Current minus previous, for example 50000 and 48000 give 2000. A negative result means
        ' the previous month was higher.
        AppExcel.Cells.Range("C" & Trim(CurRow)).Value = Trim(MFNum(TotalDeduc - TotalDeducPre))
        AppExcel.Cells.Range("C" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
        AppExcel.Cells.Range("C" & Trim(CurRow)).Font.Bold = True
        CurRow = CurRow + 1

        AppExcel.Cells.Range("B4:C" & Trim(CurRow - 1)).Borders.LineStyle = 1
        AppExcel.Cells.Range("B4:C" & Trim(CurRow - 1)).Font.Size = 10

        '=================Part For detail difference=====================================
        StartCol = CurRow + 1
        ' StartCol holds a row number here. After the three total rows CurRow is 7, so the block's
        ' title sits on row 8, the column headings on row 9, and data starts at row 10.
        CurRow = CurRow + 1
        AppExcel.Cells.Range("A" & Trim(CurRow) & ":E" & Trim(CurRow)).Merge()
        AppExcel.Cells.Range("A" & Trim(CurRow)).Value = "Details of Difference"
        AppExcel.Cells.Range("A" & Trim(CurRow) & ":E" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlCenter
        AppExcel.Cells.Range("A" & Trim(CurRow) & ":E" & Trim(CurRow)).Font.Size = 12
        AppExcel.Cells.Range("A" & Trim(CurRow) & ":E" & Trim(CurRow)).Font.Bold = True
        CurRow = CurRow + 1
        AppExcel.Cells.Range("A" & Trim(CurRow)).Value = "Name of Employee"
        AppExcel.Cells.Range("B" & Trim(CurRow)).Value = "Pay Head"
        AppExcel.Cells.Range("C" & Trim(CurRow)).Value = "'" & Trim(strCurMon) & " " & CurYear & " "
        AppExcel.Cells.Range("D" & Trim(CurRow)).Value = "'" & Trim(strPreMon) & " " & PreYear & " "
        AppExcel.Cells.Range("E" & Trim(CurRow)).Value = "Difference"
        AppExcel.Cells.Range("A" & Trim(CurRow) & ":E" & Trim(CurRow)).Font.Bold = True

        ' Accumulates the signed differences, so it equals the sum of column E.
        TotalDeduction = 0
        ' grdEmp holds one employee per column and grdPayHeads one NI head per column, so every
        ' employee-head pair from either month is visited.
        For CurCol = 1 To grdEmp.Cols - 1
            IsOneRecord = True
            For PayHeadCounter = 1 To grdPayHeads.Cols - 1
                Call GetDifference(CLng(grdEmp.TextMatrix(0, CurCol)), grdPayHeads.TextMatrix(0, PayHeadCounter), CurAmt:=ActuallySubTotal, PreAmt:=ReplaceSubTotal)
                ' Only pairs whose amounts differ get a row. The employee name goes only on that
                ' employee's first written row, and an employee with no differences gets no rows
                ' at all.
                If (ActuallySubTotal - ReplaceSubTotal) <> 0 Then
                    CurRow = CurRow + 1
                    If IsOneRecord = True Then
                        AppExcel.Cells.Range("A" & Trim(CurRow)).Value = grdEmp.TextMatrix(1, CurCol)
                        IsOneRecord = False
                    End If
                    AppExcel.Cells.Range("B" & Trim(CurRow)).Value = grdPayHeads.TextMatrix(1, PayHeadCounter)
                    AppExcel.Cells.Range("C" & Trim(CurRow)).Value = MFNum(ActuallySubTotal)
                    AppExcel.Cells.Range("D" & Trim(CurRow)).Value = MFNum(ReplaceSubTotal)
                    AppExcel.Cells.Range("E" & Trim(CurRow)).Value = MFNum(ActuallySubTotal - ReplaceSubTotal)
                    TotalDeduction = TotalDeduction + (ActuallySubTotal - ReplaceSubTotal)
                End If
            Next PayHeadCounter

        Next CurCol

        CurRow = CurRow + 1
        AppExcel.Cells.Range("D" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
        AppExcel.Cells.Range("D" & Trim(CurRow)).Value = "Total:"
        AppExcel.Cells.Range("E" & Trim(CurRow)).Value = MFNum(TotalDeduction)
        ' StartCol + 2 is the first data row (10 in the trace above), so the headings keep their
        ' own alignment.
        AppExcel.Cells.Range("C" & Trim(StartCol + 2) & ":E" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
        AppExcel.Cells.Range("D" & Trim(CurRow) & ":E" & Trim(CurRow)).Font.Bold = True

        AppExcel.Cells.Range("A" & Trim(StartCol) & ":E" & Trim(CurRow)).Borders.LineStyle = 1 'Border line draw
        '================================End of Part for detail difference=================================

        '====================Now For Total Transfer for each Head Type================================
        'In First Row Total Salary
        CurRow = 4
        ' StartCol is 4, so the right alignment below starts at row 6, the first value row after
        ' the title and column headings.
        StartCol = CurRow
        '==============Set Heading for First Column Heading and Total Amount ====================================
        AppExcel.Cells.Range("G" & Trim(CurRow) & ":H" & Trim(CurRow)).Merge()
        AppExcel.Cells.Range("G" & Trim(CurRow)).Value = "Summary of Transfer List"
        AppExcel.Cells.Range("G" & Trim(CurRow) & ":H" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlCenter
        AppExcel.Cells.Range("G" & Trim(CurRow) & ":H" & Trim(CurRow)).Font.Size = 12
        AppExcel.Cells.Range("G" & Trim(CurRow) & ":H" & Trim(CurRow)).Font.Bold = True
        CurRow = CurRow + 1
        AppExcel.Cells.Range("G" & Trim(CurRow)).Value = "Head"
        AppExcel.Cells.Range("H" & Trim(CurRow)).Value = "Total Amount"
        AppExcel.Cells.Range("G" & Trim(CurRow) & ":H" & Trim(CurRow)).Font.Bold = True

        TotalDeduc = 0
        ' Only the first Grid column whose ID matches the bill's net-amount head is listed; if
        ' none matches, no row is written for it.
        NetAmountHeadID = GetNetAmountHeadofPayBill(cmbReferenceID.Text)
        For CurCol = Grid.FixedCols To Grid.Cols - 1
            If Trim(Grid.TextMatrix(0, CurCol)) = Trim(NetAmountHeadID) Then
                CurRow = CurRow + 1
                AppExcel.Cells.Range("G" & Trim(CurRow)).Value = Grid.TextMatrix(5, CurCol)
                AppExcel.Cells.Range("H" & Trim(CurRow)).Value = Grid.TextMatrix(Grid.Rows - 1, CurCol)
                TotalDeduc = TotalDeduc + DeformatNum(Grid.TextMatrix(Grid.Rows - 1, CurCol))
                Exit For
            End If
        Next CurCol
        ' Each printed ND head is then listed with its column total, and TotalDeduc becomes the
        ' net-amount total plus all these ND totals.
        For CurCol = Grid.FixedCols To Grid.Cols - 1
            If Mid(Grid.TextMatrix(4, CurCol), 1, 2) = "ND" And CDbl(Grid.TextMatrix(2, CurCol)) <> 0 Then
                CurRow = CurRow + 1
                AppExcel.Cells.Range("G" & Trim(CurRow)).Value = Grid.TextMatrix(5, CurCol)
                AppExcel.Cells.Range("H" & Trim(CurRow)).Value = MFNum(MSNum(Grid.TextMatrix(Grid.Rows - 1, CurCol)))
                TotalDeduc = TotalDeduc + DeformatNum(Grid.TextMatrix(Grid.Rows - 1, CurCol))
            End If
        Next CurCol
        CurRow = CurRow + 1
        AppExcel.Cells.Range("G" & Trim(CurRow)).Value = "Total:"
        AppExcel.Cells.Range("H" & Trim(CurRow)).Value = "'" & MFNum(TotalDeduc)
        AppExcel.Cells.Range("H" & Trim(StartCol + 2) & ":H" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
        AppExcel.Cells.Range("G" & Trim(CurRow) & ":H" & Trim(CurRow)).Font.Bold = True
        AppExcel.Cells.Range("G" & Trim(StartCol) & ":H" & Trim(CurRow)).Borders.LineStyle = 1

        CurRow = CurRow + 1
        ' The amount in words goes into a G:H block three rows tall with wrapping, so a long text
        ' stays inside the block.
        AppExcel.Cells.Range("G" & Trim(CurRow)).Value = NumWord(TotalDeduc)
        AppExcel.Cells.Range("G" & Trim(CurRow) & ":H" & Trim(CurRow + 2)).Merge()
        AppExcel.Cells.Range("G" & Trim(CurRow)).WrapText = True
        AppExcel.Cells.Range("G" & Trim(CurRow)).Font.Bold = True
        '=========================================Now Last Part=============================================================
        For CurCol = Grid.FixedCols To Grid.Cols - 1
            If Mid(Grid.TextMatrix(4, CurCol), 1, 2) = "ND" And CDbl(Grid.TextMatrix(2, CurCol)) <> 0 Then
                ' Worksheets.Add makes the new sheet the active one, so every AppExcel.Cells call
                ' that follows writes to this head's sheet.
                AppExcel.Worksheets.Add()
                AppExcel.Cells.Range("A4").ColumnWidth = 5
                AppExcel.Cells.Range("B4").ColumnWidth = 40
                AppExcel.Cells.Range("C4").ColumnWidth = 25
                AppExcel.Cells.Range("D4").ColumnWidth = 15

                AppExcel.Cells.Range("A1:D1").Merge()
                AppExcel.Cells.Range("A1").Value = "Transfer List For " & Trim(Grid.TextMatrix(5, CurCol))
                AppExcel.Cells.Range("A2:D2").Merge()
                AppExcel.Cells.Range("A2").Value = "Month " & Trim(strCurMon) & " " & CurYear & " "
                AppExcel.Cells.Range("A3:D3").Merge()
                AppExcel.Cells.Range("A3").Value = Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2)
                AppExcel.Cells.Range("A1:D3").HorizontalAlignment = Excel.Constants.xlCenter
                AppExcel.Cells.Range("A1:D3").Font.Size = 12
                AppExcel.Cells.Range("A1:D3").Font.Bold = True

                ' On each sheet the column headings are on row 7, the employees start at row 8,
                ' and StartCol marks the top of the bordered table.
                CurRow = 7
                StartCol = CurRow

                AppExcel.Cells.Range("A" & Trim(CurRow)).Value = "Sr.No"
                AppExcel.Cells.Range("B" & Trim(CurRow)).Value = "Employee Name"
                AppExcel.Cells.Range("C" & Trim(CurRow)).Value = "Designation"
                AppExcel.Cells.Range("D" & Trim(CurRow)).Value = "Amount"
                AppExcel.Cells.Range("A" & Trim(CurRow) & ":D" & Trim(CurRow)).Font.Bold = True

                CurCounter = 1
                TotalDeduc = 0
                For Counter = Grid.FixedRows To Grid.Rows - 2
                    ' With the box cleared, every employee is listed. With it checked, only cells
                    ' with a non-zero Val are listed, and CurCounter numbers only the listed rows.
                    If Val(Grid.TextMatrix(Counter, CurCol)) <> 0 Or chkPrintNoneZeroOlny.Checked = False Then
                        CurRow = CurRow + 1
                        AppExcel.Cells.Range("A" & Trim(CurRow)).Value = CurCounter
                        AppExcel.Cells.Range("B" & Trim(CurRow)).Value = GetEmpNameToEmpID(CLng(Grid.TextMatrix(Counter, 4)))
                        AppExcel.Cells.Range("C" & Trim(CurRow)).Value = GetEmpDesignationToEmpID(CLng(Grid.TextMatrix(Counter, 4)))
                        AppExcel.Cells.Range("D" & Trim(CurRow)).Value = MFNum(MSNum(Grid.TextMatrix(Counter, CurCol)))
                        TotalDeduc = TotalDeduc + DeformatNum(Grid.TextMatrix(Counter, CurCol))
                        CurCounter = CurCounter + 1
                    End If
                Next Counter
                CurRow = CurRow + 1
                AppExcel.Cells.Range("B" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
                AppExcel.Cells.Range("B" & Trim(CurRow)).Value = "Total:"
                AppExcel.Cells.Range("D" & Trim(CurRow)).Value = MFNum(TotalDeduc)

                AppExcel.Cells.Range("D" & Trim(StartCol) & ":D" & Trim(CurRow)).HorizontalAlignment = Excel.Constants.xlRight
                AppExcel.Cells.Range("A" & Trim(CurRow) & ":D" & Trim(CurRow)).Font.Bold = True
                AppExcel.Cells.Range("A" & Trim(StartCol) & ":D" & Trim(CurRow)).Borders.LineStyle = 1 'Border line draw
                CurRow = CurRow + 1
                AppExcel.Cells.Range("A" & Trim(CurRow)).Value = "Total In words : " & NumWord(TotalDeduc)
                AppExcel.Cells.Range("A" & Trim(CurRow)).Font.Bold = True

            End If
        Next CurCol


        ' Showing Excel last leaves the user looking at the last sheet that was added.
        AppExcel.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the union of the printed NI heads of both grids in grdPayHeads, from column 1 onward,
    ''' with the ID in row 0 and the title in row 1. Heads from the current grid come first, and
    ''' previous heads are added only if their ID is new. Each addition widens the grid by one, so a
    ''' blank column is always ready. Example: current heads A and B with previous heads A and C
    ''' give the columns A, B, C.
    ''' </summary>
    Private Sub fillGridPH()
        Dim CurCol As Long
        Dim TempCol As Long
        Dim IsFound As Boolean

        grdPayHeads.Rows = 2
        grdPayHeads.Cols = 2
        TempCol = 1

        For CurCol = Grid.FixedCols To Grid.Cols - 1
            If Mid(Grid.TextMatrix(4, CurCol), 1, 2) = "NI" And CDbl(Grid.TextMatrix(2, CurCol)) <> 0 Then
                grdPayHeads.TextMatrix(0, TempCol) = Grid.TextMatrix(0, CurCol)
                grdPayHeads.TextMatrix(1, TempCol) = Grid.TextMatrix(5, CurCol)
                grdPayHeads.Cols = grdPayHeads.Cols + 1
                TempCol = TempCol + 1
            End If
        Next CurCol
        For CurCol = GridPre.FixedCols To GridPre.Cols - 1
            If Mid(GridPre.TextMatrix(4, CurCol), 1, 2) = "NI" And CDbl(GridPre.TextMatrix(2, CurCol)) <> 0 Then
                IsFound = False
                ' The duplicate test compares trimmed IDs against every column, including the
                ' spare blank one.
                For CurPH_Col As Long = 1 To grdPayHeads.Cols - 1
                    If Trim(grdPayHeads.TextMatrix(0, CurPH_Col)) = Trim(GridPre.TextMatrix(0, CurCol)) Then
                        IsFound = True
                        Exit For
                    End If
                Next
                If IsFound = False Then
                    grdPayHeads.TextMatrix(0, TempCol) = GridPre.TextMatrix(0, CurCol)
                    grdPayHeads.TextMatrix(1, TempCol) = GridPre.TextMatrix(5, CurCol)
                    grdPayHeads.Cols = grdPayHeads.Cols + 1
                    TempCol = TempCol + 1
                End If
            End If
        Next CurCol
        ' Drops the trailing spare column but never goes below two columns.
        If grdPayHeads.Cols > 2 Then
            grdPayHeads.Cols = grdPayHeads.Cols - 1
        End If
    End Sub

    ''' <summary>
    ''' Builds the union of the employees of both grids in grdEmp, one employee per column despite
    ''' the row-style variable names: the ID in row 0 and the looked-up name in row 1. Every current
    ''' employee is added first without a duplicate test, then each previous employee whose trimmed
    ''' ID is not yet present, and the spare last column is removed as in fillGridPH.
    ''' </summary>
    Private Sub fillGridEmpID()
        Dim CurRow As Long
        Dim TempRow As Long
        Dim IsFound As Boolean

        grdEmp.Rows = 2
        grdEmp.Cols = 2
        TempRow = 1

        For CurRow = Grid.FixedRows To Grid.Rows - 2
            grdEmp.TextMatrix(0, TempRow) = Grid.TextMatrix(CurRow, 4)
            grdEmp.TextMatrix(1, TempRow) = GetEmpNameToEmpID(CLng(Grid.TextMatrix(CurRow, 4)))
            grdEmp.Cols = grdEmp.Cols + 1
            TempRow = TempRow + 1
        Next CurRow
        For CurRow = GridPre.FixedRows To GridPre.Rows - 2
            IsFound = False
            For CurEmp_Row As Long = 1 To grdEmp.Cols - 1
                If Trim(grdEmp.TextMatrix(0, CurEmp_Row)) = Trim(GridPre.TextMatrix(CurRow, 4)) Then
                    IsFound = True
                    Exit For
                End If
            Next
            If IsFound = False Then
                grdEmp.TextMatrix(0, TempRow) = GridPre.TextMatrix(CurRow, 4)
                grdEmp.TextMatrix(1, TempRow) = GetEmpNameToEmpID(CLng(GridPre.TextMatrix(CurRow, 4)))
                grdEmp.Cols = grdEmp.Cols + 1
                TempRow = TempRow + 1
            End If
        Next CurRow
        If grdEmp.Cols > 2 Then
            grdEmp.Cols = grdEmp.Cols - 1
        End If
    End Sub

    ''' <summary>
    ''' Returns through the ByRef arguments the amount of one head for one employee in each grid. It
    ''' finds the first row with a matching ID, then the first column whose row-0 ID matches, and
    ''' leaves 0 when the employee or the head is absent. Example: an employee with 3000 who appears
    ''' only in the current bill gives CurAmt 3000 and PreAmt 0, so a difference of 3000 is listed.
    ''' </summary>
    Private Sub GetDifference(ByVal empID As Long, ByVal PayHeadID As String, ByRef CurAmt As Double, ByRef PreAmt As Double)
        Dim CurRow, CurCol As Long
        'First search for current amount
        CurAmt = 0
        For CurRow = Grid.FixedRows To Grid.Rows - 2
            ' The ID cell is converted with CDbl, so the text in column 4 is compared numerically
            ' with empID.
            If CDbl(Grid.TextMatrix(CurRow, 4)) = empID Then
                For CurCol = Grid.FixedCols To Grid.Cols - 1
                    If Trim(Grid.TextMatrix(0, CurCol)) = Trim(PayHeadID) Then
                        CurAmt = DeformatNum(Grid.TextMatrix(CurRow, CurCol))
                        Exit For
                    End If
                Next CurCol
                Exit For
            End If
        Next CurRow
        'Next Search for Previous Amount
        PreAmt = 0
        For CurRow = GridPre.FixedRows To GridPre.Rows - 2
            If CDbl(GridPre.TextMatrix(CurRow, 4)) = empID Then
                For CurCol = GridPre.FixedCols To GridPre.Cols - 1
                    If Trim(GridPre.TextMatrix(0, CurCol)) = Trim(PayHeadID) Then
                        PreAmt = DeformatNum(GridPre.TextMatrix(CurRow, CurCol))
                        Exit For
                    End If
                Next CurCol
                Exit For
            End If
        Next CurRow
    End Sub
End Class
