' Edits the footer columns stored for a GPF rule. Loading the form lists the distinct rule IDs
' found in PS_GPFRule. Choosing a rule that already has rows in PS_GPFFooterHeadSetting loads
' those rows into the grid and switches to MODIFY. The Add, Modify and Delete buttons change only
' the grid, in columns 5 to 11, with each row keyed by the head ID in column 6. Nothing reaches
' the database until SaveData, which deletes every row for the rule and then inserts the grid rows
' again, all in one transaction. byteOperation and exitFlag are form state shared by these
' handlers, and FillDataInPHID rebuilds both head combos after each grid change.
Imports ADODB
Imports IntactJpackage
Imports System.Text
Imports System.Data.OleDb

Public Class frmFooterSettingGPFRegister

    ''' <summary>
    ''' Mode code read by SaveData and passed to ShowQuit: 1 is NEW, 2 is MODIFY and 3 is DELETE,
    ''' while 5 makes SaveData return without doing anything.
    ''' </summary>
    Public byteOperation As Byte
    ''' <summary>
    ''' SaveData, PrintData and the rule check compare its Display, AddNew, Modify and Delete values
    ''' with "Y".
    ''' </summary>
    Dim Perm As New PermissionOnCCC(700)
    ''' <summary>
    ''' Set by ExitPoint and by a refused display check, so that the rule lookup on lost focus is
    ''' skipped while the form is closing.
    ''' </summary>
    Private exitFlag As Boolean

    Private Sub frmFooterSettingGPFRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim CON As New OleDb.OleDbConnection
        CON.ConnectionString = ConString
        CON.Open()
        Me.MdiParent = MDIParent1

        Dim CmdGPFRuleID As OleDb.OleDbCommand
        Dim dataGPFRuleID As OleDbDataReader

        'Note:-Fill Data In GPF Footer Head ID.
        FillDataInPHID()

        'Note:-Fill GPF Rule ID in the respective Combo Box.
        CmdGPFRuleID = New OleDbCommand("Select Distinct GPFRuleID From PS_GPFRule", CON)
        dataGPFRuleID = CmdGPFRuleID.ExecuteReader
        Do While dataGPFRuleID.Read
            cmbGPFRuleID.Items.Add(Trim(dataGPFRuleID.GetString(0)))
        Loop
        CmdGPFRuleID = Nothing

        'Note:-Initially set  All button enable disable property.
        byteOperation = 1
        txtOperation.Text = "NEW"
        cmdAdd.Enabled = True
        cmdModify.Enabled = False
        cmdDelete.Enabled = False


        'Note:-Initially set the Print in GPF Register.
        cmbPrintInGPFRegister.Text = "Yes"
        cmbColumnAllignment.Text = "No"

        'Note:-Initially set the Grid Column width and Caption.
        SetGrid()
        CON.Close()
        exitFlag = False
    End Sub

    Private Sub frmFooterSettingGPFRegister_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Esc closes the form, and Enter is turned into Tab so that it moves to the next control.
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

    Private Sub cmbGPFRuleID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFRuleID.LostFocus
        ' The SelectedValueChanged handler runs the same check without this guard.
        If Not exitFlag Then CheckExistanceOfGPFRuleID()
    End Sub

    Private Sub cmbGPFRuleID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFRuleID.SelectedValueChanged
        CheckExistanceOfGPFRuleID()
    End Sub

    ''' <summary>
    ''' When the typed rule already has footer rows, PrintData loads them and sets MODIFY. Otherwise
    ''' the form returns to NEW with whatever is already in the grid. A blank rule does nothing.
    ''' </summary>
    Private Sub CheckExistanceOfGPFRuleID()
        If Trim(cmbGPFRuleID.Text) <> "" Then
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to display G.P.F Footer setting.", MsgBoxStyle.Information)
                ' The refusal does not stop the lookup below, but PrintData repeats the permission
                ' check and refuses to load.
                exitFlag = True
            End If
            If IsExistStrValue("PS_GPFFooterHeadSetting", "GPFRuleID", cmbGPFRuleID.Text) Then
                PrintData(cmbGPFRuleID.Text)
            Else
                byteOperation = 1
                txtOperation.Text = "NEW"
            End If
        End If
    End Sub

    Private Sub cmbGPFHeadID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFHeadID.SelectedValueChanged
        CheckPHIDInGrid()
    End Sub

    Private Sub cmbGPFHeadID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFHeadID.LostFocus
        CheckPHIDInGrid()
    End Sub

    ''' <summary>
    ''' Looks for the grid row whose head ID matches the combo and copies that row's columns 5 to 11
    ''' into the editors, so that Modify and Delete act on an existing row.
    ''' </summary>
    Private Sub CheckPHIDInGrid()
        Dim i As Byte

        For i = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(i, 6)) = Trim(cmbGPFHeadID.Text) Then
                txtSeqNo.Text = Trim(Grid.get_TextMatrix(i, 5))
                txtGPFHeadTitle.Text = Trim(Grid.get_TextMatrix(i, 7))
                cmbPrintInGPFRegister.Text = Trim(Grid.get_TextMatrix(i, 8))
                cmbColumnAllignment.Text = Trim(Grid.get_TextMatrix(i, 9))
                txtColumnWidth.Text = Trim(Grid.get_TextMatrix(i, 10))
                txtExpression.Text = Trim(Grid.get_TextMatrix(i, 11))
                cmdAdd.Enabled = False
                cmdModify.Enabled = True
                cmdDelete.Enabled = True
                Exit For
            End If
        Next i

        ' When no row matches, the For loop runs to its end and leaves i equal to Grid.Rows. For
        ' example, with 4 rows the loop tries rows 1 to 3 and exits with i = 4, which enables only
        ' Add.
        If i >= Grid.Rows Then
            cmdAdd.Enabled = True
            cmdModify.Enabled = False
            cmdDelete.Enabled = False
        End If

        ' Built-in heads take no expression, so the field is cleared and locked for them.
        If IsBuiltInGPFFooterHead(cmbGPFHeadID.Text) Then
            txtExpression.Text = ""
            txtExpression.Enabled = False
        Else
            txtExpression.Enabled = True
        End If

    End Sub

    Private Sub chkBlankHead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBlankHead.CheckedChanged
        If chkBlankHead.Checked Then
            ' IsExpressionRight accepts this marker as it stands, without evaluating it.
            txtExpression.Text = "<Blank Head>"
        Else
            txtExpression.Text = ""
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim i As Byte
        ' The checks run in order, and only the first failure is reported and focused. An
        ' expression is required only for heads that are not built in.
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
        ElseIf Trim(cmbGPFHeadID.Text) = "" Then
            MsgBox("GPF Footer Head ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbGPFHeadID.Focus()
        ElseIf Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", MsgBoxStyle.Critical)
            txtColumnWidth.Focus()
        ElseIf Not IsBuiltInGPFFooterHead(cmbGPFHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", MsgBoxStyle.Critical)
            txtExpression.Focus()
        Else
            ' A sequence number may appear only once in the grid. The match uses trimmed text, so
            ' "1" and "01" count as different numbers.
            For i = 1 To Grid.Rows - 1
                If Trim(Grid.get_TextMatrix(i, 5)) = Trim(txtSeqNo.Text) Then
                    Exit For
                End If
            Next i
            If i < Grid.Rows Then
                MsgBox("Sequence Number Allready Exists.", MsgBoxStyle.Critical)
                txtSeqNo.Focus()
                Exit Sub
            End If

            ' Built-in heads skip formula checking, just as they skip the blank-expression rule
            ' above.
            If Not IsBuiltInGPFFooterHead(cmbGPFHeadID.Text) Then
                'Note:-Check Expression or formula validation.
                If Not IsExpressionRight(txtExpression.Text) Then
                    MsgBox("Wrong Expression/Formula.", MsgBoxStyle.Critical)
                    txtSeqNo.Focus()
                    Exit Sub
                End If
            End If

            ' The new entry goes into the last row, which is always the blank row. Adding one row
            ' afterwards keeps a blank row at the end; for example, 3 rows become 4, with the
            ' entry in row 2 and row 3 left blank.
            Grid.set_TextMatrix(Grid.Rows - 1, 5, Trim(txtSeqNo.Text))
            Grid.set_TextMatrix(Grid.Rows - 1, 6, Trim(cmbGPFHeadID.Text))
            Grid.set_TextMatrix(Grid.Rows - 1, 7, Trim(txtGPFHeadTitle.Text))
            Grid.set_TextMatrix(Grid.Rows - 1, 8, Trim(cmbPrintInGPFRegister.Text))
            Grid.set_TextMatrix(Grid.Rows - 1, 9, Trim(cmbColumnAllignment.Text))
            Grid.set_TextMatrix(Grid.Rows - 1, 10, Trim(txtColumnWidth.Text))
            Grid.set_TextMatrix(Grid.Rows - 1, 11, Trim(txtExpression.Text))

            Grid.Rows = Grid.Rows + 1
            ' Refreshing the combos lets a new custom head appear in the head list and in the
            ' pickup list.
            FillDataInPHID()
            txtSeqNo.Focus()
        End If
    End Sub

    Private Sub cmdModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        Dim i As Byte
        If Trim(txtSeqNo.Text) = "" Then
            MsgBox("Sequence Number Should Not Be Blank.", MsgBoxStyle.Critical)
            txtSeqNo.Focus()
        ElseIf Trim(cmbGPFHeadID.Text) = "" Then
            MsgBox("GPF Footer Head ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbGPFHeadID.Focus()
        ElseIf Trim(txtColumnWidth.Text) = "" Then
            MsgBox("Column Width Should Not Be Blank.", MsgBoxStyle.Critical)
            txtColumnWidth.Focus()
        ElseIf Not IsBuiltInGPFFooterHead(cmbGPFHeadID.Text) And Trim(txtExpression.Text) = "" Then
            MsgBox("Expression Should Not Be Blank.", MsgBoxStyle.Critical)
            txtExpression.Focus()
        Else
            ' Only a row with a different head ID counts as a clash, so the row being edited may
            ' keep its own sequence number.
            For i = 1 To Grid.Rows - 1
                If Trim(Grid.get_TextMatrix(i, 5)) = Trim(txtSeqNo.Text) And Trim(Grid.get_TextMatrix(i, 6)) <> Trim(cmbGPFHeadID.Text) Then
                    Exit For
                End If
            Next i
            If i < Grid.Rows Then
                MsgBox("Sequence Number Allready Exists.", MsgBoxStyle.Critical)
                txtSeqNo.Focus()
                Exit Sub
            End If

            If Not IsBuiltInGPFFooterHead(cmbGPFHeadID.Text) Then
                'Note:-Check Expression or formula validation.
                If Not IsExpressionRight(txtExpression.Text) Then
                    MsgBox("Wrong Expression/Formula.", MsgBoxStyle.Critical)
                    txtSeqNo.Focus()
                    Exit Sub
                End If
            End If

            'Note:-Data Modify In Grid.
            For i = 1 To Grid.Rows - 1
                If Trim(Grid.get_TextMatrix(i, 6)) = Trim(cmbGPFHeadID.Text) Then
                    Grid.set_TextMatrix(i, 5, Trim(txtSeqNo.Text))
                    Grid.set_TextMatrix(i, 6, Trim(cmbGPFHeadID.Text))
                    Grid.set_TextMatrix(i, 7, Trim(txtGPFHeadTitle.Text))
                    Grid.set_TextMatrix(i, 8, Trim(cmbPrintInGPFRegister.Text))
                    Grid.set_TextMatrix(i, 9, Trim(cmbColumnAllignment.Text))
                    Grid.set_TextMatrix(i, 10, Trim(txtColumnWidth.Text))
                    Grid.set_TextMatrix(i, 11, Trim(txtExpression.Text))
                    Exit For
                End If
            Next i

            FillDataInPHID()
            txtSeqNo.Focus()
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim i As Byte
        ' Only the first row with this head ID is removed. Rows below it move up and the trailing
        ' blank row stays. The database is unchanged until Save.
        For i = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(i, 6)) = Trim(cmbGPFHeadID.Text) Then
                Grid.RemoveItem(i)
                txtSeqNo.Text = ""
                txtGPFHeadTitle.Text = ""
                cmbPrintInGPFRegister.Text = ""
                cmbColumnAllignment.Text = ""
                txtColumnWidth.Text = ""
                txtExpression.Text = ""
                Exit For
            End If
        Next i

        FillDataInPHID()
        txtSeqNo.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds both combos from the current grid. The head list shows the built-in heads and then
    ''' the custom heads in the grid; built-in heads found in the grid are left out there because
    ''' they are already listed.
    ''' </summary>
    Private Sub FillDataInPHID()
        Dim IDX As Integer = 0

        cmbGPFHeadID.Items.Clear()

        For IDX = 0 To UBound(G__BuiltGPFFooterHeads) - 1
            cmbGPFHeadID.Items.Add(G__BuiltGPFFooterHeads(IDX).GPFFooterHeadID)
        Next IDX

        For IDX = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(IDX, 6)) <> "" And Not IsBuiltInGPFFooterHead(Grid.get_TextMatrix(IDX, 6)) Then
                cmbGPFHeadID.Items.Add(Trim(Grid.get_TextMatrix(IDX, 6)))
            End If
        Next IDX

        'Note:-Fill Data In cmbPickGPFHeadID Combo Box of Pickup Component.
        cmbPickGPFHeadID.Items.Clear()
        For IDX = 1 To Grid.Rows - 1
            If Trim(Grid.get_TextMatrix(IDX, 6)) <> "" And Trim(Grid.get_TextMatrix(IDX, 6)) <> "<Blank Head>" Then
                cmbPickGPFHeadID.Items.Add(Trim(Grid.get_TextMatrix(IDX, 6)))
            End If
        Next IDX
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmdDeletePayRule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeletePayRule.Click
        ' If SaveData refuses the delete or the user declines it, SaveData sets the mode back to
        ' 2.
        byteOperation = 3
        txtOperation.Text = "DELETE"
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ' With the rule text cleared, any rule check that runs while the form closes finds it
        ' blank and does nothing.
        cmbGPFRuleID.Text = ""
        ExitPoint()
    End Sub

    Private Sub SetGrid()
        'Note:-Clean Data SideBar Grid ans set it's properties.
        Grid.Clear()

        'Note:-Set Formatting String In Pay Parameters.
        Grid.set_RowHeight(0, 600)
        ' Two rows give the header plus one blank input row. Columns 0 to 4 get zero width and are
        ' not used for data; the "<" in the format string left-aligns those captions.
        Grid.Rows = 2
        Grid.FormatString = "|||||Seq. No.|<GPF Footer Head ID|<GPF Footer Head Title|<Print In GPF Register|<Column Allignment|<Column Width|<Expressin/Formula"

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
        Grid.set_ColWidth(11, 6500)

        ' Leaves the current cell at row 1, column 7.
        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
    End Sub

    ''' <summary>
    ''' Must run right after SetGrid, while the grid has 2 rows. Each record fills row Row, and a
    ''' blank row is then appended, so N records leave N + 2 rows with the last one blank. The query
    ''' filters on the trimmed combo text and orders rows by sequence number.
    ''' </summary>
    Private Sub SetDataInGrid(ByVal strPayRuleID As String)
        Dim CON As New OleDb.OleDbConnection
        CON.ConnectionString = ConString
        CON.Open()
        Dim Row As Byte = 1
        Dim cmdGetData As New OleDb.OleDbCommand("Select GPFRuleID,GPFFooterHeadID,GPFFooterHead_Title,GPFFooterHead_SeqNo,IsPrintInGPGRegister,ColumnAllignment,ColumnWidth,Expression From PS_GPFFooterHeadSetting Where GPFRuleID=? Order By GPFFooterHead_SeqNo", CON)
        cmdGetData.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(cmbGPFRuleID.Text)))
        Dim dataGetData As OleDb.OleDbDataReader = cmdGetData.ExecuteReader
        Do While dataGetData.Read
            ' The sequence number is read as a byte and the width as a 64-bit integer, so the
            ' column types must match. A stored "Y" is shown as "Yes" and any other value as "No".
            Grid.set_TextMatrix(Row, 5, CStr(dataGetData.GetByte(3)))
            Grid.set_TextMatrix(Row, 6, dataGetData.GetString(1))
            Grid.set_TextMatrix(Row, 7, dataGetData.GetString(2))
            Grid.set_TextMatrix(Row, 8, CStr(IIf(Trim(dataGetData.GetString(4)) = "Y", "Yes", "No")))
            Grid.set_TextMatrix(Row, 9, dataGetData.GetString(5))
            Grid.set_TextMatrix(Row, 10, CStr(dataGetData.GetInt64(6)))
            Grid.set_TextMatrix(Row, 11, dataGetData.GetString(7))
            Grid.Rows = Grid.Rows + 1
            Row += 1
        Loop
        dataGetData.Close()
        CON.Close()
        cmdGetData = Nothing
        dataGetData = Nothing
        Grid.Row = 1
        Grid.Col = 8
        Grid.Col = 7
    End Sub

    ''' <summary>
    ''' exitFlag is set before Close so that the LostFocus event raised during closing does not look
    ''' the rule up again.
    ''' </summary>
    Private Sub ExitPoint()
        exitFlag = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Permission is checked for the current mode first, and a refused delete drops back to MODIFY.
    ''' Next come the rule-ID check and the check for at least one grid row with a head ID. The
    ''' changes are then written only when MYQUIT is 1 after ShowQuit.
    ''' </summary>
    Private Sub SaveData()
        If Not Perm.AddNew = "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to set G.P.F. footer.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not Perm.Modify = "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify G.P.F. footer.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not Perm.Delete = "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete G.P.F. footer.", MsgBoxStyle.Information)
            byteOperation = 2
            Exit Sub
        ElseIf byteOperation = 5 Then
            Exit Sub
        End If

        Dim CON As New OleDb.OleDbConnection
        CON.ConnectionString = ConString
        CON.Open()

        Dim CMD As OleDb.OleDbCommand
        Dim TR As OleDb.OleDbTransaction


        Dim row As Integer
        Dim blnIsBlankData As Boolean

        If Trim(cmbGPFRuleID.Text) = "" Then
            MsgBox("GPF Rule ID Should Not Be Blank.", MsgBoxStyle.Critical)
            cmbGPFRuleID.Focus()
            CON.Close()
            Exit Sub
        Else
            blnIsBlankData = False
            ' A row counts as data when its head ID is not blank; a grid holding only the trailing
            ' blank row fails here.
            For row = 1 To Grid.Rows - 1
                If Trim(Grid.get_TextMatrix(row, 6)) <> "" Then
                    blnIsBlankData = True
                End If
            Next row
            If Not blnIsBlankData Then
                MsgBox("Must add some GPF Footer Heads in the GPF Register.", MsgBoxStyle.Critical)
                txtSeqNo.Focus()
                CON.Close()
                Exit Sub
            End If
        End If

        ShowQuit(byteOperation)

        If MYQUIT = 1 Then
            TR = CON.BeginTransaction
            Try
                ' Every mode starts by deleting all rows for the rule, so saving replaces the
                ' whole set rather than merging. DELETE stops after this step.
                If byteOperation = 2 Or byteOperation = 1 Or byteOperation = 3 Then
                    CMD = New OleDb.OleDbCommand("Delete From PS_GPFFooterHeadSetting Where GPFRuleID=? ", CON)
                    CMD.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(cmbGPFRuleID.Text)))
                    CMD.Transaction = TR
                    CMD.ExecuteNonQuery()
                    CMD = Nothing
                End If
                If byteOperation = 1 Or byteOperation = 2 Then
                    ' Stopping at Rows - 2 skips the trailing blank row. For example, with 5 rows,
                    ' rows 1 to 3 are inserted. Rows with a blank sequence number are skipped as
                    ' well.
                    For row = 1 To Grid.Rows - 2
                        If Trim(Grid.get_TextMatrix(row, 5)) <> "" Then
                            CMD = New OleDb.OleDbCommand("Insert Into PS_GPFFooterHeadSetting (GPFRuleID,GPFFooterHeadID,GPFFooterHead_Title,GPFFooterHead_SeqNo,IsPrintInGPGRegister,ColumnAllignment,ColumnWidth,Expression) Values(?,?,?,?,?,?,?,?)", CON)
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(cmbGPFRuleID.Text)))
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@GPFFooterHeadID", Trim(Grid.get_TextMatrix(row, 6))))
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@GPFFooterHead_Title", Trim(Grid.get_TextMatrix(row, 7))))
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@GPFFooterHead_SeqNo", Trim(Grid.get_TextMatrix(row, 5))))
                            ' The grid's "Yes" is stored as "Y" and any other value as "N". The
                            ' sequence number and width are sent as trimmed text.
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@IsPrintInGPGRegister", IIf(Trim(Grid.get_TextMatrix(row, 8)) = "Yes", "Y", "N")))
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@ColumnAllignment", Trim(Grid.get_TextMatrix(row, 9))))
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@ColumnWidth", Trim(Grid.get_TextMatrix(row, 10))))
                            CMD.Parameters.Add(New OleDb.OleDbParameter("@Expression", Trim(Grid.get_TextMatrix(row, 11))))
                            CMD.Transaction = TR
                            CMD.ExecuteNonQuery()
                        End If
                        CMD = Nothing
                    Next row
                End If
                TR.Commit()
                CON.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                TR.Rollback()
                CON.Close()
            End Try
            ' Whether the commit or the rollback ran, the form closes and
            ' ShowGPFFooterHeadSettingForm(1) is called.
            Me.Close()
            ShowGPFFooterHeadSettingForm(1)
        Else
            ' Suppose if the operation is DELETE and user says NO
            ' then go back to the Modify State
            If byteOperation = 3 Then
                byteOperation = 2
            End If
            CON.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resets the grid before loading so that rows from a previously chosen rule do not remain. It
    ''' then rebuilds the combos and switches to MODIFY, so Save replaces the stored rows.
    ''' </summary>
    Private Sub PrintData(ByVal strGPFRuleID As String)
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display the Pay Rule setting.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim CON As New OleDb.OleDbConnection
        CON.ConnectionString = ConString
        CON.Open()

        If Not Trim(cmbGPFRuleID.Text) = "" Then
            SetGrid()
            SetDataInGrid(strGPFRuleID)
            'Note:-Fill Data In GPF Footer Head ID.
            FillDataInPHID()
            byteOperation = 2
            txtOperation.Text = "MODIFY"
        End If
        CON.Close()
    End Sub

    ''' <summary>
    ''' Checks a formula by splitting it at operators and parentheses. Digit tokens are copied as
    ''' they are. Each valid head name is replaced by Str(j), the position of the character that
    ''' ends it, and blank tokens add nothing. The result is then evaluated, so only the syntax is
    ''' tested, with placeholder numbers. For example, "BASIC+10" becomes "6 + 10 " when BASIC is a
    ''' valid head.
    ''' </summary>
    Private Function IsExpressionRight(ByVal strExp As String) As Boolean
        Dim j As Integer
        Dim lngStrLen As Integer
        Dim strTemp As String
        Dim temp As String
        Dim result As Double
        Dim objJPackage As New JClass
        Dim blnIsValidExpression As Boolean

        If Trim(strExp) = "<Blank Head>" Then
            Return True
        End If

        ' j counts from 1 because Mid is 1-based.
        lngStrLen = strExp.Length
        j = 1
        strTemp = ""
        temp = ""

        Do While j <= lngStrLen
            ' Characters that are neither operators nor parentheses, spaces included, build up in
            ' strTemp until the next separator.
            If IsOperator(Mid(strExp, j, 1)) Or IsParenthesis(Mid(strExp, j, 1)) Then
                'Note:-Check whether StrTemp is Digit or not.
                'Note:- if digit then Concatenate to Temp otherwise Not Concatenate to Temp.
                If IsStrDigits(strTemp) Then
                    temp = Trim(temp) + " " + Trim(strTemp) + " " + Mid(strExp, j, 1)
                Else
                    If IsValidLiteralInExpression(strTemp) Then
                        temp = Trim(temp) + " " & IIf(Trim(strTemp) = "", "", Str(j)) & " " & Mid(strExp, j, 1)
                    Else
                        ' An invalid name is reported and makes the formula invalid.
                        MsgBox(strTemp + " Not a valid literal.", MsgBoxStyle.Critical)
                        Return False
                    End If
                End If
                strTemp = ""
            Else
                'Note:-Concatenate Chr. To StrTemp.
                strTemp = strTemp + Mid(strExp, j, 1)
            End If
            j = j + 1
        Loop

        'Note:-Check whether StrTemp is Digit or not.
        'Note:- if digit then Concatenate to Temp otherwise Not Concatenate to Temp.
        If IsStrDigits(strTemp) Then
            temp = Trim(temp) + " " + Trim(strTemp) + " " + Mid(strExp, j, 1)
        Else
            If IsValidLiteralInExpression(strTemp) Then
                temp = Trim(temp) + " " & IIf(Trim(strTemp) = "", "", Str(j)) & " " & Mid(strExp, j, 1)
            Else
                MsgBox(strTemp + " Not a valid literal.", MsgBoxStyle.Critical)
                Return False
            End If
        End If

        'Note:-Expression Validation.Check by Evaluating Expression whether it is right or not.
        blnIsValidExpression = False
        Try
            ' Any exception raised by Evaluate or by the conversion to Double makes the formula
            ' invalid; the value itself is not used.
            result = CDbl(objJPackage.Evaluate(temp))
            blnIsValidExpression = True
        Catch Exp As Exception
            blnIsValidExpression = False
        End Try

        Return blnIsValidExpression
    End Function

    ''' <summary>
    ''' A name is valid when it is blank, or when it matches a head ID in the grid after trimming
    ''' and GetGPFFooterHeadType does not return "X" for it. So a formula can refer only to heads
    ''' that are already in the grid.
    ''' </summary>
    Private Function IsValidLiteralInExpression(ByVal strLiteral As String) As Boolean
        Dim IDX As Integer
        Dim blnValid As Boolean
        blnValid = False

        For IDX = 1 To Grid.Rows - 1
            If (Trim(Grid.get_TextMatrix(IDX, 6)) = Trim(strLiteral) And GetGPFFooterHeadType(strLiteral) <> "X") Or Trim(strLiteral) = "" Then
                blnValid = True
                Exit For
            End If
        Next

        Return blnValid
    End Function
End Class
