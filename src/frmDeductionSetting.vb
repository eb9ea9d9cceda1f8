Imports System.Data.OleDb

Public Class frmDeductionSetting
    ''' <summary>
    ''' 1 = NEW, 2 = MODIFY, 3 = DELETE. One entry is the twelve monthly values (PS_DeductionSetting,
    ''' one row per MonthNo) of one deduction head of one pay rule for one employee.
    ''' </summary>
    Public ByteOperation As Byte
    Private Perm As PermissionOnCCC = New PermissionOnCCC(920)
    ' The heads whose value GetPayHeadDoubleValue takes from PS_DeductionSetting, and the IDs of
    ' the titles listed in cmbDeductionHead, item by item.
    Private DeductionHeads() As String = {"Income Tax [v1001]", "Policy Prem [v1001]", "Security [v1001]", "GLIC [v1001]", "R.D. [v1001]", "GPFLoanRecov.[v1001]", "Deduction1 [v1]", "Deduction2 [v1]", "Deduction3 [v1]", "Deduction4 [v1]", "Deduction5 [v1]", "Adjustment"}
    Private strPHIds As New List(Of String)

    Private Sub frmDeductionSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ByteOperation = 1 : txtOperation.Text = "NEW"
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Distinct PayRuleID From PS_PayRule", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        While Dr.Read
            cmbPayRuleID.Items.Add(Trim(Dr.GetString(0)))
        End While
        Cn.Close()
    End Sub

    Private Sub frmDeductionSetting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 And Me.ActiveControl IsNot txtMonth12 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmDeductionSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        End If
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ' An Adjustment may be negative, so the month values take a sign.
    Private Sub txtMonth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonth1.KeyPress, txtMonth2.KeyPress, txtMonth3.KeyPress, txtMonth4.KeyPress, txtMonth5.KeyPress, txtMonth6.KeyPress, txtMonth7.KeyPress, txtMonth8.KeyPress, txtMonth9.KeyPress, txtMonth10.KeyPress, txtMonth11.KeyPress, txtMonth12.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 And sender Is txtMonth12 Then SaveData() : Exit Sub
        GetDigit(sender.Text, KeyAscii, Mode.SignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        If Trim(txtEmpID.Text) <> "" Then PrintData()
    End Sub

    Private Sub cmbPayRuleID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPayRuleID.SelectedIndexChanged
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        cmbDeductionHead.Items.Clear() : strPHIds.Clear()
        Dim Cmd As New OleDbCommand("Select PayHeadID,PH_Title From PS_PayRule_PayHeads Where PayRuleID=? Order By PH_SeqNo", Cn)
        Cmd.Parameters.AddWithValue("?", Trim(cmbPayRuleID.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        While Dr.Read
            If Array.IndexOf(DeductionHeads, Trim(Dr.GetString(0))) >= 0 And Not strPHIds.Contains(Trim(Dr.GetString(0))) Then
                strPHIds.Add(Trim(Dr.GetString(0)))
                cmbDeductionHead.Items.Add(Trim(Dr.GetString(1)))
            End If
        End While
        Cn.Close()
        PrintData2()
    End Sub

    Private Sub cmbDeductionHead_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDeductionHead.SelectedIndexChanged
        PrintData2()
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        txtEmpID.Text = ""
        Me.Close()
    End Sub

    Private Function MonthBox(ByVal MonthNo As Integer) As TextBox
        Return Panel2.Controls("txtMonth" & MonthNo)
    End Function

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to add new deduction setting.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify deduction setting.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete deduction setting.", MsgBoxStyle.Information) : Exit Sub
        ' The name is filled only by a successful ID lookup.
        If Trim(txtEmpName.Text) = "" Then MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Exit Sub
        If Trim(cmbPayRuleID.Text) = "" Then MsgBox("Pay Rule ID Should Not be Blank.", MsgBoxStyle.Critical) : cmbPayRuleID.Focus() : Exit Sub
        If cmbDeductionHead.SelectedIndex < 0 Then MsgBox("Deduction Head Should Not be Blank.", MsgBoxStyle.Critical) : cmbDeductionHead.Focus() : Exit Sub
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim Cn = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Try
                ' The stored months are replaced as a whole; a month left at 0 keeps no row, which
                ' GetDeduction_v1001 reads as 0.
                Dim Cmd As New OleDbCommand("Delete From PS_DeductionSetting Where Emp_ID=? And PayRuleID=? And PayHeadID=?", Cn)
                Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
                Cmd.Parameters.AddWithValue("?", Trim(cmbPayRuleID.Text))
                Cmd.Parameters.AddWithValue("?", strPHIds(cmbDeductionHead.SelectedIndex))
                Cmd.Transaction = tr
                Cmd.ExecuteNonQuery()
                If ByteOperation <> 3 Then
                    For MonthNo As Integer = 1 To 12
                        If Val(MonthBox(MonthNo).Text) <> 0 Then
                            Cmd = New OleDbCommand("Insert Into PS_DeductionSetting (Emp_ID,PayRuleID,PayHeadID,MonthNo,PayHeadValue) Values(?,?,?,?,?)", Cn)
                            Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
                            Cmd.Parameters.AddWithValue("?", Trim(cmbPayRuleID.Text))
                            Cmd.Parameters.AddWithValue("?", strPHIds(cmbDeductionHead.SelectedIndex))
                            Cmd.Parameters.AddWithValue("?", MonthNo)
                            Cmd.Parameters.AddWithValue("?", Val(MonthBox(MonthNo).Text))
                            Cmd.Transaction = tr
                            Cmd.ExecuteNonQuery()
                        End If
                    Next
                End If
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            Me.Close() : ShowDeductionSettingForm(1)
        ElseIf ByteOperation = 3 Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        End If
    End Sub

    Private Sub PrintData()
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=?", Cn)
        Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        If Dr.Read Then
            txtEmpName.Text = Trim(Dr.GetString(0))
            txtDesignation.Text = Trim(Dr.GetString(1))
            Cn.Close()
            PrintData2()
        Else
            txtEmpName.Text = "" : txtDesignation.Text = ""
            Cn.Close()
            MsgBox("Employee ID does not exists.", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Once employee, rule and head are known, shows the stored months and switches between NEW
    ''' and MODIFY on whether any is stored.
    ''' </summary>
    Private Sub PrintData2()
        If Trim(txtEmpName.Text) = "" Or Trim(cmbPayRuleID.Text) = "" Or cmbDeductionHead.SelectedIndex < 0 Then Exit Sub
        For MonthNo As Integer = 1 To 12
            MonthBox(MonthNo).Text = ""
        Next
        ByteOperation = 1 : txtOperation.Text = "NEW"
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select MonthNo,PayHeadValue From PS_DeductionSetting Where Emp_ID=? And PayRuleID=? And PayHeadID=?", Cn)
        Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
        Cmd.Parameters.AddWithValue("?", Trim(cmbPayRuleID.Text))
        Cmd.Parameters.AddWithValue("?", strPHIds(cmbDeductionHead.SelectedIndex))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        While Dr.Read
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
            MonthBox(Dr.GetByte(0)).Text = Dr.GetDouble(1)
        End While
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
