' Prints the bonus bill held in Grid as a boxed, paginated table, and lets the user edit amount
' cells through an overlay textbox. PrintReport loads the print settings and resets the flags that
' PD_PrintPage reads, so it has to run before the print document raises its pages. PD_PrintPage is
' called once per page and keeps its position between calls in form-level fields: iRR (next grid
' row), Page, PGTot (running column totals) and the line coordinates VLine_*. The grid's top rows
' hold column metadata. Row 0 holds head IDs, row 1 holds a "Y" total flag, row 2 holds a width
' and row 4 holds a type code. TxtTemp writes each keystroke back to the current cell and triggers
' a recalculation of the column totals.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports DatabaseLibrary

Partial Public Class frmBonusBil
    Inherits System.Windows.Forms.Form

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PD.PrintPage
        ' RepSection gates the whole report body; when it is not 1 only the reset at the bottom
        ' runs.
        If RepSection = 1 Then
            ' The permissions are checked on every page call. Exiting here leaves HasMorePages
            ' False, so the job ends with this page.
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Perm.Print <> "Y" Then
                MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Perm.PrintDuplicate <> "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Runs only on the first page of a job. It fixes the body font, the line height used
            ' for page-break tests, the margins, the page counter and the starting grid position.
            If IsReportHeader = True Then
                MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)
                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                Page = 1

                ' iCC starts at the last fixed column rather than the first data column, so that
                ' column is printed and measured too.
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1

                ' VLine_XL is the right edge of the table: the left margin plus each column's
                ' row-2 width divided by PrnPixelRatioX plus a 5-unit gap, then 3 more. Example:
                ' LeftMarg 50, widths 300 and 150, ratio 3 gives 50 + 105 + 55 + 3 = 213.
                VLine_XL = LeftMarg
                While iCC < Grid.Cols
                    VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    iCC = iCC + 1
                End While
                VLine_XL = VLine_XL + 3

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, (NormalFontSize + 6), FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim(txtBillTitle.Text), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                e.Graphics.DrawString("Year :" & Trim(dtBonusMonthYear.Value.Year), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                IsReportHeader = False
            End If

            If IsPageHeader = True Then

                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)

                ' The first page already has the full title block from the report header, so later
                ' pages get a one-line combined title instead.
                If Page > 1 Then 'Printing Report Title in subsequent Pages Header
                    'Printing the Heading of the Report
                    e.Graphics.DrawString(Trim(txtBillTitle.Text) & " of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2) & ", Year :" & Trim(dtBonusMonthYear.Value.Year), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If

                'Printing the Page Number at the right side of the II page
                e.Graphics.DrawString("Page : " & Page, MyTempFont, System.Drawing.Brushes.Black, e.MarginBounds.Width - 100, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                'NEWLY ADDED CODE PURPOSE VERTICLE LINE
                VLine_Y1 = YCo_ordinate
                ' VLine_Y1 records the top of the box so the vertical column lines can be drawn
                ' down to the next baseline.
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                'Printing the Column Header at the II page of the report
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

                ' Besides printing headers from row FixedRows-1, this loop zeroes PGTot, so the
                ' totals restart on every page. Row 4 type codes starting with "S" print with
                ' alignment 1 and all others with 3.
                iCC = Grid.FixedCols - 1
                While iCC < Grid.Cols
                    PGTot(iCC) = 0
                    If VB.Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, System.Drawing.Brushes.Black)
                    iCC = iCC + 1
                End While
                prnObj.NewLine(5)
                ' A vertical line goes at the left margin and 3 units right of each column
                ' boundary except the last, and the closing line goes at VLine_XL. With the
                ' example above, lines fall at 50, 158 and 213.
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
                ' The next row's vertical segments start where this one ended, which joins the
                ' lines into one continuous border.
                VLine_Y1 = VLine_Y2
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                'NEWLY ADDED CODE PURPOSE VERTICLE LINE

                IsPageHeader = False
            End If

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

            'PRINT DATA
            While iRR < Grid.Rows - 1
                ' The data loop stops before the last grid row. That row is printed separately, in
                ' bold, after the page total.
                iCC = Grid.FixedCols - 1
                While iCC < Grid.Cols
                    If VB.Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                        AligmentPara = 1
                    Else
                        AligmentPara = 3
                    End If
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, System.Drawing.Brushes.Black)

                    ' Only columns flagged "Y" in row 1 accumulate. DeformatNum turns the
                    ' displayed text back into a number before it is added.
                    If Trim(Grid.TextMatrix(1, iCC)) = "Y" Then
                        PGTot(iCC) = PGTot(iCC) + DeformatNum((Grid.TextMatrix(iRR, iCC)))
                    End If
                    iCC = iCC + 1
                End While
                prnObj.NewLine(5)
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                'NEWLY ADDED CODE PURPOSE VERTICLE LINE
                While iCC < Grid.Cols - 1
                    VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                End While
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                'NEWLY ADDED CODE PURPOSE VERTICLE LINE


                YCo_ordinate = prnObj.CurLine
                ' If another line would pass the bottom margin, the page closes with its totals
                ' row and border. HasMorePages is set, and iRR moves past the row just printed so
                ' the next call resumes at the following row with a fresh page header.
                If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    MyTempFont = Nothing
                    MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
                    'PRINT COLUMN TOTAL
                    iCC = Grid.FixedCols - 1
                    While iCC < Grid.Cols
                        If Trim(Grid.TextMatrix(1, iCC)) = "Y" Then
                            prnObj.PrintField(e, FormatNum(PGTot(iCC), 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, System.Drawing.Brushes.Black)
                        ElseIf iCC = Grid.FixedCols Then
                            prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, System.Drawing.Brushes.Black)
                        Else
                            prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, System.Drawing.Brushes.Black)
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

                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    iRR = iRR + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            End While

            ' Reached once all data rows are printed; this prints the last page's totals using the
            ' same layout as a page break.
            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
            'PRINT COLUMN TOTAL
            iCC = Grid.FixedCols - 1
            While iCC < Grid.Cols
                If Trim(Grid.TextMatrix(1, iCC)) = "Y" Then
                    prnObj.PrintField(e, FormatNum(PGTot(iCC), 2), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, System.Drawing.Brushes.Black)
                ElseIf iCC = Grid.FixedCols Then
                    prnObj.PrintField(e, "Page Total:-> ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, System.Drawing.Brushes.Black)
                Else
                    prnObj.PrintField(e, " ", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, System.Drawing.Brushes.Black)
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

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)

            'PRINT NO_OF_EMP_TOTAL
            While iRR < Grid.Rows
                ' Prints the remaining grid rows, normally just the last one, in bold with
                ' alignment 3 and a double line advance.
                iCC = Grid.FixedCols - 1
                While iCC < Grid.Cols
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, System.Drawing.Brushes.Black)
                    iCC = iCC + 1
                End While
                prnObj.NewLine(5)
                prnObj.NewLine(5)

                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2
                YCo_ordinate = prnObj.CurLine
                ' A page break here only happens while further trailing rows are left to print.
                If iRR < Grid.Rows - 1 And YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            End While

            MyTempFont = Nothing
            'CLOSING BOX CODE PURPOSE VERTICLE LINE
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
            YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
            ' The footnote spans the whole margin width with alignment 1 below the closing rule.
            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)

            'Printing the Report Footnote (if any)
            prnObj.PrintField(e, Trim(txtFootNote.Text), e.MarginBounds.Width, 5, 1, MyTempFont, System.Drawing.Brushes.Black)
            prnObj.NewLine(5)
            MyTempFont = Nothing
            YCo_ordinate = prnObj.CurLine

            ' Resetting both flags makes the next print job start again with the report header.
            IsReportHeader = True
            IsPageHeader = True

            MyConnG.Close()
            RepSection = 2
        End If

        ' Reached after the report finishes or when RepSection was not 1. It sets RepSection back
        ' to 1 in both cases, so the value 2 set above does not survive the call.
        IsReportHeader = True
        IsPageHeader = True

        RepSection = 1
        MyConnG.Close()

    End Sub

    ''' <summary>
    ''' Prepares the shared print state only; it does not start printing itself.
    ''' </summary>
    Private Sub PrintReport()
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Bonus Bill.", MsgBoxStyle.Information)
            Exit Sub
        End If
        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        RepSection = 1

        ' PGTot gets indexes 0 to Grid.Cols, which covers every column index the print loops use.
        ReDim PGTot(Grid.Cols)

        ' An old bill uses a print setup stored under its reference ID if one exists in
        ' P_PrintSetupEnvironment; otherwise it falls back to the generic "Bonus Bill" setup.
        If rbOldBill.Checked = True Then
            ' Apostrophes in the reference ID are doubled so the value stays a single SQL string
            ' literal.
            If IsAnyRecord("P_PrintSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") = True Then
                strPrintSetupSource = Trim(Me.cmbReferenceID.Text)
            Else
                strPrintSetupSource = "Bonus Bill"
            End If
        Else
            strPrintSetupSource = "Bonus Bill"
        End If

        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        ' An empty stored font face would make the Font constructors in PD_PrintPage fail to pick
        ' a face, so Verdana is used instead.
        If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far

    End Sub

    ''' <summary>
    ''' Opens the setup dialog under the same source and sub-source naming that PrintReport looks
    ''' up, so settings saved for a reference ID are found when that old bill is printed.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetup.Click
        Dim frm As frmReportSetupDialog
        frm = New frmReportSetupDialog()
        If rbOldBill.Checked = True Then
            frm.strSource = "Bonus Bill"
            frm.strSubSource = Trim(cmbReferenceID.Text)
        Else
            frm.strSource = "Bonus Bill"
            frm.strSubSource = ""
        End If
        frm.ShowDialog()
        frm = Nothing
    End Sub


    ''' <summary>
    ''' Places TxtTemp exactly over the current cell. The grid's cell metrics are divided by 15 to
    ''' match the form's coordinates; for example, CellTop 300 becomes an offset of 20.
    ''' </summary>
    Private Sub SetText()
        ' Only columns from index 7 onward are repositioned.
        If Grid.Col >= 7 Then
            TxtTemp.Top = ((Grid.Top) + Grid.CellTop / 15)
            TxtTemp.Left = ((Grid.Left) + Grid.CellLeft / 15)
            TxtTemp.Width = Grid.CellWidth / 15
            TxtTemp.Height = Grid.CellHeight / 15
            TxtTemp.BringToFront()
        End If
    End Sub

    Private Sub Grid_EnterCell(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Grid.EnterCell
        ' A cell is editable only if its column has type code "SB_" in row 4, or its row-0 head ID
        ' matches the GPF, cash or net amount head.
        If Trim(Grid.TextMatrix(4, Grid.Col)) = "SB_" Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strGPFHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strCashHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strNetAmtHeadID) Then
            ' Visible is set before Text so that the TextChanged handler recalculates the totals
            ' for the loaded value.
            TxtTemp.Visible = True
            SetText()
            TxtTemp.Text = Grid.TextMatrix(Grid.Row, Grid.Col)
            TxtTemp.Focus()
        End If
    End Sub

    Private Sub Grid_LeaveCell(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Grid.LeaveCell
        ' For the three amount heads, the cell is normalised to two decimals by parsing it and
        ' formatting it back.
        If Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strNetAmtHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strGPFHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strCashHeadID) Then
            Grid.TextMatrix(Grid.Row, Grid.Col) = FormatNum(DeformatNum(Grid.TextMatrix(Grid.Row, Grid.Col)), 2)
        End If
        ' Always hidden on leaving a cell, so the overlay never stays on a cell it no longer
        ' covers.
        TxtTemp.Visible = False
    End Sub

    Private Sub TxtTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTemp.TextChanged
        ' Every change is copied straight into the grid cell under the current Row and Col.
        Grid.TextMatrix(Grid.Row, Grid.Col) = TxtTemp.Text

        ' Totals are recalculated only while the overlay is visible. Text changes made while it is
        ' hidden update the cell but not the totals.
        If TxtTemp.Visible = True Then
            CalculateColumnTotal()
        End If

    End Sub

    Private Sub TxtTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTemp.KeyPress
        ' GetDigit receives KeyAscii to check against the unsigned-decimal mode. A value of 0
        ' afterwards means the key was rejected, and it is then marked handled so nothing is
        ' typed.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(TxtTemp.Text, KeyAscii, CommonLibrary.Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub Grid_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Scroll
        ' The overlay's position is fixed to the cell's location at the time it was entered, so
        ' scrolling hides it rather than leave it misplaced.
        TxtTemp.Visible = False
    End Sub

    Private Sub cmdShowBill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowBill.Click
        ' Only a new bill needs a format ID; an old bill is identified by its reference ID
        ' instead.
        If rbNewBill.Checked = True Then
            If Trim(cmbBonusFormatID.Text) = "" Then
                MsgBox("Bonus Format ID Should Not Be Blank.", MsgBoxStyle.Critical)
                cmbBonusFormatID.Focus()
                Exit Sub
            End If
        End If

        ' SetGrid runs first so FillGridByData fills a grid whose layout has already been built.
        SetGrid()
        FillGridByData()
    End Sub

    Private Sub rbOldBill_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbOldBill.CheckedChanged
        If rbOldBill.Checked Then
            ' WantChange controls whether switching modes reloads the employee list.
            If WantChange = True Then
                RefreshEmpList()
            End If
            cmbBonusFormatID.Enabled = False
            cmbReferenceID.Enabled = True
            ' byteOperation 2 goes together with the "MODIFY" label for an old bill, and 1 with
            ' "NEW" below. Only one of the two combo boxes is enabled at a time.
            byteOperation = 2
            txtOperation.Text = "MODIFY"
        End If
    End Sub

    Private Sub rbNewBill_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbNewBill.CheckedChanged
        If rbNewBill.Checked Then
            If WantChange = True Then
                RefreshEmpList()
            End If
            cmbBonusFormatID.Enabled = True
            cmbReferenceID.Enabled = False
            byteOperation = 1
            txtOperation.Text = "NEW"
        End If
    End Sub

    Private Sub cmbReferenceID_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        ' A new reference selection reloads the employee list only while WantChange is True.
        If WantChange = True Then
            RefreshEmpList()
        End If
    End Sub
End Class
