' Shows every active employee with one editable column per pay head of type NI_ or NV_ for the
' month picked in dtMonth, and saves the entered amounts to PS_PayHistoryOfEmployee. SetGrid
' builds the layout from PS_Employee and the pay head list, then SetDataInGrid fills each cell
' from ArrearLib.GetPayHistoryOfEmployee. A TextBox, TxtTemp, floats over the current cell; its
' text is copied into the grid as it changes and reformatted when the cell is left. SaveData
' replaces the whole month's rows inside one transaction, with byteOperation choosing insert,
' replace or delete and gating each against Perm. Changing the month or refreshing rebuilds the
' grid and drops unsaved edits.
Option Strict Off
Option Explicit On

Public Class frmPayHistoryOfEmployee

    ''' <summary>
    ''' Mode read by SaveData and the key handlers: 1 adds, 2 modifies, 3 deletes, and 5 only views,
    ''' with no save and no digit filtering. The form starts in mode 2.
    ''' </summary>
    Public byteOperation As Byte

    Private Perm As New DatabaseLibrary.PermissionOnCCC(920)
    Private byteStartMonth As Byte
    ''' <summary>
    ''' True while EnterCell loads a cell's text into TxtTemp, so TxtTemp_TextChanged does not write
    ''' that same text back into the grid.
    ''' </summary>
    Private WantChange As Boolean

    Private Sub frmPayHistoryOfEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ' Starting in modify mode means Ctrl+S and the Save button replace the month's saved
        ' amounts with what the grid holds.
        byteOperation = 2
        Call SetGrid()
    End Sub

    Private Sub frmPayHistoryOfEmployee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = Windows.Forms.Keys.Escape Then
            Call ExitPoint()
        ElseIf KeyAscii = 13 And Me.ActiveControl.Name <> TxtTemp.Name Then
            Call System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmPayHistoryOfEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' The modifier bits sit above the key code, so integer division by &H10000 leaves only
        ' them: Shift gives 1, Ctrl gives 2 and Alt gives 4. Ctrl+S has KeyData &H20053, which
        ' gives 2, while Ctrl+Shift+S would give 3 and not match.
        Dim Shift As Short = e.KeyData \ &H10000

        If KeyCode = Windows.Forms.Keys.S And Shift = 2 And byteOperation <> 5 Then

            'Ctrl +S, so save
            e.SuppressKeyPress = True
            Call SaveData()      'Save

        ElseIf KeyCode = Windows.Forms.Keys.D And Shift = 2 And byteOperation <> 5 Then

            'Ctrl +D, so delete
            Dim PrevOperation As Byte = byteOperation
            ' SaveData reads the mode from the field, so it is switched to delete for this one
            ' call and put back afterwards. This holds even when the user declines and SaveData
            ' itself resets 3 to 2.
            byteOperation = 3

            e.SuppressKeyPress = True
            Call SaveData()      'Save
            byteOperation = PrevOperation

        End If
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Call SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbExit.Click
        Call ExitPoint()
    End Sub

    Private Sub dtMonth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtMonth.ValueChanged
        ' Each month change reloads the grid from the database, so edits made for the previous
        ' month that were not saved are lost.
        Call SetGrid()
    End Sub

    Private Sub SetGrid()
        Dim ConBankDetails As Object
        Dim CmdEmp As System.Data.OleDb.OleDbCommand
        Dim drEMp As System.Data.OleDb.OleDbDataReader

        'set grid 
        ConBankDetails = New System.Data.OleDb.OleDbConnection()
        ConBankDetails.ConnectionString = ConString
        ConBankDetails.Open()
        Try

        Grid.Clear()
        Grid.Cols = 6
        Grid.Rows = 4
        ' Rows 0 and 1 are hidden, row 2 is the visible header and data starts at row 3. Columns 0
        ' to 2 are hidden, columns 3 to 5 hold employee ID, designation and name, and pay head
        ' columns are appended from column 6.
        Grid.set_RowHeight(0, 0)
        Grid.set_RowHeight(1, 0)
        Grid.set_RowHeight(2, 800)
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 700)
        Grid.set_ColWidth(4, 1400)
        Grid.set_ColWidth(5, 2000)

        Grid.set_TextMatrix(2, 3, "Emp ID")
        Grid.set_TextMatrix(2, 4, "Designation")
        Grid.set_TextMatrix(2, 5, "Emp. Name")

        'Fill data into grid
        CmdEmp = New System.Data.OleDb.OleDbCommand("Select Emp_ID,Designation,Emp_Name From PS_Employee Where IsActive='Y' Order By Emp_ID", ConBankDetails)
        drEMp = CmdEmp.ExecuteReader
        ' Each read fills row i and adds one row, which leaves a spare row that is removed after
        ' the loop. With two employees Rows goes 4, 5, 6 and ends at 5, with data in rows 3 and 4.
        ' With none it ends at 3, which the check below treats as empty and closes the form.
        Dim i As Integer = 3
        Do While drEMp.Read

            Grid.set_TextMatrix(i, 3, drEMp.GetInt64(0))
            Grid.set_TextMatrix(i, 4, drEMp.GetString(1))
            Grid.set_TextMatrix(i, 5, drEMp.GetString(2))
            Grid.Rows = Grid.Rows + 1
            i = i + 1

        Loop

        CmdEmp = Nothing
        drEMp = Nothing

        Grid.Rows = Grid.Rows - 1
        Dim j As Integer
        For j = 0 To UBound(G__BuiltPayHeads) - 1

            ' Only pay heads of type NI_ or NV_ get a column. Row 1 keeps the pay head ID as the
            ' hidden key that SetDataInGrid and SaveData read, and row 2 shows it as the header.
            If G__BuiltPayHeads(j).PayHeadType = "NI_" Or G__BuiltPayHeads(j).PayHeadType = "NV_" Then

                Grid.Cols = Grid.Cols + 1
                Grid.set_TextMatrix(1, Grid.Cols - 1, G__BuiltPayHeads(j).PayHeadID)
                Grid.set_TextMatrix(2, Grid.Cols - 1, G__BuiltPayHeads(j).PayHeadID)
                Grid.set_TextMatrix(2, Grid.Cols - 1, G__BuiltPayHeads(j).PayHeadID)
                Grid.set_ColWidth(Grid.Cols - 1, 1500)

            End If

        Next j

        Finally
        ' Closing in Finally frees the connection even if the query or the grid setup throws.
        ConBankDetails.Close()
        End Try

        If Grid.Rows <= 3 Then
            MsgBox("No any employee records in database.", MsgBoxStyle.Critical)
            Call ExitPoint()
        Else
            Grid.Col = 7
            Grid.Row = 3
            Grid.Col = 4

            TxtTemp.Text = ""

            Call SetDataInGrid()
        End If

        TxtTemp.Visible = False

    End Sub

    Private Sub SetDataInGrid()

        Dim RowLoop As Integer
        Dim ColLoop As Integer

        For RowLoop = Grid.FixedRows To Grid.Rows - 1

            For ColLoop = Grid.FixedCols To Grid.Cols - 1

                ' Each cell's value is looked up by the pay head ID from hidden row 1 and the
                ' employee ID from column 3, for the chosen year and month, and is then shown with
                ' two decimals.
                Grid.set_TextMatrix(RowLoop, ColLoop, FormatNum(ArrearLib.GetPayHistoryOfEmployee(Grid.get_TextMatrix(1, ColLoop), CLng(Grid.get_TextMatrix(RowLoop, 3)), dtMonth.Value.Year, dtMonth.Value.Month), 2))

            Next ColLoop

        Next RowLoop

        Grid.Row = 3
        Grid.Col = 5
        Grid.Col = 6

    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub SaveData()
        ' Each mode is checked against its own permission flag, and only "Y" allows it.
        If Perm.AddNew <> "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to set the deduction details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Perm.Modify <> "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to set the deduction details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Perm.Delete <> "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete set the deduction details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Just check
        If byteOperation = 5 Then
            'Nothing to save
            Exit Sub
        End If

        Dim PayMonth As Integer = dtMonth.Value.Month
        Dim PayYear As Integer = dtMonth.Value.Year

        Dim ConBankDetails As Object
        Dim CmdBankDetails As System.Data.OleDb.OleDbCommand

        Dim RowLoop As Integer
        Dim ColLoop As Integer

        ConBankDetails = New System.Data.OleDb.OleDbConnection()
        ConBankDetails.ConnectionString = ConString
        ConBankDetails.Open()

        ' The write goes ahead only when MYQUIT is 1 after ShowQuit. Any other value leaves the
        ' database untouched.
        Call ShowQuit(byteOperation)
        If MYQUIT = 1 Then

            'Save 
            'Delete data from DB

            'Begin Transaction
            Dim MyTrans As System.Data.OleDb.OleDbTransaction

            MyTrans = ConBankDetails.BeginTransaction()

            Try

                If byteOperation = 2 Or byteOperation = 1 Or byteOperation = 3 Then

                    ' The delete is keyed only on year and month, so every employee's rows for
                    ' that month are removed and the inserts below rebuild the month from the
                    ' grid. In mode 3 nothing is reinserted, which clears the month.
                    CmdBankDetails = New System.Data.OleDb.OleDbCommand("Delete From PS_PayHistoryOfEmployee Where P_Year=? And P_Mon=?", ConBankDetails)

                    CmdBankDetails.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", PayYear))
                    CmdBankDetails.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", PayMonth))

                    CmdBankDetails.Transaction = MyTrans
                    CmdBankDetails.ExecuteNonQuery()

                    CmdBankDetails = Nothing

                End If

                If byteOperation = 1 Or byteOperation = 2 Then

                    For RowLoop = Grid.FixedRows To Grid.Rows - 1
                        For ColLoop = Grid.FixedCols To Grid.Cols - 1

                            ' Blank cells get no row, so a blank amount becomes no record for that
                            ' employee and pay head rather than a zero.
                            If Trim(Grid.get_TextMatrix(RowLoop, ColLoop)) <> "" Then

                                CmdBankDetails = New System.Data.OleDb.OleDbCommand("Insert Into PS_PayHistoryOfEmployee (Emp_ID,P_Year,P_Mon,PayHead,PayAmt) Values(?,?,?,?,?)", ConBankDetails)

                                CmdBankDetails.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", Grid.get_TextMatrix(RowLoop, 3)))

                                CmdBankDetails.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", PayYear))
                                CmdBankDetails.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", PayMonth))
                                CmdBankDetails.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PayHead", Trim(Grid.get_TextMatrix(1, ColLoop))))
                                CmdBankDetails.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PayAmt", DeformatNum(Grid.get_TextMatrix(RowLoop, ColLoop))))

                                CmdBankDetails.Transaction = MyTrans
                                CmdBankDetails.ExecuteNonQuery()

                                CmdBankDetails = Nothing

                            End If

                        Next ColLoop
                    Next RowLoop

                End If

                'Commit all transactions
                MyTrans.Commit()

                'Close connection 
                ConBankDetails.Close()

            Catch ex As Exception

                ' On any failure, the delete and all inserts done so far are rolled back together,
                ' so the month keeps its previous rows.
                MsgBox(ex.Message)

                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)

                'Roll back all transactions
                MyTrans.Rollback()

                'Close connection 
                ConBankDetails.Close()

            End Try

        Else 'No
            ' A declined delete drops the mode back to modify.
            If byteOperation = 3 Then
                byteOperation = 2
            End If

            'Close connection 
            ConBankDetails.Close()
        End If

    End Sub

    'Movement
    Private Sub MoveUp()
        ' These movement helpers change the current cell only within the non-fixed area, and they
        ' stop at the edges instead of wrapping.
        If Grid.Row > Grid.FixedRows Then Grid.Row = Grid.Row - 1
    End Sub
    Private Sub MoveDown()
        If Grid.Row < Grid.Rows - 1 Then Grid.Row = Grid.Row + 1
    End Sub
    Private Sub MoveLeft()
        If Grid.Col > Grid.FixedCols Then Grid.Col = Grid.Col - 1
    End Sub
    Private Sub MoveRight()
        If Grid.Col < Grid.Cols - 1 Then Grid.Col = Grid.Col + 1
    End Sub
    Private Sub SetText()
        If Grid.Col >= Grid.FixedCols Then
            ' Cell positions come in twips and the TextBox uses pixels, and dividing by 15 assumes
            ' 15 twips per pixel. For example, a CellTop of 1500 puts the box 100 pixels below the
            ' grid's top.
            TxtTemp.Top = CInt(Grid.Top + Grid.CellTop / 15)
            TxtTemp.Left = CInt(Grid.Left + Grid.CellLeft / 15)
            TxtTemp.Width = CInt(Grid.CellWidth / 15)
            TxtTemp.Height = CInt(Grid.CellHeight / 15)
            TxtTemp.BringToFront()
        End If
    End Sub

    Private Sub Grid_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.EnterCell
        ' The overlay is shown only on non-fixed cells, and header or fixed cells hide it.
        If Grid.Row >= Grid.FixedRows And Grid.Col >= Grid.FixedCols Then
            TxtTemp.Visible = True
        Else
            TxtTemp.Visible = False
        End If

        'Setting Text Element in Grid
        If TxtTemp.Visible = True Then
            Call SetText()

            If Grid.Col < Grid.FixedCols Then
                TxtTemp.TextAlign = HorizontalAlignment.Left
            Else
                TxtTemp.TextAlign = HorizontalAlignment.Right
            End If

            WantChange = True
            TxtTemp.Text = Grid.get_TextMatrix(Grid.Row, Grid.Col)
            WantChange = False
            TxtTemp.Focus()
        End If
    End Sub

    Private Sub Grid_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.LeaveCell
        If Grid.Col >= Grid.FixedCols Then
            ' On leaving a cell, its text is trimmed and run through DeformatNum and then
            ' FormatNum with two decimals, so every stored amount ends up in the same format.
            Grid.set_TextMatrix(Grid.Row, Grid.Col, FormatNum(DeformatNum(Trim(Grid.get_TextMatrix(Grid.Row, Grid.Col))), 2))
        End If
    End Sub

    'Copying The Text Data From TxtTemp To Grid
    Private Sub TxtTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTemp.TextChanged
        If WantChange = False Then
            ' Typing writes straight into the grid cell, so SaveData sees edits even before the
            ' cell is left.
            Grid.set_TextMatrix(Grid.Row, Grid.Col, TxtTemp.Text)
        End If
    End Sub

    Private Sub TxtTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTemp.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        ' Escape is passed on without digit filtering.
        If KeyAscii = Windows.Forms.Keys.Escape Then
            Exit Sub
        End If

        If Grid.Col >= Grid.FixedCols And byteOperation <> 5 Then
            ' GetDigit receives the current text and the key with the UnsignedFloat mode. When
            ' KeyAscii comes back as 0, the keystroke is swallowed below. View-only mode skips the
            ' filter.
            GetDigit(TxtTemp.Text, KeyAscii, Mode.UnsignedFloat)
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtTemp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTemp.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000

        ' Enter advances one cell to the right and stays put at the last column.
        If KeyCode = Windows.Forms.Keys.Enter Then
            Call MoveRight()
        ElseIf KeyCode = Windows.Forms.Keys.Left Then
            Call MoveLeft()
        ElseIf KeyCode = Windows.Forms.Keys.Up Then
            Call MoveUp()
        ElseIf KeyCode = Windows.Forms.Keys.Right Then
            Call MoveRight()
        ElseIf KeyCode = Windows.Forms.Keys.Down Then
            Call MoveDown()
        End If
    End Sub

    Private Sub Grid_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Scroll
        ' The overlay's position is fixed in pixels, so after a scroll it would sit over the wrong
        ' cell. It is hidden until the next cell is entered.
        TxtTemp.Visible = False
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        Dim Month As Int16 = dtMonth.Value.Month
        Dim Year As Int16 = dtMonth.Value.Year

        ' Only when MYQUIT is 1 after ShowQuit(2) are amounts for the month pulled through
        ' RetrivePayFromPaybill. The grid is then rebuilt so the pulled values show, which
        ' discards unsaved edits.
        Call ShowQuit(2)
        If MYQUIT = 1 Then
            Call RetrivePayFromPaybill(Year, Month)
            Call SetGrid()
        End If

    End Sub

End Class
