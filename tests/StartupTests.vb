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
        Dim entries As New List(Of Tuple(Of String, Action))
        Dim Add = Sub(strForm As String, open As Action) entries.Add(Tuple.Create(strForm, open))
        ' A form whose Load makes it a child of the main window is made one before it is shown: Mono
        ' makes a new window for it in that Load, loads it a second time there, and keeps painting the
        ' first window after the form closes (a disposed-object fault at every paint).
        Dim Child = Sub(strForm As String, open As Action) Add(strForm, Sub()
                                                                               CType(CallByName(frms, strForm, CallType.Get), Form).MdiParent = frms.MDIParent1
                                                                               open()
                                                                           End Sub)
        ' The posting form is opened on its posting beforehand, so that the Show sub keeps that child.
        Dim Post = Sub(bytePostTo As Byte, open As Action) Child("frmPostAmount", Sub()
                                                                                       frms.frmPostAmount.PostTo = bytePostTo
                                                                                       open()
                                                                                   End Sub)
        Child("frmUserCreation", Sub() ShowUserCreationForm(1))
        Child("frmSetup", Sub() ShowSetupForm(1))
        Add("frmBackupSQLServer", Sub() frms.frmBackupSQLServer.Show())
        Add("frmRestoreToSQLServer", Sub() frms.frmRestoreToSQLServer.Show())
        Child("frmServiceAuthentication", Sub() frms.frmServiceAuthentication.Show())
        Child("frmImageManagement", Sub() frms.frmImageManagement.Show())
        Add("frmChangePassword", Sub() frms.frmChangePassword.Show())
        Child("frmEmployeeEntry", Sub() ShowEmployeeEntryForm(1, 0))
        Child("frmEmployeeDesignation", Sub() ShowEmployeeDesignationForm(1))
        Child("frmDeductionSetting", Sub() ShowDeductionSettingForm(1))
        Child("frmPayBill", Sub() ShowPayBillForm(0, 0))
        Child("frmPayRuleCreation", Sub() ShowPayRuleCreationForm(1))
        Child("frmEmployeesInPayRule", Sub() ShowEmployeesInPayRuleForm(1))
        Child("frmGPFRegister", Sub() ShowGPFRegister())
        Child("frmLoanOnGPF", Sub() ShowLoanOnGPF())
        Child("frmLoanRecoveryOfGPF", Sub() ShowLoanRecoveryOfGPF())
        Child("frmGPFRuleCreation", Sub() ShowGPFRuleCreationForm(1))
        Child("frmFooterSettingGPFRegister", Sub() ShowGPFFooterHeadSettingForm(1))
        Child("frmPayBandSetting", Sub() ShowPayBandSettingForm())
        Child("frmIncrementInBasicPay", Sub() ShowIncrementInBasicPayForm())
        Child("frmArrearBillSetting", Sub() ShowArrearBillSettingForm(1))
        Child("frmArrearBill", Sub() ShowArrearPayBillForm())
        Post(1, AddressOf ShowPostAmtToGPF)
        Post(2, AddressOf ShowPostAmtToPersonal)
        Post(3, AddressOf ShowPostAmtToIncomeTax)
        Post(4, AddressOf ShowPostAmtToDeduction)
        Post(5, AddressOf ShowPostAmtToNPS)
        Child("frmCompositPostAmount", Sub() ShowCompositPostAmtn())
        Child("frmBonusBillSetting", Sub() ShowBonusBillSettingForm(1))
        Child("frmBonusBil", Sub() ShowBonusPayBillForm())
        Child("frmGPFInterestRateSetting", Sub() ShowGPFInterestRateSettingForm(1))
        Child("frmDetailPayBillRegister", Sub() ShowDetailPayBillRegister())
        Child("frmPayBillMonthWiseReport", Sub() ShowPayBillMonthWiseReport())
        Child("frmPayBillMonthWiseDetailReport", Sub() ShowPayBillMonthWiseDetailReport())
        Child("frmSalaryStatement", Sub() ShowSalaryStatement())
        Child("frmForm80", Sub() ShowForm_80())
        Add("frmGpfSlip", Sub() ShowGPFSlip())
        Add("frmPaySlip", Sub() ShowPaySlip())
        Add("frmDeductionSlip", Sub() ShowDeductionSlip())
        Add("frmListOfEmployee", Sub() ShowEmployeeListQuery())
        Child("frmAboutProduct", Sub() frms.frmAboutProduct.Show())
        Child("frmPayBillSummary", Sub() ShowPayBillSummary())
        Child("frmChalanEntryGPF", Sub() ShowChalanEntryGPF())
        Add("frmTransferListOfNetAmount", Sub() ShowTransferList())
        Add("frmTransferListOfDeductions", Sub() ShowTransferListofDeductions())
        Add("frmTransferListArrearNetAmount", Sub() ShowTransferListofArrearNetAmt())
        Add("frmTransferListOfArrearDeductions", Sub() ShowTransferListofArrearDeductions())
        Add("frmTransferListBonusNetAmount", Sub() ShowTransferListofBonusNetAmt())
        Add("frmTransferListOfBonusDeductions", Sub() ShowTransferListofBonusDeductions())
        Child("frmPayHistoryOfEmployee", Sub() frms.frmPayHistoryOfEmployee.Show())
        Child("frmAttendanceEntry", Sub() frms.frmAttendanceEntry.Show())
        Child("frmDAHistory", Sub() ShowDAHistoryForm(1))
        Child("FrmPayBillStatement", Sub() ShowPayBillStatement())
        Child("frmDepartment", Sub() ShowDepartmentForm(1))
        Child("frmDeptPaySummary", Sub() ShowDeptWiseSummary())
        Child("frmDeductionDtLimit", Sub() ShowDeductionDtLimit())
        Child("frmNPSPreDetails", Sub() ShowNPSPreDetails())
        Child("frmNPSBallanceReport", Sub() ShowNPSBallanceReport())
        Child("frmNPSBallenceReportAll", Sub() ShowNPSBallanceReportAll())
        Child("frmGPFInterestAdjustment", Sub() ShowGPFInterestAdustment())
        Child("frmGPFFinalPayment", Sub() ShowGPFFinalPayment())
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
                        If TypeOf ex Is ObjectDisposedException OrElse ex.StackTrace.Contains("MdiWindowManager.FormLocationChangedHandler") Then Return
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
