Imports System.Reflection

' The employee and setting masters behind the menus: each opened by its Show sub, one entry its
' code refuses, one good entry saved and read back, by the form or by the pay rule's own readers.
Public Class MasterFormTests

    ' The window events are handled first, so that the form just shown is the active window that
    ' owns the next message box (the one active before may be closed by then).
    Private Shared Function Opened(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' A control's event is raised as the control raises it when used.
    Private Shared Sub Raise(c As Control, onEvent As String)
        c.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub AddEmployee()
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,BasicPay,GradePay,HRA) Values (1,'Tara Sen','Clerk','Town',20000,5000,900)")
    End Sub

    <Fact>
    Public Sub DepartmentNeedsANameAndIsListedInItsSequence()
        FreshDatabase() : LoginAsAdmin()
        ShowDepartmentForm(1)
        Dim f = Opened(Of frmDepartment)()
        Assert.Equal({"Department Name Should Not be Blank."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.txtDepartmentName.Text = "Physics" : f.txtSeqNo.Text = "2"
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        Assert.Equal(2L, CLng(Scalar("Select SeqNo From PS_Department Where DepartmentName='Physics'")))
        f = Opened(Of frmDepartment)()
        f.lstDepartment.SelectedIndex = 0
        Raise(f.lstDepartment, "OnDoubleClick")
        Assert.Equal({"Physics", "MODIFY", "2"}, {f.txtDepartmentName.Text, f.txtOperation.Text, f.txtSeqNo.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub DesignationNeedsTextAndIsRefusedTwice()
        FreshDatabase() : LoginAsAdmin()
        ShowEmployeeDesignationForm(1)
        Dim f = Opened(Of frmEmployeeDesignation)()
        Assert.Equal({"Employee Designation Should Not be Blank."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.txtDesignation.Text = "Lecturer"
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        f = Opened(Of frmEmployeeDesignation)()
        Assert.Equal({"Lecturer"}, f.lstDesignation.Items.Cast(Of String)())
        f.txtDesignation.Text = "Lecturer"
        Assert.Equal({"Employee Designation Already Exists."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.Close()
    End Sub

    <Fact>
    Public Sub EmployeeProfileNeedsANameAndIsWhatThePayRuleReads()
        FreshDatabase() : LoginAsAdmin()
        Scalar("Insert Into PS_EmployeeDesignation (EmployeeDesignation) Values ('Lecturer')")
        Scalar("Insert Into PS_Department (DepartmentName,SeqNo) Values ('Physics',1)")
        ShowEmployeeEntryForm(1, 0)
        Dim f = Opened(Of frmEmployeeEntry)()
        Assert.Equal("1", f.txtEmpID.Text)
        Assert.Equal({"Employee Name Should Not be Blank."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.txtEmpName.Text = "Tara Sen" : f.cmbCategory.Text = "Teaching Staff" : f.cmbDesignation.Text = "Lecturer"
        f.cmbDepartment.Text = "Physics" : f.txtBasicPay.Text = "20000" : f.txtGradePay.Text = "5000"
        f.chkIsGPFApplicable.Checked = True : f.chkIsGPFPer.Checked = True : f.txtGPFPer.Text = "12"
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        Assert.Equal(3000.0, GetGPF_v1001(1))
        Assert.Equal("Physics", Scalar("Select Department From PS_Employee Where Emp_ID=1"))
        Dim png As New IO.MemoryStream
        Dim bmp As New Bitmap(4, 4) : bmp.Save(png, Imaging.ImageFormat.Png)
        Scalar("Insert Into P_Photograph (Emp_ID,PassportPhoto) Values (1,decode('" & BitConverter.ToString(png.ToArray()).Replace("-", "") & "','hex'))")
        Opened(Of frmEmployeeEntry)().Close()
        ShowEmployeeEntryForm(1, 1)
        f = Opened(Of frmEmployeeEntry)()
        Assert.Equal({"MODIFY", "Tara Sen", "Lecturer", "12"}, {f.txtOperation.Text, f.txtEmpName.Text, f.cmbDesignation.Text, f.txtGPFPer.Text})
        Assert.True(f.chkIsGPFPer.Checked)
        Assert.NotNull(f.picPhotograph.Image)
        f.Close()
    End Sub

    ' A photograph picked and saved for one employee is not saved again for the next one entered, nor
    ' a picture for the next picture ID.
    <Fact>
    Public Sub PhotographIsSavedForTheEmployeeItWasPickedFor()
        FreshDatabase() : LoginAsAdmin() : AddEmployee()
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address) Values (2,'Amal Roy','Clerk','Town')")
        Dim strFile As String = IO.Path.GetTempFileName()
        Call New Bitmap(4, 4).Save(strFile, Imaging.ImageFormat.Png)
        Dim f As New frmImageManagement
        f.Show()
        f.txtEmpID.Text = "1" : Raise(f.txtEmpID, "OnLostFocus")
        f.picPhotograph.ImageLocation = strFile ' the file picked, where cmbSetPhotograph puts it
        AnswerDialogs(Sub() f.cmbSave.PerformClick())
        f.txtEmpID.Text = "2" : Raise(f.txtEmpID, "OnLostFocus")
        AnswerDialogs(Sub() f.cmbSave.PerformClick())
        Assert.Equal("1", Scalar("Select string_agg(Emp_ID::text, ',') From P_Photograph"))
        f.TabControl1.SelectedTab = f.TabPage3 : f.txtImageID.Text = "Logo"
        f.picImage.ImageLocation = strFile
        AnswerDialogs(Sub() f.cmdSaveImg.PerformClick())
        f.txtImageID.Text = "Seal"
        AnswerDialogs(Sub() f.cmdSaveImg.PerformClick())
        Assert.Equal("Logo", Scalar("Select string_agg(PictureID, ',') From P_UsedPicture Where PictureID In ('Logo','Seal')"))
        IO.File.Delete(strFile)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeductionSettingNeedsAnEmployeeAndGivesTheMonthsValue()
        FreshDatabase() : LoginAsAdmin() : AddEmployee()
        Scalar("Insert Into PS_PayRule (PayRuleID) Values ('R1')")
        Scalar("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo) Values ('R1','Basic Pay [v1001]','Basic',1),('R1','Income Tax [v1001]','I.Tax',2)")
        ShowDeductionSettingForm(1)
        Dim f = Opened(Of frmDeductionSetting)()
        Assert.Equal({"Employee ID Should Not be Blank."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.txtEmpID.Text = "1" : f.cmbPayRuleID.Focus() ' the ID is looked up as the box is left
        f.cmbPayRuleID.SelectedItem = "R1"
        Assert.Equal({"I.Tax"}, f.cmbDeductionHead.Items.Cast(Of String)())
        f.cmbDeductionHead.SelectedIndex = 0 : f.txtMonth3.Text = "500"
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        Assert.Equal(500.0, GetDeduction_v1001(1, 3, "Income Tax [v1001]", "R1"))
        f = Opened(Of frmDeductionSetting)()
        f.txtEmpID.Text = "1" : Raise(f.txtEmpID, "OnLostFocus")
        f.cmbPayRuleID.SelectedItem = "R1" : f.cmbDeductionHead.SelectedIndex = 0
        Assert.Equal({"MODIFY", "500", ""}, {f.txtOperation.Text, f.txtMonth3.Text, f.txtMonth4.Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub EnvironmentSettingNeedsADAPercentageAndKeepsIt()
        FreshDatabase() : LoginAsAdmin()
        ShowSetupForm(1)
        Dim f = Opened(Of frmSetup)()
        f.txtDAPercentage.Text = ""
        Assert.Equal({"D.A. Percentage Should Not be Blank."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.txtDAPercentage.Text = "38" : f.chkShowPrintPrev.Checked = True
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        Assert.Equal({"38", "Y"}, {GetEnvironment("DA_Percentage"), GetEnvironment("ShowPrintPrev", "ADMIN")})
        Assert.Equal(38.0, G__DAPERCENT)
        f = Opened(Of frmSetup)()
        Assert.Equal("38", f.txtDAPercentage.Text)
        Assert.True(f.chkShowPrintPrev.Checked)
        f.Close()
    End Sub

    <Fact>
    Public Sub PayBandNeedsAValueAndIsWhatThePayRuleReads()
        FreshDatabase() : LoginAsAdmin() : AddEmployee()
        ShowPayBandSettingForm()
        Dim f = Opened(Of frmPayBandSetting)()
        f.txtEmpID.Text = "1" : Raise(f.txtEmpID, "OnLostFocus")
        Assert.Equal({"Tara Sen", "5000", "900"}, {f.txtEmpName.Text, f.txtGradePay.Text, f.txtHRA.Text})
        f.txtGradePay.Text = ""
        Assert.Equal({"Pay Band Should Not be Blank."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.txtGradePay.Text = "5400" : f.txtHRA.Text = "1200"
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        Assert.Equal({5400.0, 1200.0}, {GetPayBand(1), GetHRA(1)})
        Opened(Of frmPayBandSetting)().Close()
    End Sub

    <Fact>
    Public Sub IncrementNeedsAnAmountAndRaisesTheBasicPay()
        FreshDatabase() : LoginAsAdmin() : AddEmployee()
        ShowIncrementInBasicPayForm()
        Dim f = Opened(Of frmIncrementInBasicPay)()
        f.txtEmpID.Text = "1" : Raise(f.txtEmpID, "OnLostFocus")
        Assert.Equal({"Increment Should Not be Blank."}, AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick")))
        f.txtIncrement.Text = "600"
        Assert.Equal("20600", f.txtNewBasicPay.Text)
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        Assert.Equal(20600.0, GetBasicPay(1))
        Opened(Of frmIncrementInBasicPay)().Close()
    End Sub

    ' On a form of pay heads: the built-in Basic Pay is chosen and added (its formula box is cleared
    ' and locked), then a head of the user's own is typed and left, and given a formula.
    Private Shared Sub AddFormulaHeadAfterBuiltInHead(f As Form, intFormulaCol As Integer)
        Dim c As Func(Of String, Control) = Function(strName) f.Controls.Find(strName, True)(0)
        CType(c("CmbPayHeadType"), ComboBox).SelectedItem = "Income" ' Basic Pay's own type: a change of type would unlock the box
        c("txtSeqNo").Text = "1" : CType(c("cmbPayHeadID"), ComboBox).SelectedItem = "Basic Pay [v1001]" : c("txtColumnWidth").Text = "900"
        Assert.False(c("txtExpression").Enabled)
        Assert.Empty(AnswerDialogs(Sub() Raise(c("cmdAdd"), "OnClick")))
        c("txtSeqNo").Text = "2" : c("cmbPayHeadID").Text = "DA" : Raise(c("cmbPayHeadID"), "OnLostFocus")
        Assert.True(c("txtExpression").Enabled)
        c("txtExpression").Text = "Basic Pay [v1001]*38/100"
        Assert.Empty(AnswerDialogs(Sub() Raise(c("cmdAdd"), "OnClick")))
        Dim grid = CType(c("Grid"), AxMSFlexGridLib.AxMSFlexGrid)
        Assert.Equal({"DA", "Basic Pay [v1001]*38/100"}, {grid.get_TextMatrix(2, 6), grid.get_TextMatrix(2, intFormulaCol)})
        ' A name that is no head of the form makes the formula wrong.
        c("txtSeqNo").Text = "3" : c("cmbPayHeadID").Text = "HRA" : Raise(c("cmbPayHeadID"), "OnLostFocus")
        c("txtExpression").Text = "Basic Pay [v1001]*XYZ*2"
        Assert.Equal({"XYZ Not a valid literal.", "Wrong Expression/Formula."}, AnswerDialogs(Sub() Raise(c("cmdAdd"), "OnClick")))
        f.Close()
    End Sub

    <Fact>
    Public Sub AHeadWithAFormulaCanFollowABuiltInHead()
        FreshDatabase() : LoginAsAdmin()
        ShowPayRuleCreationForm(1)
        AddFormulaHeadAfterBuiltInHead(Opened(Of frmPayRuleCreation)(), 14)
        ShowArrearBillSettingForm(1)
        AddFormulaHeadAfterBuiltInHead(Opened(Of frmArrearBillSetting)(), 15)
    End Sub

    ' A user without stored rights is given the services' defaults, not the rights of the user
    ' shown before.
    <Fact>
    Public Sub RightsSetForAUserWithoutStoredRightsAreTheDefaults()
        FreshDatabase() : LoginAsAdmin()
        Scalar("Insert Into P_User (U_ID,U_Name,U_Type,Password,Active) Values ('CLERK','Clerk','U','','Y'),('CLERK2','Clerk Two','U','','Y')")
        Scalar("Insert Into P_ServiceAuthentication (ServiceNo,U_ID,Allowed,AddNew,Mod,Del,Disp,Prn,PrnDupt) Values (1100,'CLERK','0','X','X','X','N','N','N')")
        Dim f As New frmServiceAuthentication
        f.Show()
        f.cmbUser.SelectedItem = "CLERK" : f.cmbUser.SelectedItem = "CLERK2"
        AnswerDialogs(Sub() Raise(f.cmbSet, "OnClick"))
        Assert.Equal("Y", Scalar("Select Prn From P_ServiceAuthentication Where U_ID='CLERK2' And ServiceNo=1100"))
        f.Close()
    End Sub

    <Fact>
    Public Sub BuiltInGPFFooterHeadIsAddedAndIsInTheRegistersFooter()
        FreshDatabase() : LoginAsAdmin()
        Scalar("Insert Into PS_GPFRule (GPFRuleID) Values ('G1')")
        Scalar("Insert Into PS_GPFRule_GPFHeads (GPFRuleID,GPFHeadID,GPFHead_Title,GPFHead_SeqNo,IsPrintInGPGRegister,IsPrintHeadTotal,IsRoundOff,ColumnWidth,Expression) Values ('G1','Subscription','Subscription',1,'Y','N','N',900,'<Blank Head>')")
        ShowGPFFooterHeadSettingForm(1)
        Dim f = Opened(Of frmFooterSettingGPFRegister)()
        f.cmbGPFRuleID.SelectedItem = "G1"
        f.txtSeqNo.Text = "1" : f.cmbGPFHeadID.SelectedItem = "GPF_%" : f.txtGPFHeadTitle.Text = "GPF %" : f.txtColumnWidth.Text = "900"
        Assert.False(f.txtExpression.Enabled)
        Assert.Empty(AnswerDialogs(Sub() Raise(f.cmdAdd, "OnClick")))
        AnswerDialogs(Sub() Raise(f.cmdSave, "OnClick"), "Yes")
        Opened(Of frmFooterSettingGPFRegister)().Close()
        Assert.Empty(AnswerDialogs(Sub() ShowGPFRegister()))
        Dim r = Opened(Of frmGPFRegister)()
        Assert.Equal({"GPF_%", "A", "GPF %"}, {r.Grid1.get_TextMatrix(0, 6), r.Grid1.get_TextMatrix(4, 6), r.Grid1.get_TextMatrix(5, 6)})
        r.Close()
    End Sub

End Class
