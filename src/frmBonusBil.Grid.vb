' Builds and fills the bonus bill grid, and handles the form's keyboard shortcuts and the tools
' that split each employee's net bonus into tax, GPF/EPF, NPS and cash columns. SetGrid must run
' first: it lays out hidden metadata rows and columns, adds one row per employee ticked in
' frmObjEmpList, adds one column per printable pay head, and records which column holds each
' distribution head. FillGridByData, the distribution routines and CalculateColumnTotal all rely
' on those column indexes and on the last grid row being the total row. The save paths then check
' the split against the net amount and call SaveData.
Imports System.Data.OleDb
Partial Public Class frmBonusBil
    Inherits System.Windows.Forms.Form

    Private Sub frmBonusBill_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc gives the character code, which for Escape (27) and Enter (13) equals the Keys enum
        ' value, so the comparisons work on KeyPress characters.
        Dim byteKey As Short = Asc(e.KeyChar)
        If byteKey = System.Windows.Forms.Keys.Escape Then
            ExitPoint()
        Else
            ' Enter moves focus to the next control by sending Tab, except in TxtTemp, where Enter
            ' is left to that control.
            If byteKey = System.Windows.Forms.Keys.Enter And Me.ActiveControl.Name <> TxtTemp.Name Then
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
        e.KeyChar = Chr(byteKey)
        ' Setting Handled only when the code is 0 lets every other key through unchanged.
        If byteKey = 0 Then e.Handled = True
    End Sub

    Private Sub frmBonusBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData carries the modifier flags above the key code, so dividing by &H10000 leaves
        ' only the modifier bits: Ctrl (&H20000) gives 2 and Shift gives 1, so the test for 2
        ' means Ctrl alone.
        Dim byKey As Short = CShort(e.KeyCode), byShift As Short = CShort(e.KeyData \ &H10000)

        ' Ctrl+S and Ctrl+D are ignored while byteOperation is 5. Ctrl+D first sets byteOperation
        ' to 3 so that SaveData sees that mode. These shortcuts call SaveData without the
        ' CheckDistributionCol pass that cmdSave_Click runs.
        If byKey = Keys.S And byShift = 2 And byteOperation <> 5 Then
            e.SuppressKeyPress = True
            SaveData()
        ElseIf byKey = Keys.D And byShift = 2 And byteOperation <> 5 Then
            byteOperation = 3
            e.SuppressKeyPress = True
            SaveData()
        End If
    End Sub

    Private Sub SetGrid()
        Dim adoCmd As OleDbCommand, adoReader As OleDbDataReader, adoConn As Object = New OleDbConnection, Dt As Date
        Dim iRow, iCol As Integer

        ' The connection is opened before the Try block, so the Finally block that closes it only
        ' covers work done after a successful open.
        adoConn.ConnectionString = ConString
        adoConn.Open()
        Try

        Grid.Clear()
        Grid.Cols = 10 : Grid.Rows = 10
        ' Rows 0–8 and columns 0–8 are zero-height and zero-width metadata slots. Per column, row
        ' 0 holds the pay head ID, row 1 the print-total flag, row 2 the width, row 3 the
        ' expression, row 4 the head type, rows 7 and 8 the bonus month and year, and row 9 the
        ' visible title. Per row, column 4 holds the employee key and column 9 the serial number.
        Grid.RowHeight(0) = 0 : Grid.RowHeight(1) = 0 : Grid.RowHeight(2) = 0 : Grid.RowHeight(3) = 0 : Grid.RowHeight(4) = 0
        Grid.RowHeight(5) = 0 : Grid.RowHeight(6) = 0 : Grid.RowHeight(7) = 0 : Grid.RowHeight(8) = 0 : Grid.RowHeight(9) = 800
        Grid.ColWidth(0) = 0 : Grid.ColWidth(1) = 0 : Grid.ColWidth(2) = 0 : Grid.ColWidth(3) = 0 : Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 0 : Grid.ColWidth(6) = 0 : Grid.ColWidth(7) = 0 : Grid.ColWidth(8) = 0 : Grid.ColWidth(9) = 800

        ' An old bill reads its distribution heads and header fields from the copies stored
        ' against the bill ID in cmbReferenceID. A new bill reads the heads from the current
        ' format settings for cmbBonusFormatID.
        If rbOldBill.Checked = True Then
            adoCmd = New OleDbCommand("Select NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_BonusSettingOldHeads Where BonusBillID=?", adoConn)
            adoCmd.Parameters.Add(New OleDbParameter("@BonusBillID", Trim(cmbReferenceID.Text)))
            adoReader = adoCmd.ExecuteReader

            If adoReader.Read = True Then
                strNetAmtHeadID = Trim(adoReader.GetString(0))
                strIncomeTaxHeadID = Trim(adoReader.GetString(1))
                strGPFHeadID = Trim(adoReader.GetString(2))
                strCashHeadID = Trim(adoReader.GetString(3))
                strEduCessID = Trim(adoReader.GetString(4))
                strTotTaxID = Trim(adoReader.GetString(5))
                strEPFID = Trim(adoReader.GetString(6))
                strNPSID = Trim(adoReader.GetString(7))
            End If
            adoReader.Close()
            adoCmd = Nothing : adoReader = Nothing

            adoCmd = New OleDbCommand("Select BonusFormatID,BillTitle,PostOnMonth,PostOnYear,FootNote,PostedComments,BonusMonth,BonusYear From PS_BonusBillHead Where BonusBillID=?", adoConn)
            adoCmd.Parameters.Add(New OleDbParameter("@BonusBillID", Trim(cmbReferenceID.Text)))
            adoReader = adoCmd.ExecuteReader

            If adoReader.Read = True Then
                ' WantChange is False only while the format combo text is assigned from the stored
                ' bill, and it is set back to True right after.
                WantChange = False
                cmbBonusFormatID.Text = Trim(adoReader.GetString(0))
                WantChange = True
                txtBillTitle.Text = Trim(adoReader.GetString(1))
                ' The stored month and year columns are combined with day 1, so the pickers always
                ' show the first of that month.
                Dt = New Date(adoReader.GetInt16(3), adoReader.GetInt16(2), 1)
                dtPostOn.Value = Dt : Dt = Nothing
                Dt = New Date(adoReader.GetInt16(7), adoReader.GetInt16(6), 1)
                dtBonusMonthYear.Value = Dt : Dt = Nothing
                txtFootNote.Text = Trim(adoReader.GetString(4))
                txtPostingComments.Text = Trim(adoReader.GetString(5))
            End If
            adoReader.Close()
            adoCmd = Nothing : adoReader = Nothing
        Else
            adoCmd = New OleDbCommand("Select NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_BonusSettingHead Where BonusFormatID=?", adoConn)
            adoCmd.Parameters.Add(New OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
            adoReader = adoCmd.ExecuteReader

            If adoReader.Read = True Then
                strNetAmtHeadID = Trim(adoReader.GetString(0))
                strIncomeTaxHeadID = Trim(adoReader.GetString(1))
                strGPFHeadID = Trim(adoReader.GetString(2))
                strCashHeadID = Trim(adoReader.GetString(3))
                strEduCessID = Trim(adoReader.GetString(4))
                strTotTaxID = Trim(adoReader.GetString(5))
                strEPFID = Trim(adoReader.GetString(6))
                strNPSID = Trim(adoReader.GetString(7))
            End If
            adoReader.Close()
            adoCmd = Nothing : adoReader = Nothing
        End If

        iCol = 1
        ' Column 9 becomes the serial number column: title "Sr. No.", width 500 in the metadata
        ' row, and head type "S__".
        Grid.TextMatrix(9, 9) = "Sr. No." : Grid.TextMatrix(2, 9) = 500 : Grid.TextMatrix(4, 9) = "S__"

        ' Only rows ticked in column 4 of the employee list are added. Each added row stores the
        ' value from the list's column 1 and gets a serial number counting from 1 in list order,
        ' so serial numbers have no gaps.
        For iRow = 0 To frmObjEmpList.Grid.RowCount - 1
            If frmObjEmpList.Grid.Item(4, iRow).Value = True Then
                Grid.Rows = Grid.Rows + 1
                Grid.TextMatrix(Grid.Rows - 1, 4) = frmObjEmpList.Grid.Item(1, iRow).Value
                Grid.TextMatrix(Grid.Rows - 1, 9) = iCol
                iCol = iCol + 1
            End If
        Next iRow

        adoCmd = Nothing
        If rbOldBill.Checked = True Then
            adoCmd = New OleDbCommand("Select PayHeadID,PH_Title,IsPrintHeadTotal,ColumnWidth,Expression,PHHeadType From PS_BonusBillOldSetting Where BonusBillID=? And IsPrintInPayBill='Y' Order By PH_SeqNo", adoConn)
            adoCmd.Parameters.Add(New OleDbParameter("@BonusBillID", Trim(cmbReferenceID.Text)))
        Else
            adoCmd = New OleDbCommand("Select PayHeadID,PH_Title,IsPrintHeadTotal,ColumnWidth,Expression,PHHeadType From PS_BonusBillSetting Where BonusFormatID=? And IsPrintInPayBill='Y' Order By PH_SeqNo", adoConn)
            adoCmd.Parameters.Add(New OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
        End If
        adoReader = adoCmd.ExecuteReader

        ' Columns are added in PH_SeqNo order. Both branches fill the same metadata. Only head
        ' types starting with "S" also set their display width from ColumnWidth; other pay head
        ' columns keep the grid's default width.
        Do While adoReader.Read = True
            If Mid(Trim(adoReader.GetString(5)), 1, 1) <> "S" Then
                Grid.Cols = Grid.Cols + 1
                Grid.TextMatrix(0, Grid.Cols - 1) = adoReader.GetString(0)
                Grid.TextMatrix(1, Grid.Cols - 1) = adoReader.GetString(2)
                Grid.TextMatrix(2, Grid.Cols - 1) = adoReader.GetInt64(3)
                Grid.TextMatrix(3, Grid.Cols - 1) = adoReader.GetString(4)
                Grid.TextMatrix(4, Grid.Cols - 1) = adoReader.GetString(5)
                Grid.TextMatrix(7, Grid.Cols - 1) = dtBonusMonthYear.Value.Month
                Grid.TextMatrix(8, Grid.Cols - 1) = dtBonusMonthYear.Value.Year
                Grid.TextMatrix(9, Grid.Cols - 1) = adoReader.GetString(1)
            Else
                Grid.Cols = Grid.Cols + 1
                Grid.TextMatrix(0, Grid.Cols - 1) = adoReader.GetString(0)
                Grid.TextMatrix(1, Grid.Cols - 1) = adoReader.GetString(2)
                Grid.TextMatrix(2, Grid.Cols - 1) = adoReader.GetInt64(3)
                Grid.TextMatrix(3, Grid.Cols - 1) = adoReader.GetString(4)
                Grid.TextMatrix(4, Grid.Cols - 1) = adoReader.GetString(5)
                Grid.TextMatrix(7, Grid.Cols - 1) = dtBonusMonthYear.Value.Month
                Grid.TextMatrix(8, Grid.Cols - 1) = dtBonusMonthYear.Value.Year
                Grid.TextMatrix(9, Grid.Cols - 1) = adoReader.GetString(1)
                Grid.ColWidth(Grid.Cols - 1) = adoReader.GetInt64(3)
            End If
        Loop
        adoReader.Close()
        adoCmd = Nothing

        Finally
            ' The reader is closed here only if an exception left it open, since the normal path
            ' closes it before reaching Finally.
            If adoReader IsNot Nothing AndAlso Not adoReader.IsClosed Then adoReader.Close()
            adoConn.Close()
        End Try

        ' If no pay head columns were added, the form reports it and exits. If pay heads exist but
        ' no employee rows were added, the method returns before adding the total row or mapping
        ' columns.
        If Grid.Cols <= Grid.FixedCols Then
            MsgBox("No any Pay Head is set in the selected Bonus Format ID.", MsgBoxStyle.Critical)
            ExitPoint()
        Else
            If Grid.Rows <= Grid.FixedRows Then Exit Sub
            ' The extra last row is the total row. Every loop over employees therefore stops at
            ' Rows - 2, and CalculateColumnTotal writes into Rows - 1.
            Grid.Rows = Grid.Rows + 1
            Grid.TextMatrix(Grid.Rows - 1, Grid.FixedCols) = "TOTAL :->"

            ' Each column is matched against the stored head IDs in a fixed order, and the first
            ' match wins. If two settings share one ID, only the earlier variable in the chain is
            ' set from that column.
            For iCol = Grid.FixedCols To Grid.Cols - 1
                If Trim(Grid.TextMatrix(0, iCol)) = Trim(strNetAmtHeadID) Then
                    iColNetAmt = iCol
                ElseIf Trim(Grid.TextMatrix(0, iCol)) = Trim(strGPFHeadID) Then
                    iColGPF = iCol
                ElseIf Trim(Grid.TextMatrix(0, iCol)) = Trim(strIncomeTaxHeadID) Then
                    iColTax = iCol
                ElseIf Trim(Grid.TextMatrix(0, iCol)) = Trim(strCashHeadID) Then
                    iColCash = iCol
                ElseIf Trim(Grid.TextMatrix(0, iCol)) = Trim(strEduCessID) Then
                    iColEduCess = iCol
                ElseIf Trim(Grid.TextMatrix(0, iCol)) = Trim(strTotTaxID) Then
                    iColTotTax = iCol
                ElseIf Trim(Grid.TextMatrix(0, iCol)) = Trim(strEPFID) Then
                    iColEPF = iCol
                ElseIf Trim(Grid.TextMatrix(0, iCol)) = Trim(strNPSID) Then
                    iColNPS = iCol
                End If
            Next iCol

            ' The current cell is set to the first data row in column 9 and then column 10.
            Grid.Row = 10 : Grid.Col = 9 : Grid.Col = 10
            TxtTemp.Text = ""
        End If
    End Sub

    Private Sub FillGridByData()
        Dim dblAmt As Double, iRow, iCol As Integer, strTemp As String
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display the Bonus Bill.", MsgBoxStyle.Information) : Exit Sub
        End If

        ShowWaitWindow()

        ' Columns whose metadata type is "S__" get text values, "SB_" columns are blanked, and all
        ' others get amounts formatted to 2 decimals. Old bills take stored values by bill ID. New
        ' bills compute each amount from the column's month and year, with the attendance factor
        ' for that employee and period.
        For iRow = Grid.FixedRows To Grid.Rows - 2
            For iCol = Grid.FixedCols To Grid.Cols - 1
                If Trim(Grid.TextMatrix(4, iCol)) = "S__" Then
                    strTemp = GetPayHeadStringValue(Trim(Grid.TextMatrix(0, iCol)), Grid.TextMatrix(iRow, 4), 0, 0, cmbBonusFormatID.Text)
                    Grid.TextMatrix(iRow, iCol) = Trim(strTemp)
                ElseIf Trim(Grid.TextMatrix(4, iCol)) <> "SB_" Then
                    If rbOldBill.Checked = True Then
                        dblAmt = GetBonusHeadOldValue(Trim(Grid.TextMatrix(0, iCol)), Grid.TextMatrix(iRow, 4), cmbReferenceID.Text)
                        Grid.TextMatrix(iRow, iCol) = FormatNum(dblAmt, 2)
                    Else
                        dblAmt = GetBonusHeadValue(Trim(Grid.TextMatrix(0, iCol)), Grid.TextMatrix(iRow, 4), Trim(Grid.TextMatrix(8, iCol)), Trim(Grid.TextMatrix(7, iCol)), cmbBonusFormatID.Text, GetAttendanceFactor(Grid.TextMatrix(iRow, 4), Trim(Grid.TextMatrix(7, iCol)), Trim(Grid.TextMatrix(8, iCol))))
                        Grid.TextMatrix(iRow, iCol) = FormatNum(dblAmt, 2)
                    End If
                Else
                    Grid.TextMatrix(iRow, iCol) = ""
                End If
            Next iCol
        Next iRow

        ' Only new bills are redistributed automatically; old bills keep their stored cash and GPF
        ' values.
        If rbNewBill.Checked = True Then
            AutoDistributeNetAmt()
        End If

        ' Totals are recomputed after any redistribution, so the total row reflects the final cell
        ' values.
        CalculateColumnTotal()
        HideWaitWindow()
    End Sub

    Private Sub CalculateColumnTotal()
        Dim dblTot As Double, iRow, iCol As Integer

        For iCol = Grid.FixedCols To Grid.Cols - 1
            ' Only columns flagged "Y" in metadata row 1 get a total; other columns keep whatever
            ' is already in the total row.
            If Trim(Grid.TextMatrix(1, iCol)) <> "Y" Then GoTo PassControl
            dblTot = 0
            For iRow = Grid.FixedRows To Grid.Rows - 2
                ' Cells are parsed back from their formatted text, so 1,200.50 and 800.00 sum to
                ' 2000.5, written as a two-decimal amount.
                dblTot = dblTot + DeformatNum(Grid.TextMatrix(iRow, iCol))
            Next iRow
            Grid.TextMatrix(Grid.Rows - 1, iCol) = FormatNum(dblTot, 2)
PassControl:
        Next iCol
    End Sub

    Private Sub AutoDistributeNetAmt()
        Dim dblNet, dblGPF, dblCash As Double, iRow As Integer

        ' Rows where GPF is not applicable get the whole net amount in cash and a blank GPF cell.
        ' Other rows are left as computed. The column indexes come from SetGrid.
        For iRow = Grid.FixedRows To Grid.Rows - 2
            dblNet = DeformatNum(Grid.TextMatrix(iRow, iColNetAmt))
            dblGPF = DeformatNum(Grid.TextMatrix(iRow, iColGPF))
            dblCash = DeformatNum(Grid.TextMatrix(iRow, iColCash))
            If IsGPFApplicable(Grid.TextMatrix(iRow, 4)) = False Then
                Grid.TextMatrix(iRow, iColCash) = FormatNum(dblNet, 2)
                Grid.TextMatrix(iRow, iColGPF) = ""
            End If
        Next iRow
    End Sub

    Private Sub CheckDistributionCol()
        Dim dblNet, dblGPF, dblCash, dblTax, dblEPF, dblNPS As Double, iRow As Integer

        For iRow = Grid.FixedRows To Grid.Rows - 2
            dblNet = DeformatNum(Grid.TextMatrix(iRow, iColNetAmt)) : dblTax = DeformatNum(Grid.TextMatrix(iRow, iColTotTax))
            dblGPF = DeformatNum(Grid.TextMatrix(iRow, iColGPF)) : dblEPF = DeformatNum(Grid.TextMatrix(iRow, iColEPF))
            dblNPS = DeformatNum(Grid.TextMatrix(iRow, iColNPS)) : dblCash = DeformatNum(Grid.TextMatrix(iRow, iColCash))
            ' Doubles are compared to the paisa, so the split must add up to the net amount. For
            ' example, net 10000 with tax 1000, GPF 3000 and cash 5000 reports a difference of
            ' 1000. The TotTax column is used here, not the income tax column.
            If Math.Round(dblNet - (dblTax + dblGPF + dblEPF + dblNPS + dblCash), 2) <> 0 Then
                ' The message shows the unrounded difference and the row's serial number. OK
                ' continues to the next row. Cancel stops checking the remaining rows.
                If MsgBox("There is difference of Rs. " & (dblNet - (dblTax + dblGPF + dblEPF + dblNPS + dblCash)) & " while distribution of Bonus Amount among Income Tax, GPF and Cash at Sr.No." & Grid.TextMatrix(iRow, 9) & ".", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
            End If
        Next iRow
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' CheckDistributionCol returns nothing, so SaveData runs whichever button the user picks
        ' in its prompts.
        CheckDistributionCol()
        SaveData()
    End Sub


    Private Sub cmdGPFCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGPFCalc.Click
        ' The action depends on the exact text of cmbDistField. Any other text leaves the grid
        ' unchanged.
        If Trim(cmbDistField.Text) = "GPF/EPF" Then
            If chkRestAmtToGPF.Checked = True Then
                TransRestAmtToGPF()
            Else
                DistGPFPerAmt()
            End If
        ElseIf Trim(cmbDistField.Text) = "Income Tax" Then
            DistTaxPerAmt()
        ElseIf Trim(cmbDistField.Text) = "NPS" Then
            DistNPSPerAmt()
        End If

    End Sub

    Private Sub DistGPFPerAmt()
        Dim iRow As Integer, iSrFrom, iSrTo As Integer, dblNetAmt As Double
        Dim dblGPFAmt As Double

        ' A blank lower bound becomes 1 and a blank upper bound becomes 99999. Non-numeric text
        ' gives 0 through Val, so a blank "from" with "to" 25 selects serial numbers 1 to 25.
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iSrFrom = 1 : iSrTo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iSrFrom = 1 : iSrTo = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            iSrTo = 99999 : iSrFrom = Val(txtSrFrom.Text)
        Else
            iSrFrom = Val(txtSrFrom.Text) : iSrTo = Val(txtSrTo.Text)
        End If

        For iRow = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(iRow, 9)) >= iSrFrom And Val(Grid.TextMatrix(iRow, 9)) <= iSrTo Then
                ' The GPF amount is either a percentage of the row's net amount or the same fixed
                ' rupee figure for every selected row.
                dblNetAmt = MSNum(Grid.TextMatrix(iRow, iColNetAmt))
                If rdbNetAmtPer.Checked = True Then
                    dblGPFAmt = (dblNetAmt * Val(txtNetAmtPer.Text)) / 100
                Else
                    dblGPFAmt = Val(txtNetAmtRs.Text)
                End If
                ' For example, net 12345 at 12% gives 1481.4. Rounding up to ten gives 1490.
                ' Otherwise it becomes 1481, because Math.Round uses banker's rounding by default,
                ' so 2.5 becomes 2.
                If chkRoundTen.Checked = True Then
                    dblGPFAmt = Math.Ceiling(dblGPFAmt / 10) * 10
                Else
                    dblGPFAmt = Math.Round(dblGPFAmt, 0)
                End If
                ' Employees without GPF get the same amount in the EPF column instead. CalcCashAmt
                ' is called after each changed row, and totals are refreshed once after the loop.
                If IsGPFApplicable(Grid.TextMatrix(iRow, 4)) = False Then
                    Grid.TextMatrix(iRow, iColEPF) = FormatNum(dblGPFAmt, 2)
                Else
                    Grid.TextMatrix(iRow, iColGPF) = FormatNum(dblGPFAmt, 2)
                End If
                CalcCashAmt(iRow)
            End If
        Next iRow

        CalculateColumnTotal()
    End Sub

    Private Sub DistNPSPerAmt()
        Dim iRow As Integer, iSrFrom, iSrTo As Integer, dblNetAmt, dblNPSAmt As Double

        ' The serial range works the same way as in DistGPFPerAmt: blank bounds become 1 and
        ' 99999.
        If Trim(txtSrFrom.Text) = "" And Trim(txtSrTo.Text) = "" Then
            iSrFrom = 1 : iSrTo = 99999
        ElseIf Trim(txtSrFrom.Text) = "" Then
            iSrFrom = 1 : iSrTo = Val(txtSrTo.Text)
        ElseIf Trim(txtSrTo.Text) = "" Then
            iSrTo = 99999 : iSrFrom = Val(txtSrFrom.Text)
        Else
            iSrFrom = Val(txtSrFrom.Text) : iSrTo = Val(txtSrTo.Text)
        End If

        For iRow = Grid.FixedRows To Grid.Rows - 2
            If Val(Grid.TextMatrix(iRow, 9)) >= iSrFrom And Val(Grid.TextMatrix(iRow, 9)) <= iSrTo Then
                dblNetAmt = MSNum(Grid.TextMatrix(iRow, iColNetAmt))
                If rdbNetAmtPer.Checked = True Then
                    dblNPSAmt = (dblNetAmt * Val(txtNetAmtPer.Text)) / 100
                Else
                    dblNPSAmt = Val(txtNetAmtRs.Text)
                End If
                ' The rounding choices match the GPF split: up to the next multiple of ten, or to
                ' the nearest rupee with banker's rounding.
                If chkRoundTen.Checked = True Then
                    dblNPSAmt = Math.Ceiling(dblNPSAmt / 10) * 10
                Else
                    dblNPSAmt = Math.Round(dblNPSAmt, 0)
                End If
                ' Unlike the GPF split, the NPS amount always goes to the NPS column whether or
                ' not GPF applies. Each row's cash is then recomputed, and totals are refreshed
                ' after the loop.
                Grid.TextMatrix(iRow, iColNPS) = FormatNum(dblNPSAmt, 2)
                CalcCashAmt(iRow)
            End If
        Next iRow

        CalculateColumnTotal()
    End Sub

End Class
