Imports System.Reflection

' The program's own start up to the login, and every form that its menus, toolbar and desktop open.
Public Class StartupTests

    ' As the program starts: MDIParent1 is shown, its Load shows frmMenu, whose Load opens the
    ' database, runs the licence checks and asks for the login, answered here as ADMIN / a.
    Private Shared Function Start() As List(Of String)
        FreshDatabase() : G__CONNECTION.Close()
        G__CURRENT_UID = Nothing
        BriraTo.My.MyProject.Forms.frmLogin.txtUserID.Text = "ADMIN" : BriraTo.My.MyProject.Forms.frmLogin.txtPassword.Text = "a"
        Return AnswerDialogs(Sub() BriraTo.My.MyProject.Forms.MDIParent1.Show())
    End Function

    <Fact>
    Public Sub StartReadsTheEnvironmentLogsInAndTheLicenceChecksDisableTheMenus()
        Dim msgs = Start()
        Dim frms = BriraTo.My.MyProject.Forms
        Try
            Assert.Equal({"Intact Invalid Product Code Error.", "Intact Exp. Date Error.", "Memory Dump Error by Operating System."}, msgs)
            Assert.Equal({"ADMIN", "A", "Y"}, {G__CURRENT_UID, G__CURRENT_UTYPE, G__SHOWPRINTPREVIEW})
            Assert.Equal(Today, G__CUR_DATE.Date)
            Assert.False(frms.MDIParent1.MainMenu.Enabled Or frms.MDIParent1.TopStrip.Enabled)
            Assert.Same(frms.MDIParent1, frms.frmMenu.MdiParent)
            Assert.Equal("Administrator (ADMIN)", frms.frmMenu.lblUser.Text)
        Finally
            frms.MDIParent1.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EveryMenuToolbarAndDesktopEntryOpensItsForm()
        Start()
        Dim frms = BriraTo.My.MyProject.Forms
        Dim shown As New List(Of String)
        Dim KeyDown = Sub(k As Keys) GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frms.frmMenu, {New KeyEventArgs(k)})
        ' A menu entry that opens its form itself, through MDIParent1's handler (the licence check leaves the menus disabled).
        Dim Menu = Sub(strHandler As String) GetType(MDIParent1).GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frms.MDIParent1, {Nothing, EventArgs.Empty})
        Dim entries As New List(Of Tuple(Of String, Action))
        Dim Add = Sub(strForm As String, open As Action) entries.Add(Tuple.Create(strForm, open))
        Add("frmUserCreation", Sub() ShowUserCreationForm(1))
        Add("frmSetup", Sub() ShowSetupForm(1))
        Add("frmBackupSQLServer", Sub() Menu("BackupDatabaseToolStripMenuItem_Click"))
        Add("frmRestoreToSQLServer", Sub() Menu("RestoreDatabaseToolStripMenuItem_Click"))
        Add("frmServiceAuthentication", Sub() Menu("AutheniticationToolStripMenuItem_Click"))
        Add("frmImageManagement", Sub() Menu("ImageManagementToolStripMenuItem_Click"))
        Add("frmChangePassword", Sub() Menu("mnChangePassword_Click"))
        Add("frmEmployeeEntry", Sub() ShowEmployeeEntryForm(1, 0))
        Add("frmEmployeeDesignation", Sub() ShowEmployeeDesignationForm(1))
        Add("frmDeductionSetting", Sub() ShowDeductionSettingForm(1))
        Add("frmPayBill", Sub() ShowPayBillForm(0, 0))
        Add("frmPayRuleCreation", Sub() ShowPayRuleCreationForm(1))
        Add("frmEmployeesInPayRule", Sub() ShowEmployeesInPayRuleForm(1))
        Add("frmGPFRegister", Sub() ShowGPFRegister())
        Add("frmLoanOnGPF", Sub() ShowLoanOnGPF())
        Add("frmLoanRecoveryOfGPF", Sub() ShowLoanRecoveryOfGPF())
        Add("frmGPFRuleCreation", Sub() ShowGPFRuleCreationForm(1))
        Add("frmFooterSettingGPFRegister", Sub() ShowGPFFooterHeadSettingForm(1))
        Add("frmPayBandSetting", Sub() ShowPayBandSettingForm())
        Add("frmIncrementInBasicPay", Sub() ShowIncrementInBasicPayForm())
        Add("frmArrearBillSetting", Sub() ShowArrearBillSettingForm(1))
        Add("frmArrearBill", Sub() ShowArrearPayBillForm())
        Add("frmPostAmount", AddressOf ShowPostAmtToGPF)
        Add("frmPostAmount", AddressOf ShowPostAmtToPersonal)
        Add("frmPostAmount", AddressOf ShowPostAmtToIncomeTax)
        Add("frmPostAmount", AddressOf ShowPostAmtToDeduction)
        Add("frmPostAmount", AddressOf ShowPostAmtToNPS)
        Add("frmCompositPostAmount", Sub() ShowCompositPostAmtn())
        Add("frmBonusBillSetting", Sub() ShowBonusBillSettingForm(1))
        Add("frmBonusBil", Sub() ShowBonusPayBillForm())
        Add("frmGPFInterestRateSetting", Sub() ShowGPFInterestRateSettingForm(1))
        Add("frmDetailPayBillRegister", Sub() ShowDetailPayBillRegister())
        Add("frmPayBillMonthWiseReport", Sub() ShowPayBillMonthWiseReport())
        Add("frmPayBillMonthWiseDetailReport", Sub() ShowPayBillMonthWiseDetailReport())
        Add("frmSalaryStatement", Sub() ShowSalaryStatement())
        Add("frmForm80", Sub() ShowForm_80())
        Add("frmGpfSlip", Sub() ShowGPFSlip())
        Add("frmPaySlip", Sub() ShowPaySlip())
        Add("frmDeductionSlip", Sub() ShowDeductionSlip())
        Add("frmListOfEmployee", Sub() ShowEmployeeListQuery())
        Add("frmAboutProduct", Sub() Menu("AboutProductToolStripMenuItem_Click"))
        Add("frmPayBillSummary", Sub() ShowPayBillSummary())
        Add("frmChalanEntryGPF", Sub() ShowChalanEntryGPF())
        Add("frmTransferListOfNetAmount", Sub() ShowTransferList())
        Add("frmTransferListOfDeductions", Sub() ShowTransferListofDeductions())
        Add("frmTransferListArrearNetAmount", Sub() ShowTransferListofArrearNetAmt())
        Add("frmTransferListOfArrearDeductions", Sub() ShowTransferListofArrearDeductions())
        Add("frmTransferListBonusNetAmount", Sub() ShowTransferListofBonusNetAmt())
        Add("frmTransferListOfBonusDeductions", Sub() ShowTransferListofBonusDeductions())
        Add("frmPayHistoryOfEmployee", Sub() Menu("PayHistoryToolStripMenuItem_Click"))
        Add("frmAttendanceEntry", Sub() Menu("AttendanceEntryOfEmployeeToolStripMenuItem_Click"))
        Add("frmDAHistory", Sub() ShowDAHistoryForm(1))
        Add("FrmPayBillStatement", Sub() ShowPayBillStatement())
        Add("frmDepartment", Sub() ShowDepartmentForm(1))
        Add("frmDeptPaySummary", Sub() ShowDeptWiseSummary())
        Add("frmDeductionDtLimit", Sub() ShowDeductionDtLimit())
        Add("frmNPSPreDetails", Sub() ShowNPSPreDetails())
        Add("frmNPSBallanceReport", Sub() ShowNPSBallanceReport())
        Add("frmNPSBallenceReportAll", Sub() ShowNPSBallanceReportAll())
        Add("frmGPFInterestAdjustment", Sub() ShowGPFInterestAdustment())
        Add("frmGPFFinalPayment", Sub() ShowGPFFinalPayment())
        Add("frmTerminalLock", Sub() frms.frmTerminalLock.ShowDialog())
        Add("frmDate", Sub() KeyDown(Keys.F2))
        Add("frmDeveloperPanel", Sub() KeyDown(Keys.F10 Or Keys.Control Or Keys.Shift Or Keys.Alt))
        ' The two modal windows are seen when shown; the terminal lock is given the user's password.
        AddHandler frms.frmTerminalLock.Shown, Sub()
                                                   shown.Add("frmTerminalLock")
                                                   frms.frmTerminalLock.txtPassword.Text = "a"
                                               End Sub
        AddHandler frms.frmDate.Shown, Sub() shown.Add("frmDate")
        Dim faults As New List(Of String)
        Dim strEntry As String = ""
        ' Mono hands an exception of a form's Load (and of a window's messages) to this event; unhandled,
        ' it closes every window. Two are Mono's own (Fault lets them pass): a closed child's window
        ' painted once more, and the null parent that Mono's MDI frame reads when it first places four of
        ' the children (GPF register, arrear and bonus bills, pay history), after their Load.
        Dim Fault = Sub(ex As Exception)
                        If TypeOf ex Is ObjectDisposedException OrElse ex.ToString().Contains("MdiWindowManager.FormLocationChangedHandler") Then Return
                        faults.Add(strEntry & ": " & ex.ToString())
                    End Sub
        Dim onException As Threading.ThreadExceptionEventHandler = Sub(sender, e) Fault(e.Exception)
        AddHandler Application.ThreadException, onException
        Try
            For Each entry In entries
                strEntry = entry.Item1
                Dim before = Application.OpenForms.Cast(Of Form).ToList()
                Try
                    Dim msgs = AnswerDialogs(entry.Item2)
                    Application.DoEvents()
                    Dim opened = Application.OpenForms.Cast(Of Form).Except(before).ToList()
                    If msgs.Count > 0 Then faults.Add(entry.Item1 & ": " & String.Join(" | ", msgs))
                    If Not opened.Any(Function(f) String.Equals(f.GetType().Name, entry.Item1, StringComparison.OrdinalIgnoreCase) AndAlso f.Visible) AndAlso Not shown.Contains(entry.Item1) Then faults.Add(entry.Item1 & ": not shown")
                    For Each f In opened
                        AnswerDialogs(Sub() f.Close())
                    Next
                Catch ex As Exception
                    Fault(ex)
                End Try
            Next
        Finally
            frms.MDIParent1.Close()
            RemoveHandler Application.ThreadException, onException
        End Try
        Assert.True(faults.Count = 0, String.Join(vbLf, faults))
    End Sub
End Class
