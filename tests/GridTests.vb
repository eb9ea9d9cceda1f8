Imports System.Reflection

' The forms' grids: filled by the forms' own code and read back through TextMatrix, and moved
' with the keys as a user does.
Public Class GridTests

    Private Shared Sub AddEmployee(id As Long, name As String)
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address) Values (" & id & ",'" & name & "','Clerk','Town')")
    End Sub

    Private Shared Sub Key(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    <Fact>
    Public Sub EmployeeFinderListsEmployeesByNameUnderItsHeaders()
        FreshDatabase() : LoginAsAdmin()
        AddEmployee(7, "Tara Sen") : AddEmployee(5, "Amal Roy")
        Dim f As New frmGetEmpIDList
        f.Show()
        Dim g = f.GridFind
        Assert.Equal("Employee ID", g.TextMatrix(0, 2))
        Assert.Equal(3, g.Rows)
        Assert.Equal({"Amal Roy", "5", "Tara Sen", "7"}, {g.TextMatrix(1, 1), g.TextMatrix(1, 2), g.TextMatrix(2, 1), g.TextMatrix(2, 2)})
        f.Close()
    End Sub

    <Fact>
    Public Sub ArrowDownOnTheFinderGridAndEnterPickThatEmployee()
        FreshDatabase() : LoginAsAdmin()
        AddEmployee(7, "Tara Sen") : AddEmployee(5, "Amal Roy")
        Dim f As New frmGetEmpIDList
        f.Show()
        Dim g = f.GridFind
        Dim moves As New List(Of String)
        AddHandler g.LeaveCell, Sub() moves.Add("leave " & g.Row)
        AddHandler g.EnterCell, Sub() moves.Add("enter " & g.Row)
        g.Focus()
        Key(g, Keys.Down)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyPressEventArgs(ChrW(13))})
        Assert.Equal({"leave 1", "enter 2"}, moves)
        Assert.Equal(7L, f.lngRegNo)
    End Sub

    <Fact>
    Public Sub ArrearSettingEditBoxLandsOnTheSeqNoCellReachedWithArrowKeys()
        FreshDatabase() : LoginAsAdmin() : SetAllBuiltPayHeads()
        ShowArrearBillSettingForm(1)
        Dim f = Application.OpenForms.OfType(Of frmArrearBillSetting)().Single()
        f.txtSeqNo.Text = "1" : f.cmbPayHeadID.Text = "Basic Pay [v1001]" : f.txtColumnWidth.Text = "1000"
        f.cmdAdd.PerformClick()
        Dim g = f.Grid
        Assert.Equal("Basic Pay [v1001]", g.TextMatrix(1, 6))
        g.Focus()
        Key(g, Keys.Left) : Key(g, Keys.Left)
        Assert.Equal(5, g.Col)
        Assert.True(f.TxtTemp.Visible)
        Assert.Equal("1", f.TxtTemp.Text)
        Assert.Equal(New Point(g.Left, g.Top + g.RowHeight(0) \ 15), f.TxtTemp.Location)
        f.Close()
    End Sub

    ' An arrear bill of D.A. at 14% from July 2025 over pay bills of July to September 2025 at 10%, its
    ' difference all to G.P.F.: header row 5, and each employee's ID and totals of due, drawn,
    ' difference and G.P.F.
    <Fact>
    Public Sub ArrearBillWithAGPFHeadShowsSavesAndOpensAgainAsOldBill()
        FreshDatabase() : LoginAsAdmin() : SetAllBuiltPayHeads() : G__STARTMONTHOFYEAR = 3
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,Category,BasicPay,GPF_PER,IsGlobalDA,DA_Percentage,DOR,IsActive) Values (5,'Amal Roy','Clerk','Town','Staff',20000,0,'N',10,'2050-01-31','Y'),(7,'Tara Sen','Clerk','Town','Staff',30000,0,'N',10,'2050-01-31','Y')")
        Scalar("Insert Into PS_PayRule (PayRuleID,PayBillTitle,IsActive,IsGPFFeature,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead) Values ('R1','Pay Bill','Y','N','','','','DA [v1001]')")
        Scalar("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Values ('R1','DA [v1001]','D.A.',1,'Y','Y','N','N',1000,'NI_','')")
        Scalar("Insert Into PS_PayRule_Employee (PayRuleID,Emp_ID,SeqNo) Values ('R1',5,1),('R1',7,2)")
        For m As Byte = 7 To 9
            ShowPayBillForm(m, 2025)
            Dim p = Application.OpenForms.OfType(Of frmPayBill).Single()
            AnswerDialogs(Sub() p.cmdShowBill.PerformClick()) : AnswerDialogs(Sub() p.cmdSave.PerformClick(), "Yes")
            Application.OpenForms.OfType(Of frmPayBill).Single().Close() : Application.DoEvents()
        Next
        Scalar("Insert Into PS_DAHistory (EffectiveYear,EffectiveMonth,DARate) Values (2025,7,14)")
        Scalar("Insert Into PS_ArrearSettingHead (ArrearFormatID,ArrearBillTitle,IsActive,NetAmtHeadID,DistIncomeTaxHID,DistGPFHID,DistCashHID,DistEduCess,DistTotTax,DistEPF,DistNPS) Values ('DA-14','D.A. Arrear','Y','Diff','','GPF','','','','','')")
        Scalar("Insert Into PS_ArrearBillSetting (ArrearFormatID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Due_Drawn,Expression) Values " &
               "('DA-14','DADue','D.A. Due',1,'Y','Y','N','N',1000,'NI_','Due','Basic Pay [v1001]*DA Rate [v1]/100'),('DA-14','DADrawn','D.A. Drawn',2,'Y','Y','N','N',1000,'NI_','Drawn','DA [v1001]')," &
               "('DA-14','Diff','Difference',3,'Y','Y','N','N',1000,'NI_','None','DADue-DADrawn'),('DA-14','GPF','G.P.F.',4,'Y','Y','N','N',1000,'ND_','Due','Diff')")
        Dim Shown = Function(f As frmArrearBill) {String.Join(" ", Enumerable.Range(10, 16).Select(Function(c) f.Grid.TextMatrix(5, c)))}.Concat(
            {10, 11}.Select(Function(r) String.Join(" ", {4, 13, 17, 21, 25}.Select(Function(c) f.Grid.TextMatrix(r, c)))).OrderBy(Function(s) s))
        Dim expected = {"Due Due Due Due Drawn Drawn Drawn Drawn None None None . Due Due Due Due", "5 8,400.00 6,000.00 2,400.00 2,400.00", "7 12,600.00 9,000.00 3,600.00 3,600.00"}
        ShowArrearPayBillForm()
        Dim a = Application.OpenForms.OfType(Of frmArrearBill).Single()
        a.dtBillFrom.Value = New Date(2025, 7, 1) : a.dtBillTo.Value = New Date(2025, 9, 1)
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a.dtBillFrom, {EventArgs.Empty})
        a.cmdShowBill.PerformClick()
        Assert.Equal(expected, Shown(a))
        Assert.Empty(AnswerDialogs(Sub() a.cmdSave.PerformClick(), "Yes").Where(Function(s) Not s.StartsWith("Do you want")))
        a = Application.OpenForms.OfType(Of frmArrearBill).Single()
        a.rbOldBill.Checked = True : a.cmdShowBill.PerformClick()
        Assert.Equal(expected, Shown(a))
        ' Sent to Excel without month details, each group's heading stands over its first column; with 24
        ' heads more, the sheet's columns go on past Z.
        Dim Sheet = Function() IO.File.ReadAllLines(Microsoft.Office.Interop.Excel.Application.SavedFiles.Last()).Skip(3).Take(2)
        a.chkMonthDetails.Checked = False : a.cmdSedExcel.PerformClick()
        Assert.Equal({",Due,Drawn,Amount Distributed,", "Sr. No.,D.A. Due,D.A. Drawn,Difference,G.P.F."}, Sheet())
        Scalar("Insert Into PS_ArrearBillSetting (ArrearFormatID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Due_Drawn,Expression) " &
               "Select 'DA-14','X'||n,'Extra '||n,4+n,'Y','Y','N','N',1000,'NI_','None','Diff' From generate_series(1,24) n")
        a.rbNewBill.Checked = True : a.cmdShowBill.PerformClick() : a.chkMonthDetails.Checked = True : a.cmdSedExcel.PerformClick()
        Assert.Equal("Sr. No.,Month,D.A. Due,D.A. Drawn,Difference,G.P.F.," & String.Join(",", Enumerable.Range(1, 24).Select(Function(n) "Extra " & n)), Sheet().Last())
        a.Close()
    End Sub

    ' In a "PA" format a head of the formula that comes after a nested head of its own Due/Drawn
    ' setting keeps the formula's setting: July's drawn basic plus October's due basic.
    <Fact>
    Public Sub ArrearHeadAfterANestedDrawnHeadIsStillDue()
        FreshDatabase() : LoginAsAdmin() : SetAllBuiltPayHeads() : G__PAYARREARTYPE = "BasicPay" : G__tmpDATE1 = New Date(2025, 10, 1)
        Scalar("Insert Into PS_PayHistoryOfEmployee (Emp_ID,P_Year,P_Mon,PayHead,PayAmt) Values (5,2025,7,'Basic Pay [v1001]',20000),(5,2025,10,'Basic Pay [v1001]',25000)")
        Scalar("Insert Into PS_ArrearBillSetting (ArrearFormatID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Due_Drawn,Expression) Values " &
               "('PA-1','BDrawn','Basic Drawn',1,'Y','Y','N','N',1000,'NI_','Drawn','Basic Pay [v1001]'),('PA-1','Tot','Total',2,'Y','Y','N','N',1000,'NI_','Due','BDrawn+Basic Pay [v1001]')")
        Assert.Equal(45000.0, GetArrearHeadValue("Tot", 5, 2025, 7, "PA-1", 1, "Due"))
    End Sub

End Class
