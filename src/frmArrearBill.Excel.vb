' Copies the arrear bill grid into a new Excel workbook and shows it, with a wait window open
' while it is built. The sheet gets three merged title rows, a group heading row for Due, Drawn
' and Amount Distributed, a caption row, one block per grid data row, the grid's last row, borders
' and the foot note. Grid rows 0 and 5 to 8 act as column metadata. Columns marked "M" in row 6
' are never exported as sheet columns; with month details checked, they feed one sheet row per
' month of the bill period. The counter i is the next sheet row and AlpCount the next sheet column
' code, and iCC carries over between the heading loops, so the scan that finds mCol must run first
' and each later loop resumes where the previous one stopped.
Option Strict Off
Option Explicit On
Imports ADODB
Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form
#Region "Variable Declaration"
#End Region

    Private Sub cmdSedExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSedExcel.Click
        ' Column codes for the group heading row: FixedR is where Due starts, DueR where Drawn
        ' starts, DrawnR where Amount Distributed starts, and TotalR is the last exported column;
        ' as Bytes they, like AlpCount, hold values only up to 255.
        Dim FixedR As Byte
        Dim TotalR As Byte
        Dim DrawnR As Byte
        Dim DueR As Byte
        ' With Option Strict Off the Excel object model is used late-bound throughout; the
        ' application stays hidden until the sheet is filled.
        Dim xls As New Excel.Application
        xls.Caption = "Arrear Bill"
        xls.Workbooks.Add()
        Call ShowWaitWindow()

        ' The month and year bounds of the bill period drive the per-month rows written when month
        ' details are checked.
        Dim MinMonth As Byte = Month(Me.dtBillFrom.Value)
        Dim MinYr As Integer = Year(Me.dtBillFrom.Value)
        Dim MaxMonth As Byte = Month(Me.dtBillTo.Value)
        Dim MaxYr As Integer = Year(Me.dtBillTo.Value)

        Dim i As Long
        Dim AlpCount As Byte

        ' i is the current sheet row: rows 1 to 3 hold the title, company line and period, and row
        ' 4 holds the group headings.
        i = 1
        '1st Line Bill Heading
        xls.Cells.Range("A" & Trim(i)).Value = Trim(Me.txtBillTitle.Text)
        i = i + 1
        xls.Cells.Range("A" & Trim(i)).Value = Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2)
        i = i + 1
        xls.Cells.Range("A" & Trim(i)).Value = "From :" & Format(Me.dtBillFrom.Value, "MMM-yyyy") & " To " & Format(Me.dtBillTo.Value, "MMM-yyyy")
        i = i + 1

        ' Sheet columns are letters made by ExcelCol, starting at 65 = "A" (91 = "AA"). Each
        ' AlpCount step is one sheet column.
        AlpCount = 65
        ' Finds mCol, the first column from FixedCols-1 whose row 6 is "M"; Exit For leaves iCC on
        ' that column for the next loop.
        For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
            If Trim(Me.Grid.TextMatrix(6, iCC)) = "M" Then
                mCol = iCC
                Exit For
            End If
        Next

        ' Skip the columns before mCol plus the Month column, which is written only with month
        ' details. For example, FixedCols=1 and mCol=4 give 65+3+2=70, so the Due heading goes in
        ' F, after A–D and Month in E; without month details it goes in E.
        AlpCount = AlpCount + ((mCol) - Grid.FixedCols) + IIf(Me.chkMonthDetails.Checked, 2, 1)
        FixedR = AlpCount
        xls.Cells.Range(Trim(ExcelCol(FixedR)) & Trim(i)).Value = Trim("Due")

        ' Resumes at mCol and counts non-"M" columns whose row 5 is "Due", stopping on the first
        ' "Drawn" column, so DueR ends one past the last Due column: with FixedR=70 and three Due
        ' columns, DueR=73 and Due spans F:H.
        For iCC = iCC To Grid.Cols - 1
            If Trim(Me.Grid.TextMatrix(6, iCC)) <> "M" And Trim(Grid.TextMatrix(5, iCC)) = "Due" Then
                AlpCount = AlpCount + 1
            End If
            If Trim(Me.Grid.TextMatrix(5, iCC)) = "Drawn" Then
                Exit For
            End If
        Next
        DueR = AlpCount

        xls.Cells.Range(Trim(ExcelCol(DueR)) & Trim(i)).Value = Trim("Drawn")

        ' Starts on the first Drawn column and counts Drawn columns until a column whose row 5 is
        ' not "Drawn"; that column is not counted here and is the first one the next loop sees.
        For iCC = iCC To Grid.Cols - 1
            If Trim(Me.Grid.TextMatrix(6, iCC)) <> "M" And Trim(Grid.TextMatrix(5, iCC)) = "Drawn" Then
                AlpCount = AlpCount + 1
            End If
            If Trim(Me.Grid.TextMatrix(5, iCC)) <> "Drawn" Then
                Exit For
            End If
        Next
        DrawnR = AlpCount

        xls.Cells.Range(Trim(ExcelCol(DrawnR)) & Trim(i)).Value = Trim("Amount Distributed")

        ' Every remaining non-"M" column belongs to Amount Distributed; subtracting one turns the
        ' next free code into the last used column.
        For iCC = iCC To Grid.Cols - 1
            If Trim(Me.Grid.TextMatrix(6, iCC)) <> "M" Then
                AlpCount = AlpCount + 1
            End If
        Next
        TotalR = AlpCount - 1

        ' Each of the three title rows is merged across every exported column, A to TotalR.
        xls.Cells.Range("A1").Font.Size = 14
        xls.Cells.Range("A1").Font.Bold = True
        xls.Cells.Range("A1").HorizontalAlignment = 3
        xls.Cells.Range("A1:" & Trim(ExcelCol(TotalR)) & "1").Merge()

        xls.Cells.Range("A2").Font.Size = 14
        xls.Cells.Range("A2").Font.Bold = True
        xls.Cells.Range("A2").HorizontalAlignment = 3
        xls.Cells.Range("A2:" & Trim(ExcelCol(TotalR)) & "2").Merge()

        xls.Cells.Range("A3").Font.Size = 14
        xls.Cells.Range("A3").Font.Bold = True
        xls.Cells.Range("A3").HorizontalAlignment = 3
        xls.Cells.Range("A3:" & Trim(ExcelCol(TotalR)) & "3").Merge()


        xls.Cells.Range(Trim(ExcelCol(FixedR)) & Trim(i) & ":" & Trim(ExcelCol(TotalR)) & Trim(i)).Font.Size = 12
        xls.Cells.Range(Trim(ExcelCol(FixedR)) & Trim(i) & ":" & Trim(ExcelCol(TotalR)) & Trim(i)).Font.Bold = True
        xls.Cells.Range(Trim(ExcelCol(FixedR)) & Trim(i) & ":" & Trim(ExcelCol(TotalR)) & Trim(i)).HorizontalAlignment = 3
        ' Each group heading is merged from its own start code up to one before the next group's
        ' start.
        xls.Cells.Range(Trim(ExcelCol(FixedR)) & Trim(i) & ":" & Trim(ExcelCol(DueR - 1)) & Trim(i)).Merge()
        xls.Cells.Range(Trim(ExcelCol(DueR)) & Trim(i) & ":" & Trim(ExcelCol(DrawnR - 1)) & Trim(i)).Merge()
        xls.Cells.Range(Trim(ExcelCol(DrawnR)) & Trim(i) & ":" & Trim(ExcelCol(TotalR)) & Trim(i)).Merge() 'Amt.Dist.

        ' Caption row: the Month column goes just before mCol, matching the offset used for
        ' FixedR, and each exported column takes its caption from the last fixed row and its width
        ' from row 2 divided by 100, so 1500 gives 15.
        AlpCount = 65
        i = i + 1
        For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
            If Me.chkMonthDetails.Checked = True Then
                If iCC = mCol Then
                    xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = "Month"
                    AlpCount = AlpCount + 1
                End If
            End If

            If Trim(Me.Grid.TextMatrix(6, iCC)) <> "M" Then
                xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = Trim(Grid.TextMatrix(CInt(Grid.FixedRows - 1), iCC))
                xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).ColumnWidth = CDbl(Grid.TextMatrix(2, iCC)) / 100
                AlpCount = AlpCount + 1
            End If
        Next

        xls.Cells.Range("A" & Trim(i) & ":" & Trim(ExcelCol(TotalR)) & Trim(i)).Font.Size = 10
        xls.Cells.Range("A" & Trim(i) & ":" & Trim(ExcelCol(TotalR)) & Trim(i)).Font.Bold = True

        AlpCount = 65
        i = i + 1
        ' Data rows from FixedRows to the next-to-last row each get their month rows, if any, and
        ' then a bold total row; the grid's last row is written by the loop further down.
        For iRR = Grid.FixedRows To Grid.Rows - 2
            If Me.chkMonthDetails.Checked = True Then
                mn = MinMonth
                yr = MinYr
                Dim IFR As Integer
                ' Walks month by month from the From month to the To month inclusive (only the
                ' From month if it is later), rolling December into January of the next year. Each
                ' pass writes one sheet row.
                Do
                    AlpCount = 65
                    For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                        ' IFR ends up as the last "M" column at or left of iCC whose rows 7 and 8
                        ' equal mn and yr, so each exported column reads the matching month column
                        ' that precedes it.
                        If Trim(Me.Grid.TextMatrix(6, iCC)) = "M" And Val(Me.Grid.TextMatrix(7, iCC)) = mn And Val(Me.Grid.TextMatrix(8, iCC)) = yr Then
                            IFR = iCC
                        End If
                        If iCC = mCol Then
                            ' The leading apostrophe makes Excel keep the month label as text
                            ' instead of turning it into a date.
                            xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = "'" & GetShortMonthName(mn) & "-" & yr
                            AlpCount = AlpCount + 1
                        End If
                        If Trim(Me.Grid.TextMatrix(6, iCC)) <> "M" Then
                            ' Only "T" columns in the Due or Drawn group, or whose row 0 matches
                            ' strNetAmtHeadID, get a monthly figure; other exported columns stay
                            ' blank on month rows.
                            If Trim(Me.Grid.TextMatrix(6, iCC)) = "T" And (Trim(Me.Grid.TextMatrix(5, iCC)) = "Due" Or Trim(Me.Grid.TextMatrix(5, iCC)) = "Drawn" Or Trim(Me.Grid.TextMatrix(0, iCC)) = Trim(strNetAmtHeadID)) Then
                                xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = DeformatNum(Me.Grid.TextMatrix(iRR, IFR))
                                xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).NumberFormat = "########0.00"
                                AlpCount = AlpCount + 1
                            Else
                                xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = ""
                                AlpCount = AlpCount + 1
                            End If
                        End If
                    Next
                    i = i + 1
                    If yr * 12 + mn >= MaxYr * 12 + MaxMonth Then
                        Exit Do
                    End If
                    If mn = 12 Then
                        mn = 1
                        yr = yr + 1
                    Else
                        mn = mn + 1
                    End If
                Loop
            End If

            ' Total row for this grid row; without month details it is the only sheet row written
            ' for it.
            AlpCount = 65
            For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                If Me.chkMonthDetails.Checked = True Then
                    If iCC = mCol Then
                        xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = "Total->"
                        AlpCount = AlpCount + 1
                    End If
                End If

                If Trim(Me.Grid.TextMatrix(6, iCC)) <> "M" Then
                    ' Columns right of mCol are amounts, passed through DeformatNum and shown with
                    ' two decimals; columns to the left are copied as text.
                    If iCC > mCol Then
                        xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = DeformatNum(Me.Grid.TextMatrix(iRR, iCC))
                        xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).NumberFormat = "########0.00"
                    Else
                        xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = Trim(Me.Grid.TextMatrix(iRR, iCC))
                    End If
                    xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Font.Bold = True
                    AlpCount = AlpCount + 1
                End If
            Next
            i = i + 1
        Next
        ' Steps back one row because the loop below advances i both before and after writing; iRR
        ' already equals Rows-1 here, so only the grid's last row is written.
        i = i - 1
        For iRR = iRR To Grid.Rows - 1
            AlpCount = 65
            i = i + 1
            For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                If Me.chkMonthDetails.Checked = True Then
                    If iCC = mCol Then
                        xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = ""
                        AlpCount = AlpCount + 1
                    End If
                End If

                If Trim(Me.Grid.TextMatrix(6, iCC)) <> "M" Then
                    If iCC > mCol Then
                        ' Blank cells are written as empty strings instead of being passed to
                        ' DeformatNum.
                        If Trim(Me.Grid.TextMatrix(iRR, iCC)) <> "" Then
                            xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = DeformatNum(Me.Grid.TextMatrix(iRR, iCC))
                            xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).NumberFormat = "########0.00"
                        Else
                            xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = ""
                        End If
                    Else
                        xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Value = Trim(Me.Grid.TextMatrix(iRR, iCC))
                    End If
                    xls.Cells.Range(Trim(ExcelCol(AlpCount)) & Trim(i)).Font.Bold = True
                    AlpCount = AlpCount + 1
                End If
            Next iCC
            i = i + 1
        Next iRR

        ' Brings i back to the last written row so the borders run from the group heading row 4
        ' down to it; the foot note then goes directly below.
        i = i - 1
        xls.Cells.Range("A4:" & Trim(ExcelCol(TotalR)) & Trim(i)).Borders.LineStyle = 1

        i = i + 1
        xls.Cells.Range("A" & Trim(i)).Value = (Trim(Me.txtFootNote.Text))

        ' The wait window closes before Excel is made visible with the finished sheet.
        Call HideWaitWindow()
        xls.Visible = True

    End Sub

End Class
