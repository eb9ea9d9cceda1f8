' Lays out one printed page of the arrear bill from the contents of Grid each time the print
' document raises PrintPage. It keeps its place between pages in form-level fields such as iRR,
' Page, YCo_ordinate, mn, yr and flgMonthBrk. Grid's leading rows serve as column metadata: width
' in row 2, group name in row 5, kind marker in row 6, month and year in rows 7 and 8, and a total
' flag in row 1. That metadata drives every x position, while prnObj tracks the current print line
' and moves it down with each NewLine. The first page draws a title block, each page header draws
' group heads and captions, and body rows follow, optionally expanded into one line per month
' before the row's own line. The final grid row and the footnote close the report; when the next
' line would pass the bottom margin the handler sets HasMorePages and returns, so the next call
' resumes from the saved row and month.
Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per page, and state that must survive to the next page lives in form fields, not
    ''' locals. mMonthField is a local, so it starts at zero on every page.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage

        Dim mbilMoMt As Byte
        Dim mStYr As Integer
        Dim mEnMt As Byte
        Dim mEnYr As Integer
        Dim mMonthField As Integer
        ' The whole layout runs only while RepSection is 1; any other value falls through to the
        ' reset at the end.
        If RepSection = 1 Then
            ' A refused permission exits before anything is drawn and before HasMorePages is set.
            ' The event args default HasMorePages to False, so the job ends after this page.
            If Perm.Display <> "Y" Then MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information) : Exit Sub
            If Perm.Print <> "Y" Then MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information) : Exit Sub
            If Perm.PrintDuplicate <> "Y" Then MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information) : Exit Sub

            ' The month and year of both bill dates bound the per-month expansion: mn and yr start
            ' at the first pair and stop on an exact match with the second.
            mbilMoMt = Month(dtBillFrom.Value)
            mStYr = Year(dtBillFrom.Value)
            mEnMt = Month(dtBillTo.Value)
            mEnYr = Year(dtBillTo.Value)

            ' IsReportHeader is True only for the first page of a job. Row, page and right-edge
            ' state is therefore initialised here and then reused by later pages.
            If IsReportHeader = True Then
                MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)

                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left
                Page = 1
                ' iCC starts one column left of the first scrollable column, and every column loop
                ' below uses the same start.
                iRR = Grid.FixedRows
                iCC = Grid.FixedCols - 1
                ' VLine_XL becomes the right edge of the table. Each non-month column adds its
                ' row-2 width divided by PrnPixelRatioX plus 5 of padding; for example, width 1500
                ' with ratio 15 adds 100 + 5 = 105.
                VLine_XL = LeftMarg
                'Used for Drawing the  Vertical Line of the Last Column
                Do While iCC < Grid.Cols
                    If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                    iCC = iCC + 1
                Loop
                'Up are for XCo_ordinate Calculation
                ' Used To Calculate The X-Co_ordinate of the Month Details
                VLine_XL = VLine_XL + 3
                ' Month columns are not printed individually; with month details on, the first
                ' month column found (mCol) supplies one extra slot for the "Mon-yyyy" label. Its
                ' width is added once to the right edge.
                If chkMonthDetails.Checked = True Then
                    iCC = Grid.FixedCols - 1
                    Do While iCC < Grid.Cols
                        If Trim(Grid.TextMatrix(6, iCC)) = "M" Then
                            mCol = iCC
                            Exit Do
                        End If
                        iCC = iCC + 1
                    Loop
                    VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, mCol)) / PrnPixelRatioX) + 5
                End If

                MyTempFont = Nothing
                ' The title, the company line and the bill-period line each advance YCo_ordinate
                ' by their own font height. This is why the three fonts differ in size.
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Regular, GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim$(txtBillTitle.Text), MyTempFont, Brushes.Black, _
                                                New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim$(G__COMPANYNAME) & ", " & Trim$(G__COMPANYADDRESSLINE1) & ", " & Trim$(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, _
                                                New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                e.Graphics.DrawString("From :" & Format(dtBillFrom.Value, "MMM-yyyy") & " To " & Format(dtBillTo.Value, "MMM-yyyy"), MyTempFont, Brushes.Black, _
                                               New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)


                ' Clearing the flag keeps the title block off later pages until the job ends and
                ' the flag is set again.
                IsReportHeader = False

            End If
            If IsPageHeader = True Then
                MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                ' Later pages carry a single bold line that repeats the title, company and period
                ' instead of the three-line block.
                If Page > 1 Then
                    e.Graphics.DrawString(Trim(txtBillTitle.Text) & " of " & Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & _
                                     Trim(G__COMPANYADDRESSLINE2) & ", " & "From :" & Format(dtBillFrom.Value, "MMM-yyyy") & " To " & Format(dtBillTo.Value, "MMM-yyyy"), MyTempFont, Brushes.Black, _
                                                New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                    YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                End If
                ' The page number sits 100 units left of the margin width, on its own line above
                ' the rule.
                e.Graphics.DrawString("Page : " & Page, MyTempFont, Brushes.Black, e.MarginBounds.Width - 100, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                ' From here on, prnObj places fields left to right from LeftMarg + 5. Its CurLine
                ' is read back to sync YCo_ordinate after each NewLine.
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

                iCC = Grid.FixedCols - 1


                ' The group-head row merges adjacent non-month columns that share a row-5 group
                ' name. intTemp accumulates the merged width, and a change of name prints the
                ' previous name over that width and draws a separator. Because strTemp is seeded
                ' with ".", the first column counts as a change, and the running width restarts
                ' there.
                strTemp = "."
                AligmentPara = 2
                intTemp = 0
                VLine_X = LeftMarg
                'Drawing the Head Line  Vertical of the Group Head
                e.Graphics.DrawLine(Pens.Black, VLine_X, YCo_ordinate, VLine_X, YCo_ordinate + MyTempFont.GetHeight(e.Graphics) + 5)
                Do While iCC < Grid.Cols
                    If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                        If Trim(strTemp) <> Trim(Grid.TextMatrix(5, iCC)) Then
                            prnObj.PrintField(e, Trim(strTemp), intTemp, 5, AligmentPara, MyTempFont, Brushes.Black)
                            e.Graphics.DrawLine(Pens.Black, VLine_X + 3, YCo_ordinate, VLine_X + 3, YCo_ordinate + MyTempFont.GetHeight(e.Graphics) + 5)
                            strTemp = Trim(Grid.TextMatrix(5, iCC))
                            intTemp = 0
                        End If
                        'To Calculate The X-Co_ordinate of the Group Head
                        intTemp = intTemp + Val((Trim(Grid.TextMatrix(2, iCC))) / PrnPixelRatioX) + 5
                        ' VLine_X tracks the left edge of the next column, so the separator at
                        ' VLine_X + 3 falls just inside the 5-unit padding.
                        VLine_X = VLine_X + Val((Trim(Grid.TextMatrix(2, iCC))) / PrnPixelRatioX) + 5
                    End If
                    'To Calculate The X-Co_ordinate of Month Detail Column Width
                    If chkMonthDetails.Checked = True Then
                        ' The month label slot shares this x walk, so separators stay aligned with
                        ' the body rows that print it.
                        If iCC = mCol Then
                            VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        End If
                    End If
                    iCC = iCC + 1
                Loop
                'Drawing the Last Head Line   Vertical of the Group Head
                e.Graphics.DrawLine(Pens.Black, VLine_XL, YCo_ordinate, VLine_XL, YCo_ordinate _
                              + MyTempFont.GetHeight(e.Graphics) + 5)
                ' NewLine(5) moves prnObj below the group heads; CurLine then becomes both the new
                ' y and the top (VLine_Y1) of the next vertical-line segment.
                prnObj.NewLine(5)



                'Up Is for the Drawing the Gruop Head
                YCo_ordinate = prnObj.CurLine

                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)


                ' The caption row prints Grid's last fixed row, plus a "Month" caption in the mCol
                ' slot when month details are on.
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If chkMonthDetails.Checked = True Then
                        If iCC = mCol Then
                            prnObj.PrintField(e, "Month", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyTempFont, Brushes.Black)
                        End If
                    End If

                    If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                        ' Each page header zeroes PGTot for the printed columns, so the sums built
                        ' below cover only the rows printed on this page.
                        PGTot(iCC) = 0

                        ' A row-4 value starting with "S" selects alignment code 1, and anything
                        ' else selects 3. The same rule is applied to captions and to data.
                        If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                    End If
                    iCC = iCC + 1
                Loop
                prnObj.NewLine(5)



                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                ' Each band of rows draws its vertical lines from VLine_Y1, the previous band's
                ' bottom, down to the current CurLine. VLine_Y1 then moves down so the next band
                ' continues the grid.
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                'Drawn The Vertical Line of Gruop Head
                Do While iCC < Grid.Cols - 1
                    If chkMonthDetails.Checked = True Then
                        If iCC = mCol Then
                            VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                            e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        End If
                    End If
                    If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                        VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    End If
                    iCC = iCC + 1
                Loop
                'Drawing the Last Head Verticle Line of the Gruop Head
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                ' This hands the caption band's bottom to the first body band.
                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                ' Up is For the Column Head
                IsPageHeader = False

            End If
            ' The body resumes at iRR, which was saved across pages. The last grid row is left out
            ' here and printed separately after this loop.
            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

            Do While iRR < Grid.Rows - 1

                ' The row font is rebuilt as regular each row, because the total line below may
                ' have switched it to bold.
                If MyFont IsNot Nothing Then MyFont.Dispose()
                MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                If chkMonthDetails.Checked = True Then
                    ' flgMonthBrk is True only when the previous page broke in the middle of a
                    ' row's months. In that case mn and yr still hold the next month to print, and
                    ' the row continues instead of restarting at the first month.
                    If Not flgMonthBrk Then
                        mn = mbilMoMt
                        yr = mStYr
                    End If

                    Do
                        iCC = Grid.FixedCols - 1
                        ' The flag is cleared for each month line so that only a fresh break below
                        ' can set it again.
                        flgMonthBrk = False
                        Do While iCC < Grid.Cols
                            ' mMonthField is assigned during this same left-to-right scan, so a
                            ' "T" column reads whatever month column the scan has reached by its
                            ' own position.
                            If Trim(Grid.TextMatrix(6, iCC)) = "M" And Val(Grid.TextMatrix(7, iCC)) = mn And Val(Grid.TextMatrix(8, iCC)) = yr Then
                                mMonthField = iCC
                            End If
                            If iCC = mCol Then
                                prnObj.PrintField(e, "" & GetShortMonthName(mn) & "-" & yr, Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyFont, Brushes.Black)
                            End If

                            If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then

                                If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                                    AligmentPara = 1
                                Else
                                    AligmentPara = 3
                                End If
                                ' In a month line, only "T" columns in the "Due" or "Drawn" group,
                                ' or the column whose row-0 id equals strNetAmtHeadID, show a
                                ' value. That value comes from the current row's matching month
                                ' column, and all other columns print blank to keep the spacing.
                                If Trim(Grid.TextMatrix(6, iCC)) = "T" And (Trim(Grid.TextMatrix(5, iCC)) = "Due" Or Trim(Grid.TextMatrix(5, iCC)) = "Drawn" Or Trim(Grid.TextMatrix(0, iCC)) = Trim(strNetAmtHeadID)) Then
                                    prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, mMonthField)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                                Else
                                    prnObj.PrintField(e, "", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                                End If
                            End If
                            iCC = iCC + 1
                        Loop
                        prnObj.NewLine(5)
                        iCC = Grid.FixedCols - 1
                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        'Drawn The Vertical Line of Gruop Head
                        Do While iCC < Grid.Cols - 1

                            If iCC = mCol Then
                                VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                                e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                            End If

                            If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                                VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                                e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                            End If

                            iCC = iCC + 1
                        Loop
                        ' Drawing the Last Verticle line
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                        VLine_Y1 = VLine_Y2
                        YCo_ordinate = prnObj.CurLine
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)


                        ' The month walk ends on an exact match with the end month and year.
                        ' Otherwise December rolls to January of the next year, so a range from
                        ' month 11 to month 2 of the following year prints 11, 12, 1 and 2.
                        If mn = mEnMt And yr = mEnYr Then
                            Exit Do
                        Else
                            If mn = 12 Then
                                mn = 1
                                yr = yr + 1
                            Else
                                mn = mn + 1
                            End If
                        End If

                        'If Page is end Then shall print the Page HEAD
                        If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                            ' The overflow check comes after mn has advanced, so a resumed page
                            ' starts with the next unprinted month. iRR is left unchanged, so the
                            ' same grid row continues.
                            IsPageHeader = True
                            e.HasMorePages = True
                            YCo_ordinate = e.MarginBounds.Top
                            Page = Page + 1
                            flgMonthBrk = True
                            Exit Sub
                        End If
                    Loop
                End If
                ' After its months, each row prints one line with its own cell values. With month
                ' details on, this line is bold and labelled "Total->" in the month slot; without
                ' month details, it is the plain data line.
                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols
                    If chkMonthDetails.Checked = True Then
                        If Not MyFont.Bold Then
                        MyFont.Dispose()
                        MyFont = Nothing
                        MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
                        End If
                        If iCC = mCol Then
                            prnObj.PrintField(e, "Total->", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 1, MyFont, Brushes.Black)

                        End If
                    End If

                    If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                        If Mid(Grid.TextMatrix(4, iCC), 1, 1) = "S" Then
                            AligmentPara = 1
                        Else
                            AligmentPara = 3
                        End If

                        ' A column flagged "Y" in row 1 adds the cell to PGTot after DeformatNum
                        ' turns the displayed text back into a number.
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)

                        'up is for Total
                        If Trim(Grid.TextMatrix(1, iCC)) = "Y" Then
                            'Used for Calculating To Tal
                            PGTot(iCC) = PGTot(iCC) + DeformatNum(Grid.TextMatrix(iRR, iCC))
                        End If
                    End If
                    iCC = iCC + 1
                Loop

                ' The vertical lines and the closing horizontal rule use the same x walk as the
                ' header, so the columns line up down the page.
                prnObj.NewLine(5)

                '  Used to Print The Major Header Vertical Line
                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                'Drawn The Vertical Line of Gruop Head
                Do While iCC < Grid.Cols - 1
                    If chkMonthDetails.Checked = True Then
                        If iCC = mCol Then
                            VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                            e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        End If
                    End If

                    If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                        VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    End If

                    iCC = iCC + 1
                Loop
                ' Drawing the Last Verticle line
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)

                VLine_Y1 = VLine_Y2
                'Right is to Print LAst Head Vertical Line
                YCo_ordinate = prnObj.CurLine

                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                YCo_ordinate = prnObj.CurLine
                ' A row that fills the page still counts as printed, so iRR is advanced before
                ' returning. The next page then starts with the following row and a fresh page
                ' header.
                If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    iRR = iRR + 1
                    Exit Sub
                End If

                iRR = iRR + 1
            Loop
            ' This loop covers the final grid row, which the body loop left out. It prints the row
            ' bold with alignment code 3 throughout and a blank in the month slot.
            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            Do While iRR < Grid.Rows

                iCC = Grid.FixedCols - 1
                Do While iCC < Grid.Cols

                    If chkMonthDetails.Checked = True Then
                        If iCC = mCol Then
                            prnObj.PrintField(e, "", Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                        End If
                    End If

                    If Trim(Grid.TextMatrix(6, iCC)) <> "M" Then
                        prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                    End If
                    iCC = iCC + 1
                Loop
                ' The two NewLine calls leave extra space under the final row. Only the outer
                ' border lines are drawn down to the new position.
                prnObj.NewLine(5)

                prnObj.NewLine(5)

                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                'Drawing Vertical First and Last Lines of Detail Line
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2
                YCo_ordinate = prnObj.CurLine
                If iRR < Grid.Rows - 1 And YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            Loop

            MyTempFont = Nothing
            ' A closing rule across the table width precedes the footnote.
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
            YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

            MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)


            ' The footnote spans the full margin width with alignment code 1, using the bold font.
            prnObj.PrintField(e, Trim(txtFootNote.Text), e.MarginBounds.Width, 5, 1, MyTempFont, Brushes.Black)
            prnObj.NewLine(5)
            MyTempFont = Nothing


            YCo_ordinate = prnObj.CurLine
            ' Both flags are set back so that a new print job starts again with the title block
            ' and the page header.
            IsReportHeader = True
            IsPageHeader = True
            MyConnG.Close()
            RepSection = 2
        End If
        ' This is reached either when the report has finished or when RepSection was not 1. It
        ' restores the start state for the next job and closes MyConnG; HasMorePages is left
        ' False, so printing stops here.
        IsReportHeader = True
        IsPageHeader = True
        RepSection = 1
        MyConnG.Close()

    End Sub
End Class
