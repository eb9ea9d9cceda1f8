' DatabaseLibrary's jobs against a fresh database (PostgreSQL behind the OleDb stand-in).
Public Class DatabaseTests

    <Fact>
    Public Sub OpenConnectionReadsConnectionStringTxtAndOpensTheDatabase()
        FreshDatabase()
        Assert.StartsWith("Provider=SQLOLEDB.1;Password=payroll;Persist Security Info=True;User ID=payroll;Initial Catalog=IntactPayRoll_v1", ConString)
        Assert.Equal("Provider=SQLOLEDB.1;Password=payroll;Persist Security Info=True;User ID=payroll;Initial Catalog=Master;Data Source=localhost", MasterDatabaseConString)
        Assert.Equal(ConnectionState.Open, G__CONNECTION.State)
        Assert.Equal(1L, Scalar("Select Count(*) From P_Duel"))
        ' A server given with its port ("host,port") is read whole.
        Dim strFile As String = IO.Path.Combine(BriraTo.My.MyProject.Application.Info.DirectoryPath, "ConnectionString.Txt")
        Dim strSaved As String = IO.File.ReadAllText(strFile)
        Try
            IO.File.WriteAllText(strFile, ConString & ",5432" & vbCrLf)
            Assert.True(SetConnectionString())
            Assert.EndsWith("Data Source=localhost,5432", ConString)
        Finally
            IO.File.WriteAllText(strFile, strSaved)
            SetConnectionString()
        End Try
    End Sub

    <Fact>
    Public Sub CheckAuthenticationAllowsOnlyTheServicesAllowedToTheUser()
        FreshDatabase()
        Scalar("Insert Into P_ServiceAuthentication (ServiceNo,U_ID,Allowed,AddNew,Mod,Del,Disp,Prn,PrnDupt) Values (5,'CLERK','1','Y','N','N','Y','Y','N'),(6,'CLERK','0','N','N','N','N','N','N')")
        Assert.True(CheckAuthentication(5, "CLERK"))
        Assert.False(CheckAuthentication(6, "CLERK"))
        Assert.False(CheckAuthentication(7, "CLERK"))
    End Sub

    <Fact>
    Public Sub PermissionOnCCCReadsTheUsersRightsNoneWithoutARowAllForAdmin()
        FreshDatabase()
        Scalar("Insert Into P_ServiceAuthentication (ServiceNo,U_ID,Allowed,AddNew,Mod,Del,Disp,Prn,PrnDupt) Values (5,'CLERK','1','Y','N','N','Y','Y','N')")
        G__CURRENT_UID = "CLERK"
        Dim p As New PermissionOnCCC(5)
        Assert.Equal({"Y", "N", "N", "Y", "Y", "N"}, {p.AddNew, p.Modify, p.Delete, p.Display, p.Print, p.PrintDuplicate})
        p = New PermissionOnCCC(7)
        Assert.Equal({"N", "N", "N", "N", "N", "N"}, {p.AddNew, p.Modify, p.Delete, p.Display, p.Print, p.PrintDuplicate})
        LoginAsAdmin()
        p = New PermissionOnCCC(7)
        Assert.Equal({"Y", "Y", "Y", "Y", "Y", "Y"}, {p.AddNew, p.Modify, p.Delete, p.Display, p.Print, p.PrintDuplicate})
    End Sub

    <Fact>
    Public Sub SetEnvironmentUpdatesTheUsersSettingAndItsGlobal()
        FreshDatabase()
        Scalar("Insert Into P_EnvironmentSetup (U_ID,FieldDetail,FieldValue) Values ('CLERK','DA_Percentage','10')")
        Assert.Equal(1, SetEnvironment("DA_Percentage", "12", "CLERK"))
        Assert.Equal("12", GetEnvironment("DA_Percentage", "CLERK"))
        Assert.Equal(12.0, G__DAPERCENT)
        Assert.Equal("", GetEnvironment("No_Such_Field", "CLERK"))
    End Sub

    <Fact>
    Public Sub SetEnvironmentStoresTheAdminLockDateEncrypted()
        FreshDatabase()
        Scalar("Insert Into P_EnvironmentSetup (U_ID,FieldDetail,FieldValue) Values ('CLERK','Admin_Lock_Date','')")
        Assert.Equal(1, SetEnvironment("Admin_Lock_Date", "01-Apr-2020", "CLERK"))
        Assert.Equal(Encrypt_v1("01-Apr-2020"), Scalar("Select FieldValue From P_EnvironmentSetup Where U_ID='CLERK' And FieldDetail='Admin_Lock_Date'"))
        Assert.Equal(#4/1/2020#, G__ADMIN_LOCK_DATE)
    End Sub

    <Fact>
    Public Sub SetPrintSetupEnvironmentAddsTheSettingOnceThenUpdatesIt()
        FreshDatabase()
        Assert.Equal(1, SetPrintSetupEnvironment("Test_Font", "Arial", "Test Report"))
        Assert.Equal(1, SetPrintSetupEnvironment("Test_Font", "Courier", "Test Report"))
        Assert.Equal("Courier", GetPrintSetupEnvironment("Test_Font", "Test Report"))
        Assert.Equal(1L, Scalar("Select Count(*) From P_PrintSetupEnvironment Where SetupFor='Test Report'"))
    End Sub

    <Fact>
    Public Sub SetPayRuleEnvironmentUpdatesTheRulesSettingOnly()
        FreshDatabase()
        Scalar("Insert Into PS_PayRuleEnv (PayRuleID,Env_Field,Env_Value) Values ('PR1','RoundOff','N'),('PR2','RoundOff','N')")
        Assert.Equal(1, SetPayRuleEnvironment("RoundOff", "Y", "PR1"))
        Assert.Equal("Y", GetPayRuleEnvironment("RoundOff", "PR1"))
        Assert.Equal("N", GetPayRuleEnvironment("RoundOff", "PR2"))
    End Sub

    <Fact>
    Public Sub GetServerDateTimeIsTheServersClock()
        FreshDatabase()
        Assert.InRange(GetServerDateTime(), Now.AddMinutes(-1), Now.AddMinutes(1))
    End Sub

    <Fact>
    Public Sub IsExistStrValueAndIsAnyRecordFindOnlyWhatIsThere()
        FreshDatabase()
        Scalar("Insert Into P_User (U_ID,U_Name,U_Type,Password,Active) Values ('CLERK','Clerk','O','','Y')")
        Assert.True(IsExistStrValue("P_User", "U_ID", "CLERK"))
        Assert.False(IsExistStrValue("P_User", "U_ID", "NOBODY"))
        Assert.True(IsAnyRecord("P_User", "U_ID='CLERK' And Active='Y'"))
        Assert.False(IsAnyRecord("P_User", "U_ID='CLERK' And Active='N'"))
    End Sub

    <Fact>
    Public Sub MakePayHistoryOfEmployeeTakesTheBuiltInHeadsOfEmployeesNotRetired()
        FreshDatabase() : LoginAsAdmin() : SetAllBuiltPayHeads()
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,BasicPay,PP_Extra,GradePay,HRA,GPF_PER,IsGPFApplicable,IsGlobalDA,DA_Percentage,IsActive,DOB,DOJ,DOR) Values " &
               "(1,'Amal Roy','Clerk',25000,0,0,0,0,'N','Y',0,'Y','1980-01-15','2010-07-01','2040-01-31'),(2,'Tara Sen','Clerk',30000,0,0,0,0,'N','Y',0,'Y','1960-01-15','1990-07-01','2020-01-31')")
        Scalar("Insert Into PS_PayHistoryOfEmployee (Emp_ID,P_Year,P_Mon,PayHead,PayAmt) Values (2,2024,4,'Basic Pay [v1001]',1)")
        Dim msgs As List(Of String) = AnswerDialogs(Sub() MakePayHistoryOfEmployee(2024, 4))
        Assert.Empty(msgs)
        Assert.Equal(25000.0, Scalar("Select PayAmt From PS_PayHistoryOfEmployee Where Emp_ID=1 And P_Year=2024 And P_Mon=4 And PayHead='Basic Pay [v1001]'"))
        Assert.Equal(0L, Scalar("Select Count(*) From PS_PayHistoryOfEmployee Where Emp_ID=2 Or PayHead='DA Rate [v1]'"))
    End Sub

    <Fact>
    Public Sub RetrivePayFromPaybillReplacesTheMonthsHistoryWithItsPayBill()
        FreshDatabase()
        Scalar("Insert Into PS_PayBillDetails (PayBillID,P_Year,P_Mon,Emp_ID,PayHead,PayAmt) Values ('PAY1',2024,4,1,'Basic Pay [v1001]',25000),('PAY1',2024,4,1,'DA [v1001]',500),('PAY0',2024,3,1,'Basic Pay [v1001]',24000)")
        Scalar("Insert Into PS_PayHistoryOfEmployee (Emp_ID,P_Year,P_Mon,PayHead,PayAmt) Values (9,2024,4,'Basic Pay [v1001]',1)")
        Assert.Empty(AnswerDialogs(Sub() RetrivePayFromPaybill(2024, 4)))
        Assert.Equal(25500.0, Scalar("Select Sum(PayAmt) From PS_PayHistoryOfEmployee"))
        Assert.Equal(2L, Scalar("Select Count(*) From PS_PayHistoryOfEmployee Where Emp_ID=1 And P_Year=2024 And P_Mon=4"))
    End Sub

    <Fact>
    Public Sub BackupDatabaseFileRestoresOnTheMasterConnection()
        FreshDatabase()
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "brirato-test.bak")
        Scalar("Insert Into P_User (U_ID,U_Name) Values ('CLERK','Clerk')")
        Scalar("Backup Database " & G__DATABASENAME & " To Disk='" & strFile & "'")
        Scalar("Delete From P_User Where U_ID='CLERK'")
        Dim conMaster As Object = Activator.CreateInstance(G__CONNECTION.GetType())
        conMaster.ConnectionString = MasterDatabaseConString
        conMaster.Open()
        Dim cmd As Object = Activator.CreateInstance(GetType(DatabaseLibrary).Assembly.GetType("System.Data.OleDb.OleDbCommand"), "Restore Database " & G__DATABASENAME & " From Disk='" & strFile & "'", conMaster)
        cmd.ExecuteNonQuery()
        conMaster.Close()
        Assert.Equal("Clerk", Scalar("Select U_Name From P_User Where U_ID='CLERK'"))
    End Sub
End Class
