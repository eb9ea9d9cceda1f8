''' <summary>
''' Builds a month-by-month pay register for one employee over one pay year, and sends it to a
''' printer, a print preview or a new Excel workbook. Entering an employee ID fills the name and
''' designation from PS_Employee. Leaving the year box refreshes the pay-head list held by the
''' column-setting form and rebuilds the grid. Each output button validates input, then calls
''' SetGrid, FillGridByOldData and CalculateColumnTotal in that order, so the hidden grid is the
''' single source for every output. For printing, PrintReport loads fonts and flags, then the print
''' dialog raises PD_PrintPage once per page, and paging state kept in class fields lets each call
''' resume where the previous page stopped.
''' </summary>
Public Class frmDetailPayBillRegister
    Dim SrNo As Integer
    ''' <summary>
    ''' Permission record for this report; Display, Print and PrintDuplicate must each be "Y" before
    ''' printing or previewing can proceed.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1020)
    Dim prnObj As New PrintReport
    Dim Page As Long
    Dim MyFont As Font
    Dim MyTempFont As Font
    Dim IsReportHeader As Boolean
    Dim IsPageHeader As Boolean
    Dim IsReportFooter As Boolean
    Dim IsPageFooter As Boolean
    Dim LinePerPage As Single
    Dim YCo_ordinate As Single
    Dim LeftMarg As Single
    Dim RightMarg As Single
    Dim HeightOfNextLine As Single
    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat
    ''' <summary>
    ''' A value of 1 means the body still has to be drawn; PD_PrintPage sets it to 2 when the body
    ''' is complete and then back to 1 so the next print run starts over.
    ''' </summary>
    Dim RepSection As Byte
    Dim MyConnG As Object = New OleDb.OleDbConnection
    Dim strCond As String
    Dim strFixCond As String
    Dim AligmentPara As Byte

    Private Sub frmDetailPayBillRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ' Defaults the pay year to the current session's from and to years.
        Me.txtYear.Text = GetCurrentSessionFrom()
        Me.txtYearTo.Text = GetCurrentSessionTo()
        Me.Grid.Visible = False

        Me.txtEmpID.Focus()
        ' The column-setting form must exist before RefreshPHList runs, because that routine
        ' writes its SQL into this form.
        frmObjPHHeads = New frmColumnSetting
        Me.RefreshPHList()
    End Sub


    Private Sub frmDetailPayBillRegister_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then ' Esc is pressed
            Call ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmDetailPayBillRegister_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' KeyData holds the modifier bits above the key code, so dividing by &H10000 leaves 2 when
        ' only Ctrl is held; Ctrl+F therefore opens the employee finder.
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = vbKeyF And Shift = 2 Then
            Call ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' GetDigit may set KeyAscii to zero to reject a key; a zero code marks the event handled
        ' so the character is not typed.
        Call GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        ' A blank ID leaves the name and designation unchanged; the output buttons then refuse to
        ' run if the name is empty.
        If Trim(txtEmpID.Text) = "" Then
            Exit Sub
        End If
        Call PrintDetails(txtEmpID.Text)
    End Sub

    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        If Trim(txtYear.Text) <> "" Then
            ' The pay year spans two calendar years, so the to-year is set to the from-year plus
            ' one; Val turns non-numeric text into 0.
            Me.txtYearTo.Text = Val(txtYear.Text) + 1
            ' The pay-head list depends on both years, so it is refreshed before the grid is
            ' rebuilt with the new months.
            Call RefreshPHList()
            Call SetGrid()
            If Trim(Me.txtEmpID.Text) <> "" Then
                Call PrintDetails(txtEmpID.Text)
            End If

        Else
            Me.txtYearTo.Text = ""
        End If
    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Call GetDigit(txtYear.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.txtEmpID.Text = ""
        Me.txtYear.Text = ""
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Call ExitPoint()
    End Sub

    ''' <summary>
    ''' Divisor that converts a grid column width (row 2) to a printed width; PrintReport reads it
    ''' from the print setup.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    Dim strPayRuleId As String
    ''' <summary>
    ''' VLine_Y1 is the top of the vertical column rules, taken under the page header's top rule;
    ''' VLine_XL is the table's right edge.
    ''' </summary>
    Dim VLine_Y1, VLine_Y2, VLine_X As Single
    Dim VLine_XL As Single
    Dim strPrintSetupSource As String

    ''' <summary>
    ''' These cursors are kept at class level so a page break can return from PD_PrintPage and the
    ''' next PrintPage call continues with the same row.
    ''' </summary>
    Dim iRR, iCC As Integer

    Dim cmd1 As OleDb.OleDbCommand
    Dim dtRd1 As OleDb.OleDbDataReader

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        ' Only section 1 draws anything. The permission checks repeat on every page, and a refusal
        ' ends the page without setting HasMorePages.
        If RepSection = 1 Then
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to show this report.", vbInformation)
                Exit Sub
            End If

            If Perm.Print <> "Y" Then
                MsgBox("You are not authorised to print this report.", vbInformation)
                Exit Sub
            End If
            If Perm.PrintDuplicate <> "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", vbInformation)
                Exit Sub
            End If

            ' Runs once per print run. It also resets the page number and sets the row cursor iRR
            ' to the first data row, which lets a second rendering, such as a print after a
            ' preview, start from the top.
            If IsReportHeader = True Then

                MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)

                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left

                Page = 1

                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1
                VLine_XL = LeftMarg
                ' Computes the table's right edge. Each column with a positive width in row 2 adds
                ' its scaled width plus 5, and 3 is added at the end. With a ratio of 10 and
                ' widths 1000 and 800, the edge is LeftMarg + 100 + 5 + 80 + 5 + 3 = LeftMarg +
                ' 193.
                Do While iCC < Grid.Cols
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC = iCC + 1
                Loop
                VLine_XL = VLine_XL + 3

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Regular, GraphicsUnit.Pixel)
                ' Title lines are centred across the full margin width in a font 6 larger than
                ' normal: the year range, the report name, then the employee name with
                ' designation.
                e.Graphics.DrawString(Trim(txtYear.Text) & "-" & Trim(Me.txtYearTo.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)
                e.Graphics.DrawString("Detail Pay Bill Register", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)

                e.Graphics.DrawString("" & Trim(txtName.Text) & " (" & Trim(txtDesignation.Text) & ")", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate += MyFont.GetHeight(e.Graphics)
                IsReportHeader = False
            End If

            ' Drawn on the first page and again after every page break, because the break paths
            ' set IsPageHeader back to True.
            If IsPageHeader = True Then

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                ' The x position is the margin width minus 100, measured from the page origin
                ' rather than from LeftMarg.
                e.Graphics.DrawString("Page : " & Page, MyTempFont, Brushes.Black, e.MarginBounds.Width - 100, YCo_ordinate)
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)

                ' Records where the vertical column rules will start.
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate += MyTempFont.GetHeight(e.Graphics)
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        ' Columns whose type code in row 4 starts with "S" hold text and get
                        ' alignment 1; all other columns get 3. Data rows below use the same rule.
                        If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        ' Headings come from row FixedRows - 1, which SetGrid fills with pay-head
                        ' titles and "Months".
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    End If
                    iCC = iCC + 1
                Loop

                prnObj.NewLine(20)
                YCo_ordinate = prnObj.CurLine

                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate += MyFont.GetHeight(e.Graphics)

                IsPageHeader = False
            End If

            Call prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            ' Data rows stop before Rows - 1 because the last grid row is the total row, which the
            ' next loop prints in bold.
            Do While iRR < Grid.Rows - 1
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                    End If
                    iCC = iCC + 1
                Loop
                prnObj.NewLine(20)
                YCo_ordinate = prnObj.CurLine

                ' The row separator is drawn 10 units above the new cursor position, between this
                ' row and the next.
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate - 10, VLine_XL, YCo_ordinate - 10)
                YCo_ordinate += MyFont.GetHeight(e.Graphics)

                ' The page-break test uses prnObj's cursor, so the increment just above has no
                ' effect on it.
                YCo_ordinate = prnObj.CurLine
                ' If one more line would cross the bottom margin, the method moves the row cursor
                ' past the printed row and returns with HasMorePages set. The next PrintPage call
                ' redraws the page header and continues from iRR.
                If (YCo_ordinate + HeightOfNextLine) > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top

                    Page += 1
                    iRR = iRR + 1
                    Exit Sub
                End If

                iRR = iRR + 1
            Loop

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            ' After the loop above, iRR equals Grid.Rows - 1, so this prints the total row in
            ' bold, using alignment 3 for every column.
            Do While iRR < Grid.Rows

                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols

                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                    End If

                    iCC = iCC + 1
                Loop

                prnObj.NewLine(20)

                ' Vertical rules run from VLine_Y1 down to the current line. There is a left
                ' border, one rule after each visible column except the last, and a right border
                ' at VLine_XL that closes the last column.
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg

                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                Do While iCC < Grid.Cols - 1

                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    End If

                    iCC = iCC + 1
                Loop

                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine

                If iRR < Grid.Rows - 1 And (YCo_ordinate + HeightOfNextLine) > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top

                    Page += 1
                    Exit Sub
                End If

                iRR = iRR + 1
            Loop

            MyTempFont = Nothing
            ' Closing rule under the total row.
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
            YCo_ordinate += MyFont.GetHeight(e.Graphics)

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            MyTempFont = Nothing
            YCo_ordinate = prnObj.CurLine
            ' Flags are restored here and again after the End If. A later print run, or a print
            ' that follows a preview, therefore starts with the report header.
            IsReportHeader = True
            IsPageHeader = True

            MyConnG.Close()
            RepSection = 2
        End If
        ' Reached only when the page did not return early: at the end of the report, or when
        ' RepSection is not 1.
        IsReportHeader = True
        IsPageHeader = True
        RepSection = 1
        MyConnG.Close()
    End Sub

    ''' <summary>
    ''' Prepares state for PD_PrintPage without printing anything. It checks print permission,
    ''' resets the header flags and section, and loads the width ratio, font size and font face from
    ''' the saved print setup.
    ''' </summary>
    Private Sub PrintReport()
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Pay Bill Register.", vbInformation)
            Exit Sub
        End If

        IsReportHeader = True : IsPageHeader = True
        IsReportFooter = False : IsPageFooter = False
        RepSection = 1

        ' This source key is shared with cmdSetup_Click and the PrinterSetup objects, and all of
        ' them must use identical text to reach the same settings.
        strPrintSetupSource = "Detail Pay Bill Resister"
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)

        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)

        ' An empty saved face falls back to Verdana, so the Font constructors in PD_PrintPage
        ' always get a family name.
        If Trim(NormalFontFace) = "" Then
            NormalFontFace = "Verdana"
        End If

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub

    Private Sub cmdSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim obj As New frmReportSetupDialog
        obj.strSource = "Detail Pay Bill Resister"
        obj.ShowDialog()
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Looks up the employee's name and designation. When there is no match it warns, clears both
    ''' boxes and returns focus to the ID box. The Finally block closes the connection on every
    ''' path, including the early Exit Sub.
    ''' </summary>
    Private Sub PrintDetails(ByVal EmployeeID As Long)
        Dim cmd1 As OleDb.OleDbCommand
        Dim dtRd1 As OleDb.OleDbDataReader
        Dim MyConnG As Object = New OleDb.OleDbConnection
        MyConnG.ConnectionString = ConString
        MyConnG.Open()
        Try

        cmd1 = New OleDb.OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=" & EmployeeID & " ", MyConnG)
        dtRd1 = cmd1.ExecuteReader
        If dtRd1.Read Then
            Me.txtName.Text = dtRd1.GetString(0)
            Me.txtDesignation.Text = dtRd1.GetString(1)
        Else
            MsgBox("Employee does not exist.", vbCritical)
            Me.txtName.Text = ""
            Me.txtDesignation.Text = ""
            Me.txtEmpID.Focus()
            MyConnG.Close()
            Exit Sub
        End If
        cmd1 = Nothing
        dtRd1 = Nothing
        Finally
            MyConnG.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the hidden grid from scratch. For each pay-head column, row 0 holds the pay-head
    ''' key, row 1 holds "Y" or "N" for printing a total, row 2 the width, row 4 the type code and
    ''' row 5 the heading. For each data row, column 3 holds the year, column 4 the month number and
    ''' column 5 the month name.
    ''' </summary>
    Private Sub SetGrid()
        Me.Grid.Clear()
        Me.Grid.Cols = 6
        Me.Grid.Rows = 6

        Me.Grid.RowHeight(0) = 0
        Me.Grid.RowHeight(1) = 0
        Me.Grid.RowHeight(2) = 200
        Me.Grid.RowHeight(3) = 0
        Me.Grid.RowHeight(4) = 0
        Me.Grid.RowHeight(5) = 1000

        Me.Grid.ColWidth(0) = 0
        Me.Grid.ColWidth(1) = 0
        Me.Grid.ColWidth(2) = 0
        Me.Grid.ColWidth(3) = 0
        Me.Grid.ColWidth(4) = 0
        Me.Grid.ColWidth(5) = 1000

        Me.Grid.TextMatrix(5, 5) = "Months"
        ' A width of 1000 and type "S__" make the month column print as a text column 1000 wide
        ' before scaling.
        Me.Grid.TextMatrix(2, 5) = 1000
        Me.Grid.TextMatrix(4, 5) = "S__"

        Dim i As Byte
        Dim iYear As Integer
        Dim j As Byte
        ' Twelve month rows start at the configured first month; after month 12 the month wraps to
        ' 1 and the year advances. With first month 4 and year Y, the rows run through months 4 to
        ' 12 of Y, then 1 to 3 of Y+1.
        j = G__STARTMONTHOFYEAR
        iYear = CInt(Me.txtYear.Text)
        For i = 1 To 12
            Me.Grid.Rows = Me.Grid.Rows + 1
            Me.Grid.TextMatrix(Me.Grid.Rows - 1, 3) = iYear
            Me.Grid.TextMatrix(Me.Grid.Rows - 1, 4) = j
            Me.Grid.TextMatrix(Me.Grid.Rows - 1, 5) = GetMonthName(j)

            If j = 12 Then
                j = 1
                iYear = iYear + 1
            Else
                j = j + 1
            End If
        Next i

        Dim k As Integer
        ' Adds one column for each pay head ticked in column 5 of the setting grid, copying its
        ' key, total flag, width, extra value, type and title.
        For k = 0 To frmObjPHHeads.Grid.RowCount - 1
            If frmObjPHHeads.Grid(5, k).Value = True Then
                Me.Grid.Cols = Me.Grid.Cols + 1
                Me.Grid.TextMatrix(0, Grid.Cols - 1) = frmObjPHHeads.Grid(1, k).Value
                Me.Grid.TextMatrix(1, Grid.Cols - 1) = IIf(frmObjPHHeads.Grid(4, k).Value = True, "Y", "N")
                Me.Grid.TextMatrix(2, Grid.Cols - 1) = frmObjPHHeads.Grid(3, k).Value
                Me.Grid.TextMatrix(3, Grid.Cols - 1) = frmObjPHHeads.Grid(7, k).Value
                Me.Grid.TextMatrix(4, Grid.Cols - 1) = frmObjPHHeads.Grid(6, k).Value
                Me.Grid.TextMatrix(5, Grid.Cols - 1) = frmObjPHHeads.Grid(2, k).Value

                If frmObjPHHeads.Grid(5, k).Value = True Then
                    Me.Grid.ColWidth(Grid.Cols - 1) = frmObjPHHeads.Grid(3, k).Value
                    Me.Grid.TextMatrix(2, Grid.Cols - 1) = frmObjPHHeads.Grid(3, k).Value
                Else
                    Me.Grid.ColWidth(Grid.Cols - 1) = 0
                    Me.Grid.TextMatrix(2, Grid.Cols - 1) = 0
                End If
            End If
        Next k

        ' The output buttons separately skip filling unless Cols is above 6, the count of fixed
        ' columns created above.
        If Me.Grid.Cols <= Me.Grid.FixedCols Then
            MsgBox("Employee Has Not Get Any Payment In Given Year", vbCritical)
            Me.txtYear.Focus()
            Exit Sub
        End If

        ' The total row is added last; FillGridByOldData, CalculateColumnTotal, the print loops
        ' and the export all treat Rows - 1 as the total row.
        Me.Grid.Rows = Me.Grid.Rows + 1
        Me.Grid.TextMatrix(Me.Grid.Rows - 1, Me.Grid.FixedCols - 1) = "TOTAL :->"
        Me.Grid.Row = 6
        Me.Grid.Col = 5
        Me.Grid.Col = 6
    End Sub

    ''' <summary>
    ''' Fills every data cell except the total row, using the column's pay-head key, the employee
    ''' and the row's year and month. "S__" cells get a string value and "SB_" cells the blank-type
    ''' value. All other cells get a number formatted to two decimals, which CalculateColumnTotal
    ''' parses back with DeformatNum.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim iRR, iCC As Integer
        Dim tData As String = ""
        Dim tempData As Double = 0.0
        For iRR = Me.Grid.FixedRows To Me.Grid.Rows - 2
            For iCC = Me.Grid.FixedCols To Me.Grid.Cols - 1
                If Trim(Grid.TextMatrix(4, iCC)) = "S__" Then
                    tData = GetPayHeadStringValue(Trim(Me.Grid.TextMatrix(0, iCC)), txtEmpID.Text, Me.Grid.TextMatrix(iRR, 3), Me.Grid.TextMatrix(iRR, 4), "")
                    Grid.TextMatrix(iRR, iCC) = Trim(tData)
                ElseIf Trim(Grid.TextMatrix(4, iCC)) = "SB_" Then
                    tData = GetBlankPHTypeValue(Trim(Me.Grid.TextMatrix(0, iCC)), txtEmpID.Text, Me.Grid.TextMatrix(iRR, 3), Me.Grid.TextMatrix(iRR, 4))
                    Grid.TextMatrix(iRR, iCC) = Trim(tData)
                Else
                    tempData = GetPayHeadOldValue(Trim(Me.Grid.TextMatrix(0, iCC)), txtEmpID.Text, Me.Grid.TextMatrix(iRR, 3), Me.Grid.TextMatrix(iRR, 4))
                    Grid.TextMatrix(iRR, iCC) = FormatNum(tempData, 2)
                End If
            Next iCC
        Next iRR
    End Sub

    ''' <summary>
    ''' Sums the data rows into the total row for columns flagged "Y" whose type does not start with
    ''' "S". For example, twelve months of 1,500.00 give 18,000.00. Columns that are not summed keep
    ''' an empty total cell.
    ''' </summary>
    Private Sub CalculateColumnTotal()
        Dim iCC, iRR As Integer
        Dim tempData As Double = 0.0
        For iCC = Me.Grid.FixedCols To Me.Grid.Cols - 1
            If Trim(Me.Grid.TextMatrix(1, iCC)) = "Y" And Mid(Grid.TextMatrix(4, iCC), 1, 1) <> "S" Then
                tempData = 0.0
                For iRR = Me.Grid.FixedRows To Me.Grid.Rows - 2
                    tempData = tempData + DeformatNum(Grid.TextMatrix(iRR, iCC))
                Next iRR
                Me.Grid.TextMatrix(Me.Grid.Rows - 1, iCC) = FormatNum(tempData, 2)
            End If
        Next iCC
    End Sub

    Private Sub cmdColumnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColumnSetting.Click
        Me.frmObjPHHeads.ShowDialog()
    End Sub

    Dim frmObjPHHeads As frmColumnSetting
    ''' <summary>
    ''' The SQL limits the setting form's list to pay heads that have pay-bill entries in the pay
    ''' year. Each P_Year and P_Mon pair is cast to the first day of its month and compared with a
    ''' range from the first month of the from-year to the month before it in the to-year. With
    ''' first month 4 and from-year Y, that range is Y-4-1 to (Y+1)-3-1.
    ''' </summary>
    Private Sub RefreshPHList()
        Dim strSQL As String
        strSQL = "Select PayHeadID,PH_Title,PH_SeqNo,IsPrintHeadTotal,ColumnWidth,IsPrintInPayBill,PHHeadType,Expression " & _
        "From PS_PayBillHeadDetails Where PayHeadID In" & _
        "(Select Distinct PayHead From PS_PayBillDetails Where  " & _
        "Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & Trim(Str(Val(txtYear.Text))) & "-" & Trim(Str(G__STARTMONTHOFYEAR)) & "-1' And '" & Trim(Str(Val(txtYearTo.Text))) & "-" & Trim(Str(G__STARTMONTHOFYEAR - 1)) & "-1')"
        frmObjPHHeads.SqlStatement = strSQL
        frmObjPHHeads.RefreshData()
    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim PrinterSetupObj As New IntactPrinting.PrinterSetup("Detail Pay Bill Resister", PD)
        PrinterSetupObj.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        ' An empty name means the ID lookup did not succeed, so the request is refused.
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", vbCritical)
            Me.txtEmpID.Focus()
            Exit Sub
        End If

        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", vbCritical)
            Me.txtYear.Focus()
            Exit Sub
        End If

        ' The grid is rebuilt and refilled on every request, so the output reflects the current
        ' year, employee and column choices.
        SetGrid()
        ' More than six columns means at least one pay head was added after the fixed columns.
        If Grid.Cols > 6 Then
            FillGridByOldData()
            CalculateColumnTotal()
        End If
        ' Permission is checked again after PrintReport, because that routine only returns on
        ' refusal and cannot stop this handler.
        Call PrintReport()
        If Perm.Print <> "Y" Then Exit Sub
        Dim PrinterSetupObj As New IntactPrinting.PrinterSetup("Detail Pay Bill Resister", PD)
        ' The dialog starts the PD document, which raises PD_PrintPage for each page.
        PrinterSetupObj.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Follows the same steps as printing but ends in a preview. Because PD_PrintPage restores its
    ''' flags at the end, printing from the preview renders again from the first row.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", vbCritical)
            Me.txtEmpID.Focus()
            Exit Sub
        End If

        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", vbCritical)
            Me.txtYear.Focus()
            Exit Sub
        End If

        SetGrid()
        If Grid.Cols > 6 Then
            FillGridByOldData()
            CalculateColumnTotal()
        End If
        Call PrintReport()
        If Perm.Print <> "Y" Then Exit Sub
        Dim PrinterSetupObj As New IntactPrinting.PrinterSetup("Detail Pay Bill Resister", PD)
        PrinterSetupObj.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' Exports the same grid to a new Excel workbook: four title rows, headings on row 5, and one
    ''' sheet row per grid row from row 6, including the total row.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", vbCritical)
            Me.txtEmpID.Focus()
            Exit Sub
        End If

        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", vbCritical)
            Me.txtYear.Focus()
            Exit Sub
        End If

        SetGrid()
        If Grid.Cols > 6 Then
            FillGridByOldData()
            CalculateColumnTotal()
        End If

        Dim obj As New Excel.Application
        obj.Caption = "Detail Pay Bill Register"
        obj.Workbooks.Add() ' The 'obj' Now Contains The New Workbook
        obj.Cells.Range("A1").Value = Trim(txtYear.Text) & "-" & Trim(txtYearTo.Text)
        obj.Cells.Range("A2").Value = "Detail Pay Bill Register"
        obj.Cells.Range("A3").Value = "" & Trim(txtName.Text) & " (" & Trim(txtDesignation.Text) & ")"
        obj.Cells.Range("A4").Value = Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2)

        Dim i As Integer
        Dim j As Long

        ' i starts at the character code of A and increases by one per exported column, so the
        ' first column lines up with the A column that holds the titles; j is the sheet row.
        i = 65
        j = 5
        ' Export starts at column FixedCols - 1, the month-name column, so the months form the
        ' first sheet column.
        For iCC = Me.Grid.FixedCols - 1 To Me.Grid.Cols - 1
            obj.Cells.Range(ExcelCol(i).Trim & j.ToString.Trim).Value = Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC))
            i = i + 1
        Next iCC

        obj.Cells.Range("A1:" & ExcelCol(i - 1).Trim & "5").Font.Bold = True

        ' Titles are merged across all exported columns so they centre over the table.
        obj.Cells.Range("A1:" & ExcelCol(i - 1).Trim & "1").Merge()
        obj.Cells.Range("A2:" & ExcelCol(i - 1).Trim & "2").Merge()
        obj.Cells.Range("A3:" & ExcelCol(i - 1).Trim & "3").Merge()
        obj.Cells.Range("A4:" & ExcelCol(i - 1).Trim & "4").Merge()

        obj.Cells.Range("A1:" & ExcelCol(i - 1).Trim & "1").Font.Size = 16
        obj.Cells.Range("A2:" & ExcelCol(i - 1).Trim & "4").Font.Size = 14
        obj.Cells.Range("A1:" & ExcelCol(i - 1).Trim & "4").HorizontalAlignment = 3

        ' Headings after the first are rotated 90 degrees to fit the narrow columns.
        obj.Cells.Range("B5:" & ExcelCol(i - 1).Trim & "5").Orientation = 90
        obj.Cells.Range("B5:" & ExcelCol(i - 1).Trim & "5").HorizontalAlignment = 3

        obj.Cells.Range("A1").ColumnWidth = 15
        obj.Cells.Range("B1:" & ExcelCol(i - 1).Trim & "1").ColumnWidth = 12

        j = j + 1
        For iRR = Me.Grid.FixedRows To Me.Grid.Rows - 1
            i = 65
            For iCC = Me.Grid.FixedCols - 1 To Me.Grid.Cols - 1
                ' Text-type cells are copied as text. Numeric cells are parsed back to numbers and
                ' given a thousands format so Excel can calculate with them, and empty numeric
                ' cells are left blank.
                If Trim(Grid.TextMatrix(4, iCC)) = "S__" Or Trim(Grid.TextMatrix(4, iCC)) = "SB_" Then
                    obj.Cells.Range(ExcelCol(i).Trim & j.ToString.Trim).Value = Trim(Grid.TextMatrix(iRR, iCC))
                Else
                    If Trim(Grid.TextMatrix(iRR, iCC)) <> "" Then
                        obj.Cells.Range(ExcelCol(i).Trim & j.ToString.Trim).Value = DeformatNum(Trim(Grid.TextMatrix(iRR, iCC)))
                        obj.Cells.Range(ExcelCol(i).Trim & j.ToString.Trim).NumberFormat = "#,##0.00"
                    End If
                End If

                ' The total row is recognised by its label in the month column and is set bold.
                If Trim(Grid.TextMatrix(iRR, Me.Grid.FixedCols - 1)) = "TOTAL :->" Then
                    obj.Cells.Range(ExcelCol(i).Trim & j.ToString.Trim).Font.Bold = True
                Else
                    obj.Cells.Range(ExcelCol(i).Trim & j.ToString.Trim).Font.Bold = False
                End If

                i = i + 1
            Next iCC
            j = j + 1
        Next iRR
        ' Borders cover rows 3 through j - 1, the last row written.
        obj.Cells.Range("A3:" & ExcelCol(i - 1).Trim & j - 1).Borders.LineStyle = 1
        ' The workbook is shown to the user and is not saved here.
        obj.Visible = True
    End Sub
End Class
