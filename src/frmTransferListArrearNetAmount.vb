' Builds a transfer list of arrear net amounts for one arrear bill and sends it to a printer, a
' print preview or an Excel workbook. On load the form lists employee categories, all ticked, and
' arrear bill IDs, and gives an employee-list dialog a query for the chosen bill and categories;
' changing the bill or a category cell re-runs that query. Each print, preview or export first
' copies the employees ticked in that dialog into the hidden Grid (SetGrid), then adds names,
' account numbers and paid amounts and flags each row "P" or "NP" (FillGridByOldData). PrintReport
' loads layout settings, after which PD_PrintPage draws page after page from the grid, keeping its
' row cursor, totals and page number in form fields between calls. SendToExcel writes the same "P"
' rows, optional employee details and the totals into a new workbook.
Imports System.Data.OleDb

Public Class frmTransferListArrearNetAmount
    ''' <summary>
    ''' Its Display, Print and PrintDuplicate members are compared with "Y" before the report is
    ''' drawn, printed or exported.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1100)
    '======Variables Declaration================
    '----------------------------------------------------------------------------
    'The Following Global variables are used in Print Ration Related Codes
    Dim prnObj As New CommonLibrary.PrintReport   'Class to provide low level printing functionality
    ''' <summary>
    ''' Page number shown in the title line; set to 1 in the report header pass and raised by one at
    ''' each page break.
    ''' </summary>
    Dim Page As Long                'Count of Pages
    ''' <summary>
    ''' MyFont is the regular body font, made once per run in the report header and reused for data
    ''' rows on later pages; MyTempFont is disposed and made again for each heading or total style.
    ''' </summary>
    Dim MyFont, MyTempFont As Font  'Variable to hold selected font
    Dim IsReportHeader As Boolean   'True, when Report Header to be printed
    Dim IsPageHeader As Boolean     'True, when Page Header to be printed
    Dim IsReportFooter As Boolean   'True, when Report Footer to be printed
    Dim IsPageFooter As Boolean     'True, when Page Footer to be printed
    Dim LinePerPage As Single       'Current Line in the Page while printing
    Dim YCo_ordinate As Single      'Height from the top of the Page
    Dim LeftMarg, RightMarg As Single
    ''' <summary>
    ''' Set from MyFont's height and used to test whether one more data row fits above the bottom
    ''' margin.
    ''' </summary>
    Dim HeightOfNextLine As Single 'This variable should be assigned Height of Next Line
    ''' <summary>
    ''' Their alignments (Near, Center, Far) are only set in PrintReport, so that call has to run
    ''' before PD_PrintPage draws with them.
    ''' </summary>
    Dim LeftAline As New StringFormat          ' These are String Format object
    Dim CenterAline As New StringFormat        ' These are used to align the
    Dim RightAline As New StringFormat         ' caption of the Control
    ''' <summary>
    ''' PD_PrintPage draws only while this is 1, and sets it back to 1 once a run is complete.
    ''' </summary>
    Dim RepSection As Byte   'This varaiable tell the current section of the report being printed.
    '                        1-> RepHead, 2-> RepFooter
    'The fillowing variables are not being used
    Dim strCond, strFixCond As String    'This will contain the WHERE clause condition
    '======END of Variables Declaration================
    Dim AligmentPara As Byte
    ''' <summary>
    ''' Measured size of the last header or footer line, so the next line starts just below it.
    ''' </summary>
    Dim actual As SizeF  'Dimension to be used with LeftAline, CenterAline, RightAline
    '----------------------------------------------------------------------------
    'The Following Global variables are used in Print Ration Related Codes
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    ''' <summary>
    ''' VLine_Y1 and VLine_Y2 bound the current band of vertical rules, VLine_X walks across the
    ''' column boundaries, and VLine_XL is the right edge of the table, worked out once per report.
    ''' </summary>
    Dim VLine_Y1, VLine_Y2, VLine_X, VLine_XL As Single
    Dim strPrintSetupSource, strSource As String
    Dim tmpStr As String
    ''' <summary>
    ''' Extra space, read from print setup, added after the header lines and before the footer
    ''' lines.
    ''' </summary>
    Dim GapHeader, GapFooter As Integer
    ''' <summary>
    ''' Row and column cursors into Grid; iRR keeps its value between PD_PrintPage calls, so each
    ''' new page resumes at the row after the last one printed.
    ''' </summary>
    Dim iRR, iCC As Integer
    ''' <summary>
    ''' Employee picker dialog, created in the Load handler; RefreshEmpList sets its query and
    ''' SetGrid reads its ticked rows.
    ''' </summary>
    Dim frmObjEmpList As frmEmployeeList
    Dim iRow As Integer
    ''' <summary>
    ''' Employee ID of the grid row being exported by SendToExcel; FillGridByOldData uses its own
    ''' local variable of the same name.
    ''' </summary>
    Dim empID As Long
    Dim dblValue As Double
    ''' <summary>
    ''' PageTot sums the amount column on the current page and is cleared at each page break;
    ''' GrandTot runs over the whole report and is cleared only in the report header pass.
    ''' </summary>
    Dim PageTot As Double
    Dim GrandTot As Double
    ''' <summary>
    ''' Ticked category names joined with "/", used for the #Category# placeholder; rebuilt by
    ''' RefreshEmpList.
    ''' </summary>
    Dim strCat As String
    ''' <summary>
    ''' False until Load finishes, so the bill-ID change handler ignores the selection made while
    ''' loading, before frmObjEmpList exists.
    ''' </summary>
    Dim isFormLoaded As Boolean
    ''' <summary>
    ''' Opens one connection for both lookups and closes it in Finally even if a query fails, then
    ''' creates the picker and loads its employees.
    ''' </summary>
    Private Sub frmTransferListArrearNetAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim con As Object = New OleDbConnection()
        con.ConnectionString = ConString
        con.Open()
        Try
        isFormLoaded = False

        ' Distinct categories become rows of GridC; RefreshEmpList later builds its filter from
        ' the ticked ones.
        cmd = New OleDbCommand("Select Distinct Category From PS_Employee", con)
        rs = cmd.ExecuteReader
        ' Starting from zero rows, each category read grows the grid by one and fills the new last
        ' row: column 0 ticked, column 1 the name.
        GridC.RowCount = 0
        Do While rs.Read = True
            GridC.RowCount = GridC.RowCount + 1
            GridC.Item(0, GridC.RowCount - 1).Value = True
            GridC.Item(1, GridC.RowCount - 1).Value = rs.GetString(0)
        Loop
        rs.Close()
        cmd = Nothing
        rs = Nothing

        'Fill cmbReference list by  ArrearBillID
        cmd = New OleDbCommand("Select ArrearBillID From PS_ArrearBillHead Order By ArrearBillID DESC", con)
        ' Descending order puts the highest bill ID first, and that item becomes the default
        ' selection.
        rs = cmd.ExecuteReader
        While rs.Read = True
            cmbReferenceID.Items.Add(Trim(rs.GetString(0)))
        End While
        ' With no bills the combo stays empty and dtMonYear keeps its value; otherwise the bill
        ' month used in headings comes from the first bill's posting date.
        If cmbReferenceID.Items.Count > 0 Then
            cmbReferenceID.Text = cmbReferenceID.Items(0)
            dtMonYear.Value = ArrearLib.GetArrearBillPostingDate(cmbReferenceID.Text)
        End If
        cmd = Nothing
        rs = Nothing

        Finally
        con.Close()
        End Try
        ' Grid is kept hidden and serves as the staging table that printing and export read from.
        With Grid
            .Visible = False
            ' The picker has to exist before RefreshEmpList, which sets its query and refreshes
            ' it.
            frmObjEmpList = New frmEmployeeList
            RefreshEmpList()
        End With
        ' From here on, bill-ID changes may trigger RefreshEmpList.
        isFormLoaded = True
    End Sub
    Private Sub frmTransferListOfNetAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape closes the form and Enter is turned into a Tab so focus moves to the next
        ' control; the key is written back unchanged and marked handled only when its code is 0.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then ' 27->ESC Key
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
    ''' Rebuilds Grid from scratch with 9 columns and 6 header rows: row 2 holds each column's
    ''' width, row 4 a type code whose first letter chooses print alignment, and row 5 the caption.
    ''' Columns 5 to 8 are the printed ones; column 4 receives the employee ID and column 0 later
    ''' gets the P/NP flag. One data row is added for each picker row whose fifth cell is True,
    ''' taking the ID from its second cell; with none ticked, Rows stays at 6.
    ''' </summary>
    Private Sub SetGrid()
        Dim iR As Integer
        With Grid
            .Clear()
            .Cols = 9
            .Rows = 6
            .set_TextMatrix(5, 5, "Sr.No.") : .set_TextMatrix(2, 5, 800) : .set_TextMatrix(4, 5, "S__")
            .set_TextMatrix(5, 6, "Employee Name") : .set_TextMatrix(2, 6, 2500) : .set_TextMatrix(4, 6, "S__")
            .set_TextMatrix(5, 7, "Account Number") : .set_TextMatrix(2, 7, 1500) : .set_TextMatrix(4, 7, "N__")
            .set_TextMatrix(5, 8, "Amount") : .set_TextMatrix(2, 8, 1500) : .set_TextMatrix(4, 8, "N__")
            CommonLibrary.ShowWaitWindow()
            ' The grid grows by one before each write at index Rows-1, so the first employee lands
            ' in row 6.
            For iR = 0 To frmObjEmpList.Grid.RowCount - 1
                If frmObjEmpList.Grid(4, iR).Value = True Then
                    .Rows = .Rows + 1
                    .set_TextMatrix(.Rows - 1, 4, frmObjEmpList.Grid(1, iR).Value)
                End If
            Next
            CommonLibrary.HideWaitWindow()
        End With
    End Sub
    ''' <summary>
    ''' For each data row, looks up the cash amount paid to that employee under the selected bill. A
    ''' row is filled and flagged "P" when the amount is nonzero or the non-zero-only box is
    ''' unticked; otherwise it is flagged "NP" and left blank, and both printing and export skip it.
    ''' Serial j counts only filled rows: amounts 100, 0, 50 with the box ticked give serials 1 and
    ''' 2, with an NP row between them.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim NetAmount As Double
        Dim i, j As Integer
        Dim empID As Long
        Dim st As String
        j = 1
        With Grid
            For i = .FixedRows To .Rows - 1
                ' The ID that SetGrid wrote into column 4 is read back as a Long.
                empID = .get_TextMatrix(i, 4)
                NetAmount = ArrearLib.GetCashPayedAmountByArrear(empID, cmbReferenceID.Text)
                If NetAmount <> 0 Or chkPrintNoneZeroOlny.Checked = False Then
                    .set_TextMatrix(i, 5, Trim(j))
                    st = PayRollHeadsLib.GetEmployeeNameToID(empID)
                    .set_TextMatrix(i, 6, Trim(st))
                    st = PayRollHeadsLib.GetSalaryAcNoToEmpID(empID)
                    .set_TextMatrix(i, 7, Trim(st))

                    ' Stored as formatted text; PD_PrintPage and SendToExcel parse it back into a
                    ' number for their totals.
                    .set_TextMatrix(i, 8, FormatNum(NetAmount, 2))
                    j = j + 1
                    .set_TextMatrix(i, 0, "P")
                Else
                    .set_TextMatrix(i, 0, "NP")
                End If
            Next
        End With
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
    ''' <summary>
    ''' Turns formatted grid text back into a number, giving 0 for blank or whitespace-only text
    ''' instead of passing it to DeformatNum.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = DeformatNum(strNum)
        End If
    End Function
    ''' <summary>
    ''' Formats with two decimals, returning the literal "0.00" for zero rather than calling
    ''' FormatNum.
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = FormatNum(dblNum, 2)
        End If
    End Function
    ''' <summary>
    ''' Shared exit path for the Exit button and the Escape key.
    ''' </summary>
    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called by PD once per page, with its state held in form fields. The report header pass
    ''' resets totals and page number and puts iRR on the first data row; the page header pass draws
    ''' the column captions; then "P" rows print from iRR until one more would cross the bottom
    ''' margin. At a page break it prints the page total, sets HasMorePages and returns with its
    ''' state kept; after the last row it prints the page and grand totals and the footer lines, and
    ''' the flags are reset for the next run.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then

            ' Each page call repeats the three permission checks; failing one shows a message and
            ' returns without setting HasMorePages, so the job ends there.
            If Perm.Display <> "Y" Then MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information) : Exit Sub
            If Perm.Print <> "Y" Then MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information) : Exit Sub
            If Perm.PrintDuplicate <> "Y" Then MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information) : Exit Sub
            'Exit sub if the user is not authorised to take print out report
            'This part of the Procedure is printing the Report Header
            If IsReportHeader = True Then
                ' The body font is made here, once per run, and used for every data row and row
                ' height on all pages.
                If MyFont IsNot Nothing Then MyFont.Dispose()
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)

                ' Drawing starts at the top-left corner of the margin area.
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                'Print Title of the first page
                strSource = "TransferArrear:NetAmt"
                Page = 1
                PageTot = 0
                GrandTot = 0

                ' iRR is set only here, so later pages carry on from where the previous page
                ' stopped.
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1

                ' Finds the table's right edge: each column with a positive width adds width /
                ' ratio plus a 5-unit gap, then 3 more are added. With widths 800, 2500, 1500,
                ' 1500 and a ratio of 10 this is 80+250+150+150, plus 4×5, plus 3, so VLine_XL =
                ' LeftMarg + 653.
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
                ' Title line, right-aligned across the margin width in a font two sizes smaller,
                ' giving company name and address, bill month and page number; one blank line
                ' follows.
                e.Graphics.DrawString("Transfer List (Net Amount) of " & (Trim(G__COMPANYNAME) + ", " & Trim(G__COMPANYADDRESSLINE1) + ", " & Trim(G__COMPANYADDRESSLINE2)) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                ' Up to seven heading lines come from print setup under strSource; blank ones are
                ' skipped and take no space. Each drawn line is measured with wrapping up to 500
                ' units high and moves YCo_ordinate down by that height. HLine1 uses a bold font
                ' four sizes larger.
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
                ' HLine2 to HLine7 share this regular font two sizes larger.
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
                ' Hands the current position to prnObj, which tracks the print line from here on;
                ' after the header gap YCo_ordinate is taken back from prnObj.CurLine.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                prnObj.NewLine(GapHeader)
                YCo_ordinate = prnObj.CurLine
                IsReportHeader = False
            End If

            ' Runs on the first page right after the report header and on every page after a
            ' break; the title is repeated only from page 2, since the report header drew it on
            ' page 1.
            If IsPageHeader = True Then
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                If Page > 1 Then
                    e.Graphics.DrawString("Transfer List (Net Amount) of " & (Trim(G__COMPANYNAME) + ", " & Trim(G__COMPANYADDRESSLINE1) + ", " & Trim(G__COMPANYADDRESSLINE2)) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                'Drawing outer Horizontal Line
                VLine_Y1 = YCo_ordinate
                ' Top rule of the table; VLine_Y1 marks where the vertical rules of the caption
                ' band start.
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                ' Captions come from row FixedRows-1 (SetGrid puts them in row 5) in the bold
                ' font; columns whose row-4 code starts with S get alignment 1, the rest 3.
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    prnObj.PrintField(e, Trim(Grid.get_TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    iCC = iCC + 1
                Loop
                prnObj.NewLine(5)
                ' Vertical rules for the band just printed: one at LeftMarg, one 3 units right of
                ' each column boundary except after the last column, and one at VLine_XL. VLine_Y1
                ' then moves down so the next band's rules start where these end.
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
                'Drawing outer Horizontal Line
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                IsPageHeader = False
            End If

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

            ' Only rows flagged "P" are printed; NP rows just advance iRR.
            Do While iRR < Grid.Rows
                If Trim(Grid.get_TextMatrix(iRR, 0) = "P") = True Then
                    ' === Grid Line Printing ===
                    iCC = Grid.FixedCols - 1
                    Do While iCC < Grid.Cols
                        If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.get_TextMatrix(iRR, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                        ' Column 8 holds the amount; its formatted text is parsed back and added
                        ' to both the page and the grand total.
                        If iCC = 8 Then
                            PageTot = PageTot + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                            GrandTot = GrandTot + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                        End If
                        iCC = iCC + 1
                    Loop
                    ' After each row comes a rule under it and then the vertical rules for its
                    ' band, laid out as for the caption band.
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

                    ' Page break test: if one more body line would pass the bottom margin, this
                    ' page is closed with its total. Example: bottom 1000, line height 15,
                    ' YCo_ordinate 990 gives 1005 > 1000, so the page breaks.
                    If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then

                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                        ' Page total row: label under column 5, amount under column 8, blanks
                        ' elsewhere; only the outer vertical rules are drawn for it.
                        iCC = Grid.FixedCols - 1
                        Do While iCC < Grid.Cols
                            If iCC = 8 Then
                                prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 6 Then
                                prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 5 Then
                                prnObj.PrintField(e, "Page Total: ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                            Else
                                prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            End If
                            iCC = iCC + 1
                        Loop

                        prnObj.NewLine(5) : VLine_X = LeftMarg : VLine_Y2 = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

                        VLine_Y1 = VLine_Y2 : YCo_ordinate = prnObj.CurLine

                        'Drawing outer Horizontal Line
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                        ' Prepares the next call: a page header is wanted and the page total
                        ' restarts. iRR is advanced here because Exit Sub skips the loop's own
                        ' increment; without it the last printed row would repeat at the top of
                        ' the next page.
                        IsPageHeader = True : e.HasMorePages = True
                        YCo_ordinate = e.MarginBounds.Top : PageTot = 0
                        Page = Page + 1 : iRR = iRR + 1
                        Exit Sub

                    End If
                End If
                iRR = iRR + 1
            Loop

            ' All rows done: the last page's total row is printed as at a page break.
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            Do While iCC < Grid.Cols
                If iCC = 8 Then
                    prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Page Total:", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            Loop
            prnObj.NewLine(5) : VLine_X = LeftMarg : VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

            VLine_Y1 = VLine_Y2 : YCo_ordinate = prnObj.CurLine

            'Drawing outer Horizontal Line
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            ' Grand total row: label under column 5, amount under column 8, and the amount in
            ' words under column 6, widened by column 7's width and given a 10-unit gap; column 7
            ' itself prints nothing.
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            Do While iCC < Grid.Cols
                If iCC = 8 Then
                    prnObj.PrintField(e, FormatNum(GrandTot, 2), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, NumWord(GrandTot), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + Val(Trim(Grid.get_TextMatrix(2, iCC + 1)) / PrnPixelRatioX), 10, 1, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Grand TOT:", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            Loop
            prnObj.NewLine(5) : VLine_X = LeftMarg : VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

            VLine_Y1 = VLine_Y2 : YCo_ordinate = prnObj.CurLine
            'Drawing outer Horizontal Line
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            ' Footer lines FLine1 to FLine5 from print setup follow after the configured gap;
            ' blank ones are skipped.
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
            ' HasMorePages is not set on this path, so the job ends after this page.
            RepSection = 2
        End If
        ' Reached after the last page or when RepSection is not 1, and restores the start state so
        ' the next print or preview begins with the report header; a page break returns earlier
        ' and skips this.
        IsReportHeader = True : IsPageHeader = True : RepSection = 1
    End Sub


    'For sending the file directly to the printer
    Private Sub PrintReport()
        ' Prepares a print run without printing: checks the print permission, sets the section
        ' flags, and reads column width ratio, font size and face, and header and footer gaps from
        ' print setup under "TransferArrear:NetAmt". Verdana is used when no font face is set.
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Transfer List.", MsgBoxStyle.Information)
            Exit Sub
        End If
        IsReportHeader = True : IsPageHeader = True
        IsReportFooter = False : IsPageFooter = False
        RepSection = 1
        strPrintSetupSource = "TransferArrear:NetAmt"

        ' These values feed every width and font computation in PD_PrintPage.
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"
        GapHeader = Val(GetPrintSetupEnvironment("GapAftHeader", Trim(strPrintSetupSource)))
        GapFooter = Val(GetPrintSetupEnvironment("GapBefFooter", Trim(strPrintSetupSource)))
        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far

    End Sub
    ''' <summary>
    ''' Opens the report setup dialog under the same source key that PrintReport, PD_PrintPage and
    ''' SendToExcel read their settings with.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim objObj As frmReportSetupDialog : objObj = New frmReportSetupDialog
        objObj.strSource = "TransferArrear:NetAmt"
        objObj.ShowDialog()
        objObj = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user tick employees in the picker; SetGrid later takes only the ticked rows.
    ''' </summary>
    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds the category filter and the #Category# text from GridC's ticked rows, then sets the
    ''' picker's query to the employees of the selected bill in those categories, in SeqNo order,
    ''' and refreshes it. The list starts with the dummy 'NoData1' so the IN list is not empty when
    ''' nothing is ticked; single quotes in categories and in the bill ID are doubled.
    ''' </summary>
    Private Sub RefreshEmpList()
        Dim i As Integer

        Dim strSql As String
        Dim strCatList As String = "'NoData1'"
        strCat = ""
        For i = 0 To GridC.RowCount - 1
            If GridC.Item(0, i).Value = True Then
                strCatList = strCatList + ",'" + Replace(Trim(GridC.Item(1, i).Value), "'", "''") + "'"
                If Trim(strCat) = "" Then
                    strCat = Trim(GridC.Item(1, i).Value)
                Else
                    ' Example: ticked A, B, C give strCat "A/B /C ", since each later name is
                    ' followed by a space.
                    strCat = strCat + "/" + Trim(GridC.Item(1, i).Value) + " "
                End If

            End If
        Next
        ' The bill ID is taken from the combo's text.
        strSql = "Select Distinct Emp_ID,SeqNo From PS_ArrearBillDetails Where  ArrearBillID='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "' And Emp_ID In(Select Emp_ID From PS_Employee Where Category In(" & strCatList & ")) Order By SeqNo"
        frmObjEmpList.SqlStatement = strSql
        frmObjEmpList.RefreshData()

    End Sub

    ''' <summary>
    ''' Ignored while loading or when the text is blank; otherwise the bill month and the employee
    ''' list follow the new bill.
    ''' </summary>
    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        If Trim(cmbReferenceID.Text) = "" Or isFormLoaded = False Then
            Exit Sub
        End If
        dtMonYear.Value = ArrearLib.GetArrearBillPostingDate(cmbReferenceID.Text)
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Re-queries employees each time a category cell edit ends.
    ''' </summary>
    Private Sub GridC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridC.CellEndEdit
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Page setup is kept under the same source key and applied to PD.
    ''' </summary>
    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim strSource As String = "TransferArrear:NetAmt"
        Dim PrntSet As New IntactPrinting.PrinterSetup(strSource, PD)
        PrntSet.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' Order matters: SetGrid builds the rows, the empty check stops when no employee is ticked,
    ''' FillGridByOldData adds amounts and P/NP flags, PrintReport sets the print state, and only
    ''' then does the print dialog run PD, which calls PD_PrintPage.
    ''' </summary>
    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        Call SetGrid()
        If Not Grid.Rows > Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical) : Exit Sub
        End If
        FillGridByOldData()
        Call PrintReport()
        Dim strSource As String = "TransferArrear:NetAmt"
        Dim PrntSet As New IntactPrinting.PrinterSetup(strSource, PD)
        PrntSet.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Same steps as printing, ending in the preview dialog.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        Call SetGrid()
        If Not Grid.Rows > Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical) : Exit Sub
        End If
        FillGridByOldData()
        Call PrintReport()
        Dim strSource As String = "TransferArrear:NetAmt"
        Dim PrntSet As New IntactPrinting.PrinterSetup(strSource, PD)
        PrntSet.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' Opens the extra settings dialog with the list of placeholders that FindAndReplace
    ''' substitutes in header and footer lines.
    ''' </summary>
    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim objObj As frmTransferListOfDeductionsSetup : objObj = New frmTransferListOfDeductionsSetup
        objObj.strSource = "TransferArrear:NetAmt"
        objObj.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbNewLine & "#S4# -> Four Spaces" & vbNewLine & "#S8# -> Eight Spaces" & vbNewLine & "#BillMonthYear# -> Pay Bill Month & Year" & vbNewLine & "#BillMonth# -> Pay Bill Month" & vbNewLine & "#Date# -> Current Date" & vbNewLine & "#MonthYear# -> Current Month & Year" & vbNewLine & "#Month# -> Current Month " & vbNewLine & "#FirmName# -> Name of Firm" & vbNewLine & "#FirmAdrL1# -> Line 1 of Firm Address" & vbNewLine & "#FirmAdrL2# -> Line 2 of Firm Address" & vbNewLine & "#Category# -> Category of Employees"
        objObj.ShowDialog() : objObj = Nothing
    End Sub
    ''' <summary>
    ''' Trims the setup line and replaces each placeholder: space markers, bill month from
    ''' dtMonYear, current date parts from G__CUR_DATE, company name and address lines, and strCat.
    ''' A line without placeholders comes back only trimmed. Example: "#S4#Total" becomes four
    ''' spaces followed by "Total", since trimming happens before replacement.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim strTemp As String
        strTemp = Trim(strLine)
        strTemp = strTemp.Replace("#S2#", "  ")
        strTemp = strTemp.Replace("#S4#", "    ")
        strTemp = strTemp.Replace("#S8#", "        ")
        strTemp = strTemp.Replace("#BillMonthYear#", Format(dtMonYear.Value, "MMM-yyyy"))
        strTemp = strTemp.Replace("#BillMonth#", Format(dtMonYear.Value, "MMMM"))
        strTemp = strTemp.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        strTemp = strTemp.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        strTemp = strTemp.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))
        strTemp = strTemp.Replace("#FirmName#", Trim(G__COMPANYNAME))
        strTemp = strTemp.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        strTemp = strTemp.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))
        strTemp = strTemp.Replace("#Category#", Trim(strCat))
        Return (strTemp)
    End Function

    ''' <summary>
    ''' Checks Display and Print permissions, rebuilds and fills Grid, then exports; there is no
    ''' empty-list check here, so with no ticked employee the workbook holds only headings and a
    ''' zero total.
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
        Call SetGrid()
        Call FillGridByOldData()
        Call SendToExcel()
    End Sub
    ''' <summary>
    ''' Writes the report into a new workbook in a new Excel instance, using one connection to fetch
    ''' each employee's record. Headings HLine1 to HLine7 and footers FLine1 to FLine5 come from
    ''' print setup, each merged across A:D, and ExRow points at the row to write next. If the Try
    ''' block stops before Excel is shown, Finally quits Excel without prompts; the connection is
    ''' closed either way.
    ''' </summary>
    Private Sub SendToExcel()
        Dim excelApp As New Excel.Application
        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim con As Object = New OleDbConnection()
        con.ConnectionString = ConString
        con.Open()
        Try

        Dim Sr As Integer
        strSource = "TransferArrear:NetAmt"
        excelApp.Caption = "Net Amt Transfer List"
        excelApp.Workbooks.Add()

        Dim ExRow As Long

        ExRow = 1
        tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)

            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1

            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":C" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If

        Dim r_Temp As Long

        ' r_Temp keeps the column-heading row so borders and fonts can later be applied from there
        ' down to the total row.
        r_Temp = ExRow
        excelApp.Cells.Range("A" & Trim(ExRow)).Value = "SrNo."
        excelApp.Cells.Range("A" & Trim(ExRow)).ColumnWidth = 8
        excelApp.Cells.Range("B" & Trim(ExRow)).Value = "Employee Name"
        excelApp.Cells.Range("B" & Trim(ExRow)).ColumnWidth = 35
        excelApp.Cells.Range("C" & Trim(ExRow)).Value = "Account Number"
        excelApp.Cells.Range("C" & Trim(ExRow)).ColumnWidth = 20
        excelApp.Cells.Range("D" & Trim(ExRow)).Value = "Amount"
        excelApp.Cells.Range("D" & Trim(ExRow)).ColumnWidth = 15
        excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True

        ' With more details ticked, heading columns E to R are added for the extra employee
        ' fields.
        If chkMoreDetails.Checked = True Then
            excelApp.Cells.Range("E" & Trim(ExRow)).Value = "Category"
            excelApp.Cells.Range("E" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("F" & Trim(ExRow)).Value = "Designation"
            excelApp.Cells.Range("F" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("G" & Trim(ExRow)).Value = "Department"
            excelApp.Cells.Range("G" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("H" & Trim(ExRow)).Value = "Pay Scale"
            excelApp.Cells.Range("H" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("I" & Trim(ExRow)).Value = "Basic Pay"
            excelApp.Cells.Range("I" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("J" & Trim(ExRow)).Value = "Grade Pay"
            excelApp.Cells.Range("J" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("K" & Trim(ExRow)).Value = "H.R.A."
            excelApp.Cells.Range("K" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("L" & Trim(ExRow)).Value = "PP/Extra"
            excelApp.Cells.Range("L" & Trim(ExRow)).ColumnWidth = 8
            excelApp.Cells.Range("M" & Trim(ExRow)).Value = "PAN Number"
            excelApp.Cells.Range("M" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("N" & Trim(ExRow)).Value = "G.P.F A/c Number"
            excelApp.Cells.Range("N" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("O" & Trim(ExRow)).Value = "Employee Level"
            excelApp.Cells.Range("O" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("P" & Trim(ExRow)).Value = "Date of Birth"
            excelApp.Cells.Range("P" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("Q" & Trim(ExRow)).Value = "Date of Joining"
            excelApp.Cells.Range("Q" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("R" & Trim(ExRow)).Value = "Date of Retirement"
            excelApp.Cells.Range("R" & Trim(ExRow)).ColumnWidth = 15
            excelApp.Cells.Range("A" & Trim(ExRow) & ":R" & Trim(ExRow)).Font.Bold = True
        End If

        ExRow = ExRow + 1
        Sr = 1
        Dim Tot As Double
        Tot = 0
        ' One query per grid row reads that employee's record; rows not flagged "P", or whose ID
        ' is not found, write nothing and advance neither ExRow nor the serial.
        For i As Integer = Grid.FixedRows To Grid.Rows - 1
            empID = Grid.get_TextMatrix(i, 4)
            cmd = New OleDbCommand("Select  Emp_ID,Emp_Name,Category,Designation,Department,PayScale,BasicPay,GradePay,HRA,PP_Extra,PAN_No,SalaryAcNo,GPF_Ac_No,EmpLevel,DOB,DOJ,DOR From PS_Employee Where Emp_ID=" & empID, con)
            rs = cmd.ExecuteReader
            If rs.Read = True Then
                If Trim(Grid.get_TextMatrix(i, 0)) = "P" Then
                    excelApp.Cells.Range("A" & Trim(ExRow)).Value = Sr
                    excelApp.Cells.Range("B" & Trim(ExRow)).Value = Trim(rs.GetString(1))
                    ' A leading apostrophe makes Excel keep the account number as text, so leading
                    ' zeros stay.
                    excelApp.Cells.Range("C" & Trim(ExRow)).Value = "'" & Trim(rs.GetString(11))
                    ' The amount is taken from the grid text filled by FillGridByOldData, not from
                    ' the query, and also added to Tot.
                    excelApp.Cells.Range("D" & Trim(ExRow)).Value = MSNum(Trim(Grid.get_TextMatrix(i, 8)))
                    Tot = Tot + MSNum(Trim(Grid.get_TextMatrix(i, 8)))
                    If chkMoreDetails.Checked = True Then
                        excelApp.Cells.Range("E" & Trim(ExRow)).Value = Trim(rs.GetString(2))
                        excelApp.Cells.Range("F" & Trim(ExRow)).Value = Trim(rs.GetString(3))
                        excelApp.Cells.Range("G" & Trim(ExRow)).Value = Trim(rs.GetString(4))
                        excelApp.Cells.Range("H" & Trim(ExRow)).Value = Trim(rs.GetString(5))
                        excelApp.Cells.Range("I" & Trim(ExRow)).Value = Trim(rs.GetDouble(6))
                        excelApp.Cells.Range("J" & Trim(ExRow)).Value = Trim(rs.GetDouble(7))
                        excelApp.Cells.Range("K" & Trim(ExRow)).Value = Trim(rs.GetDouble(8))
                        excelApp.Cells.Range("L" & Trim(ExRow)).Value = Trim(rs.GetDouble(9))
                        excelApp.Cells.Range("M" & Trim(ExRow)).Value = Trim(rs.GetString(10))
                        excelApp.Cells.Range("N" & Trim(ExRow)).Value = "'" & Trim(rs.GetString(12))
                        excelApp.Cells.Range("O" & Trim(ExRow)).Value = Trim(rs.GetString(13))
                        ' Dates go in as apostrophe-prefixed dd-MMM-yyyy text so Excel keeps them
                        ' as written.
                        excelApp.Cells.Range("P" & Trim(ExRow)).Value = "'" & Format(rs.GetDateTime(14), "dd-MMM-yyyy")
                        excelApp.Cells.Range("Q" & Trim(ExRow)).Value = "'" & Format(rs.GetDateTime(15), "dd-MMM-yyyy")
                        excelApp.Cells.Range("R" & Trim(ExRow)).Value = "'" & Format(rs.GetDateTime(16), "dd-MMM-yyyy")
                    End If

                    ExRow = ExRow + 1
                    Sr = Sr + 1
                End If
            End If

            ' The reader is closed on each pass so the same connection can run the next employee's
            ' query.
            rs.Close()
            cmd = Nothing
            rs = Nothing
        Next
        ' The total row sits directly below the last written data row.
        excelApp.Cells.Range("C" & Trim(ExRow)).Value = "Total:"
        excelApp.Cells.Range("C" & Trim(ExRow)).Font.Bold = True
        excelApp.Cells.Range("C" & Trim(ExRow)).Font.Size = 10
        excelApp.Cells.Range("D" & Trim(ExRow)).Value = Tot
        excelApp.Cells.Range("D" & Trim(ExRow)).Font.Bold = True
        excelApp.Cells.Range("D" & Trim(ExRow)).Font.Size = 10

        ' Borders and size 10 cover A:D from the heading row through the total row, and column D
        ' gets two decimals; detail columns get borders only down to the last data row, above the
        ' total.
        excelApp.Cells.Range("A" & Trim(r_Temp) & ":D" & Trim(ExRow)).Borders.LineStyle = 1
        excelApp.Cells.Range("A" & Trim(r_Temp) & ":D" & Trim(ExRow)).Font.Size = 10
        excelApp.Cells.Range("D" & Trim(r_Temp) & ":D" & Trim(ExRow)).NumberFormat = "########0.00"
        If chkMoreDetails.Checked = True Then
            excelApp.Cells.Range("A" & Trim(r_Temp) & ":R" & Trim(ExRow - 1)).Borders.LineStyle = 1
            excelApp.Cells.Range("A" & Trim(r_Temp) & ":R" & Trim(ExRow - 1)).Font.Size = 10
        End If
        ExRow = ExRow + 1

        ' Amount in words goes one row below the table.
        excelApp.Cells.Range("A" & Trim(ExRow)).Value = "Amount In Words : " & NumWord(Tot)
        excelApp.Cells.Range("A" & Trim(ExRow)).Font.Bold = True
        excelApp.Cells.Range("A" & Trim(ExRow)).Font.Size = 10

        ExRow = ExRow + 1
        tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow)).Value = Trim(tmpStr)
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Merge()
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Size = 12
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).Font.Bold = True
            excelApp.Cells.Range("A" & Trim(ExRow) & ":D" & Trim(ExRow)).HorizontalAlignment = 1
            ExRow = ExRow + 1
        End If

        ' Making Excel visible hands the workbook to the user; Finally checks this to decide
        ' whether to quit Excel.
        excelApp.Visible = True
        Finally
        con.Close()
        ' Excel is still hidden only if the Try block stopped before showing it, so only then is
        ' the instance closed, with alerts off so no save prompt appears.
        If Not excelApp.Visible Then excelApp.DisplayAlerts = False : excelApp.Quit()
        End Try

    End Sub

End Class
