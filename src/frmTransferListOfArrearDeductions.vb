' Builds a deduction transfer list for one arrear bill. The user picks a bill reference, employee
' categories, a deduction head and employees, and the form prints, previews or exports to Excel
' each chosen employee's amount for that head. The reference combo and the checked categories
' become an SQL filter for the employee-list dialog. SetGrid copies that dialog's checked rows
' into the hidden Grid, and FillGridByOldData looks up each amount and flags each row. PrintReport
' must run before the print dialog starts, because PD_PrintPage then lays out pages from the Grid
' and keeps its row position, page number and totals in form fields between calls.
Imports BriraTo.CommonLibrary
Imports BriraTo.DatabaseLibrary
Imports BriraTo.PayRollHeadsLib
Imports BriraTo.ArrearLib

''' <summary>
''' The hidden Grid is the buffer shared by SetGrid, FillGridByOldData, PD_PrintPage and
''' SendToExcel. Column 0 holds the P/NP print flag, column 4 the employee ID, and columns 5 to 7
''' the serial number, name and amount. In the fixed rows, row 2 holds each column's width, row 4 a
''' type code whose first letter picks the alignment, and row 5 the caption.
''' </summary>
Public Class frmTransferListOfArrearDeductions

    ''' <summary>
    ''' Its Display, Print and PrintDuplicate values are compared with "Y" before printing,
    ''' previewing or exporting.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1100)

    ''' <summary>
    ''' The code calls StartPrintFrom to set the print cursor, NewLine to advance it, and then reads
    ''' CurLine back as the new Y position. Because of this, YCo_ordinate must be refreshed from
    ''' CurLine after every NewLine.
    ''' </summary>
    Dim prnObj As New PrintReport
    Dim Page As Long
    Dim MyFont As Font
    Dim MyTempFont As Font
    Dim IsReportHeader As Boolean
    Dim IsPageHeader As Boolean
    Dim IsReportFooter As Boolean
    Dim IsPageFooter As Boolean
    ''' <summary>
    ''' LinePerPage is the only field here that no code in this form assigns or reads.
    ''' </summary>
    Dim LinePerPage As Single
    Dim YCo_ordinate As Single
    Dim LeftMarg As Single
    Dim RightMarg As Single
    ''' <summary>
    ''' This is set once per print run from the regular body font. The page-break test adds it to
    ''' the current Y to decide whether another data row still fits above the bottom margin.
    ''' </summary>
    Dim HeightOfNextLine As Single
    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat
    ''' <summary>
    ''' A value of 1 means a print run is in progress. It is set to 2 after the footer and then
    ''' immediately reset to 1, together with the header flags, so the next run, such as a print
    ''' started from the preview, begins again with the report header.
    ''' </summary>
    Dim RepSection As Byte
    Dim strCond As String
    Dim strFixCond As String
    Dim AligmentPara As Byte
    Dim actual As SizeF
    ''' <summary>
    ''' This is the divisor that turns the width values in Grid row 2 into printer units. It is read
    ''' from print setup into a Byte, so the stored setting has to be a whole number from 0 to 255.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    ''' <summary>
    ''' VLine_Y1 is the top of the vertical rules not yet drawn. It is carried across data rows, so
    ''' each row's rules start where the previous ones ended.
    ''' </summary>
    Dim VLine_Y1 As Single
    Dim VLine_Y2 As Single
    ''' <summary>
    ''' VLine_X walks across the column boundaries while the rules are drawn. VLine_XL is the fixed
    ''' right edge of the table, computed once in the report header.
    ''' </summary>
    Dim VLine_X As Single
    Dim VLine_XL As Single
    ''' <summary>
    ''' strPrintSetupSource keys the settings shared by all heads: width ratio, font size and font
    ''' face. strSource keys the header lines, footer lines and gaps of the selected head, in the
    ''' form "TransListAr:" followed by the head name.
    ''' </summary>
    Dim strPrintSetupSource As String
    Dim strSource As String
    Dim tmpStr As String
    ''' <summary>
    ''' These are the extra vertical gaps, read from the head-specific print setup, that are
    ''' inserted after the header lines and before the footer lines.
    ''' </summary>
    Dim GapHeader As Integer
    Dim GapFooter As Integer
    ''' <summary>
    ''' iRR is the next Grid row to print. It persists between PrintPage calls, so a new page
    ''' resumes at the row after the one that triggered the page break. iCC is a reusable column
    ''' cursor.
    ''' </summary>
    Dim iRR, iCC As Integer

    ''' <summary>
    ''' This dialog is created once on load. Its SqlStatement is replaced by RefreshEmpList, and the
    ''' rows ticked in its column 4 decide which employees SetGrid copies into the Grid.
    ''' </summary>
    Dim frmObjEmpList As frmEmployeeList
    Dim iRow As Integer
    Dim empID As Long
    Dim dblValue As Double
    ''' <summary>
    ''' PageTot is reset at each page break. GrandTot is reset only in the report header, so it
    ''' spans every page of one run.
    ''' </summary>
    Dim PageTot As Double
    Dim GrandTot As Double
    ''' <summary>
    ''' This holds a readable list of the checked categories joined by "/". FindAndReplace
    ''' substitutes it for the #Category# placeholder.
    ''' </summary>
    Dim strCat As String
    ''' <summary>
    ''' This guard stays False during Load. It keeps the reference combo's change handler from
    ''' firing while the combo is filled and its first item selected, which happens before
    ''' frmObjEmpList exists.
    ''' </summary>
    Dim isFormLoaded As Boolean

    Private Sub frmTransferListOfArrearDeductions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection is opened before the Try block, so the Finally block only closes a
        ' connection that actually opened.
        Dim objCon As Object = New System.Data.OleDb.OleDbConnection
        objCon.ConnectionString = ConString
        objCon.Open()
        Try
        isFormLoaded = False
        ' Every distinct employee category is loaded into GridC and ticked by default, so the
        ' first employee list covers all categories.
        Dim objCmd As New OleDb.OleDbCommand("Select Distinct Category From PS_Employee", objCon)
        Dim objRead As OleDb.OleDbDataReader
        objRead = objCmd.ExecuteReader()
        GridC.RowCount = 0
        While objRead.Read
            GridC.RowCount = GridC.RowCount + 1
            GridC.Item(0, GridC.RowCount - 1).Value = True
            GridC.Item(1, GridC.RowCount - 1).Value = objRead.GetString(0)
        End While
        objRead.Close()
        objCmd = Nothing
        objRead = Nothing
        ' Reference IDs are listed in descending order, and the first one is selected. The bill's
        ' posting date is then copied into dtMonYear, which later drives the E.P.F lookup and the
        ' #BillMonthYear# and #BillMonth# placeholders.
        objCmd = New OleDb.OleDbCommand("Select ArrearBillID From PS_ArrearBillHead Order By ArrearBillID DESC", objCon)
        objRead = objCmd.ExecuteReader()
        While objRead.Read
            cmbReferenceID.Items.Add(Trim(objRead.GetString(0)))
        End While
        If cmbReferenceID.Items.Count > 0 Then
            cmbReferenceID.Text = cmbReferenceID.Items.Item(0)
            dtMonYear.Value = GetArrearBillPostingDate(cmbReferenceID.Text)
        End If
        objCmd = Nothing
        objRead = Nothing
        Finally
        objCon.Close()
        End Try

        Grid.Visible = False

        ' The employee dialog must exist before RefreshEmpList runs, because RefreshEmpList
        ' assigns its SQL statement and refreshes its data.
        frmObjEmpList = New frmEmployeeList
        RefreshEmpList()

        FillDeductionHeads()

        ' This is set only after the combo, the employee list and the heads are all ready, so
        ' reference changes made by the user from now on refresh the employee list.
        isFormLoaded = True

    End Sub
    Private Sub frmTransferListOfArrearDeductions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Escape closes the form. Enter is turned into a Tab so focus moves to the next control. A
        ' key code of 0 is swallowed.
        Dim pressedKeyCode As Short = Asc(e.KeyChar)
        If pressedKeyCode = System.Windows.Forms.Keys.Escape Then
            ExitPoint()
        ElseIf pressedKeyCode = System.Windows.Forms.Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(pressedKeyCode)
        If pressedKeyCode = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The five head names must match, character for character, the strings that FillGridByOldData
    ''' compares against. The selected head also forms the print-setup key
    ''' "TransListAr:&lt;head&gt;", so renaming a head changes which header and footer lines are
    ''' used. The first head is selected by default.
    ''' </summary>
    Private Sub FillDeductionHeads()
        cmdDeductionHead.Items.Clear()
        cmdDeductionHead.Items.Add("G.P.F")
        cmdDeductionHead.Items.Add("E.P.F")
        cmdDeductionHead.Items.Add("Income Tax")
        cmdDeductionHead.Items.Add("Education Cess")
        cmdDeductionHead.Items.Add("Total Income Tax")
        If cmdDeductionHead.Items.Count > 0 Then
            cmdDeductionHead.Text = cmdDeductionHead.Items.Item(0)
        End If
    End Sub

    ''' <summary>
    ''' This rebuilds the Grid as 8 columns with 6 fixed rows of layout data. It fills the width,
    ''' type and caption entries for columns 5 to 7, then appends one row for each employee ticked
    ''' in column 4 of the employee dialog, storing that employee's ID from the dialog's column 1 in
    ''' column 4.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.Cols = 8
        Grid.Rows = 6

        Grid.set_TextMatrix(5, 5, "Sr.No.")
        ' Width 800 in row 2 becomes 80 printer units when the width ratio setting is 10. "S" in
        ' row 4 makes the column print left-aligned; other codes print right-aligned.
        Grid.set_TextMatrix(2, 5, 800)
        Grid.set_TextMatrix(4, 5, "S__")

        Grid.set_TextMatrix(5, 6, "Employee Name")
        Grid.set_TextMatrix(2, 6, 2500)
        Grid.set_TextMatrix(4, 6, "S__")

        Grid.set_TextMatrix(5, 7, "Amount")
        Grid.set_TextMatrix(2, 7, 1500)
        Grid.set_TextMatrix(4, 7, "N__")

        ShowWaitWindow()
        ' If no employee is ticked, the Grid ends with only its fixed rows. The print and preview
        ' handlers check for exactly this before going further.
        For K As Integer = 0 To frmObjEmpList.Grid.RowCount - 1 Step +1
            If frmObjEmpList.Grid.Item(4, K).Value = True Then
                Grid.Rows = Grid.Rows + 1
                Grid.set_TextMatrix(Grid.Rows - 1, 4, frmObjEmpList.Grid.Item(1, K).Value)
            End If
        Next K
        HideWaitWindow()
    End Sub

    ''' <summary>
    ''' For each employee row, this fetches the amount for the selected head from the chosen arrear
    ''' bill. E.P.F is looked up with the posting date's year and month, and Income Tax and
    ''' Education Cess use the head mapped to that bill. Rows that will be printed are numbered in
    ''' sequence.
    ''' </summary>
    Private Sub FillGridByOldData()
        Dim fldValue As Double
        Dim objConcern As String
        Dim empID As Long
        Dim Seq As Integer = 1
        For K As Integer = Grid.FixedRows To Grid.Rows - 1 Step +1
            empID = Grid.get_TextMatrix(K, 4)

            If Trim(cmdDeductionHead.Text) = "G.P.F" Then
                fldValue = GetGPFAmountByArrear(empID, cmbReferenceID.Text)
                objConcern = "G.P.F."
            ElseIf Trim(cmdDeductionHead.Text) = "Total Income Tax" Then
                fldValue = GetIncomeTaxPostedAmount(empID, cmbReferenceID.Text)
                objConcern = "Total Income Tax"
            ElseIf Trim(cmdDeductionHead.Text) = "Income Tax" Then
                fldValue = GetArearRestDistFieldValue(cmbReferenceID.Text, empID, GetIncomeTaxHeadofArrear(cmbReferenceID.Text))
                objConcern = "Income Tax"
            ElseIf Trim(cmdDeductionHead.Text) = "Education Cess" Then
                fldValue = GetArearRestDistFieldValue(cmbReferenceID.Text, empID, GetEduCessHeadofArrear(cmbReferenceID.Text))
                objConcern = "Education Cess"
            ElseIf Trim(cmdDeductionHead.Text) = "E.P.F" Then
                fldValue = GetDeductionPostedAmtToEmployee(cmbReferenceID.Text, GetHeadTitleOfArrear(cmbReferenceID.Text, GetEPFHeadofArrear(cmbReferenceID.Text)), empID, dtMonYear.Value.Year, dtMonYear.Value.Month)
                objConcern = "E.P.F"
            End If

            ' With "print non-zero only" ticked, amounts of 100, 0 and 50 give serial numbers 1,
            ' none and 2. The zero row is flagged NP and skipped by both the printout and the
            ' Excel export. With the box unticked, every row gets P and a serial number.
            If fldValue <> 0 Or chkPrintNoneZeroOlny.Checked = False Then
                Grid.set_TextMatrix(K, 5, Trim(Seq))
                ' objConcern is reused here to hold the employee name, which overwrites the head
                ' label set above.
                objConcern = GetEmployeeNameToID(empID)
                Grid.set_TextMatrix(K, 6, Trim(objConcern))
                Grid.set_TextMatrix(K, 7, FormatNum(fldValue, 2))
                Seq = Seq + 1
                Grid.set_TextMatrix(K, 0, "P")
            Else
                Grid.set_TextMatrix(K, 0, "NP")
            End If
        Next K
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
    ''' <summary>
    ''' A blank string becomes 0 without being parsed; anything else goes through DeformatNum.
    ''' SendToExcel uses this to turn the formatted amounts in Grid column 7 back into numbers.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = DeformatNum(strNum)
        End If
    End Function
    ''' <summary>
    ''' Zero is returned as "0.00" directly; any other value is formatted with two decimals by
    ''' FormatNum.
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = FormatNum(dblNum, 2)
        End If
    End Function
    Private Sub ExitPoint()
        Me.Close()
    End Sub
    ''' <summary>
    ''' This is called once per page. A run starts with RepSection = 1 and both header flags True,
    ''' as set by PrintReport. The report header, the page header, as many data rows as fit, and
    ''' finally the totals and footer are drawn. Each page break exits early with HasMorePages set,
    ''' leaving the row position and totals in fields for the next call.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then

            ' These permission checks run on every page. A denied check returns without setting
            ' HasMorePages, so the print job stops at that page.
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
            If IsReportHeader = True Then
                If MyFont IsNot Nothing Then MyFont.Dispose()
                ' Fonts are created in pixel units, so the configured sizes are device pixels. The
                ' previous font object is disposed before a new one replaces it, each time a font
                ' is rebuilt in this handler.
                MyFont = New System.Drawing.Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                strSource = "TransListAr:" & Trim(cmdDeductionHead.Text)
                Page = 1
                PageTot = 0
                GrandTot = 0
                ' Printing starts at the first data row. Column scans begin at FixedCols - 1 so
                ' that the last fixed column is included.
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1
                VLine_XL = LeftMarg
                ' The table's right edge is the left margin plus, for each column with a positive
                ' width, width divided by the ratio plus a 5-unit gap, plus 3. With widths 800,
                ' 2500 and 1500, ratio 10 and a left margin of 100, the result is 100 + 85 + 255 +
                ' 155 + 3 = 598.
                While iCC < Grid.Cols
                    If Val(Grid.get_TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC = iCC + 1
                End While
                VLine_XL = VLine_XL + 3
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' The first page's title names the head and the bill month and is right-aligned
                ' across the margin width. It is followed by one blank line of the same height.
                e.Graphics.DrawString("Transfer List " & Trim(cmdDeductionHead.Text) & " of " & _
                        Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & _
                        ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & _
                        Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, _
                        MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, _
                        e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                ' HLine1 to HLine7 are optional. Each line that is not blank has its placeholders
                ' expanded, is measured within the margin width and at most 500 units of height,
                ' is drawn, and moves Y down by its measured height. HLine1 uses a larger bold
                ' font; the others share the font set just below.
                tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                    MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize + 4, FontStyle.Bold, GraphicsUnit.Pixel)
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                        New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                            New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                            , actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)
                tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                        New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                            New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                            , actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                        New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                            New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                            , actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                        New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                            New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                            , actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                        New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                            New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                            , actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                        New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                            New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                            , actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
                If Trim(tmpStr) <> "" Then
                    tmpStr = FindAndReplace(tmpStr)
                    actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                        New SizeF(e.MarginBounds.Width, 500), LeftAline)
                    e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                            New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                            , actual.Height + 1), LeftAline)
                    YCo_ordinate = YCo_ordinate + actual.Height
                End If

                ' The cursor is moved to the current Y plus the configured header gap. Y is then
                ' re-read from CurLine so drawing continues below the gap.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                prnObj.NewLine(GapHeader)
                YCo_ordinate = prnObj.CurLine
                IsReportHeader = False
            End If
            If IsPageHeader = True Then
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize - 2, FontStyle.Regular, GraphicsUnit.Pixel)
                ' Pages after the first repeat a shorter title without the head name. On the first
                ' page this is skipped because the report header already printed the title.
                If Page > 1 Then
                    e.Graphics.DrawString("Transfer List of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & _
                        ", " & Trim(G__COMPANYADDRESSLINE2) & ",  For " & _
                        Format(dtMonYear.Value, "MMM-yyyy") & ". Page : " & Page, _
                        MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, _
                        e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), RightAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                ' The caption row is framed by a horizontal rule above and below it. Vertical
                ' rules run from the top rule down to the cursor after the captions.
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                iCC = Grid.FixedCols - 1
                While iCC < Grid.Cols
                    If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    ' The captions come from the last fixed row. Each caption is printed in the
                    ' column's scaled width with a gap of 5, left-aligned for "S" columns and
                    ' right-aligned otherwise.
                    prnObj.PrintField(e, Trim(Grid.get_TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    iCC = iCC + 1
                End While
                prnObj.NewLine(5)
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                ' The inner rules sit 3 units right of each column's running edge, matching the +3
                ' in the right edge. The outer rules are drawn at LeftMarg and VLine_XL.
                While iCC < Grid.Cols - 1
                    VLine_X = VLine_X + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                End While
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                IsPageHeader = False
            End If
            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            ' Only rows flagged P are printed and totalled, but iRR still advances past NP rows,
            ' so they simply produce no output.
            While iRR < Grid.Rows
                If Trim(Grid.get_TextMatrix(iRR, 0) = "P") Then
                    iCC = Grid.FixedCols - 1
                    While iCC < Grid.Cols
                        If Mid(Grid.get_TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.get_TextMatrix(iRR, iCC)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                        ' Column 7 is the amount. Its formatted text is parsed back with
                        ' DeformatNum and added to both the page total and the grand total.
                        If iCC = 7 Then
                            PageTot = PageTot + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                            GrandTot = GrandTot + DeformatNum(Grid.get_TextMatrix(iRR, iCC))
                        End If
                        iCC = iCC + 1
                    End While
                    prnObj.NewLine(5)
                    YCo_ordinate = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                    YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                    'Draw vertical lines
                    iCC = Grid.FixedCols - 1
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    While iCC < Grid.Cols - 1
                        VLine_X = VLine_X + Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        iCC = iCC + 1
                    End While
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    VLine_Y1 = VLine_Y2

                    YCo_ordinate = prnObj.CurLine
                    ' The page breaks when the next line would cross the bottom margin. For
                    ' example, with CurLine at 1040, a line height of 14 and a margin bottom of
                    ' 1050, 1054 exceeds 1050, so the page total is printed and the page ends.
                    If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                        iCC = Grid.FixedCols - 1
                        While iCC < Grid.Cols
                            ' The total row prints a label in column 5, a blank in column 6 and
                            ' the bold total in column 7. Only the outer vertical rules are drawn
                            ' for the total rows.
                            If iCC = 7 Then
                                prnObj.PrintField(e, Trim(FormatNum(PageTot, 2)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 6 Then
                                prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            ElseIf iCC = 5 Then
                                prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                            Else
                                prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                            End If
                            iCC = iCC + 1
                        End While
                        prnObj.NewLine(5)

                        'Draw vertical lines
                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                        VLine_Y1 = VLine_Y2

                        YCo_ordinate = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        ' iRR is advanced past the row just printed, because the next call resumes
                        ' from iRR. PageTot restarts at 0 for the new page, while GrandTot carries
                        ' on. Exiting here skips the reset at the end of this handler, so the run
                        ' continues.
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

            ' This point is reached only after every row has been handled. The last page's total
            ' is printed first and then the grand total, so the last page always ends with both
            ' totals.
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            While iCC < Grid.Cols
                If iCC = 7 Then
                    prnObj.PrintField(e, Trim(FormatNum(PageTot, 2)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            End While
            prnObj.NewLine(5)

            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2

            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            iCC = Grid.FixedCols - 1
            While iCC < Grid.Cols
                If iCC = 7 Then
                    prnObj.PrintField(e, Trim(FormatNum(GrandTot, 2)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                ElseIf iCC = 6 Then
                    ' The grand total is also written in words, in the name column.
                    prnObj.PrintField(e, Trim(NumWord(GrandTot)), Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                ElseIf iCC = 5 Then
                    prnObj.PrintField(e, "Grand Total:-> ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.get_TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                End If
                iCC = iCC + 1
            End While
            prnObj.NewLine(5)

            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2

            YCo_ordinate = prnObj.CurLine
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            ' The footer lines FLine1 to FLine5 follow the configured gap. Each non-blank line is
            ' expanded, measured and drawn in the same way as the header lines.
            prnObj.NewLine(GapFooter)
            YCo_ordinate = prnObj.CurLine

            If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
            MyTempFont = New System.Drawing.Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)
            tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                    New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                    New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                    , actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                    New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                    New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                    , actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                    New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                    New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                    , actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                    New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                    New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                    , actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
            If Trim(tmpStr) <> "" Then
                tmpStr = FindAndReplace(tmpStr)
                actual = e.Graphics.MeasureString(tmpStr, MyTempFont, _
                                    New SizeF(e.MarginBounds.Width, 500), LeftAline)
                e.Graphics.DrawString(tmpStr, MyTempFont, Brushes.Black, _
                                    New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width _
                                    , actual.Height + 1), LeftAline)
                YCo_ordinate = YCo_ordinate + actual.Height
            End If

            RepSection = 2
        End If
        ' These resets make a later print of the same document, for example from the preview
        ' window, start again at the report header. iRR, Page and the totals are reinitialised
        ' there.
        IsReportHeader = True
        IsPageHeader = True
        RepSection = 1
    End Sub
    ''' <summary>
    ''' This prepares one print run and must be called before the print or preview dialog starts PD.
    ''' It resets the section and header flags, reads the width ratio, font size and font face from
    ''' the shared setup, and reads the header and footer gaps from the head-specific setup. It also
    ''' sets the three alignment formats. A missing font face falls back to Verdana.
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
        strPrintSetupSource = "TransferListDeduction"
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        If Trim(NormalFontFace) = "" Then
            NormalFontFace = "Verdana"
        End If

        strSource = "TransListAr:" & Trim(cmdDeductionHead.Text)
        ' Val turns a missing or non-numeric gap setting into 0, which means no extra space.
        GapHeader = Val(GetPrintSetupEnvironment("GapAftHeader", Trim(strSource)))
        GapFooter = Val(GetPrintSetupEnvironment("GapBefFooter", Trim(strSource)))

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub
    ''' <summary>
    ''' This edits the settings shared by every head, such as the width ratio and fonts, under the
    ''' key that PrintReport reads.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click

        Dim objReportSetup As frmReportSetupDialog
        objReportSetup = New frmReportSetupDialog
        objReportSetup.strSource = "TransferListDeduction"
        objReportSetup.ShowDialog()
        objReportSetup = Nothing

    End Sub

    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub

    ''' <summary>
    ''' This builds two things from the ticked categories. The first is an SQL IN list that always
    ''' starts with 'NoData1', so the list is never empty, and that doubles quotes in names. The
    ''' second is a readable label: ticking A and B gives "'NoData1','A','B'" and "A/B ". The
    ''' employee dialog is then limited to employees of this bill in those categories, ordered by
    ''' their sequence number in the bill.
    ''' </summary>
    Private Sub RefreshEmpList()
        Dim strCat As String = "'NoData1'"
        Me.strCat = ""
        For K As Integer = 0 To GridC.RowCount - 1 Step +1
            If GridC.Item(0, K).Value = True Then
                strCat = strCat & ",'" & Replace(Trim(GridC.Item(1, K).Value), "'", "''") & "'"
                If Trim(Me.strCat) = "" Then
                    Me.strCat = Trim(GridC.Item(1, K).Value)
                Else
                    Me.strCat = Me.strCat & "/" & Trim(GridC.Item(1, K).Value) & " "
                End If
            End If
        Next K
        'Only Arear Entered employees are limited
        Dim strSQL As String = "Select Distinct Emp_ID,SeqNo From PS_ArrearBillDetails Where  ArrearBillID='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "' And Emp_ID In(Select Emp_ID From PS_Employee Where Category In(" & strCat & ")) Order By SeqNo"

        frmObjEmpList.SqlStatement = strSQL
        frmObjEmpList.RefreshData()

    End Sub

    Private Sub cmbReferenceID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        ' The isFormLoaded check stops this handler during Load. A new reference resets the bill
        ' date, the head selection and the employee list.
        If Trim(cmbReferenceID.Text) = "" Or isFormLoaded = False Then Exit Sub
        dtMonYear.Value = GetArrearBillPostingDate(cmbReferenceID.Text)
        FillDeductionHeads()
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' Ticking or unticking a category takes effect once its edit ends, by rebuilding the employee
    ''' dialog's query.
    ''' </summary>
    Private Sub GridC_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridC.CellEndEdit
        RefreshEmpList()
    End Sub

    ''' <summary>
    ''' The page setup is stored under the shared source key and applied to PD.
    ''' </summary>
    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim strSource As String = "TransferListDeduction"
        Dim objCrPrint As New IntactPrinting.PrinterSetup(strSource, PD)
        objCrPrint.ShowPageSetupDialog()
    End Sub

    ''' <summary>
    ''' The order matters. SetGrid rebuilds the rows, FillGridByOldData fills amounts and flags, and
    ''' PrintReport resets the layout state before the dialog prints. The empty check tests only
    ''' whether any employee is ticked; if every amount is zero and non-zero-only is set, the report
    ''' still prints, with totals only.
    ''' </summary>
    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        FillGridByOldData()

        PrintReport()
        Dim strSource As String = "TransferListDeduction"
        Dim objCrPrint As New IntactPrinting.PrinterSetup(strSource, PD)
        objCrPrint.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' This is the preview path and follows the same order as printing, ending in the preview
    ''' dialog instead of the print dialog.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        SetGrid()
        If Grid.Rows <= Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected Bill Reference ID.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        FillGridByOldData()

        PrintReport()
        Dim strSource As String = "TransferListDeduction"
        Dim objCrPrint As New IntactPrinting.PrinterSetup(strSource, PD)
        objCrPrint.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' This edits the header and footer lines of the selected head. The placeholder list shown to
    ''' the user must stay in line with the replacements made in FindAndReplace.
    ''' </summary>
    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim objSetup As New frmTransferListOfDeductionsSetup
        objSetup.strSource = "TransListAr:" & Trim(cmdDeductionHead.Text)
        objSetup.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbNewLine & _
          "#S4# -> Four Spaces" & vbNewLine & _
          "#S8# -> Eight Spaces" & vbNewLine & _
          "#BillMonthYear# -> Pay Bill Month & Year" & vbNewLine & _
          "#BillMonth# -> Pay Bill Month" & vbNewLine & _
          "#Date# -> Current Date" & vbNewLine & _
          "#MonthYear# -> Current Month & Year" & vbNewLine & _
          "#Month# -> Current Month " & vbNewLine & _
          "#FirmName# -> Name of Firm" & vbNewLine & _
          "#FirmAdrL1# -> Line 1 of Firm Address" & vbNewLine & _
          "#FirmAdrL2# -> Line 2 of Firm Address" & vbNewLine & _
          "#Category# -> Category of Employees"
        objSetup.ShowDialog()
        objSetup = Nothing
    End Sub
    ''' <summary>
    ''' Only the whole line is trimmed, so a leading #S4# still produces four leading spaces after
    ''' replacement. The bill placeholders use dtMonYear, while #Date#, #MonthYear# and #Month# use
    ''' the application's current date. #Category# uses the label built by RefreshEmpList.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        FindAndReplace = Trim(strLine)

        FindAndReplace = FindAndReplace.Replace("#S2#", "  ")
        FindAndReplace = FindAndReplace.Replace("#S4#", "    ")
        FindAndReplace = FindAndReplace.Replace("#S8#", "        ")
        FindAndReplace = FindAndReplace.Replace("#BillMonthYear#", Format(dtMonYear.Value, "MMM-yyyy"))
        FindAndReplace = FindAndReplace.Replace("#BillMonth#", Format(dtMonYear.Value, "MMMM"))
        FindAndReplace = FindAndReplace.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        FindAndReplace = FindAndReplace.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        FindAndReplace = FindAndReplace.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))
        FindAndReplace = FindAndReplace.Replace("#FirmName#", Trim(G__COMPANYNAME))
        FindAndReplace = FindAndReplace.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        FindAndReplace = FindAndReplace.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))
        FindAndReplace = FindAndReplace.Replace("#Category#", Trim(strCat))
    End Function

    ''' <summary>
    ''' Unlike print and preview, this path has no check for zero employees, so with none ticked the
    ''' workbook holds only headers and a total of 0.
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
    ''' This builds a new Excel workbook from the same Grid. Configured header lines come first,
    ''' merged across A to C, then a table header row, one row per P-flagged employee, a bold total
    ''' row and the total in words. Configured footer lines follow, and Excel is shown only at the
    ''' end.
    ''' </summary>
    Private Sub SendToExcel()

        Dim iCurRow As Long
        Dim lastRow As Long
        Dim Seq As Integer
        Dim Total As Double

        Dim xlApp As New Excel.Application()
        Dim ObjCmd As OleDb.OleDbCommand
        Dim ObjCon As New OleDb.OleDbConnection
        Try
        ObjCon.ConnectionString = ConString
        ObjCon.Open()
        Dim ObjRead As OleDb.OleDbDataReader

        strSource = "TransListAr:" & Trim(cmdDeductionHead.Text)

        xlApp.Caption = "Deduction Transfer List"
        xlApp.Workbooks.Add()
        'Put Headings in 1st Row
        iCurRow = 1

        ' HLine1 gets font size 16 and HLine2 to HLine7 get size 12. All are bold and merged
        ' across columns A to C, and each non-blank line takes one row.
        tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 16
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 3
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 3
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 3
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 3
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 3
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 3
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 3
            iCurRow = iCurRow + 1
        End If

        ' lastRow remembers the table header row, so borders and the font size can later be
        ' applied from there down to the total row.
        lastRow = iCurRow
        xlApp.Cells.Range("A" & Trim(iCurRow)).Value = "SrNo."
        xlApp.Cells.Range("A" & Trim(iCurRow)).ColumnWidth = 8
        xlApp.Cells.Range("B" & Trim(iCurRow)).Value = "Employee Name"
        xlApp.Cells.Range("B" & Trim(iCurRow)).ColumnWidth = 60
        xlApp.Cells.Range("C" & Trim(iCurRow)).Value = "Amount"
        xlApp.Cells.Range("C" & Trim(iCurRow)).ColumnWidth = 10

        xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
        ' With "more details" ticked, columns D to R add the employee's master data, and borders
        ' later extend across A to R.
        If chkMoreDetails.Checked Then
            xlApp.Cells.Range("D" & Trim(iCurRow)).Value = "Category"
            xlApp.Cells.Range("D" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("E" & Trim(iCurRow)).Value = "Designation"
            xlApp.Cells.Range("E" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("F" & Trim(iCurRow)).Value = "Department"
            xlApp.Cells.Range("F" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("G" & Trim(iCurRow)).Value = "Pay Scale"
            xlApp.Cells.Range("G" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("H" & Trim(iCurRow)).Value = "Basic Pay"
            xlApp.Cells.Range("H" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("I" & Trim(iCurRow)).Value = "Grade Pay"
            xlApp.Cells.Range("I" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("J" & Trim(iCurRow)).Value = "H.R.A."
            xlApp.Cells.Range("J" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("K" & Trim(iCurRow)).Value = "PP/Extra"
            xlApp.Cells.Range("K" & Trim(iCurRow)).ColumnWidth = 8
            xlApp.Cells.Range("L" & Trim(iCurRow)).Value = "PAN Number"
            xlApp.Cells.Range("L" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("M" & Trim(iCurRow)).Value = "Salary A/c Number"
            xlApp.Cells.Range("M" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("N" & Trim(iCurRow)).Value = "G.P.F A/c Number"
            xlApp.Cells.Range("N" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("O" & Trim(iCurRow)).Value = "Employee Level"
            xlApp.Cells.Range("O" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("P" & Trim(iCurRow)).Value = "Date of Birth"
            xlApp.Cells.Range("P" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("Q" & Trim(iCurRow)).Value = "Date of Joining"
            xlApp.Cells.Range("Q" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("R" & Trim(iCurRow)).Value = "Date of Retirement"
            xlApp.Cells.Range("R" & Trim(iCurRow)).ColumnWidth = 15
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":R" & Trim(iCurRow)).Font.Bold = True
        End If

        iCurRow = iCurRow + 1
        Seq = 1
        Total = 0
        For K As Integer = Grid.FixedRows To Grid.Rows - 1 Step +1
            ' For each Grid row, the employee's master record is read again, because the name and
            ' detail columns come from PS_Employee rather than from the Grid.
            empID = Grid.get_TextMatrix(K, 4)
            ObjCmd = New OleDb.OleDbCommand("Select  Emp_ID,Emp_Name,Category," & _
                    "Designation,Department,PayScale," & _
                    "BasicPay,GradePay,HRA,PP_Extra," & _
                    "PAN_No,SalaryAcNo,GPF_Ac_No,EmpLevel,DOB,DOJ,DOR From PS_Employee Where Emp_ID=" & empID, ObjCon)
            ObjRead = ObjCmd.ExecuteReader()
            If ObjRead.Read() Then
                ' Both an NP flag and a missing employee record leave the row out. The serial
                ' number counts only rows actually written, so it can differ from column 5 of the
                ' Grid.
                If Trim(Grid.get_TextMatrix(K, 0)) = "P" Then
                    xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Seq
                    xlApp.Cells.Range("B" & Trim(iCurRow)).Value = Trim(ObjRead.GetString(1))
                    ' The amount is parsed back from the Grid's formatted text, so the sheet holds
                    ' a number. The same value is added to Total.
                    xlApp.Cells.Range("C" & Trim(iCurRow)).Value = MSNum(Trim(Grid.get_TextMatrix(K, 7)))
                    Total = Total + MSNum(Trim(Grid.get_TextMatrix(K, 7)))
                    If chkMoreDetails.Checked Then
                        xlApp.Cells.Range("D" & Trim(iCurRow)).Value = Trim(ObjRead.GetString(2))
                        xlApp.Cells.Range("E" & Trim(iCurRow)).Value = Trim(ObjRead.GetString(3))
                        xlApp.Cells.Range("F" & Trim(iCurRow)).Value = Trim(ObjRead.GetString(4))
                        xlApp.Cells.Range("G" & Trim(iCurRow)).Value = Trim(ObjRead.GetString(5))
                        xlApp.Cells.Range("H" & Trim(iCurRow)).Value = Trim(ObjRead.GetDouble(6))
                        xlApp.Cells.Range("I" & Trim(iCurRow)).Value = Trim(ObjRead.GetDouble(7))
                        xlApp.Cells.Range("J" & Trim(iCurRow)).Value = Trim(ObjRead.GetDouble(8))
                        xlApp.Cells.Range("K" & Trim(iCurRow)).Value = Trim(ObjRead.GetDouble(9))
                        xlApp.Cells.Range("L" & Trim(iCurRow)).Value = Trim(ObjRead.GetString(10))
                        ' A leading apostrophe makes Excel store the value as text. This keeps
                        ' account numbers from losing leading zeros and keeps formatted dates from
                        ' being converted.
                        xlApp.Cells.Range("M" & Trim(iCurRow)).Value = "'" & Trim(ObjRead.GetString(11))
                        xlApp.Cells.Range("N" & Trim(iCurRow)).Value = "'" & Trim(ObjRead.GetString(12))
                        xlApp.Cells.Range("O" & Trim(iCurRow)).Value = Trim(ObjRead.GetString(13))
                        xlApp.Cells.Range("P" & Trim(iCurRow)).Value = "'" & Format(ObjRead.GetDateTime(14), "dd-MMM-yyyy")
                        xlApp.Cells.Range("Q" & Trim(iCurRow)).Value = "'" & Format(ObjRead.GetDateTime(15), "dd-MMM-yyyy")
                        xlApp.Cells.Range("R" & Trim(iCurRow)).Value = "'" & Format(ObjRead.GetDateTime(16), "dd-MMM-yyyy")
                    End If
                    iCurRow = iCurRow + 1
                    Seq = Seq + 1
                End If
            End If
            ObjRead.Close()
            ObjCmd = Nothing
            ObjRead = Nothing
        Next K

        ' The total row sits right below the last employee row. The borders cover A to C from the
        ' header down to this row, while the detail columns stop one row above it.
        xlApp.Cells.Range("B" & Trim(iCurRow)).Value = "Total:"
        xlApp.Cells.Range("B" & Trim(iCurRow)).Font.Bold = True
        xlApp.Cells.Range("B" & Trim(iCurRow)).Font.Size = 10
        xlApp.Cells.Range("C" & Trim(iCurRow)).Value = Total
        xlApp.Cells.Range("C" & Trim(iCurRow)).Font.Bold = True
        xlApp.Cells.Range("C" & Trim(iCurRow)).Font.Size = 10
        xlApp.Cells.Range("A" & Trim(lastRow) & ":C" & Trim(iCurRow)).Borders.LineStyle = 1
        xlApp.Cells.Range("A" & Trim(lastRow) & ":C" & Trim(iCurRow)).Font.Size = 10
        ' Column C, including the total, is shown with two decimals.
        xlApp.Cells.Range("C" & Trim(lastRow) & ":C" & Trim(iCurRow)).NumberFormat = "########0.00"
        If chkMoreDetails.Checked Then
            xlApp.Cells.Range("A" & Trim(lastRow) & ":R" & Trim(iCurRow - 1)).Borders.LineStyle = 1
            xlApp.Cells.Range("A" & Trim(lastRow) & ":R" & Trim(iCurRow - 1)).Font.Size = 10
        End If

        iCurRow = iCurRow + 1
        ' The amount in words is written one row below the table, in column A.
        xlApp.Cells.Range("A" & Trim(iCurRow)).Value = "Amount In Words : " & Trim(NumWord(Total))
        xlApp.Cells.Range("A" & Trim(iCurRow)).Font.Bold = True
        xlApp.Cells.Range("A" & Trim(iCurRow)).Font.Size = 10
        iCurRow = iCurRow + 1

        ' FLine1 to FLine5 follow, each bold, size 12 and merged across A to C. They use alignment
        ' code 1 where the header lines use 3.
        tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 1
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 1
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 1
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 1
            iCurRow = iCurRow + 1
        End If

        tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow)).Value = Trim(tmpStr)
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Merge()
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Size = 12
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).Font.Bold = True
            xlApp.Cells.Range("A" & Trim(iCurRow) & ":C" & Trim(iCurRow)).HorizontalAlignment = 1
            iCurRow = iCurRow + 1
        End If

        ' Excel is made visible only after every row is written. The Finally block relies on this
        ' to tell a finished export from a failed one.
        xlApp.Visible = True

        Finally
            ' If an exception occurs before Excel is shown, the hidden instance quits with alerts
            ' off, so it does not stay running or ask to save the half-built workbook. A finished
            ' export is left open for the user.
            ObjCon.Close()
            If Not xlApp.Visible Then xlApp.DisplayAlerts = False : xlApp.Quit()
        End Try
    End Sub
End Class
