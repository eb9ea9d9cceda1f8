' Maintains bonus bill formats, each made of a header row in PS_BonusSettingHead (title, active
' flag, net amount head and distribution heads) and an ordered list of pay head lines in
' PS_BonusBillSetting, both keyed by BonusFormatID. The lines are staged in Grid, which is kept
' with a blank trailing row. Add, Modify and Delete change only the grid and then refresh the
' dependent combo lists through FillDataInPHID. Choosing an existing format ID runs PrintData,
' which rebuilds the grid from the database and switches byteOperation to modify mode. SaveData
' then replaces everything stored for that ID in one transaction, closes the form and calls
' ShowBonusBillSettingForm.
Imports System.Data.OleDb

Public Class frmBonusBillSetting
    ''' <summary>
    ''' Mode of the form: 1 is new (txtOperation shows NEW), 2 is modify and 3 is delete, and
    ''' SaveData returns at once on 5. PrintData sets 2 when a stored header is found, and a refused
    ''' or declined delete drops back to 2.
    ''' </summary>
    Public byteOperation As Byte
    ''' <summary>
    ''' Trimmed ID last loaded by PrintData. In modify mode the LostFocus handler compares against
    ''' it, so leaving an unchanged ID box does not reload from the database, which would replace
    ''' unsaved grid edits.
    ''' </summary>
    Private strLoadedBonusFormatID As String = ""
    ''' <summary>
    ''' Permission holder whose Display, AddNew, Modify and Delete values are compared with "Y"
    ''' before loading or saving.
    ''' </summary>
    Dim Perm As PermissionOnCCC = New PermissionOnCCC(620)

    ''' <summary>
    ''' Fills cmbBonusFormatID with every distinct stored format ID and puts the form in NEW mode
    ''' with only Add enabled. It also sets the default Yes/No choices and lays out an empty grid
    ''' through SetGrid. Only the ID query uses the connection opened here.
    ''' </summary>
    Private Sub frmBonusBillSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As OleDbConnection = New OleDbConnection
        Dim cm As OleDbCommand
        Dim DR As OleDbDataReader

        cn.ConnectionString = ConString
        cn.Open()

        Me.MdiParent = My.Forms.MDIParent1
        FillDataInPHID()

        cm = New OleDbCommand("Select Distinct BonusFormatID From PS_BonusSettingHead", cn)
        DR = cm.ExecuteReader

        Do While DR.Read
            cmbBonusFormatID.Items.Add(Trim(DR.GetString(0)))
        Loop
        cm = Nothing

        byteOperation = 1
        txtOperation.Text = "NEW"
        cmdAdd.Enabled = True
        cmdModify.Enabled = False
        cmdDelete.Enabled = False

        cmbIsActive.Text = "Yes"
        cmbPrintInPayBill.Text = "Yes"
        cmbPrintHeadTotal.Text = "No"
        cmbIsRoundOff.Text = "Yes"
        cmbEffectedOnShortAttendance.Text = "No"

        SetGrid()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Escape (27) leaves through ExitPoint, and Enter (13) is sent on as a Tab so Enter steps to
    ''' the next field; other keys pass through unchanged.
    ''' </summary>
    Private Sub frmBonusBillSetting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

#Region "PayHeadIDValidation"
    ''' <summary>
    ''' In modify mode, leaving the loaded ID unchanged skips the lookup so the grid's unsaved edits
    ''' stay; any other ID text is looked up again.
    ''' </summary>
    Private Sub cmbBonusFormatID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBonusFormatID.LostFocus
        If byteOperation = 2 And Trim(cmbBonusFormatID.Text) = strLoadedBonusFormatID Then Exit Sub
        CheckExistanceOfBonusFormatID()
    End Sub

    Private Sub cmbBonusFormatID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBonusFormatID.SelectedValueChanged
        CheckExistanceOfBonusFormatID()
    End Sub

    ''' <summary>
    ''' Blank text does nothing. Without display permission the ID is cleared and nothing loads. A
    ''' stored ID is loaded through PrintData. An unknown ID switches to NEW mode and leaves the
    ''' current grid and header fields as they are, so those become the content of the new format
    ''' when it is saved.
    ''' </summary>
    Private Sub CheckExistanceOfBonusFormatID()
        If Trim(cmbBonusFormatID.Text) <> "" Then
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to display the Bonus Bill setting.", MsgBoxStyle.Information)
                cmbBonusFormatID.Text = ""
                Exit Sub
            End If
            If IsExistStrValue("PS_BonusSettingHead", "BonusFormatID", cmbBonusFormatID.Text) Then
                PrintData(cmbBonusFormatID.Text)
            Else
                byteOperation = 1
                txtOperation.Text = "NEW"
            End If
        End If
    End Sub

#End Region


#Region "Operation && Add/modify Pay Head Info"

    ''' <summary>
    ''' Picking a head re-syncs the editors with the grid through CheckPHIDInGrid, which matches on
    ''' txtSeqNo rather than on the head chosen.
    ''' </summary>
    Private Sub cmbPayHeadID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayHeadID.SelectedValueChanged
        CheckPHIDInGrid()
    End Sub

    ''' <summary>
    ''' Typed text is checked only when it is not blank, while the list-selection path above runs
    ''' even for blank text.
    ''' </summary>
    Private Sub cmbPayHeadID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayHeadID.LostFocus
        If Trim(cmbPayHeadID.Text) <> "" Then
            CheckPHIDInGrid()
        End If
    End Sub

    ''' <summary>
    ''' Puts into cmbPayHeadID the head of the first grid row whose sequence column equals the typed
    ''' number; if no row matches, the combo keeps its text. The Byte counter covers grids of up to
    ''' 255 rows.
    ''' </summary>
    Private Sub txtSeqNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeqNo.LostFocus
        Dim intCount As Byte = 1
        While intCount < Grid.Rows
            If Trim(Grid.get_TextMatrix(intCount, 5)) = Trim(txtSeqNo.Text) Then
                cmbPayHeadID.Text = Trim(Grid.get_TextMatrix(intCount, 6))
                Exit Sub
            Else
                intCount = intCount + 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' Looks for the row whose sequence number (column 5) equals txtSeqNo, copies its columns 6 to
    ''' 14 into the editors and enables Modify and Delete instead of Add.
    ''' </summary>
    Private Sub CheckPHIDInGrid()
        Dim intCount As Byte
        Dim strPayHeadType As String

        For intCount = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intCount, 5)) = Trim(txtSeqNo.Text) Then
                cmbPayHeadID.Text = Trim(Grid.get_TextMatrix(intCount, 6))
                txtPayHeadTitle.Text = Trim(Grid.get_TextMatrix(intCount, 7))
                cmbPrintInPayBill.Text = Trim(Grid.get_TextMatrix(intCount, 8))
                cmbPrintHeadTotal.Text = Trim(Grid.get_TextMatrix(intCount, 9))
                cmbIsRoundOff.Text = Trim(Grid.get_TextMatrix(intCount, 10))
                cmbEffectedOnShortAttendance.Text = Trim(Grid.get_TextMatrix(intCount, 11))
                txtColumnWidth.Text = Trim(Grid.get_TextMatrix(intCount, 12))
                CmbPayHeadType.Text = Trim(Grid.get_TextMatrix(intCount, 13))
                txtExpression.Text = Trim(Grid.get_TextMatrix(intCount, 14))

                cmdAdd.Enabled = False
                cmdModify.Enabled = True
                cmdDelete.Enabled = True

                Exit For
            End If
        Next
        ' A For that runs to completion leaves intCount at Grid.Rows, for example 4 after checking
        ' rows 1 to 3, which is how the no-match case is recognised and Add is re-enabled.
        If intCount >= Grid.Rows Then
            cmdAdd.Enabled = True
            cmdModify.Enabled = False
            cmdDelete.Enabled = False
        End If

        ' For a built-in head the expression is cleared, and both the expression and the type are
        ' locked. The type label comes from the code that GetPHType returns; a code not listed
        ' here leaves the previous label. Other heads get both editors unlocked.
        If IsBuiltInPH(cmbPayHeadID.Text) Then
            txtExpression.Text = ""
            txtExpression.Enabled = False

            strPayHeadType = GetPHType(cmbPayHeadID.Text)

            If Trim(strPayHeadType) = "NI_" Then
                CmbPayHeadType.Text = "Income"
            ElseIf Trim(strPayHeadType) = "ND_" Then
                CmbPayHeadType.Text = "Deduction"
            ElseIf Trim(strPayHeadType) = "NS_" Then
                CmbPayHeadType.Text = "Sum Type"
            ElseIf Trim(strPayHeadType) = "NV_" Then
                CmbPayHeadType.Text = "Variable Type"
            ElseIf Trim(strPayHeadType) = "S__" Then
                CmbPayHeadType.Text = "String (Built In)"
            End If
            CmbPayHeadType.Enabled = False
            txtExpression.Enabled = False
        Else
            CmbPayHeadType.Enabled = True
            txtExpression.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the type rules when the type changes. "String (Built In)" is refused for heads that
    ''' are not built in and reset to "Income". "Blank (Input)" takes no expression, and it forces
    ''' Print Head Total, Round Off and Effected On Attendance to No and locks them. Any other type
    ''' unlocks them again.
    ''' </summary>
    Private Sub CmbPayHeadType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbPayHeadType.SelectedValueChanged

        If Trim(CmbPayHeadType.Text) = "String (Built In)" And Not IsBuiltInPH(cmbPayHeadID.Text) Then
            MsgBox("It's Resurved For Built In String Type Head.", MsgBoxStyle.Critical)
            CmbPayHeadType.Text = "Income"
            CmbPayHeadType.Focus()

        ElseIf Trim(CmbPayHeadType.Text) = "Blank (Input)" Then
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
    End Sub

    ''' <summary>
    ''' Checks, in order, the sequence number, pay head ID, column width, expression (needed only
    ''' for heads that are not built in) and reserved string type, and focuses the first field that
    ''' fails. Only the sequence number is checked for duplicates. A pay head ID already in the grid
    ''' is accepted, and Modify and Delete then act on the first row with that ID.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
        ElseIf Trim(cmbPayHeadID.Text) = "" Then
            MsgBox("Pay Head ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbPayHeadID.Focus()
        ElseIf Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", MsgBoxStyle.Critical)
            txtColumnWidth.Focus()
        ElseIf Not IsBuiltInPH(cmbPayHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", MsgBoxStyle.Critical)
            txtExpression.Focus()
        ElseIf Trim(CmbPayHeadType.Text) = "String (Built In)" And Not IsBuiltInPH(cmbPayHeadID.Text) Then
            MsgBox("It's Resurved For Built In String Type Head.", MsgBoxStyle.Critical)
            CmbPayHeadType.Text = "Income"
            CmbPayHeadType.Focus()
        Else
            Dim intCount As Byte
            For intCount = 1 To Grid.Rows - 1
                If Trim(Grid.get_TextMatrix(intCount, 5)) = Trim(txtSeqNo.Text) Then
                    Exit For
                End If
            Next
            ' When the scan finds no match, the For leaves intCount equal to Grid.Rows, so a
            ' smaller value means the sequence number is taken.
            If intCount < Grid.Rows Then 'It Means Seq No. Exists
                MsgBox("Sequence Number Allready Exists.", MsgBoxStyle.Critical)
                txtSeqNo.Focus()
            Else
                If Not IsBuiltInPH(cmbPayHeadID.Text) Then
                    If Not IsExpressionRight(txtExpression.Text) Then
                        MsgBox("Wrong Expression/Formula.", MsgBoxStyle.Critical)
                        txtSeqNo.Focus()
                        Exit Sub
                    End If
                End If
                ' The new line goes into the blank trailing row, and a fresh blank row is appended
                ' so the last row stays empty, which SaveData relies on. Example: after SetGrid,
                ' Rows is 2; row 1 gets the data and Rows becomes 3, with row 2 blank.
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

                ' Rebuilds the lists so the new head appears in the pay head, net amount and
                ' distribution combos.
                FillDataInPHID()
                txtSeqNo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same field checks as Add, except for the reserved-type test. The duplicate scan
    ''' ignores a row whose pay head ID equals the one being edited, so a head may keep its own
    ''' sequence number but not take another head's: moving BASIC from 3 to 4 fails if DA already
    ''' holds 4.
    ''' </summary>
    Private Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
        ElseIf Trim(cmbPayHeadID.Text) = "" Then
            MsgBox("Pay Head ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbPayHeadID.Focus()
        ElseIf Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", MsgBoxStyle.Critical)
            txtColumnWidth.Focus()
        ElseIf Not IsBuiltInPH(cmbPayHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", MsgBoxStyle.Critical)
            txtExpression.Focus()
        Else
            Dim intCount As Byte

            For intCount = 1 To Grid.Rows - 1
                If Trim(Grid.get_TextMatrix(intCount, 5)) = Trim(txtSeqNo.Text) And Trim(Grid.get_TextMatrix(intCount, 6)) <> Trim(cmbPayHeadID.Text) Then
                    Exit For
                End If
            Next
            If intCount < Grid.Rows Then 'It Means Seq No. Exists
                MsgBox("Sequence Number Allready Exists.", MsgBoxStyle.Critical)
                txtSeqNo.Focus()
            Else
                If Not IsBuiltInPH(cmbPayHeadID.Text) Then
                    If Not IsExpressionRight(txtExpression.Text) Then
                        MsgBox("Wrong Expression/Formula.", MsgBoxStyle.Critical)
                        txtSeqNo.Focus()
                        Exit Sub
                    End If
                End If
                ' The row is found by pay head ID, not by sequence number, so the sequence number
                ' itself can change; if no row has that ID, nothing is written.
                For intCount = 1 To Grid.Rows - 1
                    If Trim(Grid.get_TextMatrix(intCount, 6)) = Trim(cmbPayHeadID.Text) Then
                        Grid.set_TextMatrix(intCount, 5, Trim(txtSeqNo.Text))
                        Grid.set_TextMatrix(intCount, 6, Trim(cmbPayHeadID.Text))
                        Grid.set_TextMatrix(intCount, 7, Trim(txtPayHeadTitle.Text))
                        Grid.set_TextMatrix(intCount, 8, Trim(cmbPrintInPayBill.Text))
                        Grid.set_TextMatrix(intCount, 9, Trim(cmbPrintHeadTotal.Text))
                        Grid.set_TextMatrix(intCount, 10, Trim(cmbIsRoundOff.Text))
                        Grid.set_TextMatrix(intCount, 11, Trim(cmbEffectedOnShortAttendance.Text))
                        Grid.set_TextMatrix(intCount, 12, Trim(txtColumnWidth.Text))
                        Grid.set_TextMatrix(intCount, 13, Trim(CmbPayHeadType.Text))
                        Grid.set_TextMatrix(intCount, 14, Trim(txtExpression.Text))
                        Exit For
                    End If
                Next

                FillDataInPHID()
                txtSeqNo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the first row whose pay head ID matches the combo and clears every editor except the
    ''' ID itself; if no row matches, the grid is unchanged.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim intCount As Byte
        For intCount = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intCount, 6)) = Trim(cmbPayHeadID.Text) Then
                Grid.RemoveItem(intCount)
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
        FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds every head list from the built-in heads and the grid. cmbPayHeadID gets the
    ''' built-in IDs followed by the grid heads that are not built in, so a built-in head in the
    ''' grid is not listed twice. The net amount, distribution and pick lists get only grid heads
    ''' whose type is neither "Blank (Input)" nor "String (Built In)".
    ''' </summary>
    Private Sub FillDataInPHID()
        Dim intCount As Integer
        ' The current choices are saved first and written back at the end, so clearing and
        ' refilling the lists keeps them; cmbPickPayHeadID is not restored this way.
        Dim strNetAmtHeadID As String = cmbNetAmtHeadID.Text
        Dim strDistIncomeTaxHID As String = cmbDistIncomeTax.Text
        Dim strDistGPFHID As String = cmbDistGPF.Text
        Dim strDistCashHID As String = cmbDistCash.Text
        Dim strDistEduCess As String = cmbDistEduCess.Text
        Dim strDistTotTax As String = CmbDistTotTax.Text
        Dim strDistEPF As String = cmbDistEPF.Text
        Dim strDistNPS As String = cmbDistNPS.Text

        cmbPayHeadID.Items.Clear()
        ' The loop ends at UBound - 1, so the array's last element is not added.
        For intCount = 0 To UBound(G__BuiltPayHeads) - 1
            cmbPayHeadID.Items.Add(G__BuiltPayHeads(intCount).PayHeadID)
        Next

        cmbNetAmtHeadID.Items.Clear()
        cmbDistIncomeTax.Items.Clear()
        cmbDistGPF.Items.Clear()
        cmbDistCash.Items.Clear()
        cmbDistEduCess.Items.Clear()
        CmbDistTotTax.Items.Clear()
        cmbDistEPF.Items.Clear()
        cmbDistNPS.Items.Clear()

        For intCount = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intCount, 6)) <> "" And Not IsBuiltInPH(Grid.get_TextMatrix(intCount, 6)) Then
                cmbPayHeadID.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
            End If
            If Trim(Grid.get_TextMatrix(intCount, 6)) <> "" And Trim(Grid.get_TextMatrix(intCount, 13)) <> "Blank (Input)" And Trim(Grid.get_TextMatrix(intCount, 13)) <> "String (Built In)" Then
                cmbNetAmtHeadID.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
                cmbDistIncomeTax.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
                cmbDistGPF.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
                cmbDistCash.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
                cmbDistEduCess.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
                CmbDistTotTax.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
                cmbDistEPF.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
                cmbDistNPS.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
            End If
        Next

        cmbPickPayHeadID.Items.Clear()
        For intCount = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intCount, 6)) <> "" And Trim(Grid.get_TextMatrix(intCount, 13)) <> "Blank (Input)" And Trim(Grid.get_TextMatrix(intCount, 13)) <> "String (Built In)" Then
                cmbPickPayHeadID.Items.Add(Trim(Grid.get_TextMatrix(intCount, 6)))
            End If
        Next

        cmbNetAmtHeadID.Text = strNetAmtHeadID
        cmbDistIncomeTax.Text = strDistIncomeTaxHID
        cmbDistGPF.Text = strDistGPFHID
        cmbDistCash.Text = strDistCashHID
        cmbDistEduCess.Text = strDistEduCess
        CmbDistTotTax.Text = strDistTotTax
        cmbDistEPF.Text = strDistEPF
        cmbDistNPS.Text = strDistNPS
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Deletion runs through SaveData in mode 3. If the permission check or the confirmation stops
    ''' it, SaveData sets the mode to 2, whatever it was before.
    ''' </summary>
    Private Sub cmdDeletePayRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeletePayRule.Click
        byteOperation = 3
        txtOperation.Text = "DELETE"
        SaveData()
    End Sub

    ''' <summary>
    ''' The ID is blanked before closing, so any LostFocus that fires while the form closes finds
    ''' nothing to look up.
    ''' </summary>
    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        cmbBonusFormatID.Text = ""
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Resets the grid to a header row plus one blank entry row (Rows = 2), with a taller header
    ''' row for the captions.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()
        Grid.set_RowHeight(0, 700)
        Grid.Rows = 2

        ' Sets fifteen columns. Columns 0 to 4 have no caption and zero width, so data sits in 5
        ' sequence number, 6 pay head ID, 7 title, 8 print in pay bill, 9 print head total, 10
        ' round off, 11 effected on attendance, 12 column width, 13 type label and 14 expression.
        ' A leading < left-aligns a column.
        Grid.FormatString = "|||||Seq. No.|<Pay Head ID|<Pay Head Title|<Print In Pay Bill|<Print Head Total|<Round Off|<Effected On Attendance|<Column Width|<Pay Head Type|<Expression/Formula"

        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 500)
        Grid.set_ColWidth(6, 2200)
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

#End Region

#Region "Set Data in Grid AND Print Data"
    ''' <summary>
    ''' Appends one grid row per stored line of the format, in PH_SeqNo order, starting at row 1, so
    ''' it expects SetGrid to have just reset the grid, as PrintData does. The query uses the
    ''' trimmed cmbBonusFormatID text as its key. Rows grows by one after each record, which keeps a
    ''' blank last row: three records fill rows 1 to 3 and leave Rows at 5.
    ''' </summary>
    Private Sub SetDataInGrid(ByVal strPayRuleID As String)
        Dim cn As OleDbConnection = New OleDbConnection
        Dim cm As OleDbCommand
        Dim DR As OleDbDataReader
        Dim intCount As Byte
        Dim strType As String

        cn.ConnectionString = ConString
        cn.Open()

        intCount = 1

        cm = New OleDbCommand("Select BonusFormatID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression From PS_BonusBillSetting Where BonusFormatID=? Order By PH_SeqNo", cn)
        cm.Parameters.Add(New OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
        DR = cm.ExecuteReader

        While DR.Read()
            ' GetByte and GetInt64 do not convert, so PH_SeqNo and ColumnWidth must be stored as a
            ' byte and a 64-bit integer. A flag of Y shows Yes, and anything else shows No.
            Grid.set_TextMatrix(intCount, 5, CStr(DR.GetByte(3)))
            Grid.set_TextMatrix(intCount, 6, DR.GetString(1))
            Grid.set_TextMatrix(intCount, 7, DR.GetString(2))
            Grid.set_TextMatrix(intCount, 8, IIf(Trim(DR.GetString(4)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(intCount, 9, IIf(Trim(DR.GetString(5)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(intCount, 10, IIf(Trim(DR.GetString(6)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(intCount, 11, IIf(Trim(DR.GetString(7)) = "Y", "Yes", "No"))
            Grid.set_TextMatrix(intCount, 12, CStr(DR.GetInt64(8)))

            ' Stored type codes become the labels the editors use. An unknown code gives an empty
            ' label, which SaveData writes back as an empty code.
            strType = ""
            If Trim(DR.GetString(9)) = "NI_" Then
                strType = "Income"
            ElseIf Trim(DR.GetString(9)) = "ND_" Then
                strType = "Deduction"
            ElseIf Trim(DR.GetString(9)) = "NS_" Then
                strType = "Sum Type"
            ElseIf Trim(DR.GetString(9)) = "NV_" Then
                strType = "Variable Type"
            ElseIf Trim(DR.GetString(9)) = "SB_" Then
                strType = "Blank (Input)"
            ElseIf Trim(DR.GetString(9)) = "S__" Then
                strType = "String (Built In)"
            End If

            Grid.set_TextMatrix(intCount, 13, strType)
            Grid.set_TextMatrix(intCount, 14, DR.GetString(10))

            Grid.Rows = Grid.Rows + 1
            intCount = intCount + 1
        End While
        cm = Nothing
        DR = Nothing

        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
        cn.Close()
    End Sub

    ''' <summary>
    ''' Clears both ID combos before closing, so their LostFocus handlers find blank text and do no
    ''' lookups.
    ''' </summary>
    Private Sub ExitPoint()
        cmbBonusFormatID.Text = ""
        cmbPayHeadID.Text = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the mode against the matching permission first. It then requires a format ID, a bill
    ''' title and at least one grid row with a pay head, and this applies to deletes too. Only
    ''' MYQUIT = 1 after ShowQuit lets the write go ahead.
    ''' </summary>
    Private Sub SaveData()
        Dim cn As New OleDbConnection
        Dim cm As OleDbCommand
        Dim intCount As Integer
        Dim tranPayRule As OleDbTransaction
        Dim strPHType As String
        Dim blnIsAnyPayHeadInBonusBill As Boolean

        If Perm.AddNew <> "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to set Bonus Bill.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Modify <> "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify Bonus Bill Setting.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Delete <> "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete Bonus Bill Setting.", MsgBoxStyle.Information)
            byteOperation = 2
            Exit Sub
        ElseIf byteOperation = 5 Then
            Exit Sub
        End If

        ' The connection is opened before the field checks, so each early exit below closes it.
        cn.ConnectionString = ConString
        cn.Open()

        If Trim(cmbBonusFormatID.Text) = "" Then
            MsgBox("Bonus Format ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbBonusFormatID.Focus()
            cn.Close()
            Exit Sub
        ElseIf Trim(txtBonusBillTitle.Text) = "" Then
            MsgBox("Bonus Bill Title Should Not Be Blank.", MsgBoxStyle.Critical)
            txtBonusBillTitle.Focus()
            cn.Close()
            Exit Sub
        End If

        blnIsAnyPayHeadInBonusBill = False
        For intCount = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(intCount, 6)) <> "" Then
                blnIsAnyPayHeadInBonusBill = True
            End If
        Next

        If Not blnIsAnyPayHeadInBonusBill Then
            MsgBox("Must add some Pay Head in the Bonus Bill.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
            cn.Close()
            Exit Sub
        End If

        ShowQuit(byteOperation)
        If MYQUIT = 1 Then
            tranPayRule = cn.BeginTransaction()
            Try
                ' New, modify and delete all start by removing the header and lines stored under
                ' the ID. Saving in new mode with an existing ID therefore overwrites it, and
                ' modify is a full replace rather than an update.
                If byteOperation = 2 Or byteOperation = 1 Or byteOperation = 3 Then
                    cm = New OleDbCommand("Delete From PS_BonusSettingHead Where BonusFormatID=? ", cn)
                    cm.Parameters.Add(New OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
                    cm.Transaction = tranPayRule
                    cm.ExecuteNonQuery()
                    cm = Nothing

                    cm = New OleDbCommand("Delete From PS_BonusBillSetting Where BonusFormatID=? ", cn)
                    cm.Parameters.Add(New OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
                    cm.Transaction = tranPayRule
                    cm.ExecuteNonQuery()
                    cm = Nothing
                End If

                If byteOperation = 1 Or byteOperation = 2 Then
                    ' Rows - 2 leaves out the blank trailing row, and rows with no sequence number
                    ' are skipped. Example: with lines in rows 1 to 3, Rows is 5 and the loop
                    ' visits rows 1 to 3.
                    For intCount = 1 To Grid.Rows - 2
                        If Trim(Grid.get_TextMatrix(intCount, 5)) <> "" Then
                            ' OleDb binds the ? placeholders by position, so the parameters must
                            ' be added in the column order of the statement; their names are only
                            ' labels. Yes/No labels are stored as Y/N.
                            cm = New OleDbCommand("Insert Into PS_BonusBillSetting (BonusFormatID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Values(?,?,?,?,?,?,?,?,?,?,?)", cn)
                            cm.Parameters.Add(New OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
                            cm.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(Grid.get_TextMatrix(intCount, 6))))
                            cm.Parameters.Add(New OleDbParameter("@PH_Title", Trim(Grid.get_TextMatrix(intCount, 7))))
                            cm.Parameters.Add(New OleDbParameter("@PH_SeqNo", Trim(Grid.get_TextMatrix(intCount, 5))))
                            cm.Parameters.Add(New OleDbParameter("@IsPrintInPayBill", IIf(Trim(Grid.get_TextMatrix(intCount, 8)) = "Yes", "Y", "N")))
                            cm.Parameters.Add(New OleDbParameter("@IsPrintHeadTotal", IIf(Trim(Grid.get_TextMatrix(intCount, 9)) = "Yes", "Y", "N")))
                            cm.Parameters.Add(New OleDbParameter("@IsRoundOff", IIf(Trim(Grid.get_TextMatrix(intCount, 10)) = "Yes", "Y", "N")))
                            cm.Parameters.Add(New OleDbParameter("@IsEffectedOnAttendance", IIf(Trim(Grid.get_TextMatrix(intCount, 11)) = "Yes", "Y", "N")))
                            cm.Parameters.Add(New OleDbParameter("@ColumnWidth", Trim(Grid.get_TextMatrix(intCount, 12))))
                            ' Labels map back to the codes that SetDataInGrid reads, and an
                            ' unmatched label is stored as an empty code.
                            strPHType = ""
                            If Trim(Grid.get_TextMatrix(intCount, 13)) = "Income" Then
                                strPHType = "NI_"
                            ElseIf Trim(Grid.get_TextMatrix(intCount, 13)) = "Deduction" Then
                                strPHType = "ND_"
                            ElseIf Trim(Grid.get_TextMatrix(intCount, 13)) = "Sum Type" Then
                                strPHType = "NS_"
                            ElseIf Trim(Grid.get_TextMatrix(intCount, 13)) = "Variable Type" Then
                                strPHType = "NV_"
                            ElseIf Trim(Grid.get_TextMatrix(intCount, 13)) = "Blank (Input)" Then
                                strPHType = "SB_"
                            ElseIf Trim(Grid.get_TextMatrix(intCount, 13)) = "String (Built In)" Then
                                strPHType = "S__"
                            End If
                            cm.Parameters.Add(New OleDbParameter("@PHHeadType", Trim(strPHType)))
                            cm.Parameters.Add(New OleDbParameter("@Expression", Trim(Grid.get_TextMatrix(intCount, 14))))
                            cm.Transaction = tranPayRule
                            cm.ExecuteNonQuery()
                        End If
                        cm = Nothing
                    Next
                    ' The header row is written after the lines, inside the same transaction.
                    cm = New OleDbCommand("Insert Into PS_BonusSettingHead (BonusFormatID,BonusBillTitle,IsActive,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS) Values(?,?,?,?,?,?,?,?,?,?,?)", cn)
                    cm.Parameters.Add(New OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
                    cm.Parameters.Add(New OleDbParameter("@BonusBillTitle", Trim(txtBonusBillTitle.Text)))
                    cm.Parameters.Add(New OleDbParameter("@IsActive", IIf(Trim(cmbIsActive.Text) = "Yes", "Y", "N")))
                    cm.Parameters.Add(New OleDbParameter("@NetAmtHeadID", Trim(cmbNetAmtHeadID.Text)))
                    cm.Parameters.Add(New OleDbParameter("@DistIncomeTaxHID", Trim(cmbDistIncomeTax.Text)))
                    cm.Parameters.Add(New OleDbParameter("@DistGPFHID", Trim(cmbDistGPF.Text)))
                    cm.Parameters.Add(New OleDbParameter("@DistCashHID", Trim(cmbDistCash.Text)))
                    cm.Parameters.Add(New OleDbParameter("@DistEduCess", Trim(cmbDistEduCess.Text)))
                    cm.Parameters.Add(New OleDbParameter("@DistTotTax", Trim(CmbDistTotTax.Text)))
                    cm.Parameters.Add(New OleDbParameter("@DistEPF", Trim(cmbDistEPF.Text)))
                    cm.Parameters.Add(New OleDbParameter("@DistNPS", Trim(cmbDistNPS.Text)))

                    cm.Transaction = tranPayRule
                    cm.ExecuteNonQuery()
                    cm = Nothing
                End If
                tranPayRule.Commit()
                cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                tranPayRule.Rollback()
                cn.Close()
            End Try
            ' Runs after both commit and rollback: the form closes and ShowBonusBillSettingForm(1)
            ' is called.
            Me.Close()
            ShowBonusBillSettingForm(1)
        Else
            ' Declined, so nothing is written, and a pending delete returns to mode 2.
            cn.Close()
            If byteOperation = 3 Then
                byteOperation = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a stored format in a fixed order: grid first, then lists, then header. The header's
    ''' head IDs are therefore set after FillDataInPHID has restored the old choices, and they are
    ''' not overwritten by it. Only a found header row switches to modify mode and records
    ''' strLoadedBonusFormatID; lines without a header leave the mode unchanged.
    ''' </summary>
    Private Sub PrintData(ByVal strBonusFormatID As String)
        Dim cn As OleDbConnection = New OleDbConnection
        Dim cm As OleDbCommand
        Dim DR As OleDbDataReader

        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display the Bonus Bill setting.", MsgBoxStyle.Information)
            Exit Sub
        End If

        SetGrid()
        SetDataInGrid(strBonusFormatID)
        FillDataInPHID()

        cn.ConnectionString = ConString
        cn.Open()

        cm = New OleDbCommand("Select BonusBillTitle,IsActive,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_BonusSettingHead Where BonusFormatID=?", cn)
        cm.Parameters.Add(New OleDbParameter("@BonusFormatID", strBonusFormatID))
        DR = cm.ExecuteReader()

        If DR.Read Then
            byteOperation = 2
            txtOperation.Text = "MODIFY"
            strLoadedBonusFormatID = Trim(strBonusFormatID)
            txtBonusBillTitle.Text = Trim(DR.GetString(0))
            cmbIsActive.Text = IIf(Trim(DR.GetString(1)) = "Y", "Yes", "No")
            cmbNetAmtHeadID.Text = Trim(DR.GetString(2))
            cmbDistIncomeTax.Text = Trim(DR.GetString(3))
            cmbDistGPF.Text = Trim(DR.GetString(4))
            cmbDistCash.Text = Trim(DR.GetString(5))
            cmbDistEduCess.Text = Trim(DR.GetString(6))
            CmbDistTotTax.Text = Trim(DR.GetString(7))
            cmbDistEPF.Text = Trim(DR.GetString(8))
            cmbDistNPS.Text = Trim(DR.GetString(9))
        End If

        cn.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Checks a formula by rewriting it into numbers the evaluator can compute. Characters build up
    ''' a token until an operator or parenthesis, as IsOperator and IsParenthesis decide, ends it. A
    ''' token that IsStrDigits accepts is kept as written. Any other token must pass
    ''' IsValidLiteralInExpression and is replaced by the position where it ended, so Evaluate tests
    ''' the formula's shape, not real amounts. A blank expression is valid.
    ''' </summary>
    Private Function IsExpressionRight(ByVal strExp As String) As Boolean
        Dim StrVarOfExp As String
        Dim LngExpNum As Double
        Dim IntCount As Integer
        Dim jc As New IntactJpackage.JClass

        If Trim(strExp) = "" Then
            Return True
        End If
        Dim intLenExp As Integer
        Dim StrNum As String
        Dim StrVar As String

        intLenExp = strExp.Length
        IntCount = 1
        StrNum = ""
        StrVar = ""
        Do While IntCount <= intLenExp
            ' Example, with BASIC a non-string head in the grid: in "BASIC*2" the * at position 6
            ' ends BASIC, which becomes Str(6), " 6". If IsStrDigits accepts 2, Evaluate finally
            ' receives "6 * 2 ".
            If IsOperator(Mid(strExp, IntCount, 1)) Or IsParenthesis(Mid(strExp, IntCount, 1)) Then
                If IsStrDigits(StrNum) Then
                    StrVar = Trim(StrVar) & " " & Trim(StrNum) & " " & Mid(strExp, IntCount, 1)
                Else
                    If IsValidLiteralInExpression(StrNum) Then
                        ' A blank token, such as one between an operator and a parenthesis, adds
                        ' only the operator.
                        StrVar = Trim(StrVar) & " " & IIf(Trim(StrNum) = "", "", Str(IntCount)) & " " & Mid(strExp, IntCount, 1)
                    Else
                        MsgBox(StrNum & " Not a valid literal.", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                StrNum = ""
            Else
                StrNum = StrNum & Mid(strExp, IntCount, 1)
            End If
            IntCount = IntCount + 1
        Loop
        ' The last token has no closing operator. IntCount is now past the end, so Mid returns an
        ' empty string and nothing is added after the token.
        If IsStrDigits(StrNum) Then
            StrVar = Trim(StrVar) & " " & Trim(StrNum) & " " & Mid(strExp, IntCount, 1)
        Else
            If IsValidLiteralInExpression(StrNum) Then
                StrVar = Trim(StrVar) & " " & IIf(Trim(StrNum) = "", "", Str(IntCount)) & " " & Mid(strExp, IntCount, 1)
            Else
                MsgBox(StrNum & " Not a valid literal.", MsgBoxStyle.Critical)
                Return False
            End If
        End If

        Dim blnResult As Boolean = False

        Try
            ' Any exception from Evaluate is taken to mean a malformed formula.
            LngExpNum = jc.Evaluate(StrVar)
            blnResult = True
        Catch ex As Exception
            blnResult = False
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' A token is valid when it is blank, or when it matches a pay head ID in grid column 6 and its
    ''' GetPHType code does not begin with S, so heads coded SB_ or S__ cannot appear in formulas. A
    ''' head can be used only after it is added to the grid. A blank token passes only if the loop
    ''' runs at least once.
    ''' </summary>
    Private Function IsValidLiteralInExpression(ByVal strLiteral As String) As Boolean
        Dim intNc As Integer
        Dim blnIsLiteralfound As Boolean

        blnIsLiteralfound = False

        'Traverse Grid to Find Literal
        For intNc = 1 To Grid.Rows - 1
            If (Trim(Grid.get_TextMatrix(intNc, 6)) = Trim(strLiteral) And Not Mid(GetPHType(strLiteral), 1, 1) = "S") Or Trim(strLiteral) = "" Then
                blnIsLiteralfound = True
                Exit For
            End If
        Next
        Return blnIsLiteralfound
    End Function
End Class
