Imports System.Drawing.Printing

' The program's shared helpers: number and month formats, amounts in words, the formula
' evaluator behind the pay heads, the stored-value encoding, the licence reader and the report
' printer.
Public Class CommonLibraryTests

    <Fact>
    Public Sub NumbersAreShownWithSeparatorsAndReadBack()
        Assert.Equal("1,234,567.50", CommonLibrary.FormatNum(1234567.5, 2))
        Assert.Equal(1234567.5, CommonLibrary.DeformatNum("1,234,567.50"))
        Assert.Equal(0.0, CommonLibrary.MSNum(""))
        Assert.Equal("0.00", CommonLibrary.MFNum(0))
    End Sub

    <Fact>
    Public Sub NumberBoxesRefuseLettersAndASecondPoint()
        Dim k As Short = Asc("a")
        CommonLibrary.GetDigit("12", k, CommonLibrary.Mode.UnsignedInt)
        Assert.Equal(0S, k)
        k = Asc(".")
        CommonLibrary.GetDigit("12", k, CommonLibrary.Mode.UnsignedFloat)
        Assert.Equal(CShort(Asc(".")), k)
        CommonLibrary.GetDigit("12.5", k, CommonLibrary.Mode.UnsignedFloat)
        Assert.Equal(0S, k)
    End Sub

    <Fact>
    Public Sub AmountsInWordsUseLakhAndCrore()
        Assert.Equal("Rupees One Lakh Twenty Three Thousand Four Hundred Fifty Six and Paise Fifty Only", CommonLibrary.NumWord(123456.5))
        Assert.Equal("Rupees Two Crore Five Only", CommonLibrary.NumWord(20000005))
    End Sub

    <Fact>
    Public Sub MonthNamesAndNumbers()
        Assert.Equal("March", CommonLibrary.GetMonthName(3))
        Assert.Equal("Dec", CommonLibrary.GetShortMonthName(12))
        Assert.Equal(9, CInt(CommonLibrary.GetMonthNumber("September")))
        Assert.Equal(0, CInt(CommonLibrary.GetMonthNumber("Sept.")))
    End Sub

    <Fact>
    Public Sub PayHeadFormulaIsRoundedAndEvaluated()
        ' As PayRollHeadsLib builds it: a rounded head in R...S, then "Basic Pay*10/100".
        Dim digits As String = PayRollHeadsLib.SecondPhasePipe("R 4560.5 S* 2 +( 20000 * 10 / 100 )", 1)
        Assert.Equal(11122.0, New IntactJpackage.JClass().Evaluate(digits))
        Assert.Equal(-5.0, New IntactJpackage.JClass().Evaluate(" -( 2 + 3 )"))
    End Sub

    <Fact>
    Public Sub BadFormulaRaisesAnError()
        Dim jc As New IntactJpackage.JClass
        Assert.ThrowsAny(Of Exception)(Function() jc.Evaluate("20000 *"))
        Assert.ThrowsAny(Of Exception)(Function() jc.Evaluate("( 6 + 2"))
        Assert.ThrowsAny(Of Exception)(Function() jc.Evaluate("6 / 0"))
    End Sub

    <Fact>
    Public Sub StoredValuesEncodeAndDecodeBack()
        Assert.Equal("0073", CommonLibrary.Encrypt_v1("a"))
        Assert.Equal("31-Mar-2030", CommonLibrary.Decrypt_v1(CommonLibrary.Encrypt_v1("31-Mar-2030")))
        Assert.Equal("", CommonLibrary.Decrypt_v1(Nothing))
    End Sub

    <Fact>
    Public Sub WithoutLicenceFileTheProductAndExpiryChecksFail()
        CommonLibrary.SetLicenseEnv()
        Assert.NotEqual("Pay-v1.0", CommonLibrary.G__PRODUCTCODE)
        Assert.True(Date.Today > CommonLibrary.G__EXPDATE)
    End Sub

    <Fact>
    Public Sub GPFPeriodOfPayIsTheMonthOfThePayBillOnTheChalan()
        FreshDatabase()
        Scalar("Insert Into PS_PayBill (PayBillID,P_Year,P_Mon) Values ('PAY/7',2025,6)")
        Scalar("Insert Into PS_ChalanGPF (SessionYear,ChalanNo,ChalanDate) Values (2025,'C1','2025-07-05')")
        Scalar("Insert Into PS_ChalanGPF_BillReference (SessionYear,ChalanNo,BillReferenceID) Values (2025,'C1','PAY/7')")
        Assert.Equal("Jun-2025", GPFLibrary.GetGPFHeadStringValue("PeriodOfPay", 5, 2025, 7, ""))
        Assert.Equal("", GPFLibrary.GetGPFHeadStringValue("PeriodOfPay", 5, 2025, 8, ""))
    End Sub

    <Fact>
    Public Sub ReportLineMovesBelowItsTallestField()
        Using bmp As New Bitmap(400, 400), g As Graphics = Graphics.FromImage(bmp), f As New Font("Arial", 10, GraphicsUnit.Pixel)
            Dim e As New PrintPageEventArgs(g, New Rectangle(0, 0, 400, 400), New Rectangle(0, 0, 400, 400), Nothing)
            Dim prn As New CommonLibrary.PrintReport
            prn.StartPrintFrom(10, 20)
            prn.PrintField(e, "Pay", 100, 5, 1, f, Brushes.Black)
            prn.NewLine(5)
            Assert.Equal(20 + f.GetHeight(g) + 5, prn.CurLine, 2)
            Dim y As Single = prn.CurLine
            ' Words too long for the column wrap, so the line grows.
            prn.PrintField(e, CommonLibrary.NumWord(123456.5), 60, 5, 1, f, Brushes.Black)
            prn.NewLine(0)
            Assert.True(prn.CurLine - y > 2 * f.GetHeight(g))
        End Using
    End Sub
End Class
