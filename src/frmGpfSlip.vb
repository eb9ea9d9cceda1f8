' Builds a one-session GPF summary for each employee ticked in a selection dialog and prints one
' boxed slip per employee through the PD print document. The print and preview buttons run
' SetGrid, which fills a hidden grid, then PrintReport, which loads layout settings, then a
' printer dialog that makes the document raise PD_PrintPage once per page. The grid is the only
' channel between calculation and printing. Its zero-height rows 2, 4 and 5 carry each column's
' print width, an "S"/"N" type flag and the caption. The run-state fields carry the print cursor
' and the next row from one page call to the next.
Imports DatabaseLibrary
Imports CommonLibrary
Imports PayRollHeadsLib

Public Class frmGpfSlip
    ''' <summary>
    ''' Each permission flag is compared with "Y"; printing checks Print here and checks Display,
    ''' Print and PrintDuplicate again on every page.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1060)
    Private prnObj As New CommonLibrary.PrintReport
    ''' <summary>
    ''' Set to 1 when a print run starts and raised by one at each page break.
    ''' </summary>
    Private Page As Long

    Private MyFont As Font
    Private MyTempFont As Font

    ''' <summary>
    ''' When True, the next page call reloads the font, resets the row cursor and measures the table
    ''' width; it is cleared after that first setup.
    ''' </summary>
    Private IsReportHeader As Boolean
    Private IsPageHeader As Boolean
    Private IsReportFooter As Boolean
    Private IsPageFooter As Boolean

    Private LinePerPage As Single
    ''' <summary>
    ''' Vertical drawing position in page units. It carries over from slip to slip on a page and
    ''' goes back to the top margin when a page breaks.
    ''' </summary>
    Private YCo_ordinate As Single
    Private LeftMarg As Single
    Private RightMarg As Single
    Private HeightOfNextLine As Single
    Private LeftAline As New StringFormat
    Private CenterAline As New StringFormat
    Private RightAline As New StringFormat

    ''' <summary>
    ''' PD_PrintPage draws only while this is 1. It is set back to 1 at the end of a complete run,
    ''' so a second run from the same preview starts again.
    ''' </summary>
    Private RepSection As Byte
    Private strCond, strFixCond As String
    Private AligmentPara As Byte
    Private actual As SizeF

    ''' <summary>
    ''' Divisor that turns the widths stored in grid row 2 into printed widths. It is a Byte, so the
    ''' stored setting has to fit 0 to 255.
    ''' </summary>
    Private PrnPixelRatioX As Byte
    Private NormalFontSize As Integer
    Private NormalFontFace As String

    ''' <summary>
    ''' Y1 and Y2 bound the band of vertical rules being drawn, X is the running column edge, and XL
    ''' is the table's right edge, computed once per run.
    ''' </summary>
    Private VLine_Y1, VLine_Y2, VLine_X, VLine_XL As Single
    Private strPrintSetupSource As String

    Private GapHeader As Integer
    Private GapFooter As Integer

    Private FromMonth, ToMonth As Byte
    Private FromYear, ToYear As Integer

    ''' <summary>
    ''' iRR is the next grid row to print. It is kept between page calls so a new page resumes with
    ''' the following employee.
    ''' </summary>
    Private iRR, iCC As Integer

    ''' <summary>
    ''' Created once on load and reused, so ticks made in the dialog stay in place between prints.
    ''' Its column 4 holds the tick and column 1 the employee id.
    ''' </summary>
    Private frmObjEmpList As frmEmployeeList
    Private frmObjPHHeads As frmColumnSetting
    Private iSigGap As Integer
    Private iSlipGap As Integer
    Private strSlipFooter As String
    ''' <summary>
    ''' Filled by SetGrid for the chosen year and then used by the slip header and the #Rate#
    ''' placeholder, so it is only current after a grid build.
    ''' </summary>
    Private tmpStr, InterestRate As String

    ''' <summary>
    ''' The employee list must exist before RefreshEmpList assigns its query. "GPF_Slip" is the key
    ''' for every print-setting lookup on this form.
    ''' </summary>
    Private Sub frmGpfSlip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtYear.Text = PayRollHeadsLib.GetCurrentSessionFrom
        txtYearTo.Text = PayRollHeadsLib.GetCurrentSessionTo
        Grid.Visible = False

        strPrintSetupSource = "GPF_Slip"
        frmObjEmpList = New frmEmployeeList
        RefreshEmpList()
    End Sub

    Private Sub frmGpfSlip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Esc closes the form and Enter is turned into Tab to move to the next control.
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
    ''' The session always spans two consecutive years, so year Y gives Y+1. The employee list is
    ''' reloaded because its query uses both years; clearing the year empties the end year without a
    ''' reload.
    ''' </summary>
    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        If Trim(txtYear.Text) <> "" Then
            txtYearTo.Text = Val(txtYear.Text) + 1
            RefreshEmpList()
        Else
            txtYearTo.Text = ""
        End If
    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' KeyAscii is handed to the digit filter; if it comes back as 0 the key is marked handled
        ' and dropped.
        CommonLibrary.GetDigit(txtYear.Text, KeyAscii, CommonLibrary.Mode.UnsignedInt)

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rows 0–4 and columns 0–4 get zero size so they hold only metadata: row 2 is the print width,
    ''' row 4 the type flag ("S" marks text, anything else is numeric for alignment and totals), and
    ''' row 5 the caption. Each ticked employee appends a row, and a TOTAL row is appended last.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.Cols = 14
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

        Dim c As Long
        Dim iRowCount As Integer

        Dim dblGPFDeductionOfMonth As Double
        Dim intParticulerYear, intAsOnYear As Integer
        Dim bytParticulerMonth, bytAsOnMonth As Byte

        Dim dblGPFOpeningBalance As Double
        Dim dblGPFInterestOfOpeningBalanceOfMonth As Double

        Dim dblGPFInterestOfMonth As Double
        Dim dblGPFRecoveryOfLoanOfMonth As Double

        Dim dblGPFLoanOfMonth As Double

        Dim dblTotalAmnt, dblOnlyBalAmnt As Double
        Dim iEmpCount As Integer

        CommonLibrary.ShowWaitWindow()

        iRowCount = 1
        Grid.TextMatrix(5, 5) = "A/c No." : Grid.TextMatrix(2, 5) = 1500 : Grid.TextMatrix(4, 5) = "S__"
        Grid.TextMatrix(5, 6) = "Name of Employee" : Grid.TextMatrix(2, 6) = 2500 : Grid.TextMatrix(4, 6) = "S__"
        Grid.TextMatrix(5, 7) = "Previous Bal." : Grid.TextMatrix(2, 7) = 1300 : Grid.TextMatrix(4, 7) = "N__"
        Grid.TextMatrix(5, 8) = "Deduction of Year" : Grid.TextMatrix(2, 8) = 1200 : Grid.TextMatrix(4, 8) = "N__"
        Grid.TextMatrix(5, 9) = "Recovery of Loan" : Grid.TextMatrix(2, 9) = 1200 : Grid.TextMatrix(4, 9) = "N__"
        Grid.TextMatrix(5, 10) = "Total" : Grid.TextMatrix(2, 10) = 1200 : Grid.TextMatrix(4, 10) = "N__"
        Grid.TextMatrix(5, 11) = "Interest" : Grid.TextMatrix(2, 11) = 1000 : Grid.TextMatrix(4, 11) = "N__"
        Grid.TextMatrix(5, 12) = "Advance (Loan)" : Grid.TextMatrix(2, 12) = 1200 : Grid.TextMatrix(4, 12) = "N__"
        Grid.TextMatrix(5, 13) = "Balance Amt." : Grid.TextMatrix(2, 13) = 1300 : Grid.TextMatrix(4, 13) = "N__"

        iEmpCount = 0
        c = 0

        ' The period runs from the month after G__STARTMONTHOFYEAR in the chosen year to that
        ' month in the next year; with a start month of 3 and year Y, it covers month 4 of Y to
        ' month 3 of Y+1.
        intParticulerYear = Val(txtYear.Text)
        bytParticulerMonth = G__STARTMONTHOFYEAR + 1

        intAsOnYear = intParticulerYear + 1
        bytAsOnMonth = G__STARTMONTHOFYEAR
        InterestRate = GPFLibrary.GetGPFInterestLabel(intParticulerYear)
        ' Every row of the selection dialog is visited, but only ticked rows produce a slip row.
        Do While iEmpCount < frmObjEmpList.Grid.RowCount
            If frmObjEmpList.Grid(4, iEmpCount).Value = True Then
                c = frmObjEmpList.Grid(1, iEmpCount).Value

                dblGPFOpeningBalance = GPFLibrary.GetGPFOpeningBalance(c, intParticulerYear)

                dblGPFDeductionOfMonth = GPFLibrary.GetTotalGPFDeduction(c, bytParticulerMonth, intParticulerYear, bytAsOnMonth, intAsOnYear)
                dblGPFRecoveryOfLoanOfMonth = GPFLibrary.GetTotalRecoveryOfLoanOnGPF(c, bytParticulerMonth, intParticulerYear, bytAsOnMonth, intAsOnYear)

                ' Interest on the opening balance covers the whole session and is rounded to whole
                ' units half away from zero (12.5 becomes 13, -12.5 becomes -13). The interest
                ' fetched on the next line is added to it separately.
                dblGPFInterestOfOpeningBalanceOfMonth = GPFLibrary.GetInterestOfOpeningBalance(dblGPFOpeningBalance, _
                                              intParticulerYear, G__STARTMONTHOFYEAR + 1, G__STARTMONTHOFYEAR)
                dblGPFInterestOfOpeningBalanceOfMonth = Math.Round(dblGPFInterestOfOpeningBalanceOfMonth, 0, MidpointRounding.AwayFromZero)
                dblGPFInterestOfMonth = GPFLibrary.GetGPFInterestAmount(c, intParticulerYear)

                dblGPFLoanOfMonth = GPFLibrary.GetTotalLoanOnGPF(c, bytParticulerMonth, intParticulerYear, bytAsOnMonth, intAsOnYear)

                ' Balance is everything credited minus the loan advance. For example, opening
                ' 10000, deduction 2400, recovery 600 and interests 800 and 100 give 13900; a loan
                ' of 3000 leaves 10900.
                dblTotalAmnt = dblGPFOpeningBalance + _
                               dblGPFDeductionOfMonth + _
                               dblGPFRecoveryOfLoanOfMonth + _
                               dblGPFInterestOfOpeningBalanceOfMonth + _
                               dblGPFInterestOfMonth
                dblOnlyBalAmnt = dblGPFLoanOfMonth
                dblOnlyBalAmnt = dblTotalAmnt - dblOnlyBalAmnt

                Grid.Rows = Grid.Rows + 1
                ' Only ticked rows reach here, so this hidden column is always "Y"; column 4 keeps
                ' the employee id.
                Grid.TextMatrix(Grid.Rows - 1, 3) = IIf(frmObjEmpList.Grid(4, iEmpCount).Value = True, "Y", "N")
                Grid.TextMatrix(Grid.Rows - 1, 4) = c
                Grid.TextMatrix(Grid.Rows - 1, 5) = PayRollHeadsLib.GetAcNoToEmpID(c)
                Grid.TextMatrix(Grid.Rows - 1, 6) = DatabaseLibrary.GetEmpNameToEmpID(c)
                Grid.TextMatrix(Grid.Rows - 1, 7) = MFNum(dblGPFOpeningBalance)
                Grid.TextMatrix(Grid.Rows - 1, 8) = MFNum(dblGPFDeductionOfMonth)
                Grid.TextMatrix(Grid.Rows - 1, 9) = MFNum(dblGPFRecoveryOfLoanOfMonth)
                ' The "Total" column shows deduction plus recovery only, not the opening balance
                ' or interest used for the balance.
                Grid.TextMatrix(Grid.Rows - 1, 10) = MFNum(dblGPFDeductionOfMonth + dblGPFRecoveryOfLoanOfMonth)
                Grid.TextMatrix(Grid.Rows - 1, 11) = MFNum(dblGPFInterestOfOpeningBalanceOfMonth + dblGPFInterestOfMonth)
                Grid.TextMatrix(Grid.Rows - 1, 12) = MFNum(dblGPFLoanOfMonth)
                Grid.TextMatrix(Grid.Rows - 1, 13) = MFNum(Math.Round(dblOnlyBalAmnt, 0, MidpointRounding.AwayFromZero))
                iRowCount = iRowCount + 1
            End If
            iEmpCount = iEmpCount + 1
        Loop

        CommonLibrary.HideWaitWindow()

        ' No ticked employee means no data row. The form is then closed, which is why both print
        ' buttons check IsDisposed after SetGrid.
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any employee is set in the selected session.", MsgBoxStyle.Critical)
            ExitPoint()
        Else
            ' The TOTAL row must stay last. CalculateColumnTotal sums every row above it, and
            ' PD_PrintPage stops one row short of it.
            Grid.Rows = Grid.Rows + 1
            Grid.TextMatrix(Grid.Rows - 1, Grid.FixedCols) = "TOTAL :->"
            Grid.Row = 6 : Grid.Col = 5

            Grid.Col = 6
            CalculateColumnTotal()
        End If
    End Sub

    ''' <summary>
    ''' For each column whose row-4 flag does not start with "S", this sums the data rows from
    ''' FixedRows to the second-last row and writes the formatted sum into the last (TOTAL) row.
    ''' </summary>
    Private Sub CalculateColumnTotal()
        Dim dblTotal As Double
        Dim iR, iC As Integer

        For iC = Grid.FixedCols To Grid.Cols - 1
            If Mid(Grid.TextMatrix(4, iC), 1, 1) <> "S" Then
                dblTotal = 0

                For iR = Grid.FixedRows To Grid.Rows - 2
                    ' Cells hold formatted display text, so each is parsed back to a number before
                    ' adding.
                    dblTotal = dblTotal + MSNum(Grid.TextMatrix(iR, iC))
                Next

                Grid.TextMatrix(Grid.Rows - 1, iC) = MFNum(dblTotal)
            End If
        Next
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Blank cells count as 0 instead of being passed to DeformatNum; other text is turned back
    ''' into a number from the format FormatNum produces.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = CommonLibrary.DeformatNum(strNum)
        End If
    End Function

    ''' <summary>
    ''' Zero is written as "0.00" directly; every other value is formatted to two decimals.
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
    ''' The print document calls this once per page. Each call draws slips from row iRR onward until
    ''' the next slip would not fit, then sets HasMorePages and returns. The shared fields keep the
    ''' row and cursor for the next call.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then

            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information) : Exit Sub
            End If
            If Perm.Print <> "Y" Then
                MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information) : Exit Sub
            End If
            If Perm.PrintDuplicate <> "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information) : Exit Sub
            End If

            ' One-time setup per run: it loads the body font and its line height, starts at the
            ' top margin, and points iRR at the first data row.
            If IsReportHeader = True Then
                If MyFont IsNot Nothing Then MyFont.Dispose()
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)

                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left

                Page = 1
                iRR = Grid.FixedRows : iCC = Grid.FixedCols - 1
                VLine_XL = LeftMarg
                ' The right edge is the left margin plus, for each column with a positive width,
                ' width/ratio + 5 padding, plus 3. With ratio 10 and widths 1500 and 2500, that is
                ' 155 + 255 + 3 = 413 past the margin.
                For iCC = iCC To (Grid.Cols - 1)
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                Next
                VLine_XL = VLine_XL + 3

                IsReportHeader = False
            End If

            If IsPageHeader = True Then
                IsPageHeader = False
            End If

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

            ' Rows up to but not including the last one are printed, so the TOTAL row never
            ' becomes a slip.
            Do While iRR < (Grid.Rows - 1)
                ' The slip's start position is kept so its height can be measured for the
                ' page-break test.
                Dim SlipTop As Single = YCo_ordinate
                ' Each font is disposed before it is replaced so its handle is not left open
                ' across slips and pages.
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Bold, GraphicsUnit.Pixel)
                e.Graphics.DrawString("G.P.F. Slip", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 4, FontStyle.Regular, GraphicsUnit.Pixel)
                ' Session text is left-aligned and the interest rate right-aligned within the same
                ' line, so the cursor moves only once for both.
                e.Graphics.DrawString("Session: " & Trim(txtYear.Text) & "-" & Trim(txtYearTo.Text), MyTempFont, Brushes.Black, LeftMarg, YCo_ordinate)
                e.Graphics.DrawString("Interest Rate: " & InterestRate, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                e.Graphics.DrawString(Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                ' prnObj keeps its own cursor, so it is set from YCo_ordinate before a gap and
                ' read back through CurLine afterwards; the two must be passed both ways.
                prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                prnObj.NewLine(GapHeader)
                YCo_ordinate = prnObj.CurLine

                ' The rule marks the top of the caption band, and VLine_Y1 records it for the
                ' vertical rules.
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                ' Captions come from the row just above the first data row, in the same column
                ' widths. "S" columns use alignment code 1 and all others code 3.
                For iCC = (Grid.FixedCols - 1) To Grid.Cols - 1
                    If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                Next
                prnObj.NewLine(5)
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine

                ' Vertical rules go at the left margin, after each column except the last, and at
                ' VLine_XL. The +3 offset matches the +3 added to the right edge.
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                For iCC = iCC To (Grid.Cols - 2)
                    VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                Next
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                ' The next band of rules starts where the caption band ended.
                VLine_Y1 = VLine_Y2


                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                ' Row iRR is printed with the same widths and alignment codes as the captions, so
                ' the values line up under them.
                For iCC = (Grid.FixedCols - 1) To Grid.Cols - 1
                    If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                Next
                prnObj.NewLine(15)

                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine

                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                For iCC = iCC To (Grid.Cols - 2)
                    VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                Next
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                prnObj.NewLine(GapFooter)

                YCo_ordinate = prnObj.CurLine

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' Footer lines FLine1 and FLine2 are regular weight and FLine3–FLine5 are bold
                ' after the signature gap. A blank line is skipped; otherwise placeholders are
                ' substituted and the text is measured for wrapping within the margin width (at
                ' most 500 high), and the cursor moves by the measured height.
                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine1", Trim(strPrintSetupSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine2", Trim(strPrintSetupSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                ' The signature gap separates the regular footer lines from the bold signature
                ' lines.
                prnObj.NewLine(iSigGap)
                YCo_ordinate = prnObj.CurLine

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine3", Trim(strPrintSetupSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine4", Trim(strPrintSetupSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = DatabaseLibrary.GetPrintSetupEnvironment("FLine5", Trim(strPrintSetupSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                ' The gap between one slip and the next.
                prnObj.NewLine(iSlipGap)
                YCo_ordinate = prnObj.CurLine

                ' A page ends when another slip of the same height would not fit below the
                ' cursor, unless this was the last slip.
                If (YCo_ordinate + (YCo_ordinate - SlipTop)) > e.MarginBounds.Bottom AndAlso iRR + 1 < (Grid.Rows - 1) Then
                    ' For example, a slip that began at 100 and ended at 400 needs up to 700 for
                    ' the next one; with a bottom margin of 650 the page ends here.
                    IsPageHeader = True

                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top

                    Page = Page + 1

                    ' The row is advanced before returning so the next page call starts with the
                    ' following employee.
                    iRR = iRR + 1
                    Exit Sub
                End If

                iRR = iRR + 1
            Loop

            RepSection = 2
        End If

        ' Reached only when the last slip has been drawn, or when RepSection was not 1. The flags
        ' and section are reset so the document can be printed again, for instance from the
        ' preview window.
        IsReportHeader = True
        IsPageHeader = True

        RepSection = 1

    End Sub

    ''' <summary>
    ''' Prints nothing itself. It checks the print permission, resets the run-state flags and loads
    ''' layout settings, so it must run after SetGrid and before the print or preview dialog.
    ''' </summary>
    Private Sub PrintReport()
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print G.P.F. Slip.", MsgBoxStyle.Information) : Exit Sub
        End If

        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        RepSection = 1

        PrnPixelRatioX = DatabaseLibrary.GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = DatabaseLibrary.GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = DatabaseLibrary.GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        ' A blank stored font face falls back to Verdana.
        If Trim(NormalFontFace) = "" Then
            NormalFontFace = "Verdana"
        End If
        ' Gaps go through Val, so a blank or non-numeric setting becomes 0.
        GapHeader = Val(DatabaseLibrary.GetPrintSetupEnvironment("GapAftHeader", Trim(strPrintSetupSource)))
        GapFooter = Val(DatabaseLibrary.GetPrintSetupEnvironment("GapBefFooter", Trim(strPrintSetupSource)))

        iSigGap = Val(DatabaseLibrary.GetPrintSetupEnvironment("GapSign", Trim(strPrintSetupSource)))
        iSlipGap = Val(DatabaseLibrary.GetPrintSetupEnvironment("GapSlip", Trim(strPrintSetupSource)))
        ' These alignments are used for the footer lines (left), the title (centre) and the
        ' interest rate (right).
        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub


    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim frmObj As New frmReportSetupDialog

        frmObj.strSource = strPrintSetupSource
        frmObj.ShowDialog()

        frmObj = Nothing
    End Sub

    ''' <summary>
    ''' The shared dialog is shown as is, so earlier ticks are kept.
    ''' </summary>
    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lists the distinct employees with pay-bill rows whose year and month, taken as day 1, fall
    ''' in the session. With start month 4 and year Y, the range is Y-4-1 to (Y+1)-3-1. Val followed
    ''' by Str turns the year text into a number string, and Trim removes the leading space Str
    ''' adds.
    ''' </summary>
    Private Sub RefreshEmpList()
        Dim strSql As String

        strSql = "Select Distinct EmpID From PS_PayBillEmpDetails Where " & _
                 " Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
                 Trim(Str(Val(Trim(txtYear.Text)))) & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1'" & _
                 " And '" & Trim(Str(Val(Trim(txtYearTo.Text)))) & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1'"
        frmObjEmpList.SqlStatement = strSql
        frmObjEmpList.RefreshData()
    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim temppdID As IntactPrinting.PrinterSetup
        temppdID = New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        temppdID.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' The order matters: the year must be present, the grid must be built, and the form must still
    ''' be open with data. PrintReport then loads settings. The permission is checked again because
    ''' PrintReport cannot tell its caller that it stopped.
    ''' </summary>
    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        If Trim(txtYear.Text) = "" Then
            MsgBox("Session Should Not Be Empty.", MsgBoxStyle.Critical) : Exit Sub
        End If

        SetGrid()
        If Me.IsDisposed OrElse Grid.Rows <= Grid.FixedRows Then Exit Sub
        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub
        Dim temppdID As IntactPrinting.PrinterSetup
        temppdID = New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        temppdID.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' The same sequence as printing, ending in the preview dialog instead.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        If Trim(txtYear.Text) = "" Then
            MsgBox("Session Should Not Be Empty.", MsgBoxStyle.Critical) : Exit Sub
        End If

        SetGrid()
        If Me.IsDisposed OrElse Grid.Rows <= Grid.FixedRows Then Exit Sub
        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub
        Dim temppdID As IntactPrinting.PrinterSetup
        temppdID = New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        temppdID.ShowPrintPreviewDialog()
    End Sub

    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim frmobj As New frmGPFSlipSetup

        frmobj.strSource = strPrintSetupSource
        ' This list must match the tokens FindAndReplace substitutes, or users will be shown
        ' placeholders that print unchanged.
        frmobj.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbNewLine & _
                                     "#S4# -> Four Spaces" & vbNewLine & _
                                     "#S8# -> Eight Spaces" & vbNewLine & _
                                     "#Date# -> Current Date" & vbNewLine & _
                                     "#MonthYear# -> Current Month & Year" & vbNewLine & _
                                     "#Month# -> Current Month " & vbNewLine & _
                                     "#FirmName# -> Name of Firm" & vbNewLine & _
                                     "#FirmAdrL1# -> Line 1 of Firm Address" & vbNewLine & _
                                     "#FirmAdrL2# -> Line 2 of Firm Address" & vbNewLine & _
                                     "#YearFrom# -> Session Year From" & vbNewLine & _
                                     "#YearTo# -> Session Year To" & vbNewLine & _
                                     "#Rate# -> Interest Rate"
        frmobj.ShowDialog()

        frmobj = Nothing
    End Sub

    ''' <summary>
    ''' Trims the line and replaces each supported token with its value. The date tokens use the
    ''' global current date, and the year and rate tokens use the form's current values.
    ''' String.Replace matches case exactly, so "#date#" is left as typed.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim strTmp As String
        strTmp = Trim(strLine)
        strTmp = strTmp.Replace("#S2#", "  ")
        strTmp = strTmp.Replace("#S4#", "    ")
        strTmp = strTmp.Replace("#S8#", "        ")
        strTmp = strTmp.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        strTmp = strTmp.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        strTmp = strTmp.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))
        strTmp = strTmp.Replace("#FirmName#", Trim(G__COMPANYNAME))
        strTmp = strTmp.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        strTmp = strTmp.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))
        strTmp = strTmp.Replace("#YearFrom#", Trim(txtYear.Text))
        strTmp = strTmp.Replace("#YearTo#", Trim(txtYearTo.Text))
        strTmp = strTmp.Replace("#Rate#", Trim(InterestRate))
        FindAndReplace = strTmp
    End Function

End Class
