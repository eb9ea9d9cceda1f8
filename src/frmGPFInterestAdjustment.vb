' Maintains one yearly GPF interest adjustment amount and description per employee and year in
' PS_GPFInterestAdjustment, keyed by Emp_ID and AdjustedYear. Leaving the employee box looks up
' the employee and fills the history grid, and leaving either the employee or year box then
' decides between NEW and MODIFY by probing for an existing row. ByteOperation carries the mode (1
' new, 2 modify, 3 delete) from those lookups and the Ctrl+D handler into SaveData, which checks
' permissions, validates, writes inside a transaction and reopens the form.
Imports System.Data.OleDb
Public Class frmGPFInterestAdjustment
    Public ByteOperation As Byte
    Private Perm As PermissionOnCCC = New PermissionOnCCC(1000)
    Private Sub frmLoanOnGPF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIParent1
        ByteOperation = 1
        txtOperation.Text = "NEW"
        SetGrid()
    End Sub
    ''' <summary>
    ''' Esc closes the form; Enter acts as Tab except in the description box, where it saves, and in
    ''' the grid.
    ''' </summary>
    Private Sub frmLoanOnGPF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim tKeyAscii As Short
        tKeyAscii = Asc(e.KeyChar)
        If tKeyAscii = 27 Then
            ExitPoint()
        Else
            If tKeyAscii = 13 And Not (Me.ActiveControl.Name = txtDescription.Name) And Not (Me.ActiveControl.Name = Grid.Name) Then
                SendKeys.Send("{TAB}")
            End If
        End If
        e.KeyChar = Chr(tKeyAscii)
        If tKeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' KeyData divided by 65536 keeps only the modifier bits, so 2 means Control alone: Ctrl+S
    ''' saves, Ctrl+D deletes an existing record, Ctrl+F finds an ID while in NEW mode, and Down
    ''' arrow jumps to the grid.
    ''' </summary>
    Private Sub frmLoanOnGPF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim tKeyCode, tRowCol As Short
        tKeyCode = e.KeyCode
        tRowCol = e.KeyData \ 65536
        If tKeyCode = 40 Then
            Grid.Col = 0
            Grid.Focus()
        End If
        If tKeyCode = vbKeyS And tRowCol = 2 Then
            SaveData()
        ElseIf tKeyCode = vbKeyD And tRowCol = 2 And Not (ByteOperation = 1) Then
            txtOperation.Text = "DELETE"
            ByteOperation = 3
            SaveData()
            ' Reached when SaveData returned without completing, e.g. for a missing permission or
            ' failed validation, leaving mode 3; this restores MODIFY. The IsDisposed check skips
            ' the reset once a completed save has closed the form.
            If ByteOperation = 3 AndAlso Not Me.IsDisposed Then ByteOperation = 2 : txtOperation.Text = "MODIFY"
        ElseIf tKeyCode = vbKeyF And tRowCol = 2 And ByteOperation = 1 Then
            ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub
    ''' <summary>
    ''' PrintData runs first and resets the mode to NEW, so checkExistance must follow it to switch
    ''' back to MODIFY when a row already exists for the entered year.
    ''' </summary>
    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then
            PrintData(Trim(txtEmpID.Text))
            checkExistance()
        End If
    End Sub
    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        Dim tKeyAscii As Short
        tKeyAscii = Asc(e.KeyChar)
        If tKeyAscii = 13 Then SaveData()
    End Sub
    ''' <summary>
    ''' When GetDigit leaves the code at 0, the key is marked handled and dropped, so only
    ''' characters of a signed decimal reach the box.
    ''' </summary>
    Private Sub txtLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountAdjustment.KeyPress
        Dim tKeyAscii As Short
        tKeyAscii = Asc(e.KeyChar)
        GetDigit(txtAmountAdjustment.Text, tKeyAscii, Mode.SignedFloat)
        e.KeyChar = Chr(tKeyAscii)
        If tKeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Needs both employee ID and year; a matching row loads its amount and description in MODIFY
    ''' mode, otherwise both fields are cleared for a NEW entry.
    ''' </summary>
    Private Sub checkExistance()
        If Trim(txtEmpID.Text) <> "" And Trim(txtYear.Text) <> "" Then
            Dim Cn, Cmd, data1
            Cn = New OleDbConnection
            With Cn
                .ConnectionString = ConString
                .open()
            End With
            Cmd = New OleDbCommand("Select AdjustedAmount,Description From PS_GPFInterestAdjustment Where Emp_ID=? And AdjustedYear=?", Cn)
            Cmd.Parameters.Add(New OleDbParameter("@Emp_ID", txtEmpID.Text))
            Cmd.Parameters.Add(New OleDbParameter("@AdjustedYear", txtYear.Text))
            data1 = Cmd.ExecuteReader
            If data1.Read Then
                txtAmountAdjustment.Text = Trim(CStr(data1.GetDouble(0)))
                txtDescription.Text = Trim(data1.GetString(1))
                ByteOperation = 2
                txtOperation.Text = "MODIFY"
            Else
                txtAmountAdjustment.Text = ""
                txtDescription.Text = ""
                ByteOperation = 1
                txtOperation.Text = "NEW"
            End If
            Cn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Blanking the ID first means a LostFocus fired while the form closes finds it empty and skips
    ''' the employee lookup.
    ''' </summary>
    Private Sub ExitPoint()
        txtEmpID.Text = ""
        Me.Close()
    End Sub
    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        If Trim(txtYear.Text) <> "" Then
            ' The end year of the session is always the start year plus one, so a start year N
            ' shows N+1.
            txtYearTo.Text = Val(txtYear.Text) + 1
            checkExistance()
        End If
    End Sub
    ''' <summary>
    ''' The format string defines eight columns; the first five are hidden at width zero, leaving
    ''' Session, Adjusted Amount and Description. Two rows give a header plus one empty data row.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.FormatString = "|||||<Session   |>Adjusted Amount    |<Description"
        Grid.Rows = 2
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 1300
        Grid.ColWidth(6) = 1700
        Grid.ColWidth(7) = 4500
    End Sub
    ''' <summary>
    ''' Records are listed in year order, one row each, starting under the header.
    ''' </summary>
    Private Sub FillGrid(ByVal EmpID As Long)
        If Perm.Display = "Y" = False Then
            MsgBox("You are not authorised to display interest adjustmen", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Cn, Cmd, data1
        Cn = New OleDbConnection
        With Cn
            .ConnectionString = ConString
            .Open()
        End With
        Cmd = New OleDbCommand("Select Emp_ID,AdjustedYear,AdjustedAmount,Description From PS_GPFInterestAdjustment Where Emp_ID=" & EmpID & " Order by AdjustedYear", Cn)
        data1 = Cmd.ExecuteReader
        Dim i As Integer
        i = 1
        SetGrid()
        While data1.Read
            Grid.Col = 5
            Grid.Row = i
            ' The stored year Y is displayed as the session text "Y-(Y+1)".
            Grid.Text = CInt(data1.GetInt16(1)) & "-" & CStr(data1.GetInt16(1) + 1)
            Grid.Col = 6
            Grid.Row = i
            Grid.Text = CStr(data1.GetDouble(2))
            Grid.Col = 7
            Grid.Row = i
            Grid.Text = data1.GetString(3)
            ' A row is added after each record, so one spare row is always left at the end.
            Grid.Rows = Grid.Rows + 1
            i = i + 1
        End While
        ' Drops the spare row; with no records the grid falls back to the header row alone, and
        ' the selection below is skipped.
        Grid.Rows = Grid.Rows - 1
        If Grid.Rows > 1 Then
            Grid.Row = 1
            Grid.Col = 0
            Grid.ColSel = Grid.Cols - 1
        End If
        Cn.close()
    End Sub
    ''' <summary>
    ''' The permission check matches the current mode: 1 needs AddNew, 2 needs Modify, 3 needs
    ''' Delete.
    ''' </summary>
    Private Sub SaveData()
        Dim cn As Object
        If Not Perm.AddNew = "Y" And ByteOperation = 1 Then
            MsgBox("You are not authorised to add new loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not Perm.Modify = "Y" And ByteOperation = 2 Then
            MsgBox("You are not authorised to modify loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not Perm.Delete = "Y" And ByteOperation = 3 Then
            MsgBox("You are not authorised to delete loan on G.P.F.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim Trans, Trans1 As OleDbTransaction
        Dim Cmd As OleDbCommand
        cn = New OleDbConnection
        With cn
            .ConnectionString = ConString
            .open()
        End With
        ' The name is filled only when PrintData found the employee, so checking it rejects both
        ' blank and unknown IDs.
        If Trim(txtEmpName.Text) = "" Then
            MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical)
            txtEmpID.Focus()
            cn.Close()
            Exit Sub
        End If
        ' Val gives 0 for blank or non-numeric text, so such amounts are refused as well as a real
        ' zero.
        If Val(txtAmountAdjustment.Text) = 0 Then
            MsgBox("Loan Amount Should Not be Blank.", MsgBoxStyle.Critical)
            txtAmountAdjustment.Focus()
            cn.Close()
            Exit Sub
        End If
        ShowQuit(ByteOperation)
        ' Only MYQUIT = 1 lets the write go ahead; any other value leaves the data unchanged.
        If MYQUIT = 1 Then

            ' Both transactions are committed together on success and rolled back together on any
            ' error.
            Trans = cn.BeginTransaction
            G__CONNECTIONtmp.Open()
            Trans1 = G__CONNECTIONtmp.BeginTransaction
            Try
                If ByteOperation = 1 Then
                    Cmd = New OleDbCommand("Insert Into PS_GPFInterestAdjustment (Emp_ID,AdjustedYear,AdjustedAmount,Description) Values(?,?,?,?)", cn)
                    Cmd.Parameters.Add(New OleDbParameter("@Emp_ID", txtEmpID.Text))
                    Cmd.Parameters.Add(New OleDbParameter("@AdjustedYear", txtYear.Text))
                    Cmd.Parameters.Add(New OleDbParameter("@AdjustedAmount", txtAmountAdjustment.Text))
                    Cmd.Parameters.Add(New OleDbParameter("@Description", txtDescription.Text))
                    Cmd.Transaction = Trans
                    Cmd.ExecuteNonQuery()
                ElseIf ByteOperation = 2 Then
                    Cmd = New OleDbCommand("Update PS_GPFInterestAdjustment Set AdjustedAmount=?,Description=? Where Emp_ID=? And AdjustedYear=?", cn)
                    Cmd.Parameters.Add(New OleDbParameter("@AdjustedAmount", txtAmountAdjustment.Text))
                    Cmd.Parameters.Add(New OleDbParameter("@Description", txtDescription.Text))
                    Cmd.Parameters.Add(New OleDbParameter("@Emp_ID", txtEmpID.Text))
                    Cmd.Parameters.Add(New OleDbParameter("@AdjustedYear", txtYear.Text))
                    Cmd.Transaction = Trans
                    Cmd.ExecuteNonQuery()
                ElseIf ByteOperation = 3 Then
                    Cmd = New OleDbCommand("Delete From PS_GPFInterestAdjustment Where Emp_ID=? And AdjustedYear=?", cn)
                    Cmd.Parameters.Add(New OleDbParameter("@Emp_ID", txtEmpID.Text))
                    Cmd.Parameters.Add(New OleDbParameter("@AdjustedYear", txtYear.Text))
                    Cmd.Transaction = Trans
                    Cmd.ExecuteNonQuery()
                End If
                Trans.Commit()
                Trans1.Commit()
                G__CONNECTIONtmp.Close()
                cn.Close()
            Catch e As Exception
                MsgBox(e.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                Trans.Rollback()
                Trans1.Rollback()
                cn.Close()
                G__CONNECTIONtmp.Close()
            End Try

            ' After either outcome the form closes and ShowGPFInterestAdustment is called, so the
            ' next entry starts from a fresh form.
            Me.Close()
            ShowGPFInterestAdustment()
        ElseIf ByteOperation = 3 Then
            ByteOperation = 2
            txtOperation.Text = "MODIFY"
        End If
        cn.Close()
    End Sub
    ''' <summary>
    ''' On a match this refreshes the grid and resets to NEW; EmpID must convert to a Long for
    ''' FillGrid. An unknown ID clears the name fields and shrinks the grid to two rows.
    ''' </summary>
    Private Sub PrintData(ByVal EmpID As String)
        Dim Cn, Cmd, data1
        Cn = New OleDbConnection
        With Cn
            .ConnectionString = ConString
            .Open()
        End With
        Cmd = New OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=?", Cn)
        Cmd.Parameters.Add(New OleDbParameter("@Emp_ID", EmpID))
        data1 = Cmd.ExecuteReader
        If data1.Read Then
            txtEmpName.Text = Trim(data1.GetString(0))
            txtDesignation.Text = Trim(data1.GetString(1))
            SetGrid()
            FillGrid(CLng(EmpID))
            ByteOperation = 1
            txtOperation.Text = "NEW"
            Grid.Enabled = True
        Else
            txtEmpName.Text = ""
            txtDesignation.Text = ""
            Grid.Rows = 2
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
        End If
        Cn.close() 'close connection object
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub
    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
