' Loads the arrear bill form's lookup lists and builds its flex grid, where hidden header rows
' carry data for each column and each ticked employee becomes a data row. Load fills the format
' and reference combos, creates frmObjEmpList and calls RefreshEmpList. SetGrid later reads the
' ticked rows from that list form's grid, so the list form must exist before SetGrid runs. SetGrid
' takes its key head IDs and pay-head columns from the saved old-bill tables keyed by reference ID
' when rbOldBill is checked, otherwise from the format settings keyed by format ID. Key handlers
' route Esc, Enter, Ctrl+S and Ctrl+D, and Ctrl+D switches byteOperation to DeleteMode before
' calling SaveData.
Imports ADODB
Imports MSFlexGridLib
Imports IntactJpackage

Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form

    Private Sub frmArrearBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmdArrearBill As OleDb.OleDbCommand
        Dim dtrArrearBill As OleDb.OleDbDataReader
        ' The connection is held as Object, so its members are late-bound; it is opened here and
        ' closed near the end of Load.
        Dim ConArrearBill As Object = New OleDb.OleDbConnection
        ConArrearBill.ConnectionString = DatabaseLibrary.ConString
        ConArrearBill.Open()
        IsFormLoded = False
        IsAttSheetRequiredRefress = True
        flgMonthBrk = False
        Me.MdiParent = MDIParent1
        ' WantChange stays False while both combos are filled and is set back to True once they
        ' are done.
        WantChange = False
        '-------------------------------------------------------
        cmdArrearBill = New OleDb.OleDbCommand("Select Distinct ArrearFormatID From PS_ArrearSettingHead", ConArrearBill)
        dtrArrearBill = cmdArrearBill.ExecuteReader
        While dtrArrearBill.Read
            cmbArrearFormatID.Items.Add(Trim(dtrArrearBill.GetString(0)))
            ' Text is reassigned on every row, so after the loop the combo shows the last format
            ' ID read. The query has no ORDER BY, so the database decides which ID that is.
            cmbArrearFormatID.Text = Trim(dtrArrearBill.GetString(0))
        End While
        dtrArrearBill.Close()
        cmdArrearBill = Nothing

        cmdArrearBill = New OleDb.OleDbCommand("Select Distinct ArrearBillID From PS_ArrearBillHead Order By ArrearBillID Desc", ConArrearBill)
        dtrArrearBill = cmdArrearBill.ExecuteReader
        While dtrArrearBill.Read
            cmbReferenceID.Items.Add(Trim(dtrArrearBill.GetString(0)))
            ' IDs arrive in descending order, so the combo ends up showing the lowest-sorting bill
            ' ID.
            cmbReferenceID.Text = Trim(dtrArrearBill.GetString(0))
        End While
        dtrArrearBill.Close()
        cmdArrearBill = Nothing

        WantChange = True
        byteOperation = OpMode.AddMode
        ' SetGrid reads the ticked rows of frmObjEmpList.Grid, so this instance must be created
        ' before any grid is built.
        frmObjEmpList = New frmEmployeeList

        Call RefreshEmpList()

        IsFormLoded = True
        ConArrearBill.Close()
        rdbBasicPay.Checked = True

        chkTotAmt = 0
    End Sub

    Private Sub frmArrearBill_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Esc (27) leaves through ExitPoint. Enter (13) becomes a Tab that moves focus to the next
        ' control, except when TxtTemp is the active control.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Call ExitPoint()
        Else
            If (KeyAscii = 13 And (Not Me.ActiveControl.Name = TxtTemp.Name)) Then
                SendKeys.Send("{TAB}")
            End If
        End If
        ' KeyAscii is written back to the event, and a value of zero marks the key as handled so
        ' it is swallowed.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmArrearBill_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' KeyData keeps the modifier flags above the low 16 bits, so dividing by &H10000 gives 1
        ' for Shift, 2 for Control and 4 for Alt, summed when combined. Shift = 2 therefore means
        ' Control alone; Ctrl+Shift+S gives 3 and is ignored.
        Dim Shift As Short = e.KeyData \ &H10000
        If (KeyCode = Keys.S And Shift = 2) And (Not byteOperation = OpMode.ViewMode) Then '--- Ctrl+S
            e.SuppressKeyPress = True
            Call SaveData()
        ElseIf (KeyCode = Keys.D And Shift = 2) And (Not byteOperation = OpMode.ViewMode) Then
            ' Delete reuses SaveData, which reads byteOperation; in this code the mode stays
            ' DeleteMode after the call returns.
            byteOperation = OpMode.DeleteMode
            e.SuppressKeyPress = True
            Call SaveData()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the bill grid: a header of hidden metadata rows, one row per ticked employee,
    ''' month-by-month columns plus a Total column for each pay head, and a totals row. It also
    ''' records which Total columns hold the key heads such as net amount, GPF and tax.
    ''' </summary>
    Private Sub SetGrid()
        Dim ConGrid As Object = New OleDb.OleDbConnection
        Dim CmdGrid As OleDb.OleDbCommand
        Dim dtrGrid As OleDb.OleDbDataReader
        Dim iRows, iCols, intLineNo As Integer
        Dim datCur As Date
        Dim bytFromMonth, bytToMonth, bytMonth As Byte
        Dim intFromYear, intToYear, intYear As Integer

        ConGrid.ConnectionString = DatabaseLibrary.ConString
        ConGrid.Open()

        Grid.Clear()
        Grid.Cols = 10
        Grid.Rows = 10
        ' Rows 0 to 9 form the header. Only row 3 (month label), row 5 (Due/Drawn band) and row 9
        ' (head title) are visible. The zero-height rows hold data for each column: 0 pay head ID,
        ' 1 print-total flag, 2 width, 4 head type, 6 M/T marker, 7 month number, 8 year.
        Grid.RowHeight(0) = 0
        Grid.RowHeight(1) = 0
        Grid.RowHeight(2) = 0
        Grid.RowHeight(3) = 300
        Grid.RowHeight(4) = 0
        Grid.RowHeight(5) = 300
        Grid.RowHeight(6) = 0
        Grid.RowHeight(7) = 0
        Grid.RowHeight(8) = 0
        Grid.RowHeight(9) = 800
        ' Columns 0 to 8 are hidden, and column 4 receives each employee's value from the list
        ' form. Column 9 is the visible serial number column, so pay-head columns start at index
        ' 10.
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 0
        Grid.ColWidth(6) = 0
        Grid.ColWidth(7) = 0
        Grid.ColWidth(8) = 0
        Grid.ColWidth(9) = 800


        If rbOldBill.Checked = True Then
            ' An old bill takes its key head IDs from the copy saved with that bill rather than
            ' from the current format settings.
            CmdGrid = New OleDb.OleDbCommand("Select NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_ArrearSettingOldHeads Where ArrearBillID=?", ConGrid)
            CmdGrid.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", Trim(cmbReferenceID.Text)))
            dtrGrid = CmdGrid.ExecuteReader
            ' If no row matches, the str*ID fields keep whatever values an earlier call left in
            ' them.
            If dtrGrid.Read = True Then
                strNetAmtHeadID = Trim(dtrGrid.GetString(0))
                strIncomeTaxHeadID = Trim(dtrGrid.GetString(1))
                strGPFHeadID = Trim(dtrGrid.GetString(2))
                strCashHeadID = Trim(dtrGrid.GetString(3))
                strEduCessID = Trim(dtrGrid.GetString(4))
                strTotTaxID = Trim(dtrGrid.GetString(5))
                strEPFID = Trim(dtrGrid.GetString(6))
                strNPSID = Trim(dtrGrid.GetString(7))
            End If
            dtrGrid.Close()
            CmdGrid = Nothing
            dtrGrid = Nothing

            CmdGrid = New OleDb.OleDbCommand("Select ArrearFormatID,BillFromMonth,BillFromYear,BillToMonth,BillToYear,BillTitle,GPFFromMonth,GPFFromYear,GPFToMonth,GPFToYear,PostOnMonth,PostOnYear,FootNote,PostedComments,DueAsPerMonth,DueAsPerYear From PS_ArrearBillHead Where ArrearBillID=?", ConGrid)
            CmdGrid.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", Trim(cmbReferenceID.Text)))
            dtrGrid = CmdGrid.ExecuteReader
            If dtrGrid.Read = True Then
                ' WantChange is lowered only while the format ID is set from the saved bill.
                WantChange = False
                '-----------------------------
                cmbArrearFormatID.Text = Trim(dtrGrid.GetString(0))
                WantChange = True
                '-----------------------------
                datCur = New Date(dtrGrid.GetInt16(2), dtrGrid.GetInt16(1), 1)
                dtBillFrom.Value = datCur
                datCur = datCur.MinValue
                datCur = New Date(dtrGrid.GetInt16(4), dtrGrid.GetInt16(3), 1)
                dtBillTo.Value = datCur
                datCur = datCur.MinValue
                txtBillTitle.Text = Trim(dtrGrid.GetString(5))
                datCur = New Date(dtrGrid.GetInt16(7), dtrGrid.GetInt16(6), 1)
                dtPostToGPFFrom.Value = datCur
                datCur = datCur.MinValue
                datCur = New Date(dtrGrid.GetInt16(9), dtrGrid.GetInt16(8), 1)
                dtPostToGPFTo.Value = datCur
                datCur = datCur.MinValue
                datCur = New Date(dtrGrid.GetInt16(11), dtrGrid.GetInt16(10), 1)
                dtPostOn.Value = datCur
                datCur = datCur.MinValue
                txtFootNote.Text = Trim(dtrGrid.GetString(12))
                txtPostingComments.Text = Trim(dtrGrid.GetString(13))

                datCur = New Date(dtrGrid.GetInt16(15), dtrGrid.GetInt16(14), 1)
                dtAsPerPay.Value = datCur
                datCur = datCur.MinValue
            End If
            dtrGrid.Close()
            CmdGrid = Nothing
            dtrGrid = Nothing
        Else
            ' A new bill takes its key head IDs from the selected arrear format.
            CmdGrid = New OleDb.OleDbCommand("Select NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_ArrearSettingHead Where ArrearFormatID=?", ConGrid)
            CmdGrid.Parameters.Add(New OleDb.OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
            dtrGrid = CmdGrid.ExecuteReader
            If dtrGrid.Read = True Then
                strNetAmtHeadID = Trim(dtrGrid.GetString(0))
                strIncomeTaxHeadID = Trim(dtrGrid.GetString(1))
                strGPFHeadID = Trim(dtrGrid.GetString(2))
                strCashHeadID = Trim(dtrGrid.GetString(3))
                strEduCessID = Trim(dtrGrid.GetString(4))
                strTotTaxID = Trim(dtrGrid.GetString(5))
                strEPFID = Trim(dtrGrid.GetString(6))
                strNPSID = Trim(dtrGrid.GetString(7))
            End If
            dtrGrid.Close()
            CmdGrid = Nothing
            dtrGrid = Nothing
        End If


        intLineNo = 1
        Grid.TextMatrix(9, 9) = "Sr. No."
        ' The serial column gets header data like a pay column: width 500 in row 2, type "S__" in
        ' row 4 and a "." Due/Drawn marker.
        Grid.TextMatrix(2, 9) = 500
        Grid.TextMatrix(4, 9) = "S__"
        Grid.TextMatrix(5, 9) = "."

        For iRows = 0 To frmObjEmpList.Grid.RowCount - 1
            ' Column 4 of the list grid is the tick, and column 1 is copied into hidden column 4.
            ' Serial numbers count only ticked rows, so they stay consecutive.
            If frmObjEmpList.Grid(4, iRows).Value = True Then
                Grid.Rows = Grid.Rows + 1
                Grid.TextMatrix(Grid.Rows - 1, 4) = frmObjEmpList.Grid(1, iRows).Value
                Grid.TextMatrix(Grid.Rows - 1, 9) = intLineNo
                intLineNo = intLineNo + 1
            End If
        Next iRows
        CmdGrid = Nothing
        bytFromMonth = Month(dtBillFrom.Value)
        intFromYear = Year(dtBillFrom.Value)
        bytToMonth = Month(dtBillTo.Value)
        intToYear = Year(dtBillTo.Value)

        '-------------------------------------------

        If rbOldBill.Checked = True Then
            ' Only heads flagged IsPrintInPayBill='Y' become columns, in PH_SeqNo order.
            CmdGrid = New OleDb.OleDbCommand("Select PayHeadID,PH_Title,IsPrintHeadTotal,ColumnWidth,Expression,Due_Drawn,PHHeadType From PS_ArrearBillOldSetting Where ArrearBillID=? And IsPrintInPayBill='Y' Order By PH_SeqNo", ConGrid)
            CmdGrid.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", Trim(cmbReferenceID.Text)))
        Else
            CmdGrid = New OleDb.OleDbCommand("Select PayHeadID,PH_Title,IsPrintHeadTotal,ColumnWidth,Expression,Due_Drawn,PHHeadType From PS_ArrearBillSetting Where ArrearFormatID=? And IsPrintInPayBill='Y' Order By PH_SeqNo", ConGrid)
            CmdGrid.Parameters.Add(New OleDb.OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
        End If
        dtrGrid = CmdGrid.ExecuteReader
        While dtrGrid.Read = True
            ' Heads whose type does not start with "S" are spread across one column per month of
            ' the bill range, followed by a Total column.
            If Not Mid(Trim(dtrGrid.GetString(6)), 1, 1) = "S" Then
                bytMonth = bytFromMonth
                intYear = intFromYear
                ' The loop stops only on reaching the bill-to month and year, so the from date
                ' must not be later than the to date. For month 11 of year Y through month 2 of
                ' Y+1, it adds Nov-Y, Dec-Y, Jan-(Y+1), Feb-(Y+1), then Total, for five columns in
                ' all.
                Do
                    Grid.Cols = Grid.Cols + 1
                    Grid.TextMatrix(0, Grid.Cols - 1) = dtrGrid.GetString(0) 'PayHeadID
                    Grid.TextMatrix(1, Grid.Cols - 1) = dtrGrid.GetString(2)
                    Grid.TextMatrix(2, Grid.Cols - 1) = dtrGrid.GetInt64(3) 'Column Width From SS
                    Grid.TextMatrix(3, Grid.Cols - 1) = Trim(GetShortMonthName(bytMonth)) & "-" & intYear
                    Grid.TextMatrix(4, Grid.Cols - 1) = dtrGrid.GetString(6) 'PH HeadType From SS
                    Grid.TextMatrix(5, Grid.Cols - 1) = dtrGrid.GetString(5)
                    Grid.TextMatrix(6, Grid.Cols - 1) = "M"
                    Grid.TextMatrix(7, Grid.Cols - 1) = bytMonth 'MonthNo
                    Grid.TextMatrix(8, Grid.Cols - 1) = intYear 'YearNo
                    Grid.TextMatrix(9, Grid.Cols - 1) = dtrGrid.GetString(1)
                    ' Month columns get a fixed width of 1000, while the Total column takes the
                    ' width stored in the setting.
                    Grid.ColWidth(Grid.Cols - 1) = 1000
                    If bytMonth = bytToMonth And intYear = intToYear Then
                        Grid.Cols = Grid.Cols + 1
                        Grid.TextMatrix(0, Grid.Cols - 1) = dtrGrid.GetString(0) 'PayHeadID
                        Grid.TextMatrix(1, Grid.Cols - 1) = dtrGrid.GetString(2)
                        Grid.TextMatrix(2, Grid.Cols - 1) = dtrGrid.GetInt64(3) 'Column Width From SS
                        Grid.TextMatrix(3, Grid.Cols - 1) = "Total"
                        ' The Total column's head type comes from PayRollHeadsLib.GetPHType, not
                        ' from the setting's PHHeadType used by the month columns.
                        Grid.TextMatrix(4, Grid.Cols - 1) = PayRollHeadsLib.GetPHType(dtrGrid.GetString(0))
                        ' Only an exact "Due" or "Drawn" is kept. Anything else becomes ".", so it
                        ' does not join a Due or Drawn band in row 5.
                        If Trim(dtrGrid.GetString(5)) = "Due" Or Trim(dtrGrid.GetString(5)) = "Drawn" Then
                            Grid.TextMatrix(5, Grid.Cols - 1) = dtrGrid.GetString(5) '"Due/Drawn" From SS
                        Else
                            Grid.TextMatrix(5, Grid.Cols - 1) = "."
                        End If
                        ' "T" marks the Total column, and rows 7 and 8 hold the last month and
                        ' year of the range.
                        Grid.TextMatrix(6, Grid.Cols - 1) = "T"
                        Grid.TextMatrix(7, Grid.Cols - 1) = bytMonth
                        Grid.TextMatrix(8, Grid.Cols - 1) = intYear
                        Grid.TextMatrix(9, Grid.Cols - 1) = dtrGrid.GetString(1)
                        Grid.ColWidth(Grid.Cols - 1) = dtrGrid.GetInt64(3)
                        Exit Do
                    Else
                        ' Advancing past month 12 wraps to month 1 of the next year.
                        If bytMonth = 12 Then
                            bytMonth = 1
                            intYear = intYear + 1
                        Else
                            bytMonth = bytMonth + 1
                        End If
                    End If
                Loop

            Else
                ' An "S" head gets a single column with no month label, no M/T marker and no month
                ' or year, so the key-column search below never picks it.
                Grid.Cols = Grid.Cols + 1
                Grid.TextMatrix(0, Grid.Cols - 1) = dtrGrid.GetString(0) 'PayHeadID
                Grid.TextMatrix(1, Grid.Cols - 1) = dtrGrid.GetString(2)
                Grid.TextMatrix(2, Grid.Cols - 1) = dtrGrid.GetInt64(3) 'Column Width From SS
                Grid.TextMatrix(4, Grid.Cols - 1) = dtrGrid.GetString(6) 'PH HeadType From SS
                Grid.TextMatrix(5, Grid.Cols - 1) = "."
                Grid.TextMatrix(9, Grid.Cols - 1) = dtrGrid.GetString(1)
                Grid.ColWidth(Grid.Cols - 1) = dtrGrid.GetInt64(3)
            End If
        End While
        dtrGrid.Close()
        CmdGrid = Nothing

        Call ConGrid.Close()

        ' With no pay-head columns the form is exited. With no ticked employees the grid is left
        ' without a totals row and no key columns are located.
        If Grid.Cols <= Grid.FixedCols Then
            MsgBox("No any Pay Head is set in the selected Arrear Format ID.", MsgBoxStyle.Critical)
            Call ExitPoint()
        ElseIf Grid.Rows <= Grid.FixedRows Then
            Exit Sub
        Else
            Grid.Rows = Grid.Rows + 1
            ' The totals row is appended after all employee rows, with its label in the first
            ' non-fixed column.
            Grid.TextMatrix(Grid.Rows - 1, Grid.FixedCols) = "TOTAL :->"
            ' Free merging on row 5 joins neighbouring cells with equal text, so a run of "Due"
            ' columns shows as one band.
            Grid.MergeCells = MergeCellsSettings.flexMergeFree
            Grid.MergeRow(5) = True
            ' Row 5 is coloured from the serial column onward: blue by default, pink with bold
            ' text for Due, cyan with bold text for Drawn.
            For iCols = 9 To Grid.Cols - 1
                Grid.Row = 5
                Grid.Col = iCols
                Grid.CellBackColor = Color.Blue
                If (Trim(Grid.TextMatrix(5, iCols)) = "Due") Then
                    Grid.CellBackColor = Color.Pink
                    Grid.CellAlignment = 3
                    Grid.CellFontBold = True
                End If
                If (Trim(Grid.TextMatrix(5, iCols)) = "Drawn") Then
                    Grid.CellBackColor = Color.Cyan
                    Grid.CellAlignment = 3
                    Grid.CellFontBold = True
                End If
            Next iCols
            ' Zero means the head has no column. Column 0 is hidden, so it never holds a real pay
            ' column.
            iColNetAmt = 0 : iColGPF = 0 : iColTax = 0 : iColCash = 0 : iColEduCess = 0 : iColTotTax = 0 : iColEPF = 0 : iColNPS = 0
            For iCols = Grid.FixedCols To Grid.Cols - 1
                ' Only Total columns are matched against the key head IDs. Because of the ElseIf
                ' chain, a column is assigned to the first ID it matches.
                If (Trim(Grid.TextMatrix(6, iCols)) = "T") Then
                    If Trim(Grid.TextMatrix(0, iCols)) = Trim(strNetAmtHeadID) Then
                        iColNetAmt = iCols
                    ElseIf Trim(Grid.TextMatrix(0, iCols)) = Trim(strGPFHeadID) Then
                        iColGPF = iCols
                    ElseIf Trim(Grid.TextMatrix(0, iCols)) = Trim(strIncomeTaxHeadID) Then
                        iColTax = iCols
                    ElseIf Trim(Grid.TextMatrix(0, iCols)) = Trim(strCashHeadID) Then
                        iColCash = iCols
                    ElseIf Trim(Grid.TextMatrix(0, iCols)) = Trim(strEduCessID) Then
                        iColEduCess = iCols
                    ElseIf Trim(Grid.TextMatrix(0, iCols)) = Trim(strTotTaxID) Then
                        iColTotTax = iCols
                    ElseIf Trim(Grid.TextMatrix(0, iCols)) = Trim(strEPFID) Then
                        iColEPF = iCols
                    ElseIf Trim(Grid.TextMatrix(0, iCols)) = Trim(strNPSID) Then
                        iColNPS = iCols
                    End If
                End If
            Next iCols

            ' The current cell moves to the first employee row (row 10) and then to column 10, the
            ' first pay-head column.
            Grid.Row = 10
            Grid.Col = 9
            Grid.Col = 10

            TxtTemp.Text = ""
        End If
    End Sub

End Class
