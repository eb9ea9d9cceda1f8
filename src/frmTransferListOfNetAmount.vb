' Builds a month's net-amount transfer list for a chosen set of employees and outputs it either as
' a paged printout or as an Excel workbook. The load handler fills the category checklist and the
' bill reference list. RefreshEmpList then turns the ticked categories, plus either the selected
' bill or every bill of that bill's month, into the query behind the separate employee-selection
' form. Printing and export both run SetGrid first, which copies the ticked employee IDs into the
' hidden Grid, and then FillGridByOldData, which looks up each employee's name, account number and
' net amount and flags the row "P" or "NP". For printing, PrintReport reads the layout settings
' stored under "TransferList:NetAmt", and PD_PrintPage draws the pages from Grid, keeping its row
' cursor, totals and header flags in form fields between calls.
Imports System.Data.OleDb
Public Class frmTransferListOfNetAmount
    ''' <summary>
    ''' Permission object whose Display, Print and PrintDuplicate values are compared with "Y"
    ''' before anything is shown, printed or exported.
    ''' </summary>
    Dim Perm As New DatabaseLibrary.PermissionOnCCC(1100)
    Dim prnObj As New CommonLibrary.PrintReport
    ''' <summary>
    ''' Page number shown in the title line; set to 1 in the report header and raised by one at each
    ''' page break.
    ''' </summary>
    Dim Page As Long

    ''' <summary>
    ''' Body font for data rows, recreated at the start of every print job; its height also becomes
    ''' HeightOfNextLine, the space reserved when deciding on a page break.
    ''' </summary>
    Dim MyFont As Font
    ''' <summary>
    ''' Scratch font for titles, captions, totals and setup lines; each use disposes the previous
    ''' instance before creating one with another size or style.
    ''' </summary>
    Dim MyTempFont As Font

    ''' <summary>
    ''' IsReportHeader and IsPageHeader tell PD_PrintPage which blocks it still has to draw.
    ''' PrintReport and the end of a completed job both set them to True, and each one is cleared
    ''' once its block has been drawn.
    ''' </summary>
    Dim IsReportHeader As Boolean
    Dim IsPageHeader As Boolean
    Dim IsReportFooter As Boolean
    Dim IsPageFooter As Boolean

    Dim LinePerPage As Single
    ''' <summary>
    ''' Current vertical drawing position. It passes back and forth between text drawn directly on
    ''' the page and prnObj's own line position, which is read through CurLine.
    ''' </summary>
    Dim YCo_ordinate As Single
    Dim LeftMarg As Single
    Dim RightMarg As Single
    ''' <summary>
    ''' Height of one body line. A page break follows a row when the position plus this height would
    ''' pass the bottom margin.
    ''' </summary>
    Dim HeightOfNextLine As Single
    ''' <summary>
    ''' The alignments of these StringFormat objects are set in PrintReport, so PrintReport has to
    ''' run before the first page is drawn.
    ''' </summary>
    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat
    ''' <summary>
    ''' PD_PrintPage draws only while this is 1. PrintReport sets it to 1, and it is set back to 1
    ''' at the end of every page call that does not leave early.
    ''' </summary>
    Dim RepSection As Byte
    Dim strCond As String
    Dim strFixCond As String
    Dim AligmentPara As Byte
    Dim actual As SizeF
    ''' <summary>
    ''' Divisor that turns the column widths stored in row 2 of Grid into page units, read from
    ''' print setup. With a ratio of 10, the 2500 width of the name column becomes 250, to which 5
    ''' of spacing is added wherever widths are summed.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    ''' <summary>
    ''' Top and bottom of the current band of vertical column rules. After a band is drawn, Y1 moves
    ''' to Y2 so that the next band continues from there.
    ''' </summary>
    Dim VLine_Y1 As Single
    Dim VLine_Y2 As Single
    Dim VLine_X As Single
    ''' <summary>
    ''' Right edge of the table, computed once per job in the report header.
    ''' </summary>
    Dim VLine_XL As Single
    ''' <summary>
    ''' strPrintSetupSource and strSource are the keys for looking up print settings, header lines
    ''' and footer lines; every lookup in this form uses "TransferList:NetAmt".
    ''' </summary>
    Dim strPrintSetupSource As String
    Dim strSource As String
    Dim tmpStr As String
    ''' <summary>
    ''' Extra space after the header lines (GapHeader) and before the footer lines (GapFooter), read
    ''' through Val so that a blank setting gives 0.
    ''' </summary>
    Dim GapHeader As Integer
    Dim GapFooter As Integer
    ''' <summary>
    ''' iRR keeps its value between PrintPage calls, so each new page resumes at the row after the
    ''' one that triggered the break.
    ''' </summary>
    Dim iRR As Integer  'Row Counter for Report
    Dim iCC As Integer  'Col Counter for Report

    ''' <summary>
    ''' Employee selection form, created once on load and then reused. SetGrid reads the value in
    ''' its column 4 as the tick and the value in its column 1 as the employee ID.
    ''' </summary>
    Dim frmObjEmpList As frmEmployeeList

    Dim iRow As Integer
    Dim empID As Long

    Dim dblValue As Double
    ''' <summary>
    ''' Running sums of the amount column while printing: PageTot is cleared at each page break,
    ''' GrandTot only in the report header.
    ''' </summary>
    Dim PageTot As Double
    Dim GrandTot As Double

    ''' <summary>
    ''' Quoted, comma-separated bill IDs built by setBillIdsOfCurMonth for use inside an SQL IN
    ''' list.
    ''' </summary>
    Dim BillIdsOfCurMonth As String

    ''' <summary>
    ''' The ticked categories joined by "/" in RefreshEmpList; this text replaces #Category# in
    ''' header and footer lines.
    ''' </summary>
    Dim strCat As String
    ''' <summary>
    ''' Stays False while the load handler runs, so the combo-box change handler does not rebuild
    ''' the list before frmObjEmpList exists.
    ''' </summary>
    Dim isFormLoaded As Boolean

    ''' <summary>
    ''' Fills the category checklist and the bill reference list, then creates the employee form and
    ''' builds its list once. The connection is closed in Finally before the employee form is
    ''' created, so RefreshEmpList runs last.
    ''' </summary>
    Private Sub frmTransferListOfNetAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Cn As New OleDb.OleDbConnection
        Dim Cmd As OleDb.OleDbCommand
        Dim Rst As OleDb.OleDbDataReader

        Cn.ConnectionString = ConString
        Cn.Open()
        Try
        isFormLoaded = False

        'Load employee categories into the category grid.
        Cmd = New OleDb.OleDbCommand("Select Distinct Category From PS_Employee", Cn)
        Rst = Cmd.ExecuteReader

        GridC.RowCount = 0

        While Rst.Read
            GridC.RowCount = GridC.RowCount + 1
            ' Every category starts ticked, so the first employee list covers all categories.
            GridC(0, GridC.RowCount - 1).Value = True
            GridC(1, GridC.RowCount - 1).Value = Rst.GetString(0)
        End While
        Rst.Close()
        Cmd = Nothing
        Rst = Nothing

        ' Bill IDs are listed in descending ID order, and the first one becomes the default
        ' selection.
        Cmd = New OleDb.OleDbCommand("Select PayBillID From PS_PayBill Order By PayBillID DESC", Cn)
        Rst = Cmd.ExecuteReader

        While Rst.Read
            cmbReferenceID.Items.Add(Trim(Rst.GetString(0)))
        End While
        ' With no bills, the combo box stays empty and dtMonYear keeps its current value.
        If cmbReferenceID.Items.Count > 0 Then
            cmbReferenceID.Text = cmbReferenceID.Items(0)
            ' dtMonYear supplies the month for amounts, the month-wide bill list and the bill
            ' placeholders, so it follows the chosen bill both here and on every later selection.
            dtMonYear.Value = GetPayBillDateToPayBillID(cmbReferenceID.Text)
        End If

        Cmd = Nothing
        Rst = Nothing

        Finally
        Cn.Close()
        End Try

        ' Grid is never shown; it only holds the rows prepared for printing and export.
        Grid.Visible = False

        ' Must exist before RefreshEmpList, which sets this form's SqlStatement and calls its
        ' RefreshData.
        frmObjEmpList = New frmEmployeeList

        RefreshEmpList()
        isFormLoaded = True
    End Sub

    ''' <summary>
    ''' Escape (27) closes the form, and Enter (13) is sent on as a Tab key press so that focus
    ''' moves to the next control.
    ''' </summary>
    Private Sub frmTransferListOfNetAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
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
    ''' Resets Grid to six header rows and nine columns, then appends one row per ticked employee
    ''' with the ID in column 4. For columns 5 to 8, row 2 holds the width, row 4 an alignment code
    ''' whose first letter is checked when printing, and row 5 the caption. Columns 0 to 4 get no
    ''' width or caption, and column 0 is filled later by FillGridByOldData.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()

        Grid.Cols = 9
        Grid.Rows = 6

        Grid.TextMatrix(5, 5) = "Sr.No."
        Grid.TextMatrix(2, 5) = 800
        Grid.TextMatrix(4, 5) = "S__"

        Grid.TextMatrix(5, 6) = "Employee Name"
        Grid.TextMatrix(2, 6) = 2500
        Grid.TextMatrix(4, 6) = "S__"

        Grid.TextMatrix(5, 7) = "Account Number"
        Grid.TextMatrix(2, 7) = 1500
        Grid.TextMatrix(4, 7) = "N__"

        Grid.TextMatrix(5, 8) = "Amount"
        Grid.TextMatrix(2, 8) = 1500
        Grid.TextMatrix(4, 8) = "N__"

        ShowWaitWindow()

        For ICnt As Integer = 0 To frmObjEmpList.Grid.RowCount - 1
            ' Only rows whose column 4 is True are copied. The ID is stored as text and converted
            ' back with CLng by the later steps.
            If frmObjEmpList.Grid(4, ICnt).Value = True Then
                Grid.Rows = Grid.Rows + 1
                Grid.TextMatrix(Grid.Rows - 1, 4) = frmObjEmpList.Grid(1, ICnt).Value
            End If
        Next

        HideWaitWindow()
    End Sub

    ''' <summary>
    ''' Fills the serial, name, account number and amount columns of every employee row in Grid,
    ''' taking the month and year for the amount from dtMonYear. When chkPrintNoneZeroOlny is
    ''' ticked, rows with a zero amount are flagged "NP" and left blank; all other rows are flagged
    ''' "P". Serials count only "P" rows, so amounts 500, 0 and 300 with the box ticked get serials
    ''' 1, none and 2.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim dblVal As Double
        Dim curID As Long

        Dim Yr As Integer
        Dim iMon As Integer

        Dim I As Integer
        Dim ICnt As Integer

        Yr = dtMonYear.Value.Year
        iMon = dtMonYear.Value.Month
        ICnt = 1

        For I = Grid.FixedRows To Grid.Rows - 1
            ' CLng throws if column 4 is not numeric, so these rows must come from SetGrid.
            curID = CLng(Grid.TextMatrix(I, 4))

            dblVal = PayRollHeadsLib.GetNetPayedAmount(curID, iMon, Yr)

            ' A zero amount is kept only when the non-zero filter is off.
            If (dblVal <> 0) Or (chkPrintNoneZeroOlny.Checked = False) Then
                Grid.TextMatrix(I, 5) = Trim(ICnt)

                ''Get Employee name from employee master.
                Grid.TextMatrix(I, 6) = Trim(PayRollHeadsLib.GetEmployeeNameToID(curID))

                ''Get salary account number of the employee.
                Grid.TextMatrix(I, 7) = Trim(PayRollHeadsLib.GetSalaryAcNoToEmpID(curID))

                Grid.TextMatrix(I, 8) = FormatNum(dblVal, 2)

                ICnt = ICnt + 1

                ' Column 0 is the flag that PD_PrintPage and SendToExcel read to decide which rows
                ' to output.
                Grid.TextMatrix(I, 0) = "P"
            Else
                Grid.TextMatrix(I, 0) = "NP"
            End If
        Next
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Turns a formatted amount back into a number, giving 0 for a blank or all-space string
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
    ''' Formats an amount with two decimals, writing zero directly as "0.00".
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = FormatNum(dblNum, 2)
        End If
    End Function


    ''' <summary>
    ''' Shared close path for the Exit button and the Escape key.
    ''' </summary>
    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws one page per call and keeps everything needed to resume in form fields. The first call
    ''' draws the report header. Every call draws the page header and then rows until the next row
    ''' would cross the bottom margin; at that point it draws a page total, sets HasMorePages and
    ''' returns. The call that runs out of rows draws the last page total, the grand total and the
    ''' footer lines.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then
            ' Permissions are checked on every page. A refusal shows a message and returns without
            ' drawing or asking for more pages, which also skips the flag reset at the end.
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Perm.Print <> "Y" Then
                MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Perm.PrintDuplicate <> "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Report header block; it runs once per job because the flag is cleared at the end of
            ' the block.
            If IsReportHeader Then
                If MyFont IsNot Nothing Then MyFont.Dispose()
                ' The body font is built from the face and size that PrintReport read, and its
                ' height becomes the page-break allowance.
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                strSource = "TransferList:NetAmt"

                Page = 1

                PageTot = 0
                GrandTot = 0

                ' Printing starts at the first data row, and columns are walked from FixedCols - 1
                ' up to the last column.
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1

                ' Table width: each column with a positive width adds width / PrnPixelRatioX plus
                ' 5, and 3 is added at the end. With SetGrid's widths and a ratio of 10 this is
                ' 80+250+150+150, plus 4×5, plus 3, so the right edge sits 653 units right of
                ' LeftMarg.
                VLine_XL = LeftMarg
                For iCC = iCC To Grid.Cols - 1
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                Next
                VLine_XL = VLine_XL + 3

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' Title line built from the G__COMPANY values, the bill month and the page number,
                ' drawn right-aligned in a font two pixels smaller. The position then moves down
                ' two lines of that font, which leaves one blank line.
                e.Graphics.DrawString("Transfer List (Net Amount) of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " + CStr(Page), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                ' Up to seven setup lines, HLine1 to HLine7, follow; blank ones are skipped. Each
                ' line drawn moves the position down by its measured height, which may cover
                ' several wrapped lines and is limited to 500 units.
                tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                    ' HLine1 alone is bold and four pixels larger than normal; HLine2 to HLine7
                    ' share the regular normal-plus-two font created below.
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

                ' prnObj takes over the position here, and after the header gap the shared
                ' position is read back from its CurLine.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                prnObj.NewLine(GapHeader)

                YCo_ordinate = prnObj.CurLine

                IsReportHeader = False
            End If

            If IsPageHeader Then
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' On page 1 the title was already drawn in the report header, so it is repeated
                ' only from page 2 on.
                If Page > 1 Then
                    e.Graphics.DrawString("Transfer List (Net Amount) of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " + CStr(Page), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                ' The captions are boxed: a rule across the top of the table, the captions
                ' themselves, then vertical rules from that top rule down to prnObj's position
                ' after the captions.
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                    If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    ' Captions are read from row FixedRows - 1, while SetGrid writes them into row
                    ' 5, so the fixed-row count and SetGrid's layout must agree.
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                Next iCC
                prnObj.NewLine(5)

                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                ' A vertical rule is drawn 3 units past the end of each column except the last;
                ' the right-hand border is the separate line at VLine_XL.
                Do While iCC < Grid.Cols - 1
                    VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                Loop
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                ' A gap of one body line is left after the caption rule before the first row.
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                IsPageHeader = False
            End If

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

            ' Rows resume at iRR, which the previous call left just past the row that triggered
            ' its break.
            Do While (iRR < Grid.Rows)
                ' Only rows flagged "P" are printed and summed; "NP" rows are skipped and take no
                ' space.
                If Trim(Grid.TextMatrix(iRR, 0) = "P") Then
                    For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                        If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If

                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                        ' Column 8 is the amount column. Its formatted text is converted back with
                        ' DeformatNum, so both sums use the figure as it appears in the grid.
                        If iCC = 8 Then
                            PageTot = PageTot + DeformatNum(Grid.TextMatrix(iRR, iCC))
                            GrandTot = GrandTot + DeformatNum(Grid.TextMatrix(iRR, iCC))
                        End If
                    Next

                    prnObj.NewLine(5)

                    ' After each row, a horizontal rule is drawn at prnObj's line and the vertical
                    ' rules for that row's band are added.
                    YCo_ordinate = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                    YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                    iCC = Grid.FixedCols - 1
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    Do While iCC < Grid.Cols - 1
                        VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        iCC = iCC + 1
                    Loop
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    VLine_Y1 = VLine_Y2

                    ' Page-break test: if one more body line would pass the bottom margin, the
                    ' page-total row is drawn now and the call ends with HasMorePages set.
                    YCo_ordinate = prnObj.CurLine
                    If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                        ' Page-total row: "Page Total: " under column 5, PageTot under column 8,
                        ' and single spaces in the other columns so that the field positions stay
                        ' aligned.
                        For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                            If iCC = 8 Then
                                prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 6 Then
                                prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 5 Then
                                prnObj.PrintField(e, "Page Total: ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                            Else
                                prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            End If
                        Next
                        prnObj.NewLine(5)

                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine
                        ' Only the outer left and right rules are drawn for the total row, which
                        ' leaves its inner columns open.
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)

                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                        VLine_Y1 = VLine_Y2

                        YCo_ordinate = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        ' State for the next call: page header due, position back at the top
                        ' margin, page sum cleared and page number raised. iRR is also moved past
                        ' the row just printed, because Exit Sub skips the loop's own increment.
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

            ' No rows are left, so the last page total is drawn as at a page break but without
            ' asking for another page.
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                If iCC = 8 Then
                    prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Page Total:", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
            Next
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

            ' Grand-total row: the label goes under column 5, NumWord's text goes in a field as
            ' wide as columns 6 and 7 together with a 10-unit gap, and GrandTot goes under column
            ' 8. No other column prints anything in this row.
            For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                If iCC = 8 Then
                    prnObj.PrintField(e, FormatNum(GrandTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, NumWord(GrandTot), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + Val(Trim(Grid.TextMatrix(2, iCC + 1)) / PrnPixelRatioX), 10, 1, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Grand TOT:", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                End If
            Next
            prnObj.NewLine(5)

            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2

            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            ' Footer lines FLine1 to FLine5 begin after the configured gap and use the regular
            ' normal-plus-two font; blank lines are skipped.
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
            ' Set to 2 and then straight back to 1 just below, so a finished job leaves every flag
            ' ready for another print or preview.
            RepSection = 2
        End If
        ' Reached on every call that does not leave early, including the last page. The page-break
        ' and permission paths leave through Exit Sub and keep the flags they set.
        IsReportHeader = True
        IsPageHeader = True
        RepSection = 1
    End Sub

    ''' <summary>
    ''' Prepares a print job without printing anything: it checks the print permission, resets the
    ''' section flags, and reads the font, width-ratio and gap settings that PD_PrintPage depends
    ''' on. It must run after Grid is filled and before the print or preview dialog starts drawing
    ''' pages.
    ''' </summary>
    Private Sub PrintReport()

        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Transfer List.", MsgBoxStyle.Information)
            Exit Sub
        End If

        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        RepSection = 1
        ''Setting up printing preferences.
        strPrintSetupSource = "TransferList:NetAmt"

        ' The setting is assigned straight into a Byte, so it has to convert to a number from 0 to
        ' 255.
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)

        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)

        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)

        ' A blank face setting falls back to Verdana.
        If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"

        GapHeader = Val(GetPrintSetupEnvironment("GapAftHeader", Trim(strPrintSetupSource)))

        GapFooter = Val(GetPrintSetupEnvironment("GapBefFooter", Trim(strPrintSetupSource)))

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub

    ''' <summary>
    ''' Starts Excel, adds a workbook, and writes the header lines, the column headings, one row per
    ''' "P" employee, a total row, the amount in words and the footer lines, then shows Excel. Name
    ''' and account number come from a fresh PS_Employee query for each row, while the amount comes
    ''' from Grid column 8. If any step throws, Excel is closed without prompts and the exception is
    ''' rethrown; the connection is closed in every case.
    ''' </summary>
    Private Sub SendToExcel()
        Dim objApp As Excel.Application
        objApp = New Excel.ApplicationClass

        Dim I As Integer
        Dim J As Integer
        Dim TotalCols As Long
        Dim curRow As Long
        Dim Cn As New OleDb.OleDbConnection
        Dim Cmd As OleDb.OleDbCommand
        Dim Rst As OleDb.OleDbDataReader

        Cn.ConnectionString = ConString
        Cn.Open()
        Try
        strSource = "TransferList:NetAmt"
        objApp.Caption = "Net Amt Transfer List"
        objApp.Workbooks.Add()
        curRow = 1

        ' Each non-blank header line is written to column A and merged across A to D in bold size
        ' 12; curRow advances only for lines actually written.
        tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "C" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If


        '' Printing Headings.
        TotalCols = curRow

        ' TotalCols keeps the heading row number; the borders, font size and number format applied
        ' later cover the range from this row down to the total row.
        objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = "SrNo."
        objApp.Cells.Range("A" & Trim(CStr(curRow))).ColumnWidth = 8
        objApp.Cells.Range("B" & Trim(CStr(curRow))).Value = "Employee Name"
        objApp.Cells.Range("B" & Trim(CStr(curRow))).ColumnWidth = 35
        objApp.Cells.Range("C" & Trim(CStr(curRow))).Value = "Account Number"
        objApp.Cells.Range("C" & Trim(CStr(curRow))).ColumnWidth = 20
        objApp.Cells.Range("D" & Trim(CStr(curRow))).Value = "Amount"
        objApp.Cells.Range("D" & Trim(CStr(curRow))).ColumnWidth = 15
        objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True

        ' With chkMoreDetails ticked, fourteen more headings go into columns E to R.
        If chkMoreDetails.Checked Then
            objApp.Cells.Range("E" & Trim(CStr(curRow))).Value = "Category"
            objApp.Cells.Range("E" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("F" & Trim(CStr(curRow))).Value = "Designation"
            objApp.Cells.Range("F" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("G" & Trim(CStr(curRow))).Value = "Department"
            objApp.Cells.Range("G" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("H" & Trim(CStr(curRow))).Value = "Pay Scale"
            objApp.Cells.Range("H" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("I" & Trim(CStr(curRow))).Value = "Basic Pay"
            objApp.Cells.Range("I" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("J" & Trim(CStr(curRow))).Value = "Grade Pay"
            objApp.Cells.Range("J" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("K" & Trim(CStr(curRow))).Value = "H.R.A."
            objApp.Cells.Range("K" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("L" & Trim(CStr(curRow))).Value = "PP/Extra"
            objApp.Cells.Range("L" & Trim(CStr(curRow))).ColumnWidth = 8
            objApp.Cells.Range("M" & Trim(CStr(curRow))).Value = "PAN Number"
            objApp.Cells.Range("M" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("N" & Trim(CStr(curRow))).Value = "G.P.F A/c Number"
            objApp.Cells.Range("N" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("O" & Trim(CStr(curRow))).Value = "Employee Level"
            objApp.Cells.Range("O" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("P" & Trim(CStr(curRow))).Value = "Date of Birth"
            objApp.Cells.Range("P" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("Q" & Trim(CStr(curRow))).Value = "Date of Joining"
            objApp.Cells.Range("Q" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("R" & Trim(CStr(curRow))).Value = "Date of Retirement"
            objApp.Cells.Range("R" & Trim(CStr(curRow))).ColumnWidth = 15
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "R" & Trim(CStr(curRow))).Font.Bold = True
        End If
        curRow = curRow + 1

        J = 1
        ' Declared locally, so the export total leaves alone the PageTot field used by printing.
        Dim PageTot As Double
        PageTot = 0

        For I = Grid.FixedRows To Grid.Rows - 1
            empID = CLng(Grid.TextMatrix(I, 4))
            ' One query per Grid row, with the CLng-converted ID joined into the SQL text. A row
            ' whose ID is not found in PS_Employee is left out and uses up no serial number.
            Cmd = New OleDb.OleDbCommand("Select  Emp_ID,Emp_Name,Category,Designation,Department,PayScale,BasicPay,GradePay,HRA,PP_Extra,PAN_No,SalaryAcNo,GPF_Ac_No,EmpLevel,DOB,DOJ,DOR From PS_Employee Where Emp_ID=" & empID, Cn)
            Rst = Cmd.ExecuteReader
            If Rst.Read Then
                ' Only rows flagged "P" by FillGridByOldData are written, and J numbers them from
                ' 1 in output order.
                If Trim(Grid.TextMatrix(I, 0)) = "P" Then
                    objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = J
                    objApp.Cells.Range("B" & Trim(CStr(curRow))).Value = Trim((Rst.GetString(1)))
                    ' The leading apostrophe makes Excel store the account number as text, which
                    ' keeps leading zeros and long digit strings intact.
                    objApp.Cells.Range("C" & Trim(CStr(curRow))).Value = "'" & Trim(Rst.GetString(11))
                    ' The amount is taken from Grid rather than from the database row, so the
                    ' sheet and the printout show the same figure.
                    objApp.Cells.Range("D" & Trim(CStr(curRow))).Value = MSNum(Trim(Grid.TextMatrix(I, 8)))
                    PageTot = PageTot + MSNum(Trim(Grid.TextMatrix(I, 8)))

                    If chkMoreDetails.Checked Then
                        objApp.Cells.Range("E" & Trim(CStr(curRow))).Value = Trim((Rst.GetString(2)))
                        objApp.Cells.Range("F" & Trim(CStr(curRow))).Value = Trim((Rst.GetString(3)))
                        objApp.Cells.Range("G" & Trim(CStr(curRow))).Value = Trim((Rst.GetString(4)))
                        objApp.Cells.Range("H" & Trim(CStr(curRow))).Value = Trim(Rst.GetString(5))
                        ' Numeric pay fields are written as strings through CStr, and the three
                        ' dates as apostrophe-prefixed text in dd-MMM-yyyy form.
                        objApp.Cells.Range("I" & Trim(CStr(curRow))).Value = Trim(CStr(Rst.GetDouble(6)))
                        objApp.Cells.Range("J" & Trim(CStr(curRow))).Value = Trim(CStr(Rst.GetDouble(7)))
                        objApp.Cells.Range("K" & Trim(CStr(curRow))).Value = Trim(CStr(Rst.GetDouble(8)))
                        objApp.Cells.Range("L" & Trim(CStr(curRow))).Value = Trim(CStr(Rst.GetDouble(9)))
                        objApp.Cells.Range("M" & Trim(CStr(curRow))).Value = Trim(Rst.GetString(10))
                        objApp.Cells.Range("N" & Trim(CStr(curRow))).Value = "'" & Trim((Rst.GetString(12)))
                        objApp.Cells.Range("O" & Trim(CStr(curRow))).Value = Trim((Rst.GetString(13)))
                        objApp.Cells.Range("P" & Trim(CStr(curRow))).Value = "'" & Format(Rst.GetDateTime(14), "dd-MMM-yyyy")
                        objApp.Cells.Range("Q" & Trim(CStr(curRow))).Value = "'" & Format(Rst.GetDateTime(15), "dd-MMM-yyyy")
                        objApp.Cells.Range("R" & Trim(CStr(curRow))).Value = "'" & Format(Rst.GetDateTime(16), "dd-MMM-yyyy")
                    End If
                    curRow = curRow + 1
                    J = J + 1
                End If
            End If
            ' The reader is closed on every pass because the same connection runs the next row's
            ' query.
            Rst.Close()
            Cmd = Nothing
            Rst = Nothing
        Next
        ' The total row sits directly below the last employee row written; if no employee is
        ' written, it lands directly under the headings.
        objApp.Cells.Range("C" & Trim(CStr(curRow))).Value = "Total:"
        objApp.Cells.Range("C" & Trim(CStr(curRow))).Font.Bold = True
        objApp.Cells.Range("C" & Trim(CStr(curRow))).Font.Size = 10
        objApp.Cells.Range("D" & Trim(CStr(curRow))).Value = PageTot
        objApp.Cells.Range("D" & Trim(CStr(curRow))).Font.Bold = True
        objApp.Cells.Range("D" & Trim(CStr(curRow))).Font.Size = 10
        ' Borders and the size-10 font cover A to D from the heading row through the total row,
        ' and column D over the same rows gets a two-decimal number format.
        objApp.Cells.Range("A" & Trim(CStr(TotalCols)) & ":" & "D" & Trim(CStr(curRow))).Borders.LineStyle = 1
        objApp.Cells.Range("A" & Trim(CStr(TotalCols)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 10

        objApp.Cells.Range("D" & Trim(CStr(TotalCols)) & ":" & "D" & Trim(CStr(curRow))).NumberFormat = "########0.00"

        ' With more details, the borders reach column R but stop at the last employee row, above
        ' the total.
        If chkMoreDetails.Checked Then
            objApp.Cells.Range("A" & Trim(CStr(TotalCols)) & ":" & "R" & Trim(CStr(curRow - 1))).Borders.LineStyle = 1
            objApp.Cells.Range("A" & Trim(CStr(TotalCols)) & ":" & "R" & Trim(CStr(curRow - 1))).Font.Size = 10

        End If


        curRow = curRow + 1

        ' The amount-in-words row comes directly below the total row, and NumWord receives the
        ' same total.
        objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = "Amount In Words : " & NumWord(PageTot)
        objApp.Cells.Range("A" & Trim(CStr(curRow))).Font.Bold = True
        objApp.Cells.Range("A" & Trim(CStr(curRow))).Font.Size = 10
        curRow = curRow + 1

        ' Footer lines use the same merged, bold, size-12 layout as the header lines.
        tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow))).Value = Trim(tmpStr)
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Merge()
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Size = 12
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).Font.Bold = True
            objApp.Cells.Range("A" & Trim(CStr(curRow)) & ":" & "D" & Trim(CStr(curRow))).HorizontalAlignment = 1

            curRow = curRow + 1
        End If
        ' Excel is made visible only after everything has been written.
        objApp.Visible = True
        Catch
            ' On failure, alerts are switched off so that Quit does not prompt to save the partial
            ' workbook, and Throw passes on the original exception.
            objApp.DisplayAlerts = False
            objApp.Quit()
            Throw
        Finally
            Cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the setup dialog with the same key that every settings lookup in this form uses.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim Rpt As New frmReportSetupDialog
        Rpt.strSource = "TransferList:NetAmt"
        Rpt.ShowDialog()
        Rpt = Nothing
    End Sub

    ''' <summary>
    ''' The employee form is reused across calls, and SetGrid reads its ticks when printing or
    ''' exporting.
    ''' </summary>
    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the employee form's query from the ticked categories and the bill choice, then
    ''' reloads that form. The category list starts with the placeholder 'NoData1' so the IN list is
    ''' never empty. With categories A and B ticked it becomes 'NoData1','A','B'; with none ticked,
    ''' only a category literally named NoData1 could match. Rows are de-duplicated on EmpID and
    ''' SeqNo and sorted by SeqNo.
    ''' </summary>
    Private Sub RefreshEmpList()
        Dim newSql As String
        Dim NewSqlCat As String

        NewSqlCat = "'NoData1'"
        strCat = ""

        For I As Integer = 0 To GridC.RowCount - 1
            If GridC(0, I).Value = True Then
                ' Single quotes in category names are doubled so that they stay inside the SQL
                ' literal.
                NewSqlCat = NewSqlCat & ",'" & Replace(Trim(GridC(1, I).Value), "'", "''") & "'"
                ' strCat becomes, for example, "A" and then "A/B ": the first name stands alone,
                ' and each later name is prefixed by "/" and followed by a space.
                If Trim(strCat) = "" Then
                    strCat = Trim(GridC(1, I).Value)
                Else
                    strCat = strCat & "/" & Trim(GridC(1, I).Value) & " "
                End If
            End If
        Next

        ' The bill-wise list holds only employees on the selected bill. Otherwise every bill whose
        ' P_Mon and P_Year match dtMonYear is included, through the list built by
        ' setBillIdsOfCurMonth.
        If chkBillWiseList.Checked Then
            newSql = "Select Distinct EmpID,SeqNo From PS_PayBillEmpDetails Where  PayBillID='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "' And EmpID In(Select Emp_ID From PS_Employee Where Category In(" & NewSqlCat & ")) Order By SeqNo"
        Else
            setBillIdsOfCurMonth()
            newSql = "Select Distinct EmpID,SeqNo From PS_PayBillEmpDetails Where  PayBillID IN (" & BillIdsOfCurMonth & ") And EmpID In(Select Emp_ID From PS_Employee Where Category In(" & NewSqlCat & ")) Order By SeqNo"
        End If

        ' SqlStatement has to be set before RefreshData so that the reload uses the new query.
        frmObjEmpList.SqlStatement = newSql
        frmObjEmpList.RefreshData()

    End Sub

    ''' <summary>
    ''' Ignored during load and for an empty selection. Otherwise the month follows the chosen bill
    ''' before the list is rebuilt, because the month-wide query depends on that month.
    ''' </summary>
    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        If Trim(cmbReferenceID.Text) = "" Or (Not isFormLoaded) Then Exit Sub
        dtMonYear.Value = GetPayBillDateToPayBillID(cmbReferenceID.Text)
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Every finished edit in the category grid, including a tick change, rebuilds the employee
    ''' list.
    ''' </summary>
    Private Sub GridC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridC.CellEndEdit
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' The page setup object is given the same key as the other print settings.
    ''' </summary>
    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim I As IntactPrinting.PrinterSetup
        I = New IntactPrinting.PrinterSetup("TransferList:NetAmt", PD)
        I.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' Grid is rebuilt from the current ticks, and an empty result stops with a message. Only after
    ''' that are amounts filled, settings read and the print dialog shown.
    ''' </summary>
    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        Dim I As IntactPrinting.PrinterSetup

        SetGrid()

        ' No rows beyond the fixed header rows means that no employee was ticked.
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        FillGridByOldData()

        PrintReport()
        I = New IntactPrinting.PrinterSetup("TransferList:NetAmt", PD)
        I.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Same preparation as for printing, but it ends in the preview dialog instead.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        Dim I As IntactPrinting.PrinterSetup

        SetGrid()

        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        FillGridByOldData()

        PrintReport()
        I = New IntactPrinting.PrinterSetup("TransferList:NetAmt", PD)
        I.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' Opens the line setup dialog with a help list of placeholders; this list has to stay in step
    ''' with the replacements made in FindAndReplace.
    ''' </summary>
    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim Rpt As New frmTransferListOfDeductionsSetup
        Rpt.strSource = "TransferList:NetAmt"
        Rpt.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbCrLf & _
                                  "#S4# -> Four Spaces" & vbCrLf & _
                                  "#S8# -> Eight Spaces" & vbCrLf & _
                                  "#BillMonthYear# -> Pay Bill Month & Year" & vbCrLf & _
                                  "#BillMonth# -> Pay Bill Month" & vbCrLf & _
                                  "#Date# -> Current Date" & vbCrLf & _
                                  "#MonthYear# -> Current Month & Year" & vbCrLf & _
                                  "#Month# -> Current Month " & vbCrLf & _
                                  "#FirmName# -> Name of Firm" & vbCrLf & _
                                  "#FirmAdrL1# -> Line 1 of Firm Address" & vbCrLf & _
                                  "#FirmAdrL2# -> Line 2 of Firm Address" & vbCrLf & _
                                  "#Category# -> Category of Employees"
        Rpt.ShowDialog()
        Rpt = Nothing
    End Sub

    ''' <summary>
    ''' Trims a setup line and replaces each placeholder with its current value. The bill
    ''' placeholders use dtMonYear, the plain date and month placeholders use G__CUR_DATE, the firm
    ''' placeholders use the trimmed G__COMPANY values, and #Category# uses the strCat built by
    ''' RefreshEmpList. String.Replace is case-sensitive, so a placeholder typed in any other casing
    ''' is left as it is.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim strResult As String

        strResult = Trim(strLine)

        strResult = strResult.Replace("#S2#", "  ")
        strResult = strResult.Replace("#S4#", "    ")
        strResult = strResult.Replace("#S8#", "        ")
        ' MMM-yyyy gives the abbreviated month name, a hyphen and the four-digit year; the MMMM
        ' format below gives the full month name.
        strResult = strResult.Replace("#BillMonthYear#", Format(dtMonYear.Value, "MMM-yyyy"))
        strResult = strResult.Replace("#BillMonth#", Format(dtMonYear.Value, "MMMM"))
        strResult = strResult.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        strResult = strResult.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        strResult = strResult.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))
        strResult = strResult.Replace("#FirmName#", Trim(G__COMPANYNAME))
        strResult = strResult.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        strResult = strResult.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))

        strResult = strResult.Replace("#Category#", Trim(strCat))

        FindAndReplace = strResult
    End Function


    ''' <summary>
    ''' Builds BillIdsOfCurMonth from the PayBillID of every PS_PayBill row whose P_Mon and P_Year
    ''' match dtMonYear. The list starts from '' so that the IN list stays valid when no bill
    ''' matches: bills B1 and B2 give '','B1','B2'. Only the first selected column is read.
    ''' </summary>
    Private Sub setBillIdsOfCurMonth()
        Dim Cn As OleDbConnection
        Dim Cmd As OleDbCommand
        Dim Rs As OleDbDataReader

        Dim Yr As Integer
        Dim iMon As Integer


        Cn = New OleDbConnection()


        BillIdsOfCurMonth = "''"
        Yr = dtMonYear.Value.Year
        iMon = dtMonYear.Value.Month


        Cn.ConnectionString = ConString
        Cn.Open()

        ' OleDb matches ? placeholders by position, so the month parameter must be added before
        ' the year; the parameter names play no part in the matching.
        Cmd = New OleDbCommand("Select PayBillID,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayBill Where P_Mon=? And P_Year=? ", Cn)
        Cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", iMon))
        Cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", Yr))

        Rs = Cmd.ExecuteReader

        While Rs.Read
            ' Quotes inside an ID are doubled so that each entry remains a valid SQL literal.
            BillIdsOfCurMonth = BillIdsOfCurMonth & ",'" & Replace(Trim(Rs.GetString(0)), "'", "''") & "'"
        End While

        Cmd = Nothing
        Rs = Nothing

        Cn.Close()
    End Sub

  
    ''' <summary>
    ''' Switching between the bill-wise and month-wide lists rebuilds the employee list at once.
    ''' </summary>
    Private Sub chkBillWiseList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBillWiseList.CheckedChanged
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Export checks both the display and print permissions, then fills Grid the same way printing
    ''' does. There is no empty-list check on this path, so an empty selection still produces a
    ''' sheet with headings and a zero total.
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

End Class
