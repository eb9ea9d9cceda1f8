' Prints a transfer list of bonus net amounts for one bonus bill, limited to employee categories
' ticked in GridC and to employees ticked in a separate employee-list dialog. On load the form
' fills the category grid and the bill reference combo, and RefreshEmpList pushes a filtered query
' into frmObjEmpList. The print and preview buttons rebuild the hidden Grid through SetGrid, fill
' it with names, account numbers and amounts in FillGridByOldData, and load layout settings in
' PrintReport. They then hand PD to a printer setup dialog. PD_PrintPage draws the report over
' repeated calls and keeps its place in class fields such as iRR, RepSection, the header flags and
' the running totals, so these must be re-armed before each new print job.
Imports System.Drawing.Printing

Public Class frmTransferListBonusNetAmount
    ''' <summary>
    ''' Permission flags for this report, each compared with "Y": PrintReport checks Print, and
    ''' every PD_PrintPage call checks Display, Print and PrintDuplicate.
    ''' </summary>
    Dim Perm As New DatabaseLibrary.PermissionOnCCC(1100)

    ''' <summary>
    ''' Shared print cursor: StartPrintFrom sets the origin, PrintField is called once per column,
    ''' NewLine moves down, and CurLine returns the current Y, which the page code copies back into
    ''' YCo_ordinate.
    ''' </summary>
    Dim prnObj As New CommonLibrary.PrintReport
    Dim Page As Long
    Dim MyFont, MyTempFont As System.Drawing.Font

    'Declarations for the Print Setup
    Dim IsReportHeader, IsPageHeader, IsReportFooter, IsPageFooter As Boolean
    Dim LinePerPage As Single
    Dim YCo_ordinate As Single
    Dim LeftMarg As Single
    Dim RightMarg As Single
    Dim HeightOfNextLine As Single
    Dim LeftAline As New StringFormat, CenterAline As New StringFormat, RightAline As New StringFormat
    ''' <summary>
    ''' Stays 1 for the whole job. PD_PrintPage sets it to 2 after the footer and puts it back to 1
    ''' at the end of the same call.
    ''' </summary>
    Dim RepSection As Byte
    Dim strCond, strFixCond As String
    Dim AligmentPara As Byte
    Dim actual As SizeF
    ''' <summary>
    ''' Divisor that turns the grid column widths stored in row 2 into print units, for example 2500
    ''' / 10 gives 250. It is loaded from print setup.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    ''' <summary>
    ''' VLine_Y1 and VLine_Y2 are the top and bottom of the current band of vertical rules. VLine_X
    ''' walks the column boundaries, and VLine_XL is the right edge of the table, computed once per
    ''' job.
    ''' </summary>
    Dim VLine_Y1, VLine_Y2, VLine_X, VLine_XL As Single
    Dim strPrintSetupSource As String
    Dim strSource As String
    Dim tmpStr As String
    Dim GapHeader, GapFooter As Integer

    ''' <summary>
    ''' iRR is the next grid row to print and must persist across PrintPage calls so that a new page
    ''' continues where the last one stopped. iCC is a column cursor reused by every loop.
    ''' </summary>
    Dim iRR, iCC As Integer

    ''' <summary>
    ''' Employee picker kept for the form's lifetime: RefreshEmpList sets its query and SetGrid
    ''' reads its ticked rows, so selections carry over between prints.
    ''' </summary>
    Dim frmObjEmpList As frmEmployeeList
    Dim iRow As Integer
    Dim empID As Long
    Dim dblValue As Double

    ''' <summary>
    ''' PageTot is cleared at each page break, while GrandTot is cleared only when the report header
    ''' is drawn.
    ''' </summary>
    Dim PageTot, GrandTot As Double

    ''' <summary>
    ''' Slash-joined names of the ticked categories, substituted for #Category# in header and footer
    ''' lines.
    ''' </summary>
    Dim strCat As String
    Dim isFormLoaded As Boolean


    ''' <summary>
    ''' Fills the category grid with every distinct employee category and the bill combo with bill
    ''' IDs in descending order. It then selects the first bill and takes its posting date.
    ''' </summary>
    Private Sub frmTransferListBonusNetAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As Object = New OleDb.OleDbConnection
        cn.ConnectionString = DatabaseLibrary.ConString
        cn.Open()
        ' Kept False while the combo is being filled so that cmbReferenceID_SelectedValueChanged
        ' does nothing yet. RefreshEmpList would otherwise use frmObjEmpList before it is created
        ' below.
        isFormLoaded = False
        Try

        Dim cmd As OleDb.OleDbCommand
        Dim rec As OleDb.OleDbDataReader
        cmd = New OleDb.OleDbCommand("Select Distinct Category From PS_Employee", cn)
        rec = cmd.ExecuteReader
        GridC.RowCount = 0
        Do While rec.Read
            GridC.RowCount += 1
            ' Every category starts ticked, so the first employee query covers all categories.
            GridC.Item(0, GridC.RowCount - 1).Value = True
            GridC.Item(1, GridC.RowCount - 1).Value = rec.GetString(0)
        Loop
        rec.Close()
        cmd = Nothing
        rec = Nothing

        'Bonus Bill Reference Ids
        cmd = New OleDb.OleDbCommand("Select BonusBillID From PS_BonusBillHead Order By BonusBillID DESC", cn)
        rec = cmd.ExecuteReader
        Do While rec.Read
            cmbReferenceID.Items.Add(Trim(rec.GetString(0)))
        Loop
        ' With no bills the combo stays empty and dtMonYear keeps its existing value.
        If cmbReferenceID.Items.Count > 0 Then
            cmbReferenceID.Text = cmbReferenceID.Items(0)
            dtMonYear.Value = BonusLib.GetBonusBillPostingDate(cmbReferenceID.Text)
        End If
        rec.Close()
        cmd = Nothing
        rec = Nothing
        Finally
        cn.Close()
        End Try
        ' Grid only buffers the report data for PD_PrintPage and is not shown.
        Grid.Visible = False

        frmObjEmpList = New frmEmployeeList
        RefreshEmpList()
        ' From here on, combo changes may refresh the employee list.
        isFormLoaded = True
    End Sub

    ''' <summary>
    ''' Escape closes the form, and Enter is sent on as a Tab keystroke to move focus to the next
    ''' control.
    ''' </summary>
    Private Sub frmTransferListBonusNetAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KCode As Short = Asc(e.KeyChar)
        If KCode = Keys.Escape Then
            ExitPoint()
        ElseIf KCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KCode)
        If KCode = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the hidden grid from scratch. Rows 0 to 5 hold column metadata for columns 5 to 8:
    ''' row 2 the width, row 4 a type code whose first letter S selects alignment code 1 (any other
    ''' letter selects 3), and row 5 the caption. Each employee ticked in column 4 of the picker's
    ''' grid adds one row, with the ID from the picker's column 1 in column 4. PD_PrintPage reads
    ''' captions from row FixedRows - 1 and data from row FixedRows onward.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.Cols = 9
        Grid.Rows = 6
        Grid.TextMatrix(5, 5) = "Sr.No." : Grid.TextMatrix(2, 5) = 800 : Grid.TextMatrix(4, 5) = "S__"
        Grid.TextMatrix(5, 6) = "Employee Name" : Grid.TextMatrix(2, 6) = 2500 : Grid.TextMatrix(4, 6) = "S__"
        Grid.TextMatrix(5, 7) = "Account Number" : Grid.TextMatrix(2, 7) = 1500 : Grid.TextMatrix(4, 7) = "N__"
        Grid.TextMatrix(5, 8) = "Amount" : Grid.TextMatrix(2, 8) = 1500 : Grid.TextMatrix(4, 8) = "N__"

        ' The wait window covers the scan of the picker grid.
        CommonLibrary.ShowWaitWindow()

        'Show Employees
        Dim i As Integer
        For i = 0 To frmObjEmpList.Grid.RowCount - 1
            If frmObjEmpList.Grid.Item(4, i).Value = True Then
                Grid.Rows += 1
                Grid.TextMatrix(Grid.Rows - 1, 4) = frmObjEmpList.Grid.Item(1, i).Value
            End If
        Next

        CommonLibrary.HideWaitWindow()
    End Sub

    ''' <summary>
    ''' Looks up the cash amount each employee was paid against the selected bill and flags the row
    ''' in column 0: P to print, NP to skip. Only P rows get a serial, name, account number and
    ''' formatted amount. With the non-zero option ticked, zero amounts become NP and use no serial
    ''' number, so amounts 100, 0, 50 give serials 1, none, 2. Unticked, every row is P, zeros
    ''' included.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim lngEmpID As Long
        Dim AmtVal As Double
        Dim SrNo As Integer = 1
        Dim EName, AccNo As String
        For iRR = Grid.FixedRows To Grid.Rows - 1
            ' Column 4 holds the employee ID placed there by SetGrid.
            lngEmpID = Grid.TextMatrix(iRR, 4)
            AmtVal = BonusLib.GetCashPayedAmountByBonus(lngEmpID, cmbReferenceID.Text)
            If (AmtVal <> 0) Or Not chkPrintNoneZeroOlny.Checked Then
                Grid.TextMatrix(iRR, 5) = Trim(SrNo)
                EName = PayRollHeadsLib.GetEmployeeNameToID(lngEmpID)
                Grid.TextMatrix(iRR, 6) = Trim(EName)
                AccNo = PayRollHeadsLib.GetSalaryAcNoToEmpID(lngEmpID)
                Grid.TextMatrix(iRR, 7) = Trim(AccNo)
                ' Stored as text with two decimals. PD_PrintPage deformats this text to build its
                ' totals, so the totals add the rounded figures.
                Grid.TextMatrix(iRR, 8) = CommonLibrary.FormatNum(AmtVal, 2)
                SrNo += 1
                Grid.TextMatrix(iRR, 0) = "P"
            Else
                Grid.TextMatrix(iRR, 0) = "NP"
            End If
        Next

    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Blank or whitespace text returns 0 without calling DeformatNum.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = CommonLibrary.DeformatNum(strNum)
        End If
    End Function

    ''' <summary>
    ''' Zero returns the literal "0.00", and any other value goes through FormatNum with two
    ''' decimals.
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = CommonLibrary.FormatNum(dblNum, 2)
        End If
    End Function


    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' PD calls this once per page. Each call draws the report header if it has not yet been drawn
    ''' in this job, then the page header, then P rows from iRR until the page fills. On overflow it
    ''' prints a page total, requests another page and returns with iRR past the last printed row.
    ''' When the rows run out it prints the last page total, the grand total and the footer, then
    ''' re-arms the flags.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage

        'Section 1
        If RepSection = 1 Then
            ' These checks run on every page call. A failed check returns with HasMorePages left
            ' false, which ends the job and skips the reset at the bottom; PrintReport re-arms the
            ' flags before the next job.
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
            ' Runs once per job: builds the base font, resets the page number and both totals,
            ' places iRR on the first data row and measures the table's right edge.
            If IsReportHeader Then
                'Report Setup 
                If MyFont IsNot Nothing Then MyFont.Dispose()
                ' Fonts are sized in pixels from Normal_Font_Size. HeightOfNextLine, the line
                ' height of this base font, drives the page-break test.
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics())
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                strSource = "TransferBonus:NetAmt"
                Page = 1
                PageTot = 0
                GrandTot = 0

                ' Printing starts at the first data row, and later pages continue from the iRR
                ' left by the previous call.
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1

                ' The right edge is the left margin plus width / ratio + 5 for each column with a
                ' positive width, plus 3. With widths 800, 2500, 1500 and 1500, ratio 10 and left
                ' margin 100, this gives 100 + 85 + 255 + 155 + 155 + 3 = 753.
                VLine_XL = LeftMarg
                For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then VLine_XL += Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                Next iCC
                VLine_XL += 3

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)

                ' Title line, right-aligned across the margin width, showing the company, the bill
                ' month and the page number. On later pages the page header repeats it, because
                ' this block runs only on page 1.
                e.Graphics.DrawString("Transfer List (Net Amount) of " & Trim(CommonLibrary.G__COMPANYNAME) & _
                    ", " & Trim(CommonLibrary.G__COMPANYADDRESSLINE1) & _
                    ", " & Trim(CommonLibrary.G__COMPANYADDRESSLINE2) & _
                    ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)
                ' Advanced twice to leave a blank line under the title.
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)

                'Print Header Extenstion
                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("HLine1", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                    MyTempFont = New Font(NormalFontFace, NormalFontSize + 4, FontStyle.Bold, GraphicsUnit.Pixel)
                    tmpStr = FindAndReplace(tmpStr)
                    ' Measured against a box 500 high at the margin width so that long text wraps.
                    ' The drawn rectangle is one unit taller than the measured height.
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate += actual.Height
                End If

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)
                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("HLine2", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate += actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("HLine3", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate += actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("HLine4", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate += actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("HLine5", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate += actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("HLine6", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate += actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("HLine7", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate += actual.Height
                End If

                ' Hands the Y position to prnObj, adds the configured gap after the header, and
                ' reads the cursor back.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                prnObj.NewLine(GapHeader)
                YCo_ordinate = prnObj.CurLine

                ' Cleared so later pages skip this block; it is set again only at the end of the
                ' job.
                IsReportHeader = False
            End If

            ' Drawn on each page: a top rule, bold column captions, vertical rules at each column
            ' boundary, and a rule under the captions.
            If IsPageHeader Then

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' Page 1 already got its title from the report header block.
                If Page > 1 Then
                    e.Graphics.DrawString("Transfer List (Net Amount) of " & Trim(CommonLibrary.G__COMPANYNAME) & _
                    ", " & Trim(CommonLibrary.G__COMPANYADDRESSLINE1) & _
                    ", " & Trim(CommonLibrary.G__COMPANYADDRESSLINE2) & _
                    ",  For " & Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                    YCo_ordinate += MyTempFont.GetHeight(e.Graphics)
                    YCo_ordinate += MyTempFont.GetHeight(e.Graphics)
                End If

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                ' VLine_Y1 marks where the current band of vertical rules starts. Each band is
                ' closed, and VLine_Y1 moved down, after every printed line.
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)

                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

                ' Columns run from FixedCols - 1 to the last column. Type code S in row 4 gives
                ' alignment 1; anything else gives 3.
                iCC = (Grid.FixedCols - 1)
                Do Until iCC >= Grid.Cols
                    If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    iCC = iCC + 1
                Loop
                prnObj.NewLine(5)

                ' Vertical rules: one at the left margin, one 3 units right of each running
                ' boundary (adding width / ratio + 5 per column), and one at VLine_XL. The loop
                ' stops one column short because the last boundary is the right edge drawn after
                ' it.
                iCC = (Grid.FixedCols - 1)
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                Do Until iCC >= (Grid.Cols - 1)
                    VLine_X += Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC += 1
                Loop
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate += MyFont.GetHeight(e.Graphics)

                IsPageHeader = False
            End If

            'Set Printing Values

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

            ' Rows not flagged P are skipped, so NP rows from FillGridByOldData take no space and
            ' add nothing to the totals.
            Do Until iRR >= Grid.Rows
                ' The Boolean result of the comparison is trimmed as text and converted back, so
                ' the test holds only for rows flagged exactly P.
                If Trim(Grid.TextMatrix(iRR, 0) = "P") Then

                    iCC = (Grid.FixedCols - 1)

                    Do Until iCC >= Grid.Cols
                        If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                        ' Column 8 is the amount; its displayed text is deformatted and added to
                        ' both the page total and the grand total.
                        If iCC = 8 Then
                            PageTot += CommonLibrary.DeformatNum(Grid.TextMatrix(iRR, iCC))
                            GrandTot += CommonLibrary.DeformatNum(Grid.TextMatrix(iRR, iCC))
                        End If
                        iCC = iCC + 1
                    Loop
                    prnObj.NewLine(5)

                    YCo_ordinate = prnObj.CurLine
                    ' Horizontal rule under each printed row.
                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                    YCo_ordinate += MyFont.GetHeight(e.Graphics)

                    iCC = (Grid.FixedCols - 1)
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    Do Until iCC >= (Grid.Cols - 1)
                        VLine_X += Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        iCC += 1
                    Loop
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    VLine_Y1 = VLine_Y2

                    YCo_ordinate = prnObj.CurLine

                    ' Breaks the page when another line of base-font height would pass the bottom
                    ' margin. The row just printed stays on this page, so iRR is advanced before
                    ' returning. PageTot is cleared after its total prints, and the page header is
                    ' re-armed for the next call.
                    If (YCo_ordinate + HeightOfNextLine) > e.MarginBounds.Bottom Then

                        'Print Page Total
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                        ' Page total row: a label in column 5, blank cells in the other columns,
                        ' and PageTot under the amounts.
                        iCC = Grid.FixedCols - 1
                        Do Until iCC >= Grid.Cols
                            If iCC = 8 Then
                                prnObj.PrintField(e, CommonLibrary.FormatNum(PageTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 6 Then
                                prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 5 Then
                                prnObj.PrintField(e, "Page Total: ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                            Else
                                prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            End If
                            iCC = iCC + 1
                        Loop

                        prnObj.NewLine(5)

                        ' Only the outer vertical rules close this band, so the total row has no
                        ' inner dividers.
                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

                        VLine_Y1 = VLine_Y2
                        YCo_ordinate = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        IsPageHeader = True
                        e.HasMorePages = True
                        ' The Y cursor returns to the top margin for the next page's header.
                        YCo_ordinate = e.MarginBounds.Top
                        PageTot = 0
                        Page = Page + 1
                        iRR = iRR + 1
                        ' Returning here skips the reset at the end of the method, so the header
                        ' flags, iRR and the totals carry into the next page.
                        Exit Sub
                    End If
                End If

                iRR = iRR + 1
            Loop

            'Print Page Total
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            iCC = Grid.FixedCols - 1
            Do Until iCC >= Grid.Cols
                If iCC = 8 Then
                    prnObj.PrintField(e, CommonLibrary.FormatNum(PageTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Page Total:", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyFont, Brushes.Black)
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


            'Print Grand Total
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            ' Grand total row. The amount in words from NumWord spans columns 6 and 7: its width
            ' is both column widths divided by the ratio, with a gap of 10 equal to the two gaps
            ' of 5 the columns use apart, for example 250 + 150 + 10 = 255 + 155. Column 7
            ' therefore prints nothing of its own.
            iCC = Grid.FixedCols - 1
            Do Until iCC >= Grid.Cols
                If iCC = 8 Then
                    prnObj.PrintField(e, CommonLibrary.FormatNum(GrandTot, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, CommonLibrary.NumWord(GrandTot), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + Val(Trim(Grid.TextMatrix(2, iCC + 1)) / PrnPixelRatioX), 10, 1, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Grand TOT:", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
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


            'Print Footer
            prnObj.NewLine(GapFooter)

            YCo_ordinate = prnObj.CurLine

            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)
            tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine1", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate += actual.Height
            End If

            tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine2", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate += actual.Height
            End If

            tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine3", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate += actual.Height
            End If

            tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine4", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate += actual.Height
            End If

            tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine5", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                YCo_ordinate += actual.Height
            End If

            ' Set here and reset just below within the same call.
            RepSection = 2
        End If

        ' Reached after the footer, or when RepSection was not 1. It re-arms the headers and
        ' section for the next print job, such as printing after a preview. Returns at a page
        ' break never reach this point.
        IsReportHeader = True : IsPageHeader = True
        RepSection = 1
    End Sub

    ''' <summary>
    ''' Checks print permission, then loads the layout settings: column width ratio, font size and
    ''' face, header and footer gaps, and the three text alignments. It also re-arms the header
    ''' flags and section so that PD_PrintPage starts from the report header.
    ''' </summary>
    Private Sub PrintReport()

        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Transfer List.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Report Print Section Initialisation
        IsReportHeader = True : IsPageHeader = True : IsReportFooter = False : IsPageFooter = False
        RepSection = 1
        ' Same key as strSource in PD_PrintPage and as used by the setup dialogs, so all of them
        ' read and write settings under it.
        strPrintSetupSource = "TransferBonus:NetAmt"

        PrnPixelRatioX = DatabaseLibrary.GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = DatabaseLibrary.GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = DatabaseLibrary.GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        ' A blank font face falls back to Verdana.
        If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"

        GapHeader = Val(DatabaseLibrary.GetPrintSetupEnvironment("GapAftHeader", Trim(strPrintSetupSource)))
        GapFooter = Val(DatabaseLibrary.GetPrintSetupEnvironment("GapBefFooter", Trim(strPrintSetupSource)))


        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub

    ''' <summary>
    ''' Opens the report setup dialog bound to the settings key that PD_PrintPage reads.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click

        Dim Frm As New frmReportSetupDialog
        Frm.strSource = "TransferBonus:NetAmt"
        Frm.ShowDialog()
        Frm = Nothing

    End Sub

    ''' <summary>
    ''' Modal picker; SetGrid reads its ticked rows at print time.
    ''' </summary>
    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the SQL that limits the picker to employees in the selected bill who belong to a
    ''' ticked category, ordered by their SeqNo in the bill. It also rebuilds strCat.
    ''' </summary>
    Private Sub RefreshEmpList()
        Dim i As Integer
        Dim SQLStatement As String
        ' The seed value keeps the IN list non-empty, so with no category ticked the query still
        ' parses and matches only a category of that exact name.
        Dim cat As String = "'NoData1'"
        strCat = ""
        For i = 0 To GridC.RowCount - 1
            If GridC.Item(0, i).Value = True Then
                ' Single quotes are doubled so that category names and the bill ID can sit inside
                ' SQL string literals.
                cat = cat & ",'" & Replace(Trim(GridC.Item(1, i).Value), "'", "''") & "'"
                If Trim(strCat) = "" Then
                    strCat = Trim(GridC.Item(1, i).Value)
                Else
                    ' Joining example: ticking A, B and C gives "A/B /C ", because each added name
                    ' brings a trailing space. FindAndReplace trims the result to "A/B /C".
                    strCat += "/" & Trim(GridC.Item(1, i).Value) & " "
                End If
            End If
        Next

        SQLStatement = "Select Distinct Emp_ID,SeqNo From PS_BonusBillDetails Where  BonusBillID='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "' And Emp_ID In(Select Emp_ID From PS_Employee Where Category In(" & cat & ")) Order By SeqNo"
        frmObjEmpList.SqlStatement = SQLStatement
        frmObjEmpList.RefreshData()
    End Sub


    ''' <summary>
    ''' Does nothing while the combo text is blank or while Load is still filling the combo.
    ''' Otherwise it updates the bill date and re-filters the employees.
    ''' </summary>
    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        If Trim(cmbReferenceID.Text) = "" Or Not isFormLoaded Then Exit Sub
        dtMonYear.Value = BonusLib.GetBonusBillPostingDate(cmbReferenceID.Text)
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Any edit in the category grid re-runs the employee query.
    ''' </summary>
    Private Sub GridC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridC.CellEndEdit
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Page setup is stored under the same report key and applied to PD.
    ''' </summary>
    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim strConfig As String = "TransferBonus:NetAmt"
        Dim PrintSetup As New IntactPrinting.PrinterSetup(strConfig, PD)
        PrintSetup.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' Each print rebuilds the grid from the current selections, so changes made since the last
    ''' print take effect. The empty check only tests whether any employee was ticked; amounts are
    ''' looked up after it.
    ''' </summary>
    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        FillGridByOldData()
        PrintReport()
        Dim strConfig As String = "TransferBonus:NetAmt"
        Dim PrintSetup As New IntactPrinting.PrinterSetup(strConfig, PD)
        PrintSetup.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Same preparation as printing, but opens the preview dialog instead.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        FillGridByOldData()
        PrintReport()
        Dim strConfig As String = "TransferBonus:NetAmt"
        Dim PrintSetup As New IntactPrinting.PrinterSetup(strConfig, PD)
        PrintSetup.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' Opens the header and footer text setup under the report key and lists the placeholders that
    ''' FindAndReplace expands.
    ''' </summary>
    Private Sub lnkExtSetting_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim frmObjSetup As New frmTransferListOfDeductionsSetup
        frmObjSetup.strSource = "TransferBonus:NetAmt"
        frmObjSetup.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbCrLf & _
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
        frmObjSetup.ShowDialog()
        frmObjSetup = Nothing
    End Sub

    ''' <summary>
    ''' Trims the line, then replaces each token literally: spacing tokens with 2, 4 or 8 spaces,
    ''' bill tokens from dtMonYear, date tokens from CommonLibrary.G__CUR_DATE, firm tokens from the
    ''' company globals, and #Category# from strCat. String.Replace is case-sensitive, so tokens
    ''' typed in another case stay as typed.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim tmpStr As String = Trim(strLine)
        tmpStr = tmpStr.Replace("#S2#", "  ")
        tmpStr = tmpStr.Replace("#S4#", "    ")
        tmpStr = tmpStr.Replace("#S8#", "        ")
        ' #BillMonthYear# gives a three-letter month, a hyphen and a four-digit year, while
        ' #BillMonth# gives the full month name. Neither token occurs inside the other, so the
        ' order of these two replacements does not matter.
        tmpStr = tmpStr.Replace("#BillMonthYear#", Format(dtMonYear.Value, "MMM-yyyy"))
        tmpStr = tmpStr.Replace("#BillMonth#", Format(dtMonYear.Value, "MMMM"))

        ' These tokens use the application's current date, not the bill date.
        tmpStr = tmpStr.Replace("#Date#", Format(CommonLibrary.G__CUR_DATE, "dd-MMM-yyyy"))
        tmpStr = tmpStr.Replace("#MonthYear#", Format(CommonLibrary.G__CUR_DATE, "MMM-yyyy"))
        tmpStr = tmpStr.Replace("#Month#", Format(CommonLibrary.G__CUR_DATE, "MMMM"))
        tmpStr = tmpStr.Replace("#FirmName#", Trim(CommonLibrary.G__COMPANYNAME))
        tmpStr = tmpStr.Replace("#FirmAdrL1#", Trim(CommonLibrary.G__COMPANYADDRESSLINE1))
        tmpStr = tmpStr.Replace("#FirmAdrL2#", Trim(CommonLibrary.G__COMPANYADDRESSLINE2))
        tmpStr = tmpStr.Replace("#Category#", Trim(strCat))


        Return tmpStr
    End Function

End Class
