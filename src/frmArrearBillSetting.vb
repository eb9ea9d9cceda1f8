' Edits one arrear bill format, made of a head record in PS_ArrearSettingHead and an ordered list
' of pay-head rows in PS_ArrearBillSetting, with the rows staged in the flex grid until saved.
' Choosing or typing a format ID runs CheckExistanceOfArrearFormatID, which loads both tables
' through PrintData, SetGrid and SetDataInGrid. The entry controls then add, modify or remove grid
' rows, and FillDataInPHID rebuilds the pay-head dropdowns after each change. The shared field
' byteOperation holds the mode across handlers, and SaveData uses it to choose which deletes and
' inserts run in one transaction. The grid keeps exactly one blank row at the end, so data rows
' run from 1 to Rows - 2.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports IntactJpackage

Public Class frmArrearBillSetting
    ''' <summary>
    ''' Current mode: 1 is a new format ("NEW"), 2 a loaded format being modified ("MODIFY"), 3 a
    ''' delete ("DELETE"). SaveData returns at once on 5, and TxtTemp_KeyPress skips digit filtering
    ''' on 5.
    ''' </summary>
    Public byteOperation As Byte
    ''' <summary>
    ''' Trimmed ID of the format last loaded by PrintData; the lost-focus handler compares against
    ''' it to skip a reload.
    ''' </summary>
    Private strLoadedArrearFormatID As String = ""
    ''' <summary>
    ''' Permission flags for this screen; Display, AddNew, Modify and Delete are each compared with
    ''' "Y" before the matching action.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(610)
    ''' <summary>
    ''' Puts the form in new mode: pay-head lists filled, stored format IDs listed in
    ''' cmbArrearFormatID, flag combos given defaults and the grid reset to its empty layout.
    ''' </summary>
    Private Sub frmArrearBillSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmdGetBillSettingFormatList As OleDbCommand
        Dim drBillSettingFormatList As OleDbDataReader
        Dim MyConLocal As New OleDbConnection
        MyConLocal.ConnectionString = ConString
        MyConLocal.Open()

        Me.MdiParent = MDIParent1
        FillDataInPHID()


        ' Each stored format ID is trimmed and added once to the ID combo, in the order the reader
        ' returns them.
        cmdGetBillSettingFormatList = New System.Data.OleDb.OleDbCommand("Select Distinct ArrearFormatID From PS_ArrearSettingHead", MyConLocal)
        drBillSettingFormatList = cmdGetBillSettingFormatList.ExecuteReader
        While (drBillSettingFormatList.Read)
            cmbArrearFormatID.Items.Add(Trim(drBillSettingFormatList.GetString(0)))
        End While
        cmdGetBillSettingFormatList = Nothing

        ' New mode starts with only Add enabled; Modify and Delete become available once
        ' CheckPHIDInGrid finds a matching grid row.
        byteOperation = 1

        txtOperation.Text = "NEW"
        cmdAdd.Enabled = True
        cmdModify.Enabled = False
        cmdDelete.Enabled = False


        ' Defaults for a new entry; the Yes/No texts are the same labels SaveData later turns into
        ' Y or N.
        cmbIsActive.Text = "Yes"
        cmbPrintInPayBill.Text = "Yes"
        cmbPrintHeadTotal.Text = "No"
        cmbIsRoundOff.Text = "Yes"
        cmbEffectedOnShortAttendance.Text = "No"
        cmbDueDrawn.Text = "Due"
        ' Leaves the grid with its header row and one blank entry row.
        SetGrid()
        MyConLocal.Close()
    End Sub


    ''' <summary>
    ''' Escape (27) closes the form through ExitPoint; Enter (13) is sent on as a Tab so focus moves
    ''' to the next control.
    ''' </summary>
    Private Sub frmArrearBillSetting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        Else
            If KeyAscii = 13 Then
                SendKeys.Send("{TAB}")
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In modify mode, leaving the combo with the ID that was loaded does nothing, because a lookup
    ''' would call PrintData, which rebuilds the grid and drops unsaved row edits.
    ''' </summary>
    Private Sub cmbArrearFormatID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArrearFormatID.LostFocus
        If byteOperation = 2 And Trim(cmbArrearFormatID.Text) = strLoadedArrearFormatID Then Exit Sub
        CheckExistanceOfArrearFormatID()
    End Sub


    ''' <summary>
    ''' A selection from the list always runs the lookup, so re-selecting the loaded ID reloads it
    ''' from the database.
    ''' </summary>
    Private Sub cmbArrearFormatID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArrearFormatID.SelectedValueChanged
        CheckExistanceOfArrearFormatID()
    End Sub


    ''' <summary>
    ''' Runs only for a nonblank ID and needs Display permission, else the text is cleared. An ID
    ''' found in PS_ArrearSettingHead is loaded by PrintData; an unknown ID only switches to new
    ''' mode, leaving the grid and other fields as they are.
    ''' </summary>
    Private Sub CheckExistanceOfArrearFormatID()
        If Trim(cmbArrearFormatID.Text) <> "" Then
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to display the arrear bill setting.", MsgBoxStyle.Information)
                cmbArrearFormatID.Text = ""
                Exit Sub
            End If

            If IsExistStrValue("PS_ArrearSettingHead", "ArrearFormatID", cmbArrearFormatID.Text) Then
                PrintData(cmbArrearFormatID.Text)
            Else
                byteOperation = 1
                txtOperation.Text = "NEW"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Both pay head ID handlers refresh the entry fields through CheckPHIDInGrid; the lost-focus
    ''' one ignores a blank ID.
    ''' </summary>
    Private Sub cmbPayHeadID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayHeadID.SelectedValueChanged
        CheckPHIDInGrid()
    End Sub

    Private Sub cmbPayHeadID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayHeadID.LostFocus
        If Trim(cmbPayHeadID.Text) = "" Then Exit Sub
        CheckPHIDInGrid()
    End Sub

    ''' <summary>
    ''' Shows the pay head ID of the first row whose sequence number equals the typed one. A blank
    ''' entry matches the first row with a blank sequence number, normally the trailing entry row,
    ''' and so blanks the ID.
    ''' </summary>
    Private Sub txtSeqNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeqNo.LostFocus
        Dim I As Byte
        For I = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(I, 5)) = Trim(txtSeqNo.Text) Then
                cmbPayHeadID.Text = Trim(Grid.get_TextMatrix(I, 6))
                Exit Sub
            End If
        Next I
    End Sub

    ''' <summary>
    ''' The row is found by txtSeqNo, not by the pay head ID: the first row whose column 5 matches
    ''' is copied into the entry controls and Modify/Delete replace Add. Built-in heads then get
    ''' their type from GetPHType and a locked, empty formula.
    ''' </summary>
    Private Sub CheckPHIDInGrid()
        Dim I As Byte
        Dim strPHType As String
        For I = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(I, 5)) = Trim(txtSeqNo.Text) Then
                cmbPayHeadID.Text = Trim(Grid.get_TextMatrix(I, 6))
                txtPayHeadTitle.Text = Trim(Grid.get_TextMatrix(I, 7))
                cmbPrintInPayBill.Text = Trim(Grid.get_TextMatrix(I, 8))
                cmbPrintHeadTotal.Text = Trim(Grid.get_TextMatrix(I, 9))
                cmbIsRoundOff.Text = Trim(Grid.get_TextMatrix(I, 10))
                cmbEffectedOnShortAttendance.Text = Trim(Grid.get_TextMatrix(I, 11))
                txtColumnWidth.Text = Trim(Grid.get_TextMatrix(I, 12))
                CmbPayHeadType.Text = Trim(Grid.get_TextMatrix(I, 13))
                cmbDueDrawn.Text = Trim(Grid.get_TextMatrix(I, 14))
                txtExpression.Text = Trim(Grid.get_TextMatrix(I, 15))
                cmdAdd.Enabled = False
                cmdModify.Enabled = True
                cmdDelete.Enabled = True
                Exit For
            End If
        Next I

        If I >= Grid.Rows Then
            cmdAdd.Enabled = True
            cmdModify.Enabled = False
            cmdDelete.Enabled = False
        End If

        ' Type codes map to the same labels as in SetDataInGrid; SB_ has no branch here, so for
        ' that code the type text stays as it was.
        If IsBuiltInPH(cmbPayHeadID.Text) Then
            txtExpression.Text = ""
            txtExpression.Enabled = False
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
            End If
            CmbPayHeadType.Enabled = False
            txtExpression.Enabled = False
        Else
            CmbPayHeadType.Enabled = True
            txtExpression.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' String (Built In) is kept for built-in heads; for any other head it is refused and reset to
    ''' Income. Blank (Input) clears and locks the formula and forces the three flag combos to No.
    ''' Any other type unlocks all of them.
    ''' </summary>
    Private Sub CmbPayHeadType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbPayHeadType.SelectedValueChanged
        If Trim(CmbPayHeadType.Text) = "String (Built In)" And Not IsBuiltInPH(cmbPayHeadID.Text) Then
            MsgBox("It's Resurved For Built In String Type Head.", vbCritical)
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
    ''' Validates the entry, rejects a sequence number already in the grid, checks a non-built-in
    ''' head's formula with IsExpressionRight, then writes the entry into the trailing blank row and
    ''' appends a new blank row.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim I As Byte

        ' Checks run in order and stop at the first failure, moving focus to that control; only a
        ' built-in head may have a blank formula.
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        ElseIf Trim(cmbPayHeadID.Text) = "" Then
            MsgBox("Pay Head ID Should Not Be Blank.", vbCritical)
            cmbPayHeadID.Focus()
            Exit Sub
        ElseIf Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", vbCritical)
            txtColumnWidth.Focus()
            Exit Sub
        ElseIf Not IsBuiltInPH(cmbPayHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", vbCritical)
            txtExpression.Focus()
            Exit Sub
        ElseIf Trim(CmbPayHeadType.Text) = "String (Built In)" And Not IsBuiltInPH(cmbPayHeadID.Text) Then
            MsgBox("It's Resurved For Built In String Type Head.", vbCritical)
            CmbPayHeadType.Text = "Income"
            CmbPayHeadType.Focus()
            Exit Sub
        End If

        For I = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(I, 5)) = Trim(txtSeqNo.Text) Then
                Exit For
            End If
        Next I
        If I < Grid.Rows Then
            MsgBox("Sequence Number Allready Exists.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        End If

        If Not IsBuiltInPH(cmbPayHeadID.Text) Then
            If Not (IsExpressionRight(txtExpression.Text)) Then
                MsgBox("Wrong Expression/Formula.", vbCritical)
                txtSeqNo.Focus()
                Exit Sub
            End If
        End If


        ' Row Rows - 1 is the blank entry row kept by SetGrid and by every append; the column
        ' numbers follow the header laid out in SetGrid.
        Grid.set_TextMatrix(Grid.Rows - 1, 5, Trim(txtSeqNo.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 6, Trim(cmbPayHeadID.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 7, Trim(txtPayHeadTitle.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 8, Trim(cmbPrintInPayBill.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 9, Trim(cmbPrintHeadTotal.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 10, Trim(cmbIsRoundOff.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 11, Trim(cmbEffectedOnShortAttendance.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 12, Trim(txtColumnWidth.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 13, Trim(CmbPayHeadType.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 14, Trim(cmbDueDrawn.Text))
        Grid.set_TextMatrix(Grid.Rows - 1, 15, Trim(txtExpression.Text))
        ' Appending a new blank row keeps exactly one empty row at the end, which cmdDelete,
        ' SaveData and MoveDown all rely on.
        Grid.Rows = Grid.Rows + 1
        ' Rebuilds the dropdowns so the new head appears in the pay head, distribution and pick
        ' lists.
        FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' The pay head ID is the row key here: the sequence number may change, but not to one held by
    ''' a row with a different ID. The String (Built In) check done by Add is not repeated.
    ''' </summary>
    Private Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        Dim I As Byte
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        ElseIf Trim(cmbPayHeadID.Text) = "" Then
            MsgBox("Pay Head ID Should Not Be Blank.", vbCritical)
            cmbPayHeadID.Focus()
            Exit Sub
        ElseIf Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", vbCritical)
            txtColumnWidth.Focus()
            Exit Sub
        ElseIf Not IsBuiltInPH(cmbPayHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", vbCritical)
            txtExpression.Focus()
            Exit Sub
        End If

        For I = 1 To Grid.Rows - 1
            ' Example: rows (1, BP) and (2, DA); changing DA to sequence 1 hits row 1, whose ID
            ' differs, and is refused; keeping 2 matches only DA's own row and passes.
            If Trim(Grid.get_TextMatrix(I, 5)) = Trim(txtSeqNo.Text) And Not (Trim(Grid.get_TextMatrix(I, 6)) = Trim(cmbPayHeadID.Text)) Then
                Exit For
            End If
        Next I
        If I < Grid.Rows Then
            MsgBox("Sequence Number Allready Exists.", vbCritical)
            txtSeqNo.Focus()
            Exit Sub
        End If


        If Not IsBuiltInPH(cmbPayHeadID.Text) Then
            If Not (IsExpressionRight(txtExpression.Text)) Then
                MsgBox("Wrong Expression/Formula.", vbCritical)
                txtSeqNo.Focus()
                Exit Sub
            End If
        End If
        ' Overwrites the first row whose ID matches; when no row has this ID, the grid is left
        ' unchanged.
        For I = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(I, 6)) = Trim(cmbPayHeadID.Text) Then
                Grid.set_TextMatrix(I, 5, Trim(txtSeqNo.Text))
                Grid.set_TextMatrix(I, 6, Trim(cmbPayHeadID.Text))
                Grid.set_TextMatrix(I, 7, Trim(txtPayHeadTitle.Text))
                Grid.set_TextMatrix(I, 8, Trim(cmbPrintInPayBill.Text))
                Grid.set_TextMatrix(I, 9, Trim(cmbPrintHeadTotal.Text))
                Grid.set_TextMatrix(I, 10, Trim(cmbIsRoundOff.Text))
                Grid.set_TextMatrix(I, 11, Trim(cmbEffectedOnShortAttendance.Text))
                Grid.set_TextMatrix(I, 12, Trim(txtColumnWidth.Text))
                Grid.set_TextMatrix(I, 13, Trim(CmbPayHeadType.Text))
                Grid.set_TextMatrix(I, 14, Trim(cmbDueDrawn.Text))
                Grid.set_TextMatrix(I, 15, Trim(txtExpression.Text))
                Exit For
            End If
        Next I
        FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Removes the first data row whose sequence number equals txtSeqNo; the loop stops at Rows -
    ''' 2, so the trailing blank row is never removed. The entry fields are cleared only when a row
    ''' was removed, and cmbPayHeadID and cmbDueDrawn keep their text.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim I As Byte
        For I = 1 To Grid.Rows - 2
            If Trim(Grid.get_TextMatrix(I, 5)) = Trim(txtSeqNo.Text) Then
                Grid.RemoveItem(I)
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
        Next I
        FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the pay head lists: cmbPayHeadID gets the built-in heads and then each grid head
    ''' that IsBuiltInPH does not report as built in. The eight distribution combos and
    ''' cmbPickPayHeadID get grid heads whose type is neither Blank (Input) nor String (Built In).
    ''' </summary>
    Private Sub FillDataInPHID()
        Dim I As Integer
        Dim strNetAmtHeadID, strDistIncomeTaxHID, strDistGPFHID, strDistCashHID, strDistEduCess, strDistTotTax, strDistEPF, strDistNPS As String
        ' The current distribution choices are saved before their lists are cleared and written
        ' back at the end, so the choices survive the rebuild.
        strNetAmtHeadID = cmbNetAmtHeadID.Text
        strDistIncomeTaxHID = cmbDistIncomeTax.Text
        strDistGPFHID = cmbDistGPF.Text
        strDistCashHID = cmbDistCash.Text
        strDistEduCess = cmbDistEduCess.Text
        strDistTotTax = CmbDistTotTax.Text
        strDistEPF = cmbDistEPF.Text
        strDistNPS = cmbDistNPS.Text
        cmbPayHeadID.Items.Clear()
        ' Indices run from 0 to UBound - 1, so the element at UBound itself is not added.
        For I = 0 To UBound(G__BuiltPayHeads) - 1
            cmbPayHeadID.Items.Add(G__BuiltPayHeads(I).PayHeadID)
        Next I
        cmbNetAmtHeadID.Items.Clear()
        cmbDistIncomeTax.Items.Clear()
        cmbDistGPF.Items.Clear()
        cmbDistCash.Items.Clear()
        cmbDistEduCess.Items.Clear()
        CmbDistTotTax.Items.Clear()
        cmbDistEPF.Items.Clear()
        cmbDistNPS.Items.Clear()
        For I = 1 To Grid.Rows - 1
            If Not (Trim(Grid.get_TextMatrix(I, 6)) = "") And Not IsBuiltInPH(Grid.get_TextMatrix(I, 6)) Then
                cmbPayHeadID.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
            End If
            If Not (Trim(Grid.get_TextMatrix(I, 6)) = "") And Not Trim(Grid.get_TextMatrix(I, 13)) = "Blank (Input)" And Not Trim(Grid.get_TextMatrix(I, 13)) = "String (Built In)" Then
                cmbNetAmtHeadID.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
                cmbDistIncomeTax.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
                cmbDistGPF.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
                cmbDistCash.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
                cmbDistEduCess.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
                CmbDistTotTax.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
                cmbDistEPF.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
                cmbDistNPS.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
            End If
        Next I

        For I = 1 To Grid.Rows - 1
            cmbPickPayHeadID.Items.Clear()
        Next I

        For I = 1 To Grid.Rows - 1
            If Not (Trim(Grid.get_TextMatrix(I, 6)) = "") And Not Trim(Grid.get_TextMatrix(I, 13)) = "Blank (Input)" And Not Trim(Grid.get_TextMatrix(I, 13)) = "String (Built In)" Then
                cmbPickPayHeadID.Items.Add(Trim(Grid.get_TextMatrix(I, 6)))
            End If
        Next I

        cmbNetAmtHeadID.Text = strNetAmtHeadID
        cmbDistIncomeTax.Text = strDistIncomeTaxHID
        cmbDistGPF.Text = strDistGPFHID
        cmbDistCash.Text = strDistCashHID
        cmbDistEduCess.Text = strDistEduCess
        CmbDistTotTax.Text = strDistTotTax
        cmbDistEPF.Text = strDistEPF
        cmbDistNPS.Text = strDistNPS
    End Sub

    ''' <summary>
    ''' Saves in whatever mode byteOperation holds: 1 after a new ID, 2 after a load.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Deletion uses the same SaveData path in mode 3, which deletes the format's rows from both
    ''' tables and inserts nothing. SaveData sets the mode back to 2 when Delete permission is
    ''' missing or the user declines.
    ''' </summary>
    Private Sub cmdDeletePayRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeletePayRule.Click
        byteOperation = 3
        txtOperation.Text = "DELETE"
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        cmbArrearFormatID.Text = ""
        ExitPoint()
    End Sub
    ''' <summary>
    ''' The header row is made taller. In FormatString the pipes separate the 16 captions, the first
    ''' five empty, and '&lt;' left-aligns a column. Columns 0-4 get width 0 and stay hidden.
    ''' Columns 5-15 hold sequence number, ID, title, four Yes/No flags, column width, type label,
    ''' Due/Drawn and formula, the layout every other method indexes by number.
    ''' </summary>
    Private Sub SetGrid()
        Grid.Clear()

        Grid.set_RowHeight(0, 700)
        Grid.Rows = 2
        Grid.FormatString = "|||||Seq. No.|<Pay Head ID|<Pay Head Title|<Print In Pay Bill|<Print Head Total|<Round Off|<Effected On Attendance|<Column Width|<Pay Head Type|<Due/Drawn|<Expression/Formula"
        Grid.set_ColWidth(0, 0)
        Grid.set_ColWidth(1, 0)
        Grid.set_ColWidth(2, 0)
        Grid.set_ColWidth(3, 0)
        Grid.set_ColWidth(4, 0)
        Grid.set_ColWidth(5, 500)
        Grid.set_ColWidth(6, 2000)
        Grid.set_ColWidth(7, 2500)
        Grid.set_ColWidth(8, 1100)
        Grid.set_ColWidth(9, 1100)
        Grid.set_ColWidth(10, 1100)
        Grid.set_ColWidth(11, 1100)
        Grid.set_ColWidth(12, 1100)
        Grid.set_ColWidth(13, 1100)
        Grid.set_ColWidth(14, 1100)
        Grid.set_ColWidth(15, 6500)
        ' Leaves row 1, column 7 as the current cell.
        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
    End Sub
    Private Sub SetDataInGrid(ByVal strPayRuleID As String)
        Dim MyConLocal As New OleDbConnection
        Dim cmdGetGridInfo As OleDbCommand
        Dim drGetGridInfo As OleDbDataReader
        Dim I As Byte
        Dim strTemp As String

        'Open the database
        MyConLocal.ConnectionString = ConString
        MyConLocal.Open()

        'Execute a SQL Statement and fill the grid with the pay heads of the format
        I = 1
        cmdGetGridInfo = New OleDbCommand("Select ArrearFormatID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Due_Drawn,Expression From PS_ArrearBillSetting Where ArrearFormatID=? Order By PH_SeqNo", MyConLocal)
        cmdGetGridInfo.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
        drGetGridInfo = cmdGetGridInfo.ExecuteReader

        While (drGetGridInfo.Read)
            ' PH_SeqNo is read with GetByte and ColumnWidth with GetInt64, so these columns must
            ' come back as those types or the read throws.
            Grid.set_TextMatrix(I, 5, CStr(drGetGridInfo.GetByte(3)))
            Grid.set_TextMatrix(I, 6, drGetGridInfo.GetString(1))
            Grid.set_TextMatrix(I, 7, drGetGridInfo.GetString(2))
            ' Stored flags are Y/N; anything other than Y after trimming shows as No.
            Grid.set_TextMatrix(I, 8, CStr(IIf(Trim(drGetGridInfo.GetString(4)) = "Y", "Yes", "No")))
            Grid.set_TextMatrix(I, 9, CStr(IIf(Trim(drGetGridInfo.GetString(5)) = "Y", "Yes", "No")))
            Grid.set_TextMatrix(I, 10, CStr(IIf(Trim(drGetGridInfo.GetString(6)) = "Y", "Yes", "No")))
            Grid.set_TextMatrix(I, 11, CStr(IIf(Trim(drGetGridInfo.GetString(7)) = "Y", "Yes", "No")))
            Grid.set_TextMatrix(I, 12, CStr(drGetGridInfo.GetInt64(8)))
            ' The type code maps to the label used in CmbPayHeadType, and an unknown code gives an
            ' empty label. SaveData maps the labels back to the same codes.
            strTemp = ""
            If Trim(drGetGridInfo.GetString(9)) = "NI_" Then
                strTemp = "Income"
            ElseIf Trim(drGetGridInfo.GetString(9)) = "ND_" Then
                strTemp = "Deduction"
            ElseIf Trim(drGetGridInfo.GetString(9)) = "NS_" Then
                strTemp = "Sum Type"
            ElseIf Trim(drGetGridInfo.GetString(9)) = "NV_" Then
                strTemp = "Variable Type"
            ElseIf Trim(drGetGridInfo.GetString(9)) = "SB_" Then
                strTemp = "Blank (Input)"
            ElseIf Trim(drGetGridInfo.GetString(9)) = "S__" Then
                strTemp = "String (Built In)"
            End If
            Grid.set_TextMatrix(I, 13, strTemp)
            Grid.set_TextMatrix(I, 14, drGetGridInfo.GetString(10))
            Grid.set_TextMatrix(I, 15, drGetGridInfo.GetString(11))
            Grid.Rows = Grid.Rows + 1
            I = I + 1
        End While

        drGetGridInfo.Close()
        MyConLocal.Close()
        cmdGetGridInfo = Nothing
        drGetGridInfo = Nothing

        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
    End Sub
    ''' <summary>
    ''' Both ID combos are blanked before Close, so if their lost-focus handlers run during closing
    ''' they find blank text and return without a lookup.
    ''' </summary>
    Private Sub ExitPoint()
        cmbArrearFormatID.Text = ""
        cmbPayHeadID.Text = ""
        Close()
    End Sub

    ''' <summary>
    ''' Checks permission for the mode, validates the head fields and that the grid holds a pay
    ''' head, and asks for confirmation. It then rewrites the format in one transaction: both
    ''' tables' rows for the ID are deleted, and in new or modify mode the grid rows and a fresh
    ''' head row are inserted, so modify works as delete and reinsert.
    ''' </summary>
    Private Sub SaveData()
        Dim cmdSaveData As OleDbCommand
        Dim myTrans As OleDbTransaction
        Dim MyCon As Object
        Dim I As Integer
        Dim strPHType As String
        Dim blnFound As Boolean

        ' Missing Delete permission also drops the mode back to modify; mode 5 returns without
        ' saving.
        If Perm.AddNew <> "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to set the arrear bill.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Modify <> "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify arrear bill setting.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Delete <> "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete arrear bill setting.", MsgBoxStyle.Information)
            byteOperation = 2
            Exit Sub
        ElseIf byteOperation = 5 Then
            Exit Sub
        End If

        MyCon = New OleDbConnection
        MyCon.ConnectionString = ConString
        MyCon.Open()

        If Trim(cmbArrearFormatID.Text) = "" Then
            MsgBox("Arrear Format ID Should Not Be Blank.", vbCritical)
            cmbArrearFormatID.Focus()
            MyCon.Close()
            Exit Sub
        ElseIf Not (Trim(UCase(Mid(cmbArrearFormatID.Text, 1, 2))) = "DA" Or Trim(UCase(Mid(cmbArrearFormatID.Text, 1, 2))) = "PA") Then
            MsgBox("Arrear Formmat ID should be started with 'DA' or 'PA'.", vbCritical)
            cmbArrearFormatID.Focus()
            MyCon.Close()
            Exit Sub
        ElseIf Trim(txtArrearBillTitle.Text) = "" Then
            MsgBox("Arrear Bill Title Should Not Be Blank.", vbCritical)
            txtArrearBillTitle.Focus()
            MyCon.Close()
            Exit Sub
        End If

        ' Any row with a nonblank ID in column 6 counts; the trailing blank row never does.
        blnFound = False
        For I = 1 To Grid.Rows - 1
            If Not (Trim(Grid.get_TextMatrix(I, 6)) = "") Then
                blnFound = True
            End If
        Next I

        If Not blnFound Then
            MsgBox("Must add some Pay Head in the Arrear Bill.", vbCritical)
            txtSeqNo.Focus()
            MyCon.Close()
            Exit Sub
        End If

        ' ShowQuit receives the mode; saving goes on only when the shared MYQUIT value is 1
        ' afterwards.
        ShowQuit(byteOperation)

        If MYQUIT = 1 Then
            myTrans = MyCon.BeginTransaction
            Try
                If byteOperation = 2 Or byteOperation = 1 Or byteOperation = 3 Then
                    ' The head row and then the detail rows are deleted on myTrans, so a failure
                    ' in a later insert rolls these deletes back too.
                    cmdSaveData = New System.Data.OleDb.OleDbCommand("Delete From PS_ArrearSettingHead Where ArrearFormatID=? ", MyCon)
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
                    cmdSaveData.Transaction = myTrans
                    cmdSaveData.ExecuteNonQuery()
                    cmdSaveData = Nothing

                    cmdSaveData = New System.Data.OleDb.OleDbCommand("Delete From PS_ArrearBillSetting Where ArrearFormatID=? ", MyCon)
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
                    cmdSaveData.Transaction = myTrans
                    cmdSaveData.ExecuteNonQuery()
                    cmdSaveData = Nothing
                End If

                If byteOperation = 1 Or byteOperation = 2 Then
                    ' Runs to Rows - 2, skipping the trailing blank row, and also skips rows with
                    ' a blank sequence number. Labels are turned back into Y/N flags and type
                    ' codes, the reverse of SetDataInGrid; an unknown type label stores an empty
                    ' code.
                    For I = 1 To Grid.Rows - 2
                        If Not (Trim(Grid.get_TextMatrix(I, 5)) = "") Then
                            cmdSaveData = New System.Data.OleDb.OleDbCommand("Insert Into PS_ArrearBillSetting (ArrearFormatID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Due_Drawn,Expression) Values(?,?,?,?,?,?,?,?,?,?,?,?)", MyCon)
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PayHeadID", Trim(Grid.get_TextMatrix(I, 6))))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PH_Title", Trim(Grid.get_TextMatrix(I, 7))))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PH_SeqNo", Trim(Grid.get_TextMatrix(I, 5))))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsPrintInPayBill", IIf(Trim(Grid.get_TextMatrix(I, 8)) = "Yes", "Y", "N")))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsPrintHeadTotal", IIf(Trim(Grid.get_TextMatrix(I, 9)) = "Yes", "Y", "N")))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsRoundOff", IIf(Trim(Grid.get_TextMatrix(I, 10)) = "Yes", "Y", "N")))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsEffectedOnAttendance", IIf(Trim(Grid.get_TextMatrix(I, 11)) = "Yes", "Y", "N")))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ColumnWidth", Trim(Grid.get_TextMatrix(I, 12))))
                            strPHType = ""
                            If Trim(Grid.get_TextMatrix(I, 13)) = "Income" Then
                                strPHType = "NI_"
                            ElseIf Trim(Grid.get_TextMatrix(I, 13)) = "Deduction" Then
                                strPHType = "ND_"
                            ElseIf Trim(Grid.get_TextMatrix(I, 13)) = "Sum Type" Then
                                strPHType = "NS_"
                            ElseIf Trim(Grid.get_TextMatrix(I, 13)) = "Variable Type" Then
                                strPHType = "NV_"
                            ElseIf Trim(Grid.get_TextMatrix(I, 13)) = "Blank (Input)" Then
                                strPHType = "SB_"
                            ElseIf Trim(Grid.get_TextMatrix(I, 13)) = "String (Built In)" Then
                                strPHType = "S__"
                            End If
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PHHeadType", Trim(strPHType)))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Due_Drawn", Trim(Grid.get_TextMatrix(I, 14))))
                            cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Expression", Trim(Grid.get_TextMatrix(I, 15))))
                            cmdSaveData.Transaction = myTrans
                            cmdSaveData.ExecuteNonQuery()
                        End If
                        cmdSaveData = Nothing
                    Next I

                    ' The head row goes in last, taking the distribution choices from the combos
                    ' rather than from the grid.
                    cmdSaveData = New System.Data.OleDb.OleDbCommand("Insert Into PS_ArrearSettingHead (ArrearFormatID,ArrearBillTitle,IsActive,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS) Values(?,?,?,?,?,?,?,?,?,?,?)", MyCon)
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillTitle", Trim(txtArrearBillTitle.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsActive", IIf(Trim(cmbIsActive.Text) = "Yes", "Y", "N")))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@NetAmtHeadID", Trim(cmbNetAmtHeadID.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistIncomeTaxHID", Trim(cmbDistIncomeTax.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistGPFHID", Trim(cmbDistGPF.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistCashHID", Trim(cmbDistCash.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistEduCess", Trim(cmbDistEduCess.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistTotTax", Trim(CmbDistTotTax.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistEPF", Trim(cmbDistEPF.Text)))
                    cmdSaveData.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistNPS", Trim(cmbDistNPS.Text)))
                    cmdSaveData.Transaction = myTrans
                    cmdSaveData.ExecuteNonQuery()
                    cmdSaveData = Nothing
                End If
                myTrans.Commit()
                MyCon.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", vbCritical)
                myTrans.Rollback()
                MyCon.Close()
            End Try
            ' Runs after either commit or rollback: this form is closed and
            ' ShowArrearBillSettingForm is called with 1.
            Me.Close()
            ShowArrearBillSettingForm(1)
        Else
            ' Declined: nothing is written, and a pending delete returns to modify mode.
            MyCon.Close()
            If byteOperation = 3 Then
                byteOperation = 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a stored format: the grid is cleared and refilled, the lists rebuilt from it, then the
    ''' head row read. Only if that row exists does the form enter modify mode and remember the ID.
    ''' The distribution combos are set after FillDataInPHID, so its restore of the old selections
    ''' does not overwrite them.
    ''' </summary>
    Private Sub PrintData(ByVal strArrearFormatID As String)
        Dim myCon As Object
        Dim cmdGetSetup As OleDbCommand
        Dim drGetSetup As OleDbDataReader

        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display the arrear bill setting.", MsgBoxStyle.Information)
            Exit Sub
        End If

        SetGrid()
        SetDataInGrid(strArrearFormatID)
        FillDataInPHID()

        myCon = New OleDbConnection
        myCon.ConnectionString = ConString
        myCon.Open()

        cmdGetSetup = New System.Data.OleDb.OleDbCommand("Select ArrearBillTitle,IsActive,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS From PS_ArrearSettingHead Where ArrearFormatID=?", myCon)
        cmdGetSetup.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearFormatID", strArrearFormatID))
        drGetSetup = cmdGetSetup.ExecuteReader
        If drGetSetup.Read Then
            byteOperation = 2
            txtOperation.Text = "MODIFY"
            strLoadedArrearFormatID = Trim(strArrearFormatID)

            txtArrearBillTitle.Text = Trim(drGetSetup.GetString(0))
            cmbIsActive.Text = IIf(Trim(drGetSetup.GetString(1)) = "Y", "Yes", "No")
            cmbNetAmtHeadID.Text = Trim(drGetSetup.GetString(2))
            cmbDistIncomeTax.Text = Trim(drGetSetup.GetString(3))
            cmbDistGPF.Text = Trim(drGetSetup.GetString(4))
            cmbDistCash.Text = Trim(drGetSetup.GetString(5))
            cmbDistEduCess.Text = Trim(drGetSetup.GetString(6))
            CmbDistTotTax.Text = Trim(drGetSetup.GetString(7))
            cmbDistEPF.Text = Trim(drGetSetup.GetString(8))
            cmbDistNPS.Text = Trim(drGetSetup.GetString(9))
        End If
        myCon.Close()
    End Sub

    ''' <summary>
    ''' Checks a formula by building a numeric string for JClass.Evaluate. The text is split at each
    ''' character IsOperator or IsParenthesis accepts; a digits token is kept, a token naming a
    ''' valid pay head is written as the current character position, anything else fails with a
    ''' message. A blank formula is accepted, and otherwise only whether Evaluate throws decides the
    ''' answer.
    ''' </summary>
    Private Function IsExpressionRight(ByVal strExp As String) As Boolean
        Dim curResult As Double
        Dim intStrLen As Integer, intCurPos As Integer
        Dim ObjParse As New JClass
        Dim strOutput As String, strTemporary As String
        If Trim(strExp) = "" Then Return True

        intStrLen = strExp.Length
        intCurPos = 1

        strOutput = ""
        strTemporary = ""
        While intCurPos <= intStrLen
            ' Characters gather in strOutput until an operator or parenthesis ends the token; that
            ' character is then appended after the token.
            If IsOperator(Mid(strExp, intCurPos, 1)) Or IsParenthesis(Mid(strExp, intCurPos, 1)) Then
                If IsStrDigits(strOutput) = True Then
                    strTemporary = Trim(strTemporary) & " " & Trim(strOutput) & " " & Mid(strExp, intCurPos, 1)
                Else
                    If IsValidLiteralInExpression(strOutput) Then
                        ' An empty token, as between ")" and "*", adds nothing but the operator
                        ' itself.
                        strTemporary = Trim(strTemporary) & " " & IIf(Trim(strOutput) = "", "", Str(intCurPos)) & " " & Mid(strExp, intCurPos, 1)
                    Else
                        ' An unknown literal raises a message and makes the formula invalid.
                        MsgBox(strOutput & " Not a valid literal.", vbCritical)
                        Return False
                    End If
                End If
                strOutput = ""
            Else
                strOutput = strOutput + Mid(strExp, intCurPos, 1)
            End If
            intCurPos = intCurPos + 1
        End While
        ' The last token has no operator after it, so it is handled after the loop; Mid at
        ' intCurPos = length + 1 gives an empty string. Example: "BP+10" with BP in the grid and
        ' "+" an operator gives "3 + 10 ", since BP ends at position 3, and Evaluate returns 13.
        If IsStrDigits(strOutput) = True Then
            strTemporary = Trim(strTemporary) & " " & Trim(strOutput) & " " & Mid(strExp, intCurPos, 1)
        Else
            If IsValidLiteralInExpression(strOutput) Then
                strTemporary = Trim(strTemporary) & " " & IIf(Trim(strOutput) = "", "", Str(intCurPos)) & " " & Mid(strExp, intCurPos, 1)
            Else
                MsgBox(strOutput & " Not a valid literal.", vbCritical)
                Return False
            End If
        End If

        Dim blnErrNotOccured As Boolean
        blnErrNotOccured = False
        ' Any exception from Evaluate makes the formula wrong; the computed value is not checked.
        Try
            curResult = ObjParse.Evaluate(strTemporary)
            blnErrNotOccured = True
        Catch ex As Exception
            blnErrNotOccured = False
        End Try
        Return blnErrNotOccured
    End Function

    ''' <summary>
    ''' A literal is valid when some grid row has it as pay head ID and its GetPHType code does not
    ''' start with "S", as S__ and SB_ do; a blank literal is valid as soon as the grid has a row
    ''' after the header.
    ''' </summary>
    Private Function IsValidLiteralInExpression(ByVal strLiteral As String) As Boolean
        Dim I As Integer
        Dim blnIsValidLiteral As Boolean

        blnIsValidLiteral = False
        For I = 1 To Grid.Rows - 1
            If (Trim(Grid.get_TextMatrix(I, 6)) = Trim(strLiteral) And Not (Mid(GetPHType(strLiteral), 1, 1) = "S")) Or Trim(strLiteral) = "" Then
                blnIsValidLiteral = True
                Exit For
            End If
        Next I
        IsValidLiteralInExpression = blnIsValidLiteral
    End Function

    ''' <summary>
    ''' Moves the current row up but never into the fixed header rows.
    ''' </summary>
    Private Sub MoveUp()
        If Grid.Row > Grid.FixedRows Then
            Grid.Row = Grid.Row - 1
        End If
    End Sub

    ''' <summary>
    ''' Stops at Rows - 2, the last data row, so the arrow keys never reach the trailing blank row.
    ''' </summary>
    Private Sub MoveDown()
        If Grid.Row < Grid.Rows - 2 Then
            Grid.Row = Grid.Row + 1
        End If
    End Sub

    ''' <summary>
    ''' Places TxtTemp over the current cell; the grid's cell measures are divided by 15 to match
    ''' the form's coordinate units.
    ''' </summary>
    Private Sub SetText()
        If Grid.Col >= Grid.FixedCols Then
            TxtTemp.Top = Grid.Top + Grid.CellTop / 15
            TxtTemp.Left = Grid.Left + Grid.CellLeft / 15
            TxtTemp.Width = Grid.CellWidth / 15
            TxtTemp.Height = Grid.CellHeight / 15
            TxtTemp.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Only the sequence number column (5) of a data row gets the overlay editor; any other cell,
    ''' including the blank last row, hides it. WantChange is raised while the cell text is copied
    ''' in, so TxtTemp_TextChanged does not write it back.
    ''' </summary>
    Private Sub Grid_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.EnterCell
        If Grid.Row >= Grid.FixedRows And Grid.Row < Grid.Rows - 1 And Grid.Col = 5 Then
            TxtTemp.Visible = True
        Else
            TxtTemp.Visible = False
        End If
        If TxtTemp.Visible Then
            SetText()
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

    ''' <summary>
    ''' Trims a cell's text when the cursor leaves it, except in the fixed columns.
    ''' </summary>
    Private Sub Grid_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.LeaveCell
        If Grid.Col >= Grid.FixedCols Then
            Grid.set_TextMatrix(Grid.Row, Grid.Col, Trim(Grid.get_TextMatrix(Grid.Row, Grid.Col)))
        End If
    End Sub
    ''' <summary>
    ''' True only while Grid_EnterCell loads TxtTemp from the grid; it blocks the write-back in
    ''' TxtTemp_TextChanged.
    ''' </summary>
    Private WantChange As Boolean
    ''' <summary>
    ''' Each change is copied at once into the current cell, so the grid already holds the edit when
    ''' the editor is hidden.
    ''' </summary>
    Private Sub TxtTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTemp.TextChanged
        If Not WantChange Then
            Grid.set_TextMatrix(Grid.Row, Grid.Col, TxtTemp.Text)
        End If
    End Sub

    ''' <summary>
    ''' Escape is let through unchanged. Other keys pass through GetDigit in unsigned-integer mode
    ''' when the column is past the fixed ones and the mode is not 5, and a key code left at 0 is
    ''' discarded.
    ''' </summary>
    Private Sub TxtTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTemp.KeyPress
        Dim keyascii As Short
        keyascii = Asc(e.KeyChar)
        If keyascii = 27 Then
        Else
            If Grid.Col > Grid.FixedCols And Not byteOperation = 5 Then
                GetDigit(TxtTemp.Text, keyascii, Mode.Unsignedint)
            End If
            e.KeyChar = Chr(keyascii)
            If keyascii = 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Up and Down arrows move the current grid row within the data rows.
    ''' </summary>
    Private Sub TxtTemp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTemp.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = 38 Then
            'Up arrow key 
            MoveUp()
        ElseIf KeyCode = 40 Then
            'Down arrow key
            MoveDown()
        End If
    End Sub

    ''' <summary>
    ''' Hides the overlay editor on scroll, since its place was fixed for the cell's old position.
    ''' </summary>
    Private Sub Grid_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grid.Scroll
        TxtTemp.Visible = False
    End Sub
End Class
