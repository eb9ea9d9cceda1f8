Imports System.IO
Imports System.Data.OleDb

' The tests call the program's modules, which are Friend.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("BriraTo.Tests")>

''' <summary>
''' Globals, number/date helpers, grid helpers, the licence reader, the report printer and the
''' Show subs that open the forms from the menus.
''' </summary>
Module CommonLibrary
    Public G__CURRENT_UID As String
    Public G__CURRENT_UNAME As String
    Public G__CURRENT_UTYPE As String
    Public G__CUR_DATE As Date
    Public G__ADMIN_LOCK_DATE As Date
    Public G__tmpDATE1 As Date
    Public G__CUR_DATE_POLICY As String
    Public G__VOUCHER_DATE_POLICY As String
    Public G__VOUCHER_NUMBER_POLICY As String
    Public G__DATABASE_ENV As Byte
    Public G__DESKTOPIMAGEFILE As String
    Public G__XXdi As String
    Public G__YYdi As String
    Public G__SHOWPRINTPREVIEW As String
    Public G__SHOWCOVERPAGE As String
    Public G__PAYARREARTYPE As String
    Public G__PRODUCTCODE As String
    Public G__EXPDATE As Date
    Public G__LICENSENUMBER As String
    Public G__NOOFUSERS As String
    Public G__ISDEMOSTR As String
    Public G__COMPANYNAME As String
    Public G__COMPANYADDRESSLINE1 As String
    Public G__COMPANYADDRESSLINE2 As String

    Public USEANDTHROW As String
    Public MYQUIT As Byte

    Public Const vbKeyD As Short = 68
    Public Const vbKeyF As Short = 70
    Public Const vbKeyS As Short = 83

    Public Enum Mode
        UnsignedInt = 1
        UnsignedFloat = 2
        SignedFloat = 3
    End Enum

    Public Enum OpMode
        AddMode = 1
        ModifyMode = 2
        DeleteMode = 3
        ViewMode = 5
    End Enum

    ''' <summary>
    ''' The report part a PrintPage handler starts with (RepSection = 1).
    ''' </summary>
    Public Enum Section
        RptHead = 1
    End Enum

    ''' <summary>
    ''' Fixed rows of the arrear bill grid: 0 head ID, 1 "Y" when the column is totalled, 4 head
    ''' type ("S__", "SB_" ...), 5 Due/Drawn, 6 "M" month or "T" total column, 7 month, 8 year.
    ''' </summary>
    Public Enum IGridRow
        PayheadID = 0
        PayElement = 1
        PayHead = 4
        DueDrawn = 5
        Type = 6
        Tr_Mon = 7
        Year = 8
    End Enum

    ''' <summary>
    ''' Fixed columns of the arrear bill grid: 4 employee ID, 9 serial number.
    ''' </summary>
    Public Enum IGridCol
        EmpID = 4
        ArrearSerialNumber = 9
    End Enum

    Private ReadOnly strMonthNames() As String = {"January", "February", "March", "April", "May", "June", "July", "August", "September", "October", "November", "December"}

    ''' <summary>
    ''' Amount with thousands separators and the given number of decimals: 1234.5 gives "1,234.50".
    ''' </summary>
    Public Function FormatNum(ByVal dblValue As Double, Optional ByVal intDecimals As Integer = 2) As String
        If intDecimals > 0 Then
            Return Format(dblValue, "#,##0." & New String("0"c, intDecimals))
        Else
            Return Format(dblValue, "#,##0")
        End If
    End Function

    ''' <summary>
    ''' Reads back a number shown by FormatNum: "1,234.50" gives 1234.5, blank gives 0.
    ''' </summary>
    Public Function DeformatNum(ByVal strNum As String) As Double
        Return Val(Replace(Trim(strNum & ""), ",", ""))
    End Function

    ''' <summary>
    ''' Blank text counts as 0.
    ''' </summary>
    Public Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum & "") = "" Then
            MSNum = 0
        Else
            MSNum = DeformatNum(strNum)
        End If
    End Function

    ''' <summary>
    ''' Zero always gives "0.00".
    ''' </summary>
    Public Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = FormatNum(dblNum, 2)
        End If
    End Function

    ''' <summary>
    ''' KeyPress filter of number boxes. Control keys (Backspace, Enter, Esc ...) and digits pass;
    ''' a float mode lets one "." through, SignedFloat one "-" too. Any other key is refused by
    ''' setting KeyAscii to 0.
    ''' </summary>
    Public Sub GetDigit(ByVal strText As String, ByRef KeyAscii As Short, ByVal DigitMode As Mode)
        Dim chKey As Char = ChrW(KeyAscii)
        If KeyAscii < 32 Or Char.IsDigit(chKey) Then Exit Sub
        If chKey = "."c And (DigitMode = Mode.UnsignedFloat Or DigitMode = Mode.SignedFloat) And InStr(strText & "", ".") = 0 Then Exit Sub
        If chKey = "-"c And DigitMode = Mode.SignedFloat And InStr(strText & "", "-") = 0 Then Exit Sub
        KeyAscii = 0
    End Sub

    ''' <summary>
    ''' Amount in words with the Indian grouping (crore, lakh, thousand, hundred):
    ''' 123456.5 gives "Rupees One Lakh Twenty Three Thousand Four Hundred Fifty Six and Paise Fifty Only".
    ''' </summary>
    Public Function NumWord(ByVal dblAmount As Double) As String
        Dim lngRupees As Long, intPaise As Integer
        Dim strResult As String
        lngRupees = Fix(Math.Abs(dblAmount))
        intPaise = CInt(Math.Round((Math.Abs(dblAmount) - lngRupees) * 100, 0, MidpointRounding.AwayFromZero))
        If intPaise = 100 Then lngRupees += 1 : intPaise = 0
        strResult = "Rupees " & IIf(lngRupees = 0, "Zero", IndianWords(lngRupees))
        If intPaise > 0 Then strResult &= " and Paise " & IndianWords(intPaise)
        If dblAmount < 0 Then strResult = "Minus " & strResult
        Return strResult & " Only"
    End Function

    Private Function IndianWords(ByVal lngNum As Long) As String
        Dim strOnes() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        Dim strTens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
        Dim strOut As String = ""
        If lngNum >= 10000000 Then
            strOut = IndianWords(lngNum \ 10000000) & " Crore "
            lngNum = lngNum Mod 10000000
        End If
        If lngNum >= 100000 Then strOut &= IndianWords(lngNum \ 100000) & " Lakh " : lngNum = lngNum Mod 100000
        If lngNum >= 1000 Then strOut &= IndianWords(lngNum \ 1000) & " Thousand " : lngNum = lngNum Mod 1000
        If lngNum >= 100 Then strOut &= strOnes(lngNum \ 100) & " Hundred " : lngNum = lngNum Mod 100
        If lngNum >= 20 Then
            strOut &= strTens(lngNum \ 10) & " " & strOnes(lngNum Mod 10)
        Else
            strOut &= strOnes(lngNum)
        End If
        Return Trim(strOut)
    End Function

    Public Function GetMonthName(ByVal MonthNumber As Integer) As String
        If MonthNumber < 1 Or MonthNumber > 12 Then Return ""
        Return strMonthNames(MonthNumber - 1)
    End Function

    Public Function GetShortMonthName(ByVal MonthNumber As Integer) As String
        Return Left(GetMonthName(MonthNumber), 3)
    End Function

    ''' <summary>
    ''' 1 to 12 for a full or three-letter month name in any case ("March", "mar"); 0 otherwise.
    ''' </summary>
    Public Function GetMonthNumber(ByVal strMonthName As String) As Byte
        Dim i As Integer
        For i = 0 To 11
            If String.Compare(Trim(strMonthName & ""), strMonthNames(i), True) = 0 Or String.Compare(Trim(strMonthName & ""), Left(strMonthNames(i), 3), True) = 0 Then Return i + 1
        Next
        Return 0
    End Function

    ''' <summary>
    ''' A date as a constant for the SQL of the given database: 1 Access (#MM/dd/yyyy#), otherwise
    ''' the server's quoted 'yyyy-MM-dd'.
    ''' </summary>
    Public Function MakeDateConstForDisp(ByVal dtDate As Date, ByVal DatabaseEnv As Byte) As String
        If DatabaseEnv = 1 Then
            Return "#" & dtDate.ToString("MM\/dd\/yyyy") & "#"
        Else
            Return "'" & dtDate.ToString("yyyy-MM-dd") & "'"
        End If
    End Function

    Public Function IsValidDate(ByVal Value As Object) As Boolean
        If IsNothing(Value) OrElse IsDBNull(Value) Then Return False
        Return IsDate(Value)
    End Function

    Public Function IsValidDouble(ByVal Value As Object) As Boolean
        If IsNothing(Value) OrElse IsDBNull(Value) Then Return False
        Return IsNumeric(Value)
    End Function

    ''' <summary>
    ''' A whole number (an employee ID): numeric with no fraction.
    ''' </summary>
    Public Function IsValidNumber(ByVal Value As Object) As Boolean
        If Not IsValidDouble(Value) Then Return False
        Return CDbl(Value) = Fix(CDbl(Value))
    End Function

    Public Function ProperText(ByVal strText As String) As String
        Return StrConv(strText & "", VbStrConv.ProperCase)
    End Function

    ''' <summary>
    ''' The pay months whose G.P.F. went on the chalans of the month, as "Mmm-yyyy" joined by
    ''' ", " (a chalan refers to the bills it carries; only pay bills give a month).
    ''' </summary>
    Public Function getPeriodOfPay(ByVal EmpID As Long, ByVal forMonthNumber As Integer, ByVal forYear As Integer) As String
        Dim oCon As Object = New OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim strMonth As String, strRet As String = ""
        oCon.ConnectionString = ConString : oCon.Open()
        cmd = New OleDbCommand("Select P_Year,P_Mon From PS_PayBill Where PayBillID In (Select BillReferenceID From PS_ChalanGPF_BillReference R, PS_ChalanGPF C Where R.SessionYear=C.SessionYear And R.ChalanNo=C.ChalanNo And Month(C.ChalanDate)=? And Year(C.ChalanDate)=?) Order By P_Year,P_Mon", oCon)
        cmd.Parameters.AddWithValue("@Month", forMonthNumber)
        cmd.Parameters.AddWithValue("@Year", forYear)
        rd = cmd.ExecuteReader
        While rd.Read
            strMonth = GetShortMonthName(rd.GetInt32(1)) & "-" & rd.GetInt32(0)
            If InStr(strRet, strMonth) = 0 Then strRet = IIf(strRet = "", strMonth, strRet & ", " & strMonth)
        End While
        cmd = Nothing : rd = Nothing : oCon.Close()
        Return strRet
    End Function

    Public Sub ShowWaitWindow()
        frmWaitWindow.Show()
        frmWaitWindow.Refresh()
    End Sub

    Public Sub HideWaitWindow()
        frmWaitWindow.Hide()
    End Sub

    ''' <summary>
    ''' Asks to confirm the operation (1 new, 2 modify, 3 delete, 4 quit); MYQUIT is 1 for Yes and
    ''' 0 for No.
    ''' </summary>
    Public Sub ShowQuit(ByVal byteOperation As Byte)
        Dim strAsk As String
        Select Case byteOperation
            Case 1 : strAsk = "Do you want to save the new record?"
            Case 2 : strAsk = "Do you want to save the changes?"
            Case 3 : strAsk = "Do you want to delete this record?"
            Case 4 : strAsk = "Do you want to quit?"
            Case Else : strAsk = "Do you want to continue?"
        End Select
        If MsgBox(strAsk, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.Yes Then
            MYQUIT = 1
        Else
            MYQUIT = 0
        End If
    End Sub

    ''' <summary>
    ''' Up (38) and Down (40) move the grid's current row within the data rows.
    ''' </summary>
    Public Sub MoveUpDown(ByVal Grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal KeyCode As Integer)
        Dim lngTop As Long
        If KeyCode = 38 And Grid.Row > Grid.FixedRows Then
            Grid.Row = Grid.Row - 1
        ElseIf KeyCode = 40 And Grid.Row < Grid.Rows - 1 Then
            Grid.Row = Grid.Row + 1
        Else
            Exit Sub
        End If
        ' Reading CellTop scrolls the current cell into view.
        lngTop = Grid.CellTop
    End Sub

    ''' <summary>
    ''' Makes the first data row whose text in column intCol begins with strFind (any case) the
    ''' current and top row.
    ''' </summary>
    Public Sub MSHGridFind(ByVal Grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal strFind As String, ByVal intCol As Integer)
        Dim i As Integer
        For i = Grid.FixedRows To Grid.Rows - 1
            If UCase(Left(Trim(Grid.TextMatrix(i, intCol)), Len(Trim(strFind)))) = UCase(Trim(strFind)) Then
                Grid.Row = i
                Grid.TopRow = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Excel column letters for a counter that starts at 65 (Asc("A")): 65 "A", 90 "Z", 91 "AA".
    ''' </summary>
    Public Function ExcelCol(ByVal intCol As Integer) As String
        Dim intNo As Integer = intCol - 64
        Dim strCol As String = ""
        While intNo > 0
            strCol = Chr(65 + (intNo - 1) Mod 26) & strCol
            intNo = (intNo - 1) \ 26
        End While
        Return strCol
    End Function

    Public Function GetImageFromRawdata(ByVal RawData As Object) As Image
        Dim bytData() As Byte = CType(RawData, Byte())
        Using msImage As New MemoryStream(bytData)
            Return New Bitmap(Image.FromStream(msImage))
        End Using
    End Function

    Public Function GetRawdataOfImage(ByVal strFileName As String) As Byte()
        Return File.ReadAllBytes(strFileName)
    End Function

    ''' <summary>
    ''' Each character at position i (from 1) becomes the four hex digits of its code Xor
    ''' ((i * 7 + 11) Mod 256): "a" gives "0073".
    ''' </summary>
    Public Function Encrypt_v1(ByVal strText As String) As String
        Dim i As Integer
        Dim strOut As String = ""
        For i = 1 To Len(strText)
            strOut &= Hex(AscW(Mid(strText, i, 1)) Xor ((i * 7 + 11) Mod 256)).PadLeft(4, "0"c)
        Next
        Return strOut
    End Function

    Public Function Decrypt_v1(ByVal strText As String) As String
        Dim i As Integer
        Dim strOut As String = ""
        If strText Is Nothing Then Return ""
        For i = 1 To Len(strText) \ 4
            strOut &= ChrW(Convert.ToInt32(Mid(strText, i * 4 - 3, 4), 16) Xor ((i * 7 + 11) Mod 256))
        Next
        Return strOut
    End Function

    ''' <summary>
    ''' Reads License.int beside the program: lines "Name=Value" with the names ProductCode,
    ''' ExpiryDate (yyyy-MM-dd), LicenseNumber, NoOfUsers, Edition, CompanyName, AddressLine1 and
    ''' AddressLine2. Without the file (or a value) the product code stays "" and the expiry date
    ''' at Date.MinValue, so the checks in frmMenu fail.
    ''' </summary>
    Public Sub SetLicenseEnv()
        Dim strFile As String = My.Application.Info.DirectoryPath & "\License.int"
        Dim strLine As String
        Dim intPos As Integer
        G__PRODUCTCODE = "" : G__EXPDATE = Date.MinValue : G__LICENSENUMBER = "" : G__NOOFUSERS = "0"
        G__ISDEMOSTR = "" : G__COMPANYNAME = "" : G__COMPANYADDRESSLINE1 = "" : G__COMPANYADDRESSLINE2 = ""
        If Not File.Exists(strFile) Then Exit Sub
        For Each strLine In File.ReadAllLines(strFile)
            intPos = InStr(strLine, "=")
            If intPos > 0 Then
                Select Case Trim(Left(strLine, intPos - 1))
                    Case "ProductCode" : G__PRODUCTCODE = Trim(Mid(strLine, intPos + 1))
                    Case "ExpiryDate" : Date.TryParseExact(Trim(Mid(strLine, intPos + 1)), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, G__EXPDATE)
                    Case "LicenseNumber" : G__LICENSENUMBER = Trim(Mid(strLine, intPos + 1))
                    Case "NoOfUsers" : G__NOOFUSERS = Trim(Mid(strLine, intPos + 1))
                    Case "Edition" : G__ISDEMOSTR = Trim(Mid(strLine, intPos + 1))
                    Case "CompanyName" : G__COMPANYNAME = Trim(Mid(strLine, intPos + 1))
                    Case "AddressLine1" : G__COMPANYADDRESSLINE1 = Trim(Mid(strLine, intPos + 1))
                    Case "AddressLine2" : G__COMPANYADDRESSLINE2 = Trim(Mid(strLine, intPos + 1))
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prints fields side by side on a page: each field is drawn in its width at the current
    ''' column (wrapping when longer), then the column moves on by the width and the gap. NewLine
    ''' moves below the tallest field of the line plus a gap; CurLine is the current line's top.
    ''' </summary>
    Public Class PrintReport
        Private sngStartX, sngX, sngY, sngLineHeight As Single

        Public Sub StartPrintFrom(ByVal X As Single, ByVal Y As Single)
            sngStartX = X : sngX = X : sngY = Y : sngLineHeight = 0
        End Sub

        ''' <summary>
        ''' Alignment: 1 left, 2 centre, 3 right.
        ''' </summary>
        Public Sub PrintField(ByVal e As Printing.PrintPageEventArgs, ByVal strText As String, ByVal FieldWidth As Single, ByVal Gap As Single, ByVal Alignment As Byte, ByVal PrnFont As Font, ByVal PrnBrush As Brush)
            Dim sfAlign As New StringFormat
            Dim sngHeight As Single
            If Alignment = 3 Then
                sfAlign.Alignment = StringAlignment.Far
            ElseIf Alignment = 2 Then
                sfAlign.Alignment = StringAlignment.Center
            Else
                sfAlign.Alignment = StringAlignment.Near
            End If
            If FieldWidth > 0 Then
                sngHeight = Math.Max(e.Graphics.MeasureString(strText & "", PrnFont, New SizeF(FieldWidth, 10000), sfAlign).Height, PrnFont.GetHeight(e.Graphics))
                e.Graphics.DrawString(strText & "", PrnFont, PrnBrush, New RectangleF(sngX, sngY, FieldWidth, sngHeight), sfAlign)
                If sngHeight > sngLineHeight Then sngLineHeight = sngHeight
            End If
            sngX = sngX + FieldWidth + Gap
        End Sub

        Public Sub NewLine(ByVal Gap As Single)
            sngY = sngY + sngLineHeight + Gap
            sngX = sngStartX
            sngLineHeight = 0
        End Sub

        Public ReadOnly Property CurLine() As Single
            Get
                Return sngY
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Ctrl+F in an employee ID box: the employee list opens, and the ID chosen there with Enter
    ''' goes into the box. Esc leaves the box as it was.
    ''' </summary>
    Public Sub ShowFindAndSetEmpID(ByVal txtEmpID As TextBox)
        Dim frmFind As New frmGetEmpIDList
        frmFind.ShowDialog()
        If frmFind.lngRegNo <> 0 Then txtEmpID.Text = frmFind.lngRegNo
        frmFind.Dispose()
        txtEmpID.Focus()
    End Sub

    ''' <summary>
    ''' The form is made MDIParent1's child before it is shown, as its Load makes it: under Mono, a shown
    ''' form that becomes a child is created again and runs its Load a second time.
    ''' </summary>
    Private Sub ShowMdiChild(ByVal frm As Form)
        frm.MdiParent = MDIParent1
        frm.Show()
        frm.Activate()
    End Sub

    Public Sub ShowArrearBillSettingForm(ByVal byteOperation As Byte)
        frmArrearBillSetting.byteOperation = byteOperation
        ShowMdiChild(frmArrearBillSetting)
    End Sub

    Public Sub ShowArrearPayBillForm()
        ShowMdiChild(frmArrearBill)
    End Sub

    Public Sub ShowBonusBillSettingForm(ByVal byteOperation As Byte)
        frmBonusBillSetting.byteOperation = byteOperation
        ShowMdiChild(frmBonusBillSetting)
    End Sub

    Public Sub ShowBonusPayBillForm()
        ShowMdiChild(frmBonusBil)
    End Sub

    Public Sub ShowDAHistoryForm(ByVal byteOperation As Byte)
        frmDAHistory.ByteOperation = byteOperation
        ShowMdiChild(frmDAHistory)
    End Sub

    Public Sub ShowDeductionDtLimit()
        ShowMdiChild(frmDeductionDtLimit)
    End Sub

    Public Sub ShowDeductionSlip()
        frmDeductionSlip.Show()
        frmDeductionSlip.Activate()
    End Sub

    Public Sub ShowDeptWiseSummary()
        ShowMdiChild(frmDeptPaySummary)
    End Sub

    Public Sub ShowDetailPayBillRegister()
        ShowMdiChild(frmDetailPayBillRegister)
    End Sub

    Public Sub ShowEmployeeListQuery()
        frmListOfEmployee.Show()
        frmListOfEmployee.Activate()
    End Sub

    Public Sub ShowEmployeesInPayRuleForm(ByVal byteOperation As Byte)
        frmEmployeesInPayRule.byteOperation = byteOperation
        ShowMdiChild(frmEmployeesInPayRule)
    End Sub

    Public Sub ShowGPFFinalPayment()
        ShowMdiChild(frmGPFFinalPayment)
    End Sub

    Public Sub ShowGPFFooterHeadSettingForm(ByVal byteOperation As Byte)
        frmFooterSettingGPFRegister.byteOperation = byteOperation
        ShowMdiChild(frmFooterSettingGPFRegister)
    End Sub

    Public Sub ShowGPFInterestAdustment()
        ShowMdiChild(frmGPFInterestAdjustment)
    End Sub

    Public Sub ShowGPFRegister()
        ShowMdiChild(frmGPFRegister)
    End Sub

    Public Sub ShowGPFRuleCreationForm(ByVal byteOperation As Byte)
        frmGPFRuleCreation.byteOperation = byteOperation
        ShowMdiChild(frmGPFRuleCreation)
    End Sub

    Public Sub ShowGPFSlip()
        frmGpfSlip.Show()
        frmGpfSlip.Activate()
    End Sub

    Public Sub ShowLoanOnGPF()
        ShowMdiChild(frmLoanOnGPF)
    End Sub

    Public Sub ShowLoanRecoveryOfGPF()
        ShowMdiChild(frmLoanRecoveryOfGPF)
    End Sub

    Public Sub ShowNPSBallanceReportAll()
        ShowMdiChild(frmNPSBallenceReportAll)
    End Sub

    ''' <summary>
    ''' Month and year 0, 0 open the pay bill of the month before the current date.
    ''' </summary>
    Public Sub ShowPayBillForm(ByVal byteMonthNumber As Byte, ByVal intYear As Integer)
        frmPayBill.byteMonthNumber = byteMonthNumber
        frmPayBill.intYear = intYear
        ShowMdiChild(frmPayBill)
    End Sub

    Public Sub ShowPayBillStatement()
        ShowMdiChild(frmPayBillStatement)
    End Sub

    Public Sub ShowPayBillSummary()
        ShowMdiChild(frmPayBillSummary)
    End Sub

    Public Sub ShowPayRuleCreationForm(ByVal byteOperation As Byte)
        frmPayRuleCreation.byteOperation = byteOperation
        ShowMdiChild(frmPayRuleCreation)
    End Sub

    Public Sub ShowPaySlip()
        frmPaySlip.Show()
        frmPaySlip.Activate()
    End Sub

    Public Sub ShowSalaryStatement()
        ShowMdiChild(frmSalaryStatement)
    End Sub

    Public Sub ShowTransferList()
        frmTransferListOfNetAmount.Show()
        frmTransferListOfNetAmount.Activate()
    End Sub

    Public Sub ShowTransferListofArrearDeductions()
        frmTransferListOfArrearDeductions.Show()
        frmTransferListOfArrearDeductions.Activate()
    End Sub

    Public Sub ShowTransferListofArrearNetAmt()
        frmTransferListArrearNetAmount.Show()
        frmTransferListArrearNetAmount.Activate()
    End Sub

    Public Sub ShowTransferListofBonusDeductions()
        frmTransferListOfBonusDeductions.Show()
        frmTransferListOfBonusDeductions.Activate()
    End Sub

    Public Sub ShowTransferListofBonusNetAmt()
        frmTransferListBonusNetAmount.Show()
        frmTransferListBonusNetAmount.Activate()
    End Sub

    Public Sub ShowTransferListofDeductions()
        frmTransferListOfDeductions.Show()
        frmTransferListOfDeductions.Activate()
    End Sub

    Public Sub ShowUserCreationForm(ByVal byteOperation As Byte)
        frmUserCreation.ByteOperation = byteOperation
        ShowMdiChild(frmUserCreation)
    End Sub

    ''' <summary>
    ''' One form serves the five "Post Amount To" entries; it is opened afresh when another
    ''' posting is asked for (1 G.P.F., 2 Personal A/c, 3 Income Tax, 4 Deductions, 5 N.P.S.).
    ''' </summary>
    Private Sub ShowPostAmount(ByVal bytePostTo As Byte)
        If frmPostAmount.PostTo <> bytePostTo Then frmPostAmount.Close()
        frmPostAmount.PostTo = bytePostTo
        ShowMdiChild(frmPostAmount)
    End Sub

    Public Sub ShowPostAmtToGPF()
        ShowPostAmount(1)
    End Sub

    Public Sub ShowPostAmtToPersonal()
        ShowPostAmount(2)
    End Sub

    Public Sub ShowPostAmtToIncomeTax()
        ShowPostAmount(3)
    End Sub

    Public Sub ShowPostAmtToDeduction()
        ShowPostAmount(4)
    End Sub

    Public Sub ShowPostAmtToNPS()
        ShowPostAmount(5)
    End Sub

    Public Sub ShowCompositPostAmtn()
        ShowMdiChild(frmCompositPostAmount)
    End Sub

    Public Sub ShowChalanEntryGPF()
        ShowMdiChild(frmChalanEntryGPF)
    End Sub

    Public Sub ShowGPFInterestRateSettingForm(ByVal byteOperation As Byte)
        frmGPFInterestRateSetting.ByteOperation = byteOperation
        ShowMdiChild(frmGPFInterestRateSetting)
    End Sub

    Public Sub ShowNPSPreDetails()
        ShowMdiChild(frmNPSPreDetails)
    End Sub

    Public Sub ShowNPSBallanceReport()
        ShowMdiChild(frmNPSBallanceReport)
    End Sub

    Public Sub ShowForm_80()
        ShowMdiChild(frmForm80)
    End Sub

    Public Sub ShowPayBillMonthWiseReport()
        ShowMdiChild(frmPayBillMonthWiseReport)
    End Sub

    Public Sub ShowPayBillMonthWiseDetailReport()
        ShowMdiChild(frmPayBillMonthWiseDetailReport)
    End Sub

    Public Sub ShowDepartmentForm(ByVal byteOperation As Byte)
        frmDepartment.ByteOperation = byteOperation
        ShowMdiChild(frmDepartment)
    End Sub

    Public Sub ShowEmployeeDesignationForm(ByVal byteOperation As Byte)
        frmEmployeeDesignation.ByteOperation = byteOperation
        ShowMdiChild(frmEmployeeDesignation)
    End Sub

    ''' <summary>
    ''' lngEmpID, when not 0, is the employee the profile opens on.
    ''' </summary>
    Public Sub ShowEmployeeEntryForm(ByVal byteOperation As Byte, ByVal lngEmpID As Long)
        frmEmployeeEntry.ByteOperation = byteOperation
        frmEmployeeEntry.EmpID = lngEmpID
        ShowMdiChild(frmEmployeeEntry)
    End Sub

    Public Sub ShowDeductionSettingForm(ByVal byteOperation As Byte)
        frmDeductionSetting.ByteOperation = byteOperation
        ShowMdiChild(frmDeductionSetting)
    End Sub

    Public Sub ShowSetupForm(ByVal byteOperation As Byte)
        frmSetup.ByteOperation = byteOperation
        ShowMdiChild(frmSetup)
    End Sub

    Public Sub ShowPayBandSettingForm()
        ShowMdiChild(frmPayBandSetting)
    End Sub

    Public Sub ShowIncrementInBasicPayForm()
        ShowMdiChild(frmIncrementInBasicPay)
    End Sub

    '--- Show subs of the forms written apart ---
End Module
