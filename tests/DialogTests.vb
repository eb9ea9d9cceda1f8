Imports System.IO
Imports System.Reflection

' The dialogs that the menus and the bill forms open: login, terminal lock, change password,
' backup and restore, the picker lists and attendance entry.
Public Class DialogTests

    Private Shared Sub Click(b As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    Private Shared Sub AddEmployee(id As Long, name As String)
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,IsActive) Values (" & id & ",'" & name & "','Clerk','Town','Y')")
    End Sub

    <Fact>
    Public Sub LoginFormLogsInAdminWithTheSeededPassword()
        FreshDatabase()
        G__CURRENT_UID = Nothing : USEANDTHROW = ""
        Dim f As New frmLogin
        f.txtUserID.Text = "ADMIN" : f.txtPassword.Text = "a"
        Dim msgs = AnswerDialogs(Sub() f.ShowDialog(), "OK")
        Assert.Empty(msgs)
        Assert.Equal({"ADMIN", "A", ""}, {G__CURRENT_UID, G__CURRENT_UTYPE, USEANDTHROW})
    End Sub

    <Fact>
    Public Sub LoginFormRefusesAWrongPasswordAndCancelLeavesCancel()
        FreshDatabase()
        G__CURRENT_UID = Nothing : USEANDTHROW = ""
        Dim f As New frmLogin
        f.Show()
        f.txtUserID.Text = "ADMIN" : f.txtPassword.Text = "b"
        Dim msgs = AnswerDialogs(Sub() Click(f.cmdOK))
        Assert.Equal({"Invalid User ID Or Password."}, msgs)
        Assert.Null(G__CURRENT_UID)
        Click(f.cmdCancel)
        Assert.Equal("Cancel", USEANDTHROW)
        USEANDTHROW = ""
    End Sub

    <Fact>
    Public Sub TerminalStaysLockedUntilTheUsersPasswordIsGiven()
        FreshDatabase() : LoginAsAdmin()
        Dim f As New frmTerminalLock
        f.Show()
        f.txtPassword.Text = "x"
        Assert.Equal({"Invalid Password. Terminal Remains Locked."}, AnswerDialogs(Sub() Click(f.cmdUnlock)))
        f.Close()
        Assert.True(f.Visible)
        f.txtPassword.Text = "a"
        Click(f.cmdUnlock)
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub ChangePasswordStoresTheNewPasswordEncrypted()
        FreshDatabase() : LoginAsAdmin()
        Dim f As New frmChangePassword
        f.Show()
        f.txtOldPassword.Text = "z" : f.txtNewPassword.Text = "b" : f.txtRetypePassword.Text = "b"
        Assert.Equal({"Old Password Is Wrong."}, AnswerDialogs(Sub() Click(f.cmdSave)))
        f.txtOldPassword.Text = "a"
        Assert.Equal({"Password Changed."}, AnswerDialogs(Sub() Click(f.cmdSave)))
        Assert.Equal(Encrypt_v1("b"), Scalar("Select Password From P_User Where U_ID='ADMIN'"))
    End Sub

    <Fact>
    Public Sub BackupFileIsReadBackByTheRestoreForm()
        FreshDatabase() : LoginAsAdmin()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "brirato-backup-test.bak")
        File.Delete(strFile)
        Dim b As New frmBackupSQLServer
        b.Show()
        b.txtBackupFile.Text = strFile
        Assert.Equal({"Database Backup Completed."}, AnswerDialogs(Sub() Click(b.cmdBackup)))
        Scalar("Update P_User Set U_Name='Changed' Where U_ID='ADMIN'")
        Dim r As New frmRestoreToSQLServer
        r.Show()
        AnswerDialogs(Sub() Click(r.CmbOpenFile), "Cancel")
        Assert.Equal({"Must Select Backup From File Option"}, AnswerDialogs(Sub() Click(r.CmdRestore)))
        r.lblBackupFile.Text = strFile
        Assert.Equal({"Database Restored Successfully."}, AnswerDialogs(Sub() Click(r.CmdRestore)))
        Assert.NotEqual("Changed", Scalar("Select U_Name From P_User Where U_ID='ADMIN'"))
        File.Delete(strFile)
    End Sub

    <Fact>
    Public Sub EmployeeListIsFilledFromTheCallersStatementAndHandsBackTheTickedRows()
        FreshDatabase() : LoginAsAdmin()
        AddEmployee(5, "Amal Roy") : AddEmployee(7, "Tara Sen")
        Dim f As New frmEmployeeList
        f.SqlStatement = "Select Emp_ID From PS_Employee Order By Emp_ID"
        f.RefreshData()
        Assert.Equal(2, f.Grid.RowCount)
        Assert.Equal({"5", "Amal Roy", "True"}, {CStr(f.Grid(1, 0).Value), f.Grid(2, 0).Value, CStr(f.Grid(4, 0).Value)})
        Click(f.cmdClearAll)
        f.Grid(4, 1).Value = True
        AnswerDialogs(Sub() f.ShowDialog(), "OK")
        Dim picked As New List(Of Long)
        For i = 0 To f.Grid.RowCount - 1
            If f.Grid(4, i).Value = True Then picked.Add(CLng(f.Grid(1, i).Value))
        Next
        Assert.Equal({7L}, picked)
    End Sub

    <Fact>
    Public Sub HeadListForTheSalaryStatementGroupsIncomeHeadsFirst()
        FreshDatabase()
        Dim f As New frmHeadList
        f.strCallFrom = "SalaryStatement"
        f.SqlStatement = "Select 'PF','Prov. Fund',1,'Y','ND_','' From P_Duel Union Select 'HRA','House Rent',3,'N','NI_','' From P_Duel Union Select 'BP','Basic Pay',2,'Y','NI_','' From P_Duel"
        f.RefreshData()
        Dim rows = Enumerable.Range(0, f.Grid.RowCount).Select(Function(i) f.Grid(1, i).Value & "/" & f.Grid(3, i).Value).ToArray()
        Assert.Equal({"BP/True", "HRA/False", "PF/True"}, rows)
    End Sub

    <Fact>
    Public Sub ColumnSettingPutsThePayBillsColumnsWhereThePayBillReadsThem()
        FreshDatabase()
        Scalar("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,ColumnWidth,PHHeadType,Expression) Values ('R1','BP','Basic Pay',1,'Y','N',1200,'NI_','')")
        Dim f As New frmColumnSetting
        f.SqlStatement = "Select PayHeadID,PH_Title,PH_SeqNo,IsPrintHeadTotal,ColumnWidth,IsPrintInPayBill,PHHeadType,Expression From PS_PayRule_PayHeads Where PayRuleID='R1' "
        f.RefreshData()
        Assert.Equal({"BP", "Basic Pay", "1200", "False", "True", "NI_"}, Enumerable.Range(1, 6).Select(Function(c) CStr(f.Grid(c, 0).Value)).ToArray())
    End Sub

    <Fact>
    Public Sub AttendanceEntryIsWhatGetDaysPresentReads()
        FreshDatabase() : LoginAsAdmin()
        AddEmployee(5, "Amal Roy")
        Dim f As New frmAttendanceEntry
        f.Show()
        f.cmbMonth.Text = "February" : f.txtYear.Text = "2025"
        Click(f.cmdShow)
        Assert.Equal({"5", "28", "28"}, {CStr(f.Grid1(0, 0).Value), CStr(f.Grid1(3, 0).Value), CStr(f.Grid1(4, 0).Value)})
        f.Grid1(4, 0).Value = "30"
        Assert.Equal({"Days Present Must Be From 0 To Days In Month."}, AnswerDialogs(Sub() Click(f.cmdSave)))
        f.Grid1(4, 0).Value = "14"
        AnswerDialogs(Sub() Click(f.cmdSave), "Yes")
        Assert.Equal(14, CInt(GetDaysPresent(5, 2, 2025)))
        Assert.Equal(0.5, GetAttendanceFactor(5, 2, 2025))
        f.Close()
    End Sub

    <Fact>
    Public Sub PayBillTakesTheDaysPresentFromItsAttendanceSheet()
        FreshDatabase() : LoginAsAdmin() : SetAllBuiltPayHeads() : G__STARTMONTHOFYEAR = 3
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,Category,BasicPay,DOR,IsActive) Values (5,'Amal Roy','Clerk','Town','Staff',20000,'2050-01-31','Y')")
        Scalar("Insert Into PS_PayRule (PayRuleID,PayBillTitle,IsActive,IsGPFFeature,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead) Values ('R1','Pay Bill','Y','N','','','','Net')")
        Scalar("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Values ('R1','Net','Net Pay',1,'Y','Y','N','N',1000,'NS_','')")
        Scalar("Insert Into PS_PayRule_Employee (PayRuleID,Emp_ID,SeqNo) Values ('R1',5,1)")
        Scalar("Insert Into PS_PayBillEmpDetails (EmpID,P_Year,P_Mon,PayBillID,SeqNo,DaysInMonth,DaysPresent) Values (5,2025,7,'ForNewBill',1,31,15)")
        ShowPayBillForm(7, 2025)
        Dim f = Application.OpenForms.OfType(Of frmPayBill).Single()
        AnswerDialogs(Sub() Click(f.cmdAttendanceSheet), "OK")
        Dim s = BriraTo.My.MyProject.Forms.frmAttendanceSheet
        Assert.Equal({"July", "2025", "5", "15", "True"}, {s.lblMonth.Text, s.lblYear.Text, CStr(s.Grid1(0, 0).Value), CStr(s.Grid1(4, 0).Value), CStr(s.Grid1(5, 0).Value)})
        AnswerDialogs(Sub() Click(f.cmdShowBill))
        Assert.Equal({"5", "15"}, {f.Grid.TextMatrix(6, 4), f.Grid.TextMatrix(6, 2)})
        f.Close()
    End Sub

    ' Employee 5 (basic 20000) in pay rule R1, whose heads are stored in head-ID order with
    ' sequence numbers that sort otherwise (as text, 10 and 11 would come before 2).
    Private Shared Sub AddPayRule()
        SetAllBuiltPayHeads() : G__STARTMONTHOFYEAR = 3 : G__CUR_DATE = New Date(2025, 8, 10)
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,Category,BasicPay,DOR,IsActive) Values (5,'Amal Roy','Clerk','Town','Staff',20000,'2050-01-31','Y')")
        Scalar("Insert Into PS_PayRule (PayRuleID,PayBillTitle,IsActive,IsGPFFeature,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead) Values ('R1','Pay Bill','Y','N','','','','Net')")
        Scalar("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Values " &
               "('R1','Basic Pay [v1001]','Basic Pay',2,'Y','Y','N','N',1000,'NI_',''),('R1','DA','D.A.',10,'Y','Y','N','N',1000,'NI_','Basic Pay [v1001]*50/100')," &
               "('R1','Employee Name','Name',1,'Y','N','N','N',2000,'S__',''),('R1','Net','Net Pay',11,'Y','Y','N','N',1000,'NS_','Basic Pay [v1001]+DA')")
        Scalar("Insert Into PS_PayRule_Employee (PayRuleID,Emp_ID,SeqNo) Values ('R1',5,1)")
    End Sub

    ' The head IDs of a bill or register grid's columns, from its first head column (6) on.
    Private Shared Function HeadColumns(g As AxMSFlexGridLib.AxMSFlexGrid) As String()
        Return Enumerable.Range(6, g.Cols - 6).Select(Function(c) g.TextMatrix(0, c)).ToArray()
    End Function

    <Fact>
    Public Sub PayBillLaysOutAndSavesItsColumnsInThePayRulesSequence()
        FreshDatabase() : LoginAsAdmin() : AddPayRule()
        ' Attendance Entry's row for the month's next bill does not count as a billed employee.
        Scalar("Insert Into PS_PayBillEmpDetails (EmpID,P_Year,P_Mon,PayBillID,SeqNo,DaysInMonth,DaysPresent) Values (5,2025,7,'ForNewBill',1,31,31)")
        ShowPayBillForm(7, 2025)
        Dim f = Application.OpenForms.OfType(Of frmPayBill).Single()
        AnswerDialogs(Sub() Click(f.cmdShowBill))
        Assert.Equal({"Employee Name", "Basic Pay [v1001]", "DA", "Net"}, HeadColumns(f.Grid))
        Assert.Equal({"1", "Amal Roy", "30,000.00"}, {f.Grid.TextMatrix(6, 5), f.Grid.TextMatrix(6, 6), f.Grid.TextMatrix(6, 9)})
        AnswerDialogs(Sub() Click(f.cmdSave), "Yes")
        Application.OpenForms.OfType(Of frmPayBill).Last().Close()
        Assert.Equal("Employee Name,Basic Pay [v1001],DA,Net", Scalar("Select String_Agg(PayHeadID, ',' Order By PH_SeqNo) From PS_PayBillHeadDetails"))
    End Sub

    ' A delete (Ctrl+D) declined on a new bill leaves it new: saved, it is added beside the bill before.
    <Fact>
    Public Sub NewPayBillAfterADeclinedDeleteIsSavedBesideTheBillBefore()
        FreshDatabase() : LoginAsAdmin() : AddPayRule()
        For Each bytMonth As Byte In {7, 8}
            ShowPayBillForm(bytMonth, 2025)
            Dim b = Application.OpenForms.OfType(Of frmPayBill).Single()
            AnswerDialogs(Sub() Click(b.cmdShowBill))
            If bytMonth = 8 Then AnswerDialogs(Sub() GetType(Form).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {New KeyEventArgs(Keys.Control Or Keys.D)}), "No")
            AnswerDialogs(Sub() Click(b.cmdSave), "Yes")
            Application.OpenForms.OfType(Of frmPayBill).Last().Close() : Application.DoEvents()
        Next
        Assert.Equal(2L, Scalar("Select Count(*) From PS_PayBill"))
    End Sub

    <Fact>
    Public Sub DetailPayBillRegisterListsEachHeadOnceOverSeveralPayBills()
        FreshDatabase() : LoginAsAdmin() : AddPayRule()
        For Each bytMonth As Byte In {6, 7, 8}
            ShowPayBillForm(bytMonth, 2025)
            Dim b = Application.OpenForms.OfType(Of frmPayBill).Single()
            AnswerDialogs(Sub() Click(b.cmdShowBill))
            AnswerDialogs(Sub() Click(b.cmdSave), "Yes")
            Application.OpenForms.OfType(Of frmPayBill).Last().Close() : Application.DoEvents()
        Next
        ShowDetailPayBillRegister()
        Dim f = Application.OpenForms.OfType(Of frmDetailPayBillRegister).Single()
        f.txtYear.Text = "2025"
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.txtYear, {EventArgs.Empty})
        ' The register takes the heads with amounts saved: the name head has none.
        Assert.Equal({"Basic Pay [v1001]", "DA", "Net"}, HeadColumns(f.Grid))
        f.Close()
    End Sub
End Class
