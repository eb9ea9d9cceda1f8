' Prints a deduction slip for each employee ticked in a separate employee-list form. Each slip is
' a table with a row per deduction pay head of the chosen pay rule and a column per month of the
' year. The print and preview buttons first call SetGrid to lay out a hidden grid whose fixed rows
' hold each column's width, key and title. They then call PrintReport to load the font, width
' ratio and slip gap, and only then open the printer dialog that raises PD_PrintPage. PD_PrintPage
' walks the employee list using class fields (iRow, YCo_ordinate, RepSection, the header flags)
' that survive between page events, so each page resumes where the last one stopped.
Imports System.Drawing.Printing
Imports System.io
Imports System.Text
Imports System.Data.OleDb
Imports IntactPrinting
Public Class frmDeductionSlip

    Dim SrNo As Integer
    ''' <summary>
    ''' PD_PrintPage requires this object's Display, Print and PrintDuplicate flags all to be "Y",
    ''' while the buttons and PrintReport check only Print.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1090)
    Dim prnObj As New PrintReport
    Dim Page As Long
    Dim MyFont As System.Drawing.Font
    Dim MyTempFont As System.Drawing.Font
    Dim IsReportHeader, IsPageHeader, IsReportFooter, IsPageFooter As Boolean
    Dim LinePerPage As Single
    Dim YCo_ordinate As Single, LeftMarg As Single, RightMarg As Single, HeightOfNextLine As Single
    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat
    ''' <summary>
    ''' Report state: 1 while slips remain to be drawn, set to 2 after the last employee, then put
    ''' back to 1 with both header flags at the end of PD_PrintPage so a later preview or print
    ''' starts afresh.
    ''' </summary>
    Dim RepSection As Byte
    Dim MyConnG = New OleDb.OleDbConnection
    Dim AligmentPara As Byte
    ''' <summary>
    ''' Divisor that turns the column widths stored in grid row 2 into print widths; loaded from
    ''' print setup in PrintReport.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    Dim strPayRuleId As String
    ''' <summary>
    ''' VLine_XL is the right edge of every slip table, computed once per job; VLine_Y1 and VLine_Y2
    ''' are the top and bottom of the band whose column rules are being drawn.
    ''' </summary>
    Dim VLine_Y1 As Single, VLine_Y2 As Single, VLine_X As Single, VLine_XL As Single
    Dim strPrintSetupSource As String

    ''' <summary>
    ''' Index into the employee-list grid, kept between page events so the next page continues with
    ''' the next employee.
    ''' </summary>
    Dim iRow As Integer
    Dim empID As Long
    Dim dblValue As Double
    Dim iRR, iCC As Integer
    Dim cmd1 As OleDbCommand
    Dim dtRd1 As OleDbDataReader
    Dim frmObjEmpList As frmEmployeeList
    ''' <summary>
    ''' Vertical space left after each slip, taken from txtGapSlip, or 20 when that box is empty.
    ''' </summary>
    Dim iSlipGap As Integer

    Private Sub frmDeductionSlip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyConn As Object = New OleDb.OleDbConnection
        MyConn.ConnectionString = ConString
        MyConn.Open()
        Dim cmd As New OleDb.OleDbCommand("Select Distinct PayRuleID From PS_PayRule", MyConn)
        Dim dtrFill As OleDb.OleDbDataReader
        dtrFill = cmd.ExecuteReader
        While dtrFill.Read() = True
            ' Setting Text on every row leaves the last ID read as the selected pay rule, or the
            ' combo empty if PS_PayRule has no rows.
            cmbPayRuleID.Items.Add(Trim(dtrFill.GetString(0)))
            cmbPayRuleID.Text = Trim(dtrFill.GetString(0))
        End While
        dtrFill.Close()
        cmd = Nothing
        MyConn.Close()
        Grid.Visible = False
        ' The list form is created once and reused by cmdSelectEmp and PD_PrintPage, so the ticks
        ' made in it are what printing reads.
        frmObjEmpList = New frmEmployeeList
        RefreshEmpList()
        txtGapSlip.Text = GetPrintSetupEnvironment("GapSlip", "DeductionSlip")
    End Sub
    Private Sub frmDeductionSlip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAsc As Short = Asc(e.KeyChar)
        ' Esc closes the form; Enter is turned into Tab so it moves focus to the next control.
        If KeyAsc = 27 Then
            Call ExitPoint()
        ElseIf KeyAsc = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAsc)
        If KeyAsc = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub ExitPoint()
        Me.Close()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call ExitPoint()
    End Sub

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        ' These checks run on every page event; a refusal returns before anything is drawn, with
        ' HasMorePages left false so the job ends there.
        If RepSection = 1 Then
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
            ' First page of a job only: font, line height and margins are set, and the table's
            ' right edge is summed from the widths in grid row 2, skipping zero-width columns.
            If IsReportHeader Then
                MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                Page = 1
                iRow = 0


                iCC = Grid.FixedCols - 1
                VLine_XL = LeftMarg
                While iCC < Grid.Cols
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        ' With a ratio of 10, the title column (1480) adds 148+5 and each of the
                        ' 12 months (800) adds 80+5, so VLine_XL ends at LeftMarg + 153 + 1020 + 3
                        ' = LeftMarg + 1176.
                        VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC = iCC + 1
                End While
                VLine_XL = VLine_XL + 3
                IsReportHeader = False
            End If
            If IsPageHeader Then
                IsPageHeader = False
            End If

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            While iRow < frmObjEmpList.Grid.RowCount
                ' Column 4 of the list holds the tick and column 1 the employee ID; unticked rows
                ' fall through to the increment at the loop end.
                If frmObjEmpList.Grid.Item(4, iRow).Value = True Then
                    empID = CLng(frmObjEmpList.Grid.Item(1, iRow).Value)
                    ' Start of this slip, kept so its height can be measured for the page-room
                    ' test.
                    Dim SlipTop As Single = YCo_ordinate

                    ' The previous font is disposed before each replacement so its GDI handle is
                    ' released.
                    If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                    MyTempFont = Nothing
                    MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Bold, GraphicsUnit.Pixel)
                    ' Title lines are centred across the table width, from LeftMarg to VLine_XL.
                    e.Graphics.DrawString("DEDUCTION SLIP", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                    MyTempFont.Dispose()
                    MyTempFont = Nothing
                    MyTempFont = New Font(NormalFontFace, NormalFontSize + 4, FontStyle.Bold, GraphicsUnit.Pixel)
                    e.Graphics.DrawString("For The Current Session", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                    e.Graphics.DrawString(Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                    ' Extra advance leaves a blank line before the employee line.
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                    ' Name and number go at the left and the designation right-aligned in the same
                    ' band, so Y advances only once for both.
                    e.Graphics.DrawString("Employee Name: " & GetEmpNameToEmpID(empID) & "     Emp.No. : " & Str(empID), MyTempFont, Brushes.Black, LeftMarg, YCo_ordinate)

                    e.Graphics.DrawString("Designation: " & GetEmpDesignationToEmpID(empID), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), RightAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                    VLine_Y1 = YCo_ordinate

                    MyTempFont.Dispose()
                    MyTempFont = Nothing
                    MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                    ' prnObj places the header fields from this point, and its CurLine is read
                    ' back after NewLine to keep YCo_ordinate in step.
                    prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

                    iCC = Grid.FixedCols - 1
                    While iCC < Grid.Cols
                        ' The title column's row-4 key is "S__" from SetGrid, so it gets alignment
                        ' code 1, while month columns hold a month number and get 3; header text
                        ' comes from the last fixed row.
                        If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                        iCC = iCC + 1
                    End While
                    prnObj.NewLine(20)
                    YCo_ordinate = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                    'Vertical Line Print
                    iCC = Grid.FixedCols - 1
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine
                    ' Column rules: one at LeftMarg, one 3 units past each column's end, and one
                    ' at VLine_XL, all spanning VLine_Y1 to VLine_Y2; the same steps repeat for
                    ' every data row below.
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    While iCC < Grid.Cols - 1
                        VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        iCC = iCC + 1
                    End While
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    ' The next band starts where this one ended.
                    VLine_Y1 = VLine_Y2

                    'Data to print
                    iRR = Grid.FixedRows
                    ' One line per pay head: column 5 gives its title, and column 4 its ID, which
                    ' together with the pay rule, the month number in row 4 of each month column
                    ' and the employee selects each amount.
                    While iRR < Grid.Rows
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, 5)), Val(Trim(Grid.TextMatrix(2, 5)) / PrnPixelRatioX), 5, 1, MyFont, Brushes.Black)
                        iCC = Grid.FixedCols
                        While iCC < Grid.Cols
                            ' With chkBlankFormat ticked, no lookup is made and every cell prints
                            ' zero through FormatNum with two decimals.
                            If chkBlankFormat.Checked = False Then
                                dblValue = GetSetedDeductionValue(cmbPayRuleID.Text, Grid.TextMatrix(iRR, 4), Grid.TextMatrix(4, iCC), empID)
                            Else
                                dblValue = 0
                            End If
                            prnObj.PrintField(e, FormatNum(dblValue, 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyFont, Brushes.Black)
                            iCC = iCC + 1
                        End While
                        prnObj.NewLine(10)
                        iCC = Grid.FixedCols - 1
                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        While iCC < Grid.Cols - 1
                            VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                            e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                            iCC = iCC + 1
                        End While
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

                        ' Horizontal rule under each data row closes its band.
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, VLine_Y2, VLine_XL, VLine_Y2)

                        VLine_Y1 = VLine_Y2
                        iRR = iRR + 1
                    End While
                    ' Gap below the slip before the next one starts.
                    prnObj.NewLine(iSlipGap)
                    YCo_ordinate = prnObj.CurLine

                    YCo_ordinate = prnObj.CurLine
                    ' Page room is checked only after a whole slip is drawn, so a slip is never
                    ' split across pages, and no page is started after the last ticked employee.
                    If YCo_ordinate + (YCo_ordinate - SlipTop) > e.MarginBounds.Bottom AndAlso frmObjEmpList.HasTickedRowAfter(iRow) Then
                        IsPageHeader = True
                        e.HasMorePages = True
                        YCo_ordinate = e.MarginBounds.Top
                        Page = Page + 1
                        ' iRow is advanced here because Exit Sub skips the increment at the loop
                        ' end; returning also skips the reset below, so all state carries into the
                        ' next page event.
                        iRow = iRow + 1
                        Exit Sub
                    End If
                End If
                iRow = iRow + 1
            End While
            RepSection = 2
        End If
        'close the report here
        IsReportHeader = True
        ' Reached once every employee row has been passed, returning the flags to their start
        ' values for the next job.
        IsPageHeader = True
        RepSection = 1
    End Sub

    Private Sub PrintReport()
        ' A refusal here does not stop the caller, so both print buttons check Perm.Print again
        ' afterwards.
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Deduction Slip.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Resetting here lets a new job begin with the report header even if an earlier job ended
        ' on a permission refusal.
        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        RepSection = 1

        strPrintSetupSource = "Deduction Slip"
        ' These values are only read by PD_PrintPage; an empty font face falls back to Verdana.
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        If Trim(NormalFontFace) = "" Then
            NormalFontFace = "Verdana"
        End If

        If Trim(txtGapSlip.Text) = "" Then
            iSlipGap = 20
        Else
            ' Non-empty text is converted implicitly to Integer; keys typed into the box pass
            ' through GetDigit first.
            iSlipGap = txtGapSlip.Text
        End If

        ' Alignments used by DrawString for the centred titles and the right-aligned designation.
        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim frmObj As New frmReportSetupDialog
        frmObj.strSource = "Deduction Slip"
        frmObj.ShowDialog()
        frmObj = Nothing
    End Sub
    ''' <summary>
    ''' Rebuilds the hidden layout grid: of the six starting rows, row 2 holds each column's width,
    ''' row 4 its key and row 5 its title; columns 0 to 4 are hidden, column 5 is the pay-head title
    ''' column, then 12 month columns and one row per deduction head are appended.
    ''' </summary>
    Private Sub SetGrid()
        Dim cmd As OleDbCommand
        Dim lCol, Row, Col As Byte
        Dim MyConn As Object = New OleDb.OleDbConnection
        Dim dtr As OleDbDataReader
        MyConn.ConnectionString = ConString
        MyConn.Open()
        Grid.Clear()
        Grid.Cols = 6
        Grid.Rows = 6
        Grid.RowHeight(0) = 0
        Grid.RowHeight(1) = 0
        Grid.RowHeight(2) = 200
        Grid.RowHeight(3) = 0
        Grid.RowHeight(4) = 0
        Grid.RowHeight(5) = 1000
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 1000

        'Fixed Titles set here
        Grid.TextMatrix(5, 5) = "Months-> PayHeads"
        Grid.TextMatrix(2, 5) = 1480
        Grid.TextMatrix(4, 5) = "S__"

        'In Case of Deduction Slip
        Dim k As Byte = G__STARTMONTHOFYEAR
        ' Months start at G__STARTMONTHOFYEAR and wrap after 12, so a start of 4 gives 4 to 12,
        ' then 1, 2, 3.
        For lCol = 1 To 12
            Grid.Cols = Grid.Cols + 1
            Grid.TextMatrix(2, Grid.Cols - 1) = 800
            Grid.TextMatrix(4, Grid.Cols - 1) = k
            Grid.TextMatrix(5, Grid.Cols - 1) = GetShortMonthName(k)
            Grid.ColWidth(Grid.Cols - 1) = 800
            If k = 12 Then
                k = 1
            Else
                k = k + 1
            End If
        Next lCol
        cmd = New OleDbCommand("Select Distinct PayHeadID From PS_PayRule_PayHeads Where PayRuleID=?", MyConn)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
        dtr = cmd.ExecuteReader
        Do While dtr.Read
            ' A head is kept only when IsBuiltInPH is true, GetPHType returns "ND_" and its
            ' trimmed ID differs from the excluded name; And evaluates all three calls.
            If IsBuiltInPH(dtr.GetString(0)) And GetPHType(dtr.GetString(0)) = "ND_" And Trim(dtr.GetString(0)) <> "GPF Percent [v1001]" Then
                Grid.Rows = Grid.Rows + 1
                Grid.TextMatrix(Grid.Rows - 1, 4) = dtr.GetString(0)
                Grid.TextMatrix(Grid.Rows - 1, 5) = GetPHTitle(cmbPayRuleID.Text, dtr.GetString(0))
            End If
        Loop
        cmd = Nothing
        MyConn.Close()
        ' No row beyond the fixed ones means the rule has no qualifying head; the message is shown
        ' but the callers still go on to the print dialog.
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("There are no any deduction head in the selected Pay Rule ID.", MsgBoxStyle.Critical)
        Else
            Grid.Row = 6
            Grid.Col = 5
            Grid.Col = 6
        End If
    End Sub

    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub
    Private Sub RefreshEmpList()
        ' The pay rule ID is quoted into the SQL with single quotes doubled.
        Dim sql As String = "Select Distinct Emp_ID From PS_PayRule_Employee Where PayRuleID='" & Replace(Trim(cmbPayRuleID.Text), "'", "''") & "'"
        frmObjEmpList.SqlStatement = sql
        frmObjEmpList.RefreshData()
    End Sub

    Private Sub cmdPageSetting_Click(sender As System.Object, e As System.EventArgs) Handles cmdPageSetting.Click

        ' Uses the same "Deduction Slip" setup name that PrintReport reads its settings from.
        Dim objectPrintSetup As New PrinterSetup("Deduction Slip", PD)
        objectPrintSetup.ShowPageSetupDialog()

    End Sub

    Private Sub cmdPrintReport_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintReport.Click
        If Trim(cmbPayRuleID.Text) = "" Then
            MsgBox("Select Pay Rule ID.", MsgBoxStyle.Critical)
            cmbPayRuleID.Focus()
            Exit Sub
        End If

        ' SetGrid and PrintReport must run before the dialog, since PD_PrintPage reads the grid
        ' layout and the fields they fill.
        Call SetGrid()
        Call PrintReport()
        If Perm.Print <> "Y" Then Exit Sub

        Dim objectPrintSetup As New PrinterSetup("Deduction Slip", PD)
        objectPrintSetup.ShowPrintDialog()
    End Sub

    Private Sub cmdPrintPreview_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrintPreview.Click
        If Trim(cmbPayRuleID.Text) = "" Then
            MsgBox("Select Pay Rule ID.", MsgBoxStyle.Critical)
            cmbPayRuleID.Focus()
            Exit Sub
        End If

        Call SetGrid()
        Call PrintReport()
        If Perm.Print <> "Y" Then Exit Sub

        ' Same sequence as printing; the preview raises PD_PrintPage for each page just as a real
        ' print does.
        Dim objectPrintSetup As New PrinterSetup("Deduction Slip", PD)
        objectPrintSetup.ShowPrintPreviewDialog()
    End Sub

    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        ' Saved under the same key and section that the Load handler reads back into the box.
        SetPrintSetupEnvironment("GapSlip", Trim(txtGapSlip.Text), "DeductionSlip")
    End Sub
    Private Sub txtGapSlip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGapSlip.KeyPress
        Dim KeyAsc As Short
        KeyAsc = Asc(e.KeyChar)
        GetDigit(txtGapSlip.Text, KeyAsc, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAsc)
        ' A zero code after GetDigit marks the key handled so it is not entered.
        If KeyAsc = 0 Then
            e.Handled = True
        End If
    End Sub
End Class
