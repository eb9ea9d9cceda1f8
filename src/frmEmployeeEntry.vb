Imports System.Data.OleDb

Public Class frmEmployeeEntry
    ''' <summary>
    ''' 1 = NEW, 2 = MODIFY, 3 = DELETE. EmpID, when not 0, is the employee shown on opening.
    ''' </summary>
    Public ByteOperation As Byte
    Public EmpID As Long
    Private Perm As PermissionOnCCC = New PermissionOnCCC(810)

    Private Sub frmEmployeeEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        cmbCategory.Items.Add("Teaching Staff")
        cmbCategory.Items.Add("None Teaching Staff")
        Dim Cmd As New OleDbCommand("Select EmployeeDesignation From PS_EmployeeDesignation Order By EmployeeDesignation", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        While Dr.Read
            cmbDesignation.Items.Add(Trim(Dr.GetString(0)))
        End While
        Cmd = New OleDbCommand("Select DepartmentName From PS_Department Order By SeqNo", Cn)
        Dr = Cmd.ExecuteReader()
        While Dr.Read
            cmbDepartment.Items.Add(Trim(Dr.GetString(0)))
        End While
        ' A new employee gets the next number, which the sequence number follows by default.
        Cmd = New OleDbCommand("Select Max(Emp_ID) From PS_Employee", Cn)
        Dim MaxID As Object = Cmd.ExecuteScalar
        Cn.Close()
        chkIsActive.Checked = True
        chkIsGlobalDA.Checked = True
        If EmpID <> 0 Then
            txtEmpID.Text = EmpID : PrintData()
        Else
            txtOperation.Text = "NEW"
            txtEmpID.Text = Val(MaxID & "") + 1
            txtSeqNo.Text = txtEmpID.Text
        End If
    End Sub

    Private Sub frmEmployeeEntry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmEmployeeEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        End If
    End Sub

    ' Digits only in the number boxes; the amounts take a decimal point.
    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress, txtSeqNo.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(sender.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBasicPay.KeyPress, txtGradePay.KeyPress, txtHRA.KeyPress, txtPPExtra.KeyPress, txtCCC.KeyPress, txtMngtContribution.KeyPress, txtDAPercentage.KeyPress, txtGPFPer.KeyPress, txtGPFOpBal.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(sender.Text, KeyAscii, Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        PrintData()
    End Sub

    Private Sub txtEmpName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpName.LostFocus
        txtEmpName.Text = ProperText(txtEmpName.Text)
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to add new employee.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify employee.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete employee.", MsgBoxStyle.Information) : Exit Sub
        If Val(txtEmpID.Text) <= 0 Then MsgBox("Employee ID Should Not be Blank.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Exit Sub
        If ByteOperation = 1 And IsAnyRecord("PS_Employee", "Emp_ID=" & CLng(Val(txtEmpID.Text))) Then
            MsgBox("Employee ID Already Exists.", MsgBoxStyle.Critical) : txtEmpID.Focus() : Exit Sub
        End If
        If Trim(txtEmpName.Text) = "" Then MsgBox("Employee Name Should Not be Blank.", MsgBoxStyle.Critical) : txtEmpName.Focus() : Exit Sub
        If Trim(cmbCategory.Text) = "" Then MsgBox("Employee Category Should Not be Blank.", MsgBoxStyle.Critical) : cmbCategory.Focus() : Exit Sub
        If Trim(cmbDesignation.Text) = "" Then MsgBox("Employee Designation Should Not be Blank.", MsgBoxStyle.Critical) : cmbDesignation.Focus() : Exit Sub
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim Cn = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Try
                Dim Cmd As OleDbCommand
                If ByteOperation = 1 Then
                    Cmd = New OleDbCommand("Insert Into PS_Employee (Emp_Name,Category,Designation,Department,PayScale,EmpLevel,Address,City,State,Contact_No1,Contact_No2,SeqNo,DOB,DOJ,DOR,BasicPay,GradePay,HRA,PP_Extra,CCC,MngtContribution,IsGlobalDA,DA_Percentage,PAN_No,SalaryAcNo,IsGPFApplicable,isGPF_Per,GPF_PER,GPF_Op_Bal,GPF_Ac_No,IsNPSApplicable,IsActive,Emp_ID) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", Cn)
                    AddFields(Cmd)
                    Cmd.Transaction = tr
                    Cmd.ExecuteNonQuery()
                ElseIf ByteOperation = 2 Then
                    Cmd = New OleDbCommand("Update PS_Employee Set Emp_Name=?,Category=?,Designation=?,Department=?,PayScale=?,EmpLevel=?,Address=?,City=?,State=?,Contact_No1=?,Contact_No2=?,SeqNo=?,DOB=?,DOJ=?,DOR=?,BasicPay=?,GradePay=?,HRA=?,PP_Extra=?,CCC=?,MngtContribution=?,IsGlobalDA=?,DA_Percentage=?,PAN_No=?,SalaryAcNo=?,IsGPFApplicable=?,isGPF_Per=?,GPF_PER=?,GPF_Op_Bal=?,GPF_Ac_No=?,IsNPSApplicable=?,IsActive=? Where Emp_ID=?", Cn)
                    AddFields(Cmd)
                    Cmd.Transaction = tr
                    Cmd.ExecuteNonQuery()
                Else
                    ' The records regarding the employee go with it, as DatabaseLibrary.ClearEmployee
                    ' clears them together.
                    For Each TableName As String In New String() {"PS_Employee", "P_Photograph", "PS_PayRule_Employee", "PS_DeductionSetting"}
                        Cmd = New OleDbCommand("Delete From " & TableName & " Where Emp_ID=?", Cn)
                        Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
                        Cmd.Transaction = tr
                        Cmd.ExecuteNonQuery()
                    Next
                End If
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            Me.Close() : ShowEmployeeEntryForm(1, 0)
        ElseIf ByteOperation = 3 Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        End If
    End Sub

    ''' <summary>
    ''' Adds the values in the column order that the Insert and the Update share, Emp_ID last.
    ''' Blank text goes in as an empty string, never as a null, since the readers take every text
    ''' column with GetString.
    ''' </summary>
    Private Sub AddFields(ByVal Cmd As OleDbCommand)
        With Cmd.Parameters
            .AddWithValue("?", Trim(txtEmpName.Text))
            .AddWithValue("?", Trim(cmbCategory.Text))
            .AddWithValue("?", Trim(cmbDesignation.Text))
            .AddWithValue("?", Trim(cmbDepartment.Text))
            .AddWithValue("?", Trim(txtPayScale.Text))
            .AddWithValue("?", Trim(txtEmpLevel.Text))
            .AddWithValue("?", Trim(txtAddress.Text))
            .AddWithValue("?", Trim(txtCity.Text))
            .AddWithValue("?", Trim(txtState.Text))
            .AddWithValue("?", Trim(txtContactNo1.Text))
            .AddWithValue("?", Trim(txtContactNo2.Text))
            .AddWithValue("?", IIf(Val(txtSeqNo.Text) = 0, CLng(Val(txtEmpID.Text)), CLng(Val(txtSeqNo.Text))))
            .AddWithValue("?", dtDOB.Value.Date)
            .AddWithValue("?", dtDOJ.Value.Date)
            .AddWithValue("?", dtDOR.Value.Date)
            .AddWithValue("?", Val(txtBasicPay.Text))
            .AddWithValue("?", Val(txtGradePay.Text))
            .AddWithValue("?", Val(txtHRA.Text))
            .AddWithValue("?", Val(txtPPExtra.Text))
            .AddWithValue("?", Val(txtCCC.Text))
            .AddWithValue("?", Val(txtMngtContribution.Text))
            .AddWithValue("?", IIf(chkIsGlobalDA.Checked, "Y", "N"))
            .AddWithValue("?", Val(txtDAPercentage.Text))
            .AddWithValue("?", Trim(txtPANNo.Text))
            .AddWithValue("?", Trim(txtSalaryAcNo.Text))
            .AddWithValue("?", IIf(chkIsGPFApplicable.Checked, "Y", "N"))
            .AddWithValue("?", CByte(IIf(chkIsGPFPer.Checked, 1, 0)))
            .AddWithValue("?", Val(txtGPFPer.Text))
            .AddWithValue("?", Val(txtGPFOpBal.Text))
            .AddWithValue("?", Trim(txtGPFAcNo.Text))
            .AddWithValue("?", IIf(chkIsNPSApplicable.Checked, "Y", "N"))
            .AddWithValue("?", IIf(chkIsActive.Checked, "Y", "N"))
            .AddWithValue("?", CLng(Val(txtEmpID.Text)))
        End With
    End Sub

    ''' <summary>
    ''' Shows the stored employee of the typed ID in MODIFY, with the passport photograph that
    ''' frmImageManagement keeps in P_Photograph. An unknown ID switches to NEW and keeps what was
    ''' typed. Columns left null by the developer panel's import read as blank.
    ''' </summary>
    Private Sub PrintData()
        If Val(txtEmpID.Text) <= 0 Or ByteOperation = 3 Then Exit Sub
        Dim Cn = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select Emp_Name,Category,Designation,Department,PayScale,EmpLevel,Address,City,State,Contact_No1,Contact_No2,SeqNo,DOB,DOJ,DOR,BasicPay,GradePay,HRA,PP_Extra,CCC,MngtContribution,IsGlobalDA,DA_Percentage,PAN_No,SalaryAcNo,IsGPFApplicable,isGPF_Per,GPF_PER,GPF_Op_Bal,GPF_Ac_No,IsNPSApplicable,IsActive From PS_Employee Where Emp_ID=?", Cn)
        Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader()
        If Dr.Read Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
            txtEmpName.Text = Trim(Dr("Emp_Name") & "")
            cmbCategory.Text = Trim(Dr("Category") & "")
            cmbDesignation.Text = Trim(Dr("Designation") & "")
            cmbDepartment.Text = Trim(Dr("Department") & "")
            txtPayScale.Text = Trim(Dr("PayScale") & "")
            txtEmpLevel.Text = Trim(Dr("EmpLevel") & "")
            txtAddress.Text = Trim(Dr("Address") & "")
            txtCity.Text = Trim(Dr("City") & "")
            txtState.Text = Trim(Dr("State") & "")
            txtContactNo1.Text = Trim(Dr("Contact_No1") & "")
            txtContactNo2.Text = Trim(Dr("Contact_No2") & "")
            txtSeqNo.Text = Trim(Dr("SeqNo") & "")
            If Not IsDBNull(Dr("DOB")) Then dtDOB.Value = Dr("DOB")
            If Not IsDBNull(Dr("DOJ")) Then dtDOJ.Value = Dr("DOJ")
            If Not IsDBNull(Dr("DOR")) Then dtDOR.Value = Dr("DOR")
            txtBasicPay.Text = Val(Dr("BasicPay") & "")
            txtGradePay.Text = Val(Dr("GradePay") & "")
            txtHRA.Text = Val(Dr("HRA") & "")
            txtPPExtra.Text = Val(Dr("PP_Extra") & "")
            txtCCC.Text = Val(Dr("CCC") & "")
            txtMngtContribution.Text = Val(Dr("MngtContribution") & "")
            chkIsGlobalDA.Checked = (Trim(Dr("IsGlobalDA") & "") = "Y")
            txtDAPercentage.Text = Val(Dr("DA_Percentage") & "")
            txtPANNo.Text = Trim(Dr("PAN_No") & "")
            txtSalaryAcNo.Text = Trim(Dr("SalaryAcNo") & "")
            chkIsGPFApplicable.Checked = (Trim(Dr("IsGPFApplicable") & "") = "Y")
            chkIsGPFPer.Checked = (Val(Dr("isGPF_Per") & "") = 1)
            txtGPFPer.Text = Val(Dr("GPF_PER") & "")
            txtGPFOpBal.Text = Val(Dr("GPF_Op_Bal") & "")
            txtGPFAcNo.Text = Trim(Dr("GPF_Ac_No") & "")
            chkIsNPSApplicable.Checked = (Trim(Dr("IsNPSApplicable") & "") = "Y")
            chkIsActive.Checked = (Trim(Dr("IsActive") & "") = "Y")
        Else
            ByteOperation = 1 : txtOperation.Text = "NEW"
        End If
        picPhotograph.Image = Nothing
        Cmd = New OleDbCommand("Select PassportPhoto From P_Photograph Where Emp_ID=?", Cn)
        Cmd.Parameters.AddWithValue("?", CLng(Val(txtEmpID.Text)))
        Dr = Cmd.ExecuteReader()
        If Dr.Read Then
            Try
                picPhotograph.Image = GetImageFromRawdata(Dr("PassportPhoto"))
            Catch ex As Exception
                picPhotograph.Image = Nothing
            End Try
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
