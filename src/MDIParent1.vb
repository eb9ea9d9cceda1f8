' Runs the main MDI window. On load it opens frmMenu as a child, and whenever any child becomes
' active it pushes frmMenu to the back so the other children sit above it.
' BlockUnauthorisedServices reads the shared G__CURRENT_UID and, for any user other than ADMIN,
' disables menu items and toolbar buttons whose numeric service code fails CheckAuthentication.
' Every other handler passes a menu or toolbar click to a Show helper or to a form's default
' instance. Some of those forms open as MDI children of this window, some as separate windows, and
' one as a modal dialog.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms


''' <summary>
''' Forms are reached through their Visual Basic default instances. Repeated clicks therefore reuse
''' one instance per form, and a form that has been closed is created again the next time its name
''' is referenced.
''' </summary>
Public Class MDIParent1

    ''' <summary>
    ''' Runs once when the window loads, so frmMenu is placed under the MDI client before any menu
    ''' command can open another child.
    ''' </summary>
    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A child before it is shown: Mono loads a shown form again when its Load makes it a child.
        frmMenu.MdiParent = Me
        frmMenu.Show()
    End Sub

    ''' <summary>
    ''' Fires each time the active MDI child changes, including when frmMenu itself gets focus.
    ''' frmMenu is then sent to the bottom of the child z-order every time, and every other child
    ''' opened later stays visible above it.
    ''' </summary>
    Private Sub MDIParent1_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        frmMenu.SendToBack()
    End Sub
    ''' <summary>
    ''' Needs G__CURRENT_UID to hold the logged-in user before it is called, because every check
    ''' reads it. The method only ever sets Enabled to False and never back to True. If it runs for
    ''' one user and then for another, items disabled the first time stay disabled. Items not named
    ''' here are never touched and keep whatever Enabled state they already had.
    ''' </summary>
    Public Sub BlockUnauthorisedServices()

        ' Trim removes surrounding spaces before the comparison, so a stored value of " ADMIN "
        ' counts as ADMIN. That user skips the whole block and keeps every item as it was.
        If Trim(G__CURRENT_UID) <> "ADMIN" Then

            ' User creation and the service authentication screen are switched off for every
            ' non-ADMIN user without asking CheckAuthentication, so no service code can grant
            ' them.
            AddNewUserToolStripMenuItem.Enabled = False
            AutheniticationToolStripMenuItem.Enabled = False

            ' Each block asks CheckAuthentication about one numeric service code for the current
            ' user, and when the answer is False it disables the items listed. The checks are
            ' independent. For example, a user who fails 500 but passes 510 loses Backup Database
            ' and keeps Restore Database.
            If Not CheckAuthentication(460, G__CURRENT_UID) Then
                mnSetup.Enabled = False
            End If
            If Not CheckAuthentication(500, G__CURRENT_UID) Then
                BackupDatabaseToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(510, G__CURRENT_UID) Then
                RestoreDatabaseToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(520, G__CURRENT_UID) Then
                ConnectionToDatabaseToolStripMenuItem.Enabled = False
            End If
            ' Code 130 switches off the Utility menu entry and the TSImageMngt toolbar button,
            ' which opens the same frmImageManagement form.
            If Not CheckAuthentication(130, G__CURRENT_UID) Then
                ImageManagementToolStripMenuItem.Enabled = False
                TSImageMngt.Enabled = False
            End If
            If Not CheckAuthentication(600, G__CURRENT_UID) Then
                PayRuleCreationToolStripMenuItem.Enabled = False
            End If
            ' Code 610 disables both arrear bill setting entries. Both call
            ' ShowArrearBillSettingForm(1), so neither route to that form stays open when the
            ' check fails.
            If Not CheckAuthentication(610, G__CURRENT_UID) Then
                ArrearBillSettingToolStripMenuItem.Enabled = False
                mnArrearBillSetting.Enabled = False
            End If
            ' Code 620 covers the two bonus bill setting entries in the same way. Both call
            ' ShowBonusBillSettingForm(1).
            If Not CheckAuthentication(620, G__CURRENT_UID) Then
                BonusBillSettingToolStripMenuItem.Enabled = False
                mnBonusBillSetting.Enabled = False
            End If

            ' GPF rule creation and GPF footer heads setting are each checked against code 700, so
            ' a user passes or fails both together.
            If Not CheckAuthentication(700, G__CURRENT_UID) Then
                GPFRuleCreationToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(700, G__CURRENT_UID) Then
                GPFFooterHeadsSettingToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(710, G__CURRENT_UID) Then
                MNGPFInterestRateSettingToolStripMenuItem.Enabled = False
            End If

            ' Code 810 switches off the menu entry for the employee profile and TSMemberEntry on
            ' the toolbar, which opens the same form through ShowEmployeeEntryForm(1, 0).
            If Not CheckAuthentication(800, G__CURRENT_UID) Then
                mnEmployeeDesignationEntry.Enabled = False
            End If
            If Not CheckAuthentication(810, G__CURRENT_UID) Then
                mnEmployeeEntryForm.Enabled = False
                TSMemberEntry.Enabled = False
            End If
            If Not CheckAuthentication(820, G__CURRENT_UID) Then
                SetEmployeeUnderPayRuleToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(825, G__CURRENT_UID) Then
                mnPayBandAndHRASetting.Enabled = False
            End If
            If Not CheckAuthentication(830, G__CURRENT_UID) Then
                mnIncrementInBasicPay.Enabled = False
            End If

            ' Codes 900, 910 and 911 gate the GPF, personal and income tax posting entries one by
            ' one, so a user may keep some of them and lose others.
            If Not CheckAuthentication(900, G__CURRENT_UID) Then
                PostAmountToGPFAcToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(910, G__CURRENT_UID) Then
                PostAmountToPersonalAcToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(911, G__CURRENT_UID) Then
                PostAmountToIncomeTaxToolStripMenuItem.Enabled = False
            End If
            ' Code 912 disables the deduction posting entry and the composite posting entry as one
            ' pair.
            If Not CheckAuthentication(912, G__CURRENT_UID) Then
                PostAmountToDeductionsToolStripMenuItem.Enabled = False
                CompositPostAmountToolStripMenuItem.Enabled = False
            End If
            ' Code 920 gates the deduction setting and the deduction date limit setting together.
            If Not CheckAuthentication(920, G__CURRENT_UID) Then
                MnDeductionSetting.Enabled = False
                MnDeductionDateLimitSetting.Enabled = False
            End If

            ' Codes 930, 940 and 950 are checked separately for the pay, arrear and bonus bill
            ' entries, so a user can keep one kind of bill and lose the others.
            If Not CheckAuthentication(930, G__CURRENT_UID) Then
                MnPayBill.Enabled = False
            End If
            If Not CheckAuthentication(940, G__CURRENT_UID) Then
                mnArrearBill.Enabled = False
            End If
            If Not CheckAuthentication(950, G__CURRENT_UID) Then
                mnBonusBill.Enabled = False
            End If


            If Not CheckAuthentication(960, G__CURRENT_UID) Then
                GPFRegisterToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(961, G__CURRENT_UID) Then
                ChalanEntryToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(1000, G__CURRENT_UID) Then
                LoanOnGPFToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(1010, G__CURRENT_UID) Then
                RecoveryOfLoanToolStripMenuItem.Enabled = False
            End If

            ' Code 1020 switches off the Reports entry and TSBookEntry on the toolbar, which also
            ' calls ShowDetailPayBillRegister.
            If Not CheckAuthentication(1020, G__CURRENT_UID) Then
                ToolStripMenuItem1.Enabled = False
                TSBookEntry.Enabled = False
            End If
            ' ToolStripMenuItem2, ToolStripMenuItem4 and ToolStripMenuItem3 take codes 1030, 1040
            ' and 1050 in that order, not in their numbered order. Their handlers open the
            ' month-wise pay bill report, the salary statement and the pay slip.
            If Not CheckAuthentication(1030, G__CURRENT_UID) Then
                ToolStripMenuItem2.Enabled = False
            End If
            If Not CheckAuthentication(1040, G__CURRENT_UID) Then
                ToolStripMenuItem4.Enabled = False
            End If
            If Not CheckAuthentication(1050, G__CURRENT_UID) Then
                ToolStripMenuItem3.Enabled = False
            End If
            If Not CheckAuthentication(1060, G__CURRENT_UID) Then
                GPFSlipToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(1070, G__CURRENT_UID) Then
                Form80ToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(1090, G__CURRENT_UID) Then
                DeductionSlipToolStripMenuItem.Enabled = False
            End If

            ' Both transfer list entries share code 1100, so they are enabled or disabled
            ' together.
            If Not CheckAuthentication(1100, G__CURRENT_UID) Then
                TransferListToolStripMenuItem.Enabled = False
            End If
            If Not CheckAuthentication(1100, G__CURRENT_UID) Then
                TransferListOfDeductionsToolStripMenuItem.Enabled = False
            End If

        End If

    End Sub
    ''' <summary>
    ''' Exit goes through frmMenu.ExitPointFromSoftware, so this menu entry follows whatever
    ''' shutdown steps that method takes.
    ''' </summary>
    Private Sub MnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnExit.Click
        frmMenu.ExitPointFromSoftware()
    End Sub

    ''' <summary>
    ''' No MdiParent is set, so the password form opens as its own top-level window rather than
    ''' inside this MDI window.
    ''' </summary>
    Private Sub mnChangePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnChangePassword.Click
        frmChangePassword.Show()
    End Sub

    ''' <summary>
    ''' Reachable only while AddNewUserToolStripMenuItem stays enabled, which
    ''' BlockUnauthorisedServices allows only for ADMIN.
    ''' </summary>
    Private Sub AddNewUserToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddNewUserToolStripMenuItem.Click
        ShowUserCreationForm(1)
    End Sub

    Private Sub mnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSetup.Click
        ShowSetupForm(1)

    End Sub

    ''' <summary>
    ''' Backup and restore forms open as separate windows, without an MdiParent.
    ''' </summary>
    Private Sub BackupDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupDatabaseToolStripMenuItem.Click
        frmBackupSQLServer.Show()
    End Sub

    Private Sub RestoreDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreDatabaseToolStripMenuItem.Click
        frmRestoreToSQLServer.Show()
    End Sub

    Private Sub ManagePhotographToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmImageManagement.MdiParent = Me
        frmImageManagement.Show()
    End Sub

    Private Sub ConnectionToDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectionToDatabaseToolStripMenuItem.Click
        ' ReSetConnectionString returning False means the connection failed. On success nothing
        ' reconnects here; the user is only told to restart for the new connection to apply.
        If ReSetConnectionString() = False Then
            MsgBox("Fail to make connection to the Database Server.", MsgBoxStyle.Critical)
        Else
            MsgBox("Exit from software and restart again to get effect of new Database Connection.", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Opens as an MDI child. For every user except ADMIN, BlockUnauthorisedServices disables this
    ''' entry unconditionally.
    ''' </summary>
    Private Sub AutheniticationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutheniticationToolStripMenuItem.Click
        frmServiceAuthentication.MdiParent = Me
        frmServiceAuthentication.Show()
    End Sub
    Private Sub UserManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManualToolStripMenuItem.Click

    End Sub
    ''' <summary>
    ''' MdiParent is set before Show, the same order the Load handler uses for frmMenu.
    ''' TSImageMngt_Click runs these same two lines.
    ''' </summary>
    Private Sub ImageManagementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageManagementToolStripMenuItem.Click
        frmImageManagement.MdiParent = Me
        frmImageManagement.Show()
    End Sub
    ''' <summary>
    ''' Passes (1, 0), the same arguments the TSMemberEntry toolbar button uses, so both routes open
    ''' the employee form the same way.
    ''' </summary>
    Private Sub mnEmployeeEntryForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEmployeeEntryForm.Click
        ShowEmployeeEntryForm(1, 0)
    End Sub

    Private Sub mnEmployeeDesignationEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEmployeeDesignationEntry.Click
        ShowEmployeeDesignationForm(1)
    End Sub

    Private Sub MnDeductionSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnDeductionSetting.Click
        ShowDeductionSettingForm(1)
    End Sub
    ''' <summary>
    ''' The pay bill helper receives (0, 0), while most setting helpers in this class receive 1.
    ''' </summary>
    Private Sub MnPayBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnPayBill.Click
        ShowPayBillForm(0, 0)
    End Sub
    Private Sub PayRuleCreationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayRuleCreationToolStripMenuItem.Click
        ShowPayRuleCreationForm(1)
    End Sub

    Private Sub SetEmployeeUnderPayRuleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetEmployeeUnderPayRuleToolStripMenuItem.Click
        ShowEmployeesInPayRuleForm(1)
    End Sub
    Private Sub GPFRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPFRegisterToolStripMenuItem.Click
        ShowGPFRegister()
    End Sub

    Private Sub LoanOnGPFToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoanOnGPFToolStripMenuItem.Click
        ShowLoanOnGPF()
    End Sub

    Private Sub RecoveryOfLoanToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecoveryOfLoanToolStripMenuItem.Click
        ShowLoanRecoveryOfGPF()
    End Sub
    Private Sub GPFRuleCreationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPFRuleCreationToolStripMenuItem.Click

        ShowGPFRuleCreationForm(1)
    End Sub

    Private Sub GPFFooterHeadsSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPFFooterHeadsSettingToolStripMenuItem.Click

        ShowGPFFooterHeadSettingForm(1)
    End Sub

    Private Sub mnPayBandAndHRASetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPayBandAndHRASetting.Click
        ShowPayBandSettingForm()
    End Sub

    Private Sub mnIncrementInBasicPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnIncrementInBasicPay.Click
        ShowIncrementInBasicPayForm()
    End Sub

    ''' <summary>
    ''' Same call as mnArrearBillSetting_Click, so either menu entry opens the same arrear bill
    ''' setting form.
    ''' </summary>
    Private Sub ArrearBillSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrearBillSettingToolStripMenuItem.Click
        ShowArrearBillSettingForm(1)
    End Sub

    Private Sub mnArrearBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnArrearBill.Click
        ShowArrearPayBillForm()
    End Sub
    Private Sub PostAmountToGPFAcToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostAmountToGPFAcToolStripMenuItem.Click
        ShowPostAmtToGPF()
    End Sub

    Private Sub PostAmountToPersonalAcToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostAmountToPersonalAcToolStripMenuItem.Click
        ShowPostAmtToPersonal()
    End Sub

    Private Sub TSMemberEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMemberEntry.Click
        ShowEmployeeEntryForm(1, 0)
    End Sub

    Private Sub TSLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSLock.Click
        ' ShowDialog is modal: the handler does not return, and the program's other windows take
        ' no input, until the lock form closes.
        frmTerminalLock.ShowDialog()
    End Sub

    Private Sub TSBookEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBookEntry.Click
        ShowDetailPayBillRegister()
    End Sub

    Private Sub TSImageMngt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSImageMngt.Click
        frmImageManagement.MdiParent = Me
        frmImageManagement.Show()
    End Sub

    ''' <summary>
    ''' Same call as mnBonusBillSetting_Click, so either entry opens the bonus bill setting form.
    ''' </summary>
    Private Sub BonusBillSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BonusBillSettingToolStripMenuItem.Click
        ShowBonusBillSettingForm(1)
    End Sub

    Private Sub mnBonusBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBonusBill.Click
        ShowBonusPayBillForm()
    End Sub

    ''' <summary>
    ''' The method name differs from the item it handles, MNGPFInterestRateSettingToolStripMenuItem.
    ''' That item is gated by code 710.
    ''' </summary>
    Private Sub GPFInterestRateSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNGPFInterestRateSettingToolStripMenuItem.Click
        ShowGPFInterestRateSettingForm(1)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ShowDetailPayBillRegister()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ShowPayBillMonthWiseReport()
    End Sub

    ''' <summary>
    ''' This entry has no service code in BlockUnauthorisedServices, so every user keeps whatever
    ''' Enabled state it already has.
    ''' </summary>
    Private Sub MonthWisePayDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonthWisePayDetailsToolStripMenuItem.Click
        ShowPayBillMonthWiseDetailReport()
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ShowSalaryStatement()
    End Sub

    ''' <summary>
    ''' Second route to the arrear bill setting form, with the same argument and the same code 610
    ''' as ArrearBillSettingToolStripMenuItem.
    ''' </summary>
    Private Sub mnArrearBillSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnArrearBillSetting.Click
        ShowArrearBillSettingForm(1)
    End Sub

    ''' <summary>
    ''' Second route to the bonus bill setting form, gated with BonusBillSettingToolStripMenuItem
    ''' under code 620.
    ''' </summary>
    Private Sub mnBonusBillSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBonusBillSetting.Click
        ShowBonusBillSettingForm(1)
    End Sub

    Private Sub Form80ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form80ToolStripMenuItem.Click
        ShowForm_80()
    End Sub

    Private Sub GPFSlipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPFSlipToolStripMenuItem.Click
        ShowGPFSlip()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ShowPaySlip()
    End Sub

    Private Sub DeductionSlipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeductionSlipToolStripMenuItem.Click
        ShowDeductionSlip()
    End Sub

    ''' <summary>
    ''' Like the pay history, attendance and department entries, the employee list has no service
    ''' code check.
    ''' </summary>
    Private Sub EmployeeListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeListToolStripMenuItem.Click
        ShowEmployeeListQuery()
    End Sub

    Private Sub HelpFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpFileToolStripMenuItem.Click
        ' SendKeys.Send queues an F1 keystroke for whichever control has focus, so the help shown
        ' depends on how the active form handles F1. No help file is opened directly here.
        SendKeys.Send("{F1}")
    End Sub

    Private Sub AboutProductToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutProductToolStripMenuItem.Click
        ' The about form opens as an MDI child, so frmMenu is sent behind it as soon as it
        ' activates.
        frmAboutProduct.MdiParent = Me
        frmAboutProduct.Show()
    End Sub

    Private Sub PostAmountToIncomeTaxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostAmountToIncomeTaxToolStripMenuItem.Click
        ShowPostAmtToIncomeTax()
    End Sub

    Private Sub PostAmountToDeductionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostAmountToDeductionsToolStripMenuItem.Click
        ShowPostAmtToDeduction()
    End Sub

    Private Sub PayBillSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayBillSummaryToolStripMenuItem.Click
        ShowPayBillSummary()
    End Sub

    ''' <summary>
    ''' Gated by code 961 in BlockUnauthorisedServices, separate from the GPF register's code 960.
    ''' </summary>
    Private Sub ChalanEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChalanEntryToolStripMenuItem.Click
        ShowChalanEntryGPF()
    End Sub

    Private Sub TransferListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferListToolStripMenuItem.Click
        ShowTransferList()
    End Sub

    Private Sub TransferListOfDeductionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferListOfDeductionsToolStripMenuItem.Click

        ShowTransferListofDeductions()
    End Sub

    Private Sub PayHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayHistoryToolStripMenuItem.Click
        ' The pay history and attendance forms open as MDI children, with MdiParent set before
        ' Show.
        frmPayHistoryOfEmployee.MdiParent = Me
        frmPayHistoryOfEmployee.Show()
    End Sub

    Private Sub AttendanceEntryOfEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttendanceEntryOfEmployeeToolStripMenuItem.Click
        frmAttendanceEntry.MdiParent = Me
        frmAttendanceEntry.Show()
    End Sub

    ''' <summary>
    ''' The method name differs from the handled item, mnTransferListArrearNetAmt. The arrear and
    ''' bonus transfer list entries below have no service code check.
    ''' </summary>
    Private Sub TransferListOfNetAmountToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTransferListArrearNetAmt.Click
        ShowTransferListofArrearNetAmt()
    End Sub

    Private Sub mnTransferListArrearDeduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnTransferListArrearDeduction.Click
        ShowTransferListofArrearDeductions()
    End Sub

    Private Sub mnTransferListBonusNetAmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnTransferListBonusNetAmt.Click
        ShowTransferListofBonusNetAmt()
    End Sub

    Private Sub mnTransferListBonusDeduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnTransferListBonusDeduction.Click
        ShowTransferListofBonusDeductions()
    End Sub

    ''' <summary>
    ''' DA history, pay bill statement and department entries all pass through without any check in
    ''' BlockUnauthorisedServices.
    ''' </summary>
    Private Sub MNDAHistorySetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNDAHistorySetting.Click
        ShowDAHistoryForm(1)
    End Sub

    Private Sub PayBillStatement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayBillStatement.Click
        ShowPayBillStatement()
    End Sub

    Private Sub DepartmentCreation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentCreation.Click
        ShowDepartmentForm(1)
    End Sub

    Private Sub DepartmentWSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentWSummary.Click
        ShowDeptWiseSummary()
    End Sub

    Private Sub MnDeductionDateLimitSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnDeductionDateLimitSetting.Click
        ShowDeductionDtLimit()
    End Sub

    ''' <summary>
    ''' Shares code 912 with PostAmountToDeductionsToolStripMenuItem, so both posting routes are
    ''' disabled together.
    ''' </summary>
    Private Sub CompositPostAmountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompositPostAmountToolStripMenuItem.Click
        ShowCompositPostAmtn()
    End Sub

    ''' <summary>
    ''' The NPS entries, NPS posting, GPF interest adjustment and GPF final payment from here to the
    ''' end have no service code in BlockUnauthorisedServices.
    ''' </summary>
    Private Sub mnNPSPreDetailsSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnNPSPreDetailsSetting.Click
        ShowNPSPreDetails()
    End Sub

    Private Sub MnNPSBallanceReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnNPSBallanceReport.Click
        ShowNPSBallanceReport()
    End Sub

    Private Sub mnNPSBalanceReportAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnNPSBalanceReportAll.Click
        ShowNPSBallanceReportAll()
    End Sub

    Private Sub GPFInterestAdjustmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPFInterestAdjustmentToolStripMenuItem.Click
        ShowGPFInterestAdustment()
    End Sub

    Private Sub MNPostAmountToNPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNPostAmountToNPS.Click
        ShowPostAmtToNPS()
    End Sub

    Private Sub GPFFinalPaymentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPFFinalPaymentToolStripMenuItem.Click
        ShowGPFFinalPayment()
    End Sub
End Class
