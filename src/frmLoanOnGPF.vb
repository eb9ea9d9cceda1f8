' Records loans on G.P.F. for one employee at a time. Typing an ID and leaving the box looks up
' the employee's name and designation, then lists their loans in the grid. Pressing "1" on a grid
' row loads it into the editors in MODIFY mode, and Ctrl+D on a loaded row deletes it. SaveData
' checks the permission for the current ByteOperation, validates the input and asks for
' confirmation. It then runs an insert, update or delete inside a transaction, closes the form and
' reopens it through ShowLoanOnGPF.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports BriraTo.DatabaseLibrary
Imports Microsoft.Office.Interop

Public Class frmLoanOnGPF
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Mode flag shared by every handler: 1 is NEW, 2 is MODIFY and 3 is DELETE; SaveData picks
    ''' both its permission check and its SQL from this value.
    ''' </summary>
    Public ByteOperation As Byte                           'To Check For Operation
    ''' <summary>
    ''' The Display, AddNew, Modify and Delete fields are compared with "Y" before listing or
    ''' saving.
    ''' </summary>
    Private Perm As New PermissionOnCCC(1000)

    Private Sub frmLoanOnGPF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load        'Load Form Event Occur First 
        MdiParent = MDIParent1
        ' Start in NEW mode with an empty grid holding a header and one blank row.
        ByteOperation = 1
        txtOperation.Text = "NEW"
        SetGrid()
    End Sub
    '***********************************
    Private Sub frmLoanOnGPF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)                                          'This eith Declaration of KeyAscii may be at form level
        ' Escape closes the form through ExitPoint, from any control.
        If KeyAscii = 27 Then                                                           'The KeyCode for Escape is 27
            ExitPoint()
        ElseIf KeyAscii = 13 And Not Me.ActiveControl.Name = txtDescription.Name And Not Me.ActiveControl.Name = Grid.Name Then 'For All Key Press event move to next control instead Enter Key
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)                                                        'This Statements should be placed wether the ASCII code is changed or not
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    '*****************************************
    Private Sub frmLoanOnGPF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Integer division by 65536 keeps only the modifier bits of KeyData, so Ctrl alone gives
        ' 2, Shift gives 1 and Alt gives 4.
        Dim Shift As Short = e.KeyData \ 65536
        If KeyCode = 40 Then 'Down Arrow
            Grid.Col = 0
            Grid.Focus()
        End If

        If KeyCode = Keys.S And Shift = 2 Then     'Ctrl+S For Save
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            txtOperation.Text = "DELETE"
            ByteOperation = 3
            SaveData()
            ' If SaveData returned without closing the form (refused, invalid or not confirmed),
            ' go back to MODIFY so the loaded row can still be edited.
            If ByteOperation = 3 AndAlso Not Me.IsDisposed Then ByteOperation = 2 : txtOperation.Text = "MODIFY"
        ElseIf KeyCode = Keys.F And Shift = 2 And ByteOperation = 1 Then 'Ctrl+F For Find
            ' Find is offered only in NEW mode; the chosen ID is written into txtEmpID.
            ShowFindAndSetEmpID(Me.txtEmpID)
        End If
    End Sub
    '*******************************************
    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        ' A blank ID is skipped, so leaving an empty box does not show the "does not exist"
        ' message.
        If Not Trim(txtEmpID.Text) = "" Then PrintData(Trim(txtEmpID.Text))
    End Sub
    '******************************************
    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then SaveData()
    End Sub
    '************************************************
    Private Sub txtLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoanAmount.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' GetDigit screens the key for an unsigned decimal; a KeyAscii of 0 afterwards marks the
        ' key as handled below, so it never reaches the box.
        GetDigit(Me.txtLoanAmount.Text, KeyAscii, Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)                                       'This Statements should be placed wether the ASCII code is changed or not
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    '*****************************************
    Private Sub Grid_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        Dim KeyAscii As Short = e.keyAscii
        ' 49 is the character "1". Row 0 is the header, and an empty date cell marks the blank
        ' placeholder row, so neither one is loaded.
        If KeyAscii = 49 Then 'For reading
            If Grid.Row > 0 And Not Trim(Grid.get_TextMatrix(Grid.Row, 5)) = "" Then
                ' Locking the ID box and the grid keeps Grid.Row on this record, because SaveData
                ' reads the original date and amount from that row for its WHERE clause.
                txtEmpID.Enabled = False
                Grid.Enabled = False
                ByteOperation = 2
                txtOperation.Text = "MODIFY"
                dtDateOfLoan.Value = Trim(Grid.get_TextMatrix(Grid.Row, 5))
                txtLoanAmount.Text = Trim(Grid.get_TextMatrix(Grid.Row, 6))
                txtDescription.Text = Trim(Grid.get_TextMatrix(Grid.Row, 7))
            End If
        End If
    End Sub
    '*******************************************
    Private Sub ExitPoint()
        ' Clearing the ID first means a LostFocus during closing finds it blank and skips the
        ' lookup.
        txtEmpID.Text = ""
        Me.Close()
    End Sub
    '*******************************************
    Private Sub SetGrid()
        Grid.Clear()
        ' Columns 0 to 4 get empty headers and zero width. "<" aligns left and ">" aligns right.
        Grid.FormatString = "|||||<Loan Date   |>Loan Amount    |<Description"
        Grid.Rows = 2
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 1500)
        Grid.set_ColWidth(6, 1500)
        Grid.set_ColWidth(7, 4500)
    End Sub
    '******************************************
    Private Sub FillGrid(ByVal EmpID As Long)
        ' Without display permission the grid is left as it was.
        If Not Perm.Display = "Y" Then
            MsgBox("You are not authorised to display loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim conn As Object = New OleDbConnection
        conn.ConnectionString = ConString
        conn.open()
        Try

        Dim command As OleDbCommand
        ' EmpID is a Long, so only digits are concatenated into the query text.
        command = New OleDbCommand("Select Emp_ID,LoanDate,LoanAmount,Description From PS_LoanOnGPF Where Emp_ID=" & EmpID & " Order by LoanDate", conn)
        Dim reader As OleDbDataReader = command.ExecuteReader()

        ' Row 0 is the header, so records start at row 1.
        Dim RowIndex As Integer = 1
        Call SetGrid()

        Do While (reader.Read())
            Grid.Col = 5
            Grid.Row = RowIndex
            Grid.Text = Format(reader.GetDateTime(1), "dd-MMM-yyyy")
            Grid.Col = 6
            Grid.Row = RowIndex
            Grid.Text = reader.GetDouble(2)
            Grid.Col = 7
            Grid.Row = RowIndex
            Grid.Text = reader.GetString(3)
            ' Each record adds one row, so a spare empty row is always left at the bottom. With 3
            ' records the grid goes from 2 rows to 5, and the trim below brings it back to 4: the
            ' header plus 3 records. With none it drops to the header alone.
            Grid.Rows = Grid.Rows + 1
            RowIndex = RowIndex + 1
        Loop
        Grid.Rows = (Grid.Rows) - 1
        ' When at least one record exists, select the first data row across all columns.
        If Grid.Rows > 1 Then
            Grid.Row = 1
            Grid.Col = 0
            Grid.ColSel = Grid.Cols - 1
        End If
        Finally
            conn.close()
        End Try
    End Sub
    '************************************************************************************************************************
    Private Sub SaveData()
        ' Each mode needs its own permission; the connection is not yet open when one is refused.
        If Not Perm.AddNew = "Y" And ByteOperation = 1 Then
            MsgBox("You are not authorised to add new loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not Perm.Modify = "Y" And ByteOperation = 2 Then
            MsgBox("You are not authorised to modify loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not Perm.Delete = "Y" And ByteOperation = 3 Then
            MsgBox("You are not authorised to delete loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim conn As Object = New OleDbConnection
        conn.ConnectionString = ConString
        conn.open()

        ' txtEmpName is filled only by a successful lookup in PrintData, so a blank name means the
        ' ID was never matched.
        If Trim(txtEmpName.Text) = "" Then
            MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical)
            txtEmpID.Focus()
            conn.Close()
            Exit Sub
        End If
        ' Val returns 0 for blank or non-numeric text, so both are rejected here.
        If Val(txtLoanAmount.Text) = 0 Then
            MsgBox("Loan Amount Should Not be Blank.", MsgBoxStyle.Critical)
            txtLoanAmount.Focus()
            conn.Close()
            Exit Sub
        End If
        ' ShowQuit asks for confirmation and leaves its answer in MYQUIT; 1 means go ahead.
        CommonLibrary.ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim TR As OleDbTransaction = conn.BeginTransaction

            ' This second connection's transaction commits and rolls back together with TR,
            ' although no command in this method runs on it.
            G__CONNECTIONtmp.Open()                                     'Open another connection For transaction.
            Dim TR_tmp As OleDbTransaction = G__CONNECTIONtmp.BeginTransaction              'Begin Transaction For another Connection.

            Dim command As OleDbCommand
            Try
                If ByteOperation = 1 Then
                    command = New OleDbCommand("Insert Into PS_LoanOnGPF (Emp_ID,LoanDate,LoanAmount,Description) Values(?,?,?,?)", conn)
                    command.Parameters.Add(New OleDbParameter("@Emp_ID", txtEmpID.Text))
                    command.Parameters.Add(New OleDbParameter("@LoanDate", dtDateOfLoan.Text))
                    command.Parameters.Add(New OleDbParameter("@LoanAmount", txtLoanAmount.Text))
                    command.Parameters.Add(New OleDbParameter("@Description", txtDescription.Text))
                    command.Transaction = TR
                    command.ExecuteNonQuery()
                ElseIf ByteOperation = 2 Then
                    ' The new values come from the editors. The old row is matched by employee
                    ' together with the date and amount still shown in the selected grid row.
                    command = New OleDbCommand("Update PS_LoanOnGPF Set LoanDate=?,LoanAmount=?,Description=? Where Emp_ID=? And LoanDate=? And LoanAmount=?", conn)
                    command.Parameters.Add(New OleDbParameter("@LoanDate", dtDateOfLoan.Text))
                    command.Parameters.Add(New OleDbParameter("@LoanAmount", txtLoanAmount.Text))
                    command.Parameters.Add(New OleDbParameter("@Description", txtDescription.Text))
                    command.Parameters.Add(New OleDbParameter("@Emp_ID", txtEmpID.Text))
                    ' The grid holds the date as dd-MMM-yyyy text, and CDate turns it back into a
                    ' date for the comparison.
                    command.Parameters.Add(New OleDbParameter("@LoanDate", CDate(Trim(Grid.get_TextMatrix(Grid.Row, 5)))))
                    command.Parameters.Add(New OleDbParameter("@LoanAmount", Trim(Grid.get_TextMatrix(Grid.Row, 6))))
                    command.Transaction = TR
                    command.ExecuteNonQuery()
                ElseIf ByteOperation = 3 Then '3 for delete
                    command = New OleDbCommand("Delete From PS_LoanOnGPF Where Emp_ID=? And LoanDate=? And LoanAmount=?", conn)
                    command.Parameters.Add(New OleDbParameter("@Emp_ID", txtEmpID.Text))
                    command.Parameters.Add(New OleDbParameter("@LoanDate", CDate(Trim(Grid.get_TextMatrix(Grid.Row, 5)))))
                    command.Parameters.Add(New OleDbParameter("@LoanAmount", Trim(Grid.get_TextMatrix(Grid.Row, 6))))
                    command.Transaction = TR
                    command.ExecuteNonQuery()
                End If

                ' Both transactions are committed before either connection is closed.
                TR.Commit()
                TR_tmp.Commit()
                G__CONNECTIONtmp.Close()
                conn.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                TR.Rollback()
                TR_tmp.Rollback()
                conn.Close()
                G__CONNECTIONtmp.Close()
            End Try
            ' After a commit or a rollback alike, the form is closed and a fresh one is opened,
            ' which resets the mode, the grid and the editors.
            Me.Close()
            ShowLoanOnGPF()
        Else            'corresponding to MYQUIT
            ' Not confirmed: a pending delete falls back to MODIFY, so the loaded record stays
            ' editable.
            conn.Close()
            If ByteOperation = 3 Then
                ByteOperation = 2
                txtOperation.Text = "MODIFY"
            End If
        End If            'corresponding to MYQUIT
    End Sub
    '******************************************
    Private Sub PrintData(ByVal EmpID As String)
        Dim conn As Object = New OleDbConnection
        conn.ConnectionString = ConString
        conn.open()
        Try

        Dim command As OleDbCommand
        command = New OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=?", conn)
        command.Parameters.Add(New OleDbParameter("@Emp_ID", EmpID))
        Dim reader As OleDbDataReader = command.ExecuteReader()

        ' Only the first matching employee row is used.
        If reader.Read Then
            txtEmpName.Text = Trim(reader.GetString(0))
            txtDesignation.Text = Trim(reader.GetString(1))
            ' The string ID is converted to a Long for FillGrid; a non-numeric value throws here
            ' and lands in the Catch below.
            Call FillGrid(EmpID)
            ' Any lookup, even of the same ID, returns to NEW mode and unlocks the grid for
            ' choosing a row.
            ByteOperation = 1
            txtOperation.Text = "NEW"
            Grid.Enabled = True
        Else
            txtEmpName.Text = ""
            txtDesignation.Text = ""
            ' An unknown ID clears the name fields and cuts the grid back to the header and one
            ' row.
            Grid.Rows = 2
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
        End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
    '*******************************************
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Same path as Ctrl+S and Enter in the description.
        Call SaveData()
    End Sub
    '*************************************
    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ' Same path as Escape.
        Call ExitPoint()
    End Sub

End Class
