' Builds, reloads, modifies, deletes and prints monthly pay bills. The user picks a month, year
' and pay rule for a new bill, or an existing bill ID, reviews per-employee attendance in
' frmAttendanceSheet, and clicks Show Bill to build a grid of employees by pay heads through
' SetGrid and FillGrid. Any change to those inputs rebuilds the attendance list, hides the bill
' grid and disables saving, so a bill must be shown again before SaveData will write it. The bill
' grid keeps its settings in hidden rows 0 to 4 (pay head key, total flag, width, ND, head type)
' and in hidden columns 2 to 4 (days present, attendance ratio, employee ID); saving and the
' PrintPage handler both read them. SaveData writes everything in one OleDb transaction and then
' reopens the form, while printing keeps its row cursor, page number and page totals in form
' fields between PrintPage calls.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Public Class frmPayBill
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Operation code read by SaveData and FillGrid: 1 is a new bill, 2 modify, 3 delete (set by
    ''' Ctrl+D), and 5 blocks saving altogether. The radio buttons set 1 or 2, and a refused or
    ''' declined delete falls back to the mode of the checked radio button.
    ''' </summary>
    Public byteOperation As Byte
    ''' <summary>
    ''' Permission flags for this screen; each gate compares one flag with "Y" before display, add,
    ''' modify, delete or print.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(930)
    ''' <summary>
    ''' Month and year to open on, set before the form loads; when both are zero, Load substitutes
    ''' the month before G__CUR_DATE.
    ''' </summary>
    Public byteMonthNumber As Byte
    Public intYear As Integer
    ''' <summary>
    ''' Set by any edit of txtYear and cleared on leaving it, so the attendance list is rebuilt once
    ''' per real year change rather than on every loss of focus.
    ''' </summary>
    Dim YearChanged As Boolean

    ''' <summary>
    ''' Guard that stops the SelectedValueChanged and CheckedChanged handlers from rebuilding lists
    ''' while the code itself sets combo text or radio buttons. It must be False around such
    ''' assignments and True again afterwards.
    ''' </summary>
    Dim WantChange As Boolean
    ''' <summary>
    ''' Bill ID being saved: a freshly generated one for a new bill, or the selected reference ID
    ''' otherwise.
    ''' </summary>
    Dim NewBillID As String

    ''' <summary>
    ''' Print helper that tracks the current print position: PrintField lays fields from left to
    ''' right, NewLine moves down, and CurLine gives the resulting Y.
    ''' </summary>
    Dim prnObj As New CommonLibrary.PrintReport
    'Variables for calculating grid rows and columns
    Dim Page As Long
    Dim MyFont, MyTempFont As Font
    Dim IsReportHeader, IsPageHeader, IsReportFooter, IsPageFooter As Boolean
    Dim LinePerPage, YCo_ordinate, LeftMarg, RightMarg, HeightOfNextLine As Single
    Dim LeftAline, CenterAline, RightAline As New StringFormat
    ''' <summary>
    ''' Set to 1 while a print job is in progress; PD_PrintPage sets it to 2 at the end of the
    ''' report and then back to 1, so the next job starts over.
    ''' </summary>
    Dim RepSection As Byte
    Dim MyConnG As Object = New OleDbConnection
    Dim strCond, strFixCond As String
    Dim AligmentPara As Byte
    Dim VLine_Y1, VLine_Y2 As Single
    Dim VLine_X, VLine_XL As Single
    ''' <summary>
    ''' Per-column page totals, indexed by grid column. PrintReport re-dimensions the array to the
    ''' column count before each job, and the page header clears it, so each page shows only its own
    ''' sums.
    ''' </summary>
    Dim PGTot(5) As Double
    ''' <summary>
    ''' Name of the print setup environment: the bill's own ID when a stored setup exists for it, or
    ''' else the shared "Detail Pay Bill" setup.
    ''' </summary>
    Dim strPrintSetupSource As String
    ''' <summary>
    ''' Divisor that turns grid column widths (row 2) into print widths. A column 1200 wide with a
    ''' ratio of 12 prints 100 units wide, and the line-drawing code adds 5 more between columns.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    ''' <summary>
    ''' Calendar days of the selected month, recalculated in SetGridOfAttendanceSheet and again in
    ''' SaveData before it is stored with each employee row.
    ''' </summary>
    Dim DaysInMonth As Byte

    'Variable For Generating Grid
    Dim iRR, iCC As Integer

    ''' <summary>
    ''' Column setting dialog whose grid supplies the pay heads of the current rule or bill.
    ''' RefreshPHList reloads it, and SetGrid turns each of its rows into a bill column.
    ''' </summary>
    Dim frmObjPHHeads As frmColumnSetting
    ''' <summary>
    ''' Head names loaded by PrintHeaderFooter from the bill or the pay rule and written back into
    ''' PS_PayBill by SaveData.
    ''' </summary>
    Dim strGPFHead, strLoanRecoveryHead, strTaxDeductionHead, strNetAmtHead As String

    Dim strCat As String

    ''' <summary>
    ''' Fills the selectors, picks the default month, works out whether that month already has a
    ''' bill, and then loads the pay heads and the attendance list. The bill grid itself is built
    ''' only when Show Bill is clicked.
    ''' </summary>
    Private Sub frmPayBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyConn As Object = New OleDbConnection
        With MyConn
            .ConnectionString = ConString
            .Open()
        End With

        ' Kept False while the combos get their first values, so their change handlers do not
        ' query with half-filled selectors.
        WantChange = False
        ' With no month passed in, the form opens on the previous month: month 1 becomes month 12
        ' of the year before, and any other month number simply drops by one.
        If byteMonthNumber = 0 And intYear = 0 Then
            byteMonthNumber = Month(G__CUR_DATE)
            intYear = Year(G__CUR_DATE)
            If byteMonthNumber = 1 Then
                byteMonthNumber = 12
                intYear -= 1
            Else
                byteMonthNumber -= 1
            End If
        End If
        cmbMonth.Text = GetMonthName(byteMonthNumber)
        txtYear.Text = intYear

        Me.MdiParent = MDIParent1

        ' Bill IDs come newest first, so the first item is the latest bill and becomes the default
        ' selection; with no bills the combo stays empty.
        Dim MyCom As New OleDbCommand("Select PayBillID From PS_PayBill Order By PayBillID DESC", MyConn)
        Dim MyRead As OleDbDataReader = MyCom.ExecuteReader
        While MyRead.Read
            cmbReferenceID.Items.Add(Trim(MyRead.GetString(0)))
        End While
        If cmbReferenceID.Items.Count > 0 Then cmbReferenceID.Text = cmbReferenceID.Items(0)
        MyCom = Nothing
        MyCom = New OleDbCommand("Select Distinct PayRuleID From PS_PayRule Order By PayRuleID DESC", MyConn)
        MyRead = MyCom.ExecuteReader
        While MyRead.Read
            cmbPayRuleID.Items.Add(Trim(MyRead.GetString(0)))
        End While
        If cmbPayRuleID.Items.Count > 0 Then cmbPayRuleID.Text = cmbPayRuleID.Items(0)
        MyCom = Nothing

        WantChange = True


        ' One ticked row for each distinct employee category; the ticked categories limit which
        ' employees a new bill lists.
        MyCom = New OleDbCommand("Select Distinct Category From PS_Employee", MyConn)
        MyRead = MyCom.ExecuteReader
        GridC.RowCount = 0
        Do While MyRead.Read
            GridC.RowCount = GridC.RowCount + 1
            GridC.Item(0, GridC.RowCount - 1).Value = True
            GridC.Item(1, GridC.RowCount - 1).Value = MyRead.GetString(0)
        Loop

        MyCom = Nothing
        MyRead = Nothing

        'Finding Bill Is Already Generated Or Not For Selected Month
        MyCom = New OleDbCommand("Select PayBillID From PS_PayBill Where P_Year=? And P_Mon=?", MyConn)
        ' If a bill already exists for the default month, the form opens it in modify mode;
        ' otherwise it opens in new-bill mode.
        MyCom.Parameters.Add(New OleDbParameter("@P_Year", intYear))
        MyCom.Parameters.Add(New OleDbParameter("@P_Mon", byteMonthNumber))
        MyRead = MyCom.ExecuteReader
        ' WantChange stays False while the radio buttons change, because their handlers would call
        ' RefreshPHList before frmObjPHHeads is created below.
        WantChange = False
        If MyRead.Read Then
            cmbReferenceID.Text = Trim(MyRead.GetString(0))
            rbOldBill.Checked = True
        Else
            rbNewBill.Checked = True
        End If
        WantChange = True
        MyCom = Nothing
        MyRead = Nothing
        MyConn.Close()

        ' The column dialog is created here and loaded by RefreshPHList according to the radio
        ' button set above. The attendance list is built next, so its rows match the chosen bill
        ' or rule.
        frmObjPHHeads = New frmColumnSetting
        RefreshPHList()
        SetGridOfAttendanceSheet()
        YearChanged = False
    End Sub

    ''' <summary>
    ''' Builds and fills the bill grid from the current attendance list; for a new bill, a
    ''' retirement message for the chosen month is shown first.
    ''' </summary>
    Private Sub cmdShowBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowBill.Click
        If rbNewBill.Checked = True Then
            MsgBox(getRetirementMsg(CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text)))
        End If

        SetGrid()

        ' The optional Remark column is added after the grid is filled. Its type is "S__", so
        ' SaveData skips it; its width of 1200 makes it print; and its caption goes in row 5, the
        ' row printed as the heading.
        If chkIsRemarkCol.Checked = True Then
            Grid.Cols = Grid.Cols + 1
            Grid.set_TextMatrix(5, Grid.Cols - 1, "Remark")
            Grid.set_TextMatrix(2, Grid.Cols - 1, 1200)
            Grid.set_TextMatrix(4, Grid.Cols - 1, "S__")
        End If
    End Sub

    Private Sub frmPayBill_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KC As Short = Asc(e.KeyChar)
        ' Esc closes the form. Enter moves to the next control, except inside TxtTemp, where it
        ' would leave the cell being typed.
        If KC = 27 Then  'for Esc 
            ExitPoint()
        ElseIf KC = 13 And Not Me.ActiveControl.Name = TxtTemp.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KC)
        If KC = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmPayBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim MyKey As Short
        Dim MyShift As Short
        MyKey = e.KeyCode
        ' Integer division by &H10000 leaves only the modifier bits: Ctrl alone gives 2, while
        ' Ctrl+Shift gives 3 and does not match.
        MyShift = e.KeyData \ &H10000

        'Key Ctrl S Save Data
        If MyKey = vbKeyS And MyShift = 2 And Not byteOperation = 5 And Not Me.ActiveControl.Name = txtYear.Name Then
            ' Ctrl+S saves in the current mode. Both shortcuts are ignored in mode 5 and while
            ' txtYear has focus.
            e.SuppressKeyPress = True
            SaveData()
            'Key Ctrl D Delete Operation
        ElseIf MyKey = vbKeyD And MyShift = 2 And Not byteOperation = 5 And Not Me.ActiveControl.Name = txtYear.Name Then
            ' Ctrl+D switches to delete mode before SaveData runs; SaveData restores the
            ' radio-button mode if the delete is refused or declined.
            byteOperation = 3
            e.SuppressKeyPress = True
            SaveData()
        End If
    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Dim KC As Short = Asc(e.KeyChar)
        ' If GetDigit leaves the key code at 0, the keystroke is discarded below.
        GetDigit(txtYear.Text, KC, CommonLibrary.Mode.Unsignedint)
        e.KeyChar = Chr(KC)
        If KC = 0 Then e.Handled = True
    End Sub


    Private Sub txtYear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYear.TextChanged
        YearChanged = True
    End Sub

    ''' <summary>
    ''' A blank year falls back to the year of G__CUR_DATE. The attendance list is rebuilt only when
    ''' the text actually changed and the handlers are enabled.
    ''' </summary>
    Private Sub txtYear_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        If Trim(txtYear.Text) = "" Then txtYear.Text = Year(G__CUR_DATE)
        If WantChange = True And YearChanged = True Then
            SetGridOfAttendanceSheet()
        End If
        YearChanged = False
    End Sub

    ''' <summary>
    ''' A different month brings different attendance and possibly employees who are already paid,
    ''' so the list is rebuilt.
    ''' </summary>
    Private Sub cmbMonth_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbMonth.SelectedValueChanged
        If WantChange = True Then
            SetGridOfAttendanceSheet()

        End If
    End Sub


    ''' <summary>
    ''' Ticking or unticking a category changes which employees a new bill lists.
    ''' </summary>
    Private Sub GridC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridC.CellEndEdit
        SetGridOfAttendanceSheet()
    End Sub

    ''' <summary>
    ''' After attendance is edited, the shown bill is out of date, so the grid is hidden and saving
    ''' is disabled until Show Bill rebuilds it.
    ''' </summary>
    Private Sub cmdAttendanceSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAttendanceSheet.Click
        frmAttendanceSheet.ShowDialog()
        Grid.Visible = False
        GroupBox3.Enabled = False
        cmdSave.Enabled = False
    End Sub
    ''' <summary>
    ''' Rebuilds the attendance sheet grid (employee, name, designation, days in month, days
    ''' present, pay tick) for the selected month. It also hides the bill grid, so an outdated bill
    ''' cannot be saved.
    ''' </summary>
    Private Sub SetGridOfAttendanceSheet()
        Dim Myconn As Object = New OleDbConnection
        Dim MyCom As OleDbCommand
        Dim MyRead As OleDbDataReader
        Dim MyCom1 As OleDbCommand
        Dim MyRead1 As OleDbDataReader
        Dim P_Year As Integer
        Dim P_Mon As Byte
        Dim EmpId As Long
        Dim I, J As Integer

        Grid.Visible = False
        GroupBox3.Enabled = False
        cmdSave.Enabled = False

        With Myconn
            .ConnectionString = ConString
            .Open()
        End With

        With frmAttendanceSheet
            .lblMonth.Text = cmbMonth.Text
            .lblYear.Text = txtYear.Text
            P_Mon = GetMonthNumber(cmbMonth.Text)
            ' Calendar length of the chosen month, for example 29 for month 2 of a leap year; it
            ' becomes each row's default days in month.
            DaysInMonth = System.DateTime.DaysInMonth(CInt(txtYear.Text), P_Mon)
            .Grid1.Columns(0).Width = 80
            .Grid1.Columns(1).Width = 220
            .Grid1.Columns(2).Width = 130
            .Grid1.Columns(3).Width = 60
            .Grid1.Columns(4).Width = 70

            If rbNewBill.Checked = True Then 'For  New Bill
                ' Category IN list, seeded with a placeholder so the SQL stays valid when no
                ' category is ticked. Names are quoted with doubled apostrophes, so ticking A and
                ' B gives 'NoData1','A','B'.
                Dim strTemp As String = "'NoData1'"
                strCat = ""
                For I = 0 To GridC.RowCount - 1
                    If GridC.Item(0, I).Value = True Then
                        strTemp = strTemp + ",'" + Replace(Trim(GridC.Item(1, I).Value), "'", "''") + "'"
                        If Trim(strCat) = "" Then
                            strCat = Trim(GridC.Item(1, I).Value)
                        Else
                            strCat = strCat + "/" + Trim(GridC.Item(1, I).Value) + " "
                        End If

                    End If
                Next

                ' Employees of the selected pay rule whose category is ticked, in the rule's
                ' sequence order.
                MyCom = New OleDbCommand("Select Emp_ID From PS_PayRule_Employee Where PayRuleID=? And Emp_ID In(Select Emp_ID From PS_Employee Where Category In(" + strTemp + ")) Order By SeqNo", Myconn)
                MyCom.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                MyRead = MyCom.ExecuteReader
                .Grid1.RowCount = 0
                J = Grid.FixedCols
                While MyRead.Read
                    .Grid1.RowCount = .Grid1.RowCount + 1
                    .Grid1.Item(0, .Grid1.RowCount - 1).Value = MyRead.GetInt64(0) 'EmpId
                    .Grid1.Item(1, .Grid1.RowCount - 1).Value = GetEmployeeNameToID(MyRead.GetInt64(0))
                    .Grid1.Item(2, .Grid1.RowCount - 1).Value = GetEmployeeDesignation(MyRead.GetInt64(0))
                    .Grid1.Item(3, .Grid1.RowCount - 1).Value = DaysInMonth

                    '4th Field Will Have Count Of The Employee Is Present In This Month
                    .Grid1.Item(4, .Grid1.RowCount - 1).Value = GetDaysPresent(MyRead.GetInt64(0), P_Mon, CInt(txtYear.Text))

                    'If Perticular Employee Is To Be Pay Then Check Mark Is On This Cell.
                    .Grid1.Item(5, .Grid1.RowCount - 1).Value = True

                    ' A saved attendance row for this employee and month that belongs to a real
                    ' bill (not the 'ForNewBill' attendance entry) means the employee was already
                    ' paid this month. The saved days are shown read-only and the pay tick is
                    ' cleared and locked, so SetGrid leaves the employee out.
                    MyCom1 = New OleDbCommand("Select DaysInMonth,DaysPresent From PS_PayBillEmpDetails Where EmpID=? And P_Year=? And P_Mon=? And PayBillID<>'ForNewBill'", Myconn)
                    MyCom1.Parameters.Add(New OleDbParameter("@EmpID", MyRead.GetInt64(0)))
                    MyCom1.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
                    MyCom1.Parameters.Add(New OleDbParameter("@P_Mon", P_Mon))
                    MyRead1 = MyCom1.ExecuteReader
                    If MyRead1.Read Then
                        .Grid1.Item(3, .Grid1.RowCount - 1).Value = MyRead1.GetByte(0)
                        .Grid1.Item(3, .Grid1.RowCount - 1).ReadOnly = True

                        .Grid1.Item(4, .Grid1.RowCount - 1).Value = MyRead1.GetByte(1)
                        .Grid1.Item(4, .Grid1.RowCount - 1).ReadOnly = True

                        .Grid1.Item(5, .Grid1.RowCount - 1).Value = False
                        .Grid1.Item(5, .Grid1.RowCount - 1).ReadOnly = True
                    End If
                    MyCom1 = Nothing
                    MyRead1 = Nothing
                End While

            Else 'For Old Bill
                ' An existing bill lists exactly the employees saved with it, in saved order, with
                ' their stored days and all of them ticked.
                MyCom = New OleDbCommand("Select EmpID,DaysInMonth,DaysPresent From PS_PayBillEmpDetails Where PayBillID=? Order By SeqNo", Myconn)
                MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceID.Text)))
                MyRead = MyCom.ExecuteReader
                .Grid1.RowCount = 0
                J = Grid.FixedCols
                While MyRead.Read
                    .Grid1.RowCount = .Grid1.RowCount + 1
                    .Grid1.Item(0, .Grid1.RowCount - 1).Value = MyRead.GetInt64(0)
                    .Grid1.Item(1, .Grid1.RowCount - 1).Value = GetEmployeeNameToID(MyRead.GetInt64(0))
                    .Grid1.Item(2, .Grid1.RowCount - 1).Value = GetEmployeeDesignation(MyRead.GetInt64(0))
                    .Grid1.Item(3, .Grid1.RowCount - 1).Value = MyRead.GetByte(1)
                    .Grid1.Item(4, .Grid1.RowCount - 1).Value = MyRead.GetByte(2)
                    .Grid1.Item(5, .Grid1.RowCount - 1).Value = True
                End While
            End If


        End With
        MyCom = Nothing
        Myconn.Close()
    End Sub

    ''' <summary>
    ''' Builds the bill grid. Hidden header rows 0 to 4 and columns 0 to 4 carry the data used for
    ''' filling, saving and printing; row 5 holds the visible captions; and column 5 is Sr. No. One
    ''' column follows for each pay head and one row for each ticked employee, plus a final total
    ''' row.
    ''' </summary>
    Private Sub SetGrid()
        Dim MyConn As Object = New OleDbConnection
        With MyConn
            .ConnectionString = ConString
            .Open()
        End With
        Dim I, J As Integer

        Grid.Visible = True
        GroupBox3.Enabled = True
        cmdSave.Enabled = True

        ' Clear empties every cell before the grid is resized to six header rows and six leading
        ' columns.
        Grid.Clear()
        Grid.Cols = 6
        Grid.Rows = 6
        ' Zero heights and widths hide the data rows and columns while their values stay readable
        ' through TextMatrix.
        Grid.set_RowHeight(0, 0)
        Grid.set_RowHeight(1, 0)
        Grid.set_RowHeight(2, 0)
        Grid.set_RowHeight(3, 0)
        Grid.set_RowHeight(4, 0)
        Grid.set_RowHeight(5, 800)
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 800)

        Dim MyCom As OleDbCommand
        Dim MyRead As OleDbDataReader
        Dim DaysInMonth, DaysPresent As Byte
        Dim RowNum As Double
        Dim P_Mon As Byte

        ' For an existing bill, its stored year and month replace the selectors, with WantChange
        ' off so this does not rebuild the attendance list, and its foot note is loaded.
        If rbOldBill.Checked = True Then
            MyCom = New OleDbCommand("Select P_Year,P_Mon,BillNote From PS_PayBill Where PayBillID=?", MyConn)
            MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceID.Text)))
            MyRead = MyCom.ExecuteReader
            If MyRead.Read Then
                WantChange = False
                txtYear.Text = MyRead.GetInt16(0)
                P_Mon = MyRead.GetInt16(1)
                cmbMonth.Text = CommonLibrary.GetMonthName(P_Mon)
                WantChange = True
                txtFootNote.Text = Trim(MyRead.GetString(2))
            End If
            MyCom = Nothing
            MyRead = Nothing
        End If
        'Creating Sr. No Column
        Dim NewBillSrNo As Integer
        ' A new bill continues the month's serial numbering after any bills already saved for that
        ' month.
        NewBillSrNo = GetNewBillStartSrNo()
        With Grid
            .set_TextMatrix(5, 5, "Sr. No.")
            .set_TextMatrix(2, 5, 500)
            .set_TextMatrix(4, 5, "S__")
            For I = 0 To frmAttendanceSheet.Grid1.RowCount - 1
                ' Only ticked attendance rows become bill rows. Column 4 holds the employee ID,
                ' column 2 the days present and column 3 the attendance ratio.
                If frmAttendanceSheet.Grid1.Item(5, I).Value = True Then
                    .Rows = .Rows + 1
                    .set_TextMatrix(.Rows - 1, 4, frmAttendanceSheet.Grid1.Item(0, I).Value) 'EmpId
                    .set_TextMatrix(.Rows - 1, 2, frmAttendanceSheet.Grid1.Item(4, I).Value) 'Days Present
                    ' Attendance ratio used by the pay head calculations: 15 days present out of
                    ' 30 gives 0.5.
                    RowNum = frmAttendanceSheet.Grid1.Item(4, I).Value / frmAttendanceSheet.Grid1.Item(3, I).Value
                    .set_TextMatrix(.Rows - 1, 3, RowNum)

                    ' An existing bill keeps each employee's stored serial number; a new bill
                    ' numbers its rows consecutively from the start number.
                    If rbOldBill.Checked = True Then
                        .set_TextMatrix(.Rows - 1, 5, GetSrNoOfEmp(Trim(cmbReferenceID.Text), frmAttendanceSheet.Grid1.Item(0, I).Value))
                    Else
                        .set_TextMatrix(.Rows - 1, 5, NewBillSrNo)
                        NewBillSrNo = NewBillSrNo + 1
                    End If

                End If
            Next
            'Setting Column Of Fixed Heads
            For I = 0 To frmObjPHHeads.Grid.RowCount - 1
                ' Each pay head row of the column dialog becomes one column: row 0 is the key used
                ' for lookups and saving, row 1 the total flag, row 2 the width, row 3 ND, row 4
                ' the head type, and row 5 the value printed as the column heading.
                .Cols = .Cols + 1
                .set_TextMatrix(0, .Cols - 1, frmObjPHHeads.Grid.Item(1, I).Value) 'Head Title
                .set_TextMatrix(1, .Cols - 1, IIf(frmObjPHHeads.Grid.Item(4, I).Value = True, "Y", "N")) 'Is print Col. Total
                .set_TextMatrix(2, .Cols - 1, frmObjPHHeads.Grid.Item(3, I).Value) 'Col width
                .set_TextMatrix(3, .Cols - 1, frmObjPHHeads.Grid.Item(7, I).Value) 'ND
                .set_TextMatrix(4, .Cols - 1, frmObjPHHeads.Grid.Item(6, I).Value) 'SHT
                .set_TextMatrix(5, .Cols - 1, frmObjPHHeads.Grid.Item(2, I).Value) 'PH Sr. No.
                ' Heads not printed in the bill get width 0, both on screen and in row 2; printing
                ' skips zero-width columns, and SaveData stores IsPrintInPayBill as N for them.
                If frmObjPHHeads.Grid.Item(5, I).Value = True Then
                    .set_ColWidth(.Cols - 1, frmObjPHHeads.Grid.Item(3, I).Value) 'Print In PayBill Is True
                    .set_TextMatrix(2, .Cols - 1, frmObjPHHeads.Grid.Item(3, I).Value) 'Col width
                Else
                    .set_ColWidth(.Cols - 1, 0) 'Print In PayBill Is False
                    .set_TextMatrix(2, .Cols - 1, 0) 'Col width
                End If

            Next
        End With

        MyCom = Nothing
        MyConn.Close()
        ' With no pay head columns the form closes. With no payable employees the empty grid stays
        ' shown. Otherwise a total row is appended and the grid is filled.
        If Grid.Cols <= Grid.FixedCols Then
            MsgBox("No any Pay Head is set in the selected Rule ID.", MsgBoxStyle.Critical)
            ExitPoint()
        ElseIf Grid.Rows <= Grid.FixedRows Then
            ' Reached when every listed employee was unticked or locked out because they were
            ' already paid in another bill of the month.
            MsgBox("There Are No Remaining Employees For Pay, In The Selected Rule ID For The The Selected Month.", MsgBoxStyle.Critical)
        Else
            ' The extra last row is the total row. The fill and save loops stop at Rows - 2 to
            ' exclude it, and CalculateColumnTotal writes into it.
            Grid.Rows = Grid.Rows + 1
            Grid.set_TextMatrix(Grid.Rows - 1, Grid.FixedCols, "TOTAL :->")
            ' Row 6 is the first employee row, because rows 0 to 5 are header rows.
            Grid.Row = 6
            Grid.Col = 5
            Grid.Col = 6
            TxtTemp.Text = ""

            FillGrid()

        End If
    End Sub

    ''' <summary>
    ''' Fills each employee cell from the current pay rule. "S__" heads get text values, and "SB_"
    ''' (blank) heads start empty for manual entry. Every other head is calculated with the
    ''' employee's attendance ratio from column 3 and shown with two decimals.
    ''' </summary>
    Private Sub FillGridByNewData()
        Dim StrValue As String
        Dim DblData As Double
        Dim I, J As Integer
        For I = Grid.FixedRows To Grid.Rows - 2
            For J = Grid.FixedCols To Grid.Cols - 1
                If Trim(Grid.get_TextMatrix(4, J)) = "S__" Then 'This Would Be HeadID
                    StrValue = GetPayHeadStringValue(Trim(Grid.get_TextMatrix(0, J)), CLng(Grid.get_TextMatrix(I, 4)), CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text), cmbPayRuleID.Text)
                    Grid.set_TextMatrix(I, J, Trim(StrValue))
                ElseIf Trim(Grid.get_TextMatrix(4, J)) = "SB_" Then 'This Would Be Blank PH Type
                    Grid.set_TextMatrix(I, J, "")
                Else
                    DblData = GetPayHeadValue(Trim(Grid.get_TextMatrix(0, J)), CLng(Grid.get_TextMatrix(I, 4)), CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text), cmbPayRuleID.Text, CDbl(Grid.get_TextMatrix(I, 3)))
                    Grid.set_TextMatrix(I, J, FormatNum(DblData, 2))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Refills an existing bill from its stored data. Text heads are filled as for a new bill,
    ''' blank heads come from their saved entries, and other heads come from the stored amounts, so
    ''' attendance is not applied again.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim StrValue As String
        Dim DblData As Double
        Dim I, J As Integer
        For I = Grid.FixedRows To Grid.Rows - 2
            For J = Grid.FixedCols To Grid.Cols - 1
                If Trim(Grid.get_TextMatrix(4, J)) = "S__" Then 'This Would Be HeadID
                    StrValue = GetPayHeadStringValue(Trim(Grid.get_TextMatrix(0, J)), CLng(Grid.get_TextMatrix(I, 4)), CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text), cmbPayRuleID.Text)
                    Grid.set_TextMatrix(I, J, Trim(StrValue))
                ElseIf Trim(Grid.get_TextMatrix(4, J)) = "SB_" Then 'This Would Be Blank PH Type
                    StrValue = GetBlankPHTypeValue(Trim(Grid.get_TextMatrix(0, J)), CLng(Grid.get_TextMatrix(I, 4)), CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text))
                    Grid.set_TextMatrix(I, J, Trim(StrValue))
                Else 'In Else Condition PH Type Consider As Simple Type
                    DblData = GetPayHeadOldValue(Trim(Grid.get_TextMatrix(0, J)), CLng(Grid.get_TextMatrix(I, 4)), CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text))
                    Grid.set_TextMatrix(I, J, FormatNum(DblData, 2))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads the bill title, the foot note and the GPF, loan recovery, tax deduction and net amount
    ''' head names. They come from the saved bill when modifying, or from the pay rule (with an
    ''' empty foot note) for a new bill.
    ''' </summary>
    Private Sub PrintHeaderFooter()
        Dim MyConn As Object = New OleDbConnection
        With MyConn
            .ConnectionString = ConString
            .Open()
        End With
        Dim MyCom As OleDbCommand
        Dim MyRead As OleDbDataReader

        If rbOldBill.Checked = True Then
            MyCom = New OleDbCommand("Select PayBillTitle,BillNote,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayBill Where PayBillID=?", MyConn)
            MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(cmbReferenceID.Text)))
            MyRead = MyCom.ExecuteReader
            If MyRead.Read Then
                txtTitle.Text = Trim(MyRead.GetString(0))
                txtFootNote.Text = Trim(MyRead.GetString(1))
                strGPFHead = Trim(MyRead.GetString(2))
                strLoanRecoveryHead = Trim(MyRead.GetString(3))
                strTaxDeductionHead = Trim(MyRead.GetString(4))
                strNetAmtHead = Trim(MyRead.GetString(5))
            End If
        Else
            MyCom = New OleDbCommand("Select PayBillTitle,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayRule Where PayRuleID=?", MyConn)
            MyCom.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
            MyRead = MyCom.ExecuteReader
            If MyRead.Read Then
                txtTitle.Text = Trim(MyRead.GetString(0))
                txtFootNote.Text = ""
                strGPFHead = Trim(MyRead.GetString(1))
                strLoanRecoveryHead = Trim(MyRead.GetString(2))
                strTaxDeductionHead = Trim(MyRead.GetString(3))
                strNetAmtHead = Trim(MyRead.GetString(4))
            End If
        End If
        MyCom = Nothing
        MyConn.Close()
    End Sub

    ''' <summary>
    ''' Fills the total row with column sums for heads flagged "Y" in row 1 whose type does not
    ''' begin with S; for example, cells of 1200.00 and 800.50 total 2000.50.
    ''' </summary>
    Private Sub CalculateColumnTotal()
        Dim TotalValue As Double = 0
        Dim J, I As Integer
        For J = Grid.FixedCols To Grid.Cols - 1
            If Trim(Grid.get_TextMatrix(1, J)) = "Y" And Not Mid(Grid.get_TextMatrix(4, J), 1, 1) = "S" Then 'Mid(Grid.get_TextMatrix(4, J), 1, 1) It Will Check The First Char Of PH Type For Non Sum type. If First Char Is 'S' Than It Is Not Sum Type.
                TotalValue = 0
                ' Sums the employee rows only, stopping before the total row itself.
                For I = Grid.FixedRows To Grid.Rows - 2
                    TotalValue += DeformatNum(Grid.get_TextMatrix(I, J))
                Next
                Grid.set_TextMatrix(Grid.Rows - 1, J, FormatNum(TotalValue, 2))
            End If
        Next
    End Sub

    Private Sub FillGrid()

        If Not Perm.Display = "Y" Then
            MsgBox("You are not authorised to display the Pay Bill.", vbInformation)
            Exit Sub
        End If

        ' Order matters: the head names and title load first, then the cells, and the totals come
        ' last because they sum the filled cells.
        ShowWaitWindow()

        PrintHeaderFooter()

        ' Mode 1 calculates fresh values; modify and delete reload the stored ones.
        If byteOperation = 1 Then
            FillGridByNewData()
        Else
            FillGridByOldData()
        End If

        CalculateColumnTotal()
        HideWaitWindow()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the current operation in one transaction. Modify deletes the bill's header and detail
    ''' rows and reinserts them from the grid. Delete also removes the bill's layout, print setup
    ''' and attendance rows and clears its NPS link. New inserts everything under a freshly
    ''' generated ID.
    ''' </summary>
    Private Sub SaveData()
        ' Each operation needs its own permission flag. A refused delete restores the radio-button
        ' mode, so the next save does not still delete.
        If Not Perm.AddNew = "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to generate Pay Bill.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not Perm.Modify = "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify Pay Bill.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not Perm.Delete = "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete Pay Bill.", MsgBoxStyle.Information)
            If rbNewBill.Checked = True Then byteOperation = 1 Else byteOperation = 2
            Exit Sub
        End If

        If byteOperation = 5 Then
            Exit Sub
        End If

        ' The grid is visible only after Show Bill, so nothing is saved from a stale or unbuilt
        ' bill.
        If Grid.Visible = False Then Exit Sub

        ' Recomputed here because it is stored with each employee's attendance row, for example 31
        ' for month 1.
        DaysInMonth = System.DateTime.DaysInMonth(CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text))

        Dim MyConn As Object = New OleDbConnection
        Dim MyCom As OleDbCommand

        ' The ID is generated before any row is written, so its number reflects only the bills
        ' already saved for the month.
        If rbNewBill.Checked = True Then
            NewBillID = GetNewBillReferenceID()
        Else
            NewBillID = cmbReferenceID.Text
        End If

        With MyConn
            .ConnectionString = ConString
            .Open()
        End With


        ' Every early exit taken after this point closes the connection that was just opened.
        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", MsgBoxStyle.Critical)
            txtYear.Focus()
            MyConn.Close()
            Exit Sub
        End If

        ' Only a bill of the latest saved month may be deleted; a refused delete returns to the
        ' radio-button mode.
        If byteOperation = 3 Then
            If IsLastPayBill(CInt(txtYear.Text), GetMonthNumber(cmbMonth.Text)) = False Then
                MsgBox("Year Can Only Delete The Last Pay Bill.", MsgBoxStyle.Critical)
                txtYear.Focus()
                MyConn.Close()
                If rbNewBill.Checked = True Then byteOperation = 1 Else byteOperation = 2
                Exit Sub
            End If
        End If

        ' Work continues only when MYQUIT is 1 after ShowQuit returns.
        ShowQuit(byteOperation)

        If MYQUIT = 1 Then

            ' Users whose type is not "A" cannot save or delete months on or before the admin lock
            ' date. With a lock in month 6 of a year, months 1 to 6 of that year and every earlier
            ' year are refused, and month 7 is allowed.
            If Trim(G__CURRENT_UTYPE) <> "A" Then
                If Integer.Parse(txtYear.Text) <= G__ADMIN_LOCK_DATE.Year Then
                    If Integer.Parse(txtYear.Text) < G__ADMIN_LOCK_DATE.Year Or GetMonthNumber(cmbMonth.Text) <= G__ADMIN_LOCK_DATE.Month Then
                        MsgBox("You Can't Generate Or Delete The Bill Before The Admin Lock Date. Meet administrator to unlock it.", MsgBoxStyle.Critical)
                        MyConn.Close()
                        Exit Sub
                    End If
                End If
            End If


            '*************WORK STARTES HERE***************

            Dim MyTran As OleDbTransaction = MyConn.BeginTransaction
            ' Records that the commit has happened, so a failure in the later pay history step
            ' neither rolls back nor reports the save as lost.
            Dim Committed As Boolean = False
            Try
                ' Both modify and delete first remove the bill's header, amount rows and
                ' blank-head entries; modify then writes them again.
                If byteOperation = 2 Or byteOperation = 3 Then
                    MyCom = New OleDbCommand("Delete From PS_PayBill Where PayBillID=?", MyConn)
                    MyCom.Parameters.Add(New OleDbParameter("@PayBillID", cmbReferenceID.Text))
                    MyCom.Transaction = MyTran
                    MyCom.ExecuteNonQuery()

                    MyCom = Nothing
                    MyCom = New OleDbCommand("Delete From PS_PayBillDetails Where PayBillID=?", MyConn)
                    MyCom.Parameters.Add(New OleDbParameter("@PayBillID", cmbReferenceID.Text))
                    MyCom.Transaction = MyTran
                    MyCom.ExecuteNonQuery()

                    MyCom = Nothing
                    MyCom = New OleDbCommand("Delete From PS_PayBillBlankHeads Where PayBillID=?", MyConn)
                    MyCom.Parameters.Add(New OleDbParameter("@PayBillID", cmbReferenceID.Text))
                    MyCom.Transaction = MyTran
                    MyCom.ExecuteNonQuery()

                    MyCom = Nothing
                    ' Only deletion removes the head layout rows, so a modified bill keeps them
                    ' for the updates below. Deletion also drops the print and page setups stored
                    ' under the bill ID, the bill's attendance rows and its NPS link.
                    If byteOperation = 3 Then 'For Only Deletion Point
                        MyCom = New OleDbCommand("Delete From PS_PayBillHeadDetails Where PayBillID=?", MyConn)
                        MyCom.Parameters.Add(New OleDbParameter("@PayBillID", cmbReferenceID.Text))
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()

                        MyCom = Nothing
                        MyCom = New OleDbCommand("Delete From P_PrintSetupEnvironment Where SetupFor=?", MyConn)
                        MyCom.Parameters.Add(New OleDbParameter("@SetupFor", cmbReferenceID.Text))
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()
                        MyCom = Nothing

                        MyCom = New OleDbCommand("Delete From IntactPageSetupEnvironment Where SetupFor=?", MyConn)
                        MyCom.Parameters.Add(New OleDbParameter("@SetupFor", cmbReferenceID.Text))
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()

                        MyCom = Nothing
                        MyCom = New OleDbCommand("Delete From PS_PayBillEmpDetails Where PayBillID=? ", MyConn)
                        MyCom.Parameters.Add(New OleDbParameter("@PayBillID", cmbReferenceID.Text))
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()

                        MyCom = Nothing
                        MyCom = New OleDbCommand("Update NPS_PreDetails Set PaidWithBillId='' Where PaidWithBillId=?", MyConn)
                        MyCom.Parameters.Add(New OleDbParameter("@PaidWithBillId", cmbReferenceID.Text))
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()

                        MyCom = Nothing
                        'Exit Deletion Point
                    End If
                End If

                ' New and modified bills insert the header with the head names loaded by
                ' PrintHeaderFooter, then one row for each employee and pay head.
                If byteOperation = 1 Or byteOperation = 2 Then

                    MyCom = New OleDbCommand("Insert Into PS_PayBill (PayBillID,P_Year,P_Mon,BillNote,PayBillTitle,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead) Values(?,?,?,?,?,?,?,?,?)", MyConn)
                    MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(NewBillID)))
                    MyCom.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
                    MyCom.Parameters.Add(New OleDbParameter("@P_Mon", GetMonthNumber(cmbMonth.Text)))
                    MyCom.Parameters.Add(New OleDbParameter("@BillNote", Trim(txtFootNote.Text)))
                    MyCom.Parameters.Add(New OleDbParameter("@PayBillTitle", txtTitle.Text))
                    MyCom.Parameters.Add(New OleDbParameter("@GFPHead", strGPFHead))
                    MyCom.Parameters.Add(New OleDbParameter("@LoanRecoveryHead", strLoanRecoveryHead))
                    MyCom.Parameters.Add(New OleDbParameter("@TDSDeductionHead", strTaxDeductionHead))
                    MyCom.Parameters.Add(New OleDbParameter("@NetAmountHead", strNetAmtHead))
                    MyCom.Transaction = MyTran
                    MyCom.ExecuteNonQuery()
                    MyCom = Nothing
                    Dim I, J As Integer
                    ' Rows run from the first employee row to Rows - 2, skipping the total row.
                    For I = Grid.FixedRows To Grid.Rows - 2 'Rows Which Have to Be Pay
                        For J = Grid.FixedCols To Grid.Cols - 1

                            'Filtring the column withs S__, SB_ In PH Type Column
                            If Not Trim(Grid.get_TextMatrix(4, J)) = "S__" Then
                                ' Text heads ("S__") are not stored. Blank heads are stored as
                                ' text only when something was typed, and every other head is
                                ' stored as an amount.
                                If Trim(Grid.get_TextMatrix(4, J)) = "SB_" Then
                                    If Not Trim(Grid.get_TextMatrix(I, J)) = "" Then
                                        MyCom = New OleDbCommand("Insert Into PS_PayBillBlankHeads (PayBillID,P_Year,P_Mon,Emp_ID,PayHead,HeadValue) Values(?,?,?,?,?,?)", MyConn)
                                        MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(NewBillID)))
                                        MyCom.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
                                        MyCom.Parameters.Add(New OleDbParameter("@P_Mon", GetMonthNumber(cmbMonth.Text)))
                                        MyCom.Parameters.Add(New OleDbParameter("@Emp_ID", Trim(Grid.get_TextMatrix(I, 4))))
                                        MyCom.Parameters.Add(New OleDbParameter("@PayHead", Trim(Grid.get_TextMatrix(0, J))))
                                        MyCom.Parameters.Add(New OleDbParameter("@HeadValue", Trim(Grid.get_TextMatrix(I, J))))
                                        MyCom.Transaction = MyTran
                                        MyCom.ExecuteNonQuery()
                                        MyCom = Nothing
                                    Else
                                        'Blank
                                    End If
                                Else
                                    MyCom = New OleDbCommand("Insert Into PS_PayBillDetails (PayBillID,P_Year,P_Mon,Emp_ID,PayHead,PayAmt) Values(?,?,?,?,?,?)", MyConn)
                                    MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(NewBillID)))
                                    MyCom.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
                                    MyCom.Parameters.Add(New OleDbParameter("@P_Mon", GetMonthNumber(cmbMonth.Text)))
                                    MyCom.Parameters.Add(New OleDbParameter("@Emp_ID", Trim(Grid.get_TextMatrix(I, 4))))
                                    MyCom.Parameters.Add(New OleDbParameter("@PayHead", Trim(Grid.get_TextMatrix(0, J))))
                                    MyCom.Parameters.Add(New OleDbParameter("@PayAmt", MSNum(Grid.get_TextMatrix(I, J))))
                                    MyCom.Transaction = MyTran
                                    MyCom.ExecuteNonQuery()
                                    MyCom = Nothing
                                End If
                            End If
                        Next

                        '勤務日数テーブルへの記録
                        MyCom = New OleDbCommand("Delete From PS_PayBillEmpDetails Where EmpID=? And P_Year=? And P_Mon=?", MyConn)
                        ' All attendance rows for this employee and month are deleted first,
                        ' including any 'ForNewBill' entry, so each employee keeps one row per
                        ' month, tied to this bill.
                        MyCom.Parameters.Add(New OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(I, 4))))
                        MyCom.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
                        MyCom.Parameters.Add(New OleDbParameter("@P_Mon", GetMonthNumber(cmbMonth.Text)))
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()

                        MyCom = New OleDbCommand("Insert Into PS_PayBillEmpDetails (EmpID,P_Year,P_Mon,PayBillID,SeqNo,DaysInMonth,DaysPresent) Values(?,?,?,?,?,?,?)", MyConn)
                        MyCom.Parameters.Add(New OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(I, 4))))
                        MyCom.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
                        MyCom.Parameters.Add(New OleDbParameter("@P_Mon", GetMonthNumber(cmbMonth.Text)))
                        MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(NewBillID)))
                        MyCom.Parameters.Add(New OleDbParameter("@SeqNo", Trim(Grid.get_TextMatrix(I, 5)))) '5 Column For The Sr. No.
                        MyCom.Parameters.Add(New OleDbParameter("@DaysInMonth", DaysInMonth))
                        MyCom.Parameters.Add(New OleDbParameter("@DaysPresent", Trim(Grid.get_TextMatrix(I, 2)))) '2 Column For DaysPresent
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()
                        MyCom = Nothing

                        ' A new bill marks the employee's pending NPS balance row, found by its
                        ' balance year and month, as paid with this bill; deleting the bill clears
                        ' the mark again.
                        If byteOperation = 1 Then
                            'To Store Information Of Paid NPS Dues In Pay Bill Of Current Month
                            'Here Inserting Current Pay Bill ID In NPS_Pre Details
                            MyCom = New OleDbCommand("Update NPS_PreDetails Set PaidWithBillId=? Where EmpId=? And BalYear=? And BalMon=?", MyConn)
                            MyCom.Parameters.Add(New OleDbParameter("@PaidWithBillId", Trim(NewBillID)))
                            MyCom.Parameters.Add(New OleDbParameter("@EmpId", Trim(Grid.get_TextMatrix(I, 4))))
                            MyCom.Parameters.Add(New OleDbParameter("@BalYear", GetPreNPFBalYear(CLng(Trim(Grid.get_TextMatrix(I, 4))))))
                            MyCom.Parameters.Add(New OleDbParameter("@BalMon", GetPreNPFBalMon(CLng(Trim(Grid.get_TextMatrix(I, 4))))))
                            MyCom.Transaction = MyTran
                            MyCom.ExecuteNonQuery()
                            MyCom = Nothing
                        End If

                    Next


                    'Added ...For Showing Columns Order And Width In Pay Slip
                    If byteOperation = 1 Then
                        ' A new bill copies the rule's head layout under its bill ID, which is
                        ' inlined with doubled apostrophes. A modified bill already has these
                        ' rows.
                        MyCom = New OleDbCommand("Insert Into PS_PayBillHeadDetails (PayBillID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Select '" + Replace(Trim(NewBillID), "'", "''") + "',PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression From PS_PayRule_PayHeads Where PayRuleID=?", MyConn)
                        MyCom.Parameters.Add(New OleDbParameter("@PayRuleID", cmbPayRuleID.Text))
                        MyCom.Transaction = MyTran
                        MyCom.ExecuteNonQuery()
                        MyCom = Nothing
                    End If

                    'For Showing Columns Order And Width In Pay Slip
                    Dim PH_SeqNo As Integer
                    ' Head order follows the grid: the first pay head column gets PH_SeqNo 1, the
                    ' next gets 2, and so on. Captions, total flags and widths come from the
                    ' header rows.
                    PH_SeqNo = 1
                    With Grid
                        For J = .FixedCols To .Cols - 1
                            MyCom = New OleDbCommand("Update PS_PayBillHeadDetails Set PH_Title=?, PH_SeqNo=?, IsPrintInPayBill=?, IsPrintHeadTotal=?, ColumnWidth=? Where PayBillID=? And PayHeadID=?", MyConn)
                            MyCom.Parameters.Add(New OleDbParameter("@PH_Title", Trim(.get_TextMatrix(5, J))))
                            MyCom.Parameters.Add(New OleDbParameter("@PH_SeqNo", PH_SeqNo))
                            ' A width of 0 in row 2, as set for heads not printed in the bill, is
                            ' stored as N.
                            MyCom.Parameters.Add(New OleDbParameter("@IsPrintInPayBill", IIf(Val(.get_TextMatrix(2, J)) = 0, "N", "Y")))
                            MyCom.Parameters.Add(New OleDbParameter("@IsPrintHeadTotal", Trim(.get_TextMatrix(1, J))))
                            MyCom.Parameters.Add(New OleDbParameter("@ColumnWidth", Trim(.get_TextMatrix(2, J))))
                            MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(NewBillID)))
                            MyCom.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(.get_TextMatrix(0, J))))
                            MyCom.Transaction = MyTran
                            MyCom.ExecuteNonQuery()
                            PH_SeqNo += 1
                            MyCom = Nothing
                        Next J
                    End With

                    'End
                End If

                ' The transaction commits first and the connection closes next; the pay history
                ' for a new bill is then built outside the transaction.
                MyTran.Commit()
                Committed = True
                MyConn.Close()

                If byteOperation = 1 Then MakePayHistoryOfEmployee(CShort(txtYear.Text), GetMonthNumber(cmbMonth.Text))

            Catch ex As Exception
                ' Any failure is shown, but only a failure before the commit rolls back.
                MsgBox(ex.Message)
                If Committed = False Then
                    MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                    MyTran.Rollback()
                    MyConn.Close()
                End If
            End Try
            ' The form closes and reopens whatever the outcome, so the next bill starts from fresh
            ' selections.
            Me.Close()
            ShowPayBillForm(0, 0)

        Else
            ' Declining a Ctrl+D delete returns the form to the mode of the selected radio button.
            If byteOperation = 3 Then
                If rbNewBill.Checked = True Then byteOperation = 1 Else byteOperation = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints one page per call. The first call prints the report header. Each page then gets the
    ''' column heading block and employee rows with page totals, and the last page adds the grand
    ''' total row and the foot note. iRR, iCC, Page, the Y position and the header flags carry state
    ''' between calls.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        Dim I, J As Integer
        Dim Col_ND_Ct, Point_X, Point_Y As Integer
        Dim FlgNDappeared As Boolean
        Dim DedWidth As Integer

        ' All three flags (display, print and duplicate print) must be Y for any page to print.
        If RepSection = 1 Then

            If Not Perm.Display = "Y" Then
                MsgBox("You are not authorised to show this report.", vbInformation)
                Exit Sub
            ElseIf Not Perm.Print = "Y" Then
                MsgBox("You are not authorised to print this report.", vbInformation)
                Exit Sub
            ElseIf Not Perm.PrintDuplicate = "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", vbInformation)
                Exit Sub
            End If

            ' Report header, printed on the first page only. It also computes VLine_XL, the
            ' table's right edge, which every horizontal rule uses.
            If IsReportHeader = True Then
                MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)

                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left

                Page = 1

                ' Print cursor: iRR starts at the first employee row and keeps its value across
                ' pages. Columns start one before FixedCols, so the column just before the first
                ' scrolling column prints too.
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1
                VLine_XL = LeftMarg
                ' Right edge = left margin, plus the width divided by PrnPixelRatioX plus 5 for
                ' each visible column, plus 3. Two columns of 800 and 1200 with a ratio of 10 give
                ' LeftMarg + 85 + 125 + 3 = LeftMarg + 213.
                Do While iCC < Grid.Cols
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        'Line From Left Side Of PageHead Stating
                        VLine_XL = VLine_XL + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC += 1
                Loop
                VLine_XL = VLine_XL + 3

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Regular, GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim(txtTitle.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                'Print Company Name And Address
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 14, FontStyle.Bold, GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim(G__COMPANYNAME) + ", " + Trim(G__COMPANYADDRESSLINE1) + ", " + Trim(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)
                e.Graphics.DrawString("........" + Trim(cmbMonth.Text) + " " + Trim(txtYear.Text) + "........", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                IsReportHeader = False
            End If


            ' Page header, printed on every page; from page 2 on, the full title is repeated above
            ' the page number.
            If IsPageHeader = True Then
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                If Page > 1 Then
                    e.Graphics.DrawString(Trim(txtTitle.Text) + " of " + Trim(G__COMPANYNAME) + ", " + Trim(G__COMPANYADDRESSLINE1) + ", " + Trim(G__COMPANYADDRESSLINE2) + ", " + Trim(cmbMonth.Text) + " " + Trim(txtYear.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If
                e.Graphics.DrawString("Page : " & CStr(Page), MyTempFont, Brushes.Black, e.MarginBounds.Width - 100, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                ' VLine_Y1 is the top of the current band of vertical lines; each band ends at
                ' VLine_Y2, and the next band starts there.
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                'Check For Deduction Printing
                'Col_ND_Ct Is Used For Counting How Many Non-Deduction Column Are Unsing
                Col_ND_Ct = 0
                ' Finds the first run of consecutive visible "ND_" columns, tested in the row just
                ' above the last fixed row. The run is counted in Col_ND_Ct and its print widths
                ' are summed in DedWidth; the first non-ND column after the run ends the scan.
                FlgNDappeared = False
                DedWidth = 0
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        If FlgNDappeared = True And Not Trim(Grid.get_TextMatrix(Grid.FixedRows - 2, iCC)) = "ND_" Then Exit Do
                        If Trim(Grid.get_TextMatrix(Grid.FixedRows - 2, iCC)) = "ND_" Then
                            FlgNDappeared = True
                            DedWidth = DedWidth + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX)
                            Col_ND_Ct = Col_ND_Ct + 1
                        End If
                    End If
                    iCC += 1
                Loop

                'Print Deduction Column
                If DedWidth > 0 Then


                    ' A DEDUCTIONS banner prints 18 units above the head captions: blank fields
                    ' cover the columns before the run, then one field spans the whole run.
                    AligmentPara = 2
                    YCo_ordinate = YCo_ordinate - 18
                    prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                    iCC = Grid.FixedCols - 1
                    Do While iCC < Grid.Cols
                        If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                            'Dissabling Normal Priniting of the ND column heads In Deduction Printing
                            If Trim(Grid.get_TextMatrix(Grid.FixedRows - 2, iCC)) = "ND_" Then
                                Exit Do
                            Else
                                prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                            End If
                        End If
                        iCC += 1
                    Loop
                    If Col_ND_Ct > 0 Then
                        prnObj.PrintField(e, "DEDUCTIONS ", DedWidth, 5, AligmentPara, MyTempFont, Brushes.Black)
                    End If
                    ' Restores the Y position lowered for the banner and moves the print helper to
                    ' the next line.
                    YCo_ordinate = YCo_ordinate + 18
                    prnObj.NewLine(5)
                End If
                ' Head captions come from the last fixed row. They are left aligned for text
                ' ("S...") types and right aligned for numbers, and formatPHTitle breaks a caption
                ' before its first parenthesis. Page totals are cleared here, so the totals are
                ' per page.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    PGTot(iCC) = 0
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then

                        If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then 'Simple Type
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(formatPHTitle(Grid.get_TextMatrix(Grid.FixedRows - 1, iCC))), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    End If
                    iCC += 1
                Loop

                prnObj.NewLine(5)
                ' Vertical lines of the heading block. Inside a deduction run they start 15 units
                ' lower; the line after the run's last column runs full height. A horizontal line
                ' at that depth spans from the run's first column to its last. With three ND
                ' columns, only the line after the third reaches the top.
                Dim ColNodded As Integer = 0, CntND As Integer = 0
                Point_Y = VLine_Y1
                FlgNDappeared = False
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                Do While iCC < Grid.Cols - 1
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        If CntND = 0 And Trim(Grid.get_TextMatrix(Grid.FixedRows - 2, iCC)) = "ND_" Then
                            Point_Y = VLine_Y1 + 15
                            Col_ND_Ct = Col_ND_Ct - 1
                            If Col_ND_Ct < 1 Then
                                Point_Y = VLine_Y1
                                If CntND = 0 Then
                                    CntND = VLine_X
                                End If
                            End If
                            If ColNodded = 0 Then
                                ColNodded = VLine_X
                            End If
                        End If
                        VLine_X = VLine_X + (Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX)) + 5

                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, Point_Y, VLine_X + 3, VLine_Y2)
                        If CntND > 0 Then
                            e.Graphics.DrawLine(Pens.Black, ColNodded + 3, Point_Y + 15, VLine_X + 3, Point_Y + 15)
                            CntND = 0
                        End If
                    End If
                    iCC += 1
                Loop
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                IsPageHeader = False
            End If
            ' Employee rows: each visible cell prints, and the cells of columns flagged "Y" add to
            ' that column's page total.
            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            Do While iRR < Grid.Rows - 1
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.get_TextMatrix(iRR, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)

                        If Trim(Grid.get_TextMatrix(1, iCC)) = "Y" Then
                            PGTot(iCC) = PGTot(iCC) + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                        End If
                    End If
                    iCC += 1
                Loop
                prnObj.NewLine(5)

                ' Draws the vertical separators for the row just printed, between VLine_Y1 and the
                ' new line position, then a rule under it.
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                Do While iCC < Grid.Cols - 1
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        VLine_X = VLine_X + (Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX)) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    End If
                    iCC += 1
                Loop
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                ' If another line would cross the bottom margin, the page total row prints and
                ' HasMorePages requests another page. iRR also moves past the printed row before
                ' leaving, so the next call resumes at the following employee under a fresh page
                ' header.
                YCo_ordinate = prnObj.CurLine
                If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then

                    MyTempFont = Nothing
                    MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                    iCC = Grid.FixedCols - 1
                    Do While iCC < Grid.Cols
                        If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                            If Trim(Grid.get_TextMatrix(1, iCC)) = "Y" Then
                                prnObj.PrintField(e, FormatNum(PGTot(iCC), 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            Else
                                ' Columns without a total show blank, except the column at
                                ' FixedCols, which carries the "Page Total:->" label.
                                If iCC = Grid.FixedCols Then
                                    prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                                Else
                                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                                End If
                            End If
                        End If
                        iCC += 1
                    Loop

                    prnObj.NewLine(5)
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

                    VLine_Y1 = VLine_Y2

                    YCo_ordinate = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                    IsPageHeader = True
                    e.HasMorePages = True

                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    iRR = iRR + 1

                    Exit Sub
                End If
                iRR = iRR + 1
            Loop

            ' Every employee row has printed. The last page total follows, then the grid's own
            ' total row computed by CalculateColumnTotal, in bold and right aligned.
            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            Do While iCC < Grid.Cols
                If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                    If Trim(Grid.get_TextMatrix(1, iCC)) = "Y" Then
                        prnObj.PrintField(e, FormatNum(PGTot(iCC), 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                    Else
                        If iCC = Grid.FixedCols Then
                            prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                        Else
                            prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                        End If
                    End If
                End If
                iCC += 1
            Loop

            prnObj.NewLine(5)
            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

            VLine_Y1 = VLine_Y2

            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            ' Covers the remaining rows, normally just the total row; a page break here happens
            ' only when a further row remains.
            Do While iRR < Grid.Rows

                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        prnObj.PrintField(e, Trim(Grid.get_TextMatrix(iRR, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                    End If
                    iCC += 1
                Loop

                prnObj.NewLine(5)

                prnObj.NewLine(5)
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                If iRR < Grid.Rows - 1 And YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True

                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            Loop

            MyTempFont = Nothing
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            ' The foot note prints across the full margin width below the table.
            prnObj.PrintField(e, Trim(txtFootNote.Text), e.MarginBounds.Width, 5, 1, MyTempFont, Brushes.Black)
            prnObj.NewLine(5)

            MyTempFont = Nothing

            YCo_ordinate = prnObj.CurLine
            IsReportHeader = True
            IsPageHeader = True

            MyConnG.Close()
            RepSection = 2
        End If

        ' Reached at the end of the report. A mid-report page break leaves earlier through Exit
        ' Sub and skips this reset, which keeps iRR and the page state for the next call.
        IsReportHeader = True
        IsPageHeader = True

        RepSection = 1

        MyConnG.Close()
    End Sub

    ''' <summary>
    ''' Prepares a print job without printing anything. It checks print permission, resets the
    ''' section flags, sizes the page total array to the column count, and loads the width ratio,
    ''' font size and font face from the chosen setup. Callers then open a print or preview dialog,
    ''' which raises PD_PrintPage.
    ''' </summary>
    Private Sub PrintReport()
        If Not Perm.Print = "Y" Then
            MsgBox("You are not authorised to print Pay Bill.", MsgBoxStyle.Information)
            Exit Sub
        End If

        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False

        RepSection = 1

        ReDim PGTot(Grid.Cols)

        'Print Setup Source
        If rbOldBill.Checked = True Then
            ' An existing bill uses its own stored print setup when one exists; otherwise the
            ' shared "Detail Pay Bill" setup applies.
            If IsAnyRecord("P_PrintSetupEnvironment", "SetupFor='" + Replace(Trim(cmbReferenceID.Text), "'", "''") + "'") = True Then
                strPrintSetupSource = Trim(cmbReferenceID.Text)
            Else
                strPrintSetupSource = "Detail Pay Bill"
            End If
        Else
            strPrintSetupSource = "Detail Pay Bill"
        End If
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        ' A blank font face falls back to Verdana.
        If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"

        ' Shared alignments for DrawString: the title is centred and the month line is right
        ' aligned.
        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub

    ''' <summary>
    ''' Opens the report setup dialog for "Detail Pay Bill", narrowed to the bill ID when a saved
    ''' bill is selected.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim frmObjPageSetupReport As New frmReportSetupDialog
        If rbOldBill.Checked = True Then
            frmObjPageSetupReport.strSource = "Detail Pay Bill"
            frmObjPageSetupReport.strSubSource = Trim(cmbReferenceID.Text)
        Else
            frmObjPageSetupReport.strSource = "Detail Pay Bill"
            frmObjPageSetupReport.strSubSource = ""
        End If
        frmObjPageSetupReport.ShowDialog()
        frmObjPageSetupReport = Nothing
    End Sub

    ''' <summary>
    ''' Positions TxtTemp over the current cell. The grid gives cell geometry in twips, and dividing
    ''' by 15 gives pixels at 96 DPI, so 1200 twips becomes 80 pixels. Columns below 7 are left
    ''' alone.
    ''' </summary>
    Private Sub SetText()
        If Grid.Col < 7 Then Exit Sub
        TxtTemp.Top = Grid.Top + (Grid.CellTop / 15)
        TxtTemp.Left = Grid.Left + (Grid.CellLeft / 15)
        TxtTemp.Width = Grid.CellWidth / 15
        TxtTemp.Height = Grid.CellHeight / 15
        TxtTemp.BringToFront()
    End Sub

    Private Sub Grid_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.EnterCell
        ' Only blank ("SB_") head cells are editable: the overlay text box appears over the cell,
        ' loaded with its text.
        If Trim(Grid.get_TextMatrix(4, Grid.Col)) = "SB_" Then
            TxtTemp.Visible = True
            SetText()
            TxtTemp.Text = Grid.get_TextMatrix(Grid.Row, Grid.Col)
            TxtTemp.Focus()
        End If
    End Sub

    Private Sub Grid_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.LeaveCell
        TxtTemp.Visible = False
    End Sub

    ''' <summary>
    ''' Each keystroke is written straight back into the current cell, so SaveData sees typed
    ''' blank-head values without a separate commit; leaving the cell only hides the box.
    ''' </summary>
    Private Sub TxtTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTemp.TextChanged
        Grid.set_TextMatrix(Grid.Row, Grid.Col, TxtTemp.Text)
    End Sub

    ''' <summary>
    ''' Modify mode: the bill ID decides everything, so the pay rule, month, year, attendance and
    ''' category controls are locked and the attendance sheet labels are cleared before the lists
    ''' reload.
    ''' </summary>
    Private Sub rbOldBill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOldBill.CheckedChanged
        If rbOldBill.Checked = True Then
            cmbPayRuleID.Enabled = False
            cmbReferenceID.Enabled = True
            byteOperation = 2
            txtOperation.Text = "MODIFY"
            cmbMonth.Enabled = False
            txtYear.Enabled = False
            cmdAttendanceSheet.Enabled = False
            GridC.Enabled = False
            frmAttendanceSheet.lblMonth.Text = ""
            frmAttendanceSheet.lblYear.Text = ""

            If WantChange = True Then
                RefreshPHList()
                SetGridOfAttendanceSheet()
            End If
        End If
    End Sub

    ''' <summary>
    ''' New-bill mode re-enables the selectors and reloads the pay heads from the rule, and
    ''' attendance for the chosen month and categories.
    ''' </summary>
    Private Sub rbNewBill_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNewBill.CheckedChanged
        If rbNewBill.Checked = True Then
            cmbPayRuleID.Enabled = True
            cmbReferenceID.Enabled = False
            byteOperation = 1
            txtOperation.Text = "NEW"
            cmbMonth.Enabled = True
            txtYear.Enabled = True
            cmdAttendanceSheet.Enabled = True
            GridC.Enabled = True
            frmAttendanceSheet.lblMonth.Text = ""
            frmAttendanceSheet.lblYear.Text = ""

            If WantChange = True Then
                RefreshPHList()
                SetGridOfAttendanceSheet()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A different bill brings other pay heads and employees, so both lists reload.
    ''' </summary>
    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbReferenceID.SelectedValueChanged
        If WantChange = True Then
            frmAttendanceSheet.lblMonth.Text = ""
            frmAttendanceSheet.lblYear.Text = ""
            RefreshPHList()
            SetGridOfAttendanceSheet()
        End If
    End Sub

    ''' <summary>
    ''' A change of pay rule reloads the same two lists.
    ''' </summary>
    Private Sub cmbPayRuleID_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbPayRuleID.SelectedValueChanged
        If WantChange = True Then
            frmAttendanceSheet.lblMonth.Text = ""
            frmAttendanceSheet.lblYear.Text = ""
            RefreshPHList()
            SetGridOfAttendanceSheet()
        End If
    End Sub


    ''' <summary>
    ''' Builds "PAY &lt;year&gt;-&lt;mm&gt; N:&lt;nnn&gt;" from the number of bills already saved
    ''' for the month plus 1, moving on past any number already in use. With one bill already in month 3, the next ID is "PAY &lt;year&gt;-03
    ''' N:002".
    ''' </summary>
    Private Function GetNewBillReferenceID() As String
        Dim MyConn As Object = New OleDbConnection
        With MyConn
            .ConnectionString = ConString
            .open()
        End With

        'Fetching New Maximum Serial Number From The Selection
        Dim MyCom As OleDbCommand
        Dim MyRead As OleDbDataReader
        Dim intMax As Double
        Dim strTemp As String
        ' The prefix is "PAY <year>-<mm>", with "0#" padding the month to two digits.
        strTemp = "PAY " + Trim(txtYear.Text) + "-" + Format(GetMonthNumber(cmbMonth.Text), "0#")
        MyCom = New OleDbCommand("Select Count(*) From PS_PayBill Where P_Year=? And P_Mon=?", MyConn)
        MyCom.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
        MyCom.Parameters.Add(New OleDbParameter("@P_Mon", GetMonthNumber(cmbMonth.Text)))
        MyRead = MyCom.ExecuteReader
        If MyRead.Read = True Then
            Try
                intMax = MyRead.GetInt32(0)
            Catch ex As Exception
                intMax = 0
            End Try
        Else
            intMax = 0
        End If
        intMax = intMax + 1
        ' Skips numbers already in use. With N:001 and N:003 left after N:002 is deleted, the
        ' count of 2 proposes N:003, which is taken, so N:004 is used.
        Do While IsExistStrValue("PS_PayBill", "PayBillID", Trim(strTemp) + " N:" + Format(intMax, "00#"))
            intMax = intMax + 1
        Loop
        strTemp = Trim(strTemp) + " N:" + Format(intMax, "00#")

        MyCom = Nothing
        MyRead = Nothing
        MyConn.Close()
        Return strTemp
    End Function

    ''' <summary>
    ''' Column settings change the heads, so the shown bill is hidden and saving disabled until Show
    ''' Bill rebuilds it.
    ''' </summary>
    Private Sub cmdColumnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColumnSetting.Click
        frmObjPHHeads.ShowDialog()
        Grid.Visible = False
        GroupBox3.Enabled = False
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Points the column dialog at the rule's head layout for a new bill, or at the bill's saved
    ''' layout otherwise, with the ID quoted by doubling apostrophes, and reloads it.
    ''' </summary>
    Private Sub RefreshPHList()
        'Refresing The Data Again For The Form Refer ID
        Dim MySql As String
        If rbNewBill.Checked = True Then
            MySql = "Select PayHeadID,PH_Title,PH_SeqNo,IsPrintHeadTotal,ColumnWidth,IsPrintInPayBill,PHHeadType,Expression From PS_PayRule_PayHeads Where PayRuleID='" + Replace(Trim(cmbPayRuleID.Text), "'", "''") + "' "
        Else
            MySql = "Select PayHeadID,PH_Title,PH_SeqNo,IsPrintHeadTotal,ColumnWidth,IsPrintInPayBill,PHHeadType,Expression From PS_PayBillHeadDetails Where PayBillID='" + Replace(Trim(cmbReferenceID.Text), "'", "''") + "' "
        End If
        frmObjPHHeads.SqlStatement = MySql
        frmObjPHHeads.RefreshData()
    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim strSetupFor As String

        ' Page setup is stored under the bill ID once one exists. Until then, the dialog opens on
        ' the "Detail Pay Bill" setup with SetupFor set to the bill ID.
        Dim P_Setup As IntactPrinting.PrinterSetup
        'This Condition Is For Checking Printer Setup Fetch From Intact.Mdb Or Standard.Mdb
        If rbOldBill.Checked = True Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" + Replace(Trim(cmbReferenceID.Text), "'", "''") + "'") = True Then
                strSetupFor = Trim(cmbReferenceID.Text)
                P_Setup = New IntactPrinting.PrinterSetup(strSetupFor, PD)
            Else
                strSetupFor = "Detail Pay Bill"
                P_Setup = New IntactPrinting.PrinterSetup(strSetupFor, PD)
                P_Setup.SetupFor = Trim(cmbReferenceID.Text)
            End If
        Else
            strSetupFor = "Detail Pay Bill"
            P_Setup = New IntactPrinting.PrinterSetup(strSetupFor, PD)
        End If

        P_Setup.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        ' PrintReport's permission exit leaves only PrintReport, so the flag is tested again
        ' before the dialog opens.
        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub

        Dim strSetupFor As String

        ' Same setup choice as cmdPageSetting: the bill's own page setup if one is stored,
        ' otherwise the shared one.
        If rbOldBill.Checked = True Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" + Replace(Trim(cmbReferenceID.Text), "'", "''") + "'") = True Then
                strSetupFor = Trim(cmbReferenceID.Text)
            Else
                strSetupFor = "Detail Pay Bill"
            End If
        Else
            strSetupFor = "Detail Pay Bill"
        End If

        Dim P_Setup As New IntactPrinting.PrinterSetup(strSetupFor, PD)
        P_Setup.ShowPrintDialog()
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        PrintReport()
        ' As in cmdPrintReport_Click, the print flag is tested again after PrintReport, and the
        ' setup is chosen the same way.
        If Perm.Print <> "Y" Then Exit Sub

        Dim strSetupFor As String

        If rbOldBill.Checked = True Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" + Replace(Trim(cmbReferenceID.Text), "'", "''") + "'") = True Then
                strSetupFor = Trim(cmbReferenceID.Text)
            Else
                strSetupFor = "Detail Pay Bill"
            End If
        Else
            strSetupFor = "Detail Pay Bill"
        End If

        Dim P_Setup As New IntactPrinting.PrinterSetup(strSetupFor, PD)
        P_Setup.ShowPrintPreviewDialog()
    End Sub

    Private Function IsLastPayBill(ByVal P_Year As Integer, ByVal P_Mon As Integer) As Boolean
        'This Function Will Check Pay Bill Of The Selected Month And Year Is Last Pay Bill Or Not

        Dim MyConn As Object = New OleDbConnection
        Dim MyCom As OleDbCommand

        Dim MaxYr, MaxMon As Integer


        'Checking Selected Bill is Last Year Bill Or Not
        With MyConn
            .ConnectionString = ConString
            .open()
        End With
        ' Finds the latest year with any bill, then the latest month within that year. Max over no
        ' rows returns DBNull, whose text is empty, so with no bills both are 0 and every request
        ' is refused.
        MyCom = New OleDbCommand("Select Max(P_Year) From PS_PayBill", MyConn)
        If MyCom.ExecuteScalar().ToString = "" Then
            MaxYr = 0
        Else
            MaxYr = CInt(MyCom.ExecuteScalar())
        End If
        MyCom = Nothing
        'Finding Last Month From The Last Year
        MyCom = New OleDbCommand("Select Max(P_Mon) From PS_PayBill Where P_Year=" & CStr(MaxYr) & "", MyConn)
        If MyCom.ExecuteScalar().ToString = "" Then
            MaxMon = 0
        Else
            MaxMon = CInt(MyCom.ExecuteScalar())
        End If
        MyCom = Nothing
        MyConn.Close()

        ' Matches only that exact year and month, so any bill of the latest month qualifies, not
        ' just its last-numbered one.
        If P_Year = MaxYr And P_Mon = MaxMon Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the number of attendance rows already saved with the month's pay bills (not the
    ''' 'ForNewBill' rows of Attendance Entry) plus 1, which is the next Sr. No.
    ''' </summary>
    Private Function GetNewBillStartSrNo() As Integer
        Dim MyConn As Object = New OleDbConnection
        Dim MyCom As OleDbCommand
        Dim MyRead As OleDbDataReader
        Dim intMax As Integer
        With MyConn
            .ConnectionString = ConString
            .open()
        End With
        MyCom = New OleDbCommand("Select Count(*) From PS_PayBillEmpDetails Where P_Year=? And P_Mon=? And PayBillID<>'ForNewBill'", MyConn)
        MyCom.Parameters.Add(New OleDbParameter("@P_Year", txtYear.Text))
        MyCom.Parameters.Add(New OleDbParameter("@P_Mon", GetMonthNumber(cmbMonth.Text)))
        MyRead = MyCom.ExecuteReader
        If MyRead.Read = True Then
            Try
                intMax = MyRead.GetInt32(0)
            Catch ex As Exception
                intMax = 0
            End Try
        Else
            intMax = 0
        End If
        ' With 12 employee rows already saved in the month's bills, the new bill starts at 13.
        intMax = intMax + 1

        'Closing Connection
        MyCom = Nothing
        MyRead = Nothing
        MyConn.Close()

        Return intMax
    End Function

    ''' <summary>
    ''' Returns an employee's stored serial number in a given bill, or 0 when the employee is not in
    ''' that bill.
    ''' </summary>
    Private Function GetSrNoOfEmp(ByVal BillId As String, ByVal empId As Long) As Integer
        Dim MyConn As Object = New OleDbConnection
        Dim MyCom As OleDbCommand
        Dim MyRead As OleDbDataReader
        Dim intSrNo As Integer
        With MyConn
            .ConnectionString = ConString
            .open()
        End With
        MyCom = New OleDbCommand("Select SeqNo From PS_PayBillEmpDetails Where PayBillID=? And EmpID=?", MyConn)
        MyCom.Parameters.Add(New OleDbParameter("@PayBillID", Trim(BillId)))
        MyCom.Parameters.Add(New OleDbParameter("@EmpID", empId))
        MyRead = MyCom.ExecuteReader
        If MyRead.Read = True Then
            intSrNo = MyRead.GetInt64(0) 'SeqNo
        Else
            intSrNo = 0
        End If

        'Closing Connection
        MyCom = Nothing
        MyRead = Nothing
        MyConn.Close()
        Return intSrNo
    End Function

    ''' <summary>
    ''' Breaks a head caption before its first "(" so it prints on two lines: "Basic(Pay)" becomes
    ''' "Basic", a line break, then "(Pay)". A caption without a parenthesis is returned unchanged.
    ''' </summary>
    Private Function formatPHTitle(ByVal PHTitle As String) As String
        Dim PHTitleTemp As String = PHTitle
        Dim IntCharLoc As Integer
        IntCharLoc = PHTitleTemp.IndexOf("(")
        If IntCharLoc >= 0 Then
            PHTitleTemp = PHTitleTemp.Insert(IntCharLoc, vbCrLf)
        End If
        Return PHTitleTemp
    End Function

End Class
