Imports System.Reflection

' The posting, chalan, G.P.F. interest rate and N.P.S. pre detail forms, opened through their
' menus' Show subs, and the reports on pay bills made here.
Public Class PostingAndReportTests

    Private Shared Sub AddEmployee(id As Long, name As String)
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,IsNPSApplicable) Values (" & id & ",'" & name & "','Clerk','Town','Y')")
    End Sub

    Private Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' Windows of the tests before are done with first (a message box shown while their messages wait
    ' would close at once).
    Private Shared Sub Fresh()
        Application.DoEvents()
        FreshDatabase() : LoginAsAdmin()
    End Sub

    ' Leaving a box as a user does: its LostFocus lookups run.
    Private Shared Sub Leave(c As Control)
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' A button pressed as the user presses it, the confirmation answered Yes; the messages shown.
    Private Shared Function Click(b As Button) As List(Of String)
        Return AnswerDialogs(Sub() GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty}), "Yes")
    End Function

    <Theory>
    <InlineData(1)> <InlineData(2)> <InlineData(3)> <InlineData(4)> <InlineData(5)>
    Public Sub EachPostAmountEntrySavesAPostingThePaySlipCodeReadsBack(postTo As Integer)
        Fresh() : AddEmployee(5, "Amal Roy")
        Select Case postTo
            Case 1 : ShowPostAmtToGPF()
            Case 2 : ShowPostAmtToPersonal()
            Case 3 : ShowPostAmtToIncomeTax()
            Case 4 : ShowPostAmtToDeduction()
            Case 5 : ShowPostAmtToNPS()
        End Select
        Dim f = Opened(Of frmPostAmount)()
        f.cmbReferenceID.Text = "AR-Apr-25:Jun-25_1" : f.dtPostOn.Value = New Date(2025, 7, 1)
        f.txtEmpID.Text = "5" : Leave(f.txtEmpID)
        f.txtHeadDesc.Text = "P.Tax"
        f.txtAmount.Text = "1250.5" : f.txtComments.Text = "arrear"
        Assert.Empty(Click(f.cmdSave).Where(Function(m) Not m.StartsWith("Do you want")))
        Dim dblRead As Double
        Select Case postTo
            Case 1 : dblRead = GetGPFPostedAmtToEmployee("AR-Apr-25:Jun-25_1", 5, 2025, 7)
            Case 2 : dblRead = GetCashPostedAmtToEmployee("AR-Apr-25:Jun-25_1", 5, 2025, 7)
            Case 3 : dblRead = GetIncomeTaxPostedAmtToEmployee("AR-Apr-25:Jun-25_1", 5, 2025, 7)
            Case 4 : dblRead = GetDeductionPostedAmtToEmployee("AR-Apr-25:Jun-25_1", "P.Tax", 5, 2025, 7)
            Case 5 : dblRead = GetNPSPostedAmtToEmployee("AR-Apr-25:Jun-25_1", 5, 2025, 7)
        End Select
        Assert.Equal(1250.5, dblRead)
        Assert.Equal("Amal Roy", f.Grid.TextMatrix(1, 2))
        f.Close()
    End Sub

    <Fact>
    Public Sub PostAmountRefusesAPostingWithoutAmount()
        Fresh() : AddEmployee(5, "Amal Roy")
        ShowPostAmtToGPF()
        Dim f = Opened(Of frmPostAmount)()
        f.cmbReferenceID.Text = "AR-1" : f.txtEmpID.Text = "5" : Leave(f.txtEmpID)
        Assert.Equal({"Amount Should Not be Blank."}, Click(f.cmdSave))
        Assert.Equal(0L, CLng(Scalar("Select Count(*) From PS_GPFPostedAmount")))
        f.Close()
    End Sub

    <Fact>
    Public Sub CompositPostAmountPostsEachColumnOfTheReference()
        Fresh() : AddEmployee(5, "Amal Roy") : AddEmployee(7, "Tara Sen")
        ShowCompositPostAmtn()
        Dim f = Opened(Of frmCompositPostAmount)()
        f.cmbReferenceID.Text = "Bonus 2025_1" : f.dtPostOn.Value = New Date(2025, 10, 1) : f.txtHeadDesc.Text = "Festival Adv."
        Assert.Equal("7", f.Grid.TextMatrix(2, 1))
        f.Grid.TextMatrix(1, 3) = "300" : f.Grid.TextMatrix(2, 4) = "4,000.00" : f.Grid.TextMatrix(2, 6) = "250"
        Click(f.cmdSave)
        Assert.Equal(300.0, GetGPFPostedAmtToEmployee("Bonus 2025_1", 5, 2025, 10))
        Assert.Equal(4000.0, GetCashPostedAmtToEmployee("Bonus 2025_1", 7, 2025, 10))
        Assert.Equal(250.0, GetDeductionPostedAmtToEmployee("Bonus 2025_1", "Festival Adv.", 7, 2025, 10))
        Assert.Equal(3L, CLng(Scalar("Select (Select Count(*) From PS_GPFPostedAmount)+(Select Count(*) From PS_CashPostedAmount)+(Select Count(*) From PS_DeductionPostedAmount)")))
        ' The refused entry: a deduction amount with no head to post it under.
        f.txtHeadDesc.Text = "" : f.Grid.TextMatrix(1, 6) = "10"
        Assert.Equal({"Deduction Head Should Not be Blank."}, Click(f.cmdSave))
        f.Close()
    End Sub

    <Fact>
    Public Sub CompositPostAmountKeepsTheMonthOfASavedReference()
        Fresh() : AddEmployee(5, "Amal Roy")
        ShowCompositPostAmtn()
        Dim f = Opened(Of frmCompositPostAmount)()
        f.cmbReferenceID.Text = "Bonus 2025_1" : f.dtPostOn.Value = New Date(2025, 10, 1)
        f.Grid.TextMatrix(1, 3) = "300"
        Click(f.cmdSave) : f.Close()
        ShowCompositPostAmtn()
        f = Opened(Of frmCompositPostAmount)()
        f.cmbReferenceID.SelectedItem = "Bonus 2025_1"
        Assert.Equal("Oct-2025", f.dtPostOn.Value.ToString("MMM-yyyy"))
        Click(f.cmdSave)
        Assert.Equal(300.0, GetGPFPostedAmtToEmployee("Bonus 2025_1", 5, 2025, 10))
        f.Close()
    End Sub

    <Fact>
    Public Sub CompositPostAmountKeepsTheTypedAmountsWhenTheHeadIsGiven()
        Fresh() : AddEmployee(5, "Amal Roy")
        ShowCompositPostAmtn()
        Dim f = Opened(Of frmCompositPostAmount)()
        f.cmbReferenceID.Text = "Bonus 2025_1" : f.dtPostOn.Value = New Date(2025, 10, 1)
        f.Grid.TextMatrix(1, 3) = "300" : f.Grid.TextMatrix(1, 6) = "250"
        Assert.Equal({"Deduction Head Should Not be Blank."}, Click(f.cmdSave))
        f.txtHeadDesc.Text = "Festival Adv." : Leave(f.txtHeadDesc)
        Click(f.cmdSave)
        Assert.Equal(300.0, GetGPFPostedAmtToEmployee("Bonus 2025_1", 5, 2025, 10))
        Assert.Equal(250.0, GetDeductionPostedAmtToEmployee("Bonus 2025_1", "Festival Adv.", 5, 2025, 10))
        f.Close()
    End Sub

    <Fact>
    Public Sub ChalanEntryGivesTheGPFRegisterItsChalanAndAmount()
        Fresh() : AddEmployee(5, "Amal Roy")
        Scalar("Insert Into PS_GPFPostedAmount (ReferenceID,EmpID,P_Year,P_Mon,Amount,Comments) Values ('AR-1',5,2025,7,900,'')")
        ShowChalanEntryGPF()
        Dim f = Opened(Of frmChalanEntryGPF)()
        f.txtSessionYear.Text = "2025" : f.txtChalanNo.Text = "CH-17" : f.dtChalanDate.Value = New Date(2025, 8, 4)
        f.txtGPFAcHeadNo.Text = "8009-01"
        ' The refused entry: a chalan without any bill.
        Assert.Equal({"Add At Least One Bill Reference."}, Click(f.cmdSave))
        f.cmbBillReferenceID.Text = "AR-1" : Click(f.cmdAdd)
        Click(f.cmdSave)
        Assert.Equal(900.0, GetGPFAmount(5, 8, 2025))
        Assert.Equal("8009-01", GetGPFAcHeadNos(5, 8, 2025))
        Assert.Equal("CH-17", f.Grid.TextMatrix(1, 1))
        f.Close()
    End Sub

    ' Two recoveries in one month both count; a first pay bill in the start month (March) is
    ' deposited in that year's G.P.F. year, so the stored opening balance stands.
    <Fact>
    Public Sub GPFRecoveriesOfAMonthAddUpAndTheFirstYearsOpeningBalanceIsTheStoredOne()
        Fresh() : AddEmployee(5, "Amal Roy") : G__STARTMONTHOFYEAR = 3
        Scalar("Insert Into PS_LoanRecoveryOfGPF (Emp_ID,RecoveryDate,RecoveryAmount,Description) Values (5,'2025-08-05',500,''),(5,'2025-08-20',300,'')")
        Assert.Equal(800.0, GetLoanRecoveryOnGPF(5, 8, 2025))
        Scalar("Update PS_Employee Set GPF_Op_Bal=10000 Where Emp_ID=5")
        Scalar("Insert Into PS_PayBillDetails (PayBillID,P_Year,P_Mon,Emp_ID,PayHead,PayAmt) Values ('PAY 2025-03 N:001',2025,3,5,'Basic Pay [v1001]',20000)")
        Scalar("Insert Into PS_GPFInterestSetting (EffectiveYear,GPFInterestRate) Values ('2020-04-01',8)")
        Assert.Equal(10000.0, GetGPFOpeningBalance(5, 2025))
    End Sub

    ' A G.P.F. loan saved for an employee is listed when he is entered again; a loan or a recovery that
    ' can't be read (its description Null, as the tables allow) is reported.
    <Fact>
    Public Sub LoanOnGPFIsListedForItsEmployee()
        Fresh() : AddEmployee(5, "Amal Roy")
        ShowLoanOnGPF()
        Dim f = Opened(Of frmLoanOnGPF)()
        f.txtEmpID.Text = "5" : Leave(f.txtEmpID)
        f.txtLoanAmount.Text = "5000" : f.txtDescription.Text = "House"
        Click(f.cmdSave)
        f = Opened(Of frmLoanOnGPF)()
        f.txtEmpID.Text = "5" : Leave(f.txtEmpID)
        Assert.Equal({"5000", "House"}, {f.Grid.TextMatrix(1, 6), f.Grid.TextMatrix(1, 7)})
        Scalar("Update PS_LoanOnGPF Set Description=Null")
        Assert.NotEmpty(AnswerDialogs(Sub() Leave(f.txtEmpID)))
        f.Close()
        Scalar("Insert Into PS_LoanRecoveryOfGPF (Emp_ID,RecoveryDate,RecoveryAmount) Values (5,'2025-08-05',500)")
        ShowLoanRecoveryOfGPF()
        Dim r = Opened(Of frmLoanRecoveryOfGPF)()
        r.txtEmpID.Text = "5"
        Assert.NotEmpty(AnswerDialogs(Sub() Leave(r.txtEmpID)))
        r.Close()
    End Sub

    <Fact>
    Public Sub GPFInterestRateSettingGivesTheRateFromItsDate()
        Fresh()
        ShowGPFInterestRateSettingForm(1)
        Dim f = Opened(Of frmGPFInterestRateSetting)()
        f.dtEffective.Value = New Date(2025, 4, 1)
        Assert.Equal({"Interest Rate Should Not be Blank Or Less Than 0."}, Click(f.cmdSave))
        f.txtRate.Text = "7.1"
        Click(f.cmdSave)
        Assert.Equal(7.1, GetGPFInterestRate(2025, 6))
        Assert.Equal(0.0, GetGPFInterestRate(2025, 3))
        Opened(Of frmGPFInterestRateSetting)().Close()
    End Sub

    <Fact>
    Public Sub NPSPreDetailsGiveTheBalanceReportItsDues()
        Fresh() : AddEmployee(5, "Amal Roy")
        ShowNPSPreDetails()
        Dim f = Opened(Of frmNPSPreDetails)()
        f.txtBasicPay.Text = "18000"
        Assert.Equal({"Employee ID Should Not be Blank."}, Click(f.cmdSave))
        f.txtEmpID.Text = "5" : Leave(f.txtEmpID)
        f.dtBalMonth.Value = New Date(2024, 3, 1) : f.txtBasicPay.Text = "18000" : f.txtDA.Text = "9000"
        Click(f.cmdSave)
        Dim objAll As New frmNPSBallenceReportAll
        Assert.Equal(2700.0, objAll.getANPTot(5))
        Assert.Equal(2700.0, GetPreNPF(5))
        Assert.Equal("Mar-2024", f.Grid.TextMatrix(1, 3))
        f.Close()
    End Sub

    ' A pay rule of basic pay, G.P.F. at 10% of it and the net pay, and employee 5 (basic 20000,
    ' N.P.S. dues of March and April 2024) in it; frmPayBill makes the July 2025 pay bill from it as
    ' a user does.
    Private Shared Sub MakePayBill()
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,Category,BasicPay,IsNPSApplicable,IsGPFApplicable,DOR) Values (5,'Amal Roy','Clerk','Town','Staff',20000,'Y','Y','2050-01-31')")
        Scalar("Insert Into NPS_PreDetails (EmpId,BalMon,BalYear,BasicPay,DA,PaidWithBillId) Values (5,3,2024,18000,9000,''),(5,4,2024,18000,9000,'')")
        Scalar("Insert Into PS_PayRule (PayRuleID,PayBillTitle,IsActive,IsGPFFeature,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead) Values ('R1','Pay Bill','Y','Y','GPF','','','Net')")
        Scalar("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Values " &
               "('R1','Basic Pay [v1001]','Basic Pay',1,'Y','Y','N','N',1000,'NI_',''),('R1','GPF','G.P.F.',2,'Y','Y','N','N',1000,'ND_','Basic Pay [v1001]*10/100'),('R1','Net','Net Pay',3,'Y','Y','N','N',1000,'NS_','Basic Pay [v1001]-GPF')")
        Scalar("Insert Into PS_PayRule_Employee (PayRuleID,Emp_ID,SeqNo) Values ('R1',5,1)")
        SetAllBuiltPayHeads() : G__STARTMONTHOFYEAR = 3
        ShowPayBillForm(7, 2025)
        Dim f = Opened(Of frmPayBill)()
        Click(f.cmdShowBill)
        ' Save opens the form again, on the bill of the current month.
        G__CUR_DATE = New Date(2025, 8, 10)
        Click(f.cmdSave)
        Opened(Of frmPayBill)().Close() : Application.DoEvents()
        Assert.Equal(18000.0, GetNetPayedAmount(5, 7, 2025))
    End Sub

    <Fact>
    Public Sub NPSBalanceReportShowsTheDueThePayBillDeducted()
        Fresh() : MakePayBill()
        ShowNPSBallanceReport()
        Dim f = Opened(Of frmNPSBallanceReport)()
        f.txtEmpID.Text = "9"
        Assert.Equal({"Employee ID does not exists."}, AnswerDialogs(Sub() Leave(f.txtEmpID)))
        Assert.Equal({"Wrong Employee ID."}, Click(f.cmdShow))
        f.txtEmpID.Text = "5" : Leave(f.txtEmpID) : Click(f.cmdShow)
        Dim g = f.Grid
        Assert.Equal(PayBillID(), g.TextMatrix(1, 5))
        Assert.Equal({"Tot.Pre.NPS(10%)", "5,400.00", "2 Months"}, {g.TextMatrix(3, 1), g.TextMatrix(3, 4), g.TextMatrix(3, 5)})
        Assert.Equal({"Balance NPS", "2,700.00", "1 Months"}, {g.TextMatrix(5, 1), g.TextMatrix(5, 4), g.TextMatrix(5, 5)})
        f.Close()
    End Sub

    Private Shared Function PayBillID() As String
        Return CStr(Scalar("Select PayBillID From PS_PayBill"))
    End Function

    <Fact>
    Public Sub Form80ShowsTheMonthOfThePayBillInTheSession()
        Fresh() : MakePayBill()
        ShowForm_80()
        Dim f = Opened(Of frmForm80)()
        f.txtEmpID.Text = "5" : Leave(f.txtEmpID) : f.txtYear.Text = ""
        Assert.Equal({"Wrong Session Year."}, Click(f.cmdShow))
        f.txtYear.Text = "2025" : Click(f.cmdShow)
        Dim g = f.Grid
        Assert.Equal({"July 2025", PayBillID(), "20,000.00", "2,000.00", "2,000.00", "18,000.00"}, {g.TextMatrix(5, 1), g.TextMatrix(5, 2), g.TextMatrix(5, 3), g.TextMatrix(5, 4), g.TextMatrix(5, 6), g.TextMatrix(5, 7)})
        Assert.Equal("18,000.00", g.TextMatrix(13, 7))
        f.Close()
    End Sub

    <Fact>
    Public Sub MonthWiseSummaryTotalsThePayBillOfEachMonth()
        Fresh() : MakePayBill()
        ShowPayBillMonthWiseReport()
        Dim f = Opened(Of frmPayBillMonthWiseReport)()
        f.dtBillFrom.Value = New Date(2025, 8, 1) : f.dtBillTo.Value = New Date(2025, 6, 1)
        Assert.Equal({"From Month Should Not Be After To Month."}, Click(f.cmdShow))
        f.dtBillFrom.Value = New Date(2025, 6, 1) : f.dtBillTo.Value = New Date(2025, 7, 1)
        Click(f.cmdShow)
        Dim g = f.Grid
        Assert.Equal({"June 2025", "0", "0.00"}, {g.TextMatrix(1, 1), g.TextMatrix(1, 2), g.TextMatrix(1, 5)})
        Assert.Equal({"July 2025", "1", "20,000.00", "2,000.00", "18,000.00"}, {g.TextMatrix(2, 1), g.TextMatrix(2, 2), g.TextMatrix(2, 3), g.TextMatrix(2, 4), g.TextMatrix(2, 5)})
        f.Close()
    End Sub

    <Fact>
    Public Sub MonthWiseDetailsGiveEachHeadOfThePayBill()
        Fresh() : MakePayBill()
        ShowPayBillMonthWiseDetailReport()
        Dim f = Opened(Of frmPayBillMonthWiseDetailReport)()
        f.dtBillFrom.Value = New Date(2025, 8, 1) : f.dtBillTo.Value = New Date(2025, 7, 1)
        Assert.Equal({"From Month Should Not Be After To Month."}, Click(f.cmdShow))
        f.dtBillFrom.Value = New Date(2025, 7, 1)
        Click(f.cmdShow)
        Dim g = f.Grid
        Assert.Equal({"Basic Pay", "G.P.F."}, {g.TextMatrix(0, 2), g.TextMatrix(0, 3)})
        Assert.Equal({"July 2025", "20,000.00", "2,000.00"}, {g.TextMatrix(1, 1), g.TextMatrix(1, 2), g.TextMatrix(1, 3)})
        f.Close()
    End Sub

    <Fact>
    Public Sub MonthWiseSummaryPreviewDrawsTheReport()
        Fresh() : G__CUR_DATE = New Date(2025, 8, 10) : G__STARTMONTHOFYEAR = 3
        ShowPayBillMonthWiseReport()
        Dim f = Opened(Of frmPayBillMonthWiseReport)()
        Dim pages As Integer = 0
        AddHandler f.PD.PrintPage, Sub() pages += 1
        ' The preview draws its pages when its window is first painted: paint it, then close it.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each d As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog).ToList()
                    d.PrintPreviewControl.Refresh()
                    d.Close()
                Next
            End Sub
        timer.Start()
        Try
            Click(f.cmdPrintPreview)
        Finally
            timer.Dispose()
        End Try
        Assert.Equal(1, pages)
        Assert.Equal("March 2025", f.Grid.TextMatrix(1, 1))
        f.Close()
    End Sub

End Class
