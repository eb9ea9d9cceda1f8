' Sets bonus bill deductions, row by row, for the grid rows whose serial value in column 9 falls
' within the range in txtSrFrom and txtSrTo. DistTaxPerAmt sets each row's tax as a percentage of
' net or a fixed amount, then adds a percentage cess. TransRestAmtToGPF puts whatever net is left
' after tax and NPS into one PF column. Both call CalcCashAmt for each changed row and then
' CalculateColumnTotal once at the end.
Partial Public Class frmBonusBil
    Inherits System.Windows.Forms.Form

    Private Sub TransRestAmtToGPF()
        Dim d As Double
        Dim r, iMinSrNo, iMaxSrNo As Integer
        Dim dNetAmt, dTax As Double
        ' A blank box defaults to 1 or 99999. Val turns text that is not a number into 0, so "abc"
        ' in From with To blank selects rows 0 to 99999.
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iMinSrNo = 1
            iMaxSrNo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iMinSrNo = 1
            iMaxSrNo = CInt(Val(txtSrTo.Text))
        ElseIf Trim(txtSrTo.Text) = "" Then
            iMaxSrNo = 99999
            iMinSrNo = CInt(Val(txtSrFrom.Text))
        Else
            iMinSrNo = CInt(Val(txtSrFrom.Text))
            iMaxSrNo = CInt(Val(txtSrTo.Text))
        End If
        r = Grid.FixedRows
        ' The loop stops before the last grid row, so that row is never changed.
        Do While r < Grid.Rows - 1
            ' The range is inclusive: From 5 and To 8 selects rows whose column 9 holds 5, 6, 7 or
            ' 8.
            If Val(Grid.TextMatrix(r, 9)) >= iMinSrNo And Val(Grid.TextMatrix(r, 9)) <= iMaxSrNo Then
                dNetAmt = MSNum(Grid.TextMatrix(r, iColNetAmt))
                dTax = MSNum(Grid.TextMatrix(r, iColTotTax))
                d = dNetAmt - dTax - MSNum(Grid.TextMatrix(r, iColNPS))

                ' The remainder goes to EPF when GPF does not apply, otherwise to GPF. Because
                ' CalcCashAmt also subtracts both PF columns and NPS, the remainder is taken after
                ' NPS and the other PF column, so cash works out to zero.
                If Not IsGPFApplicable(CLng(Grid.TextMatrix(r, 4))) Then Grid.TextMatrix(r, iColEPF) = FormatNum(d - MSNum(Grid.TextMatrix(r, iColGPF)), 2) Else Grid.TextMatrix(r, iColGPF) = FormatNum(d - MSNum(Grid.TextMatrix(r, iColEPF)), 2)
                CalcCashAmt(r)
            End If
            r = r + 1
        Loop
        CalculateColumnTotal()
    End Sub

    Private Sub CalcCashAmt(ByVal rr As Integer)
        Dim dNetAmt, dCash As Double
        dNetAmt = MSNum(Grid.TextMatrix(rr, iColNetAmt))
        ' Cash goes negative when the deductions exceed net.
        dCash = dNetAmt - (MSNum(Grid.TextMatrix(rr, iColTotTax)) + MSNum(Grid.TextMatrix(rr, iColGPF)) + MSNum(Grid.TextMatrix(rr, iColEPF)) + MSNum(Grid.TextMatrix(rr, iColNPS)))
        Grid.TextMatrix(rr, iColCash) = FormatNum(dCash, 2)
    End Sub

    Private Sub DistTaxPerAmt()
        Dim d, dOvertime As Double
        Dim r, iMinSrNo, iMaxSrNo As Integer
        Dim dNetAmt As Double
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iMinSrNo = 1
            iMaxSrNo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iMinSrNo = 1
            iMaxSrNo = CInt(Val(txtSrTo.Text))
        ElseIf Trim(txtSrTo.Text) = "" Then
            iMaxSrNo = 99999
            iMinSrNo = CInt(Val(txtSrFrom.Text))
        Else
            iMinSrNo = CInt(Val(txtSrFrom.Text))
            iMaxSrNo = CInt(Val(txtSrTo.Text))
        End If
        r = Grid.FixedRows
        Do While r < Grid.Rows - 1
            If Val(Grid.TextMatrix(r, 9)) >= iMinSrNo And Val(Grid.TextMatrix(r, 9)) <= iMaxSrNo Then
                dNetAmt = MSNum(Grid.TextMatrix(r, iColNetAmt))
                ' With 10% on a net of 12345, d is 1234.5.
                If rdbNetAmtPer.Checked Then d = dNetAmt * Val(txtNetAmtPer.Text) / 100 Else d = Val(txtNetAmtRs.Text)

                ' Rounding up to tens gives 1240. Otherwise Math.Round rounds halves to even,
                ' giving 1234.
                If chkRoundTen.Checked Then d = Math.Ceiling(d / 10) * 10 Else d = Math.Round(d, 0)

                ' At 3% on 1240 the cess is 37.2, which becomes 37 when chkRemDecVal is checked.
                If Trim(txtEduCess.Text) = "" Then dOvertime = 0 Else dOvertime = d * Val(txtEduCess.Text) / 100
                If chkRemDecVal.Checked Then dOvertime = Int(dOvertime)

                Grid.TextMatrix(r, iColTax) = FormatNum(d, 2)
                Grid.TextMatrix(r, iColEduCess) = FormatNum(dOvertime, 2)
                ' Total tax is what CalcCashAmt and TransRestAmtToGPF subtract from net.
                Grid.TextMatrix(r, iColTotTax) = FormatNum(d + dOvertime, 2)

                CalcCashAmt(r)
            End If
            r = r + 1
        Loop
        CalculateColumnTotal()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
    Private Sub ExitPoint()
        Me.Close()
    End Sub
End Class
