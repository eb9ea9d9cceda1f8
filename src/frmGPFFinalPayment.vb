' Maintains one employee's final payment record in PS_GPFFinalPayment through an MDI child form.
' When focus leaves the employee ID box, the form looks up the employee's name and designation and
' fills the history grid. It then loads any existing payment, which switches the form between NEW
' and MODIFY mode. ByteOperation holds the shared mode (1 new, 2 modify, 3 delete) that the key
' handlers set and SaveData reads. SaveData checks permissions, validates the fields, confirms
' through ShowQuit and runs the matching insert, update or delete inside a transaction.
Imports ADODB
Imports DatabaseLibrary
Imports CommonLibrary


Public Class frmGPFFinalPayment
    ''' <summary>
    ''' Mode read by SaveData to choose its SQL: 1 inserts, 2 updates, 3 deletes. Lookups and the
    ''' Ctrl+D handler change it.
    ''' </summary>
    Public ByteOperation As Byte
    ''' <summary>
    ''' Its Display, AddNew, Modify and Delete flags are compared with "Y" to gate grid display and
    ''' each kind of save.
    ''' </summary>
    Private Perm As New DatabaseLibrary.PermissionOnCCC(1000)
    Private Sub frmLoanOnGPF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ' The form starts in NEW mode until checkExistance finds a stored payment.
        ByteOperation = 1
        txtOperation.Text = "NEW"
        SetGrid()
    End Sub
    Private Sub frmLoanOnGPF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Call ExitPoint()
        Else
            ' Enter acts as Tab except in the description box, where Enter saves, and in the grid.
            If KeyAscii = 13 And Not ActiveControl.Name = txtDescription.Name And Not ActiveControl.Name = Grid.Name Then
                SendKeys.Send("{TAB}")
            End If
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    Private Sub frmLoanOnGPF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = e.KeyCode
        ' Dividing KeyData by &H10000 moves the modifier bits down: Shift gives 1, Control gives 2
        ' and Alt gives 4. So Shift = 2 means Ctrl pressed alone, and Ctrl+Shift (3) does not
        ' match.
        Dim Shift As Short = e.KeyData \ &H10000

        ' Key code 40 is the Down arrow, which moves focus to the grid's first column.
        If KeyCode = 40 Then
            Grid.Col = 0
            Grid.Focus()
        End If

        If KeyCode = Keys.S And Shift = 2 Then
            Call SaveData()
            Exit Sub
        End If

        ' Ctrl+D works only once an existing record is loaded. It sets delete mode just for this
        ' call to SaveData.
        If KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            txtOperation.Text = "DELETE" : ByteOperation = 3
            Call SaveData()
            ' If the delete was cancelled or refused, the form returns to MODIFY. After a
            ' confirmed save the form has closed, and the IsDisposed test skips this step.
            If ByteOperation = 3 AndAlso Not Me.IsDisposed Then ByteOperation = 2 : txtOperation.Text = "MODIFY"
            Exit Sub
        End If


        ' Ctrl+F looks up an employee only in NEW mode, and ShowFindAndSetEmpID fills txtEmpID.
        If KeyCode = Keys.F And Shift = 2 And ByteOperation = 1 Then
            ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub
    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then
            ' Order matters: PrintData resets the mode to NEW, then checkExistance may switch it
            ' to MODIFY when a payment already exists.
            Call PrintData(Trim(txtEmpID.Text))
            Call checkExistance()
        End If
    End Sub
    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            Call SaveData() : Exit Sub
        End If


    End Sub
    Private Sub txtLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaymentAmt.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' GetDigit filters the keystroke against the current amount text in signed-float mode.
        ' When it leaves KeyAscii at zero, the key is dropped.
        Call GetDigit(txtPaymentAmt.Text, KeyAscii, CommonLibrary.Mode.SignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub


    ''' <summary>
    ''' Only the first matching row is read into the fields. The update and delete in SaveData match
    ''' on Emp_ID alone, so they act on every row for that employee.
    ''' </summary>
    Private Sub checkExistance()

        If Trim(txtEmpID.Text) <> "" Then

            Dim connection As Object = New System.Data.OleDb.OleDbConnection
            connection.ConnectionString = DatabaseLibrary.ConString
            connection.open()

            Dim EmpsPayComm As New OleDb.OleDbCommand("Select PayDate,PayAmount,Description From PS_GPFFinalPayment Where Emp_ID=?", connection)
            EmpsPayComm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
            Dim ReadData As OleDb.OleDbDataReader

            ReadData = EmpsPayComm.ExecuteReader()


            If ReadData.Read() = True Then
                dtPayment.Value = ReadData.GetDateTime(0)
                ' Trim converts the Double amount to text for the box.
                txtPaymentAmt.Text = Trim(ReadData.GetDouble(1))
                txtDescription.Text = Trim(ReadData.GetString(2))

                ByteOperation = 2 : txtOperation.Text = "MODIFY"
            Else
                txtPaymentAmt.Text = ""
                txtDescription.Text = ""

                ByteOperation = 1 : txtOperation.Text = "NEW"
            End If
            connection.Close()
        End If

    End Sub
    Private Sub ExitPoint()
        ' Clearing the ID first means txtEmpID_LostFocus skips its lookup if it fires while the
        ' form closes.
        txtEmpID.Text = ""
        Me.Close()
    End Sub
    Private Sub SetGrid()
        Grid.Clear()
        ' Seven separators give eight columns. Columns 0 to 4 get zero width below, which hides
        ' them. The visible columns are date (left aligned), amount (right aligned) and
        ' description (left aligned).
        Grid.FormatString = "|||||<Date   |>Pay Amount    |<Description"
        ' Two rows: the header plus one blank data row.
        Grid.Rows = 2
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 1300)
        Grid.set_ColWidth(6, 1700)
        Grid.set_ColWidth(7, 4500)

    End Sub
    Private Sub FillGrid(ByVal EmpID As Long)
        ' Without Display permission the grid is left untouched.
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display interest adjustmen", MsgBoxStyle.Information) : Exit Sub

        Dim connection As Object = New System.Data.OleDb.OleDbConnection
        connection.ConnectionString = DatabaseLibrary.ConString
        connection.open()

        ' EmpID is a Long, so it is joined into the SQL as a number.
        Dim ChntsComm As New OleDb.OleDbCommand("Select Emp_ID,PayDate,PayAmount,Description From PS_GPFFinalPayment Where Emp_ID=" & EmpID & "", connection)
        Dim ReadData As OleDb.OleDbDataReader
        Dim I As Integer
        ReadData = ChntsComm.ExecuteReader()
        I = 1

        Call SetGrid()
        Do While ReadData.Read() = True

            Grid.Col = 5 : Grid.Row = I
            Grid.Text = ReadData.GetDateTime(1)
            Grid.Col = 6 : Grid.Row = I
            Grid.Text = ReadData.GetDouble(2)
            Grid.Col = 7 : Grid.Row = I
            Grid.Text = ReadData.GetString(3)
            Grid.Rows = Grid.Rows + 1 : I = I + 1
        Loop
        Grid.Rows = Grid.Rows - 1

        ' When data rows exist, the whole first row is selected across all columns.
        If Grid.Rows > 1 Then
            Grid.Row = 1
            Grid.Col = 0 : Grid.ColSel = Grid.Cols - 1
        End If


        connection.close()
    End Sub


    Private Sub SaveData()
        ' Permission is checked for the current mode before any connection opens.
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to add new.", MsgBoxStyle.Information) : Exit Sub

        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete", MsgBoxStyle.Information) : Exit Sub


        Dim connection As Object = New System.Data.OleDb.OleDbConnection
        Dim transaction As OleDb.OleDbTransaction
        Dim transactionAcc As OleDb.OleDbTransaction
        connection.ConnectionString = DatabaseLibrary.ConString
        connection.open()


        ' A blank name means the employee lookup failed, so it stands in for a valid-ID check.
        If Trim(txtEmpName.Text) = "" Then
            MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical)
            txtEmpID.Focus() : connection.Close() : Exit Sub
        End If


        ' Val returns 0 for blank or non-numeric text, so those entries and a literal zero are all
        ' rejected.
        If Val(txtPaymentAmt.Text) = 0 Then
            MsgBox("Pay Amount Should Not be Blank.", MsgBoxStyle.Critical)
            txtPaymentAmt.Focus() : connection.Close() : Exit Sub
        End If

        If ByteOperation = 3 Then
        End If

        ' ShowQuit asks for confirmation of this mode, and MYQUIT = 1 means proceed. Any other
        ' answer just closes the connection.
        Call ShowQuit(ByteOperation)
        If MYQUIT <> 1 Then connection.Close()
        If MYQUIT = 1 Then

            ' A second transaction opens on the shared G__CONNECTIONtmp. It runs no commands here
            ' but is committed or rolled back together with the form's own transaction.
            transaction = connection.BeginTransaction()
            G__CONNECTIONtmp.Open()
            transactionAcc = G__CONNECTIONtmp.BeginTransaction()

            Try
                If ByteOperation = 1 Then 'this is an Insert
                    Dim EmpAllwComm As New OleDb.OleDbCommand("Insert Into PS_GPFFinalPayment (Emp_ID,PayDate,PayAmount,Description) Values(?,?,?,?)", connection)
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@PayDate", dtPayment.Value))
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@PayAmount", txtPaymentAmt.Text))
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@Description", txtDescription.Text))
                    EmpAllwComm.Transaction = transaction
                    EmpAllwComm.ExecuteNonQuery()
                ElseIf ByteOperation = 2 Then 'This is an update
                    Dim EmpAllwComm As New OleDb.OleDbCommand("Update PS_GPFFinalPayment Set " & _
                    "PayDate=?,PayAmount=?,Description=? Where Emp_ID=?", connection)

                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@PayDate", dtPayment.Value))
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@PayAmount", txtPaymentAmt.Text))
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@Description", txtDescription.Text))
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    EmpAllwComm.Transaction = transaction
                    EmpAllwComm.ExecuteNonQuery()
                ElseIf ByteOperation = 3 Then 'This is a delete
                    Dim EmpAllwComm As New OleDb.OleDbCommand("Delete From PS_GPFFinalPayment Where Emp_ID=?", connection)
                    EmpAllwComm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    EmpAllwComm.Transaction = transaction
                    EmpAllwComm.ExecuteNonQuery()
                End If

                transaction.Commit()
                transactionAcc.Commit()

                G__CONNECTIONtmp.Close()
                connection.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                ' On any error both transactions roll back and both connections close. Execution
                ' then continues to close the form.
                transaction.Rollback() : transactionAcc.Rollback()
                connection.Close() : G__CONNECTIONtmp.Close()
            End Try

            ' Every confirmed attempt, whether it succeeded or failed, closes this form and then
            ' calls ShowGPFFinalPayment.
            Me.Close()
            ShowGPFFinalPayment()
        ElseIf ByteOperation = 3 Then
            ' Reached only when the delete confirmation was declined.
            ByteOperation = 2 : txtOperation.Text = "MODIFY" 'This is when we cancel the Dialog message.
        End If

    End Sub
    ''' <summary>
    ''' On a match, the name and designation are shown, the grid is rebuilt and the mode resets to
    ''' NEW. Otherwise the fields clear and the grid drops to its blank two rows.
    ''' </summary>
    Private Sub PrintData(ByVal EmpID As String)
        Dim connection As Object = New System.Data.OleDb.OleDbConnection
        connection.ConnectionString = DatabaseLibrary.ConString
        connection.open()

        Dim ChntsComm As New OleDb.OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=?", connection)
        ChntsComm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        Dim ReadData As OleDb.OleDbDataReader
        ReadData = ChntsComm.ExecuteReader()

        If ReadData.Read = True Then
            txtEmpName.Text = Trim(ReadData.GetString(0))
            txtDesignation.Text = Trim(ReadData.GetString(1))

            Call SetGrid()
            ' The string ID is converted to the Long that FillGrid takes.
            Call FillGrid(EmpID)
            ByteOperation = 1 : txtOperation.Text = "NEW"
            Grid.Enabled = True
        Else
            txtEmpName.Text = ""
            txtDesignation.Text = ""
            Grid.Rows = 2
            ' The mode is left unchanged when the ID is not found.
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
        End If
        connection.Close()

    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call SaveData()
    End Sub
    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        Call ExitPoint()
    End Sub
End Class
