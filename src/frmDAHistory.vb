' Maintains a history of D.A. rates in PS_DAHistory, keyed by effective year and month.
' ByteOperation holds the mode (1 insert, 2 update, 3 delete), and txtOperation shows it as NEW,
' MODIFY or DELETE. Loading fills the grid. Leaving the year or month box runs PrintData, which
' sets the mode by whether that pair already exists. SaveData checks permissions and input, runs
' one statement inside a transaction, then closes the form and reopens it through
' ShowDAHistoryForm(1) so the grid is rebuilt.
Imports System.Data.OleDb

Public Class frmDAHistory
    ''' <summary>
    ''' Perm exposes Display, AddNew, Modify and Delete flags, and the form acts only when a flag
    ''' equals "Y".
    ''' </summary>
    Public ByteOperation As Byte : Dim Perm As New DatabaseLibrary.PermissionOnCCC(710)

    Private Sub frmDAHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ' Only mode 1 relabels the operation here; other modes keep the label until PrintData
        ' decides.
        If ByteOperation = 1 Then txtOperation.Text = "NEW"
        FillGrid()
    End Sub

    Private Sub frmDAHistory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        ' Esc closes the form, and Enter moves to the next control. txtDA is left out because its
        ' own handler saves on Enter.
        If iKeyAscii = 27 Then
            ExitPoint()
        ElseIf iKeyAscii = 13 And Me.ActiveControl.Name <> txtDA.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmDAHistory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Dividing KeyData by &H10000 moves the modifier bits down, so Ctrl alone gives 2; for
        ' example Ctrl+S is &H20053, and &H20053 \ &H10000 = 2.
        Dim KeyCode As Short : KeyCode = e.KeyCode : Dim Shift As Short : Shift = e.KeyData \ &H10000
        ' Ctrl+S saves. Ctrl+D deletes, except in new mode, where no stored row matches the year
        ' and month.
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        End If
    End Sub

    Private Sub txtYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYear.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        ' GetDigit may rewrite iKeyAscii; a result of 0 marks the key handled so it is never
        ' typed.
        GetDigit(txtYear.Text, iKeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtMonth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonth.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        GetDigit(txtMonth.Text, iKeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtDA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDA.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        ' Enter in the rate box saves at once; other keys are filtered as an unsigned decimal.
        If iKeyAscii = 13 Then
            SaveData()
        Else
            GetDigit(txtDA.Text, iKeyAscii, Mode.UnsignedFloat)
            e.KeyChar = Chr(iKeyAscii)
            If iKeyAscii = 0 Then e.Handled = True
        End If
    End Sub

    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        ' Looking the pair up on leaving the box keeps the mode and rate in step with what is
        ' stored.
        PrintData()
    End Sub

    Private Sub txtMonth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonth.LostFocus
        PrintData()
    End Sub

    Private Sub Grid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        Dim iKeyAscii As Short : iKeyAscii = e.keyAscii
        ' Pressing "1" (key code 49) loads the current row's year and month, from columns 5 and 6,
        ' into the boxes and looks up its rate.
        If iKeyAscii = 49 Then
            txtYear.Text = Trim(Grid.TextMatrix(Grid.Row, 5))
            txtMonth.Text = Trim(Grid.TextMatrix(Grid.Row, 6))
            PrintData()
        Else : End If
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub FillGrid()
        ' Without display permission the grid is left as designed and nothing is read.
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display D.A. Rate setting.", MsgBoxStyle.Information, Nothing) : Exit Sub
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim DaHistory As New OleDbCommand("Select EffectiveYear,EffectiveMonth,DARate From PS_DAHistory Order by EffectiveYear desc ,EffectiveMonth desc", Cn)
        Dim DaHistoryDR As OleDbDataReader = DaHistory.ExecuteReader() : Dim iCount As Integer : iCount = 1
        ' Columns 0 to 4 have empty headers and are hidden by zero widths below; data goes only
        ' into columns 5 to 7.
        Grid.Clear() : Grid.FormatString = "|||||<Effective Year       |<Effective Month        |<D.A.  Rate"
        ' The grid starts with the header and one blank row. Each record fills row iCount and then
        ' adds a row, so one spare row is always left at the end.
        Grid.Rows = 2
        Grid.ColWidth(0) = 0 : Grid.ColWidth(1) = 0 : Grid.ColWidth(2) = 0 : Grid.ColWidth(3) = 0 : Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 2000 : Grid.ColWidth(6) = 2000 : Grid.ColWidth(7) = 1000
        While DaHistoryDR.Read
            Grid.Col = 5 : Grid.Row = iCount : Grid.Text = DaHistoryDR.GetInt16(0)
            Grid.Col = 6 : Grid.Row = iCount : Grid.Text = DaHistoryDR.GetInt16(1)
            Grid.Col = 7 : Grid.Row = iCount : Grid.Text = DaHistoryDR.GetDouble(2)
            Grid.Rows = Grid.Rows + 1 : iCount = iCount + 1
        End While
        ' Dropping the spare row gives one row per record; for example 3 records take Rows from 2
        ' to 5 and back to 4. An empty table leaves only the header.
        Grid.Rows = Grid.Rows - 1
        ' When there is at least one record, the whole first data row is selected.
        If Grid.Rows > 1 Then Grid.Row = 1 : Grid.Col = 0 : Grid.ColSel = Grid.Cols - 1
        Cn.Close()
    End Sub

    Private Sub SaveData()
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        ' The connection is opened before these checks, so each early exit closes it.
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to set history of D.A. Rate.", MsgBoxStyle.Information, Nothing) : Cn.Close() : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify history of D.A. Rate.", MsgBoxStyle.Information, Nothing) : Cn.Close() : Exit Sub
        ' A refused delete falls back to modify mode, so the record stays editable.
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete history of D.A. Rate.", MsgBoxStyle.Information, Nothing) : Cn.Close() : ByteOperation = 2 : txtOperation.Text = "MODIFY" : Exit Sub
        ' The year must be at least 1900, and the month and rate must be positive.
        If Val(txtYear.Text) < 1900 Then MsgBox("Wrong Effective Year.", MsgBoxStyle.Critical, Nothing) : txtYear.Focus() : Cn.Close() : Exit Sub
        If Val(txtMonth.Text) <= 0 Then MsgBox("Wrong Effective Month.", MsgBoxStyle.Critical, Nothing) : txtMonth.Focus() : Cn.Close() : Exit Sub
        If Val(txtDA.Text) <= 0 Then MsgBox("Loan Interest Rate Should Not be Blank Or Less Than 0.", MsgBoxStyle.Critical, Nothing) : txtDA.Focus() : Cn.Close() : Exit Sub
        ' Work goes ahead only when MYQUIT is 1 after ShowQuit.
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim tr As OleDbTransaction
            tr = Cn.BeginTransaction()
            Try
                If ByteOperation = 1 Then
                    Dim InsCommand As OleDbCommand = New OleDbCommand("Insert Into PS_DAHistory (EffectiveYear,EffectiveMonth,DARate ) Values(?,?,?)", Cn)
                    ' OleDb parameters bind by position, so the order of these calls must match
                    ' the ? placeholders.
                    InsCommand.Parameters.AddWithValue("?", Val(txtYear.Text))
                    InsCommand.Parameters.AddWithValue("?", Val(txtMonth.Text))
                    InsCommand.Parameters.AddWithValue("?", Val(txtDA.Text))
                    InsCommand.Transaction = tr
                    InsCommand.ExecuteNonQuery()
                ElseIf ByteOperation = 2 Then
                    Dim InsCommand As OleDbCommand = New OleDbCommand("Update PS_DAHistory Set DARate=? Where EffectiveYear=? And EffectiveMonth=?", Cn)
                    ' The order is rate, then year, then month, matching SET before WHERE.
                    InsCommand.Parameters.AddWithValue("?", Val(txtDA.Text))
                    InsCommand.Parameters.AddWithValue("?", Val(txtYear.Text))
                    InsCommand.Parameters.AddWithValue("?", Val(txtMonth.Text))
                    InsCommand.Transaction = tr
                    InsCommand.ExecuteNonQuery()
                ElseIf ByteOperation = 3 Then
                    Dim InsCommand As OleDbCommand = New OleDbCommand("Delete From PS_DAHistory Where EffectiveYear=? And EffectiveMonth=?", Cn)
                    InsCommand.Parameters.AddWithValue("?", Val(txtYear.Text))
                    InsCommand.Parameters.AddWithValue("?", Val(txtMonth.Text))
                    InsCommand.Transaction = tr
                    InsCommand.ExecuteNonQuery()
                End If
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                ' On any error nothing from this save is kept, because the transaction is rolled
                ' back.
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical, Nothing) : tr.Rollback() : Cn.Close()
            End Try
            ' The form is closed and reopened in new mode whether the save worked or not.
            Me.Close() : ShowDAHistoryForm(1)
        ElseIf ByteOperation = 3 Then
            ' If a delete is not confirmed, the form returns to modify mode.
            txtOperation.Text = "MODIFY" : ByteOperation = 2
        End If
    End Sub

    Private Sub PrintData()
        ' A lookup needs both the year and the month.
        If Trim(txtYear.Text) = "" Or Trim(txtMonth.Text) = "" Then Exit Sub
        ' In delete mode the lookup is skipped; otherwise it would switch the mode back to modify.
        If ByteOperation = 3 Then Exit Sub
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Da As New OleDbCommand("Select DARate From PS_DAHistory Where EffectiveYear=? And EffectiveMonth=?", Cn)
        Da.Parameters.AddWithValue("?", Val(txtYear.Text))
        Da.Parameters.AddWithValue("?", Val(txtMonth.Text))
        Dim DaDr As OleDbDataReader = Da.ExecuteReader()
        ' A match loads the stored rate in modify mode. With no match the mode becomes new, and
        ' txtDA keeps whatever it already held.
        If DaDr.Read Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY" : txtDA.Text = DaDr.GetDouble(0)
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
