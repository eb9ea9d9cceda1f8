' A form for creating, changing and deleting a pay rule. A rule is one header row in PS_PayRule
' plus an ordered list of pay heads in PS_PayRule_PayHeads. The Add, Modify and Delete buttons
' only stage pay heads in the grid, and nothing reaches the database until SaveData runs one
' transaction that deletes the rule's rows and inserts them again. byteOperation carries the mode
' through the form: Load and CheckExistanceOfPayRuleID set NEW, PrintData sets MODIFY, and the
' delete button sets DELETE before calling SaveData. After SetGrid, the grid keeps one empty row
' at the bottom that serves as the insert slot.
Imports System.Data.OleDb
Imports ADODB
Imports VB = Microsoft.VisualBasic

Public Class frmPayRuleCreation
    ''' <summary>
    ''' Form mode read by SaveData: 1 is new, 2 is modify, 3 is delete. A value of 5 makes SaveData
    ''' return before doing anything. Only mode 3 adds the PS_PayRule_Employee delete, and only
    ''' modes 1 and 2 insert rows again.
    ''' </summary>
    Public byteOperation As Byte

    ''' <summary>
    ''' The Display, AddNew, Modify and Delete flags of this object are compared with "Y". Display
    ''' gates loading a rule, and the other three gate SaveData in the matching mode.
    ''' </summary>
    Private Perm As New PermissionOnCCC(600)

    ''' <summary>
    ''' Trimmed ID of the rule that PrintData last loaded. The LostFocus handler compares the combo
    ''' with it, so that leaving an unchanged ID in modify mode does not reload the rule and wipe
    ''' the pay-head edits staged in the grid.
    ''' </summary>
    Private strLoadedPayRuleID As String = ""

    ''' <summary>
    ''' Sets up a blank NEW rule: the MDI parent, the pay-head lists, the picker of stored rule IDs,
    ''' the default Yes/No choices and an empty grid.
    ''' </summary>
    Private Sub frmPayRuleCreation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim Con As Object = New OleDbConnection
        Con.ConnectionString = DatabaseLibrary.ConString
        Con.Open()

        Me.MdiParent = My.Forms.MDIParent1
        FillDataInPHID()

        ' Every stored PayRuleID is trimmed and added to the picker, so picking one goes through
        ' CheckExistanceOfPayRuleID and loads that rule.
        Dim Cmd As New OleDbCommand("Select Distinct PayRuleID From PS_PayRule", Con)
        Dim Rdr As OleDbDataReader

        Rdr = Cmd.ExecuteReader
        While Rdr.Read
            cmbPayRuleID.Items.Add(Trim(Rdr.GetString(0)))
        End While
        Cmd = Nothing
        byteOperation = 1
        txtOperation.Text = "NEW"

        ' Add is the only pay-head action until CheckPHIDInGrid finds the chosen head already
        ' staged in the grid.
        cmdAdd.Enabled = True
        cmdModify.Enabled = False
        cmdDelete.Enabled = False

        cmbIsActive.Text = "Yes"
        cmbPrintInPayBill.Text = "Yes"
        cmbPrintHeadTotal.Text = "No"
        cmbIsGPFApplicable.Text = "No"
        cmbIsRoundOff.Text = "Yes"
        cmbEffectedOnShortAttendance.Text = "No"
        CmbPayHeadType.Text = "Income"

        SetGrid()

        Con.Close()
    End Sub

    ''' <summary>
    ''' Esc (27) closes the form through ExitPoint, and Enter (13) is sent on as a Tab so it moves
    ''' to the next field.
    ''' </summary>
    Private Sub frmPayRuleCreation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If

        ' The key is written back unchanged, so e.Handled is set only when the character code
        ' itself is 0.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In modify mode, the check is skipped when the ID still equals the loaded one.
    ''' CheckExistanceOfPayRuleID would call PrintData, and its SetGrid would throw away grid edits
    ''' that have not been saved.
    ''' </summary>
    Private Sub cmbPayRuleID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayRuleID.LostFocus
        If byteOperation = 2 And Trim(cmbPayRuleID.Text) = strLoadedPayRuleID Then Exit Sub
        Call CheckExistanceOfPayRuleID()
    End Sub

    Private Sub cmbPayRuleID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayRuleID.SelectedValueChanged
        Call CheckExistanceOfPayRuleID()
    End Sub

    ''' <summary>
    ''' A blank ID does nothing. Without Display permission the ID is cleared. A stored ID is loaded
    ''' and switches the form to MODIFY. Any other ID switches to NEW but leaves the grid and header
    ''' fields as they are, so the heads already on screen are saved under the new ID.
    ''' </summary>
    Private Sub CheckExistanceOfPayRuleID()
        If Trim(cmbPayRuleID.Text) <> "" Then
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to display the Pay Rule setting.", vbInformation)
                cmbPayRuleID.Text = ""
                Exit Sub
            End If
            If IsExistStrValue("PS_PayRule", "PayRuleID", cmbPayRuleID.Text) Then
                PrintData(cmbPayRuleID.Text)
            Else
                byteOperation = 1
                txtOperation.Text = "NEW"
            End If
        End If
    End Sub

    Private Sub cmbPayHeadID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayHeadID.SelectedValueChanged
        Call CheckPHIDInGrid()
    End Sub

    ''' <summary>
    ''' A blank head ID is skipped here, so clearing the combo (as ExitPoint does) runs no lookup.
    ''' </summary>
    Private Sub cmbPayHeadID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayHeadID.LostFocus

        If Trim(cmbPayHeadID.Text) <> "" Then
            CheckPHIDInGrid()
        End If

    End Sub

    ''' <summary>
    ''' Looks for a staged row whose sequence number (column 5) equals the typed number and puts
    ''' that row's pay head ID (column 6) into the combo. The first match wins, and with no match
    ''' the combo is left alone.
    ''' </summary>
    Private Sub txtSeqNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeqNo.LostFocus
        Dim intRowCounter As Byte

        For intRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intRowCounter, 5)) = Trim(txtSeqNo.Text) Then
                cmbPayHeadID.Text = Trim(Grid.get_TextMatrix(intRowCounter, 6))
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the editors from the staged row for the chosen head and sets the buttons: Modify and
    ''' Delete when the head is in the grid, Add when it is not. Built-in heads then get a fixed
    ''' type and no expression.
    ''' </summary>
    Private Sub CheckPHIDInGrid()
        Dim intRowCounter As Byte
        Dim strPHType As String

        For intRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intRowCounter, 6)) = Trim(cmbPayHeadID.Text) Then
                txtSeqNo.Text = Trim(Grid.get_TextMatrix(intRowCounter, 5))
                txtPayHeadTitle.Text = Trim(Grid.get_TextMatrix(intRowCounter, 7))
                cmbPrintInPayBill.Text = Trim(Grid.get_TextMatrix(intRowCounter, 8))
                cmbPrintHeadTotal.Text = Trim(Grid.get_TextMatrix(intRowCounter, 9))
                cmbIsRoundOff.Text = Trim(Grid.get_TextMatrix(intRowCounter, 10))
                cmbEffectedOnShortAttendance.Text = Trim(Grid.get_TextMatrix(intRowCounter, 11))

                txtColumnWidth.Text = Trim(Grid.get_TextMatrix(intRowCounter, 12))
                CmbPayHeadType.Text = Trim(Grid.get_TextMatrix(intRowCounter, 13))
                txtExpression.Text = Trim(Grid.get_TextMatrix(intRowCounter, 14))

                cmdAdd.Enabled = False
                cmdModify.Enabled = True
                cmdDelete.Enabled = True
                Exit For
            End If
        Next

        ' When no row matches, the For loop runs to the end and the counter ends one past the
        ' limit. With Grid.Rows = 3 the loop checks rows 1 and 2 and leaves the counter at 3,
        ' which equals Grid.Rows and means "not found".
        If intRowCounter >= Grid.Rows Then
            cmdAdd.Enabled = True
            cmdModify.Enabled = False
            cmdDelete.Enabled = False
        End If

        If IsBuiltInPH(cmbPayHeadID.Text) Then
            txtExpression.Text = ""
            txtExpression.Enabled = False

            ' The type of a built-in head comes from the code GetPHType returns. A code not listed
            ' here, including SB_, leaves the current type text unchanged.
            strPHType = GetPHType(cmbPayHeadID.Text)
            If Trim(strPHType) = "NI_" Then
                CmbPayHeadType.Text = "Income"
            ElseIf Trim(strPHType) = "ND_" Then
                CmbPayHeadType.Text = "Deduction"
            ElseIf Trim(strPHType) = "NS_" Then
                CmbPayHeadType.Text = "Sum Type"
            ElseIf Trim(strPHType) = "NV_" Then
                CmbPayHeadType.Text = "Variable Type"
            ElseIf Trim(strPHType) = "S__" Then
                CmbPayHeadType.Text = "String (Built In)"
            ElseIf Trim(strPHType) = "NJ_" Then
                CmbPayHeadType.Text = "Adjustment"
            End If
            ' The disabling comes after the type text is set. If setting the text raises
            ' CmbPayHeadType_SelectedValueChanged, which re-enables these controls for non-blank
            ' types, these lines still win.
            CmbPayHeadType.Enabled = False
            txtExpression.Enabled = False
        Else
            CmbPayHeadType.Enabled = True
            txtExpression.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' "String (Built In)" is allowed only for built-in heads, so choosing it for any other head
    ''' resets the type to Income. "Blank (Input)" forces No on, and locks, head total, round off
    ''' and attendance, and empties the expression. Every other type unlocks them all.
    ''' </summary>
    Private Sub CmbPayHeadType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbPayHeadType.SelectedValueChanged
        If Trim(CmbPayHeadType.Text) = "String (Built In)" And IsBuiltInPH(cmbPayHeadID.Text) = False Then
            MsgBox("It's Resurved For Built In String Type Head.", vbCritical)
            CmbPayHeadType.Text = "Income"
            CmbPayHeadType.Focus()
        Else
            If Trim(CmbPayHeadType.Text) = "Blank (Input)" Then
                txtExpression.Text = ""
                txtExpression.Enabled = False

                cmbPrintHeadTotal.Text = "No"
                cmbPrintHeadTotal.Enabled = False

                cmbIsRoundOff.Text = "No"
                cmbIsRoundOff.Enabled = False

                cmbEffectedOnShortAttendance.Text = "No"
                cmbEffectedOnShortAttendance.Enabled = False
            Else
                txtExpression.Enabled = True
                CmbPayHeadType.Enabled = True
                cmbPrintHeadTotal.Enabled = True
                cmbIsRoundOff.Enabled = True
                cmbEffectedOnShortAttendance.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validation order: the sequence number, head ID and column width are required. An expression
    ''' is required unless the head is built-in or of type Blank or String. The String type must
    ''' belong to a built-in head. The sequence number must not already be staged. A non-built-in
    ''' head needs an expression that passes IsExpressionRight.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim intRowCounter As Byte
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        End If
        If Trim(cmbPayHeadID.Text) = "" Then
            MsgBox("Pay Head ID Should Not Be Blank.", vbCritical)
            cmbPayHeadID.Focus()
            Exit Sub
        End If
        If Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", vbCritical)
            txtColumnWidth.Focus()
            Exit Sub
        End If
        ' Blank and String types carry no formula, so only other user-defined heads must have an
        ' expression.
        If IsBuiltInPH(cmbPayHeadID.Text) = False And Trim(CmbPayHeadType.Text) <> "Blank (Input)" And Trim(CmbPayHeadType.Text) <> "String (Built In)" And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", vbCritical)
            txtExpression.Focus()
            Exit Sub
        End If
        If Trim(CmbPayHeadType.Text) = "String (Built In)" And IsBuiltInPH(cmbPayHeadID.Text) = False Then
            MsgBox("It's Resurved For Built In String Type Head.", vbCritical)
            CmbPayHeadType.Text = "Income"
            CmbPayHeadType.Focus()
            Exit Sub
        End If
        ' The empty insert row also takes part in this scan, but its column 5 is blank and
        ' txtSeqNo is known to be non-blank here, so it never matches.
        For intRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intRowCounter, 5)) = Trim(txtSeqNo.Text) Then
                Exit For
            End If
        Next
        If intRowCounter < Grid.Rows Then
            MsgBox("Sequence Number Allready Exists.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        End If
        If IsBuiltInPH(cmbPayHeadID.Text) = False Then
            If IsExpressionRight(txtExpression.Text) = False Then
                MsgBox("Wrong Expression/Formula.", vbCritical)
                txtSeqNo.Focus()
                Exit Sub
            End If
        End If
        ' The new head goes into the empty bottom row, and a new empty row is then appended so the
        ' insert slot is there again. A repeated head ID is kept out only because CheckPHIDInGrid
        ' disables Add for a head already in the grid.
        Grid.set_TextMatrix(Grid.Rows - 1, 5, Trim(txtSeqNo.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 6, Trim(cmbPayHeadID.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 7, Trim(txtPayHeadTitle.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 8, Trim(cmbPrintInPayBill.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 9, Trim(cmbPrintHeadTotal.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 10, Trim(cmbIsRoundOff.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 11, Trim(cmbEffectedOnShortAttendance.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 12, Trim(txtColumnWidth.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 13, Trim(CmbPayHeadType.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 14, Trim(txtExpression.Text))
        Grid.Rows = Grid.Rows + 1
        Call FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Checks the same things as Add, with one difference: the duplicate sequence test ignores the
    ''' row of the head being edited, so a head can keep its own number. The update then goes to the
    ''' first row with that head ID. If no row has it, nothing in the grid changes.
    ''' </summary>
    Private Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        Dim intRowCounter As Byte
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        End If
        If Trim(cmbPayHeadID.Text) = "" Then
            MsgBox("Pay Head ID Should Not Be Blank.", vbCritical)
            cmbPayHeadID.Focus()
            Exit Sub
        End If
        If Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", vbCritical)
            txtColumnWidth.Focus()
            Exit Sub
        End If
        If IsBuiltInPH(cmbPayHeadID.Text) = False And Trim(CmbPayHeadType.Text) <> "Blank (Input)" And Trim(CmbPayHeadType.Text) <> "String (Built In)" And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", vbCritical)
            txtExpression.Focus()
            Exit Sub
        End If
        If Trim(CmbPayHeadType.Text) = "String (Built In)" And IsBuiltInPH(cmbPayHeadID.Text) = False Then
            MsgBox("It's Resurved For Built In String Type Head.", vbCritical)
            CmbPayHeadType.Text = "Income"
            CmbPayHeadType.Focus()
            Exit Sub
        End If
        For intRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intRowCounter, 5)) = Trim(txtSeqNo.Text) And Trim(Grid.get_TextMatrix(intRowCounter, 6)) <> Trim(cmbPayHeadID.Text) Then
                Exit For
            End If
        Next
        If intRowCounter < Grid.Rows Then
            MsgBox("Sequence Number Allready Exists.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        End If
        If IsBuiltInPH(cmbPayHeadID.Text) = False Then
            If IsExpressionRight(txtExpression.Text) = False Then
                MsgBox("Wrong Expression/Formula.", vbCritical)
                txtSeqNo.Focus()
                Exit Sub
            End If
        End If
        For intRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intRowCounter, 6)) = Trim(cmbPayHeadID.Text) Then
                Grid.set_TextMatrix(intRowCounter, 5, Trim(txtSeqNo.Text))
                Grid.set_TextMatrix(intRowCounter, 6, Trim(cmbPayHeadID.Text))
                Grid.set_TextMatrix(intRowCounter, 7, Trim(txtPayHeadTitle.Text))
                Grid.set_TextMatrix(intRowCounter, 8, Trim(cmbPrintInPayBill.Text))
                Grid.set_TextMatrix(intRowCounter, 9, Trim(cmbPrintHeadTotal.Text))
                Grid.set_TextMatrix(intRowCounter, 10, Trim(cmbIsRoundOff.Text))
                Grid.set_TextMatrix(intRowCounter, 11, Trim(cmbEffectedOnShortAttendance.Text))
                Grid.set_TextMatrix(intRowCounter, 12, Trim(txtColumnWidth.Text))
                Grid.set_TextMatrix(intRowCounter, 13, Trim(CmbPayHeadType.Text))
                Grid.set_TextMatrix(intRowCounter, 14, Trim(txtExpression.Text))
                Exit For
            End If
        Next
        Call FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Removes the first staged row with the chosen head ID and clears the editors, without asking
    ''' first. Exit For follows RemoveItem at once, because removing a row moves the later rows up
    ''' and the loop's indices would no longer point at the rows they name.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim intRowCounter As Byte

        For intRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intRowCounter, 6)) = Trim(cmbPayHeadID.Text) Then
                Grid.RemoveItem(intRowCounter)
                txtSeqNo.Text = ""
                txtPayHeadTitle.Text = ""
                cmbPrintInPayBill.Text = ""
                cmbPrintHeadTotal.Text = ""
                cmbIsRoundOff.Text = ""
                cmbEffectedOnShortAttendance.Text = ""
                txtColumnWidth.Text = ""
                CmbPayHeadType.Text = ""
                txtExpression.Text = ""
                Exit For
            End If
        Next
        Call FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the head lists from the grid after any change. The pay-head combo gets the built-in
    ''' heads plus the non-built-in heads in the grid. The GPF, loan, tax, net-amount and pick
    ''' combos get only staged heads whose type is neither Blank nor String.
    ''' </summary>
    Private Sub FillDataInPHID()
        ' The four special-head selections are saved first and written back at the end, so that
        ' clearing and refilling their item lists does not lose the chosen heads.
        Dim strSelectedPHID As String = cmbGPFHeadID.Text
        Dim strSelectedPHID1 As String = cmbLoanRecoveryHeadID.Text
        Dim strSelectedPHID2 As String = cmbTaxDeductionHeadID.Text
        Dim strSelectedPHID3 As String = cmbNetAmtHeadID.Text
        Dim intRowCounter, intGridRowCounter As Integer

        cmbPayHeadID.Items.Clear()
        ' The loop stops one below UBound, so the last element of G__BuiltPayHeads is not listed.
        For intRowCounter = 0 To UBound(G__BuiltPayHeads) - 1
            cmbPayHeadID.Items.Add(G__BuiltPayHeads(intRowCounter).PayHeadID)
        Next

        cmbGPFHeadID.Items.Clear()
        cmbLoanRecoveryHeadID.Items.Clear()
        cmbTaxDeductionHeadID.Items.Clear()
        cmbNetAmtHeadID.Items.Clear()

        For intGridRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intGridRowCounter, 6)) <> "" And Not IsBuiltInPH(Grid.get_TextMatrix(intGridRowCounter, 6)) Then
                cmbPayHeadID.Items.Add(Trim(Grid.get_TextMatrix(intGridRowCounter, 6)))
            End If
            If Trim(Grid.get_TextMatrix(intGridRowCounter, 6)) <> "" And Trim(Grid.get_TextMatrix(intGridRowCounter, 13)) <> "Blank (Input)" And Trim(Grid.get_TextMatrix(intGridRowCounter, 13)) <> "String (Built In)" Then
                cmbGPFHeadID.Items.Add(Trim(Grid.get_TextMatrix(intGridRowCounter, 6)))
                cmbLoanRecoveryHeadID.Items.Add(Trim(Grid.get_TextMatrix(intGridRowCounter, 6)))
                cmbTaxDeductionHeadID.Items.Add(Trim(Grid.get_TextMatrix(intGridRowCounter, 6)))
                cmbNetAmtHeadID.Items.Add(Trim(Grid.get_TextMatrix(intGridRowCounter, 6)))
            End If
        Next

        cmbPickPayHeadID.Items.Clear()
        For intGridRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intGridRowCounter, 6)) <> "" And Trim(Grid.get_TextMatrix(intGridRowCounter, 13)) <> "Blank (Input)" And Trim(Grid.get_TextMatrix(intGridRowCounter, 13)) <> "String (Built In)" Then
                cmbPickPayHeadID.Items.Add(Trim(Grid.get_TextMatrix(intGridRowCounter, 6)))
            End If
        Next

        cmbGPFHeadID.Text = strSelectedPHID
        cmbLoanRecoveryHeadID.Text = strSelectedPHID1
        cmbTaxDeductionHeadID.Text = strSelectedPHID2
        cmbNetAmtHeadID.Text = strSelectedPHID3
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Switches to DELETE and then runs the normal save. SaveData puts the mode back to 2 if delete
    ''' is refused or the confirmation is cancelled.
    ''' </summary>
    Private Sub cmdDeletePayRule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeletePayRule.Click
        byteOperation = 3
        txtOperation.Text = "DELETE"
        SaveData()
    End Sub

    ''' <summary>
    ''' ExitPoint clears both ID combos before closing. A LostFocus raised while closing then sees
    ''' blank text and does not load a rule or look up a head.
    ''' </summary>
    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        cmbPayRuleID.Text = ""
        Call ExitPoint()
    End Sub

    ''' <summary>
    ''' Resets the grid to a header row plus one empty insert row. In FormatString each "|" starts
    ''' the next column and "&lt;" left-aligns it. Columns 0 to 4 are zero width. Column 5 is the
    ''' sequence number, 6 the head ID, 7 the title, 8 to 11 the Yes/No flags, 12 the column width,
    ''' 13 the type label and 14 the expression.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.set_RowHeight(0, 700)
        Grid.Rows = 2
        Grid.FormatString = "|||||Seq. No.|<Pay Head ID|<Pay Head Title|<Print In Pay Bill|<Print Head Total|<Round Off|<Effected On Attendance|<Column Width|<Pay Head Type|<Expression/Formula"
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 500)
        Grid.set_ColWidth(6, 2500)
        Grid.set_ColWidth(7, 2500)
        Grid.set_ColWidth(8, 1100)
        Grid.set_ColWidth(9, 1100)
        Grid.set_ColWidth(10, 1100)
        Grid.set_ColWidth(11, 1100)
        Grid.set_ColWidth(12, 1100)
        Grid.set_ColWidth(13, 1500)
        Grid.set_ColWidth(14, 6500)
        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
    End Sub

    ''' <summary>
    ''' Must run right after SetGrid, because it writes from row 1 and counts on the single empty
    ''' row being there. The query is bound to the trimmed text of cmbPayRuleID, and rows come back
    ''' in PH_SeqNo order.
    ''' </summary>
    Private Sub SetDataInGrid(ByVal strPayRuleID As String)
        Dim Con As Object = New OleDbConnection
        Con.ConnectionString = DatabaseLibrary.ConString
        Con.Open()

        Dim Cmd As OleDbCommand
        Dim Rdr As OleDbDataReader
        Dim byteIndex As Byte

        byteIndex = 1
        Cmd = New OleDbCommand("Select PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression From PS_PayRule_PayHeads Where PayRuleID=? Order By PH_SeqNo", Con)
        Cmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
        Rdr = Cmd.ExecuteReader
        Dim strTemp As String

        ' Each row fills the current empty row and then appends a new one. For two stored heads,
        ' rows 1 and 2 are filled, Grid.Rows goes from 2 to 4, and row 3 is left as the empty
        ' insert row.
        While Rdr.Read
            ' GetByte and GetInt64 require the provider to return PH_SeqNo as a byte and
            ' ColumnWidth as a 64-bit integer, or the read throws. The Y/N flags become Yes/No for
            ' display.
            Grid.set_TextMatrix(byteIndex, 5, CStr(Rdr.GetByte(3)))
            Grid.set_TextMatrix(byteIndex, 6, Rdr.GetString(1))
            Grid.set_TextMatrix(byteIndex, 7, Rdr.GetString(2))
            Grid.set_TextMatrix(byteIndex, 8, IIf(Trim(Rdr.GetString(4)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(byteIndex, 9, IIf(Trim(Rdr.GetString(5)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(byteIndex, 10, IIf(Trim(Rdr.GetString(6)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(byteIndex, 11, IIf(Trim(Rdr.GetString(7)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(byteIndex, 12, CStr(Rdr.GetInt64(8)))
            ' Turns the stored type code into the label used in column 13. Unlike CheckPHIDInGrid
            ' this list includes SB_, and an unknown code gives an empty label.
            strTemp = ""
            If Trim(Rdr.GetString(9)) = "NI_" Then
                strTemp = "Income"
            ElseIf Trim(Rdr.GetString(9)) = "ND_" Then
                strTemp = "Deduction"
            ElseIf Trim(Rdr.GetString(9)) = "NS_" Then
                strTemp = "Sum Type"
            ElseIf Trim(Rdr.GetString(9)) = "NV_" Then
                strTemp = "Variable Type"
            ElseIf Trim(Rdr.GetString(9)) = "SB_" Then
                strTemp = "Blank (Input)"
            ElseIf Trim(Rdr.GetString(9)) = "S__" Then
                strTemp = "String (Built In)"
            ElseIf Trim(Rdr.GetString(9)) = "NJ_" Then
                strTemp = "Adjustment"
            End If
            Grid.set_TextMatrix(byteIndex, 13, strTemp)
            Grid.set_TextMatrix(byteIndex, 14, Rdr.GetString(10))
            Grid.Rows = Grid.Rows + 1
            byteIndex = byteIndex + 1
        End While
        Cmd = Nothing
        Rdr = Nothing
        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
        Con.Close()
    End Sub

    ''' <summary>
    ''' The GPF and loan-recovery heads can be picked only while GPF is marked Yes. Their text is
    ''' not cleared when they are disabled, so SaveData still writes whatever they hold.
    ''' </summary>
    Private Sub cmbIsGPFApplicable_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIsGPFApplicable.SelectedValueChanged
        If Trim(cmbIsGPFApplicable.Text) = "Yes" Then
            cmbGPFHeadID.Enabled = True
            cmbLoanRecoveryHeadID.Enabled = True
        Else
            cmbGPFHeadID.Enabled = False
            cmbLoanRecoveryHeadID.Enabled = False
        End If
    End Sub

    Private Sub ExitPoint()
        cmbPayRuleID.Text = ""
        cmbPayHeadID.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Permission is checked for the current mode first. A refused delete sets the mode back to
    ''' modify. Then the rule ID, the pay bill title and at least one staged head are required, in
    ''' every mode including delete. The connection is open by then, so each early exit closes it.
    ''' </summary>
    Private Sub SaveData()
        If Perm.AddNew <> "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to create pay rule.", vbInformation)
            Exit Sub
        End If
        If Perm.Modify <> "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify pay rule.", vbInformation)
            Exit Sub
        End If
        If Perm.Delete <> "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete pay rule.", vbInformation)
            byteOperation = 2
            Exit Sub
        End If
        If byteOperation = 5 Then Exit Sub

        Dim Con As Object = New OleDbConnection
        Con.ConnectionString = DatabaseLibrary.ConString
        Con.Open()

        If Trim(cmbPayRuleID.Text) = "" Then
            MsgBox("Pay Rule ID Should Not Be Blank.", vbCritical)
            cmbPayRuleID.Focus()
            Con.Close()
            Exit Sub
        ElseIf Trim(txtPayBillTitle.Text) = "" Then
            MsgBox("Pay Bill Title Should Not Be Blank.", vbCritical)
            txtPayBillTitle.Focus()
            Con.Close()
            Exit Sub
        End If

        Dim intRowCounter As Integer
        Dim blnAnyPH As Boolean = False

        ' The empty insert row has a blank column 5, so a grid with only that row leaves blnAnyPH
        ' False.
        For intRowCounter = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intRowCounter, 6)) <> "" Then
                blnAnyPH = True
            End If
        Next

        If Not blnAnyPH Then
            MsgBox("Must add some Pay Head in the Paybill.", vbCritical)
            txtSeqNo.Focus()
            Con.Close()
            Exit Sub
        End If

        ' ShowQuit is given the mode, and only MYQUIT = 1 goes on to write. Any other value
        ' cancels, and a cancelled delete falls back to modify.
        Call ShowQuit(byteOperation)
        If MYQUIT = 1 Then
            Dim Cmd As OleDbCommand
            Dim Trans As OleDbTransaction
            Trans = Con.BeginTransaction

            Try
                ' Every save first removes the rule's header row and pay heads. Modify therefore
                ' deletes and inserts again, and NEW with an ID that already exists replaces that
                ' rule. Only delete also removes the rule's PS_PayRule_Employee rows.
                If byteOperation = 2 Or byteOperation = 1 Or byteOperation = 3 Then
                    Cmd = New OleDbCommand("Delete From PS_PayRule Where PayRuleID=? ", Con)
                    Cmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                    Cmd.Transaction = Trans
                    Cmd.ExecuteNonQuery()
                    Cmd = Nothing

                    Cmd = New OleDbCommand("Delete From PS_PayRule_PayHeads Where PayRuleID=? ", Con)
                    Cmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                    Cmd.Transaction = Trans
                    Cmd.ExecuteNonQuery()
                    Cmd = Nothing
                    If byteOperation = 3 Then
                        Cmd = New OleDbCommand("Delete From PS_PayRule_Employee Where PayRuleID=? ", Con)
                        Cmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                        Cmd.Transaction = Trans
                        Cmd.ExecuteNonQuery()
                        Cmd = Nothing
                    End If
                End If
                If byteOperation = 1 Or byteOperation = 2 Then
                    ' The loop stops at Grid.Rows - 2 so that the empty insert row is skipped.
                    ' With three heads, Grid.Rows is 5 and rows 1 to 3 are written. Rows with a
                    ' blank sequence number are skipped as well.
                    For intRowCounter = 1 To Grid.Rows - 2
                        If Trim(Grid.get_TextMatrix(intRowCounter, 5)) <> "" Then
                            Cmd = New OleDbCommand("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Values(?,?,?,?,?,?,?,?,?,?,?)", Con)
                            Cmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                            Cmd.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(Grid.get_TextMatrix(intRowCounter, 6))))
                            Cmd.Parameters.Add(New OleDbParameter("@PH_Title", Trim(Grid.get_TextMatrix(intRowCounter, 7))))
                            Cmd.Parameters.Add(New OleDbParameter("@PH_SeqNo", Trim(Grid.get_TextMatrix(intRowCounter, 5))))
                            Cmd.Parameters.Add(New OleDbParameter("@IsPrintInPayBill", IIf(Trim(Grid.get_TextMatrix(intRowCounter, 8)) = "Yes", "Y", "N")))
                            Cmd.Parameters.Add(New OleDbParameter("@IsPrintHeadTotal", IIf(Trim(Grid.get_TextMatrix(intRowCounter, 9)) = "Yes", "Y", "N")))
                            Cmd.Parameters.Add(New OleDbParameter("@IsRoundOff", IIf(Trim(Grid.get_TextMatrix(intRowCounter, 10)) = "Yes", "Y", "N")))
                            Cmd.Parameters.Add(New OleDbParameter("@IsEffectedOnAttendance", IIf(Trim(Grid.get_TextMatrix(intRowCounter, 11)) = "Yes", "Y", "N")))
                            Cmd.Parameters.Add(New OleDbParameter("@ColumnWidth", Trim(Grid.get_TextMatrix(intRowCounter, 12))))
                            Dim strTemp As String
                            strTemp = ""
                            ' The reverse of the code-to-label mapping in SetDataInGrid. A label
                            ' that is not listed is stored as an empty code.
                            If Trim(Grid.get_TextMatrix(intRowCounter, 13)) = "Income" Then
                                strTemp = "NI_"
                            ElseIf Trim(Grid.get_TextMatrix(intRowCounter, 13)) = "Deduction" Then
                                strTemp = "ND_"
                            ElseIf Trim(Grid.get_TextMatrix(intRowCounter, 13)) = "Sum Type" Then
                                strTemp = "NS_"
                            ElseIf Trim(Grid.get_TextMatrix(intRowCounter, 13)) = "Variable Type" Then
                                strTemp = "NV_"
                            ElseIf Trim(Grid.get_TextMatrix(intRowCounter, 13)) = "Blank (Input)" Then
                                strTemp = "SB_"
                            ElseIf Trim(Grid.get_TextMatrix(intRowCounter, 13)) = "String (Built In)" Then
                                strTemp = "S__"
                            ElseIf Trim(Grid.get_TextMatrix(intRowCounter, 13)) = "Adjustment" Then
                                strTemp = "NJ_"
                            End If
                            Cmd.Parameters.Add(New OleDbParameter("@PHHeadType", Trim(strTemp)))
                            Cmd.Parameters.Add(New OleDbParameter("@Expression", Trim(Grid.get_TextMatrix(intRowCounter, 14))))
                            Cmd.Transaction = Trans
                            Cmd.ExecuteNonQuery()
                        End If
                        Cmd = Nothing
                    Next

                    ' The header row is written after the heads, in the same transaction, so the
                    ' rule is either saved whole or not at all.
                    Cmd = New OleDbCommand("Insert Into PS_PayRule (PayRuleID,EffectiveDate,PayBillTitle,IsActive,IsGPFFeature,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead) Values(?,?,?,?,?,?,?,?,?)", Con)
                    Cmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(cmbPayRuleID.Text)))
                    Cmd.Parameters.Add(New OleDbParameter("@EffectiveDate", dtEffectiveFrom.Value))
                    Cmd.Parameters.Add(New OleDbParameter("@PayBillTitle", Trim(txtPayBillTitle.Text)))
                    Cmd.Parameters.Add(New OleDbParameter("@IsActive", IIf(Trim(cmbIsActive.Text) = "Yes", "Y", "N")))
                    Cmd.Parameters.Add(New OleDbParameter("@IsGPFFeature", IIf(Trim(cmbIsGPFApplicable.Text) = "Yes", "Y", "N")))
                    Cmd.Parameters.Add(New OleDbParameter("@GFPHead", Trim(cmbGPFHeadID.Text)))
                    Cmd.Parameters.Add(New OleDbParameter("@LoanRecoveryHead", Trim(cmbLoanRecoveryHeadID.Text)))
                    Cmd.Parameters.Add(New OleDbParameter("@TDSDeductionHead", Trim(cmbTaxDeductionHeadID.Text)))
                    Cmd.Parameters.Add(New OleDbParameter("@NetAmountHead", Trim(cmbNetAmtHeadID.Text)))
                    Cmd.Transaction = Trans
                    Cmd.ExecuteNonQuery()
                    Cmd = Nothing
                End If
                Trans.Commit()
                Con.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                Trans.Rollback()
                Con.Close()
            End Try
            ' Commit and rollback both end here. The form closes and ShowPayRuleCreationForm(1) is
            ' called.
            Me.Close()
            ShowPayRuleCreationForm(1)
        Else
            If byteOperation = 3 Then byteOperation = 2
            Con.Close()
        End If
    End Sub


    ''' <summary>
    ''' The grid is rebuilt and the head lists refreshed before the header fields are set, because
    ''' FillDataInPHID writes back the old special-head texts that are overwritten below. The mode
    ''' becomes MODIFY only if a header row is found. Heads loaded without a header row leave the
    ''' mode unchanged.
    ''' </summary>
    Private Sub PrintData(ByVal strPayRuleID As String)
        Call SetGrid()
        Call SetDataInGrid(strPayRuleID)
        Call FillDataInPHID()
        Dim Con As Object = New OleDbConnection
        Con.ConnectionString = DatabaseLibrary.ConString
        Con.Open()

        Dim Cmd As OleDbCommand
        Dim Rdr As OleDbDataReader

        Cmd = New OleDbCommand("Select EffectiveDate,PayBillTitle,IsActive,IsGPFFeature,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead From PS_PayRule Where PayRuleID=?", Con)
        Cmd.Parameters.Add(New OleDbParameter("@PayRuleID", strPayRuleID))
        Rdr = Cmd.ExecuteReader
        If (Rdr.Read) Then
            byteOperation = 2
            txtOperation.Text = "MODIFY"
            strLoadedPayRuleID = Trim(strPayRuleID)
            dtEffectiveFrom.Value = Rdr.GetDateTime(0)
            txtPayBillTitle.Text = Trim(Rdr.GetString(1))
            cmbIsActive.Text = IIf(Trim(Rdr.GetString(2)) = "Y", "Yes", "No")
            cmbIsGPFApplicable.Text = IIf(Trim(Rdr.GetString(3)) = "Y", "Yes", "No")
            cmbGPFHeadID.Text = Trim(Rdr.GetString(4))
            cmbLoanRecoveryHeadID.Text = Trim(Rdr.GetString(5))
            cmbTaxDeductionHeadID.Text = Trim(Rdr.GetString(6))
            cmbNetAmtHeadID.Text = Trim(Rdr.GetString(7))
        End If
        Con.Close()
    End Sub

    ''' <summary>
    ''' Checks formula syntax only. It splits at operator and parenthesis characters. Digit runs are
    ''' kept, and a valid head ID becomes its end position, so the evaluator sees a plain number.
    ''' For example, "BP+10" becomes "3 + 10", apart from spacing, because "BP" ends at the "+" in
    ''' position 3. Returns False for an invalid token or if Evaluate throws, and True otherwise.
    ''' </summary>
    Private Function IsExpressionRight(ByVal strExp As String) As Boolean
        Dim dblResult As Double
        Dim StrInfix As String
        Dim intTempIndex As Integer
        Dim CalLib As New IntactJpackage.JClass
        Dim intLenOfExp As Integer
        Dim strTemp As String
        Dim blnTrue As Boolean
        Dim objExp As Exception

        ' An empty expression counts as valid. This is how Blank and String heads, which carry no
        ' formula, get through the check in Add and Modify.
        If Trim(strExp) = "" Then Return True

        intLenOfExp = strExp.Length
        intTempIndex = 1
        strTemp = ""
        StrInfix = ""

        ' Characters collect in strTemp until an operator or parenthesis ends the token. An empty
        ' token, such as the one before "(" or after ")", gives only the operator character,
        ' because both branches add an empty string for it.
        While intTempIndex <= intLenOfExp
            If IsOperator(Mid(strExp, intTempIndex, 1)) Or IsParenthesis(Mid(strExp, intTempIndex, 1)) Then
                If IsStrDigits(strTemp) Then
                    StrInfix = Trim(StrInfix) & " " & Trim(strTemp) & " " & Mid(strExp, intTempIndex, 1)
                ElseIf IsValidLiteralInExpression(strTemp) Then
                    StrInfix = Trim(StrInfix) & " " & IIf(Trim(strTemp) = "", "", Str(intTempIndex)) & " " & Mid(strExp, intTempIndex, 1)
                Else
                    MsgBox(strTemp & " Not a valid literal.", vbCritical)
                    Return False
                End If
                strTemp = ""
            Else
                strTemp = strTemp & Mid(strExp, intTempIndex, 1)
            End If
            intTempIndex = intTempIndex + 1
        End While
        ' After the loop, intTempIndex is one past the end, so Mid returns "" and the last token
        ' is added with no operator after it. For "DA*12", with DA a staged head, "DA" becomes its
        ' position 3 followed by "*", and "12" is added as it is when the loop ends.
        If IsStrDigits(strTemp) Then
            StrInfix = Trim(StrInfix) & " " & Trim(strTemp) & " " & Mid(strExp, intTempIndex, 1)
        Else
            If IsValidLiteralInExpression(strTemp) Then
                StrInfix = Trim(StrInfix) & " " & IIf(Trim(strTemp) = "", "", Str(intTempIndex)) & " " & Mid(strExp, intTempIndex, 1)
            Else
                MsgBox(strTemp & " Not a valid literal.", vbCritical)
                Return False
            End If
        End If
        blnTrue = False
        Try
            dblResult = CalLib.Evaluate(StrInfix)
            blnTrue = True
        Catch objExp
            blnTrue = False
        End Try
        Return blnTrue
    End Function

    ''' <summary>
    ''' A name is valid only if it is the head ID of a row already in the grid and its GetPHType
    ''' code does not start with "S". A formula can therefore refer only to heads staged earlier,
    ''' and never to string-type heads. A blank token is valid on the first row checked.
    ''' </summary>
    Private Function IsValidLiteralInExpression(ByVal strLiteral As String) As Boolean
        Dim intRowCounter As Integer
        Dim blnIsValid As Boolean = False

        For intRowCounter = 1 To Grid.Rows - 1
            If (Trim(Grid.get_TextMatrix(intRowCounter, 6)) = Trim(strLiteral) And Not Mid(GetPHType(strLiteral), 1, 1) = "S") Or Trim(strLiteral) = "" Then
                blnIsValid = True
                Exit For
            End If
        Next

        Return blnIsValid
    End Function

End Class
