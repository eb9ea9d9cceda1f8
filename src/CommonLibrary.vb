Imports System.IO
Imports System.Data.OleDb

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
    Public G__XXdi As Integer
    Public G__YYdi As Integer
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
        SignedInt = 3
        SignedFloat = 4
    End Enum

    Public Enum OpMode
        AddMode = 1
        ModifyMode = 2
        DeleteMode = 3
        QuitMode = 4
        ViewMode = 5
    End Enum

    Public Enum Section
        RptHead = 1
        PageHead = 2
        Detail = 3
        PageFoot = 4
        RptFoot = 5
    End Enum

    Public Enum IGridRow
        PayheadID = 0
        PayHead = 1
        Type = 2
        PayElement = 3
        Year = 4
        Tr_Mon = 5
        DueDrawn = 6
    End Enum

    Public Enum IGridCol
        ArrearSerialNumber = 0
        EmpID = 1
    End Enum

    Public Function FormatNum(ByVal dblValue As Double, Optional ByVal intDecimals As Integer = 2) As String
        Return ""
    End Function

    Public Function DeformatNum(ByVal strNum As String) As Double
        Return 0
    End Function

    Public Function MSNum(ByVal strNum As String) As Double
        Return 0
    End Function

    Public Function MFNum(ByVal dblNum As Double) As String
        Return ""
    End Function

    Public Sub GetDigit(ByVal strText As String, ByRef KeyAscii As Short, ByVal DigitMode As Mode)
    End Sub

    Public Function NumWord(ByVal dblAmount As Double) As String
        Return ""
    End Function

    Public Function GetMonthName(ByVal MonthNumber As Integer) As String
        Return ""
    End Function

    Public Function GetShortMonthName(ByVal MonthNumber As Integer) As String
        Return ""
    End Function

    Public Function GetMonthNumber(ByVal strMonthName As String) As Byte
        Return 0
    End Function

    Public Function MakeDateConstForDisp(ByVal dtDate As Date, ByVal DatabaseEnv As Byte) As String
        Return ""
    End Function

    Public Function IsValidDate(ByVal Value As Object) As Boolean
        Return False
    End Function

    Public Function IsValidDouble(ByVal Value As Object) As Boolean
        Return False
    End Function

    Public Function IsValidNumber(ByVal Value As Object) As Boolean
        Return False
    End Function

    Public Function ProperText(ByVal strText As String) As String
        Return ""
    End Function

    Public Function getPeriodOfPay(ByVal EmpID As Long, ByVal forMonthNumber As Integer, ByVal forYear As Integer) As Double
        Return 0
    End Function

    Public Sub ShowWaitWindow()
    End Sub

    Public Sub HideWaitWindow()
    End Sub

    Public Sub ShowQuit(ByVal byteOperation As Byte)
    End Sub

    Public Sub MoveUpDown(ByVal Grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal KeyCode As Integer)
    End Sub

    Public Sub MSHGridFind(ByVal Grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal strFind As String, ByVal intCol As Integer)
    End Sub

    Public Function ExcelCol(ByVal intCol As Integer) As String
        Return ""
    End Function

    Public Function GetImageFromRawdata(ByVal RawData As Object) As Image
        Return Nothing
    End Function

    Public Function GetRawdataOfImage(ByVal strFileName As String) As Byte()
        Return Nothing
    End Function

    Public Function Encrypt_v1(ByVal strText As String) As String
        Return ""
    End Function

    Public Function Decrypt_v1(ByVal strText As String) As String
        Return ""
    End Function

    Public Sub SetLicenseEnv()
    End Sub

    ''' <summary>
    ''' Prints fields side by side on a page: each field takes its width plus a gap from the
    ''' current column, NewLine moves below the tallest field printed on the line.
    ''' </summary>
    Public Class PrintReport
        Public Sub StartPrintFrom(ByVal X As Single, ByVal Y As Single)
        End Sub

        Public Sub PrintField(ByVal e As Printing.PrintPageEventArgs, ByVal strText As String, ByVal FieldWidth As Single, ByVal Gap As Single, ByVal Alignment As Byte, ByVal PrnFont As Font, ByVal PrnBrush As Brush)
        End Sub

        Public Sub NewLine(ByVal Gap As Single)
        End Sub

        Public ReadOnly Property CurLine() As Single
            Get
                Return 0
            End Get
        End Property
    End Class

    Public Sub ShowFindAndSetEmpID(ByVal txtEmpID As TextBox)
    End Sub

    Public Sub ShowArrearBillSettingForm(ByVal byteOperation As Byte)
    End Sub

    Public Sub ShowArrearPayBillForm()
    End Sub

    Public Sub ShowBonusBillSettingForm(ByVal byteOperation As Byte)
    End Sub

    Public Sub ShowBonusPayBillForm()
    End Sub

    Public Sub ShowDAHistoryForm(ByVal byteOperation As Byte)
    End Sub

    Public Sub ShowDeductionDtLimit()
    End Sub

    Public Sub ShowDeductionSlip()
    End Sub

    Public Sub ShowDeptWiseSummary()
    End Sub

    Public Sub ShowDetailPayBillRegister()
    End Sub

    Public Sub ShowEmployeeListQuery()
    End Sub

    Public Sub ShowEmployeesInPayRuleForm(ByVal byteOperation As Byte)
    End Sub

    Public Sub ShowGPFFinalPayment()
    End Sub

    Public Sub ShowGPFFooterHeadSettingForm(ByVal byteOperation As Byte)
    End Sub

    Public Sub ShowGPFInterestAdustment()
    End Sub

    Public Sub ShowGPFRegister()
    End Sub

    Public Sub ShowGPFRuleCreationForm(ByVal byteOperation As Byte)
    End Sub

    Public Sub ShowGPFSlip()
    End Sub

    Public Sub ShowLoanOnGPF()
    End Sub

    Public Sub ShowLoanRecoveryOfGPF()
    End Sub

    Public Sub ShowNPSBallanceReportAll()
    End Sub

    Public Sub ShowPayBillForm(ByVal byteMonthNumber As Byte, ByVal intYear As Integer)
    End Sub

    Public Sub ShowPayBillStatement()
    End Sub

    Public Sub ShowPayBillSummary()
    End Sub

    Public Sub ShowPayRuleCreationForm(ByVal byteOperation As Byte)
    End Sub

    Public Sub ShowPaySlip()
    End Sub

    Public Sub ShowSalaryStatement()
    End Sub

    Public Sub ShowTransferList()
    End Sub

    Public Sub ShowTransferListofArrearDeductions()
    End Sub

    Public Sub ShowTransferListofArrearNetAmt()
    End Sub

    Public Sub ShowTransferListofBonusDeductions()
    End Sub

    Public Sub ShowTransferListofBonusNetAmt()
    End Sub

    Public Sub ShowTransferListofDeductions()
    End Sub

    Public Sub ShowUserCreationForm(ByVal byteOperation As Byte)
    End Sub

    '--- Show subs of the forms written apart ---
End Module
