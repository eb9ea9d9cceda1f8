' Fills an arrear-bill grid with per-employee amounts, totals them and splits each employee's net
' amount among income tax, GPF, EPF, NPS and cash. The grid's top rows, addressed through
' IGridRow, describe each column: pay head, head ID, type, year, month and due/drawn flag. Data
' rows run from FixedRows to Rows - 2, and the last row holds column totals. Each distribution
' routine writes one target column for the rows in a serial-number range, then calls CalcCashAmt
' to recompute cash as the remainder. It then calls CalculateColumnTotal, so the totals row is
' only current after that final step.
Imports System.Data.OleDb
Imports BriraTo.CommonLibrary
Imports BriraTo.DatabaseLibrary
Imports BriraTo.ArrearLib
Imports BriraTo.FormulaLib
Imports BriraTo.PayRollHeadsLib
Imports BriraTo.GPFLibrary

Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every data cell column by column. Month ("M") columns are summed until the next total
    ''' ("T") column, which receives that sum.
    ''' </summary>
    Private Sub FillGridByData()

        ' Returns before the wait window is shown, so no grid cell changes without display
        ' permission.
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display the Arrear Bill.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim i, j As Integer
        Dim dblVal, TotVal As Double
        Dim strVal As String

        ShowWaitWindow()

        ' Stops at Rows - 2 because the last row is the totals row that CalculateColumnTotal
        ' writes.
        For i = Grid.FixedRows To Grid.Rows - 2
            For j = Grid.FixedCols To Grid.Cols - 1
                ' "S__" columns hold text rather than amounts, so they get a string value and take
                ' no part in any total.
                If Trim(Grid.TextMatrix(IGridRow.PayHead, j)) = "S__" Then
                    strVal = GetPayHeadStringValue(Trim(Grid.TextMatrix(IGridRow.PayheadID, j)), Grid.TextMatrix(i, IGridCol.EmpID), , , cmbArrearFormatID.Text)
                    Grid.TextMatrix(i, j) = Trim(strVal)

                ElseIf Trim(Grid.TextMatrix(IGridRow.PayHead, j)) <> "SB_" Then
                    ' The running total restarts for each group of month columns that ends in a
                    ' "T" column.
                    TotVal = 0
                    ' This loop moves the For counter j forward itself. After Exit Do, Next steps
                    ' past the "T" column, so no column of the group is visited twice.
                    Do
                        If Trim(Grid.TextMatrix(IGridRow.Type, j)) = "M" Then
                            ' An old bill reads the amounts already stored for the selected
                            ' reference. A new bill computes them for the selected arrear format,
                            ' scaled by the employee's attendance factor for that month.
                            If rbOldBill.Checked = True Then
                                dblVal = GetArrearHeadOldValue(Trim(Grid.TextMatrix(IGridRow.PayheadID, j)), Grid.TextMatrix(i, IGridCol.EmpID), Trim(Grid.TextMatrix(IGridRow.Year, j)), Trim(Grid.TextMatrix(IGridRow.Tr_Mon, j)), Trim(Grid.TextMatrix(IGridRow.DueDrawn, j)), cmbReferenceID.Text)
                                Grid.TextMatrix(i, j) = FormatNum(dblVal, 2)
                                TotVal = TotVal + dblVal
                            Else
                                dblVal = GetArrearHeadValue(Trim(Grid.TextMatrix(IGridRow.PayheadID, j)), Grid.TextMatrix(i, IGridCol.EmpID), Trim(Grid.TextMatrix(IGridRow.Year, j)), Trim(Grid.TextMatrix(IGridRow.Tr_Mon, j)), cmbArrearFormatID.Text, GetAttendanceFactor(Grid.TextMatrix(i, IGridCol.EmpID), Trim(Grid.TextMatrix(IGridRow.Tr_Mon, j)), Trim(Grid.TextMatrix(IGridRow.Year, j))), Trim(Grid.TextMatrix(IGridRow.DueDrawn, j)))
                                Grid.TextMatrix(i, j) = FormatNum(dblVal, 2)
                                TotVal = TotVal + dblVal
                            End If
                        End If

                        ' The total is written first. On an old bill, the distribution columns
                        ' below then overwrite it with amounts already posted for the posting
                        ' month.
                        If Trim(Grid.TextMatrix(IGridRow.Type, j)) = "T" Then
                            Grid.TextMatrix(i, j) = FormatNum(TotVal, 2)

                            If rbOldBill.Checked = True Then
                                If j = iColGPF Then
                                    Grid.TextMatrix(i, j) = FormatNum(GetGPFPostedAmtToEmployee(cmbReferenceID.Text, Grid.TextMatrix(i, IGridCol.EmpID), dtPostOn.Value.Year, dtPostOn.Value.Month), 2)
                                ElseIf j = iColTotTax Then
                                    Grid.TextMatrix(i, j) = FormatNum(GetIncomeTaxPostedAmtToEmployee(cmbReferenceID.Text, Grid.TextMatrix(i, IGridCol.EmpID), dtPostOn.Value.Year, dtPostOn.Value.Month), 2)
                                ElseIf j = iColTax Or j = iColEduCess Or j = iColCash Then
                                    Grid.TextMatrix(i, j) = FormatNum(GetArearRestDistFieldValue(cmbReferenceID.Text, Grid.TextMatrix(i, IGridCol.EmpID), Grid.TextMatrix(0, j)), 2)
                                ElseIf j = iColEPF Then
                                    ' The deduction head passed here is read from grid row 9 of
                                    ' this column.
                                    Grid.TextMatrix(i, j) = FormatNum(GetDeductionPostedAmtToEmployee(cmbReferenceID.Text, Grid.TextMatrix(9, j), Grid.TextMatrix(i, IGridCol.EmpID), dtPostOn.Value.Year, dtPostOn.Value.Month), 2)
                                ElseIf j = iColNPS Then
                                    Grid.TextMatrix(i, j) = FormatNum(GetNPSPostedAmtToEmployee(cmbReferenceID.Text, Grid.TextMatrix(i, IGridCol.EmpID), dtPostOn.Value.Year, dtPostOn.Value.Month), 2)
                                End If
                            End If
                            Exit Do
                        End If
                        ' Columns of a type other than "M" or "T" are passed over without being
                        ' written. Reaching the last column ends the group even if no "T" column
                        ' was found.
                        j = j + 1
                        If j >= Grid.Cols Then Exit Do
                    Loop

                Else
                    ' "SB_" columns are blanked.
                    Grid.TextMatrix(i, j) = ""
                End If
            Next
        Next

        ' The totals row is rebuilt only after every data cell is filled.
        CalculateColumnTotal()

        HideWaitWindow()
    End Sub

    ''' <summary>
    ''' Returns the amount stored for one employee, month, pay head and due/drawn flag under a given
    ''' arrear bill. Each call opens and closes its own connection.
    ''' </summary>
    Private Function GetArrearHeadOldValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal DueDrawn As String, ByVal BillReferenceID As String) As Double
        Dim ArCon As Object = New OleDb.OleDbConnection
        ArCon.ConnectionString = ConString
        ArCon.open()

        ' OleDb binds "?" placeholders by position, not by name, so the parameters must be added
        ' in the same order as the columns in the WHERE clause.
        Dim ArCmd As New OleDb.OleDbCommand("Select PayAmt From PS_ArrearBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead=? And Due_Drawn=? And ArrearBillID=?", ArCon)
        ArCmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        ArCmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", forYear))
        ArCmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        ArCmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PayHeadID)))
        ArCmd.Parameters.Add(New OleDb.OleDbParameter("@Due_Drawn", Trim(DueDrawn)))
        ArCmd.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", Trim(BillReferenceID)))

        Try
            GetArrearHeadOldValue = ArCmd.ExecuteScalar
        Catch ex As Exception
            ' A failure while running the query or converting its result to Double gives 0, so the
            ' cell shows 0.00 instead of an error.
            GetArrearHeadOldValue = 0
        End Try
        ' Close sits after the Try block, so it runs whether or not the query failed.
        ArCon.Close()

    End Function

    ''' <summary>
    ''' Recomputes one row's total for the pay head of the edited column iCol, writing it into that
    ''' head's total column.
    ''' </summary>
    Private Sub CalculateMonthTotal(ByVal iRw As Integer, ByVal iCol As Integer)
        Dim i As Integer
        Dim strHead As String
        Dim dblTotAmt As Double

        dblTotAmt = 0
        ' For the tax, GPF and cash heads, the sum covers the run of same-head columns directly to
        ' the left of the fixed total column.
        If Trim(Grid.TextMatrix(IGridRow.PayheadID, iCol)) = Trim(strIncomeTaxHeadID) Then
            i = iColTax - 1
            While Trim(Grid.TextMatrix(IGridRow.PayheadID, i)) = Trim(strIncomeTaxHeadID)
                dblTotAmt = dblTotAmt + DeformatNum(Grid.TextMatrix(iRw, i))
                i = i - 1
            End While
            Grid.TextMatrix(iRw, iColTax) = FormatNum(dblTotAmt, 2)

        ElseIf Trim(Grid.TextMatrix(IGridRow.PayheadID, iCol)) = Trim(strGPFHeadID) Then
            i = iColGPF - 1
            While Trim(Grid.TextMatrix(IGridRow.PayheadID, i)) = Trim(strGPFHeadID)
                dblTotAmt = dblTotAmt + DeformatNum(Grid.TextMatrix(iRw, i))
                i = i - 1
            End While
            Grid.TextMatrix(iRw, iColGPF) = FormatNum(dblTotAmt, 2)

        ElseIf Trim(Grid.TextMatrix(IGridRow.PayheadID, iCol)) = Trim(strCashHeadID) Then
            i = iColCash - 1
            While Trim(Grid.TextMatrix(IGridRow.PayheadID, i)) = Trim(strCashHeadID)
                dblTotAmt = dblTotAmt + DeformatNum(Grid.TextMatrix(iRw, i))
                i = i - 1
            End While
            Grid.TextMatrix(iRw, iColCash) = FormatNum(dblTotAmt, 2)

        Else
            ' For any other head, this walks left past the start of the run of columns sharing
            ' iCol's head ID. The step back one column then lands on its first column.
            i = iCol
            strHead = Grid.TextMatrix(IGridRow.PayheadID, iCol)
            While Trim(Grid.TextMatrix(IGridRow.PayheadID, i)) = Trim(strHead)
                i = i - 1
            End While
            ' Example: if columns 5 to 7 share a head and iCol is 6, the walk stops at 4. Summing
            ' starts at 5, and the total goes into column 8, the first column after the run.
            i = i + 1
            dblTotAmt = 0
            While Trim(Grid.TextMatrix(IGridRow.PayheadID, i)) = Trim(strHead)
                dblTotAmt = dblTotAmt + DeformatNum(Grid.TextMatrix(iRw, i))
                i = i + 1
                ' The scan also stops when it reaches the last column index, so the total is never
                ' written beyond the grid.
                If i = Grid.Cols - 1 Then Exit While
            End While
            Grid.TextMatrix(iRw, i) = FormatNum(dblTotAmt, 2)
        End If
    End Sub

    ''' <summary>
    ''' Sums each column flagged "Y" in the PayElement row over the data rows and writes the result
    ''' into the last row.
    ''' </summary>
    Private Sub CalculateColumnTotal()
        Dim dblTotVal As Double
        Dim i, j As Integer

        dblTotVal = 0
        For j = Grid.FixedCols To Grid.Cols - 1
            If Trim(Grid.TextMatrix(IGridRow.PayElement, j)) = "Y" Then
                dblTotVal = 0
                For i = Grid.FixedRows To Grid.Rows - 2
                    dblTotVal = dblTotVal + DeformatNum(Grid.TextMatrix(i, j))
                Next
                Grid.TextMatrix(Grid.Rows - 1, j) = FormatNum(dblTotVal, 2)
                ' chkTotAmt only grows here and is never reset by this method.
                chkTotAmt = chkTotAmt + dblTotVal
            End If
        Next
    End Sub

    ''' <summary>
    ''' Warns, row by row, where net amount differs from tax total plus GPF, EPF, NPS and cash.
    ''' </summary>
    Private Sub CheckDistributionCol()
        Dim Val1, Val2, Val3, Val4, Val5, Val6 As Double
        Dim i As Integer

        For i = Grid.FixedRows To Grid.Rows - 2
            Val1 = DeformatNum(Grid.TextMatrix(i, iColNetAmt))
            Val2 = DeformatNum(Grid.TextMatrix(i, iColTotTax))
            Val3 = DeformatNum(Grid.TextMatrix(i, iColGPF))
            Val4 = DeformatNum(Grid.TextMatrix(i, iColEPF))
            Val5 = DeformatNum(Grid.TextMatrix(i, iColNPS))
            Val6 = DeformatNum(Grid.TextMatrix(i, iColCash))
            ' The values are compared to the paisa, so even a 0.01 difference prompts. For example, net
            ' 1000 against tax 200, GPF 500 and cash 250 reports a difference of 50. OK moves to
            ' the next row and Cancel stops checking.
            If Math.Round(Val1 - (Val2 + Val3 + Val4 + Val5 + Val6), 2) <> 0 Then
                If MsgBox("There is difference of Rs. " & Val1 - (Val2 + Val3 + Val4 + Val5 + Val6) & " while distribution of Net Amount among Income Tax, GPF and Cash at Sr.No." & Grid.TextMatrix(i, IGridCol.ArrearSerialNumber) & ".", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Dispatches on the distribution field. Any other text in cmbDistField does nothing.
    ''' </summary>
    Private Sub cmdGPFCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGPFCalc.Click
        If Trim(cmbDistField.Text) = "GPF/EPF" Then
            ' Moving the remaining amount to GPF is offered only for GPF/EPF, and it takes
            ' precedence over both distribution modes.
            If chkRestAmtToGPF.Checked = True Then
                TransRestAmtToGPF()
            ElseIf rdbNetAmtMonth.Checked = True Then
                DistGPFMonthWise()
            Else
                DistGPFPerAmt()
            End If
        ElseIf Trim(cmbDistField.Text) = "Income Tax" Then
            If rdbNetAmtMonth.Checked = True Then
                DistTaxMonthWise()
            Else
                DistTaxPerAmt()
            End If
        ElseIf Trim(cmbDistField.Text) = "NPS" Then
            If rdbNetAmtMonth.Checked = True Then
                DistNPSMonthWise()
            Else
                DistNPSPerAmt()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts into GPF, or into EPF when GPF does not apply to the employee, the sum of that
    ''' employee's net-amount month columns in the chosen month range.
    ''' </summary>
    Private Sub DistGPFMonthWise()
        ' Both range ends are set to the 1st of their month, so the comparison is by whole month
        ' and includes both ends.
        Dim firstMonth As Date = New Date(dtPostToGPFFrom.Value.Year, dtPostToGPFFrom.Value.Month, 1)
        Dim forMonth, lastMonth As Date
        lastMonth = New Date(dtPostToGPFTo.Value.Year, dtPostToGPFTo.Value.Month, 1)

        Dim i, j, sr_From, sr_To As Integer
        Dim dblAmt As Double

        ' A blank "from" means serial 1 and a blank "to" means 99999. Val turns non-numeric text
        ' into 0.
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            sr_From = 1
            sr_To = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            sr_From = 1
            sr_To = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            sr_To = 99999
            sr_From = Val(txtSrFrom.Text)
        Else
            sr_From = Val(txtSrFrom.Text)
            sr_To = Val(txtSrTo.Text)
        End If

        For i = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(i, IGridCol.ArrearSerialNumber)) >= sr_From And Val(Grid.TextMatrix(i, IGridCol.ArrearSerialNumber)) <= sr_To Then
                dblAmt = 0
                For j = Grid.FixedCols To Grid.Cols - 1
                    If Trim(Grid.TextMatrix(IGridRow.PayHead, j)) <> "S__" Then
                        If Trim(Grid.TextMatrix(IGridRow.PayHead, j)) <> "SB_" Then
                            If Trim(Grid.TextMatrix(IGridRow.Type, j)) <> "T" Then
                                ' Only non-total columns whose head ID is the net-amount head
                                ' count. A column's month comes from its Year and Tr_Mon header
                                ' rows.
                                If Trim(Grid.TextMatrix(IGridRow.PayheadID, j)) = Trim(strNetAmtHeadID) Then
                                    forMonth = New Date(Grid.TextMatrix(IGridRow.Year, j), Grid.TextMatrix(IGridRow.Tr_Mon, j), 1)
                                    If forMonth >= firstMonth And forMonth <= lastMonth Then
                                        dblAmt = dblAmt + MSNum((Grid.TextMatrix(i, j)))
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next

                If chkRoundTen.Checked = True Then
                    ' Rounds up to the next multiple of ten, for example 1234.50 to 1240. Exact
                    ' multiples such as 1230 stay unchanged.
                    dblAmt = Math.Ceiling(dblAmt / 10) * 10
                End If

                ' Only one of the two columns is written. A value already in the other column
                ' stays and still counts in the cash calculation.
                If IsGPFApplicable(Grid.TextMatrix(i, IGridCol.EmpID)) = False Then
                    Grid.TextMatrix(i, iColEPF) = FormatNum(dblAmt, 2)
                Else
                    Grid.TextMatrix(i, iColGPF) = FormatNum(dblAmt, 2)
                End If

                ' Cash is recomputed straight away so the row stays balanced against its net
                ' amount.
                CalcCashAmt(i)
            End If
        Next
        CalculateColumnTotal()
    End Sub

    ''' <summary>
    ''' Same month-range sum as the GPF routine, with the same date pickers and serial range, but
    ''' always written to the NPS column.
    ''' </summary>
    Private Sub DistNPSMonthWise()
        Dim firstMonth As Date = New Date(dtPostToGPFFrom.Value.Year, dtPostToGPFFrom.Value.Month, 1)
        Dim forMonth, lastMonth As Date
        lastMonth = New Date(dtPostToGPFTo.Value.Year, dtPostToGPFTo.Value.Month, 1)

        Dim i, j, sr_From, sr_To As Integer
        Dim dblAmt As Double

        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            sr_From = 1
            sr_To = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            sr_From = 1
            sr_To = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            sr_To = 99999
            sr_From = Val(txtSrFrom.Text)
        Else
            sr_From = Val(txtSrFrom.Text)
            sr_To = Val(txtSrTo.Text)
        End If

        For i = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(i, IGridCol.ArrearSerialNumber)) >= sr_From And Val(Grid.TextMatrix(i, IGridCol.ArrearSerialNumber)) <= sr_To Then
                dblAmt = 0
                For j = Grid.FixedCols To Grid.Cols - 1
                    If Trim(Grid.TextMatrix(IGridRow.PayHead, j)) <> "S__" Then
                        If Trim(Grid.TextMatrix(IGridRow.PayHead, j)) <> "SB_" Then
                            If Trim(Grid.TextMatrix(IGridRow.Type, j)) <> "T" Then
                                If Trim(Grid.TextMatrix(IGridRow.PayheadID, j)) = Trim(strNetAmtHeadID) Then
                                    forMonth = New Date(Grid.TextMatrix(IGridRow.Year, j), Grid.TextMatrix(IGridRow.Tr_Mon, j), 1)
                                    If forMonth >= firstMonth And forMonth <= lastMonth Then
                                        dblAmt = dblAmt + MSNum((Grid.TextMatrix(i, j)))
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next

                If chkRoundTen.Checked = True Then
                    dblAmt = Math.Ceiling(dblAmt / 10) * 10
                End If

                Grid.TextMatrix(i, iColNPS) = FormatNum(dblAmt, 2)

                CalcCashAmt(i)
            End If
        Next
        CalculateColumnTotal()
    End Sub

    ''' <summary>
    ''' Sets cash to net amount minus total tax, GPF, EPF and NPS. For example, net 1000, tax 200
    ''' and GPF 500 leave cash 300. Cash goes negative when the deductions exceed the net amount.
    ''' </summary>
    Private Sub CalcCashAmt(ByVal rr As Integer)
        Dim dblAmt As Double

        dblAmt = MSNum(Grid.TextMatrix(rr, iColNetAmt)) - (MSNum(Grid.TextMatrix(rr, iColTotTax)) + MSNum(Grid.TextMatrix(rr, iColGPF)) + MSNum(Grid.TextMatrix(rr, iColEPF)) + MSNum(Grid.TextMatrix(rr, iColNPS)))
        Grid.TextMatrix(rr, iColCash) = FormatNum(dblAmt, 2)
    End Sub

    ''' <summary>
    ''' Sets GPF, or EPF when GPF does not apply, to a percentage of each row's net amount or to one
    ''' fixed rupee amount.
    ''' </summary>
    Private Sub DistGPFPerAmt()
        Dim sr_From As Integer
        Dim sr_To As Integer
        Dim i As Integer
        Dim dblCalAmt, dblTotAmt As Double

        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            sr_From = 1
            sr_To = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            sr_From = 1
            sr_To = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            sr_To = 99999
            sr_From = Val(txtSrFrom.Text)
        Else
            sr_From = Val(txtSrFrom.Text)
            sr_To = Val(txtSrTo.Text)
        End If

        For i = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(i, IGridCol.ArrearSerialNumber)) >= sr_From And Val(Grid.TextMatrix(i, IGridCol.ArrearSerialNumber)) <= sr_To Then
                dblTotAmt = MSNum(Grid.TextMatrix(i, iColNetAmt))
                If rdbNetAmtPer.Checked = True Then
                    dblCalAmt = (dblTotAmt * Val(txtNetAmtPer.Text)) / 100
                Else
                    ' The fixed amount is the same for every row in the serial range, whatever
                    ' that row's net amount.
                    dblCalAmt = Val(txtNetAmtRs.Text)
                End If

                ' Example: net 12345 at 10% gives 1234.5. Rounding to ten gives 1240. Otherwise
                ' Math.Round's default round-half-to-even gives 1234.
                If chkRoundTen.Checked = True Then
                    dblCalAmt = Math.Ceiling(dblCalAmt / 10) * 10
                Else
                    dblCalAmt = Math.Round(dblCalAmt, 0)
                End If

                If IsGPFApplicable(Grid.TextMatrix(i, IGridCol.EmpID)) = False Then
                    Grid.TextMatrix(i, iColEPF) = FormatNum(dblCalAmt, 2)
                Else
                    Grid.TextMatrix(i, iColGPF) = FormatNum(dblCalAmt, 2)
                End If

                CalcCashAmt(i)
            End If
        Next
        CalculateColumnTotal()
    End Sub

End Class
