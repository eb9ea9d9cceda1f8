Public Class frmSetup
    ''' <summary>
    ''' The settings always stand in P_EnvironmentSetup, so every save modifies them. Policies,
    ''' current date, D.A. percentage and admin lock date are kept for all users ("**"), print
    ''' preview and cover page for the logged-in user, as frmMenu reads them.
    ''' </summary>
    Public ByteOperation As Byte
    Private Perm As PermissionOnCCC = New PermissionOnCCC(460)

    Private Sub frmSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ByteOperation = 2 : txtOperation.Text = "MODIFY"
        For Each Cmb As ComboBox In New ComboBox() {cmbCurDatePolicy, cmbVoucherDtPolicy, cmbVoucherNoPolicy}
            Cmb.Items.Add("Automatic")
            Cmb.Items.Add("Manual")
        Next
        cmbCurDatePolicy.Text = GetEnvironment("Cur_Date_Policy")
        cmbVoucherDtPolicy.Text = GetEnvironment("VoucherDtPolicy")
        cmbVoucherNoPolicy.Text = GetEnvironment("VoucherNoPolicy")
        txtDAPercentage.Text = GetEnvironment("DA_Percentage")
        chkShowPrintPrev.Checked = (GetEnvironment("ShowPrintPrev", G__CURRENT_UID & "") = "Y")
        chkShowCoverPage.Checked = (GetEnvironment("ShowCoverPage", G__CURRENT_UID & "") = "Y")
        If G__CUR_DATE > dtCurDate.MinDate Then dtCurDate.Value = G__CUR_DATE
        If G__ADMIN_LOCK_DATE > dtAdminLockDate.MinDate Then dtAdminLockDate.Value = G__ADMIN_LOCK_DATE
        ' Only the administrator moves the lock date, as frmDate tells other users.
        dtAdminLockDate.Enabled = (Trim(G__CURRENT_UID) = "ADMIN")
    End Sub

    Private Sub frmSetup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            ExitPoint()
        ElseIf KeyAscii = 13 Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.S And e.KeyData \ &H10000 = 2 Then SaveData()
    End Sub

    Private Sub txtDAPercentage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDAPercentage.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtDAPercentage.Text, KeyAscii, Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ' The stored current date counts only under the Manual policy; Automatic takes the server's.
    Private Sub cmbCurDatePolicy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCurDatePolicy.SelectedIndexChanged
        dtCurDate.Enabled = (cmbCurDatePolicy.Text = "Manual")
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub SaveData()
        If Perm.Modify <> "Y" Then MsgBox("You are not authorised to modify environment setting.", MsgBoxStyle.Information) : Exit Sub
        If Trim(cmbCurDatePolicy.Text) = "" Then MsgBox("Current Date Policy Should Not be Blank.", MsgBoxStyle.Critical) : cmbCurDatePolicy.Focus() : Exit Sub
        ' frmMenu parses the percentage with Double.Parse at every start, so it may not be blank.
        If Not IsNumeric(Trim(txtDAPercentage.Text)) Then MsgBox("D.A. Percentage Should Not be Blank.", MsgBoxStyle.Critical) : txtDAPercentage.Focus() : Exit Sub
        If cmbCurDatePolicy.Text = "Manual" And dtCurDate.Value.Date <= dtAdminLockDate.Value.Date And Trim(G__CURRENT_UID) <> "ADMIN" Then
            MsgBox("You Can't Set Current Date Before The Admin Lock Date. Meet administrator to unlock it.", MsgBoxStyle.Critical) : dtCurDate.Focus() : Exit Sub
        End If
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            ' SetEnvironment reports its own failure; the rest are saved all the same.
            SetEnvironment("Cur_Date_Policy", cmbCurDatePolicy.Text, "**", "")
            If cmbCurDatePolicy.Text = "Manual" Then SetEnvironment("Cur_Date", Format(dtCurDate.Value, "dd-MMM-yyyy"), "**", "")
            SetEnvironment("VoucherDtPolicy", cmbVoucherDtPolicy.Text, "**", "")
            SetEnvironment("VoucherNoPolicy", cmbVoucherNoPolicy.Text, "**", "")
            SetEnvironment("DA_Percentage", Trim(txtDAPercentage.Text), "**", "")
            SetEnvironment("ShowPrintPrev", IIf(chkShowPrintPrev.Checked, "Y", "N"), G__CURRENT_UID & "", "")
            SetEnvironment("ShowCoverPage", IIf(chkShowCoverPage.Checked, "Y", "N"), G__CURRENT_UID & "", "")
            If Trim(G__CURRENT_UID) = "ADMIN" Then SetEnvironment("Admin_Lock_Date", Format(dtAdminLockDate.Value, "dd-MMM-yyyy"), "**", "")
            Me.Close() : ShowSetupForm(1)
        End If
    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
