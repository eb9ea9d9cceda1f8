''' <summary>
''' Maintains a GPF rule: a header row in PS_GPFRule (ID, register title, active flag) and an
''' ordered set of heads in PS_GPFRule_GPFHeads, edited in a flex grid held in memory until saved.
''' Picking or typing a rule ID loads an existing rule through PrintData and switches byteOperation
''' to modify. The Add, Modify and Delete buttons change only grid rows, keyed by head ID, and
''' FillDataInPHID rebuilds both head combos after each change. Formula heads are checked by
''' IsExpressionRight, which turns head names into numbers and test-evaluates the result. SaveData
''' writes everything in one transaction by deleting the rule's rows and reinserting them from the
''' grid, then closes and reopens the form.
''' </summary>
Public Class frmGPFRuleCreation
    ''' <summary>
    ''' Current mode: 1 is new, 2 is modify and 3 is delete. SaveData checks it against the matching
    ''' permission and returns at once when it is 5.
    ''' </summary>
    Public byteOperation As Byte
    ''' <summary>
    ''' Trimmed ID of the rule last loaded by PrintData. It lets the rule ID combo skip reloading
    ''' when focus leaves it unchanged during a modify.
    ''' </summary>
    Private strLoadedGPFRuleID As String = ""
    ''' <summary>
    ''' Permission flags for this screen. Display, AddNew, Modify and Delete are each compared with
    ''' "Y" before the matching action.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(630)

    ''' <summary>
    ''' Opens a connection only to fill the rule ID list. It then puts the form in new mode with
    ''' default combo values and builds an empty grid with SetGrid.
    ''' </summary>
    Private Sub frmGPFHeadSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Conn As Object = New System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim Dr As System.Data.OleDb.OleDbDataReader

        Conn.ConnectionString = ConString
        Conn.Open()

        Me.MdiParent = MDIParent1
        Call FillDataInPHID()

        ' Distinct IDs fill the drop-down, trimmed so they compare equal with the trimmed text
        ' used elsewhere.
        cmd = New System.Data.OleDb.OleDbCommand("Select Distinct GPFRuleID From PS_GPFRule", Conn)
        Dr = cmd.ExecuteReader
        Do While Dr.Read
            cmbGPFRuleID.Items.Add(Trim(Dr.GetString(0)))
        Loop
        cmd = Nothing

        byteOperation = 1
        txtOperation.Text = "NEW"
        cmdAdd.Enabled = True
        cmdModify.Enabled = False
        cmdDelete.Enabled = False
        cmbIsActive.Text = "Yes"
        cmbPrintInGPFRegister.Text = "Yes"
        cmbPrintHeadTotal.Text = "No"
        cmbIsRoundOff.Text = "Yes"

        Call SetGrid()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Esc (27) clears the IDs and closes the form. Enter (13) is sent on as a Tab, so Enter moves
    ''' between fields.
    ''' </summary>
    Private Sub frmGPFRuleCreation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            Call ExitPoint()
        ElseIf KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmbGPFRuleID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFRuleID.LostFocus
        ' In modify mode, leaving the combo with the ID already loaded would reload the grid and
        ' drop unsaved grid edits, so the check is skipped.
        If byteOperation = 2 And Trim(cmbGPFRuleID.Text) = strLoadedGPFRuleID Then Exit Sub
        Call CheckExistanceOfGPFRuleID()
    End Sub

    Private Sub cmbGPFRuleID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFRuleID.SelectedValueChanged
        Call CheckExistanceOfGPFRuleID()
    End Sub

    ''' <summary>
    ''' Runs on both selection change and focus loss, and does nothing on blank text. A known rule
    ''' ID is loaded into the form; an unknown one leaves the form in new mode, so the typed ID
    ''' becomes a new rule on save.
    ''' </summary>
    Private Sub CheckExistanceOfGPFRuleID()
        If Trim(Me.cmbGPFRuleID.Text) <> "" Then
            ' Without display rights the ID is cleared, so nothing can be loaded.
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to display the G.P.F. rule setting.", MsgBoxStyle.Information)
                cmbGPFRuleID.Text = ""
                Exit Sub
            End If
            If IsExistStrValue("PS_GPFRule", "GPFRuleID", cmbGPFRuleID.Text) Then
                Call PrintData(cmbGPFRuleID.Text)
            Else
                byteOperation = 1
                txtOperation.Text = "NEW"
            End If
        End If
    End Sub

    Private Sub cmbGPFHeadID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFHeadID.SelectedValueChanged
        Call CheckPHIDInGrid()
    End Sub

    Private Sub cmbGPFHeadID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFHeadID.LostFocus
        If Trim(cmbGPFHeadID.Text) <> "" Then Call CheckPHIDInGrid()
    End Sub

    ''' <summary>
    ''' Looks up the chosen head ID in grid column 6. On a match it copies that row into the edit
    ''' fields and enables Modify and Delete instead of Add.
    ''' </summary>
    Private Sub CheckPHIDInGrid()
        Dim M As Byte

        For M = 1 To Grid.Rows - 1
            If Trim(Grid.TextMatrix(M, 6)) = Trim(Me.cmbGPFHeadID.Text) Then
                Me.txtSeqNo.Text = Trim(Grid.TextMatrix(M, 5))
                Me.txtGPFHeadTitle.Text = Trim(Grid.TextMatrix(M, 7))
                Me.cmbPrintInGPFRegister.Text = Trim(Grid.TextMatrix(M, 8))
                Me.cmbPrintHeadTotal.Text = Trim(Grid.TextMatrix(M, 9))
                Me.cmbIsRoundOff.Text = Trim(Grid.TextMatrix(M, 10))
                Me.txtColumnWidth.Text = Trim(Grid.TextMatrix(M, 11))
                Me.txtExpression.Text = Trim(Grid.TextMatrix(M, 12))

                cmdAdd.Enabled = False
                cmdModify.Enabled = True
                cmdDelete.Enabled = True
                Exit For
            End If
        Next M

        ' The For loop leaves M one past the last row when nothing matched. For example, with Rows
        ' = 4, rows 1 to 3 are checked and M ends at 4, so only Add stays enabled.
        If M >= Grid.Rows Then
            cmdAdd.Enabled = True
            cmdModify.Enabled = False
            cmdDelete.Enabled = False
        End If

        ' Built-in heads take no formula, so the expression is cleared and both the expression box
        ' and the blank-head option are locked.
        If GPFLibrary.IsBuiltInGPFHead(cmbGPFHeadID.Text) Then
            txtExpression.Text = ""
            txtExpression.Enabled = False
            chkBlankHead.Enabled = False
            cmbIsRoundOff.Enabled = True
            cmbPrintHeadTotal.Enabled = True
        Else
            ' An expression of "<Blank Head>" marks a blank head. Such a head never prints a total
            ' or rounds off, so those combos are forced to No and locked.
            If Trim(txtExpression.Text) = "<Blank Head>" Then
                chkBlankHead.Checked = True
                txtExpression.Enabled = False
                cmbPrintHeadTotal.Text = "No"
                cmbPrintHeadTotal.Enabled = False
                cmbIsRoundOff.Text = "No"
                cmbIsRoundOff.Enabled = False
            Else
                ' Unchecking the box fires chkBlankHead_CheckedChanged, which clears txtExpression
                ' when the box was checked. The expression is saved first and restored afterwards
                ' so the row's formula survives.
                Dim strSavedExpression As String = txtExpression.Text
                chkBlankHead.Checked = False
                txtExpression.Text = strSavedExpression
                txtExpression.Enabled = True
                chkBlankHead.Enabled = True
                cmbIsRoundOff.Enabled = True
                cmbPrintHeadTotal.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the expression and combos in line with the blank-head marker. Unchecking always
    ''' empties the expression, so a formula must be typed again.
    ''' </summary>
    Private Sub chkBlankHead_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBlankHead.CheckedChanged
        If chkBlankHead.Checked Then
            txtExpression.Text = "<Blank Head>"
            txtExpression.Enabled = False
            cmbPrintHeadTotal.Text = "No"
            cmbPrintHeadTotal.Enabled = False
            cmbIsRoundOff.Text = "No"
            cmbIsRoundOff.Enabled = False
        Else
            txtExpression.Text = ""
            txtExpression.Enabled = True
            cmbPrintHeadTotal.Enabled = True
            cmbIsRoundOff.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Validates the edit fields and appends them as a new grid row. A formula head needs a
    ''' non-blank expression that IsExpressionRight accepts. Because names are resolved only against
    ''' heads already in the grid, a formula can refer only to heads added before it.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim M As Byte
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
            Exit Sub
        End If
        If Trim(cmbGPFHeadID.Text) = "" Then
            MsgBox("GPF Head ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbGPFHeadID.Focus()
            Exit Sub
        End If
        If Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", MsgBoxStyle.Critical)
            txtColumnWidth.Focus()
            Exit Sub
        End If
        If Not GPFLibrary.IsBuiltInGPFHead(cmbGPFHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", MsgBoxStyle.Critical)
            txtExpression.Focus()
            Exit Sub
        End If

        ' Sequence numbers must be unique within the grid. The comparison is on trimmed text, so
        ' "01" and "1" count as different.
        For M = 1 To Grid.Rows - 1
            If Trim(Grid.TextMatrix(M, 5)) = Trim(txtSeqNo.Text) Then Exit For
        Next M

        If M < Grid.Rows Then
            MsgBox("Sequence Number Allready Exists.", MsgBoxStyle.Critical) : txtSeqNo.Focus() : Exit Sub
        End If

        If Not GPFLibrary.IsBuiltInGPFHead(cmbGPFHeadID.Text) Then
            If Not IsExpressionRight(txtExpression.Text) Then
                MsgBox("Wrong Expression/Formula.", MsgBoxStyle.Critical)
                txtSeqNo.Focus()
                Exit Sub
            End If
        End If

        ' The last grid row is always kept empty. The new head is written into it and one more
        ' empty row is added, so the same holds for the next add.
        Me.Grid.TextMatrix(Grid.Rows - 1, 5) = Trim(Me.txtSeqNo.Text)
        Me.Grid.TextMatrix(Grid.Rows - 1, 6) = Trim(Me.cmbGPFHeadID.Text)
        Me.Grid.TextMatrix(Grid.Rows - 1, 7) = Trim(Me.txtGPFHeadTitle.Text)
        Me.Grid.TextMatrix(Grid.Rows - 1, 8) = Trim(Me.cmbPrintInGPFRegister.Text)
        Me.Grid.TextMatrix(Grid.Rows - 1, 9) = Trim(Me.cmbPrintHeadTotal.Text)
        Me.Grid.TextMatrix(Grid.Rows - 1, 10) = Trim(Me.cmbIsRoundOff.Text)
        Me.Grid.TextMatrix(Grid.Rows - 1, 11) = Trim(Me.txtColumnWidth.Text)
        Me.Grid.TextMatrix(Grid.Rows - 1, 12) = Trim(txtExpression.Text)
        Me.Grid.Rows = Me.Grid.Rows + 1

        ' Rebuilds both head combos so the new formula head can be picked and referred to.
        Call FillDataInPHID()
        Me.txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Runs the same checks as Add, then overwrites the grid row whose head ID matches the combo.
    ''' If no row has that head ID, the grid is left unchanged.
    ''' </summary>
    Private Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        Dim M As Byte

        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
            Exit Sub
        End If
        If Trim(cmbGPFHeadID.Text) = "" Then
            MsgBox("GPF Head ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbGPFHeadID.Focus()
            Exit Sub
        End If
        If Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", MsgBoxStyle.Critical)
            txtColumnWidth.Focus()
            Exit Sub
        End If
        If Not GPFLibrary.IsBuiltInGPFHead(cmbGPFHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", MsgBoxStyle.Critical)
            txtExpression.Focus()
            Exit Sub
        End If

        ' A repeated sequence number is allowed only on the row being edited, identified by having
        ' the same head ID.
        For M = 1 To Grid.Rows - 1
            If Trim(Grid.TextMatrix(M, 5)) = Trim(txtSeqNo.Text) And Trim(Grid.TextMatrix(M, 6)) <> Trim(cmbGPFHeadID.Text) Then Exit For
        Next M

        If M < Grid.Rows Then
            MsgBox("Sequence Number Allready Exists.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
            Exit Sub
        End If


        If Not GPFLibrary.IsBuiltInGPFHead(cmbGPFHeadID.Text) Then
            If Not IsExpressionRight(txtExpression.Text) Then
                MsgBox("Wrong Expression/Formula.", MsgBoxStyle.Critical)
                txtSeqNo.Focus()
                Exit Sub
            End If
        End If

        For M = 1 To Grid.Rows - 1
            If Trim(Grid.TextMatrix(M, 6)) = Trim(Me.cmbGPFHeadID.Text) Then
                Me.Grid.TextMatrix(M, 5) = Trim(Me.txtSeqNo.Text)
                Me.Grid.TextMatrix(M, 6) = Trim(Me.cmbGPFHeadID.Text)
                Me.Grid.TextMatrix(M, 7) = Trim(Me.txtGPFHeadTitle.Text)
                Me.Grid.TextMatrix(M, 8) = Trim(Me.cmbPrintInGPFRegister.Text)
                Me.Grid.TextMatrix(M, 9) = Trim(Me.cmbPrintHeadTotal.Text)
                Me.Grid.TextMatrix(M, 10) = Trim(Me.cmbIsRoundOff.Text)
                Me.Grid.TextMatrix(M, 11) = Trim(Me.txtColumnWidth.Text)
                Me.Grid.TextMatrix(M, 12) = Trim(Me.txtExpression.Text)
                Exit For
            End If
        Next M

        Call FillDataInPHID()
        Me.txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Removes the first grid row with the selected head ID and clears the edit fields. The change
    ''' reaches the database only on save.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim M As Byte

        For M = 1 To Grid.Rows - 1
            If Trim(Grid.TextMatrix(M, 6)) = Trim(Me.cmbGPFHeadID.Text) Then
                Grid.RemoveItem(M)
                Me.txtSeqNo.Text = ""
                Me.txtGPFHeadTitle.Text = ""
                Me.cmbPrintInGPFRegister.Text = ""
                Me.cmbPrintHeadTotal.Text = ""
                Me.cmbIsRoundOff.Text = ""
                Me.txtColumnWidth.Text = ""
                Me.txtExpression.Text = ""
                Exit For
            End If
        Next M

        Call FillDataInPHID()
        Me.txtSeqNo.Focus()
    End Sub

    ' This subroutine is used to set all GPFHead ids in GPF Head ID.
    Private Sub FillDataInPHID()
        Dim M As Integer

        ' Put all Gpf head ID in Gpf Head ID combo. Basically it's normal gpf heads. 
        M = 0
        ' Built-in heads come first, read from G__BuiltGPFHeads from index 0 while below UBound.
        ' The formula heads found in the grid follow them in the head combo.
        Me.cmbGPFHeadID.Items.Clear()
        Do While M < UBound(GPFLibrary.G__BuiltGPFHeads)
            Me.cmbGPFHeadID.Items.Add(GPFLibrary.G__BuiltGPFHeads(M).GPFHeadID)
            M = M + 1
        Loop

        ' Append given formula heads
        M = 1
        Do While M < Grid.Rows
            ' Built-in heads already in the grid are skipped here because the first loop added
            ' them.
            If Trim(Grid.TextMatrix(M, 6)) <> "" And Not GPFLibrary.IsBuiltInGPFHead(Grid.TextMatrix(M, 6)) Then
                Me.cmbGPFHeadID.Items.Add(Trim(Grid.TextMatrix(M, 6)))
            End If
            M = M + 1
        Loop

        ' Put all normal GPF head ID to pick in Formula
        M = 1
        ' The pick list used while writing formulas holds every head in the grid, built-in or
        ' formula. It leaves out rows whose head ID is empty or equals "<Blank Head>".
        Me.cmbPickGPFHeadID.Items.Clear()
        Do While M < Grid.Rows
            If Trim(Grid.TextMatrix(M, 6)) <> "" And Trim(Grid.TextMatrix(M, 6)) <> "<Blank Head>" Then
                Me.cmbPickGPFHeadID.Items.Add(Trim(Grid.TextMatrix(M, 6)))
            End If
            M = M + 1
        Loop

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Call SaveData()
    End Sub

    ''' <summary>
    ''' Switches to delete mode before saving. SaveData puts the mode back to modify if the user
    ''' lacks delete rights or declines.
    ''' </summary>
    Private Sub cmdDeletePayRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeletePayRule.Click
        byteOperation = 3
        txtOperation.Text = "DELETE"
        Call SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        cmbGPFRuleID.Text = ""
        Call ExitPoint()
    End Sub

    ''' <summary>
    ''' Resets the grid to a header row plus one empty row. Columns 0 to 4 have zero width and stay
    ''' unused. Columns 5 to 12 hold sequence, head ID, title, the three Yes/No flags, column width
    ''' and expression, the layout every other method indexes by.
    ''' </summary>
    Private Sub SetGrid()
        Dim Strformat As String

        Grid.Clear()


        Grid.RowHeight(0) = 600

        Grid.Rows = 2
        ' In FormatString each "|" separates a column and a leading "<" left-aligns it. The five
        ' empty leading entries are the hidden columns.
        Strformat = "|||||Seq. No.|<GPF Head ID|<GPF Head Title|<Print In GPF Register|<Print Head Total|<Round Off|<Column Width|<Expression/Formula"

        Grid.FormatString = Strformat
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 500
        Grid.ColWidth(6) = 2000
        Grid.ColWidth(7) = 2500
        Grid.ColWidth(8) = 1150
        Grid.ColWidth(9) = 1100
        Grid.ColWidth(10) = 1100
        Grid.ColWidth(11) = 1100
        Grid.ColWidth(12) = 6500

        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
    End Sub

    ''' <summary>
    ''' Fills grid rows from 1 on with the stored heads of the rule named in the combo, ordered by
    ''' sequence number. It expects SetGrid to have just run, leaving row 1 empty. Each record fills
    ''' row M and adds one row, so three records fill rows 1 to 3 and leave row 4 empty with Rows =
    ''' 5.
    ''' </summary>
    Private Sub SetDataInGrid(ByVal strPayRuleID As String)
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim Dr As System.Data.OleDb.OleDbDataReader
        Dim M As Byte

        Conn.ConnectionString = ConString
        Conn.Open()
        M = 1
        cmd = New System.Data.OleDb.OleDbCommand("Select GPFRuleID,GPFHeadID,GPFHead_Title,GPFHead_SeqNo,IsPrintInGPGRegister,IsPrintHeadTotal,IsRoundOff,ColumnWidth,Expression From PS_GPFRule_GPFHeads Where GPFRuleID=? Order By GPFHead_SeqNo", Conn)
        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFRuleID", Trim(cmbGPFRuleID.Text)))
        Dr = cmd.ExecuteReader
        Do While Dr.Read
            ' The typed getters need matching column types: the sequence is read as a byte and the
            ' column width as a 64-bit integer, and any other stored type makes the reader throw.
            Me.Grid.TextMatrix(M, 5) = Dr.GetByte(3)
            Me.Grid.TextMatrix(M, 6) = Dr.GetString(1)
            Me.Grid.TextMatrix(M, 7) = Dr.GetString(2)
            ' Stored flags are "Y"/"N" and the grid shows "Yes"/"No"; SaveData converts them back.
            ' Any stored value other than "Y" shows as No.
            Me.Grid.TextMatrix(M, 8) = IIf(Trim(Dr.GetString(4)) = "Y", "Yes", "No")
            Me.Grid.TextMatrix(M, 9) = IIf(Trim(Dr.GetString(5)) = "Y", "Yes", "No")
            Me.Grid.TextMatrix(M, 10) = IIf(Trim(Dr.GetString(6)) = "Y", "Yes", "No")
            Me.Grid.TextMatrix(M, 11) = Dr.GetInt64(7)
            Me.Grid.TextMatrix(M, 12) = Dr.GetString(8)

            Me.Grid.Rows = Me.Grid.Rows + 1
            M = M + 1
        Loop
        Dr.Close()
        Conn.Close()
        cmd = Nothing
        Dr = Nothing

        Me.Grid.Row = 1
        Me.Grid.Col = 8
        Me.Grid.Col = 7
    End Sub

    ''' <summary>
    ''' Both combos are cleared first, so focus-loss handlers fired while the form closes find blank
    ''' text and load nothing.
    ''' </summary>
    Private Sub ExitPoint()
        cmbGPFRuleID.Text = ""
        cmbGPFHeadID.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks rights, the rule ID, the register title and that the grid holds at least one head. It
    ''' then asks for confirmation through CommonLibrary.ShowQuit and writes only when MYQUIT is 1.
    ''' </summary>
    Private Sub SaveData()
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim tran As System.Data.OleDb.OleDbTransaction
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim intPos As Integer
        Dim boolDataFound As Boolean

        If Perm.AddNew <> "Y" And byteOperation = 1 Then MsgBox("You are not authorised to create G.P.F. Rule.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Modify <> "Y" And byteOperation = 2 Then MsgBox("You are not authorised to modify G.P.F. Rule.", MsgBoxStyle.Information) : Exit Sub
        ' A denied delete puts the form back in modify mode, so a later Save does not retry the
        ' delete.
        If Perm.Delete <> "Y" And byteOperation = 3 Then MsgBox("You are not authorised to delete G.P.F. Rule.", MsgBoxStyle.Information) : byteOperation = 2 : Exit Sub

        If byteOperation = 5 Then Exit Sub
        Conn.ConnectionString = ConString
        Conn.Open()

        If Trim(Me.cmbGPFRuleID.Text) = "" Then
            MsgBox("GPF Rule ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbGPFRuleID.Focus()
            Conn.Close()
            Exit Sub
        End If

        If Trim(txtGPFRegisterTitle.Text) = "" Then
            MsgBox("GPF Register Title Should Not Be Blank.", MsgBoxStyle.Critical)
            txtGPFRegisterTitle.Focus()
            Conn.Close()
            Exit Sub
        End If


        ' Checking balnk datathe grid

        intPos = 1
        boolDataFound = False
        ' Scans every row, including the trailing empty one; one non-blank head ID is enough.
        Do While intPos < Grid.Rows
            If Trim(Grid.TextMatrix(intPos, 6)) <> "" Then boolDataFound = True
            intPos = intPos + 1
        Loop

        If Not boolDataFound Then
            MsgBox("Must add some GPF Heads in the GPF Register.", MsgBoxStyle.Critical)
            Me.txtSeqNo.Focus()
            Conn.Close()
            Exit Sub
        End If


        Call CommonLibrary.ShowQuit(byteOperation)

        If MYQUIT = 1 Then
            ' All writes share one transaction, so a failure at any statement rolls back the whole
            ' rule.
            tran = Conn.BeginTransaction
            Try
                ' Every mode first removes the rule's heads and then its header row, and delete
                ' stops there. New and modify insert everything again from the grid, so a modify
                ' is a full replace and grid row order does not matter.
                If byteOperation = 1 Or byteOperation = 2 Or byteOperation = 3 Then
                    cmd = New System.Data.OleDb.OleDbCommand("Delete From PS_GPFRule_GPFHeads Where GPFRuleID=? ", Conn)
                    cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFRuleID", Trim(Me.cmbGPFRuleID.Text)))
                    cmd.Transaction = tran
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                    cmd = New System.Data.OleDb.OleDbCommand("Delete From PS_GPFRule Where GPFRuleID=? ", Conn)
                    cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFRuleID", Trim(Me.cmbGPFRuleID.Text)))
                    cmd.Transaction = tran
                    cmd.ExecuteNonQuery()
                    cmd = Nothing
                End If

                ' Inserting data
                If byteOperation = 1 Or byteOperation = 2 Then
                    intPos = 1
                    ' Stops before the last row, which Add and SetDataInGrid always keep empty.
                    ' Rows with a blank sequence number are skipped too.
                    Do While intPos < (Grid.Rows - 1)
                        If Trim(Grid.TextMatrix(intPos, 5)) <> "" Then
                            cmd = New System.Data.OleDb.OleDbCommand("Insert Into PS_GPFRule_GPFHeads (GPFRuleID,GPFHeadID,GPFHead_Title,GPFHead_SeqNo,IsPrintInGPGRegister,IsPrintHeadTotal,IsRoundOff,ColumnWidth,Expression) Values(?,?,?,?,?,?,?,?,?)", Conn)
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFRuleID", Trim(Me.cmbGPFRuleID.Text)))
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFHeadID", Trim(Grid.TextMatrix(intPos, 6))))
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFHead_Title", Trim(Grid.TextMatrix(intPos, 7))))
                            ' Sequence and width go in as trimmed grid text for the provider to
                            ' convert to the column types. A text it cannot convert throws and
                            ' rolls back the transaction.
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFHead_SeqNo", Trim(Grid.TextMatrix(intPos, 5))))
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsPrintInGPGRegister", IIf(Trim(Grid.TextMatrix(intPos, 8)) = "Yes", "Y", "N")))
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsPrintHeadTotal", IIf(Trim(Grid.TextMatrix(intPos, 9)) = "Yes", "Y", "N")))
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsRoundOff", IIf(Trim(Grid.TextMatrix(intPos, 10)) = "Yes", "Y", "N")))
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ColumnWidth", Trim(Grid.TextMatrix(intPos, 11))))
                            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Expression", Trim(Grid.TextMatrix(intPos, 12))))

                            cmd.Transaction = tran
                            cmd.ExecuteNonQuery()
                        End If
                        cmd = Nothing
                        intPos = intPos + 1
                    Loop

                    ' The header row goes in after its heads, inside the same transaction.
                    cmd = New System.Data.OleDb.OleDbCommand("Insert Into PS_GPFRule (GPFRuleID,GPFTitle,IsActive) Values(?,?,?)", Conn)
                    cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFRuleID", Trim(Me.cmbGPFRuleID.Text)))
                    cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFTitle", Trim(Me.txtGPFRegisterTitle.Text)))
                    cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsActive", IIf(Trim(cmbIsActive.Text) = "Yes", "Y", "N")))
                    cmd.Transaction = tran
                    cmd.ExecuteNonQuery()
                    cmd = Nothing

                End If

                tran.Commit()
                Conn.Close()
            Catch exp As Exception
                MsgBox(exp.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                tran.Rollback()
                Conn.Close()
            End Try
            ' Whether the transaction committed or rolled back, the form is closed and a fresh one
            ' is opened through ShowGPFRuleCreationForm(1).
            Me.Close()
            Call ShowGPFRuleCreationForm(1)
        Else
            Conn.Close()
            ' Declining the confirmation keeps the data on screen, and a pending delete drops back
            ' to modify.
            If byteOperation = 3 Then
                byteOperation = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the header of the given rule and, if found, switches to modify mode and records
    ''' strLoadedGPFRuleID. The grid is then rebuilt and refilled and the head combos refreshed. If
    ''' no header row exists, the mode stays as it was but the grid is still reloaded.
    ''' </summary>
    Private Sub PrintData(ByVal strGPFRuleID As String)
        Dim Conn As Object
        Dim cmd As System.Data.OleDb.OleDbCommand
        Dim Dr As System.Data.OleDb.OleDbDataReader

        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display the Pay Rule setting.", MsgBoxStyle.Information)
        Else

            Conn = New System.Data.OleDb.OleDbConnection
            Conn.ConnectionString = ConString
            Conn.Open()

            cmd = New System.Data.OleDb.OleDbCommand("Select GPFTitle,IsActive From PS_GPFRule Where GPFRuleID=?", Conn)
            cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPFRuleID", strGPFRuleID))
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                byteOperation = 2
                txtOperation.Text = "MODIFY"
                strLoadedGPFRuleID = Trim(strGPFRuleID)
                txtGPFRegisterTitle.Text = Trim(Dr.GetString(0))
                cmbIsActive.Text = IIf(Trim(Dr.GetString(1)) = "Y", "Yes", "No")
            End If
            Conn.Close()

            Call SetGrid()
            Call SetDataInGrid(strGPFRuleID)
            Call FillDataInPHID()
        End If

    End Sub

    ''' <summary>
    ''' Checks a formula by turning it into a purely numeric expression for JClass.Evaluate. The
    ''' text is split at each operator or parenthesis. A run of all digits is kept, and a run naming
    ''' a head in the grid is replaced by Str(iAsc), the 1-based position of the character that
    ''' ended it. Any other run shows a message and fails.
    ''' </summary>
    Private Function IsExpressionRight(ByVal strExp As String) As Boolean
        Dim strNewExp As String
        Dim dblRes As Double
        Dim exp As New IntactJpackage.JClass

        ' Some special cases
        If Trim(strExp) = "<Blank Head>" Then Return True


        Dim iAsc As Integer
        Dim M As String
        Dim intExpressionLen As Integer

        intExpressionLen = strExp.Length
        iAsc = 1
        M = ""
        strNewExp = ""

        ' This block is  exclusively for cheking right operands and left operands.
        Do While iAsc <= intExpressionLen
            ' For "BASIC+DA*2", with both heads in the grid, "BASIC" ends at "+" (position 6) and
            ' "DA" at "*" (position 9). After the loop "2" is appended, giving roughly "6 + 9 * 2"
            ' for Evaluate.
            If (IsOperator(Mid(strExp, iAsc, 1)) Or IsParenthesis(Mid(strExp, iAsc, 1))) Then
                If IsStrDigits(M) Then
                    strNewExp = Trim(strNewExp) + " " + Trim(M) + " " + Mid(strExp, iAsc, 1)
                Else
                    If IsValidLiteralInExpression(M) Then
                        ' An empty run, such as between ")" and an operator, passes
                        ' IsValidLiteralInExpression and adds only the operator.
                        strNewExp = Trim(strNewExp) + " " + IIf(Trim(M) = "", "", Str(iAsc)) + " " + Mid(strExp, iAsc, 1)
                    Else
                        MsgBox(M + " Not a valid literal.", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                M = ""
            Else
                M = M + Mid(strExp, iAsc, 1)
            End If

            iAsc = iAsc + 1
        Loop

        ' See the comments given above
        If IsStrDigits(M) Then
            ' After the loop iAsc is one past the end, so Mid returns an empty string and only the
            ' final run is appended.
            strNewExp = Trim(strNewExp) + " " + Trim(M) + " " + Mid(strExp, iAsc, 1)
        Else
            If IsValidLiteralInExpression(M) Then
                strNewExp = Trim(strNewExp) + " " + IIf(Trim(M) = "", "", Str(iAsc)) + " " + Mid(strExp, iAsc, 1)
            Else
                MsgBox(M + " Not a valid literal.", MsgBoxStyle.Critical)
                Return False
            End If
        End If


        Dim boolErrorDone As Boolean

        ' Check for right formula
        boolErrorDone = False
        ' The result means only that Evaluate did not throw; the value left in dblRes plays no
        ' part in it.
        Try
            dblRes = exp.Evaluate(strNewExp)
            boolErrorDone = True
        Catch ex As Exception
            boolErrorDone = False
        End Try

        Return boolErrorDone
    End Function

    ''' <summary>
    ''' A literal is valid when it is blank, or when it equals a head ID in grid column 6 and
    ''' GetGPFHeadType does not return "X" for it. Comparisons use trimmed text, so spaces around
    ''' names in a formula make no difference.
    ''' </summary>
    Private Function IsValidLiteralInExpression(ByVal strLiteral As String) As Boolean
        Dim I As Integer

        IsValidLiteralInExpression = False
        I = 1
        Do Until I >= Grid.Rows
            If (Trim(Grid.TextMatrix(I, 6)) = Trim(strLiteral) And Not GetGPFHeadType(strLiteral) = "X") Or Trim(strLiteral) = "" Then Return True
            I = I + 1
        Loop
        Return False
    End Function
End Class
