Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection

' Reports printed and previewed through the printer stand-in (stubs/start-printer.sh: CUPS with
' the cups-pdf queue PDF as the default printer, writing /var/spool/cups-pdf/<user>/).
Public Class PrintingTests

    ' A button is clicked by raising its Click as the button does.
    Private Shared Sub Click(b As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    ' A July 2025 pay bill of one employee shown in frmPayBill, with a landscape A4 page setup saved
    ' for the pay bill.
    Private Shared Function ShowPayBill() As frmPayBill
        FreshDatabase() : LoginAsAdmin() : SetAllBuiltPayHeads() : G__STARTMONTHOFYEAR = 3
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address,Category,BasicPay,DOR) Values (5,'Amal Roy','Clerk','Town','Staff',20000,'2050-01-31')")
        Scalar("Insert Into PS_PayRule (PayRuleID,PayBillTitle,IsActive,IsGPFFeature,GFPHead,LoanRecoveryHead,TDSDeductionHead,NetAmountHead) Values ('R1','Pay Bill','Y','N','','','','Net')")
        Scalar("Insert Into PS_PayRule_PayHeads (PayRuleID,PayHeadID,PH_Title,PH_SeqNo,IsPrintInPayBill,IsPrintHeadTotal,IsRoundOff,IsEffectedOnAttendance,ColumnWidth,PHHeadType,Expression) Values " &
               "('R1','Basic Pay [v1001]','Basic Pay',1,'Y','Y','N','N',1000,'NI_',''),('R1','Net','Net Pay',2,'Y','Y','N','N',1000,'NS_','Basic Pay [v1001]')")
        Scalar("Insert Into PS_PayRule_Employee (PayRuleID,Emp_ID,SeqNo) Values ('R1',5,1)")
        Scalar("Insert Into IntactPageSetupEnvironment (SetupFor,PaperWidth,PaperHeight,PaperKind,Landscape,MargineLeft,MargineRight,MargineTop,MargineButtom) Values ('Detail Pay Bill',827,1169,9,1,40,40,40,40)")
        ShowPayBillForm(7, 2025)
        Dim f = Application.OpenForms.OfType(Of frmPayBill).Single()
        AnswerDialogs(Sub() Click(f.cmdShowBill))
        Return f
    End Function

    ' Print Preview of f: the preview is closed once it has drawn its pages (Mono draws them later, on a
    ' paint of its own), or after five seconds. Returns the pages drawn.
    Private Shared Function Preview(f As frmPayBill) As Integer
        Dim pages As Integer = 0
        Dim count As PrintPageEventHandler = Sub() pages += 1
        AddHandler f.PD.PrintPage, count
        Dim ticks As Integer = 0
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ticks += 1
                                       Dim d = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault()
                                       If d IsNot Nothing AndAlso (pages > 0 OrElse ticks > 50) Then d.Close()
                                   End Sub
            timer.Start()
            Click(f.cmdPrintPreview)
        End Using
        RemoveHandler f.PD.PrintPage, count
        Return pages
    End Function

    ' The PDF that the queue writes after dtStart (waits up to 30 seconds), or Nothing.
    Private Shared Function NewPdf(dtStart As Date) As FileInfo
        Dim strOut As String = "/var/spool/cups-pdf/" & Environment.UserName
        Dim pdf As FileInfo = Nothing
        For i = 1 To 150
            If Directory.Exists(strOut) Then pdf = New DirectoryInfo(strOut).GetFiles("*.pdf").FirstOrDefault(Function(x) x.LastWriteTime >= dtStart AndAlso x.Length > 0)
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return pdf
    End Function

    <Fact>
    Public Sub PayBillPrintsToAPdfOnItsSavedPageSetup()
        Dim f = ShowPayBill()
        Dim dtStart As Date = Now.AddSeconds(-1)
        Dim pages As New List(Of PageSettings)
        AddHandler f.PD.PrintPage, Sub(s, e) pages.Add(e.PageSettings)
        AnswerDialogs(Sub() Click(f.cmdPrintReport), "Print")
        Assert.NotEmpty(pages)
        Assert.True(pages(0).Landscape)
        Assert.Equal(PaperKind.A4, pages(0).PaperSize.Kind)
        Dim pdf As FileInfo = NewPdf(dtStart)
        Assert.NotNull(pdf)
        Assert.StartsWith("%PDF", File.ReadAllText(pdf.FullName, Text.Encoding.ASCII))
        f.Close()
    End Sub

    <Fact>
    Public Sub PayBillPreviewRendersItsPages()
        Dim f = ShowPayBill()
        Assert.True(Preview(f) > 0)
        f.Close()
    End Sub

    ' Print after Print Preview on the same form still goes to the printer.
    <Fact>
    Public Sub PayBillPrintsAfterItsPreview()
        Dim f = ShowPayBill()
        Assert.True(Preview(f) > 0)
        Dim dtStart As Date = Now
        AnswerDialogs(Sub() Click(f.cmdPrintReport), "Print")
        Assert.NotNull(NewPdf(dtStart))
        f.Close()
    End Sub
End Class
