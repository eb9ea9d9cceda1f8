Imports System.Data.OleDb
''' <summary>
''' G.P.F. interest rates by effective date (PS_GPFInterestSetting). GPFLibrary takes the latest
''' rate effective on or before a month for the register's interest and its rate label.
''' </summary>
Public Class frmGPFInterestRateSetting
    ''' <summary>
    ''' ByteOperation selects the action in SaveData: 1 adds, 2 modifies and 3 deletes a rate.
    ''' </summary>
    Public ByteOperation As Byte : Dim Perm As New PermissionOnCCC(710)

    Private Sub frmGPFInterestRateSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        If ByteOperation = 1 Then txtOperation.Text = "NEW"
        FillGrid()
    End Sub

    Private Sub frmGPFInterestRateSetting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 27 Then
            ExitPoint()
        ElseIf iKeyAscii = 13 And Me.ActiveControl.Name <> txtRate.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmGPFInterestRateSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short : KeyCode = e.KeyCode : Dim Shift As Short : Shift = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        End If
    End Sub

    Private Sub txtRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 13 Then
            SaveData()
        Else
            GetDigit(txtRate.Text, iKeyAscii, Mode.UnsignedFloat)
            e.KeyChar = Chr(iKeyAscii)
            If iKeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A change of date looks the date up and switches between NEW and MODIFY.
    ''' </summary>
    Private Sub dtEffective_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEffective.ValueChanged
        PrintData()
    End Sub

    Private Sub Grid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        ' Pressing "1" on the grid loads the current row's date and its stored rate.
        If e.keyAscii = 49 And Trim(Grid.TextMatrix(Grid.Row, 1)) <> "" Then
            dtEffective.Value = CDate(Grid.TextMatrix(Grid.Row, 1))
            PrintData()
        End If
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub FillGrid()
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display G.P.F. interest rate setting.", MsgBoxStyle.Information, Nothing) : Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select EffectiveYear,GPFInterestRate From PS_GPFInterestSetting Order By EffectiveYear Desc", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader() : Dim iCount As Integer : iCount = 1
        Grid.Clear() : Grid.Cols = 3 : Grid.Rows = 2
        Grid.FormatString = "|<Effective From      |>Interest Rate (%)"
        Grid.ColWidth(0) = 0 : Grid.ColWidth(1) = 2200 : Grid.ColWidth(2) = 2000
        While Dr.Read
            Grid.TextMatrix(iCount, 1) = Format(Dr.GetDateTime(0), "dd-MMM-yyyy")
            Grid.TextMatrix(iCount, 2) = Dr.GetDouble(1)
            ' Rows is kept one ahead of the reader, so the spare row is dropped after the loop.
            Grid.Rows = Grid.Rows + 1 : iCount = iCount + 1
        End While
        If Grid.Rows > 2 Then Grid.Rows = Grid.Rows - 1
        Cn.Close()
    End Sub

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to set G.P.F. interest rate.", MsgBoxStyle.Information, Nothing) : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify G.P.F. interest rate.", MsgBoxStyle.Information, Nothing) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete G.P.F. interest rate.", MsgBoxStyle.Information, Nothing) : ByteOperation = 2 : txtOperation.Text = "MODIFY" : Exit Sub
        If Val(txtRate.Text) <= 0 Then MsgBox("Interest Rate Should Not be Blank Or Less Than 0.", MsgBoxStyle.Critical, Nothing) : txtRate.Focus() : Exit Sub
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim Cn As Object = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Dim Cmd As OleDbCommand
            Try
                If ByteOperation = 1 Then
                    Cmd = New OleDbCommand("Insert Into PS_GPFInterestSetting (GPFInterestRate,EffectiveYear) Values(?,?)", Cn)
                ElseIf ByteOperation = 2 Then
                    Cmd = New OleDbCommand("Update PS_GPFInterestSetting Set GPFInterestRate=? Where EffectiveYear=?", Cn)
                Else
                    Cmd = New OleDbCommand("Delete From PS_GPFInterestSetting Where EffectiveYear=?", Cn)
                End If
                If ByteOperation <> 3 Then Cmd.Parameters.AddWithValue("?", Val(txtRate.Text))
                Cmd.Parameters.AddWithValue("?", dtEffective.Value.Date)
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical, Nothing) : tr.Rollback() : Cn.Close()
            End Try
            ' Reopened in new mode to show fresh grid data, after a rollback as well.
            Me.Close() : ShowGPFInterestRateSettingForm(1)
        ElseIf ByteOperation = 3 Then
            txtOperation.Text = "MODIFY" : ByteOperation = 2
        End If
    End Sub

    Private Sub PrintData()
        ' The lookup is skipped in delete mode so it cannot reset the operation.
        If ByteOperation = 3 Then Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select GPFInterestRate From PS_GPFInterestSetting Where EffectiveYear=?", Cn)
        Cmd.Parameters.AddWithValue("?", dtEffective.Value.Date)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        If Dr.Read Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY" : txtRate.Text = Dr.GetDouble(0)
        Else
            ByteOperation = 1 : txtOperation.Text = "NEW"
        End If
        Cn.Close()
    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
