' Prints a transfer list of one deduction head (G.P.F, E.P.F, income tax, education cess or total
' income tax) for the employees on a chosen bonus bill. Load fills the category check grid and the
' bill reference list. The checked categories and the reference build the query for the employee
' picker form, and SetGrid copies the picked rows into a hidden flex grid. FillGridByOldData then
' looks up each employee's amount and marks rows to print, and PrintReport loads print settings
' before the print or preview dialog raises PD.PrintPage once per page. PrintPage keeps its place
' in form fields between calls.
Imports ADODB
Imports DatabaseLibrary
Imports CommonLibrary
Imports Microsoft.Office.Interop
Public Class frmTransferListOfBonusDeductions
    ''' <summary>
    ''' Permission object whose Print flag is checked before any settings are loaded. Its Display,
    ''' Print and PrintDuplicate flags are checked again at the start of each printed page.
    ''' </summary>
    Private Perm As New PermissionOnCCC(1100)
    Private prnObj As New CommonLibrary.PrintReport
    ''' <summary>
    ''' Current page number, reset to 1 by the report header and shown in the title line.
    ''' </summary>
    Private Page As Long
    Private MyFont, MyTempFont As Font
    Private IsReportHeader, IsPageHeader, IsReportFooter, IsPageFooter As Boolean
    Private LinePerPage, YCo_ordinate, LeftMarg, RightMarg, HeightOfNextLine As Single
    Private LeftAline As New StringFormat
    Private CenterAline As New StringFormat
    Private RightAline As New StringFormat
    ''' <summary>
    ''' Printing runs only while this is 1. PrintReport sets it to 1 and the end of PD_PrintPage
    ''' leaves it at 1 again, so a later preview or print can run.
    ''' </summary>
    Private RepSection As Byte
    Private strCond, strFixCond As String
    Private AligmentPara As Byte
    Private actual As SizeF
    Private PrnPixelRatioX As Byte
    Private NormalFontSize As Integer
    Private NormalFontFace As String
    ''' <summary>
    ''' VLine_Y1 is the top of the column rules still to be drawn, and VLine_Y2 is their bottom.
    ''' VLine_X walks across the column borders, and VLine_XL is the right edge of the whole table.
    ''' </summary>
    Private VLine_Y1, VLine_Y2, VLine_X, VLine_XL As Single
    Private strPrintSetupSource, strSource, tmpStr As String
    ''' <summary>
    ''' iRR is the next grid row to print and survives between PrintPage calls, so each page resumes
    ''' where the last one stopped. iCC is a column cursor reused by every loop.
    ''' </summary>
    Private GapHeader, GapFooter, iRR, iCC As Integer
    ''' <summary>
    ''' Employee picker form. It is created once in Load and keeps its query and check marks for the
    ''' life of this form.
    ''' </summary>
    Private frmObjEmpList As frmEmployeeList
    Private iRow As Integer
    Private empID As Long
    ''' <summary>
    ''' PageTot is cleared at each page break. GrandTot runs across the whole report and is printed
    ''' with its amount in words at the end.
    ''' </summary>
    Private dblValue, PageTot, GrandTot As Double
    ''' <summary>
    ''' Slash-joined list of checked categories, built by RefreshEmpList and substituted for
    ''' #Category# in header and footer lines.
    ''' </summary>
    Private strCat As String
    ''' <summary>
    ''' Stays False until Load finishes, so the reference combo's change handler ignores the
    ''' selection made during Load.
    ''' </summary>
    Private isFormLoaded As Boolean

    Private Sub frmTransferListOfBonusDeductions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As OleDb.OleDbCommand
        Dim dtr As OleDb.OleDbDataReader
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = ConString : cn.Open()
        Try

        ' Setting cmbReferenceID.Text below can raise SelectedValueChanged; this flag makes that
        ' handler return early until Load finishes.
        isFormLoaded = False

        ' Each distinct employee category becomes a row in GridC. Column 0 is a check box,
        ' pre-checked so all categories are included at first.
        cmd = New OleDb.OleDbCommand("Select Distinct Category From PS_Employee", cn)
        dtr = cmd.ExecuteReader()
        GridC.RowCount = 0

        Do While dtr.Read
            GridC.RowCount = GridC.RowCount + 1
            GridC.Item(0, GridC.RowCount - 1).Value = True
            GridC.Item(1, GridC.RowCount - 1).Value = dtr.GetString(0)
        Loop

        dtr.Close() : cmd = Nothing : dtr = Nothing

        ' Bill references are listed newest-first by ID, so the first item, which is selected
        ' below, is the highest ID.
        cmd = New OleDb.OleDbCommand("Select BonusBillID From PS_BonusBillHead Order By BonusBillID DESC", cn)
        dtr = cmd.ExecuteReader

        Do While dtr.Read
            cmbReferenceID.Items.Add(Trim(dtr.GetString(0)))
        Loop

        ' With no bonus bills, no reference is selected and dtMonYear keeps its default value.
        If cmbReferenceID.Items.Count > 0 Then
            cmbReferenceID.Text = cmbReferenceID.Items(0)
            dtMonYear.Value = GetBonusBillPostingDate(cmbReferenceID.Text)
        End If

        cmd = Nothing : dtr = Nothing
        Finally
        cn.Close()
        End Try

        ' The flex grid is never shown. It only holds the column layout and row data that
        ' PD_PrintPage reads.
        Grid.Visible = False

        frmObjEmpList = New frmEmployeeList

        ' Called here explicitly because the change handler was suppressed while isFormLoaded was
        ' False.
        RefreshEmpList()

        FillDeductionHeads()

        isFormLoaded = True
    End Sub

    Private Sub frmTransferListOfBonusDeductions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        ' ESC closes the form; Enter is turned into TAB so focus moves to the next control.
        If KeyAscii = 27 Then 'ESC
            ExitPoint()
        ElseIf KeyAscii = 13 Then 'Enter
            'This SendKeys is used for field which are fill from help
            'and control automatically exit from control after pressing enter
            'Only solution is SendKeys
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fixed list of deduction heads. The exact text of each item is matched in FillGridByOldData
    ''' and also forms part of the print-setup key "TransList:&lt;head&gt;", so renaming one changes
    ''' both the lookup and the stored header and footer.
    ''' </summary>
    Private Sub FillDeductionHeads()
        cmdDeductionHead.Items.Clear()
        cmdDeductionHead.Items.Add("G.P.F")
        cmdDeductionHead.Items.Add("E.P.F")
        cmdDeductionHead.Items.Add("Income Tax")
        cmdDeductionHead.Items.Add("Education Cess")
        cmdDeductionHead.Items.Add("Total Income Tax")


        If cmdDeductionHead.Items.Count > 0 Then cmdDeductionHead.Text = cmdDeductionHead.Items(0)

    End Sub

    ''' <summary>
    ''' Grid layout used by printing: rows 0–5 hold metadata, with row 2 the column width, row 4 a
    ''' format code whose first letter "S" means left aligned, and row 5 the caption. Column 0 holds
    ''' the print flag P/NP, column 4 the employee ID, and columns 5–7 the printed Sr.No., name and
    ''' amount.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.Cols = 8
        Grid.Rows = 6

        Grid.TextMatrix(5, 5) = "Sr.No." : Grid.TextMatrix(2, 5) = 800 : Grid.TextMatrix(4, 5) = "S__"
        Grid.TextMatrix(5, 6) = "Employee Name" : Grid.TextMatrix(2, 6) = 2500 : Grid.TextMatrix(4, 6) = "S__"
        Grid.TextMatrix(5, 7) = "Amount" : Grid.TextMatrix(2, 7) = 1500 : Grid.TextMatrix(4, 7) = "N__"

        ShowWaitWindow()

        ' Only employees checked in column 4 of the picker grid are copied. Their ID from picker
        ' column 1 goes to column 4 here and is read back by FillGridByOldData.
        For iRow = 0 To frmObjEmpList.Grid.RowCount - 1
            If frmObjEmpList.Grid.Item(4, iRow).Value = True Then
                Grid.Rows = Grid.Rows + 1
                Grid.TextMatrix(Grid.Rows - 1, 4) = frmObjEmpList.Grid.Item(1, iRow).Value
            End If
        Next

        HideWaitWindow()
    End Sub

    ''' <summary>
    ''' Fills Sr.No., name and amount for each employee row and flags it P (print) or NP (skip). The
    ''' local empID and strCat hide the form fields of the same names, so the #Category# text in
    ''' strCat is not changed here.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim val As Double
        Dim empID As Long
        Dim strCat As String
        Dim rowCount As Integer = 1


        ' Employee rows start at FixedRows, after the metadata rows written by SetGrid.
        For i As Integer = Grid.FixedRows To Grid.Rows - 1
            empID = Grid.TextMatrix(i, 4)

            ' Each head uses its own lookup keyed by the bill reference. Income tax and education
            ' cess first resolve which bonus head holds them for that bill. E.P.F also needs the
            ' head title and the year and month of the bill's posting date.
            If Trim(cmdDeductionHead.Text) = "G.P.F" Then
                val = GetGPFAmountByBonus(empID, cmbReferenceID.Text)
                strCat = "G.P.F."

            ElseIf Trim(cmdDeductionHead.Text) = "Total Income Tax" Then
                val = ArrearLib.GetIncomeTaxPostedAmount(empID, cmbReferenceID.Text)
                strCat = "Total Income Tax"

            ElseIf Trim(cmdDeductionHead.Text) = "Income Tax" Then
                val = GetBonusHeadOldValue(GetIncomeTaxHeadofBonus(cmbReferenceID.Text), empID, cmbReferenceID.Text)
                strCat = "Income Tax"

            ElseIf Trim(cmdDeductionHead.Text) = "Education Cess" Then
                val = GetBonusHeadOldValue(GetEduCessHeadofBonus(cmbReferenceID.Text), empID, cmbReferenceID.Text)
                strCat = "Education Cess"

            ElseIf Trim(cmdDeductionHead.Text) = "E.P.F" Then
                val = ArrearLib.GetDeductionPostedAmtToEmployee(cmbReferenceID.Text, GetHeadTitleOfBonus(cmbReferenceID.Text, GetEPFHeadofBonus(cmbReferenceID.Text)), empID, dtMonYear.Value.Year, dtMonYear.Value.Month)
                strCat = "E.P.F"
            End If

            ' When the non-zero option is checked, zero amounts are flagged NP and take no serial
            ' number. For amounts 100, 0 and 50 the rows become Sr 1, NP and Sr 2, so numbering
            ' stays continuous.
            If val <> 0.0# Or chkPrintNoneZeroOlny.Checked = False Then
                Grid.TextMatrix(i, 5) = Trim(rowCount)
                ' strCat is reused here to hold the employee name before it is written to the name
                ' column.
                strCat = GetEmployeeNameToID(empID)
                Grid.TextMatrix(i, 6) = Trim(strCat)
                Grid.TextMatrix(i, 7) = CommonLibrary.FormatNum(val, 2)
                rowCount += 1

                ' PD_PrintPage prints only rows whose column 0 is "P".
                Grid.TextMatrix(i, 0) = "P"
            Else
                Grid.TextMatrix(i, 0) = "NP"
            End If

        Next

    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Parses a formatted number, treating a blank or whitespace-only string as 0 instead of
    ''' passing it to DeformatNum.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = DeformatNum(strNum)
        End If
    End Function

    ''' <summary>
    ''' Formats to two decimals, with zero always shown as "0.00".
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0.0# Then MFNum = "0.00" Else MFNum = FormatNum(dblNum, 2)
    End Function

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called once per page by the PrintDocument. Report header, page header, data rows, page
    ''' total, and at the end the grand total and footer are chosen by the flags IsReportHeader and
    ''' IsPageHeader and the position in iRR.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then
            ' Each permission check ends the page without setting HasMorePages, so a denied user
            ' gets at most a blank page.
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


            ' The report header runs once per print job. It sets the fonts, margins, page counter,
            ' totals and starting row, then prints the title and up to seven configurable header
            ' lines.
            If IsReportHeader = True Then
                If MyFont IsNot Nothing Then MyFont.Dispose()
                ' MyFont is the body font and must exist before the page header, which uses its
                ' height for spacing.
                MyFont = Nothing : MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left

                ' Header, footer and gap settings are stored per deduction head under this key,
                ' while fonts and width ratio come from the shared "TransferListDeduction" source.
                strSource = "TransList:" & Trim(cmdDeductionHead.Text)
                Page = 1
                PageTot = 0
                GrandTot = 0

                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1

                ' Table width is the sum of positive column widths divided by the ratio, plus 5
                ' per column. For widths 800, 2500 and 1500, ratio 10 and left margin 50, it is
                ' 50+85+255+155 = 545, and the line below adds 3 to give 548.
                VLine_XL = LeftMarg
                While iCC < Grid.Cols
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC = iCC + 1
                End While

                VLine_XL = VLine_XL + 3

                'Print Title of Report
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' The first-page title includes the deduction head and is right-aligned across the
                ' margin width. It is followed by two blank-line heights.
                e.Graphics.DrawString("Transfer List " & Trim(cmdDeductionHead.Text) & " of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                'Code Start For Print Setup
                'First Line
                tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
                ' Each configured header line is expanded by FindAndReplace, measured with
                ' wrapping to the margin width, and advances Y by its measured height. Empty
                ' settings take no space.
                If Trim(tmpStr) <> "" Then
                    If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                    ' Only HLine1 uses the larger bold font; the font set after this block serves
                    ' HLine2 to HLine7.
                    MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize + 4, FontStyle.Bold, GraphicsUnit.Pixel)
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)
                'Second Line
                tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                'Third Line
                tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                'Fourth Line
                tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                'Fifth Line
                tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                'Sixth Line
                tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                'Seventh Line
                tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                'Set the pointer to print from the given point
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                prnObj.NewLine(GapHeader)
                YCo_ordinate = prnObj.CurLine
                'Code end For Print Setup

                IsReportHeader = False
            End If

            ' The page header runs on every page. After page 1 it first repeats a title line,
            ' which omits the deduction head.
            If IsPageHeader = True Then
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)

                If Page > 1 Then
                    e.Graphics.DrawString("Transfer List of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If

                'Print column caption of report
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                'First Line of Page Heading
                VLine_Y1 = YCo_ordinate
                ' Top border of the caption row. VLine_Y1 marks where this row's vertical rules
                ' start.
                e.Graphics.DrawLine(System.Drawing.Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                'Second Line of Page Heading
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                iCC = Grid.FixedCols - 1
                While iCC < Grid.Cols
                    ' Captions come from row FixedRows-1 and are aligned like their column: "S"
                    ' columns left (1), others right (3).
                    If Microsoft.VisualBasic.Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then AligmentPara = 1 Else AligmentPara = 3
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    iCC = iCC + 1
                End While
                prnObj.NewLine(5)
                'Code for vertical line
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                ' Vertical rules are drawn at the left margin, after each column except the last
                ' (3 pixels past its end), and at the table's right edge. The same pattern is
                ' repeated for each data and total row.
                e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                While iCC < Grid.Cols - 1
                    VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                End While
                e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2
                'Third Line of Page Heading
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(System.Drawing.Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                ' A body-font line height is added after the rule, though printing resumes from
                ' prnObj's own position set just below.
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                IsPageHeader = False
            End If
            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            'Print field of report and check for page end
            While iRR < Grid.Rows
                If Trim(Grid.TextMatrix(iRR, 0) = "P") Then
                    iCC = Grid.FixedCols - 1
                    While iCC < Grid.Cols
                        If Microsoft.VisualBasic.Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then AligmentPara = 1 Else AligmentPara = 3

                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)

                        ' Only the amount column (index 7) adds to the page and grand totals, read
                        ' back from its formatted text.
                        If iCC = 7 Then
                            PageTot = PageTot + DeformatNum(Grid.TextMatrix(iRR, iCC))
                            GrandTot = GrandTot + DeformatNum(Grid.TextMatrix(iRR, iCC))
                        End If
                        iCC = iCC + 1
                    End While

                    prnObj.NewLine(5)

                    'Code for horizontal line
                    YCo_ordinate = prnObj.CurLine
                    e.Graphics.DrawLine(System.Drawing.Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                    YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                    'Code for vertical line
                    iCC = Grid.FixedCols - 1
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine

                    e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    While iCC < Grid.Cols - 1
                        VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        iCC = iCC + 1
                    End While

                    e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    VLine_Y1 = VLine_Y2

                    YCo_ordinate = prnObj.CurLine
                    ' Page break test: if the next line would pass the bottom margin, the page
                    ' total is printed and the page ends. For example, Y 1040 plus line height 15
                    ' is 1055, past a bottom of 1050, so it breaks.
                    If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                        'Print Page Total
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                        iCC = Grid.FixedCols - 1
                        While iCC < Grid.Cols
                            If iCC = 7 Then
                                ' Total rows print the label in the Sr.No. column, a blank in the
                                ' name column and the amount in column 7.
                                prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 6 Then
                                prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 5 Then
                                prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                            Else
                                prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            End If
                            iCC = iCC + 1
                        End While
                        prnObj.NewLine(5)

                        'Code for vertical line
                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine
                        ' Only the outer left and right rules are drawn beside a total row, so it
                        ' spans the table as one cell.
                        e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                        VLine_Y1 = VLine_Y2


                        'Code for horizontal line
                        YCo_ordinate = prnObj.CurLine
                        e.Graphics.DrawLine(System.Drawing.Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        ' Set up the next page: header again, totals restarted, and iRR moved past
                        ' the row just printed, because Exit Sub skips the increment at the loop
                        ' end.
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
            End While

            'Print Page Total
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            While iCC < Grid.Cols
                If iCC = 7 Then
                    prnObj.PrintField(e, FormatNum(PageTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            End While
            prnObj.NewLine(5)

            'Code for vertical line
            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2


            'Code for horizontal line
            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(System.Drawing.Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            'Print Grand Total
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            While iCC < Grid.Cols
                If iCC = 7 Then
                    prnObj.PrintField(e, FormatNum(GrandTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, NumWord(GrandTot), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Grand Total:-> ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            End While
            prnObj.NewLine(5)

            'Code for vertical line
            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(System.Drawing.Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2


            'Code for horizontal line
            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(System.Drawing.Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            'Print The Footer of Page
            prnObj.NewLine(GapFooter)
            YCo_ordinate = prnObj.CurLine

            'Code start For Print Setup
            'First Line
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = Nothing : MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)
            tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If
            'Second Line
            tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If
            'Third Line
            tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If
            'Fourth Line
            tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If
            'Fifth Line
            tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500.0!), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New System.Drawing.RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1.0!), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If
            'Code end For Print Setup

            RepSection = 2
        End If

        ' Resets the flags so the next preview or print run starts again from the report header.
        ' On a page break this line is not reached, and IsPageHeader was already set there.
        IsReportHeader = True : IsPageHeader = True

        RepSection = 1

    End Sub


    ''' <summary>
    ''' Must run before the print or preview dialog, since PD_PrintPage relies on the flags, fonts,
    ''' ratio and gaps set here.
    ''' </summary>
    Private Sub PrintReport()
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Transfer List.", MsgBoxStyle.Information)
            Exit Sub
        End If
        IsReportHeader = True : IsPageHeader = True : IsReportFooter = False : IsPageFooter = False : RepSection = 1
        strPrintSetupSource = "TransferListDeduction"
        ' Column widths in the grid are divided by this ratio when printed, and the result is
        ' converted into a Byte.
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        ' Falls back to Verdana when no font face is configured.
        If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"
        strSource = "TransList:" & Trim(cmdDeductionHead.Text)
        ' Val turns a missing or non-numeric gap setting into 0.
        GapHeader = Val(GetPrintSetupEnvironment("GapAftHeader", Trim(strSource)))
        GapFooter = Val(GetPrintSetupEnvironment("GapBefFooter", Trim(strSource)))

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far

    End Sub

    ''' <summary>
    ''' Opens the shared report setup for fonts and width ratio under the "TransferListDeduction"
    ''' source.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim ObjForm As New frmReportSetupDialog
        ObjForm.strSource = "TransferListDeduction" : ObjForm.ShowDialog() : ObjForm = Nothing
    End Sub

    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the picker query from the checked categories and the selected bill reference, and
    ''' also rebuilds strCat for #Category#.
    ''' </summary>
    Private Sub RefreshEmpList()
        Dim StrSQL, strCategory As String
        Dim i As Integer

        ' The placeholder first entry keeps the IN list valid when no category is checked. With A
        ' and B checked it becomes 'NoData1','A','B'.
        strCategory = "'NoData1'" : strCat = ""

        For i = 0 To GridC.RowCount - 1
            If GridC.Item(0, i).Value = True Then
                strCategory = strCategory & ",'" & Replace(Trim(GridC.Item(1, i).Value), "'", "''") & "'"

                If Trim(strCat) = "" Then
                    strCat = Trim(GridC.Item(1, i).Value)
                Else
                    ' Later categories are joined as "/name " with a trailing space. For A, B and
                    ' C the result is "A/B /C ".
                    strCat = strCat & "/" & Trim(GridC.Item(1, i).Value) & " "
                End If
            End If
        Next

        ' Employees must be on the selected bonus bill and in a checked category. They are ordered
        ' by their sequence number on the bill, and quotes are doubled in the reference and
        ' categories.
        StrSQL = "Select Distinct Emp_ID,SeqNo From PS_BonusBillDetails Where  BonusBillID='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "' And Emp_ID In(Select Emp_ID From PS_Employee Where Category In(" & strCategory & "))" & " Order By SeqNo"

        frmObjEmpList.SqlStatement = StrSQL
        frmObjEmpList.RefreshData()
    End Sub

    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        ' Ignored during Load and when the text is empty. Otherwise the posting date, heads and
        ' employee list follow the new bill.
        If Trim(cmbReferenceID.Text) = "" Or Not isFormLoaded Then Exit Sub
        dtMonYear.Value = GetBonusBillPostingDate(cmbReferenceID.Text)
        FillDeductionHeads()
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Toggling a category refreshes the picker so the employee set follows the check boxes.
    ''' </summary>
    Private Sub GridC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridC.CellEndEdit
        RefreshEmpList()
    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim PgSettingObj As New IntactPrinting.PrinterSetup("TransferListDeduction", PD)
        PgSettingObj.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' Build the grid rows, stop if no employee is picked, look up the amounts, load print
    ''' settings, and only then open the print dialog that starts PD_PrintPage. Preview below
    ''' follows the same order.
    ''' </summary>
    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click

        SetGrid()
        ' When no employee row was added beyond the metadata rows, there is nothing to print.
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        FillGridByOldData()

        PrintReport()

        Dim PgSettingObj As New IntactPrinting.PrinterSetup("TransferListDeduction", PD)
        PgSettingObj.ShowPrintDialog()
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click

        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        FillGridByOldData()

        PrintReport()

        Dim PgSettingObj As New IntactPrinting.PrinterSetup("TransferListDeduction", PD)
        PgSettingObj.ShowPrintPreviewDialog()
    End Sub

    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        ' Edits the header and footer lines for the current deduction head. The message lists the
        ' placeholders that FindAndReplace expands.
        Dim ObjForm As New frmTransferListOfDeductionsSetup : ObjForm.strSource = "TransList:" & Trim(cmdDeductionHead.Text)
        ObjForm.strMsgSpecialWorlds = "#S2# -> Two Spaces" & Chr(13) & Chr(10) & "#S4# -> Four Spaces" & Chr(13) & Chr(10) & "#S8# -> Eight Spaces" & Chr(13) & Chr(10) & "#BillMonthYear# -> Pay Bill Month & Year" & Chr(13) & Chr(10) & "#BillMonth# -> Pay Bill Month" & Chr(13) & Chr(10) & "#Date# -> Current Date" & Chr(13) & Chr(10) & "#MonthYear# -> Current Month & Year" & Chr(13) & Chr(10) & "#Month# -> Current Month " & Chr(13) & Chr(10) & "#FirmName# -> Name of Firm" & Chr(13) & Chr(10) & "#FirmAdrL1# -> Line 1 of Firm Address" & Chr(13) & Chr(10) & "#FirmAdrL2# -> Line 2 of Firm Address" & Chr(13) & Chr(10) & "#Category# -> Category of Employees"
        ObjForm.ShowDialog() : ObjForm = Nothing
    End Sub

    ''' <summary>
    ''' Expands placeholders in a trimmed header or footer line. Bill tokens use the selected
    ''' posting date, date tokens use G__CUR_DATE, firm tokens use the company globals, and
    ''' #Category# uses strCat from RefreshEmpList.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim tmpStr As String

        tmpStr = Trim(strLine)

        'Find and replace two spaces with current string
        tmpStr = tmpStr.Replace("#S2#", "  ")

        'Find and replace four spaces with current string
        tmpStr = tmpStr.Replace("#S4#", "    ")

        'Find and replace eight spaces with current string
        tmpStr = tmpStr.Replace("#S8#", "        ")

        'Find and replace Month and Year Wages with current month and year
        tmpStr = tmpStr.Replace("#BillMonthYear#", Format(dtMonYear.Value, "MMM-yyyy"))
        ' For a March posting date, #BillMonthYear# gives "Mar-yyyy" and #BillMonth# gives
        ' "March".
        tmpStr = tmpStr.Replace("#BillMonth#", Format(dtMonYear.Value, "MMMM"))

        'Find and replace  current date with crystal report changeable date
        tmpStr = tmpStr.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        tmpStr = tmpStr.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        tmpStr = tmpStr.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))

        'Find and replace  Firm name with firm name
        tmpStr = tmpStr.Replace("#FirmName#", Trim(G__COMPANYNAME))

        'Find and replace  Firm address with firm address
        tmpStr = tmpStr.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        tmpStr = tmpStr.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))

        'Find and replace  Category of Employees with selected categories
        tmpStr = tmpStr.Replace("#Category#", Trim(strCat))

        Return tmpStr
    End Function

End Class
