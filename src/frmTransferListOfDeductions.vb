' Builds a transfer list for one deduction head of a chosen pay bill, either printed through the
' PD print document or written to a new Excel workbook. On load the form fills a category
' checklist and the pay-bill list. Each change of bill, category tick or the bill-wise box then
' rebuilds the SQL behind a shared employee-picker form. The print, preview and Excel buttons
' first run SetGrid, which copies the ticked employees into a hidden flex grid. FillGridByOldData
' then stores each employee's amount for the head and month and flags the row "P" or "NP".
' PrintReport loads font and spacing settings into fields, and PD_PrintPage draws page after page,
' keeping its row position and running totals in class fields between calls; header and footer
' lines come from print-setup records keyed by "TransList:" plus the head title, with #...# tokens
' expanded by FindAndReplace.
Imports System.Data.OleDb

Public Class frmTransferListOfDeductions
    ''' <summary>
    ''' Permission object built with the code 1100. PD_PrintPage requires its Display, Print and
    ''' PrintDuplicate flags all to be "Y", and the Excel button requires Display and Print.
    ''' </summary>
    Dim Perm As PermissionOnCCC = New PermissionOnCCC(1100)

    ''' <summary>
    ''' Layout helper for the table body: StartPrintFrom sets an origin, PrintField places one cell
    ''' after another, and after NewLine the code reads CurLine as the Y where the next band starts.
    ''' </summary>
    Private prnObj As New PrintReport
    ''' <summary>
    ''' Page number shown in the running header line; set to 1 when the report header is drawn and
    ''' raised by one at each page break.
    ''' </summary>
    Dim Page As Long
    Dim MyFont As Font
    Dim MyTempFont As Font
    Dim IsReportHeader As Boolean
    Dim IsPageHeader As Boolean
    Dim IsReportFooter As Boolean
    Dim IsPageFooter As Boolean
    Dim LinePerPage As Single
    ''' <summary>
    ''' Current vertical drawing position; carried through header, rows and footer within one
    ''' PrintPage call and reset to the top margin when a page break is taken.
    ''' </summary>
    Dim YCo_ordinate As Single
    Dim LeftMarg As Single
    Dim RightMarg As Single
    ''' <summary>
    ''' Height of one body line in MyFont, measured on the first page; after each printed row a page
    ''' break is taken when CurLine plus this height would pass the bottom margin.
    ''' </summary>
    Dim HeightOfNextLine As Single
    ''' <summary>
    ''' The three formats get Near, Center and Far alignment in PrintReport; header and footer text
    ''' use LeftAline and the running page header uses RightAline.
    ''' </summary>
    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat
    ''' <summary>
    ''' 1 while a report is being drawn; set to 2 after the footer and then straight back to 1 at
    ''' the end of PD_PrintPage, so a later print run starts from the report header again.
    ''' </summary>
    Dim RepSection As Byte
    Dim strCond, strFixCond As String
    Dim AligmentPara As Byte
    Dim actual As SizeF
    ''' <summary>
    ''' Divisor turning the column widths stored in grid row 2 into print widths; it is read from
    ''' print setup into a Byte, so the stored setting must be a whole number from 0 to 255.
    ''' Example: width 2500 with ratio 10 prints 250 wide.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    ''' <summary>
    ''' Grid-line geometry: VLine_XL is the right edge of the table, VLine_X walks across column
    ''' boundaries, and VLine_Y1 and VLine_Y2 bound the vertical lines of the band just printed,
    ''' with Y1 moved down to Y2 after each band.
    ''' </summary>
    Dim VLine_Y1, VLine_Y2, VLine_X, VLine_XL As Single
    Dim strPrintSetupSource, strSource, tmpStr As String
    ''' <summary>
    ''' Extra space passed to NewLine after the header lines and before the footer lines; Val turns
    ''' a blank setting into 0.
    ''' </summary>
    Dim GapHeader, GapFooter As Integer
    ''' <summary>
    ''' iRR is the next grid row to print and survives between PrintPage calls, so each page resumes
    ''' where the last one stopped; iCC is a column cursor reused by every loop.
    ''' </summary>
    Dim iRR, iCC As Integer
    ''' <summary>
    ''' Employee-picker form created once on load and reused. SetGrid treats its column 4 as the
    ''' tick and copies its column 1 as the employee ID.
    ''' </summary>
    Dim frmObjEmpList As frmEmployeeList
    Dim iRow As Integer
    Dim empID As Long
    Dim dblValue As Double
    ''' <summary>
    ''' Loads the category checklist and the bill list on one connection, preselects the first bill,
    ''' then builds the employee list. isFormLoaded stays False until the very end, so
    ''' cmbReferenceID_SelectedValueChanged does nothing if setting the combo text raises it during
    ''' loading.
    ''' </summary>
    Private Sub frmTransferListOfDeductions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cnnNew As Object = New OleDbConnection
        Dim cmdNew As OleDbCommand
        Dim drNew As OleDbDataReader
        cnnNew.ConnectionString = ConString
        cnnNew.Open()
        Try
        isFormLoaded = False

        cmdNew = New OleDbCommand("Select Distinct Category From PS_Employee", CType(cnnNew, OleDbConnection))
        drNew = cmdNew.ExecuteReader
        ' One checklist row per distinct category, each ticked by default, so the first employee
        ' list covers every category.
        GridC.RowCount = 0
        While drNew.Read
            GridC.RowCount = GridC.RowCount + 1
            GridC.Item(0, GridC.RowCount - 1).Value = True
            GridC.Item(1, GridC.RowCount - 1).Value = drNew.GetString(0)
        End While
        drNew.Close()
        cmdNew = Nothing
        drNew = Nothing

        ''''''''''''''''''''Only defining lates bill id
        cmdNew = New OleDbCommand("Select PayBillID From PS_PayBill Order By PayBillID DESC", CType(cnnNew, OleDbConnection))
        drNew = cmdNew.ExecuteReader
        While drNew.Read
            cmbReferenceID.Items.Add(Trim(drNew.GetString(0)))
        End While
        ' With no bills, the date and head combo are left untouched, and RefreshEmpList still runs
        ' below with a blank bill ID.
        If cmbReferenceID.Items.Count > 0 Then
            cmbReferenceID.Text = cmbReferenceID.Items(0)
            dtMonYear.Value = GetPayBillDateToPayBillID(cmbReferenceID.Text)
            FillDeductionHeads()
        End If
        cmdNew = Nothing
        drNew = Nothing
        Finally
        cnnNew.Close()
        End Try

        ' The flex grid is only a work area for printing and export, so it stays hidden.
        Grid.Visible = False
        frmObjEmpList = New frmEmployeeList
        RefreshEmpList()
        isFormLoaded = True
    End Sub

    ''' <summary>
    ''' Esc (27) closes the form, and Enter (13) is sent on as a Tab so the user can move between
    ''' fields with Enter.
    ''' </summary>
    Private Sub frmTransferListOfDeductions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the head combo with the titles of heads of type 'ND_' on the bill in cmbReferenceID
    ''' and selects the first one. The bill ID goes in as a parameter, so quotes in it need no
    ''' escaping.
    ''' </summary>
    Private Sub FillDeductionHeads()
        Dim cnnNew As Object = New OleDbConnection
        Dim cmdNew As OleDbCommand
        Dim drNew As OleDbDataReader
        cnnNew.ConnectionString = ConString
        cnnNew.Open()
        cmdNew = New OleDbCommand("Select PH_Title From PS_PayBillHeadDetails Where PayBillID=? And PHHeadType='ND_'", CType(cnnNew, OleDbConnection))
        cmdNew.Parameters.Add(New OleDbParameter("@PayBillID", cmbReferenceID.Text))
        drNew = cmdNew.ExecuteReader
        ' Cleared first so that switching bills never mixes heads of different bills.
        cmdDeductionHead.Items.Clear()
        While drNew.Read
            cmdDeductionHead.Items.Add(Trim(drNew.GetString(0)))
        End While
        If cmdDeductionHead.Items.Count > 0 Then cmdDeductionHead.Text = cmdDeductionHead.Items(0)

        cmdNew = Nothing
        drNew = Nothing
        cnnNew.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. For columns 5 to 7, row 2 holds the width, row 4 the type
    ''' code and row 5 the caption; every employee ticked in the picker adds one row with its ID in
    ''' column 4. PD_PrintPage and SendToExcel read only these cells, so any new column needs all
    ''' three metadata cells filled.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.Cols = 8
        Grid.Rows = 6
        Grid.set_TextMatrix(5, 5, "Sr.No.")
        Grid.set_TextMatrix(2, 5, 800)
        ' Type codes matter only by their first letter: PD_PrintPage treats "S" codes and all
        ' others differently when aligning.
        Grid.set_TextMatrix(4, 5, "S__")
        Grid.set_TextMatrix(5, 6, "Employee Name")
        Grid.set_TextMatrix(2, 6, 2500)
        Grid.set_TextMatrix(4, 6, "S__")
        Grid.set_TextMatrix(5, 7, "Amount")
        Grid.set_TextMatrix(2, 7, 1500)
        Grid.set_TextMatrix(4, 7, "N__")
        ShowWaitWindow()
        Dim P5 As Integer
        ' Only picker rows whose column 4 is True are copied. With none ticked the grid keeps its
        ' six starting rows, which the print buttons compare with FixedRows to detect an empty
        ' list.
        For P5 = 0 To frmObjEmpList.Grid.RowCount - 1
            If frmObjEmpList.Grid.Item(4, P5).Value = True Then
                Grid.Rows = Grid.Rows + 1
                Grid.set_TextMatrix(Grid.Rows - 1, 4, frmObjEmpList.Grid.Item(1, P5).Value)
            End If
        Next
        HideWaitWindow()
    End Sub
    ''' <summary>
    ''' For every data row, fetches the stored amount of the selected head for that employee and
    ''' bill month, then either numbers and fills the row and flags it "P", or flags it "NP". Serial
    ''' numbers count only "P" rows. Example: amounts 0, 150 and 200 with chkPrintNoneZeroOlny
    ''' ticked give NP, then P with Sr.No. 1, then P with Sr.No. 2; unticked, all three print as 1,
    ''' 2 and 3.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim empid As Long
        Dim OldVal As Double
        Dim i As Integer = 1
        Dim iR As Integer
        ' Year and month of the bill date choose which month's values are read.
        Dim intFYear As Integer = dtMonYear.Value.Year
        Dim intFMonth As Integer = dtMonYear.Value.Month

        For iR = Grid.FixedRows To Grid.Rows - 1
            empid = Grid.get_TextMatrix(iR, 4)
            ' The head title in the combo is turned into the value GetPayHeadOldValue takes,
            ' through GetPHIDToPHTitle with the bill ID; the same lookup repeats for every row.
            Dim strD As String = GetPHIDToPHTitle(cmbReferenceID.Text, cmdDeductionHead.Text)
            OldVal = GetPayHeadOldValue(strD, empid, intFYear, intFMonth)
            If OldVal <> 0 Or chkPrintNoneZeroOlny.Checked = False Then
                Grid.set_TextMatrix(iR, 5, Trim(i))
                ' strD is reused here to hold the employee name for column 6.
                strD = GetEmployeeNameToID(empid)
                Grid.set_TextMatrix(iR, 6, Trim(strD))
                Grid.set_TextMatrix(iR, 7, FormatNum(OldVal, 2))
                i = i + 1
                Grid.set_TextMatrix(iR, 0, "P")
            Else
                Grid.set_TextMatrix(iR, 0, "NP")
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the same list into a new Excel workbook: up to seven header lines, a column header
    ''' row, one row per "P" grid row, a total with the amount in words, and up to five footer
    ''' lines. Employee details are read from PS_Employee per row, and Excel is made visible only
    ''' after everything is written.
    ''' </summary>
    Private Sub SendToExcel()
        Dim ExcelApp As New Excel.Application()
        Dim FirstRR As Long
        Dim EndRR As Long
        Dim I, iR As Integer
        Dim cnnNew As Object = New OleDbConnection
        Dim cmdNew As OleDbCommand
        Dim drNew As OleDbDataReader
        ' This local dblValue shadows the class field of the same name and holds the running total
        ' of column C.
        Dim dblValue As Double

        Try
        cnnNew.ConnectionString = ConString
        cnnNew.Open()

        ' strSource selects the header and footer text for this head. The same key is used by
        ' PD_PrintPage and by the setup form opened from lnkExtSetting.
        strSource = "TransList:" & Trim(cmdDeductionHead.Text)
        ExcelApp.Caption = "Deduction Transfer List"
        ExcelApp.Workbooks.Add()
        Dim RowNo As Long = 1

        ' Each configured, non-blank header line takes one row merged across A:C, and blank lines
        ' take no row, so the table starts right under the last configured line. HLine1 is 16
        ' point and HLine2 to HLine7 are 12 point.
        tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 16
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 3
            RowNo = RowNo + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 3
            RowNo = RowNo + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 3
            RowNo = RowNo + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 3
            RowNo = RowNo + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 3
            RowNo = RowNo + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 3
            RowNo = RowNo + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 3
            RowNo = RowNo + 1
        End If

        ' FirstRR marks the column header row, the top of the bordered table.
        FirstRR = RowNo
        ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = "SrNo."
        ExcelApp.Cells.Range("A" & Trim(RowNo)).ColumnWidth = 8
        ExcelApp.Cells.Range("B" & Trim(RowNo)).Value = "Employee Name"
        ExcelApp.Cells.Range("B" & Trim(RowNo)).ColumnWidth = 60
        ExcelApp.Cells.Range("C" & Trim(RowNo)).Value = "Amount"
        ExcelApp.Cells.Range("C" & Trim(RowNo)).ColumnWidth = 10
        ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True

        ' With chkMoreDetails ticked, columns D to R are added. Their order follows the column
        ' order of the PS_Employee query below, Category at index 2 through DOR at index 16.
        If chkMoreDetails.Checked Then
            ExcelApp.Cells.Range("D" & Trim(RowNo)).Value = "Category"
            ExcelApp.Cells.Range("D" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("E" & Trim(RowNo)).Value = "Designation"
            ExcelApp.Cells.Range("E" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("F" & Trim(RowNo)).Value = "Department"
            ExcelApp.Cells.Range("F" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("G" & Trim(RowNo)).Value = "Pay Scale"
            ExcelApp.Cells.Range("G" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("H" & Trim(RowNo)).Value = "Basic Pay"
            ExcelApp.Cells.Range("H" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("I" & Trim(RowNo)).Value = "Grade Pay"
            ExcelApp.Cells.Range("I" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("J" & Trim(RowNo)).Value = "H.R.A."
            ExcelApp.Cells.Range("J" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("K" & Trim(RowNo)).Value = "PP/Extra"
            ExcelApp.Cells.Range("K" & Trim(RowNo)).ColumnWidth = 8
            ExcelApp.Cells.Range("L" & Trim(RowNo)).Value = "PAN Number"
            ExcelApp.Cells.Range("L" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("M" & Trim(RowNo)).Value = "Salary A/c Number"
            ExcelApp.Cells.Range("M" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("N" & Trim(RowNo)).Value = "G.P.F A/c Number"
            ExcelApp.Cells.Range("N" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("O" & Trim(RowNo)).Value = "Employee Level"
            ExcelApp.Cells.Range("O" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("P" & Trim(RowNo)).Value = "Date of Birth"
            ExcelApp.Cells.Range("P" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("Q" & Trim(RowNo)).Value = "Date of Joining"
            ExcelApp.Cells.Range("Q" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("R" & Trim(RowNo)).Value = "Date of Retirement"
            ExcelApp.Cells.Range("R" & Trim(RowNo)).ColumnWidth = 15
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "R" & Trim(RowNo)).Font.Bold = True
        End If

        RowNo = RowNo + 1
        I = 1
        dblValue = 0
        For iR = Grid.FixedRows To Grid.Rows - 1
            ' The class field empID takes the ID from column 4 and is concatenated into the SQL as
            ' a number.
            empID = Grid.get_TextMatrix(iR, 4)
            cmdNew = New OleDbCommand("Select  Emp_ID,Emp_Name,Category,Designation,Department,PayScale,BasicPay,GradePay,HRA,PP_Extra,PAN_No,SalaryAcNo,GPF_Ac_No,EmpLevel,DOB,DOJ,DOR From PS_Employee Where Emp_ID=" & empID, CType(cnnNew, OleDbConnection))
            drNew = cmdNew.ExecuteReader
            If drNew.Read Then
                If Trim(Grid.get_TextMatrix(iR, 0)) = "P" Then
                    ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = I
                    ExcelApp.Cells.Range("B" & Trim(RowNo)).Value = Trim(drNew.GetString(1))
                    ' The amount is read back from the grid's formatted text through MSNum, so a
                    ' blank cell counts as 0 in both the cell and the total.
                    ExcelApp.Cells.Range("C" & Trim(RowNo)).Value = MSNum(Trim(Grid.get_TextMatrix(iR, 7)))
                    dblValue = dblValue + MSNum(Trim(Grid.get_TextMatrix(iR, 7)))
                    If chkMoreDetails.Checked Then
                        ExcelApp.Cells.Range("D" & Trim(RowNo)).Value = Trim(drNew.GetString(2))
                        ExcelApp.Cells.Range("E" & Trim(RowNo)).Value = Trim(drNew.GetString(3))
                        ExcelApp.Cells.Range("F" & Trim(RowNo)).Value = Trim(drNew.GetString(4))
                        ExcelApp.Cells.Range("G" & Trim(RowNo)).Value = Trim(drNew.GetString(5))
                        ExcelApp.Cells.Range("H" & Trim(RowNo)).Value = Trim(drNew.GetDouble(6))
                        ExcelApp.Cells.Range("I" & Trim(RowNo)).Value = Trim(drNew.GetDouble(7))
                        ExcelApp.Cells.Range("J" & Trim(RowNo)).Value = Trim(drNew.GetDouble(8))
                        ExcelApp.Cells.Range("K" & Trim(RowNo)).Value = Trim(drNew.GetDouble(9))
                        ExcelApp.Cells.Range("L" & Trim(RowNo)).Value = Trim(drNew.GetString(10))
                        ' A leading apostrophe makes Excel keep the value as text, so account
                        ' numbers keep leading zeros and dates stay in the dd-MMM-yyyy form.
                        ExcelApp.Cells.Range("M" & Trim(RowNo)).Value = "'" & Trim(drNew.GetString(11))
                        ExcelApp.Cells.Range("N" & Trim(RowNo)).Value = "'" & Trim(drNew.GetString(12))
                        ExcelApp.Cells.Range("O" & Trim(RowNo)).Value = Trim(drNew.GetString(13))
                        ExcelApp.Cells.Range("P" & Trim(RowNo)).Value = "'" & Format(drNew.GetDateTime(14), "dd-MMM-yyyy")
                        ExcelApp.Cells.Range("Q" & Trim(RowNo)).Value = "'" & Format(drNew.GetDateTime(15), "dd-MMM-yyyy")
                        ExcelApp.Cells.Range("R" & Trim(RowNo)).Value = "'" & Format(drNew.GetDateTime(16), "dd-MMM-yyyy")
                    End If
                    RowNo = RowNo + 1
                    I = I + 1
                End If
            End If
            drNew.Close()
            cmdNew = Nothing
            drNew = Nothing
        Next
        ' The total row sits right after the last data row and holds the sum of column C.
        ExcelApp.Cells.Range("B" & Trim(RowNo)).Value = "Total:"
        ExcelApp.Cells.Range("B" & Trim(RowNo)).Font.Bold = True
        ExcelApp.Cells.Range("B" & Trim(RowNo)).Font.Size = 10
        ExcelApp.Cells.Range("C" & Trim(RowNo)).Value = dblValue
        ExcelApp.Cells.Range("C" & Trim(RowNo)).Font.Bold = True
        ExcelApp.Cells.Range("C" & Trim(RowNo)).Font.Size = 10

        ' Borders, 10-point font and the two-decimal number format cover A:C from the column
        ' headers down to and including the total row.
        ExcelApp.Cells.Range("A" & Trim(FirstRR) & ":" & "C" & Trim(RowNo)).Borders.LineStyle = 1
        ExcelApp.Cells.Range("A" & Trim(FirstRR) & ":" & "C" & Trim(RowNo)).Font.Size = 10
        ExcelApp.Cells.Range("C" & Trim(FirstRR) & ":" & "C" & Trim(RowNo)).NumberFormat = "########0.00"

        If chkMoreDetails.Checked Then
            ' The wider detail range stops at RowNo - 1, one row above the total, so the total row
            ' keeps only the A:C formatting.
            ExcelApp.Cells.Range("A" & Trim(FirstRR) & ":" & "R" & Trim(RowNo - 1)).Borders.LineStyle = 1
            ExcelApp.Cells.Range("A" & Trim(FirstRR) & ":" & "R" & Trim(RowNo - 1)).Font.Size = 10
        End If
        RowNo = RowNo + 1
        ' The amount in words goes on the row right after the total, converted from the same
        ' dblValue.
        ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = "Amount In Words : " & NumWord(dblValue)
        ExcelApp.Cells.Range("A" & Trim(RowNo)).Font.Bold = True
        ExcelApp.Cells.Range("A" & Trim(RowNo)).Font.Size = 10
        RowNo = RowNo + 1

        ' Footer lines follow the header pattern, but all at 12 point and with HorizontalAlignment
        ' 1 in place of 3.
        tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 1
            RowNo = RowNo + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 1
            RowNo = RowNo + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 1
            RowNo = RowNo + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 1
            RowNo = RowNo + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo)).Value = Trim(tmpStr)
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Merge()
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Size = 12
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).Font.Bold = True
            ExcelApp.Cells.Range("A" & Trim(RowNo) & ":" & "C" & Trim(RowNo)).HorizontalAlignment = 1
            RowNo = RowNo + 1
        End If
        ' The workbook is shown only once every write has succeeded.
        ExcelApp.Visible = True
        Catch
            ExcelApp.DisplayAlerts = False
            ExcelApp.Quit()
            Throw
        Finally
            cnnNew.Close()
        End Try
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
    ''' <summary>
    ''' Blank or whitespace text gives 0; anything else is converted through DeformatNum.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = DeformatNum(strNum)
        End If
    End Function
    ''' <summary>
    ''' Zero gives the literal "0.00"; any other value goes through FormatNum with two decimals.
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = FormatNum(dblNum, 2)
        End If
    End Function
    ''' <summary>
    ''' Single exit used by both the Esc key and the Exit button.
    ''' </summary>
    Private Sub ExitPoint()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Running sums of column 7 during printing. PageTot is zeroed at each page break; GrandTot is
    ''' zeroed only when the report header is drawn.
    ''' </summary>
    Dim PageTot, GrandTot As Double
    ''' <summary>
    ''' Called once per page. The first call draws the report header. Every page gets a column
    ''' header, then grid rows from iRR until the page fills; at that point it prints a page total,
    ''' sets HasMorePages and returns. The call that reaches the last row draws the final page
    ''' total, the grand total with its words and the footer lines. The fields set in PrintReport
    ''' must be ready before printing starts.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then
            ''''''''''''''''''Code for setting is permission is there to Display or Print or Print of Duplicate Copy
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to show this report.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Exit Sub
            ElseIf Perm.Print <> "Y" Then
                MsgBox("You are not authorised to print this report.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Exit Sub
            ElseIf Perm.PrintDuplicate <> "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Exit Sub
            ElseIf IsReportHeader = True Then

                ' Fonts live in fields that outlive each call, so the previous one is disposed
                ' before being replaced.
                If MyFont IsNot Nothing Then MyFont.Dispose()
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left

                ''''''''''''''Firstly settiing source property to pick up setting from respective tables
                strSource = "TransList:" & Trim(cmdDeductionHead.Text)

                ' Page and totals are reset only here, on the first page, since IsReportHeader is
                ' cleared below.
                Page = 1
                PageTot = 0
                GrandTot = 0
                ''''''''''''''''''''''Calculation of Vertical total Line''''''''''''''''''''''
                iRR = Grid.FixedRows
                ' Each column with a positive width in row 2 adds width / PrnPixelRatioX + 5.
                ' Example with ratio 10: widths 800, 2500 and 1500 add 85, 255 and 155, and with
                ' the extra 3 the right edge VLine_XL is LeftMarg + 498.
                iCC = Grid.FixedCols - 1
                VLine_XL = LeftMarg
                Do While iCC < Grid.Cols
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC = iCC + 1
                Loop
                VLine_XL = VLine_XL + 3
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' The running header is right-aligned in the top line of the margin box, and two
                ' line heights are skipped below it.
                e.Graphics.DrawString("Transfer List " & Trim(cmdDeductionHead.Text) & " of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                ' HLine1 is drawn bold, 4 units above normal size; HLine2 to HLine7 use regular
                ' type 2 units above normal. Each is measured with a height cap of 500 so long
                ' text wraps within the margin width and YCo_ordinate moves down by the real
                ' height.
                tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                    MyTempFont = New Font(NormalFontFace, NormalFontSize + 4, FontStyle.Bold, GraphicsUnit.Pixel)
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)

                tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If


                tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                ' prnObj gets its origin 5 units right of the margin, below the header lines, then
                ' GapHeader of extra space.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                prnObj.NewLine(GapHeader)
                YCo_ordinate = prnObj.CurLine
                ' Cleared so that later pages skip the report header.
                IsReportHeader = False
            End If
            ' On later pages the running header line, which omits the head title, is drawn first.
            ' Then come a rule, the captions in bold and the vertical lines for that band.
            If IsPageHeader = True Then

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                If Page > 1 Then e.Graphics.DrawString("Transfer List of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline) : YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics) : YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    ' The row 4 type code chooses PrintField's alignment argument: 1 for codes
                    ' starting with "S", 3 for all others.
                    If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    ' Captions are read from row FixedRows - 1, while SetGrid writes them into row
                    ' 5.
                    prnObj.PrintField(e, Trim(Grid.get_TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    iCC = iCC + 1
                Loop
                prnObj.NewLine(5)
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                Do While iCC < Grid.Cols - 1
                    VLine_X = VLine_X + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                Loop
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                ' Y1 moves to the bottom of this band, so the next band's vertical lines start
                ' here.
                VLine_Y1 = VLine_Y2
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                IsPageHeader = False
            End If
            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            Do While iRR < Grid.Rows
                ' The comparison is made inside Trim, so only rows whose flag is exactly "P"
                ' print. "NP" rows are skipped but still advance iRR.
                If Trim(Grid.get_TextMatrix(iRR, 0) = "P") Then
                    iCC = Grid.FixedCols - 1
                    Do While iCC < Grid.Cols
                        If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.get_TextMatrix(iRR, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                        ' Column 7 holds the amount; its formatted text is turned back into a
                        ' number for both the page and grand totals.
                        If iCC = 7 Then
                            PageTot = PageTot + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                            GrandTot = GrandTot + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                        End If

                        iCC = iCC + 1
                    Loop
                    prnObj.NewLine(5)
                    YCo_ordinate = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                    YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                    iCC = Grid.FixedCols - 1
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    Do While iCC < Grid.Cols - 1
                        VLine_X = VLine_X + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        iCC = iCC + 1
                    Loop
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    VLine_Y1 = VLine_Y2

                    YCo_ordinate = prnObj.CurLine
                    ' The page break test runs after each printed row. Example: with CurLine at
                    ' 1040, a line height of 16 and a bottom margin of 1050, 1056 > 1050 so the
                    ' page total band is printed and the page ends.
                    If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                        iCC = Grid.FixedCols - 1
                        Do While iCC < Grid.Cols
                            ' In the page total band the label sits in column 5, the total in
                            ' column 7, and blanks fill the other columns so the widths still line
                            ' up.
                            If iCC = 7 Then
                                prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 6 Then
                                prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 5 Then
                                prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                            Else
                                prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            End If
                            iCC = iCC + 1
                        Loop
                        prnObj.NewLine(5)
                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                        VLine_Y1 = VLine_Y2
                        YCo_ordinate = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        ' Sets state for the next call: page header on, the top margin as start,
                        ' PageTot zeroed and Page raised. iRR moves past the row just printed
                        ' because Exit Sub skips the increment below.
                        IsPageHeader = True
                        e.HasMorePages = True
                        YCo_ordinate = e.MarginBounds.Top

                        PageTot = 0
                        Page = Page + 1
                        iRR = iRR + 1
                        Exit Sub
                    End If
                End If
                iRR = iRR + 1
            Loop
            ' Reached once every row is done: a final page total band comes first, then the grand
            ' total band.
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            Do While iCC < Grid.Cols
                If iCC = 7 Then
                    prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            Loop
            prnObj.NewLine(5)
            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2
            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            Do While iCC < Grid.Cols
                If iCC = 7 Then
                    prnObj.PrintField(e, FormatNum(GrandTot, 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    ' The grand total in words fills the employee-name column.
                    prnObj.PrintField(e, NumWord(GrandTot), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Grand Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            Loop
            prnObj.NewLine(5)
            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2
            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)


            ' GapFooter of space, then footer lines FLine1 to FLine5, all regular at normal size +
            ' 2.
            prnObj.NewLine(GapFooter)
            YCo_ordinate = prnObj.CurLine
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)

            tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If
            tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            ' RepSection 2 marks the report finished, though it is set back to 1 just below.
            RepSection = 2
        End If
        ' Runs only when the handler ends normally, that is after the last page, since the
        ' page-break and permission returns leave via Exit Sub. It rearms the header flags so
        ' printing again, as after a preview, starts with the report header.
        IsReportHeader = True
        IsPageHeader = True
        RepSection = 1
    End Sub

    ''' <summary>
    ''' Prepares the fields PD_PrintPage depends on and prints nothing itself. Without Print
    ''' permission it only shows a message, and the fields keep their earlier values.
    ''' </summary>
    Private Sub PrintReport()
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Transfer List.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
        Else
            IsReportHeader = True
            IsPageHeader = True
            IsReportFooter = False
            IsPageFooter = False
            RepSection = 1
            strPrintSetupSource = "TransferListDeduction"
            ' Ratio, font size and face come from the "TransferListDeduction" setup source, the
            ' one cmdSetup edits. A blank face falls back to Verdana.
            PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
            NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
            NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
            If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"
            strSource = "TransList:" & Trim(cmdDeductionHead.Text)
            ' The gaps come from the per-head source instead, the same key as the header and
            ' footer lines.
            GapHeader = Val(GetPrintSetupEnvironment("GapAftHeader", Trim(strSource)))
            GapFooter = Val(GetPrintSetupEnvironment("GapBefFooter", Trim(strSource)))

            LeftAline.Alignment = StringAlignment.Near
            CenterAline.Alignment = StringAlignment.Center
            RightAline.Alignment = StringAlignment.Far
        End If
    End Sub

    ''' <summary>
    ''' Opens the report setup dialog on "TransferListDeduction", the source PrintReport reads the
    ''' ratio and fonts from.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim objForm As New frmReportSetupDialog
        objForm.strSource = "TransferListDeduction"
        objForm.ShowDialog()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' Shown modally; its ticks decide which employees SetGrid copies. It is the same instance
    ''' whose SQL RefreshEmpList sets.
    ''' </summary>
    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the picker's SQL from the ticked categories and the bill choice, and also refreshes
    ''' strCat, the text FindAndReplace puts in for #Category#.
    ''' </summary>
    Private Sub RefreshEmpList()
        ''''''''''NOw refreshing list of empoloyeees''''''''''''''
        Dim strSql As String
        ' strCat1 starts with the 'NoData1' literal so the IN list is never empty and the SQL
        ' stays valid when no category is ticked. Example: ticking A and B gives 'NoData1','A','B'
        ' and strCat "A/B ".
        Dim strCat1 As String = "'" & "NoData1" & "'"
        strCat = ""
        Dim iR As Integer
        For iR = 0 To GridC.RowCount - 1
            If GridC.Item(0, iR).Value = True Then
                ' Single quotes in category names are doubled so each name stays one SQL literal.
                strCat1 = strCat1 & ",'" & Trim(GridC.Item(1, iR).Value).Replace("'", "''") & "'"
                If Trim(strCat) = "" Then
                    strCat = Trim(GridC.Item(1, iR).Value)
                Else
                    strCat = strCat & "/" & Trim(GridC.Item(1, iR).Value) & " "
                End If
            End If
        Next
        ' Bill-wise lists only employees of the selected bill. Otherwise the list takes every bill
        ' whose month and year match dtMonYear, collected by setBillIdsOfCurMonth. Both lists are
        ' ordered by SeqNo.
        If chkBillWiseList.Checked Then
            strSql = "Select Distinct EmpID,SeqNo From PS_PayBillEmpDetails Where  PayBillID='" & Trim(cmbReferenceID.Text).Replace("'", "''") & "' And EmpID In(Select Emp_ID From PS_Employee Where Category In(" & strCat1 & ")) Order By SeqNo"
        Else
            setBillIdsOfCurMonth()
            strSql = "Select Distinct EmpID,SeqNo From PS_PayBillEmpDetails Where  PayBillID IN (" & BillIdsOfCurMonth & ") And EmpID In(Select Emp_ID From PS_Employee Where Category In(" & strCat1 & ")) Order By SeqNo"
        End If

        frmObjEmpList.SqlStatement = strSql
        frmObjEmpList.RefreshData()
    End Sub

    ''' <summary>
    ''' Ignored while loading or when the text is blank; otherwise the date, heads and employee list
    ''' follow the new bill.
    ''' </summary>
    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        If Trim(cmbReferenceID.Text) = "" Or isFormLoaded = False Then Exit Sub
        dtMonYear.Value = GetPayBillDateToPayBillID(cmbReferenceID.Text)
        FillDeductionHeads()
        RefreshEmpList()
    End Sub


    ''' <summary>
    ''' Ticking or unticking a category rebuilds the employee list as soon as the edit ends.
    ''' </summary>
    Private Sub GridC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridC.CellEndEdit
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Page setup uses the same "TransferListDeduction" key and the same PD document as printing.
    ''' </summary>
    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim IntPrnSetupObj As New IntactPrinting.PrinterSetup("TransferListDeduction", PD)
        IntPrnSetupObj.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' The order matters: grid, then amounts, then settings, then the dialog, because PD_PrintPage
    ''' reads what each step leaves behind.
    ''' </summary>
    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        FillGridByOldData()
        PrintReport()
        Dim IntPrnSetupObj As New IntactPrinting.PrinterSetup("TransferListDeduction", PD)
        IntPrnSetupObj.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Same sequence as printing, ending in the preview dialog.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        FillGridByOldData()
        PrintReport()
        Dim IntPrnSetupObj As New IntactPrinting.PrinterSetup("TransferListDeduction", PD)
        IntPrnSetupObj.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' The token list shown in the setup form matches the tokens FindAndReplace handles, so adding
    ''' a token means changing both.
    ''' </summary>
    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim objForm As New frmTransferListOfDeductionsSetup
        objForm.strSource = "TransList:" & Trim(cmdDeductionHead.Text)
        objForm.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbCrLf & "#S4# -> Four Spaces" _
                & vbCrLf & "#S8# -> Eight Spaces" & vbCrLf & "#BillMonthYear# -> Pay Bill Month & Year" _
                & vbCrLf & "#BillMonth# -> Pay Bill Month" & vbCrLf & "#Date# -> Current Date" _
                & vbCrLf & "#MonthYear# -> Current Month & Year" & vbCrLf & "#Month# -> Current Month " _
                & vbCrLf & "#FirmName# -> Name of Firm" & vbCrLf & "#FirmAdrL1# -> Line 1 of Firm Address" _
                & vbCrLf & "#FirmAdrL2# -> Line 2 of Firm Address" & vbCrLf & "#Category# -> Category of Employees"
        objForm.ShowDialog()
        objForm = Nothing
    End Sub
    ''' <summary>
    ''' Trims the line, then replaces each token. Bill tokens use dtMonYear and date tokens use
    ''' G__CUR_DATE. Example: "#S4#Total for #Category#" with strCat "A/B " becomes "    Total for
    ''' A/B". The printed page keeps those leading spaces, but SendToExcel trims the result again
    ''' and loses them.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim tStr As String = Trim(strLine)
        tStr = tStr.Replace("#S2#", "  ")
        tStr = tStr.Replace("#S4#", "    ")
        tStr = tStr.Replace("#S8#", "        ")
        tStr = tStr.Replace("#BillMonthYear#", Format(dtMonYear.Value, "MMM-yyyy"))
        tStr = tStr.Replace("#BillMonth#", Format(dtMonYear.Value, "MMMM"))
        tStr = tStr.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        tStr = tStr.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        tStr = tStr.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))
        tStr = tStr.Replace("#FirmName#", Trim(G__COMPANYNAME))
        tStr = tStr.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        tStr = tStr.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))
        tStr = tStr.Replace("#Category#", Trim(strCat))
        Return tStr
    End Function

    ''' <summary>
    ''' Export requires Display and Print permission. Unlike the print buttons, it has no empty-list
    ''' check before building the grid.
    ''' </summary>
    Private Sub cmdSedExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSedExcel.Click
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information)
            Exit Sub
        End If
        SetGrid()
        FillGridByOldData()
        SendToExcel()
    End Sub
    ''' <summary>
    ''' SQL IN-list text of quoted bill IDs, built by setBillIdsOfCurMonth.
    ''' </summary>
    Dim BillIdsOfCurMonth As String
    ''' <summary>
    ''' Slash-separated names of the ticked categories, used for the #Category# token.
    ''' </summary>
    Dim strCat As String
    ''' <summary>
    ''' False during Form_Load so the bill combo's change handler does nothing until loading is
    ''' done.
    ''' </summary>
    Dim isFormLoaded As Boolean
    ''' <summary>
    ''' Collects the quoted ID of every bill with the same month and year as dtMonYear. The list
    ''' starts with '' so it is never empty. Example: bills X1 and X2 give '','X1','X2'.
    ''' </summary>
    Private Sub setBillIdsOfCurMonth()
        Dim cnnNew As Object = New OleDbConnection
        Dim cmdNew As OleDbCommand
        Dim drNew As OleDbDataReader
        ' Reset on every call so IDs from a previous month never carry over.
        BillIdsOfCurMonth = "''"
        Dim intFYear As Integer = dtMonYear.Value.Year
        Dim intFMonth As Integer = dtMonYear.Value.Month

        cnnNew.ConnectionString = ConString
        cnnNew.Open()
        cmdNew = New OleDbCommand("Select PayBillID,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayBill Where P_Mon=? And P_Year=? ", CType(cnnNew, OleDbConnection))
        cmdNew.Parameters.Add(New OleDbParameter("@P_Mon", intFMonth))
        cmdNew.Parameters.Add(New OleDbParameter("@P_Year", intFYear))
        drNew = cmdNew.ExecuteReader()
        While drNew.Read
            BillIdsOfCurMonth = BillIdsOfCurMonth & ",'" & Trim(drNew.GetString(0)).Replace("'", "''") & "'"
        End While
        cmdNew = Nothing
        drNew = Nothing
        cnnNew.Close()
    End Sub

    ''' <summary>
    ''' Switching between the bill-wise and month-wide lists rebuilds the picker's SQL at once.
    ''' </summary>
    Private Sub chkBillWiseList_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBillWiseList.CheckedChanged
        RefreshEmpList()
    End Sub

End Class
