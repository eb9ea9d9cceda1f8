' A data-entry form for an employee's recoveries against a GPF loan. Entering an ID looks up the
' employee and lists that employee's recoveries in the grid; the user then adds a new recovery or
' picks a grid row to modify or delete. ByteOperation holds the mode that every handler shares,
' and SaveData uses it to choose one insert, update or delete, run inside a transaction. Update
' and delete find the old record by employee ID plus the date and amount in the selected grid row,
' so a row must be chosen before those modes. After a confirmed save the form closes and
' ShowLoanRecoveryOfGPF is called.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class frmLoanRecoveryOfGPF
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Mode flag: 1 = new, 2 = modify, 3 = delete. SaveData picks its permission check and its SQL
    ''' statement from this value.
    ''' </summary>
    Public ByteOperation As Byte
    ''' <summary>
    ''' Each of its Display, AddNew, Modify and Delete values must equal "Y" before the matching
    ''' action is allowed.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1010)

    Private Sub frmLoanRecoveryOfGPF_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIParent1
        ' The form always opens in new-entry mode, with an empty grid.
        ByteOperation = 1
        txtOperation.Text = "NEW"
        SetGrid()
    End Sub

    Private Sub frmLoanRecoveryOfGPF_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        Else
            ' Enter acts like Tab, except in the description box, where Enter saves, and in the
            ' grid.
            If KeyAscii = 13 And ActiveControl.Name <> txtDescription.Name And ActiveControl.Name <> Grid.Name Then
                Call SendKeys.Send("{TAB}")
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub frmLoanRecoveryOfGPF_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Dividing KeyData by &H10000 leaves only the modifier bits. Ctrl alone gives 2, Shift
        ' alone 1, and Ctrl+Shift 3, so the checks below react to Ctrl with no other modifier.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim KeyCode As Short = eventArgs.KeyCode
        If KeyCode = System.Windows.Forms.Keys.Down Then
            Grid.Col = 0
            Grid.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = System.Windows.Forms.Keys.D And Shift = 2 And ByteOperation <> 1 Then
            txtOperation.Text = "DELETE"
            ByteOperation = 3
            SaveData()
            ' If the save went through, SaveData has already closed the form. If delete was
            ' refused for lack of permission, ByteOperation is still 3, so this puts the form back
            ' in modify mode.
            If ByteOperation = 3 AndAlso Not Me.IsDisposed Then ByteOperation = 2 : txtOperation.Text = "MODIFY"
        ElseIf KeyCode = System.Windows.Forms.Keys.F And Shift = 2 And ByteOperation = 1 Then
            ' Search is offered only in new mode, while the ID box is still editable.
            ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEmpID.LostFocus
        ' Leaving a non-blank ID box runs the employee lookup, which also refills the grid.
        If Trim(txtEmpID.Text) <> "" Then
            Call PrintData(Trim(txtEmpID.Text))
        End If
    End Sub

    Private Sub txtDescription_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            SaveData()
        End If

    End Sub

    Private Sub txtLoanAmount_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRecoveredAmount.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' GetDigit checks the key against the amount text. If KeyAscii comes back as 0, the key is
        ' marked handled and is not typed.
        GetDigit(txtRecoveredAmount.Text, KeyAscii, Mode.UnsignedFloat)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Grid_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        Dim KeyAscii As Short = eventArgs.keyAscii
        ' Key 49 is "1". It loads the current grid row into the edit boxes.
        If KeyAscii = 49 Then
            ' Row 0 is the header. A blank date cell means the empty placeholder row shown when
            ' there are no records.
            If Grid.Row > 0 And Trim(Grid.TextMatrix(Grid.Row, 5)) <> "" Then
                ' Locking the ID box and the grid keeps Grid.Row fixed, because SaveData reads the
                ' old date and amount from that row.
                txtEmpID.Enabled = False
                Grid.Enabled = False
                ByteOperation = 2
                txtOperation.Text = "MODIFY"
                dtRecoveredDateOfLoan.Value = Trim(Grid.TextMatrix(Grid.Row, 5))
                txtRecoveredAmount.Text = Trim(Grid.TextMatrix(Grid.Row, 6))
                txtDescription.Text = Trim(Grid.TextMatrix(Grid.Row, 7))

            End If
        End If
    End Sub

    Private Sub ExitPoint()
        ' Clearing the ID first means the lookup in the LostFocus handler is skipped if focus
        ' leaves the box while the form closes.
        txtEmpID.Text = ""
        Me.Close()
    End Sub

    Private Sub SetGrid()
        Grid.Clear()
        ' The leading pipes create columns 0 to 4, which are hidden below. Only the date, amount
        ' and description columns (5 to 7) are visible.
        Grid.FormatString = "|||||<Recoved Date   |>Recovered Amount    |<Description"
        ' One header row plus one empty data row.
        Grid.Rows = 2
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 1500
        Grid.ColWidth(6) = 1900
        Grid.ColWidth(7) = 4500
    End Sub

    Private Sub FillGrid(ByVal EmpID As Long)
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display recovery of GPF Loan.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim G__CONNECTIONLocal
        G__CONNECTIONLocal = New OleDb.OleDbConnection With {.ConnectionString = ConString}
        G__CONNECTIONLocal.open()
        Try
        ' Records come back oldest first, so the grid lists recoveries in date order.
        Dim lcmdLocal As New OleDb.OleDbCommand("Select Emp_ID,RecoveryDate,RecoveryAmount,Description From PS_LoanRecoveryOfGPF Where Emp_ID=" & EmpID & " Order by RecoveryDate", G__CONNECTIONLocal)
        Dim lDataReaderLocal As OleDb.OleDbDataReader = lcmdLocal.ExecuteReader
        ' Each record is written into the spare last row, and then one more row is added. With 3
        ' records, Rows goes from 2 to 5, and the trim below leaves 4: the header plus 3 rows.
        Dim Row As Integer = 1
        SetGrid()
        Do While lDataReaderLocal.Read
            Grid.Col = 5
            Grid.Row = Row
            Grid.Text = Format(lDataReaderLocal.GetDateTime(1), "dd-MMM-yyyy")
            Grid.Col = 6
            Grid.Row = Row
            Grid.Text = lDataReaderLocal.GetDouble(2)
            Grid.Col = 7
            Grid.Row = Row
            Grid.Text = lDataReaderLocal.GetString(3)
            Grid.Rows = Grid.Rows + 1
            Row = Row + 1
        Loop
        Grid.Rows = Grid.Rows - 1
        ' When there is at least one record, the whole first data row is selected.
        If Grid.Rows > 1 Then
            Grid.Row = 1
            Grid.Col = 0
            Grid.ColSel = Grid.Cols - 1
        End If

        Finally
            G__CONNECTIONLocal.close()
        End Try

    End Sub

    Private Sub SaveData()
        ' Only the permission for the current mode is checked.
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then
            MsgBox("You are not authorised to add new Recovery of GPF Loan.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Perm.Modify <> "Y" And ByteOperation = 2 Then
            MsgBox("You are not authorised to modify Recovery of GPF Loan.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Perm.Delete <> "Y" And ByteOperation = 3 Then
            MsgBox("You are not authorised to delete Recovery of GPF Loan.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim G__CONNECTIONLocal
        G__CONNECTIONLocal = New OleDb.OleDbConnection With {.ConnectionString = ConString}
        G__CONNECTIONLocal.open()
        ' A blank name means the last lookup found no employee.
        If Trim(txtEmpName.Text) = "" Then
            MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical)
            txtEmpID.Focus()
            G__CONNECTIONLocal.Close()
            Exit Sub
        End If
        ' Val returns 0 for blank or non-numeric text, so both are rejected here along with an
        ' actual zero.
        If Val(txtRecoveredAmount.Text) = 0 Then
            MsgBox("Recovery Amount Should Not be Blank.", MsgBoxStyle.Critical)
            txtRecoveredAmount.Focus()
            G__CONNECTIONLocal.Close()
            Exit Sub
        End If

        ' The write goes ahead only when MYQUIT is 1 after ShowQuit.
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim G__TransactionLocal As OleDb.OleDbTransaction
            G__TransactionLocal = G__CONNECTIONLocal.BeginTransaction
            ' A transaction is also opened on the shared G__CONNECTIONtmp connection. It is
            ' committed or rolled back together with the local one.
            G__CONNECTIONtmp.Open()
            Dim G__TransactionTMP As OleDb.OleDbTransaction
            G__TransactionTMP = G__CONNECTIONtmp.BeginTransaction
            Try
                If ByteOperation = 1 Then
                    ' OleDb uses positional "?" markers, so parameters must be added in
                    ' placeholder order; the names given are not used for matching.
                    Dim lcmd As New OleDb.OleDbCommand("Insert Into PS_LoanRecoveryOfGPF (Emp_ID,RecoveryDate,RecoveryAmount,Description) " & _
                                                       "Values(?,?,?,?)", G__CONNECTIONLocal)

                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryDate", dtRecoveredDateOfLoan.Text))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryAmount", txtRecoveredAmount.Text))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@Description", txtDescription.Text))

                    lcmd.Transaction = G__TransactionLocal
                    lcmd.ExecuteNonQuery()
                ElseIf ByteOperation = 2 Then
                    ' The new values come first, then the old key values taken from the selected
                    ' grid row, matching the order of the placeholders.
                    Dim lcmd As New OleDb.OleDbCommand("Update PS_LoanRecoveryOfGPF Set RecoveryDate=?,RecoveryAmount=?,Description=? Where " & _
                                                       "Emp_ID=? And RecoveryDate=? And RecoveryAmount=?", G__CONNECTIONLocal)
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryDate", dtRecoveredDateOfLoan.Text))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryAmount", txtRecoveredAmount.Text))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@Description", txtDescription.Text))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    ' The grid stores the date as dd-MMM-yyyy text, and CDate turns it back into a
                    ' date so it compares against RecoveryDate.
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryDate", CDate(Trim(Grid.TextMatrix(Grid.Row, 5)))))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryAmount", Trim(Grid.TextMatrix(Grid.Row, 6))))

                    lcmd.Transaction = G__TransactionLocal
                    lcmd.ExecuteNonQuery()
                ElseIf ByteOperation = 3 Then
                    Dim lcmd As New OleDb.OleDbCommand("Delete From PS_LoanRecoveryOfGPF Where Emp_ID=? And RecoveryDate=? And RecoveryAmount=?", G__CONNECTIONLocal)
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryDate", CDate(Trim(Grid.TextMatrix(Grid.Row, 5)))))
                    lcmd.Parameters.Add(New OleDb.OleDbParameter("@RecoveryAmount", Trim(Grid.TextMatrix(Grid.Row, 6))))
                    lcmd.Transaction = G__TransactionLocal
                    lcmd.ExecuteNonQuery()
                End If
                ' The local transaction is committed first, then the shared one.
                G__TransactionLocal.Commit()
                G__TransactionTMP.Commit()
                G__CONNECTIONtmp.Close()
                G__CONNECTIONLocal.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                ' On any failure both transactions are rolled back, so neither change is kept.
                G__TransactionLocal.Rollback()
                G__TransactionTMP.Rollback()
                G__CONNECTIONLocal.Close()
                G__CONNECTIONtmp.Close()
            End Try
            ' The form closes after both success and failure. Only a cancelled confirmation keeps
            ' it open.
            Me.Close()
            Call ShowLoanRecoveryOfGPF()
        Else
            G__CONNECTIONLocal.Close()
            ' A cancelled delete returns the form to modify mode, with the same row still loaded.
            If ByteOperation = 3 Then
                ByteOperation = 2
                txtOperation.Text = "MODIFY"
            End If
        End If
    End Sub

    Private Sub PrintData(ByVal EmpID As String)
        Dim G__CONNECTIONLocal
        G__CONNECTIONLocal = New OleDb.OleDbConnection With {.ConnectionString = ConString}
        G__CONNECTIONLocal.open()
        Try
        Dim lcmdLocal As New OleDb.OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=?", G__CONNECTIONLocal)
        lcmdLocal.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        Dim lDataReaderLocal As OleDb.OleDbDataReader = lcmdLocal.ExecuteReader
        If lDataReaderLocal.Read Then
            txtEmpName.Text = Trim(lDataReaderLocal.GetString(0))
            txtDesignation.Text = Trim(lDataReaderLocal.GetString(1))
            ' The string ID is passed where FillGrid expects a Long; Option Strict Off allows the
            ' implicit conversion.
            Call FillGrid(EmpID)
            ' Each successful lookup resets the form to new-entry mode and unlocks the grid so a
            ' row can be picked.
            ByteOperation = 1
            txtOperation.Text = "NEW"
            Grid.Enabled = True
        Else
            txtEmpName.Text = ""
            txtDesignation.Text = ""
            ' For an unknown ID, the grid is cut back to the header plus one row.
            Grid.Rows = 2
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)

        End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            G__CONNECTIONLocal.Close()
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Call SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbExit.Click
        Call ExitPoint()
    End Sub
End Class
