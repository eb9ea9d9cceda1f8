''' <summary>
''' Lets the user pick a pay rule, see its effective date and active flag, and move active employees
''' between two grids: GridAll lists active employees not in the rule, and Grid lists the rule's
''' members with their sequence numbers. Choosing a rule ID calls PrintData, which reads the rule
''' header, resets both grids with SetGrid and fills them with SetDataInGrid. cmdAdd and cmdDelete
''' move rows between the grids in memory only. SaveData replaces the rule's stored members with
''' Grid's rows in one transaction, then closes the form and opens it again. The shared
''' byteOperation value chooses which permission check and which database steps SaveData runs.
''' </summary>
Public Class frmEmployeesInPayRule
    Public byteOperation As Byte
    
    ''' <summary>
    ''' Perm supplies the Display, AddNew, Modify and Delete flags, and each load and save step
    ''' proceeds only when its flag is "Y".
    ''' </summary>
    Private Perm As New PermissionOnCCC(820)

    Private Sub frmEmployeesInPayRule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyConnection As Object = New OleDb.OleDbConnection
        MyConnection.ConnectionString = ConString : MyConnection.Open()
        Me.MdiParent = MDIParent1

        ' Distinct lists each rule ID once in the combo, even if PS_PayRule holds several rows for
        ' it.
        Dim MyCommand As New OleDb.OleDbCommand("Select Distinct PayRuleID From PS_PayRule", MyConnection)

        Dim MyReader As OleDb.OleDbDataReader = MyCommand.ExecuteReader
        While MyReader.Read
            cmbPayRuleID.Items.Add(Trim(MyReader.GetString(0)))
        End While
        MyCommand = Nothing

        ' The form starts in add mode (1), and PrintData changes this to 2 once the chosen ID is
        ' found in PS_PayRule.
        byteOperation = 1

        cmbIsActive.Text = "Yes"
        SetGrid()
        
        MyConnection.Close()
    End Sub
    Private Sub frmEmployeesInPayRule_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        ' Escape (27) closes the form, and Enter (13) is sent on as Tab so that it moves focus to
        ' the next control.
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")

        End If

        ' The key code is written back unchanged, and the key is suppressed only when its code is
        ' 0.
        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub
    Private Sub cmbPayRuleID_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPayRuleID.SelectedValueChanged
      
            ' This runs on every change of selection, so both grids are rebuilt from the database
            ' and any unsaved moves are lost.
            PrintData(cmbPayRuleID.Text)
       
    End Sub
    Private Sub SetGrid()

        Grid.Clear()
        ' Setting Rows to 2 gives header row 0 plus one blank data row. The fill code and the move
        ' buttons always write into the blank last row and then add a new one.
        Grid.Rows = 2
        Grid.FormatString = "|<Seq.No.|<Employee Name|<Emp. ID|<Designation"
        
        ' Column 0 is hidden with width 0, so Grid's data sits in columns 1 to 4: sequence number,
        ' name, ID and designation.
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 1000
        Grid.ColWidth(2) = 3000
        Grid.ColWidth(3) = 1000
        Grid.ColWidth(4) = 1560
    
        GridAll.Clear()
        GridAll.Rows = 2
        GridAll.FormatString = "|<Employee Name|<Emp. ID|<Designation"

        ' GridAll has no sequence column, so its name, ID and designation sit in columns 1 to 3.
        GridAll.ColWidth(0) = 0
        GridAll.ColWidth(1) = 3000
        GridAll.ColWidth(2) = 1000
        GridAll.ColWidth(3) = 1570

    End Sub
    Private Sub SetDataInGrid(ByVal strPayRuleID As String)
        If Not Perm.Display = "Y" Then
            MsgBox("You are not authorised to display the Employee Under Pay Rule setting.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim MyConnection As Object = New OleDb.OleDbConnection
        MyConnection.ConnectionString = ConString : MyConnection.Open()

        ' i always points at the blank last row. With three members, rows 1 to 3 are filled, Rows
        ' ends at 5 and row 4 is left blank.
        Dim i As Integer = 1

        Dim MyCommand As New OleDb.OleDbCommand("Select SeqNo,Emp_ID From PS_PayRule_Employee Where PayRuleID=?", MyConnection)
        MyCommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", CType(Trim(cmbPayRuleID.Text), String)))
        Dim MyReader As OleDb.OleDbDataReader = MyCommand.ExecuteReader
        While MyReader.Read
            Grid.TextMatrix(i, 1) = MyReader.GetInt64(0)
            ' The name and designation come from a separate lookup by employee ID for each member
            ' row.
            Grid.TextMatrix(i, 2) = Trim(GetEmployeeNameToID(MyReader.GetInt64(1)))
            Grid.TextMatrix(i, 3) = MyReader.GetInt64(1)
            Grid.TextMatrix(i, 4) = Trim(GetEmployeeDesignation(MyReader.GetInt64(1)))
            Grid.Rows = Grid.Rows + 1
            i = i + 1
        End While
        MyCommand = Nothing
        MyReader.Close()
        MyReader = Nothing

        i = 1

        ' This query must run after Grid is filled, because IsEmpIdInGrid checks Grid so that
        ' members are kept out of GridAll. Only employees with IsActive 'Y' become candidates.
        MyCommand = New OleDb.OleDbCommand("Select Emp_ID,Emp_Name,Designation From PS_Employee Where IsActive='Y'", MyConnection)
        MyReader = MyCommand.ExecuteReader
        While MyReader.Read
            If Not IsEmpIdInGrid(MyReader.GetInt64(0)) Then
                GridAll.TextMatrix(i, 1) = Trim(MyReader.GetString(1))
                GridAll.TextMatrix(i, 2) = MyReader.GetInt64(0)
                GridAll.TextMatrix(i, 3) = Trim(MyReader.GetString(2))
                GridAll.Rows = GridAll.Rows + 1
                i = i + 1
            End If
        End While
        MyCommand = Nothing
        MyReader = Nothing

        MyConnection.Close()

    End Sub
    ''' <summary>
    ''' Scans Grid's ID column from row 1 and compares trimmed text. The check for a non-empty cell
    ''' skips the blank last row, and the scan stops at the first match.
    ''' </summary>
    Private Function IsEmpIdInGrid(ByVal EmpID As String) As Boolean
        Dim r As Integer = 1
        Dim b As Boolean = False
        While r < Grid.Rows
            If Trim(Grid.TextMatrix(r, 3)) = Trim(EmpID) And Trim(Grid.TextMatrix(r, 3)) <> "" Then
                b = True
                GoTo Line
            End If
            r = r + 1
        End While
Line:
        Return b
    End Function

    Private Sub ExitPoint()
        Me.Close()
    End Sub
    Private Sub SaveData()
        ' Each permission check applies only to its own byteOperation value: 1 for add, 2 for
        ' modify and 3 for delete. A value of 5 leaves without saving.
        If Not Perm.AddNew = "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to set employee under pay rule.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Not Perm.Modify = "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify employee under pay rule.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Not Perm.Delete = "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete set employee under pay rule.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If byteOperation = 5 Then Exit Sub

        Dim MyConnection As Object = New OleDb.OleDbConnection
        MyConnection.ConnectionString = ConString : MyConnection.Open()
        Dim MyTransaction As OleDb.OleDbTransaction
        ' The connection is already open at this point, so each early exit below closes it before
        ' returning.
        If Trim(cmbPayRuleID.Text) = "" Then
            MsgBox("Pay Rule ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbPayRuleID.Focus()
            MyConnection.Close()
            Exit Sub
        End If
        Dim i As Integer = 1
        Dim b As Boolean = False
        ' At least one row of Grid must hold an employee ID, or nothing is saved.
        While i < Grid.Rows
            If Trim(Grid.TextMatrix(i, 3)) <> "" Then
                b = True
            End If
            i = i + 1
        End While
        If Not b Then
            MsgBox("Must add some employees in the pay rule.", MsgBoxStyle.Critical)
            MyConnection.Close()
            Exit Sub
        End If
        ShowQuit(byteOperation)
        ' The save goes ahead only if MYQUIT is 1 after ShowQuit.
        If MYQUIT = 1 Then
            MyTransaction = MyConnection.BeginTransaction
            Try
                Dim MyCommand As OleDb.OleDbCommand
                If (byteOperation = 2 Or byteOperation = 1 Or byteOperation = 3) Then
                    ' Deleting first and then inserting replaces the rule's whole membership, so
                    ' employees removed from Grid are also removed from the table. For operation
                    ' 3, only this delete runs.
                    MyCommand = New OleDb.OleDbCommand("Delete From PS_PayRule_Employee Where PayRuleID=? ", MyConnection)
                    MyCommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", CType(Trim(cmbPayRuleID.Text), String)))
                    MyCommand.Transaction = MyTransaction
                    MyCommand.ExecuteNonQuery()
                    MyCommand = Nothing
                End If
                If byteOperation = 1 Or byteOperation = 2 Then
                    i = 1
                    ' The bound Rows - 1 skips the blank last row: with Rows at 5, rows 1 to 3 are
                    ' inserted.
                    While i < Grid.Rows - 1
                        If Trim(Grid.TextMatrix(i, 3)) <> "" Then
                            MyCommand = New OleDb.OleDbCommand("Insert Into PS_PayRule_Employee (PayRuleID,Emp_ID,SeqNo) Values(?,?,?)", MyConnection)
                            MyCommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", CType(Trim(cmbPayRuleID.Text), String)))
                            MyCommand.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", CType(Trim(Grid.TextMatrix(i, 3)), String)))
                            ' SeqNo is stored exactly as shown in column 1, so gaps left by
                            ' removed rows are kept.
                            MyCommand.Parameters.Add(New OleDb.OleDbParameter("@SeqNo", CType(Trim(Grid.TextMatrix(i, 1)), String)))
                            MyCommand.Transaction = MyTransaction
                            MyCommand.ExecuteNonQuery()

                        End If
                        MyCommand = Nothing
                        i = i + 1
                    End While
                End If
                MyTransaction.Commit()
                MyConnection.Close()
            Catch ex As Exception
                ' Any failure rolls back both the delete and the inserts, so the stored membership
                ' stays as it was.
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                MyTransaction.Rollback()
                MyConnection.Close()
            End Try
            ' The form closes and opens again with argument 1 whether the transaction was
            ' committed or rolled back.
            Me.Close()
            CommonLibrary.ShowEmployeesInPayRuleForm(1)
        ElseIf byteOperation = 3 Then
            ' If the save is not confirmed during a delete, the mode goes back to modify (2).
            byteOperation = 2
        End If

    End Sub
    Private Sub PrintData(ByVal strPayRuleID As String)
        If Not Perm.Display = "Y" Then
            MsgBox("You are not authorised to display the Pay Rule setting.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim MyConnection As Object = New OleDb.OleDbConnection
        MyConnection.ConnectionString = ConString : MyConnection.Open()

        Dim MyCommand As New OleDb.OleDbCommand("Select EffectiveDate,IsActive From PS_PayRule Where PayRuleID=?", MyConnection)
        MyCommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", CType(strPayRuleID, String)))

        Dim MyReader As OleDb.OleDbDataReader = MyCommand.ExecuteReader
        ' If the ID is not found, byteOperation, the date and the active flag all keep their
        ' current values.
        If MyReader.Read() Then
            byteOperation = 2
            dtEffectiveFrom.Value = MyReader.GetDateTime(0)
            ' A stored "Y" is shown as "Yes", and any other value is shown as "No".
            cmbIsActive.Text = IIf(Trim(MyReader.GetString(1)) = "Y", "Yes", "No")
        End If
        MyConnection.Close()

        SetGrid()
        SetDataInGrid(strPayRuleID)
      
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' The selected row must be a data row that holds an ID, so the header and the blank last
        ' row are ignored.
        If GridAll.Row > 0 And GridAll.Row < GridAll.Rows And Trim(GridAll.TextMatrix(GridAll.Row, 2)) <> "" Then
            ' The employee is written into Grid's blank last row, and its SeqNo is one more than
            ' the highest SeqNo in Grid. With three filled rows, Rows is 5, so the employee goes
            ' into row 4 and Rows becomes 6.
            Grid.TextMatrix(Grid.Rows - 1, 1) = NextSeqNo()
            Grid.TextMatrix(Grid.Rows - 1, 2) = GridAll.TextMatrix(GridAll.Row, 1)
            Grid.TextMatrix(Grid.Rows - 1, 3) = GridAll.TextMatrix(GridAll.Row, 2)
            Grid.TextMatrix(Grid.Rows - 1, 4) = GridAll.TextMatrix(GridAll.Row, 3)

            Grid.Rows = Grid.Rows + 1

            ' Removing the row from GridAll means an employee is never listed in both grids.
            GridAll.RemoveItem(GridAll.Row)
        End If
    End Sub
    ''' <summary>
    ''' Returns one more than the highest sequence number among rows that hold an ID. Sequence
    ''' numbers 1, 2 and 5 give 6, and an empty Grid gives 1. Val treats text that is not a number
    ''' as 0.
    ''' </summary>
    Private Function NextSeqNo() As Integer
        Dim r As Integer = 1
        Dim m As Integer = 0
        While r < Grid.Rows
            If Trim(Grid.TextMatrix(r, 3)) <> "" AndAlso Val(Grid.TextMatrix(r, 1)) > m Then m = Val(Grid.TextMatrix(r, 1))
            r = r + 1
        End While
        Return m + 1
    End Function
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' This is the reverse of cmdAdd: the row is copied into GridAll's blank last row, GridAll
        ' gets a new blank row, and the row is removed from Grid. The other rows keep their
        ' sequence numbers, so a gap is left.
        If Grid.Row > 0 And Grid.Row < Grid.Rows And Trim(Grid.TextMatrix(Grid.Row, 3)) <> "" Then
            GridAll.TextMatrix(GridAll.Rows - 1, 1) = Grid.TextMatrix(Grid.Row, 2)
            GridAll.TextMatrix(GridAll.Rows - 1, 2) = Grid.TextMatrix(Grid.Row, 3)
            GridAll.TextMatrix(GridAll.Rows - 1, 3) = Grid.TextMatrix(Grid.Row, 4)

            GridAll.Rows = GridAll.Rows + 1

            Grid.RemoveItem(Grid.Row)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ' The Exit button and the Escape key both close the form through ExitPoint.
        ExitPoint()
    End Sub

End Class
