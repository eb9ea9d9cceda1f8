' Fills deduction columns of the arrear bill grid for every row whose serial in column 9 falls in
' the range typed into txtSrFrom/txtSrTo. NPS comes from a percentage of each row's net amount or
' a fixed rupee figure. Tax comes either the same way or as the sum of month-wise net-amount
' columns inside a date window. The remainder after tax and NPS goes to GPF or EPF. Each routine
' writes its cells, calls CalcCashAmt for each changed row, and then calls CalculateColumnTotal
' once, so the totals match the new values.
Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form

    Private Sub DistNPSPerAmt()
        Dim i, iFrom, iTo As Integer
        Dim dblAmt, dblCompAmt As Double
        ' Blank bounds widen the range, so both blank covers serials 1 to 99999, and From "5" with
        ' To blank gives 5 to 99999; Val turns non-numeric text into 0.
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iFrom = 1
            iTo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iFrom = 1
            iTo = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            iTo = 99999
            iFrom = Val(txtSrFrom.Text)
        Else
            iFrom = Val(txtSrFrom.Text)
            iTo = Val(txtSrTo.Text)
        End If


        ' Runs from the first data row to Rows - 2, so the last grid row is never written.
        For i = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(i, 9)) >= iFrom And Val(Grid.TextMatrix(i, 9)) <= iTo Then
                dblCompAmt = MSNum(Grid.TextMatrix(i, iColNetAmt))
                If rdbNetAmtPer.Checked = True Then
                    ' The percentage is applied to the row's net amount, so 8000 at 10% gives 800;
                    ' in rupee mode every row gets the same amount.
                    dblAmt = dblCompAmt * Val(txtNetAmtPer.Text) / 100
                Else
                    dblAmt = Val(txtNetAmtRs.Text)
                End If

                If chkRoundTen.Checked = True Then
                    ' Rounds up to the next multiple of ten, so 123.4 becomes 130 while 120 stays
                    ' 120; otherwise Math.Round uses banker's rounding, so 2.5 becomes 2.
                    dblAmt = Math.Ceiling(dblAmt / 10) * 10
                Else
                    dblAmt = Math.Round(dblAmt)
                End If
                Grid.TextMatrix(i, iColNPS) = FormatNum(dblAmt, 2)
                CalcCashAmt(i)
            End If
        Next
        Call CalculateColumnTotal()
    End Sub

    Private Sub TransRestAmtToGPF()
        Dim dblAmt, dblNetAmt, dblTaxAmt As Double
        Dim i, iFrom, iTo As Integer
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iFrom = 1
            iTo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iFrom = 1
            iTo = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            iTo = 99999
            iFrom = Val(txtSrFrom.Text)
        Else
            iFrom = Val(txtSrFrom.Text)
            iTo = Val(txtSrTo.Text)
        End If


        For i = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(i, 9)) >= iFrom And Val(Grid.TextMatrix(i, 9)) <= iTo Then
                dblNetAmt = MSNum(Grid.TextMatrix(i, iColNetAmt))
                dblTaxAmt = MSNum(Grid.TextMatrix(i, iColTotTax))
                ' Whatever the net amount leaves after total tax and NPS is the amount to post, so
                ' net 10000, tax 1500 and NPS 1000 leave 7500.
                dblAmt = dblNetAmt - dblTaxAmt - MSNum(Grid.TextMatrix(i, iColNPS))
                ' Column 4 must hold a number, or CLng throws; the fund not chosen keeps its
                ' current value and is subtracted, so 7500 with EPF 500 puts 7000 in GPF.
                If IsGPFApplicable(CLng(Grid.TextMatrix(i, 4))) = False Then
                    Grid.TextMatrix(i, iColEPF) = FormatNum(dblAmt - MSNum(Grid.TextMatrix(i, iColGPF)), 2)
                Else
                    Grid.TextMatrix(i, iColGPF) = FormatNum(dblAmt - MSNum(Grid.TextMatrix(i, iColEPF)), 2)
                End If
                CalcCashAmt(i)
            End If
        Next
        Call CalculateColumnTotal()
    End Sub

    Private Sub DistTaxMonthWise()
        Dim dblEduCess, dblAmt As Double
        Dim y, i, iFrom, iTo As Integer
        ' Both picker dates are moved to the first of their month, so a column's month counts
        ' whenever it lies between the two months, inclusive.
        Dim datFrom As New Date(dtPostToGPFFrom.Value.Year, dtPostToGPFFrom.Value.Month, 1)
        Dim datTo As New Date(dtPostToGPFTo.Value.Year, dtPostToGPFTo.Value.Month, 1)
        Dim datEffDate As Date
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iFrom = 1
            iTo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iFrom = 1
            iTo = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            iTo = 99999
            iFrom = Val(txtSrFrom.Text)
        Else
            iFrom = Val(txtSrFrom.Text)
            iTo = Val(txtSrTo.Text)
        End If


        For i = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(i, 9)) >= iFrom And Val(Grid.TextMatrix(i, 9)) <= iTo Then
                dblAmt = 0
                ' Header rows describe each column: row 0 holds the head ID, row 4 a code whose
                ' "S__" and "SB_" values are skipped, row 6 a flag whose "T" value is skipped, row
                ' 7 the month and row 8 the year.
                For y = Grid.FixedCols To Grid.Cols - 1
                    If Trim(Grid.TextMatrix(4, y)) <> "S__" Then
                        If Trim(Grid.TextMatrix(4, y)) <> "SB_" Then
                            If Trim(Grid.TextMatrix(6, y)) <> "T" Then
                                If Trim(Grid.TextMatrix(0, y)) = Trim(strNetAmtHeadID) Then
                                    ' Rows 8 and 7 must be numeric, or CInt throws.
                                    datEffDate = New Date(CInt(Grid.TextMatrix(8, y)), CInt(Grid.TextMatrix(7, y)), 1)

                                    If datEffDate >= datFrom And datEffDate <= datTo Then
                                        dblAmt = dblAmt + MSNum(Grid.TextMatrix(i, y))
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                ' Unlike the per-amount routines, the sum is left unrounded when rounding to ten
                ' is off.
                If chkRoundTen.Checked = True Then
                    dblAmt = Math.Ceiling(dblAmt / 10) * 10
                End If
                If Trim(txtEduCess.Text) = "" Then
                    dblEduCess = 0
                Else
                    ' Cess is a percentage of the tax, and Int drops the fraction, so tax 1230 at
                    ' 3% gives 36.9, which becomes 36.
                    dblEduCess = dblAmt * Val(txtEduCess.Text) / 100
                    If chkRemDecVal.Checked = True Then
                        dblEduCess = Int(dblEduCess)
                    End If
                End If
                Grid.TextMatrix(i, iColTax) = FormatNum(dblAmt, 2)
                Grid.TextMatrix(i, iColEduCess) = FormatNum(dblEduCess, 2)
                ' Total tax is the tax plus the cess, and TransRestAmtToGPF later subtracts this
                ' column.
                Grid.TextMatrix(i, iColTotTax) = FormatNum(dblAmt + dblEduCess, 2)
                CalcCashAmt(i)
            End If
        Next
        Call CalculateColumnTotal()
    End Sub

    ''' <summary>
    ''' Works out tax per row the same way DistNPSPerAmt works out NPS, and it reads the same
    ''' percentage and rupee inputs.
    ''' </summary>
    Private Sub DistTaxPerAmt()
        Dim dblEduCess, dblAmt, dblCompAmt As Double
        Dim i, iFrom, iTo As Integer
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iFrom = 1
            iTo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iFrom = 1
            iTo = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            iTo = 99999
            iFrom = Val(txtSrFrom.Text)
        Else
            iFrom = Val(txtSrFrom.Text)
            iTo = Val(txtSrTo.Text)
        End If


        For i = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(i, 9)) >= iFrom And Val(Grid.TextMatrix(i, 9)) <= iTo Then
                dblCompAmt = MSNum(Grid.TextMatrix(i, iColNetAmt))
                If rdbNetAmtPer.Checked = True Then
                    dblAmt = dblCompAmt * Val(txtNetAmtPer.Text) / 100
                Else
                    dblAmt = Val(txtNetAmtRs.Text)
                End If

                If chkRoundTen.Checked = True Then
                    dblAmt = Math.Ceiling(dblAmt / 10) * 10
                Else
                    dblAmt = Math.Round(dblAmt)
                End If
                If Trim(txtEduCess.Text) = "" Then
                    dblEduCess = 0
                Else
                    dblEduCess = dblAmt * Val(txtEduCess.Text) / 100
                    If chkRemDecVal.Checked = True Then
                        dblEduCess = Int(dblEduCess)
                    End If
                End If
                Grid.TextMatrix(i, iColTax) = FormatNum(dblAmt, 2)
                Grid.TextMatrix(i, iColEduCess) = FormatNum(dblEduCess, 2)
                Grid.TextMatrix(i, iColTotTax) = FormatNum(dblAmt + dblEduCess, 2)
                CalcCashAmt(i)
            End If
        Next
        Call CalculateColumnTotal()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' CheckDistributionCol runs before SaveData writes anything.
        CheckDistributionCol()

        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Both the exit button and any other caller close the form through this one routine.
    ''' </summary>
    Private Sub ExitPoint()
        Me.Close()
    End Sub

End Class
