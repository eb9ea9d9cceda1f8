' Saves, re-saves or deletes a bonus bill, writing the grid's figures and the bill's linked
' postings inside one OleDb transaction. byteOperation picks the action: 1 adds, 2 modifies, 3
' deletes, and 5 returns at once. For 2 and 3, every row keyed by the bill ID in cmbReferenceID is
' removed first. For 1 and 2, a header, a copy of the chosen format's settings, one detail row per
' grid cell and the per-employee posted amounts are then inserted under NewBillID. The grid's
' fixed rows and columns carry the layout metadata that these inserts read.
Option Strict Off
Option Explicit On
Partial Public Class frmBonusBil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Permission checks come first, then the connection is opened, then the field checks, then
    ''' ShowQuit and the lock-date check, and only then does the transaction start. Each early exit
    ''' after the connection opens closes it itself.
    ''' </summary>
    Private Sub SaveData()
        Dim cmd As OleDb.OleDbCommand
        Dim lRow As Integer
        Dim lCol As Integer
        Dim Trans As OleDb.OleDbTransaction
        Dim ex As Exception
        Dim DateString As Date
        ' Perm holds "Y" per right, and each check applies only to its own operation code, so a
        ' user without AddNew can still modify or delete.
        If Perm.AddNew <> "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to generate Bonus Bill.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Perm.Modify <> "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify Bonus Bill.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Perm.Delete <> "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete Bonus Bill.", MsgBoxStyle.Information)
            ' A refused delete does not leave the form in delete mode. The mode falls back to add
            ' or modify to match whichever radio button is checked.
            If rbNewBill.Checked = True Then byteOperation = 1 Else byteOperation = 2
            Exit Sub
        End If
        If byteOperation = 5 Then Exit Sub
        ' Declared As Object, so the members used below are late-bound, which Option Strict Off
        ' permits.
        Dim cn As Object = New OleDb.OleDbConnection
        ' The ID is fetched before any validation and becomes the BonusBillID of every inserted
        ' row. In a modify, the deletes below use cmbReferenceID.Text while the inserts use this
        ' value, so the re-saved bill is stored under the ID returned here.
        NewBillID = GetNewBillReferenceID()
        cn.ConnectionString = DatabaseLibrary.ConString
        cn.Open()
        ' The format ID is required only for a new bill. For a modify, the inserts still read
        ' cmbBonusFormatID.Text as it stands.
        If rbNewBill.Checked = True Then
            If Trim(cmbBonusFormatID.Text) = "" Then
                MsgBox("Bonus Format ID Should Not Be Blank.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                cmbBonusFormatID.Focus()
                cn.Close()
                Exit Sub
            End If
        End If
        If Trim(txtBillTitle.Text) = "" Then
            MsgBox("Bill Title Should Not Be Blank.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            txtBillTitle.Focus()
            cn.Close()
            Exit Sub
        End If
        ' ShowQuit receives the operation code, and the save goes ahead only if MYQUIT equals 1
        ' afterwards. Any other value takes the Else branch, which writes nothing.
        ShowQuit(byteOperation)
        If MYQUIT = 1 Then
            ' Users whose trimmed type is "A" skip the lock-date check entirely.
            If Trim(G__CURRENT_UTYPE) <> "A" Then
                DateString = dtPostOn.Value
                ' The check works on whole months of the post-on date, and the day is ignored.
                ' With a lock date in month 3 of year Y, any post-on date in an earlier year is
                ' blocked. Month 3 or earlier of year Y is also blocked, while month 4 of year Y
                ' passes. Any later year passes.
                If DateString.Year <= G__ADMIN_LOCK_DATE.Year Then
                    DateString = dtPostOn.Value
                    If DateString.Year < G__ADMIN_LOCK_DATE.Year Or DateString.Month <= G__ADMIN_LOCK_DATE.Month Then
                        MsgBox("You Can't Generate Or Delete The Bonus Bill Before The Admin Lock Date. Meet administrator to unlock it.", MsgBoxStyle.Critical)
                        cn.Close() : Exit Sub
                    End If
                End If
            End If
            ' Every delete and insert below is enlisted in this transaction. A modify therefore
            ' either replaces the old bill completely or, on rollback, leaves it untouched.
            Trans = cn.BeginTransaction
            Try
                ' Both modify and delete clear the existing bill first. For a modify, the insert
                ' block below then rebuilds it from the grid.
                If byteOperation = 2 Or byteOperation = 3 Then
                    cmd = New OleDb.OleDbCommand("Delete From PS_BonusBillHead Where BonusBillID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_BonusBillDetails Where BonusBillID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_BonusBillOldSetting Where BonusBillID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_BonusSettingOldHeads Where BonusBillID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_BonusBillBlankHeads Where BonusBillID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    ' The posted-amount tables link to the bill through ReferenceID rather than
                    ' BonusBillID. Those rows are the postings that the insert block writes per
                    ' employee.
                    cmd = New OleDb.OleDbCommand("Delete From PS_GPFPostedAmount Where ReferenceID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_CashPostedAmount Where ReferenceID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_IncomeTaxPostedAmt Where ReferenceID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_DeductionPostedAmount Where ReferenceID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New OleDb.OleDbCommand("Delete From PS_NPSPostedAmount Where ReferenceID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    ' The distribution rows are keyed by ArrearBillID, and the same bill ID is
                    ' used as the value.
                    cmd = New OleDb.OleDbCommand("Delete From PS_ArearRestDistField Where ArrearBillID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", cmbReferenceID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    ' Print-setup rows are removed only on a true delete. A modify keeps them,
                    ' since they match SetupFor against the ID in cmbReferenceID.
                    If byteOperation = 3 Then
                        cmd = New OleDb.OleDbCommand("Delete From P_PrintSetupEnvironment Where SetupFor=?", cn)
                        cmd.Parameters.Add(New OleDb.OleDbParameter("@SetupFor", cmbReferenceID.Text))
                        cmd.Transaction = Trans
                        cmd.ExecuteNonQuery()
                        cmd = Nothing
                        cmd = New OleDb.OleDbCommand("Delete From IntactPageSetupEnvironment Where SetupFor=?", cn)
                        cmd.Parameters.Add(New OleDb.OleDbParameter("@SetupFor", cmbReferenceID.Text))
                        cmd.Transaction = Trans
                        cmd.ExecuteNonQuery()
                        cmd = Nothing
                    End If
                End If
                If byteOperation = 1 Or byteOperation = 2 Then
                    ' The bonus month and year come from dtBonusMonthYear, while the posting month
                    ' and year come from dtPostOn. The lock check and every posted-amount row use
                    ' dtPostOn.
                    cmd = New OleDb.OleDbCommand("Insert Into PS_BonusBillHead (BonusBillID,BonusFormatID,BonusMonth,BonusYear,BillTitle,PostedComments,PostOnMonth,PostOnYear,FootNote) Values(?,?,?,?,?,?,?,?,?)", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(NewBillID)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", cmbBonusFormatID.Text))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusMonth", dtBonusMonthYear.Value.Month))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusYear", dtBonusMonthYear.Value.Year))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BillTitle", txtBillTitle.Text))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PostedComments", Trim(txtPostingComments.Text)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PostOnMonth", dtPostOn.Value.Month))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PostOnYear", dtPostOn.Value.Year))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@FootNote", Trim(txtFootNote.Text)))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    ' INSERT…SELECT copies the format's current pay-head settings into rows owned
                    ' by this bill. Later edits to PS_BonusBillSetting then leave the saved bill's
                    ' layout unchanged.
                    cmd = New OleDb.OleDbCommand("Insert Into PS_BonusBillOldSetting (BonusBillID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Select ?,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression From PS_BonusBillSetting Where BonusFormatID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(NewBillID)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", cmbBonusFormatID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    ' The format's distribution head settings are snapshotted the same way, one
                    ' copy per matching PS_BonusSettingHead row.
                    cmd = New OleDb.OleDbCommand("Insert Into PS_BonusSettingOldHeads (BonusBillID,BonusBillTitle,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS) Select ?,BonusBillTitle,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_BonusSettingHead Where BonusFormatID=?", cn)
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(NewBillID)))
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", cmbBonusFormatID.Text))
                    cmd.Transaction = Trans
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    ' Rows run from the first data row to Rows - 2, so the grid's last row is
                    ' never saved. For example, with 10 fixed rows and Rows = 15, rows 10 through
                    ' 13 are written.
                    For lRow = Grid.FixedRows To Grid.Rows - 2
                        ' The fixed rows act as column metadata. Row 0 holds the pay head ID, row
                        ' 4 a marker, row 6 a type flag and row 9 a head description. Column 4
                        ' holds the employee ID and column 9 the sequence number.
                        For lCol = Grid.FixedCols To Grid.Cols - 1
                            ' Columns marked "S__" or "SB_" in row 4 get no detail rows. Every
                            ' other column writes one row per employee, even when its amount is
                            ' zero.
                            If Trim(Grid.get_TextMatrix(4, lCol)) <> "S__" Then
                                If Trim(Grid.get_TextMatrix(4, lCol)) <> "SB_" Then
                                    cmd = New OleDb.OleDbCommand("Insert Into PS_BonusBillDetails (BonusBillID,Emp_ID,SeqNo,PayHead,PayAmt) Values(?,?,?,?,?)", cn)
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(NewBillID)))
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", Trim(Grid.get_TextMatrix(lRow, 4))))
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@SeqNo", Trim(Grid.get_TextMatrix(lRow, 9))))
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(Grid.get_TextMatrix(0, lCol))))
                                    ' The cell text is turned into a number by CommonLibrary.MSNum
                                    ' before binding. The stored PayAmt is therefore numeric even
                                    ' though the grid holds strings.
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CommonLibrary.MSNum(Grid.get_TextMatrix(lRow, lCol))))
                                    cmd.Transaction = Trans
                                    cmd.ExecuteNonQuery()
                                    cmd = Nothing
                                ElseIf Trim(Grid.get_TextMatrix(lRow, lCol)) <> "" Then
                                End If
                            End If
                        Next
                        ' dblAmt is a class-level field that is reused for each posting below.
                        ' Each posting table receives a row only when its column's amount is
                        ' non-zero.
                        dblAmt = CommonLibrary.MSNum(Grid.get_TextMatrix(lRow, iColGPF))
                        If dblAmt <> 0 Then
                            cmd = New OleDb.OleDbCommand("Insert Into PS_GPFPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", cn)
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", Trim(NewBillID)))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(lRow, 4))))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", dtPostOn.Value.Year))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", dtPostOn.Value.Month))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", dblAmt))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@Comments", Trim(txtPostingComments.Text)))
                            cmd.Transaction = Trans
                            cmd.ExecuteNonQuery()
                            cmd = Nothing
                        End If
                        ' Income-tax postings take their amount from the total-tax column
                        ' iColTotTax. The separate iColTax column is used only in the distribution
                        ' loop at the end.
                        dblAmt = CommonLibrary.MSNum(Grid.get_TextMatrix(lRow, iColTotTax))
                        If dblAmt <> 0 Then
                            cmd = New OleDb.OleDbCommand("Insert Into PS_IncomeTaxPostedAmt (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", cn)
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", Trim(NewBillID)))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(lRow, 4))))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", dtPostOn.Value.Year))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", dtPostOn.Value.Month))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", dblAmt))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@Comments", Trim(txtPostingComments.Text)))
                            cmd.Transaction = Trans
                            cmd.ExecuteNonQuery()
                            cmd = Nothing
                        End If
                        dblAmt = CommonLibrary.MSNum(Grid.get_TextMatrix(lRow, iColNPS))
                        If dblAmt <> 0 Then
                            cmd = New OleDb.OleDbCommand("Insert Into PS_NPSPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", cn)
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", Trim(NewBillID)))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(lRow, 4))))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", dtPostOn.Value.Year))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", dtPostOn.Value.Month))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", dblAmt))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@Comments", Trim(txtPostingComments.Text)))
                            cmd.Transaction = Trans
                            cmd.ExecuteNonQuery()
                            cmd = Nothing
                        End If
                        ' The cash posting takes its amount from the net-amount column iColNetAmt.
                        dblAmt = CommonLibrary.MSNum(Grid.get_TextMatrix(lRow, iColNetAmt))
                        If dblAmt <> 0 Then
                            cmd = New OleDb.OleDbCommand("Insert Into PS_CashPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", cn)
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", Trim(NewBillID)))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(lRow, 4))))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", dtPostOn.Value.Year))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", dtPostOn.Value.Month))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", dblAmt))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@Comments", Trim(txtPostingComments.Text)))
                            cmd.Transaction = Trans
                            cmd.ExecuteNonQuery()
                            cmd = Nothing
                        End If
                        ' The EPF column goes to the general deduction table. That table also
                        ' needs a HeadDesc, which is taken from row 9 of the EPF column, so every
                        ' employee's row carries the same description.
                        dblAmt = CommonLibrary.MSNum(Grid.get_TextMatrix(lRow, iColEPF))
                        If dblAmt <> 0 Then
                            cmd = New OleDb.OleDbCommand("Insert Into PS_DeductionPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,HeadDesc,Amount,Comments) Values(?,?,?,?,?,?,?)", cn)
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", Trim(NewBillID)))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(lRow, 4))))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", dtPostOn.Value.Year))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", dtPostOn.Value.Month))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@HeadDesc", Trim(Grid.get_TextMatrix(9, iColEPF))))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", dblAmt))
                            cmd.Parameters.Add(New OleDb.OleDbParameter("@Comments", Trim(txtPostingComments.Text)))
                            cmd.Transaction = Trans
                            cmd.ExecuteNonQuery()
                            cmd = Nothing
                        End If
                        ' Only columns flagged "T" in row 6 that are also the tax, education-cess
                        ' or cash column are written here. A "T" column outside those three is
                        ' skipped, as is any of the three without the flag.
                        For lCol = Grid.FixedCols To Grid.Cols - 1
                            If Trim(Grid.get_TextMatrix(6, lCol)) = "T" And (lCol = iColTax Or lCol = iColEduCess Or lCol = iColCash) Then
                                dblAmt = CommonLibrary.MSNum(Grid.get_TextMatrix(lRow, lCol))
                                If dblAmt <> 0 Then
                                    ' DistHeadID is the pay head ID from row 0 of the column. Each
                                    ' employee therefore gets at most three distribution rows per
                                    ' save.
                                    cmd = New OleDb.OleDbCommand("Insert Into PS_ArearRestDistField (ArrearBillID,Emp_ID,DistHeadID,PayAmt) Values(?,?,?,?)", cn)
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", Trim(NewBillID)))
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", Trim(Grid.get_TextMatrix(lRow, 4))))
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@DistHeadID", Trim(Grid.get_TextMatrix(0, lCol))))
                                    cmd.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", dblAmt))
                                    cmd.Transaction = Trans
                                    cmd.ExecuteNonQuery()
                                    cmd = Nothing
                                End If
                            End If
                        Next
                    Next
                End If
                ' The connection closes only after the commit succeeds. If any statement throws,
                ' control jumps to the Catch, and the changes made so far are rolled back.
                Trans.Commit()
                cn.Close()
            Catch ex
                ' The raw exception text is shown first, then a fixed message. Nothing is retried,
                ' and the user's edits stay only in the grid until the form closes below.
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                Trans.Rollback()
                cn.Close()
            End Try
            ' These two calls follow the Try block, so they run after a commit and after a
            ' rollback alike. Either way the form is closed and ShowBonusPayBillForm is called.
            Me.Close()
            ShowBonusPayBillForm()
        Else
            ' The connection was opened before ShowQuit, so a declined confirmation still has to
            ' close it here.
            cn.Close()
            ' When the user declines a delete, the form drops back to the selected radio button's mode.
            If byteOperation = 3 Then
                ' Same fallback as a refused delete: the mode returns to add or modify to match
                ' the checked radio button.
                If rbNewBill.Checked = True Then byteOperation = 1 Else byteOperation = 2
            End If
        End If
    End Sub

End Class
