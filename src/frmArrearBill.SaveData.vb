' Saves an arrear bill from the form's grid into the database, or deletes one, according to
' byteOperation: 1 generates, 2 modifies and 3 deletes, as the messages show. SaveData first
' checks permissions, the total amount and the form fields, then asks for confirmation through
' ShowQuit and goes on only when MYQUIT is 1. All writes run inside one OleDb transaction. Modify
' and delete first remove every row stored under the reference ID in cmbReferenceID. Generate and
' modify then insert the bill head, copies of the format's settings, one detail row per grid cell
' and per-employee posted amounts. Once the transaction has run, the form closes and
' ShowArrearPayBillForm is called, whether the commit succeeded or was rolled back.
Partial Public Class frmArrearBill
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in a fixed order: permission, total amount, operation 5, format ID, month
    ''' range, title, confirmation, then lock date. Any failed check returns before the transaction
    ''' starts, so nothing has been written when the method leaves early.
    ''' </summary>
    Private Sub SaveData()
        ' The permission flag is compared with "Y", so any other value, including an empty one,
        ' denies the operation. Because the checks form an ElseIf chain, the zero-total check runs
        ' only when no permission check has failed.
        If Perm.AddNew <> "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to generate Arrear Bill.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Modify <> "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify Arrear Bill.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Delete <> "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete Arrear Bill.", MsgBoxStyle.Information)
            ' A refused delete puts the form back into generate or modify mode, following the
            ' radio button, so that byteOperation does not stay at 3.
            If rbNewBill.Checked = True Then byteOperation = 1 Else byteOperation = 2
            Exit Sub
        ElseIf chkTotAmt = 0 Then
            MsgBox("Total bill amount is zero. Click first on Show Arear Bill button", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' For operation 5 the method returns here without a message and without opening a
        ' connection.
        If byteOperation = 5 Then Exit Sub
        ' objConn is declared As Object, so Open, Close and BeginTransaction on it are resolved at
        ' run time rather than checked when compiling.
        Dim objConn As Object = New OleDb.OleDbConnection
        Dim objCommand As OleDb.OleDbCommand
        ' A new reference ID is fetched for every save. For modify and delete it is replaced later
        ' by the ID that is already selected, so only generate keeps it.
        NewBillID = GetNewBillReferenceID()
        objConn.ConnectionString = DatabaseLibrary.ConString
        ' The connection opens before the remaining field checks, which is why each early exit
        ' below closes it before returning.
        objConn.Open()
        If rbNewBill.Checked = True Then
            ' The format ID is required only for a new bill. Modify still reads cmbArrearFormatID
            ' when it copies the settings below.
            If Trim(Me.cmbArrearFormatID.Text) = "" Then
                MsgBox("Arrear Format ID Should Not Be Blank.", MsgBoxStyle.Critical)
                Me.cmbArrearFormatID.Focus()
                objConn.Close()
                Exit Sub
            End If
        End If
        ' Compares year and month only, so the from and to dates in the same month pass.
        If Me.dtBillFrom.Value.Year * 12 + Me.dtBillFrom.Value.Month > Me.dtBillTo.Value.Year * 12 + Me.dtBillTo.Value.Month Then
            ' A range that crosses a year boundary passes. From December of year Y gives Y*12+12,
            ' and To January of Y+1 gives Y*12+13, which is not greater. From month 3 and To month
            ' 2 of the same year gives Y*12+3 > Y*12+2, which is rejected.
            MsgBox("Invalid Months Range of Arrear Bill.", MsgBoxStyle.Critical)
            Me.dtBillFrom.Focus()
            objConn.Close()
            Exit Sub
        End If
        ' The title is required for all operations, including delete.
        If Trim(Me.txtBillTitle.Text) = "" Then
            MsgBox("Bill Title Should Not Be Blank.", MsgBoxStyle.Critical)
            Me.txtBillTitle.Focus()
            objConn.Close()
            Exit Sub
        End If
        ShowQuit(byteOperation)
        ' MYQUIT is read after ShowQuit(byteOperation) returns. Any value other than 1 takes the
        ' Else branch, which closes the connection and writes nothing.
        If MYQUIT = 1 Then
            ' Users whose trimmed G__CURRENT_UTYPE is "A" skip the lock-date check altogether.
            If Trim(G__CURRENT_UTYPE) <> "A" Then
                ' The check compares year and month only. The posting month is blocked when it
                ' falls in or before the lock month. With a lock month of 6 in year Y, month 6 of
                ' Y is blocked, month 7 of Y passes and any month of Y-1 is blocked.
                If dtPostOn.Value.Year < G__ADMIN_LOCK_DATE.Year Or (dtPostOn.Value.Year = G__ADMIN_LOCK_DATE.Year And dtPostOn.Value.Month <= G__ADMIN_LOCK_DATE.Month) Then
                    MsgBox("You Can't Generate Or Delete The Arear Bill Before The Admin Lock Date. Meet administrator to unlock it.", MsgBoxStyle.Critical)
                    objConn.Close()
                    Exit Sub
                End If
            End If
            Dim objtrans As OleDb.OleDbTransaction
            ' Every command below is given this transaction before it executes. OleDb rejects a
            ' command run on a connection with a pending transaction unless its Transaction
            ' property is set to that transaction.
            objtrans = objConn.BeginTransaction
            Try

                ' Modify and delete share this clean-up, so that a modify behaves as a full
                ' replace. Every table keyed by the bill is emptied for the selected reference ID
                ' before anything is reinserted.
                If byteOperation = 2 Or byteOperation = 3 Then
                    objCommand = New OleDb.OleDbCommand("Delete From PS_ArrearBillHead Where ArrearBillID=?", objConn)
                    ' OleDb binds "?" placeholders by position, not by parameter name. The order
                    ' of the Add calls must therefore match the order of the "?" marks in each
                    ' statement.
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    objCommand = New OleDb.OleDbCommand("Delete From PS_ArrearBillDetails Where ArrearBillID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    objCommand = New OleDb.OleDbCommand("Delete From PS_ArrearBillOldSetting Where ArrearBillID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    objCommand = New OleDb.OleDbCommand("Delete From PS_ArrearSettingOldHeads Where ArrearBillID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    objCommand = New OleDb.OleDbCommand("Delete From PS_ArrearBillBlankHeads Where ArrearBillID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    ' The posted-amount tables store the bill ID in ReferenceID, as the inserts
                    ' further down show, so they are cleared by the same value.
                    objCommand = New OleDb.OleDbCommand("Delete From PS_GPFPostedAmount Where ReferenceID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    objCommand = New OleDb.OleDbCommand("Delete From PS_CashPostedAmount Where ReferenceID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    objCommand = New OleDb.OleDbCommand("Delete From PS_IncomeTaxPostedAmt Where ReferenceID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing

                    objCommand = New OleDb.OleDbCommand("Delete From PS_DeductionPostedAmount Where ReferenceID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    objCommand = New OleDb.OleDbCommand("Delete From PS_NPSPostedAmount Where ReferenceID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    ' This clears the distribution rows written by the last grid loop below.
                    ' Without it, a modify would leave duplicates next to the new rows.
                    objCommand = New OleDb.OleDbCommand("Delete From PS_ArearRestDistField Where ArrearBillID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Me.cmbReferenceID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    ' From here on, the inserts reuse the existing reference ID, so a modified
                    ' bill keeps its key. The ID fetched at the start is dropped for these
                    ' operations.
                    NewBillID = Trim(Me.cmbReferenceID.Text)
                    ' The print-setup rows keyed by SetupFor are removed only when a bill is
                    ' deleted. A modify keeps them.
                    If byteOperation = 3 Then
                        objCommand = New OleDb.OleDbCommand("Delete From P_PrintSetupEnvironment Where SetupFor=?", objConn)
                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@SetupFor", CStr(Me.cmbReferenceID.Text)))
                        objCommand.Transaction = objtrans
                        objCommand.ExecuteNonQuery()
                        objCommand = Nothing
                        objCommand = New OleDb.OleDbCommand("Delete From IntactPageSetupEnvironment Where SetupFor=?", objConn)
                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@SetupFor", CStr(Me.cmbReferenceID.Text)))
                        objCommand.Transaction = objtrans
                        objCommand.ExecuteNonQuery()
                        objCommand = Nothing
                    End If
                End If
                'Common for new and Modify For Bill head and Bill details
                If byteOperation = 1 Or byteOperation = 2 Then
                    ' Every period is stored as separate month and year integers taken from the
                    ' date pickers. The day part of each picker is never saved.
                    objCommand = New OleDb.OleDbCommand("Insert Into PS_ArrearBillHead (ArrearBillID,ArrearFormatID,BillFromMonth,BillFromYear,BillToMonth,BillToYear,BillTitle,GPFFromMonth,GPFFromYear,GPFToMonth,GPFToYear,PostedComments,PostOnMonth,PostOnYear,FootNote,DueAsPerMonth,DueAsPerYear) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Trim(NewBillID))))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearFormatID", CStr(Me.cmbArrearFormatID.Text)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@BillFromMonth", CInt(Me.dtBillFrom.Value.Month)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@BillFromYear", CInt(Me.dtBillFrom.Value.Year)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@BillToMonth", CInt(Me.dtBillTo.Value.Month)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@BillToYear", CInt(Me.dtBillTo.Value.Year)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@BillTitle", CStr(Me.txtBillTitle.Text)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@GPFFromMonth", CInt(Me.dtPostToGPFFrom.Value.Month)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@GPFFromYear", CInt(Me.dtPostToGPFFrom.Value.Year)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@GPFToMonth", CInt(Me.dtPostToGPFTo.Value.Month)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@GPFToYear", CInt(Me.dtPostToGPFTo.Value.Year)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@PostedComments", CStr(Trim(Me.txtPostingComments.Text))))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@PostOnMonth", CInt(Me.dtPostOn.Value.Month)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@PostOnYear", CInt(Me.dtPostOn.Value.Year)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@FootNote", CStr(Trim(Me.txtFootNote.Text))))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@DueAsPerMonth", CInt(Me.dtAsPerPay.Value.Month)))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@DueAsPerYear", CInt(Me.dtAsPerPay.Value.Year)))

                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    ' This copies the format's current PS_ArrearBillSetting rows into
                    ' PS_ArrearBillOldSetting under this bill ID. The first "?" is a constant
                    ' column in the SELECT, and the second filters the rows by format.
                    objCommand = New OleDb.OleDbCommand("Insert Into PS_ArrearBillOldSetting (ArrearBillID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression,Due_Drawn) Select ?,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression,Due_Drawn From PS_ArrearBillSetting Where ArrearFormatID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Trim(NewBillID))))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearFormatID", CStr(Me.cmbArrearFormatID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing
                    ' This copies the format's head-level settings from PS_ArrearSettingHead in
                    ' the same way, again keyed by the bill ID.
                    objCommand = New OleDb.OleDbCommand("Insert Into PS_ArrearSettingOldHeads (ArrearBillID,ArrearBillTitle,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS) Select ?,ArrearBillTitle,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_ArrearSettingHead Where ArrearFormatID=?", objConn)
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Trim(NewBillID))))
                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearFormatID", CStr(Me.cmbArrearFormatID.Text)))
                    objCommand.Transaction = objtrans
                    objCommand.ExecuteNonQuery()
                    objCommand = Nothing

                    ' The row loop ends at Rows - 2, so the last grid row is never saved. Column 4
                    ' of each row holds the employee ID and column 9 the sequence number. Rows 0
                    ' to 9 of each column are read as column metadata: 0 is the pay head, 4 a
                    ' marker, 5 Due_Drawn, 6 a "T" flag, 7 the month, 8 the year and 9 a head
                    ' description.
                    For i As Integer = Grid.FixedRows To Grid.Rows - 2
                        For j As Integer = Grid.FixedCols To Grid.Cols - 1
                            ' A column is skipped for details when its row-4 marker is "S__" or
                            ' "SB_", or when its row-6 flag is "T". Every other column gets a
                            ' detail row for every employee, even when the amount is zero.
                            If Trim(Grid.get_TextMatrix(4, j)) <> "S__" Then
                                If Trim(Grid.get_TextMatrix(4, j)) <> "SB_" Then
                                    If Trim(Grid.get_TextMatrix(6, j)) <> "T" Then
                                        objCommand = New OleDb.OleDbCommand("Insert Into PS_ArrearBillDetails (ArrearBillID,Emp_ID,SeqNo,P_Year,P_Mon,PayHead,PayAmt,Due_Drawn) Values(?,?,?,?,?,?,?,?)", objConn)
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Trim(NewBillID))))
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", CStr(Trim(Grid.get_TextMatrix(i, 4)))))
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@SeqNo", CStr(Trim(Grid.get_TextMatrix(i, 9)))))
                                        ' Year and month come from the column's metadata rows, not
                                        ' from the bill range, so each detail row records the pay
                                        ' period its column stands for.
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CStr(Trim(Grid.get_TextMatrix(8, j)))))
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CStr(Trim(Grid.get_TextMatrix(7, j)))))
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayHead", CStr(Trim(Grid.get_TextMatrix(0, j)))))
                                        ' The cell text goes through MSNum and then CDbl before it
                                        ' is stored as PayAmt.
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CDbl(MSNum(Grid.get_TextMatrix(i, j)))))
                                        objCommand.Parameters.Add(New OleDb.OleDbParameter("@Due_Drawn", CStr(Trim(Grid.get_TextMatrix(5, j)))))
                                        objCommand.Transaction = objtrans
                                        objCommand.ExecuteNonQuery()
                                        objCommand = Nothing
                                    End If
                                End If
                            End If
                        Next

                        'Making a posted amount entry
                        'Posting to GPF
                        dblAmt = MSNum(Grid.get_TextMatrix(i, iColGPF))
                        ' dblAmt is not declared in this method and is reused for every posting
                        ' below. Zero amounts are not posted. All posted rows use the month and
                        ' year of dtPostOn, not the arrear period, together with the trimmed
                        ' posting comments.
                        If dblAmt <> 0 Then
                            objCommand = New OleDb.OleDbCommand("Insert Into PS_GPFPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", objConn)
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Trim(NewBillID))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@EmpID", CStr(Trim(Grid.get_TextMatrix(i, 4)))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CInt(Me.dtPostOn.Value.Year)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CInt(Me.dtPostOn.Value.Month)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CDbl(dblAmt)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@Comments", CStr(Trim(Me.txtPostingComments.Text))))
                            objCommand.Transaction = objtrans
                            objCommand.ExecuteNonQuery()
                            objCommand = Nothing
                        End If
                        'Posting to income tax
                        dblAmt = MSNum(Grid.get_TextMatrix(i, iColTotTax))
                        ' The income-tax posting reads the column at iColTotTax, and only a
                        ' non-zero amount is written.
                        If dblAmt <> 0 Then
                            objCommand = New OleDb.OleDbCommand("Insert Into PS_IncomeTaxPostedAmt (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", objConn)
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Trim(NewBillID))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@EmpID", CStr(Trim(Grid.get_TextMatrix(i, 4)))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CInt(Me.dtPostOn.Value.Year)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CInt(Me.dtPostOn.Value.Month)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CDbl(dblAmt)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@Comments", CStr(Trim(Me.txtPostingComments.Text))))
                            objCommand.Transaction = objtrans
                            objCommand.ExecuteNonQuery()
                            objCommand = Nothing
                        End If
                        'Posting to NPS
                        dblAmt = MSNum(Grid.get_TextMatrix(i, iColNPS))
                        ' The NPS posting follows the same pattern with the column at iColNPS.
                        If dblAmt <> 0 Then
                            objCommand = New OleDb.OleDbCommand("Insert Into PS_NPSPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", objConn)
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Trim(NewBillID))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@EmpID", CStr(Trim(Grid.get_TextMatrix(i, 4)))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CInt(Me.dtPostOn.Value.Year)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CInt(Me.dtPostOn.Value.Month)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CDbl(dblAmt)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@Comments", CStr(Trim(Me.txtPostingComments.Text))))
                            objCommand.Transaction = objtrans
                            objCommand.ExecuteNonQuery()
                            objCommand = Nothing
                        End If
                        'Posting net amount
                        dblAmt = MSNum(Grid.get_TextMatrix(i, iColNetAmt))
                        ' The net amount in column iColNetAmt is posted to PS_CashPostedAmount.
                        If dblAmt <> 0 Then
                            objCommand = New OleDb.OleDbCommand("Insert Into PS_CashPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values(?,?,?,?,?,?)", objConn)
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Trim(NewBillID))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@EmpID", CStr(Trim(Grid.get_TextMatrix(i, 4)))))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CInt(Me.dtPostOn.Value.Year)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CInt(Me.dtPostOn.Value.Month)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CDbl(dblAmt)))
                            objCommand.Parameters.Add(New OleDb.OleDbParameter("@Comments", CStr(Trim(Me.txtPostingComments.Text))))
                            objCommand.Transaction = objtrans
                            objCommand.ExecuteNonQuery()
                            objCommand = Nothing
                        End If
                        'Other deduction heads adding amount
                        For c As Integer = Grid.FixedCols To Grid.Cols - 1
                            ' Both conditions must hold, so only the EPF column, and only when it
                            ' is flagged "T", is posted as a deduction. Its row-9 text becomes
                            ' HeadDesc.
                            If Trim(Grid.get_TextMatrix(6, c)) = "T" And c = iColEPF Then
                                dblAmt = MSNum(Grid.get_TextMatrix(i, c))
                                If dblAmt <> 0 Then
                                    objCommand = New OleDb.OleDbCommand("Insert Into PS_DeductionPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,HeadDesc,Amount,Comments) Values(?,?,?,?,?,?,?)", objConn)
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", CStr(Trim(NewBillID))))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@EmpID", CStr(Trim(Grid.get_TextMatrix(i, 4)))))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Year", CInt(Me.dtPostOn.Value.Year)))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", CInt(Me.dtPostOn.Value.Month)))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@HeadDesc", CStr(Trim(Grid.get_TextMatrix(9, c)))))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CDbl(dblAmt)))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@Comments", CStr(Trim(Me.txtPostingComments.Text))))
                                    objCommand.Transaction = objtrans
                                    objCommand.ExecuteNonQuery()
                                    objCommand = Nothing
                                End If
                            End If
                        Next c

                        'Entry for distribution
                        For c As Integer = Grid.FixedCols To Grid.Cols - 1
                            ' Only the tax, education cess and cash columns flagged "T" are
                            ' written as distribution rows. Row 0 of the column supplies
                            ' DistHeadID, and zero amounts are skipped.
                            If Trim(Grid.get_TextMatrix(6, c)) = "T" And (c = iColTax Or c = iColEduCess Or c = iColCash) Then
                                dblAmt = MSNum(Grid.get_TextMatrix(i, c))
                                If dblAmt <> 0 Then
                                    objCommand = New OleDb.OleDbCommand("Insert Into PS_ArearRestDistField (ArrearBillID,Emp_ID,DistHeadID,PayAmt) Values(?,?,?,?)", objConn)
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", CStr(Trim(NewBillID))))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@EmpID", CStr(Trim(Grid.get_TextMatrix(i, 4)))))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@DistHeadID", CStr(Trim(Grid.get_TextMatrix(0, c)))))
                                    objCommand.Parameters.Add(New OleDb.OleDbParameter("@PayAmt", CDbl(dblAmt)))
                                    objCommand.Transaction = objtrans
                                    objCommand.ExecuteNonQuery()
                                    objCommand = Nothing
                                End If
                            End If
                        Next c
                    Next
                End If
                ' The commit comes only after every delete and insert has succeeded. A failure
                ' anywhere jumps to Catch, where the rollback undoes the partial work for all
                ' operations.
                objtrans.Commit()
                objConn.Close()
            Catch ex As Exception
                ' The exception's own message is shown first, then a general failure notice,
                ' before the rollback.
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                'Can't Insert Or UPDATE
                objtrans.Rollback()
                objConn.Close()
            End Try
            ' This runs after both commit and rollback. The form closes and the arrear pay bill
            ' form is shown even when nothing was saved.
            Me.Close()
            ShowArrearPayBillForm()
        Else
            ' When the user declines, only the connection is closed. No transaction was started,
            ' and the form stays open.
            objConn.Close()
            ' If the user declines a delete, the form returns to the mode of the selected radio
            ' button instead of staying in delete.
            If byteOperation = 3 Then
                'if deleting
                If rbNewBill.Checked = True Then byteOperation = 1 Else byteOperation = 2
            End If
        End If
    End Sub

End Class
