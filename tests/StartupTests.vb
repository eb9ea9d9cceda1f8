Imports System.Reflection

' The program's own start up to the login, and every form that its menus, toolbar and desktop open.
Public Class StartupTests

    Private Shared Function Start() As List(Of String)
        FreshDatabase()
        Return LoginAsAdmin()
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
        Dim entries As New List(Of Tuple(Of String, Action))
        Dim Add = Sub(strForm As String, open As Action) entries.Add(Tuple.Create(strForm, open))
        ' An entry that the main window's own handler opens (the menus stay disabled by the licence checks).
        Dim Menu = Sub(strHandler As String) GetType(MDIParent1).GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frms.MDIParent1, {Nothing, EventArgs.Empty})
        ' The posting form is opened on its posting beforehand, so that the Show sub keeps that child.
        Dim Post = Sub(bytePostTo As Byte, open As Action) Add("frmPostAmount", Sub()
                                                                                       frms.frmPostAmount.PostTo = bytePostTo
                                                                                       open()
                                                                                   End Sub)
        Add("frmUserCreation", Sub() ShowUserCreationForm(1))
        Add("frmSetup", Sub() ShowSetupForm(1))
        Add("frmBackupSQLServer", Sub() frms.frmBackupSQLServer.Show())
        Add("frmRestoreToSQLServer", Sub() frms.frmRestoreToSQLServer.Show())
        Add("frmServiceAuthentication", Sub() Menu("AutheniticationToolStripMenuItem_Click"))
        Add("frmImageManagement", Sub() Menu("ImageManagementToolStripMenuItem_Click"))
        Add("frmChangePassword", Sub() frms.frmChangePassword.Show())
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
        Post(1, AddressOf ShowPostAmtToGPF)
        Post(2, AddressOf ShowPostAmtToPersonal)
        Post(3, AddressOf ShowPostAmtToIncomeTax)
        Post(4, AddressOf ShowPostAmtToDeduction)
        Post(5, AddressOf ShowPostAmtToNPS)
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
        ' it closes every window. One is Mono's own (Fault lets it pass): the null parent that Mono's MDI
        ' frame reads when it first places four of the children (GPF register, arrear and bonus bills,
        ' pay history), which close themselves in their Load.
        Dim Fault = Sub(ex As Exception)
                        If ex.ToString().Contains("MdiWindowManager.FormLocationChangedHandler") Then Return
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
        Assert.Empty(faults)
    End Sub
End Class
