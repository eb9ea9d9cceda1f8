' Builds and prints a salary statement for one employee across a twelve-month session. Entering an
' employee ID or a start year rebuilds the pay-head list in the shared head-list form: regular pay
' heads plus cash, G.P.F., income tax, NPS and deduction postings. SetGrid turns the heads ticked
' there into grid rows under twelve month columns. Print and preview rebuild the grid, fill it
' through FillGridByOldData and load print settings in PrintReport, then open a dialog that raises
' PD_PrintPage. Hidden grid rows and columns carry widths, years, months, head ids, source markers
' and head types, and form fields keep the print cursor between pages.
Imports Microsoft.VisualBasic.Compatibility

Public Class frmSalaryStatement
    Dim SrNo As Integer

    ''' <summary>
    ''' Its Display, Print and PrintDuplicate values are each compared with "Y" before the statement
    ''' is printed.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1040)
    Dim prnObj As New CommonLibrary.PrintReport
    Dim Page As Long
    Dim MyFont As Font
    Dim MyTempFont As Font
    Dim IsReportHeader As Boolean, IsPageHeader As Boolean, IsReportFooter As Boolean
    Dim IsPageFooter As Boolean
    Dim LinePerPage As Single, YCo_ordinate As Single, LeftMarg As Single, RightMarg As Single
    Dim HeightOfNextLine As Single
    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat
    ''' <summary>
    ''' 1 means the statement body still has to be drawn. It is set to 2 when the body ends and set
    ''' back to 1 before PD_PrintPage returns, so the next job starts from section 1 again.
    ''' </summary>
    Dim RepSection As Byte
    Dim MyConnG As Object = New OleDb.OleDbConnection
    Dim strCond As String
    Dim strFixCond As String
    Dim AligmentPara As Byte
    ''' <summary>
    ''' Divides the widths stored in hidden grid row 2 to get printed widths. For example, a stored
    ''' width of 800 with a ratio of 10 prints an 80-pixel field.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    Dim strPayRuleId As String
    Dim VLine_Y1 As Single, VLine_Y2 As Single, VLine_X As Single, VLine_XL As Single
    Dim strPrintSetupSource As String
    ''' <summary>
    ''' 1 means the INCOME banner is still due, 2 means it has been printed and the DEDUCTION banner
    ''' is waiting for the first total row, and 3 means both are done. This keeps each banner to one
    ''' appearance per job.
    ''' </summary>
    Dim IncomeDeductionFlage As Byte
    ''' <summary>
    ''' Form-level so the printing row pointer survives between PD_PrintPage calls; the report
    ''' header resets it to Grid.FixedRows.
    ''' </summary>
    Dim iRR As Integer, iCC As Integer
    Dim TotIncome As Double, TotDeduction As Double
    Dim cmd1 As OleDb.OleDbCommand
    Dim dtRd1 As OleDb.OleDbDataReader
    ''' <summary>
    ''' The same instance is shown by cmdColumnSetting, reloaded by RefreshPHList and read by
    ''' SetGrid, so its query and its ticked rows are state shared across those calls.
    ''' </summary>
    Dim frmObjPHHeads As frmHeadList

    ''' <summary>
    ''' The grid is kept hidden because it serves only as the buffer that printing reads. The head
    ''' list is created once here and reused for the life of the form.
    ''' </summary>
    Private Sub frmSalaryStatement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        txtYear.Text = GetCurrentSessionFrom()
        txtYearTo.Text = GetCurrentSessionTo()
        Grid.Visible = False
        txtEmpID.Focus()
        frmObjPHHeads = New frmHeadList
        frmObjPHHeads.strCallFrom = "SalaryStatement"
    End Sub
    Private Sub frmSalaryStatement_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Esc closes the form; Enter is turned into Tab so that it moves focus to the next
        ' control.
        If KeyAscii = 27 Then
            'Close Form on Esc Key
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            'Function on Enter Key
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        ' A KeyAscii left at 0 marks the key as handled, so it is dropped.
        If (KeyAscii = 0) Then e.Handled = True
    End Sub

    Private Sub frmSalaryStatement_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Integer division by &H10000 moves the modifier bits down, so Keys.Control becomes 2, the
        ' value of VB6 CtrlMask; only Ctrl+F passes this test.
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        If KeyCode = Keys.F And Shift = VB6.ShiftConstants.CtrlMask Then
            ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' GetDigit checks the keystroke against the current text; when it sets KeyAscii to 0, the
        ' key is discarded below.
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        ' Reloads the head list for this employee before looking up name and designation. The grid
        ' itself is rebuilt only when printing or when the year changes.
        If Trim(txtEmpID.Text) <> "" Then
            RefreshPHList()
            PrintDetails(txtEmpID.Text)
        End If
    End Sub

    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        If Trim(txtYear.Text) <> "" Then
            ' A session always spans two calendar years, so the end year is the start year plus 1;
            ' Val makes non-numeric text count as 0.
            txtYearTo.Text = Val(txtYear.Text) + 1
            ' The head list is refreshed before SetGrid because SetGrid builds its rows from the
            ' ticked heads in that list.
            RefreshPHList()
            SetGrid()
            If Trim(txtEmpID.Text) <> "" Then PrintDetails(txtEmpID.Text)
        Else
            txtYearTo.Text = ""
        End If
    End Sub
    Private Sub txtYear_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtYear.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Both boxes are blanked before closing, so the LostFocus handlers, which act only on
    ''' non-blank text, do no lookups if they fire while the form closes.
    ''' </summary>
    Private Sub ExitPoint()
        txtEmpID.Text = ""
        txtYear.Text = ""
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ExitPoint()
    End Sub
    ''' <summary>
    ''' Draws one page per call and relies on form fields (iRR, Page, the header flags and VLine_Y1)
    ''' to resume on the next call. It returns early with e.HasMorePages set when a page fills.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage

        If RepSection = 1 Then

            ' These checks run on every page; failing one leaves HasMorePages false, so the job
            ' ends, and the Exit Sub also skips the state reset at the bottom.
            If Not Perm.Display = "Y" Then
                MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Not Perm.Print = "Y" Then
                MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Not Perm.PrintDuplicate = "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Runs once per job. It fixes the regular font, the starting y, the page number and
            ' the first data row, and then works out how wide the table is.
            If IsReportHeader Then

                MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                IncomeDeductionFlage = 1
                Page = 1
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1
                'Total Printing Width
                VLine_XL = LeftMarg
                ' The right edge is the left margin plus printed width + 5 for each column with a
                ' positive stored width, starting at the label column. For example, a title width
                ' of 1200 at ratio 10 adds 125 pixels and each month width of 800 adds 85.
                While (iCC < Grid.Cols)
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC = iCC + 1
                End While
                ' The extra 3 matches the 3-pixel offset used when the inner vertical lines are
                ' drawn.
                VLine_XL = VLine_XL + 3

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Regular, GraphicsUnit.Pixel)
                e.Graphics.DrawString("SALARY STATEMENT " & Trim(txtYear.Text) & "-" & Trim(txtYearTo.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                e.Graphics.DrawString("" & Trim(txtName.Text) & " (" & Trim(txtDesignation.Text) & ")", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)
                e.Graphics.DrawString("" & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                IsReportHeader = False

            End If

            ' Runs at the top of every page. The first page skips the repeated title because the
            ' report header has just printed it.
            If IsPageHeader Then

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                If Page > 1 Then
                    e.Graphics.DrawString("SALARY STATEMENT " & Trim(txtYear.Text) & "-" & Trim(txtYearTo.Text) & " of " & Trim(txtName.Text) & " (" & Trim(txtDesignation.Text) & ")", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                    e.Graphics.DrawString("" & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If

                ' Next print the PageNo at Page Right
                e.Graphics.DrawString("Page : " & Page, MyTempFont, Brushes.Black, e.MarginBounds.Width - 100, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                'Print Grid Heading

                VLine_Y1 = YCo_ordinate
                ' The top rule of the heading; VLine_Y1 stores its y so the vertical lines below
                ' start from it.
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                ' prnObj keeps its own cursor: fields are laid out from this point, and after
                ' NewLine the new y is read back from prnObj.CurLine.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                iCC = Grid.FixedCols - 1
                While (iCC < Grid.Cols)

                    ' Columns whose hidden row 4 starts with "S" (the label column's "S__") get
                    ' alignment code 1. Month columns and the total column get code 3, because
                    ' their row 4 holds a month number or is empty.
                    If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If

                    ' Heading text comes from row FixedRows-1, which SetGrid and CalculateRowTotal
                    ' fill with the label, month names and "TOTAL".
                    prnObj.PrintField(e, Trim(Grid.get_TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)

                    iCC = iCC + 1
                End While

                prnObj.NewLine(20)
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                'Printing of Vertical Lines
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                ' Vertical lines start at the left edge. Each following line sits 3 pixels past
                ' the running column boundary, and the last one is drawn at VLine_XL.
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                While (iCC < (Grid.Cols - 1))
                    VLine_X = VLine_X + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                End While
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                ' Moving Y1 down means the next band's vertical segments start where these ended.
                VLine_Y1 = VLine_Y2

                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                IsPageHeader = False
            End If

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

            If IncomeDeductionFlage = 1 Then
                ' The banner is as wide as the stored width of column 7 times 14, divided by the
                ' ratio; for example, 800 × 14 / 10 = 1120 pixels, which spans roughly the month
                ' and total columns.
                prnObj.PrintField(e, "I      N      C      O      M      E", Val(Trim(Grid.get_TextMatrix(2, 7)) * 14 / PrnPixelRatioX), 5, 2, MyTempFont, Brushes.Black)

                prnObj.NewLine(20)
                YCo_ordinate = prnObj.CurLine
                ' Rules are drawn 10 pixels above CurLine, half of the 20-pixel line advance, so
                ' they fall between the rows of text.
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate - 10, VLine_XL, YCo_ordinate - 10)

                'Printing of Vertical Lines
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine - 10
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                IncomeDeductionFlage = 2
            End If

            ' Stops before the last grid row; the final total row is printed in bold by the loop
            ' further down.
            While iRR < Grid.Rows - 1

                ' The fonts are disposed and recreated for each row; rows marked as totals print
                ' in bold.
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = Nothing
                If MyFont IsNot Nothing Then MyFont.Dispose()
                If Trim(Grid.get_TextMatrix(iRR, Grid.FixedCols - 2)) = "TotType" Then
                    MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                Else
                    MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                End If

                iCC = Grid.FixedCols - 1
                While (iCC < Grid.Cols)

                    If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If

                    prnObj.PrintField(e, Trim(Grid.get_TextMatrix(iRR, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)

                    iCC = iCC + 1
                End While
                prnObj.NewLine(20)


                'Draw Horizontal Line After Every Row
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate - 10, VLine_XL, YCo_ordinate - 10)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                'Printing of Vertical Lines
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine - 10
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                While (iCC < (Grid.Cols - 1))
                    VLine_X = VLine_X + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                End While
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                ' The first total row reached while the flag is 2 closes the first group of heads.
                ' The DEDUCTION banner follows it once, and the flag then moves to 3.
                If Trim(Grid.get_TextMatrix(iRR, Grid.FixedCols - 2)) = "TotType" And IncomeDeductionFlage = 2 Then
                    prnObj.PrintField(e, "D      E      D      U      C      T      I      O      N", Val(Trim(Grid.get_TextMatrix(2, 7)) * 14 / PrnPixelRatioX), 5, 2, MyFont, Brushes.Black)

                    prnObj.NewLine(20)
                    YCo_ordinate = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate - 10, VLine_XL, YCo_ordinate - 10)

                    'Printing of Vertical Lines
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine - 10
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    VLine_Y1 = VLine_Y2

                    IncomeDeductionFlage = 3
                End If

                YCo_ordinate = prnObj.CurLine
                ' HeightOfNextLine is the regular-font height measured in the report header. When
                ' another line would not fit, the row pointer moves past the row just printed and
                ' the next page is requested, and the next call resumes from iRR after redrawing
                ' the page header.
                If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    iRR = iRR + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            End While

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            ' Only the final total row is left at this point. The page-break test also requires
            ' iRR < Grid.Rows - 1, so the last row never requests another page, and HasMorePages
            ' stays false to end the job.
            While iRR < Grid.Rows

                iCC = Grid.FixedCols - 1
                While (iCC < Grid.Cols)

                    If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If

                    prnObj.PrintField(e, Trim(Grid.get_TextMatrix(iRR, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)

                    iCC = iCC + 1
                End While
                prnObj.NewLine(20)

                'Printing of Vertical Lines
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine - 10
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                While (iCC < (Grid.Cols - 1))
                    VLine_X = VLine_X + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                End While
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom And iRR < Grid.Rows - 1 Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    iRR = iRR + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            End While
            MyTempFont = Nothing

            ' Closes the table with a rule just above the last printed line.
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate - 10, VLine_XL, YCo_ordinate - 10)
            YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            MyTempFont = Nothing
            YCo_ordinate = prnObj.CurLine
            IsReportHeader = True
            IsPageHeader = True
            MyConnG.Close()
            RepSection = 2
        End If

        ' Reached when the body finishes or when RepSection is not 1, but not after a page-break
        ' or permission Exit Sub. It puts the flags back to their first-page state for any later
        ' print or preview.
        IsReportHeader = True
        IsPageHeader = True
        RepSection = 1
        MyConnG.Close()
    End Sub

    ''' <summary>
    ''' Only prepares state and settings. Callers check Perm.Print again afterwards because an early
    ''' exit here is not reported back to them.
    ''' </summary>
    Private Sub PrintReport()
        If Not Perm.Print = "Y" Then
            MsgBox("You are not authorised to print Salary Statement.", MsgBoxStyle.Information)
            Exit Sub
        End If
        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        RepSection = 1

        ' This key is spelled the same way in cmdSetup, cmdPageSetting and the print handlers, so
        ' they all read and write the same stored setup.
        strPrintSetupSource = "Salaray Statement"

        ' Stored setup values are converted implicitly to the Byte and Integer fields.
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)

        ' Falls back to Verdana when no font face is stored.
        If Trim(NormalFontFace) = "" Then
            NormalFontFace = "Verdana"
        End If

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub
    Private Sub cmdSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetup.Click
        Dim frmPrPSetupObj As New frmReportSetupDialog
        frmPrPSetupObj.strSource = "Salaray Statement"
        frmPrPSetupObj.ShowDialog()
        frmPrPSetupObj = Nothing
    End Sub
    ''' <summary>
    ''' The ID arrives as text from txtEmpID and is converted implicitly to Long. Name and
    ''' designation are filled only when a matching row is found, and cmdPrintReport and
    ''' cmdPrintPreview treat a blank name as an invalid ID.
    ''' </summary>
    Private Sub PrintDetails(ByVal EmployeeID As Long)
        Dim Cn As Object = New OleDb.OleDbConnection
        Cn.ConnectionString = ConString
        Cn.Open()

        Dim cmd1 As New OleDb.OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=" & EmployeeID & " ", Cn)
        Dim dtRd1 As OleDb.OleDbDataReader
        Try
        dtRd1 = cmd1.ExecuteReader
        If dtRd1.Read Then
            txtName.Text = dtRd1.GetString(0)
            txtDesignation.Text = dtRd1.GetString(1)
        Else
            MsgBox("Employee does not exist.", MsgBoxStyle.Critical)
            txtName.Text = ""
            txtDesignation.Text = ""
            txtEmpID.Focus()
            Cn.Close()
            Exit Sub
        End If
        cmd1 = Nothing
        dtRd1 = Nothing
        Cn.Close()
        Finally
            If dtRd1 IsNot Nothing Then dtRd1.Close()
            Cn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid layout from scratch: hidden data rows and columns, one label column,
    ''' twelve month columns, and one row per ticked head, with a total row after each group of
    ''' heads.
    ''' </summary>
    Private Sub SetGrid()
        Dim MonthNo As Byte
        Dim AMonth As Byte
        Dim AYear As Integer
        'Set Grid Initially
        Grid.Clear()
        Grid.Cols = 6

        Grid.Rows = 6
        ' Rows 0–4 have zero height and hold data: row 2 is each column's print width, row 3 its
        ' year, and row 4 its month number or "S__". Row 5 is the visible heading.
        Grid.set_RowHeight(0, 0)
        Grid.set_RowHeight(1, 0)
        Grid.set_RowHeight(2, 200)
        Grid.set_RowHeight(3, 0)
        Grid.set_RowHeight(4, 0)
        Grid.set_RowHeight(5, 1000)

        ' Columns 0–4 are hidden. Column 0 gets the head id, column 3 the value-source marker and
        ' column 4 the head type; column 5 shows the head title.
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 1200)

        Grid.set_TextMatrix(5, 5, "Months-> PayHeads")
        ' The label column stores its print width and an "S" marker, which printing reads as
        ' left-aligned text and the total routines skip.
        Grid.set_TextMatrix(2, 5, 1200)
        Grid.set_TextMatrix(4, 5, "S__")

        ' Months run from the session start month, and the year rolls over after December. For
        ' example, start month 4 and year Y give April to December of Y, then January to March of
        ' Y+1.
        AMonth = G__STARTMONTHOFYEAR
        AYear = txtYear.Text
        For MonthNo = 1 To 12

            Grid.Cols = Grid.Cols + 1

            Grid.set_TextMatrix(2, Grid.Cols - 1, 800)
            Grid.set_TextMatrix(3, Grid.Cols - 1, AYear)
            Grid.set_TextMatrix(4, Grid.Cols - 1, AMonth)
            Grid.set_TextMatrix(5, Grid.Cols - 1, GetMonthName(AMonth))
            Grid.set_ColWidth(Grid.Cols - 1, 800)

            If AMonth = 12 Then
                AMonth = 1
                AYear = AYear + 1
            Else
                AMonth = AMonth + 1
            End If
        Next

        ' A total row is inserted each time the head type changes from the previous head's.
        ' Tracking starts at "NI_", so income heads listed first get no empty total row in front
        ' of them.
        Dim SPH As String = "NI_"
        Dim I As Integer
        ' Only ticked rows of the head list become grid rows. For example, the types NI_, NI_,
        ' ND_, ND_ give income, income, TOTAL(NI_), deduction, deduction, and then the TOTAL(ND_)
        ' row appended below.
        For I = 0 To frmObjPHHeads.Grid.RowCount - 1
            If frmObjPHHeads.Grid(3, I).Value = True Then
                If Trim(SPH) <> Trim(frmObjPHHeads.Grid(4, I).Value) Then
                    Grid.Rows = Grid.Rows + 1
                    Grid.set_TextMatrix(Grid.Rows - 1, Grid.FixedCols - 1, "TOTAL :->")
                    Grid.set_TextMatrix(Grid.Rows - 1, Grid.FixedCols - 2, "TotType")
                    Grid.set_TextMatrix(Grid.Rows - 1, Grid.FixedCols - 3, SPH)
                    SPH = Trim(frmObjPHHeads.Grid(4, I).Value)
                End If
                Grid.Rows = Grid.Rows + 1
                Grid.set_TextMatrix(Grid.Rows - 1, 0, frmObjPHHeads.Grid(1, I).Value)
                Grid.set_TextMatrix(Grid.Rows - 1, 3, frmObjPHHeads.Grid(5, I).Value)
                Grid.set_TextMatrix(Grid.Rows - 1, 4, frmObjPHHeads.Grid(4, I).Value)
                Grid.set_TextMatrix(Grid.Rows - 1, 5, frmObjPHHeads.Grid(2, I).Value)
            End If
        Next

        ' Nothing was ticked; both print handlers test the same condition after calling SetGrid
        ' and stop there.
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("Employee Has Not Get Any Payment In Given Year", MsgBoxStyle.Critical)
            txtYear.Focus()
            Exit Sub
        End If

        ' Closes the last group, which the loop above leaves open.
        Grid.Rows = Grid.Rows + 1
        Grid.set_TextMatrix(Grid.Rows - 1, Grid.FixedCols - 1, "TOTAL :->")
        Grid.set_TextMatrix(Grid.Rows - 1, Grid.FixedCols - 2, "TotType")
        Grid.set_TextMatrix(Grid.Rows - 1, Grid.FixedCols - 3, SPH)

        ' Leaves the current cell at the first data row and first month column.
        Grid.Row = 6
        Grid.Col = 5
        Grid.Col = 6

    End Sub
    ''' <summary>
    ''' Puts a posted amount in every data cell, fills each group's total row as it is reached, and
    ''' finishes with the row totals.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim DataIn As Double
        ' These locals hide the form fields of the same name, so filling the grid does not move
        ' the printing row pointer.
        Dim iRR As Integer, iCC As Integer

        TotIncome = 0
        TotDeduction = 0
        Dim FromRow As Integer = Grid.FixedRows

        For iRR = Grid.FixedRows To Grid.Rows - 1
            ' A total row sums the rows since the previous total row, then becomes the start of
            ' the next group.
            If Trim(Grid.get_TextMatrix(iRR, Grid.FixedCols - 2)) = "TotType" Then
                CalculateColumnTotal(FromRow, iRR)
                FromRow = iRR + 1
            Else
                For iCC = Grid.FixedCols To Grid.Cols - 1
                    ' The marker in column 3 chooses where the amount comes from. Ids built in
                    ' RefreshPHList carry a two-character prefix such as "C_", which Mid(..., 3)
                    ' removes.
                    If Trim(Grid.get_TextMatrix(iRR, 3)) = "<Cash>" Then
                        DataIn = GetCashPostedAmtToEmployee(Trim(Mid(Grid.get_TextMatrix(iRR, 0), 3)), txtEmpID.Text, Grid.get_TextMatrix(3, iCC), CInt(Grid.get_TextMatrix(4, iCC)))
                    ElseIf Trim(Grid.get_TextMatrix(iRR, 3)) = "<G.P.F.>" Then
                        DataIn = GetGPFPostedAmtToEmployee(Trim(Mid(Grid.get_TextMatrix(iRR, 0), 3)), txtEmpID.Text, Grid.get_TextMatrix(3, iCC), CInt(Grid.get_TextMatrix(4, iCC)))
                    ElseIf Trim(Grid.get_TextMatrix(iRR, 3)) = "<Income Tax>" Then
                        DataIn = GetIncomeTaxPostedAmtToEmployee(Trim(Mid(Grid.get_TextMatrix(iRR, 0), 3)), txtEmpID.Text, Grid.get_TextMatrix(3, iCC), CInt(Grid.get_TextMatrix(4, iCC)))
                    ElseIf Trim(Grid.get_TextMatrix(iRR, 3)) = "<Deduction>" Then
                        ' Deduction ids have the form "HeadDesc~ReferenceID". For example,
                        ' "ABC~12" passes "12" first and "ABC" second.
                        DataIn = GetDeductionPostedAmtToEmployee(Mid(Trim(Grid.get_TextMatrix(iRR, 0)), InStr(Trim(Grid.get_TextMatrix(iRR, 0)), "~") + 1), Mid(Trim(Grid.get_TextMatrix(iRR, 0)), 1, InStr(Trim(Grid.get_TextMatrix(iRR, 0)), "~") - 1), txtEmpID.Text, Grid.get_TextMatrix(3, iCC), CInt(Grid.get_TextMatrix(4, iCC)))
                    ElseIf Trim(Grid.get_TextMatrix(iRR, 3)) = "<NPS>" Then
                        DataIn = GetNPSPostedAmtToEmployee(Trim(Mid(Grid.get_TextMatrix(iRR, 0), 3)), txtEmpID.Text, Grid.get_TextMatrix(3, iCC), CInt(Grid.get_TextMatrix(4, iCC)))
                    Else
                        DataIn = GetPayHeadOldValue(Trim(Grid.get_TextMatrix(iRR, 0)), txtEmpID.Text, Grid.get_TextMatrix(3, iCC), CInt(Grid.get_TextMatrix(4, iCC)))
                    End If
                    ' The type's second character separates "NI_" heads, counted as income, from
                    ' "ND_" heads, counted as deduction.
                    If Mid(Grid.get_TextMatrix(iRR, 4), 2, 1) = "I" Then
                        TotIncome = TotIncome + DataIn
                    Else
                        TotDeduction = TotDeduction + DataIn
                    End If
                    ' Amounts are stored formatted to 2 decimals; the total routines read them
                    ' back through DeformatNum.
                    Grid.set_TextMatrix(iRR, iCC, FormatNum(DataIn, 2))
                Next
            End If
        Next
        ' Runs after all group totals are in place, so total rows also get a row total.
        CalculateRowTotal()
    End Sub
    ''' <summary>
    ''' For each column not marked "S", the rows from FromRw to ToRw-1 are summed into row ToRw. An
    ''' empty group, where FromRw equals ToRw, gets 0.
    ''' </summary>
    Private Sub CalculateColumnTotal(ByVal FromRw As Integer, ByVal ToRw As Integer)
        Dim TotalAmt As Double = 0
        Dim iR As Integer
        Dim iCC As Integer


        For iCC = Grid.FixedCols To Grid.Cols - 1
            If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) <> "S" Then
                TotalAmt = 0
                For iR = FromRw To ToRw - 1
                    TotalAmt = TotalAmt + DeformatNum(Grid.get_TextMatrix(iR, iCC))
                Next
                Grid.set_TextMatrix(ToRw, iCC, FormatNum(TotalAmt, 2))
            End If
        Next
    End Sub
    Private Sub CalculateRowTotal()
        Dim TotalAmt As Double = 0
        Dim iCC As Integer
        Dim iRR As Integer

        ' The new column's width goes both into ColWidth and into hidden row 2, because printing
        ' takes its widths from row 2.
        Grid.Cols = Grid.Cols + 1
        Grid.set_TextMatrix(Grid.FixedRows - 1, Grid.Cols - 1, "TOTAL")
        Grid.set_ColWidth(Grid.Cols - 1, 900)
        Grid.set_TextMatrix(2, Grid.Cols - 1, 900)
        For iRR = Grid.FixedRows To Grid.Rows - 1
            If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) <> "S" Then
                TotalAmt = 0
                ' Sums the month columns, FixedCols up to the column before the new one. Twelve
                ' months of 1000 each give 12000, formatted to 2 decimals.
                For iCC = Grid.FixedCols To Grid.Cols - 2
                    TotalAmt = TotalAmt + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                Next
                Grid.set_TextMatrix(iRR, Grid.Cols - 1, FormatNum(TotalAmt, 2))
            End If
        Next

    End Sub

    Private Sub cmdColumnSetting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColumnSetting.Click
        ' Ticks made here take effect the next time SetGrid builds rows.
        frmObjPHHeads.ShowDialog()
    End Sub
    ''' <summary>
    ''' Builds one UNION query listing every pay head with activity in the session, then hands it to
    ''' the head-list form to reload.
    ''' </summary>
    Private Sub RefreshPHList()
        Dim strsql As String
        ' Str(Val(...)) turns any text into a number string, with non-numeric text becoming "0".
        ' Trim removes the leading space that Str adds to positive numbers.
        Dim strYear As String = Trim(Str(Val(txtYear.Text)))
        Dim strYearTo As String = Trim(Str(Val(txtYearTo.Text)))
        Dim strEmpID As String = Trim(Str(Val(txtEmpID.Text)))
        ' Period dates are built from P_Year and P_Mon. The range runs from the first of the start
        ' month in the start year to the first of the month before it in the end year; with start
        ' month 4 this is Y-4-1 to (Y+1)-3-1, twelve months.
        strsql = "Select Distinct B.PayHeadID,B.PH_Title,B.PH_SeqNo,B.IsPrintInPayBill," & _
            "B.PHHeadType,B.Expression From PS_PayBillDetails A,PS_PayBillHeadDetails B Where " & _
            "A.PayBillID=B.PayBillID And Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
            strYear & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1' And '" & _
            strYearTo & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1' And " & _
            "PHHeadType In('NI_','ND_')"

        ' Each extra branch adds synthetic heads for one posting table. Each has a prefixed id, a
        ' title, a fixed sequence number, print flag "Y", a head type (cash is income, the others
        ' deductions) and the marker that FillGridByOldData dispatches on.
        strsql = strsql & " Union Select Distinct " & _
            "'C_' + ReferenceID,ReferenceID + 'Income','101','Y','NI_','<Cash>' " & _
            "From PS_CashPostedAmount Where " & _
            "Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
            strYear & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1' And '" & _
            strYearTo & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1' And " & _
            "EmpID=" & strEmpID & " "

        strsql = strsql & " Union Select Distinct " & _
            "'G_' + ReferenceID,ReferenceID  + 'G.P.F.','102','Y','ND_','<G.P.F.>' " & _
            "From PS_GPFPostedAmount Where " & _
            "Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
            strYear & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1' And '" & _
            strYearTo & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1' And " & _
            "EmpID=" & strEmpID & " "

        strsql = strsql & " Union Select Distinct " & _
            "'T_' + ReferenceID,ReferenceID + 'Income Tax','103','Y','ND_','<Income Tax>' " & _
            "From PS_IncomeTaxPostedAmt Where " & _
            "Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
            strYear & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1' And '" & _
            strYearTo & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1' And " & _
            "EmpID=" & strEmpID & " "

        strsql = strsql & " Union Select Distinct " & _
            "'N_' + ReferenceID,ReferenceID + 'NPS','105','Y','ND_','<NPS>' " & _
            "From PS_NPSPostedAmount Where " & _
            "Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
            strYear & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1' And '" & _
            strYearTo & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1' And " & _
            "EmpID=" & strEmpID & " "

        ' Deduction heads carry "HeadDesc~ReferenceID" as their id, which FillGridByOldData splits
        ' again at the tilde.
        strsql = strsql & " Union Select Distinct " & _
            "rtrim(HeadDesc) +'~'+ ReferenceID,ReferenceID + HeadDesc ,'104','Y','ND_','<Deduction>' " & _
            "From PS_DeductionPostedAmount Where " & _
            "Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
            strYear & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1' And '" & _
            strYearTo & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1' And " & _
            "EmpID=" & strEmpID & " "

        frmObjPHHeads.SqlStatement = strsql
        frmObjPHHeads.RefreshData()
    End Sub
    Private Sub cmdPageSetting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPageSetting.Click
        Dim StrSource As String = "Salaray Statement"
        ' Opens page setup under the same stored key the print dialogs use.
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(StrSource, PD)
        objPrintSetup.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintReport.Click
        ' A name exists only after a successful lookup in PrintDetails, so a blank name stands for
        ' an unknown or missing ID.
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", MsgBoxStyle.Critical)
            txtEmpID.Focus()
            Exit Sub
        End If
        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", MsgBoxStyle.Critical)
            txtYear.Focus()
            Exit Sub
        End If
        ' The grid is rebuilt on every print so that the current year and ticks apply;
        ' FillGridByOldData runs only if month columns were added beyond the six base columns.
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then Exit Sub
        If Grid.Cols > 6 Then FillGridByOldData()

        PrintReport()
        ' PrintReport does not report its own permission failure, so it is checked again here
        ' before the dialog opens.
        If Perm.Print <> "Y" Then Exit Sub
        'Print Report
        Dim StrSource As String = "Salaray Statement"
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(StrSource, PD)
        objPrintSetup.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Follows the same validation and grid-filling path as printing, but opens a preview instead
    ''' of the print dialog.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintPreview.Click
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", MsgBoxStyle.Critical)
            txtEmpID.Focus()
            Exit Sub
        End If
        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", MsgBoxStyle.Critical)
            txtYear.Focus()
            Exit Sub
        End If
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then Exit Sub
        If Grid.Cols > 6 Then FillGridByOldData()

        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub

        'Print Preview
        Dim StrSource As String = "Salaray Statement"
        Dim objPrintSetup As New IntactPrinting.PrinterSetup(StrSource, PD)
        objPrintSetup.ShowPrintPreviewDialog()
    End Sub

End Class
