' Computes arrear amounts for pay heads by turning each head's stored formula into a numeric
' expression and evaluating it. It also looks up posted amounts and distribution heads for arrear
' bills. GetArrearHeadValue clears the shared G__DigitStr. ConvertExpressionInDigitExpression then
' walks the formula, appending numbers, operators and marker letters to it, and recurses into the
' expression of each head that is not a built-in numeric head. SecondPhasePipe then receives the
' string with the attendance factor before it is evaluated. Because G__DigitStr is module-wide
' state, one head value must be finished before the next is started.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data.OleDb
Module ArrearLib
    ''' <summary>
    ''' Returns the amount of a built-in head for one employee, choosing the month from the
    ''' two-letter prefix of ArrearFormatID. With prefix "DA", the arrear month given is always
    ''' used. With prefix "PA", only a head the rules treat as Due is read at the G__tmpDATE1 year
    ''' and month, and every other head is read at the arrear month. Any other prefix yields 0.
    ''' DueDrawn is ByVal, so the reassignments below never reach the caller.
    ''' </summary>
    Public Function GetBuiltInDueDrawnHeadValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal ArrearFormatID As String, ByVal DueDrawn As String) As Double
        If Trim(PayHeadID) = "DA Percent [v1001]" Then
            DueDrawn = "Drawn"
        End If

        ' The DA rate head does not depend on the format prefix or the employee. It is the rate in
        ' force for the requested month, taken from the DA history.
        If Trim(PayHeadID) = "DA Rate [v1]" Then
            Return GetDA_RateFromHistory(forYear, forMonthNumber)
        End If

        ' Mid(…,1,2) of a short or empty format ID gives fewer than two characters, so it matches
        ' neither branch and the function returns 0.
        If Trim(UCase(Mid(ArrearFormatID, 1, 2))) = "DA" Then
            Return GetPayHistoryOfEmployee(PayHeadID, EmpID, forYear, forMonthNumber)
        ElseIf Trim(UCase(Mid(ArrearFormatID, 1, 2))) = "PA" Then
            ' The Due setting survives only for the listed heads. In PayBand mode these are Pay
            ' Band and H.R.A.; otherwise only Basic Pay keeps it. Every other head is forced to
            ' Drawn. For example, with format "PA01", head "Basic Pay [v1001]", DueDrawn "Due" and
            ' non-PayBand mode, the value comes from the G__tmpDATE1 month.
            If Trim(G__PAYARREARTYPE) = "PayBand" Then
                If (Trim(PayHeadID) = "Pay Band [v1001]" Or Trim(PayHeadID) = "H.R.A. [v1001]") And Trim(DueDrawn) = "Due" Then
                    DueDrawn = "Due"
                Else
                    DueDrawn = "Drawn" 'In PayBand Pay & HRA should be drawn for the arrear month
                End If
            Else
                If Trim(PayHeadID) = "Basic Pay [v1001]" And Trim(DueDrawn) = "Due" Then
                    DueDrawn = "Due"
                Else
                    DueDrawn = "Drawn"
                End If
            End If

            ' Drawn reads the employee's pay history at the arrear month itself, while Due reads
            ' it at the month held in G__tmpDATE1, which must be set before this is called.
            If Trim(DueDrawn) = "Drawn" Then
                Return GetPayHistoryOfEmployee(PayHeadID, EmpID, forYear, forMonthNumber)
            Else
                Return GetPayHistoryOfEmployee(PayHeadID, EmpID, G__tmpDATE1.Year, G__tmpDATE1.Month)
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Reads one stored pay amount for employee, year, month and head from PS_PayHistoryOfEmployee.
    ''' When no row exists, ExecuteScalar gives Nothing and CDbl turns it into 0. A DBNull or
    ''' non-numeric value throws in CDbl and is also mapped to 0, so callers cannot tell a missing
    ''' row from a zero amount.
    ''' </summary>
    Public Function GetPayHistoryOfEmployee(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim strSQL As String
        Dim phAmt As Double
        cn.ConnectionString = ConString
        cn.open()
        ' OleDb binds the ? markers by position, so the parameters must be added in the same order
        ' as the markers; their names are not used for matching.
        strSQL = "Select PayAmt From PS_PayHistoryOfEmployee Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead=?"
        oCmd = New System.Data.OleDb.OleDbCommand(strSQL, cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", EmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", forYear))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PayHead", Trim(PayHeadID)))
        Dim ex As Exception
        Try
            phAmt = CDbl(oCmd.ExecuteScalar())
            GetPayHistoryOfEmployee = phAmt
        Catch ex
            GetPayHistoryOfEmployee = 0
        End Try
        cn.Close()
    End Function

    ''' <summary>
    ''' Finds the formula text for a head under a format. It first fixes the Due/Drawn setting with
    ''' GetDueDrawnOnce and writes it into the ByRef strDueDrawn, then selects the expression row
    ''' that matches that setting. The caller's variable is therefore overwritten even when no
    ''' expression is found.
    ''' </summary>
    Public Function GetArrearHeadExpression(ByVal strPayHead As String, ByVal ArrearFormatID As String, ByRef strDueDrawn As String) As String
        Dim oCmd As OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim strSQL As String
        Dim strExpr As String
        Dim strDueDrawnOnce As String
        strDueDrawnOnce = GetDueDrawnOnce(strPayHead, ArrearFormatID)
        strDueDrawn = strDueDrawnOnce
        cn.ConnectionString = ConString
        cn.open()
        strSQL = "Select Expression From PS_ArrearBillSetting Where PayHeadID=? And ArrearFormatID=? And Due_Drawn=?"
        oCmd = New OleDb.OleDbCommand(strSQL, cn)
        oCmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPayHead)))
        oCmd.Parameters.Add(New OleDb.OleDbParameter("@ArrearFormatID", Trim(ArrearFormatID)))
        oCmd.Parameters.Add(New OleDb.OleDbParameter("@Due_Drawn", Trim(strDueDrawn)))
        Dim ex As Exception
        Try
            ' A missing row leaves Nothing, which Trim at the caller turns into an empty string,
            ' so the nested expansion receives "()". A DBNull value fails the String assignment
            ' and returns "" through the Catch.
            strExpr = oCmd.ExecuteScalar
            GetArrearHeadExpression = strExpr
        Catch ex
            GetArrearHeadExpression = ""
        End Try
        cn.Close()
    End Function

    ''' <summary>
    ''' Returns the Due_Drawn value of the first setting row for the head and format, or "" when
    ''' there is none. The query has no Order By, so if several rows match, the provider's first row
    ''' decides. A DBNull value makes GetString throw here, because nothing catches it.
    ''' </summary>
    Public Function GetDueDrawnOnce(ByVal strPayHead As String, ByVal ArrearFormatID As String) As String
        Dim oCmd As OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim strSQL As String
        Dim oRs As OleDb.OleDbDataReader
        cn.ConnectionString = ConString
        cn.open()
        strSQL = "Select Due_Drawn From PS_ArrearBillSetting Where PayHeadID=? And ArrearFormatID=?"
        oCmd = New OleDb.OleDbCommand(strSQL, cn)
        oCmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPayHead)))
        oCmd.Parameters.Add(New OleDb.OleDbParameter("@ArrearFormatID", Trim(ArrearFormatID)))
        oRs = oCmd.ExecuteReader
        If oRs.Read Then
            GetDueDrawnOnce = oRs.GetString(0)
        Else
            GetDueDrawnOnce = ""
        End If
        cn.Close()
    End Function

    ''' <summary>
    ''' Evaluates a pay head for one employee and month. PayHeadID is passed in as the formula text
    ''' itself, so a single head name is treated as a one-element expression and expanded through
    ''' its stored setting. SecondPhasePipe applies AttendanceFactor to the marked parts of the
    ''' string. Any failure in evaluation returns 0.
    ''' </summary>
    Public Function GetArrearHeadValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal ArrearFormatID As String, ByVal AttendanceFactor As Double, ByVal DueDrawn As String) As Double
        Dim pHExpression As New IntactJpackage.JClass
        Dim pHValue As Double

        ' ConvertExpressionInDigitExpression only appends to G__DigitStr, so it must be cleared
        ' first; otherwise the previous head's digits would prefix this one.
        G__DigitStr = ""

        ' DueDrawn is passed ByRef to the conversion, but here it is this function's own ByVal
        ' copy, so the caller's value is never changed.
        Call ConvertExpressionInDigitExpression(PayHeadID, EmpID, forYear, forMonthNumber, ArrearFormatID, DueDrawn)
        G__DigitStr = SecondPhasePipe(G__DigitStr, AttendanceFactor)
        Dim ex As Exception
        Try
            pHValue = pHExpression.Evaluate(G__DigitStr)
        Catch ex
            pHValue = 0
        End Try
        Return pHValue
    End Function

    ''' <summary>
    ''' Scans the formula one character at a time, collecting the characters between operators and
    ''' parentheses into one element. A digit element is copied as is. A built-in head with a type
    ''' starting with "N" is replaced by its value. Any other named head is replaced by its own
    ''' expression in parentheses, expanded recursively. Each non-digit element is wrapped in marker
    ''' letters taken from its settings before it is written to G__DigitStr.
    ''' </summary>
    Private Sub ConvertExpressionInDigitExpression(ByVal strPayHeadExpr As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal ArrearFormatID As String, ByRef DueDrawn As String)
        Dim i, j As Integer
        Dim strR As String = "", strS As String = ""
        Dim strElementPH, PHExpression As String
        Dim strNestedDueDrawn As String = ""
        ' i is 1-based because Mid is used. The loop stops after the last character, so the final
        ' element is still pending in strElementPH when the loop ends.
        PHExpression = Trim(strPayHeadExpr) : j = PHExpression.Length : i = 1 : strElementPH = ""
        Do Until i > j
            If IsOperator(Mid(PHExpression, i, 1)) Or IsParenthesis(Mid(PHExpression, i, 1)) Then
                ' An element is written out only when a delimiter arrives, and the delimiter
                ' itself is appended right after it. For "Pay*2" with Pay worth 5000 and no flags,
                ' the delimiter step writes "  5000 *" (Str adds a leading space), and the tail
                ' step makes it "5000 * 2 ".
                If IsStrDigits(strElementPH) Then
                    G__DigitStr = Trim(G__DigitStr) & " " & Trim(strElementPH) & " " & Mid(PHExpression, i, 1)
                Else
                    ' The markers follow the two settings. Round-off with attendance gives "B" and
                    ' "S", round-off alone gives "R" and "S", attendance alone gives "F" and "S",
                    ' and neither gives empty markers. Each check is a separate query per element.
                    If IsRoundOffAH(ArrearFormatID, strElementPH) Then
                        strR = "R" : strS = "S"
                        If IsAHEffectedOnShortAttendence(ArrearFormatID, strElementPH) Then
                            strR = "B" : strS = "S"
                        End If
                    Else
                        If IsAHEffectedOnShortAttendence(ArrearFormatID, strElementPH) Then
                            strR = "F" : strS = "S"
                        Else
                            strR = "" : strS = ""
                        End If
                    End If

                    ' Only built-in heads whose type begins with "N" are priced directly. Any
                    ' other non-empty element, built-in or not, goes down the nested expression
                    ' path below.
                    If IsBuiltInPH(strElementPH) And Trim(Mid(GetPHType(strElementPH), 1, 1)) = "N" Then

                        ' The empty-element guard keeps a bare delimiter, such as a leading "(",
                        ' from pricing an unnamed head. The opening marker, value, closing marker
                        ' and delimiter are appended in that order.
                        G__DigitStr = Trim(G__DigitStr) & Trim(strR) & " " & _
                        IIf(Trim(strElementPH) = "", "", Str(GetBuiltInDueDrawnHeadValue(strElementPH, EmpID, forYear, forMonthNumber, ArrearFormatID, DueDrawn))) & _
                        " " & Trim(strS) & Mid(PHExpression, i, 1)

                    Else
                        ' An empty element occurs between two adjacent delimiters, for example
                        ' ")*" or "((". Only the delimiter is appended then.
                        If Trim(strElementPH) <> "" Then
                            G__DigitStr = Trim(G__DigitStr) & Trim(strR)
                            ' GetArrearHeadExpression writes the nested head's Due_Drawn setting
                            ' into a local copy, and the nested head is expanded with it. Later
                            ' built-in values in this formula and in the calling formulas keep
                            ' the caller's setting.
                            Call ConvertExpressionInDigitExpression("(" & Trim(GetArrearHeadExpression(strElementPH, ArrearFormatID, strNestedDueDrawn)) & ")", EmpID, forYear, forMonthNumber, ArrearFormatID, strNestedDueDrawn)
                            ' The closing marker is appended after the whole nested expansion, so
                            ' SecondPhasePipe sees the marker letters around the parenthesised
                            ' sub-expression instead of around a single number.
                            G__DigitStr = Trim(G__DigitStr) & Trim(strS)
                            G__DigitStr = Trim(G__DigitStr) & " " & Mid(PHExpression, i, 1)
                        Else
                            G__DigitStr = Trim(G__DigitStr) & " " & Mid(PHExpression, i, 1)
                        End If
                    End If
                End If
                ' Clearing after every delimiter ensures that each element holds only the
                ' characters since the previous operator or parenthesis.
                strElementPH = ""
            Else
                strElementPH = strElementPH & Mid(PHExpression, i, 1)
            End If
            i = i + 1
        Loop
        ' This flushes the last element after the loop. Here i is past the end, so Mid returns ""
        ' and no delimiter is appended after the final value.
        If IsStrDigits(strElementPH) Then
            G__DigitStr = Trim(G__DigitStr) & " " & Trim(strElementPH) & " " & Mid(PHExpression, i, 1)
        Else
            If IsRoundOffAH(ArrearFormatID, strElementPH) Then
                strR = "R" : strS = "S"
                If IsAHEffectedOnShortAttendence(ArrearFormatID, strElementPH) Then
                    strR = "B" : strS = "S"
                End If
            Else
                If IsAHEffectedOnShortAttendence(ArrearFormatID, strElementPH) Then
                    strR = "F" : strS = "S"
                Else
                    strR = "" : strS = ""
                End If
            End If


            If IsBuiltInPH(strElementPH) And Trim(Mid(GetPHType(strElementPH), 1, 1)) = "N" Then

                G__DigitStr = Trim(G__DigitStr) & Trim(strR) & " " & _
                IIf(Trim(strElementPH) = "", "", Str(GetBuiltInDueDrawnHeadValue(strElementPH, EmpID, forYear, forMonthNumber, ArrearFormatID, DueDrawn))) & _
                " " & Trim(strS) & Mid(PHExpression, i, 1)

            Else
                ' This repeats the nested-head handling from the loop for the final element, so a
                ' formula that ends in a head name, or a PayHeadID passed alone, is still
                ' expanded.
                If Trim(strElementPH) <> "" Then
                    G__DigitStr = Trim(G__DigitStr) & Trim(strR)
                    Call ConvertExpressionInDigitExpression("(" & Trim(GetArrearHeadExpression(strElementPH, ArrearFormatID, strNestedDueDrawn)) & ")", EmpID, forYear, forMonthNumber, ArrearFormatID, strNestedDueDrawn)
                    G__DigitStr = Trim(G__DigitStr) & Trim(strS)
                    G__DigitStr = Trim(G__DigitStr) & " " & Mid(PHExpression, i, 1)
                Else
                    G__DigitStr = Trim(G__DigitStr) & " " & Mid(PHExpression, i, 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reports whether the head's arrear setting has IsRoundOff "Y". A missing row gives Nothing,
    ''' which trims to "", and a DBNull fails the String assignment and becomes "N", so both return
    ''' False.
    ''' </summary>
    Public Function IsRoundOffAH(ByVal ArrearFormatID As String, ByVal PayHeadID As String) As Boolean
        Dim cmd As OleDbCommand
        Dim cn As New OleDbConnection
        Dim IsRoundOff As String = ""
        cn.ConnectionString = ConString
        cn.open()
        cmd = New OleDbCommand("Select IsRoundOff From PS_ArrearBillSetting Where ArrearFormatID=? And PayHeadID=? ", cn)
        cmd.Parameters.Add(New OleDbParameter("@ArrearFormatID", Trim(ArrearFormatID)))
        cmd.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Dim ex As Exception
        Try
            IsRoundOff = cmd.ExecuteScalar
        Catch ex
            IsRoundOff = "N"
        End Try
        cn.Close()
        If Trim(IsRoundOff) = "Y" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reports whether IsEffectedOnAttendance is "Y" for the head under the format. Missing and
    ''' DBNull values give False in the same way as in IsRoundOffAH.
    ''' </summary>
    Public Function IsAHEffectedOnShortAttendence(ByVal ArrearFormatID As String, ByVal PayHeadID As String) As Boolean
        Dim cmd As OleDbCommand
        Dim cn As New OleDbConnection
        Dim IsEffectedOnAttendence As String = ""
        cn.ConnectionString = ConString
        cn.open()
        cmd = New OleDbCommand("Select IsEffectedOnAttendance From PS_ArrearBillSetting Where ArrearFormatID=? And PayHeadID=? ", cn)
        cmd.Parameters.Add(New OleDbParameter("@ArrearFormatID", Trim(ArrearFormatID)))
        cmd.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Dim ex As Exception
        Try
            IsEffectedOnAttendence = cmd.ExecuteScalar
        Catch ex
            IsEffectedOnAttendence = "N"
        End Try
        cn.Close()
        If Trim(IsEffectedOnAttendence) = "Y" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' True only when PHHeadType is exactly "SB_" after trimming. A missing or null type gives
    ''' False.
    ''' </summary>
    Public Function IsBlankTypeAH(ByVal ArrearFormatID As String, ByVal PayHeadID As String) As Boolean
        Dim cmd As OleDbCommand
        Dim cn As New OleDbConnection
        Dim strPHHT As String = ""
        cn.ConnectionString = ConString
        cn.open()
        cmd = New OleDbCommand("Select PHHeadType From PS_ArrearBillSetting Where ArrearFormatID=? And PayHeadID=? ", cn)
        cmd.Parameters.Add(New OleDbParameter("@ArrearFormatID", Trim(ArrearFormatID)))
        cmd.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Dim ex As Exception
        Try
            strPHHT = cmd.ExecuteScalar
        Catch ex
            strPHHT = "N"
        End Try
        cn.Close()
        If Trim(strPHHT) = "SB_" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the cash amount posted to the employee for a reference and month from
    ''' PS_CashPostedAmount. ExecuteScalar reads only the first row, so if several rows match, later
    ''' ones are ignored. A missing row gives 0 through CDbl(Nothing), and a null or non-numeric
    ''' value gives 0 through the Catch.
    ''' </summary>
    Public Function GetCashPostedAmtToEmployee(ByVal ReferenceID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double

        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim PostedAmt As Double

        cn.ConnectionString = ConString
        cn.open()


        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_CashPostedAmount Where EmpID=? And P_Year=? And P_Mon=? And ReferenceID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", EmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", forYear))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(ReferenceID)))
        Dim ex As Exception
        Try
            PostedAmt = CDbl(oCmd.ExecuteScalar())
            GetCashPostedAmtToEmployee = PostedAmt
        Catch ex
            GetCashPostedAmtToEmployee = 0
        End Try
        cn.Close()


    End Function


    ''' <summary>
    ''' Works the same way as the cash lookup, but against PS_GPFPostedAmount, and returns 0 when
    ''' nothing matches.
    ''' </summary>
    Public Function GetGPFPostedAmtToEmployee(ByVal ReferenceID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double

        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim PostedAmt As Double

        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_GPFPostedAmount Where EmpID=? And P_Year=? And P_Mon=? And ReferenceID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", EmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", forYear))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(ReferenceID)))
        Dim ex As Exception
        Try
            PostedAmt = CDbl(oCmd.ExecuteScalar())
            GetGPFPostedAmtToEmployee = PostedAmt
        Catch ex
            GetGPFPostedAmtToEmployee = 0
        End Try
        cn.Close()


    End Function

    ''' <summary>
    ''' Uses the same pattern against PS_NPSPostedAmount: the first matching row's amount for
    ''' employee, year, month and reference, or 0.
    ''' </summary>
    Public Function GetNPSPostedAmtToEmployee(ByVal ReferenceID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim PostedAmt As Double

        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_NPSPostedAmount Where EmpID=? And P_Year=? And P_Mon=? And ReferenceID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", EmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", forYear))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(ReferenceID)))
        Dim ex As Exception
        Try
            PostedAmt = CDbl(oCmd.ExecuteScalar())
            GetNPSPostedAmtToEmployee = PostedAmt
        Catch ex
            GetNPSPostedAmtToEmployee = 0
        End Try
        cn.Close()
    End Function

    ''' <summary>
    ''' Uses the same pattern against PS_IncomeTaxPostedAmt, returning 0 when no row or no numeric
    ''' amount is found.
    ''' </summary>
    Public Function GetIncomeTaxPostedAmtToEmployee(ByVal ReferenceID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim PostedAmt As Double

        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_IncomeTaxPostedAmt Where EmpID=? And P_Year=? And P_Mon=? And ReferenceID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", EmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", forYear))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(ReferenceID)))
        Dim ex As Exception
        Try
            PostedAmt = CDbl(oCmd.ExecuteScalar())
            GetIncomeTaxPostedAmtToEmployee = PostedAmt
        Catch ex
            GetIncomeTaxPostedAmtToEmployee = 0
        End Try
        cn.Close()
    End Function

    ''' <summary>
    ''' Reads the amount of one distribution field for an employee within an arrear bill. The
    ''' parameter order must follow Emp_ID, DistHeadID and ArrearBillID as they appear in the SQL.
    ''' </summary>
    Public Function GetArearRestDistFieldValue(ByVal ArearBillID As String, ByVal EmpID As Long, ByVal DistFielsID As String) As Double

        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim PostedAmt As Double

        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select PayAmt From PS_ArearRestDistField Where Emp_ID=? And DistHeadID=? And ArrearBillID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", EmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DistHeadID", Trim(DistFielsID)))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(ArearBillID)))
        Dim ex As Exception

        Try
            PostedAmt = CDbl(oCmd.ExecuteScalar())
            GetArearRestDistFieldValue = PostedAmt
        Catch ex
            GetArearRestDistFieldValue = 0
        End Try
        cn.Close()

    End Function

    ''' <summary>
    ''' Unlike the other posted-amount lookups, this one also filters on HeadDesc, so one reference
    ''' can carry several deduction heads for the same month.
    ''' </summary>
    Public Function GetDeductionPostedAmtToEmployee(ByVal ReferenceID As String, ByVal DeductionHead As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim PostedAmt As Double

        cn.ConnectionString = ConString
        cn.open()


        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_DeductionPostedAmount Where EmpID=? And P_Year=? And P_Mon=? And ReferenceID=? And HeadDesc=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", EmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", forYear))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(ReferenceID)))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@HeadDesc", Trim(DeductionHead)))
        Dim ex As Exception
        Try
            PostedAmt = CDbl(oCmd.ExecuteScalar())
            GetDeductionPostedAmtToEmployee = PostedAmt
        Catch ex
            GetDeductionPostedAmtToEmployee = 0
        End Try
        cn.Close()
    End Function


    ''' <summary>
    ''' Returns the cash distribution head set for the arrear bill. No row gives Nothing, which
    ''' callers trim to "", and a DBNull value becomes "" through the Catch.
    ''' </summary>
    Public Function GetCashHeadofArrear(ByVal strArrearBillID As String) As String
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection

        Dim CashHead As String

        cn.ConnectionString = ConString
        cn.open()


        oCmd = New System.Data.OleDb.OleDbCommand("Select DistCashHID From PS_ArrearSettingOldHeads Where ArrearBillID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            CashHead = oCmd.ExecuteScalar()
            GetCashHeadofArrear = CashHead
        Catch ex
            GetCashHeadofArrear = ""
        End Try
        cn.Close()

    End Function

    ''' <summary>
    ''' The GPF counterpart reads DistGPFHID from the same PS_ArrearSettingOldHeads row.
    ''' </summary>
    Public Function GetGPFHeadofArrear(ByVal strArrearBillID As String) As String
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection

        Dim GPFHead As String

        cn.ConnectionString = ConString
        cn.open()


        oCmd = New System.Data.OleDb.OleDbCommand("Select DistGPFHID From PS_ArrearSettingOldHeads Where ArrearBillID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            GPFHead = oCmd.ExecuteScalar()
            GetGPFHeadofArrear = GPFHead
        Catch ex
            GetGPFHeadofArrear = ""
        End Try
        cn.Close()

    End Function

    ''' <summary>
    ''' The income-tax counterpart reads DistIncomeTaxHID with the same empty-string fallback.
    ''' </summary>
    Public Function GetIncomeTaxHeadofArrear(ByVal strArrearBillID As String) As String
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim IncomeTaxHead As String
        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select DistIncomeTaxHID From PS_ArrearSettingOldHeads Where ArrearBillID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            IncomeTaxHead = oCmd.ExecuteScalar()
            GetIncomeTaxHeadofArrear = IncomeTaxHead
        Catch ex
            GetIncomeTaxHeadofArrear = ""
        End Try
        cn.Close()

    End Function

    ''' <summary>
    ''' Reads DistTotTax, with an empty string when it is absent or null.
    ''' </summary>
    Public Function GetTotIncomeTaxHeadofArrear(ByVal strArrearBillID As String) As String
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim IncomeTaxHead As String
        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select DistTotTax From PS_ArrearSettingOldHeads Where ArrearBillID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            IncomeTaxHead = oCmd.ExecuteScalar()
            GetTotIncomeTaxHeadofArrear = IncomeTaxHead
        Catch ex
            GetTotIncomeTaxHeadofArrear = ""
        End Try
        cn.Close()

    End Function

    ''' <summary>
    ''' Reads DistEduCess for the bill, with the same fallback.
    ''' </summary>
    Public Function GetEduCessHeadofArrear(ByVal strArrearBillID As String) As String
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim EduCessHead As String
        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select DistEduCess From PS_ArrearSettingOldHeads Where ArrearBillID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            EduCessHead = oCmd.ExecuteScalar()
            GetEduCessHeadofArrear = EduCessHead
        Catch ex
            GetEduCessHeadofArrear = ""
        End Try
        cn.Close()
    End Function

    ''' <summary>
    ''' Reads DistEPF for the bill, with the same fallback.
    ''' </summary>
    Public Function GetEPFHeadofArrear(ByVal strArrearBillID As String) As String
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim EPFHead As String
        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select DistEPF From PS_ArrearSettingOldHeads Where ArrearBillID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            EPFHead = oCmd.ExecuteScalar()
            GetEPFHeadofArrear = EPFHead
        Catch ex
            GetEPFHeadofArrear = ""
        End Try
        cn.Close()
    End Function

    ''' <summary>
    ''' Returns the title stored for a head within a given arrear bill, or "" when the value is
    ''' null.
    ''' </summary>
    Public Function GetHeadTitleOfArrear(ByVal strArrearBillID As String, ByVal strPHHeadID As String) As String
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim strHT As String
        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select PH_Title From PS_ArrearBillOldSetting Where ArrearBillID=? and PayHeadID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ArrearBillID", Trim(strArrearBillID)))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PayHeadID", Trim(strPHHeadID)))
        Dim ex As Exception
        Try
            strHT = oCmd.ExecuteScalar()
            GetHeadTitleOfArrear = strHT
        Catch ex
            GetHeadTitleOfArrear = ""
        End Try
        cn.Close()
    End Function

    ''' <summary>
    ''' Returns 0 at once when the bill has no cash head. Otherwise it reads the first cash amount
    ''' posted to the employee under the bill, across all months, because no year or month is
    ''' filtered.
    ''' </summary>
    Public Function GetCashPayedAmountByArrear(ByVal lngEmpID As Long, ByVal strArrearBillID As String) As Double
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim dblCashPayedAmount As Double
        Dim strCashHead As String
        cn.ConnectionString = ConString
        cn.open()

        strCashHead = GetCashHeadofArrear(strArrearBillID)
        ' GetCashHeadofArrear uses its own connection, so the one opened above must be closed on
        ' this early exit as well.
        If Trim(strCashHead) = "" Then
            GetCashPayedAmountByArrear = 0
            cn.Close()
            Exit Function
        End If

        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_CashPostedAmount Where EmpID=? And ReferenceID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", lngEmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            ' With Option Strict Off, a missing row (Nothing) becomes 0 here, while a DBNull fails
            ' the conversion and is caught as 0.
            dblCashPayedAmount = oCmd.ExecuteScalar()
        Catch ex
            dblCashPayedAmount = 0
        End Try
        GetCashPayedAmountByArrear = dblCashPayedAmount
        cn.Close()
    End Function

    ''' <summary>
    ''' Mirrors the cash version: no GPF head gives 0; otherwise it takes the first GPF amount
    ''' posted for the employee and bill.
    ''' </summary>
    Public Function GetGPFAmountByArrear(ByVal lngEmpID As Long, ByVal strArrearBillID As String) As Double
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim dblGPFPayedAmount As Double
        Dim strGPFHead As String
        cn.ConnectionString = ConString
        cn.open()

        strGPFHead = GetGPFHeadofArrear(strArrearBillID)
        If Trim(strGPFHead) = "" Then
            GetGPFAmountByArrear = 0
            cn.Close()
            Exit Function
        End If

        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_GPFPostedAmount Where EmpID=? And ReferenceID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", lngEmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            dblGPFPayedAmount = oCmd.ExecuteScalar()
        Catch ex
            dblGPFPayedAmount = 0
        End Try
        GetGPFAmountByArrear = dblGPFPayedAmount
        cn.Close()
    End Function

    ''' <summary>
    ''' Unlike the cash and GPF versions, this one does not check for a distribution head first. It
    ''' reads the first income-tax amount posted for the employee and bill directly.
    ''' </summary>
    Public Function GetIncomeTaxPostedAmount(ByVal lngEmpID As Long, ByVal strArrearBillID As String) As Double
        Dim oCmd As System.Data.OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim dblIncomeTaxPostedAmount As Double
        Dim strIncomeTaxHead As String
        cn.ConnectionString = ConString
        cn.open()

        oCmd = New System.Data.OleDb.OleDbCommand("Select Amount From PS_IncomeTaxPostedAmt Where EmpID=? And ReferenceID=?", cn)
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpID", lngEmpID))
        oCmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@ReferenceID", Trim(strArrearBillID)))
        Dim ex As Exception
        Try
            dblIncomeTaxPostedAmount = oCmd.ExecuteScalar()
        Catch ex
            dblIncomeTaxPostedAmount = 0
        End Try
        GetIncomeTaxPostedAmount = dblIncomeTaxPostedAmount
        cn.Close()
    End Function

    ''' <summary>
    ''' Builds the first day of the bill's posting month. GetInt16 requires both columns to be
    ''' 16-bit integers. When the bill is not found, the current date is returned instead of a month
    ''' start.
    ''' </summary>
    Public Function GetArrearBillPostingDate(ByVal BillReferenceID As String) As Date
        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim cn As New OleDbConnection
        cn.ConnectionString = ConString
        cn.open()
        cmd = New OleDbCommand("Select PostOnYear,PostOnMonth From PS_ArrearBillHead Where ArrearBillID=?", cn)
        cmd.Parameters.Add(New OleDbParameter("@ArrearBillID", Trim(BillReferenceID)))
        rs = cmd.ExecuteReader
        If rs.Read Then
            GetArrearBillPostingDate = New Date(rs.GetInt16(0), rs.GetInt16(1), 1)
        Else
            GetArrearBillPostingDate = Date.Today
        End If
        cn.Close()
    End Function

    ''' <summary>
    ''' Returns the DA rate in force for a month. Rows are ordered newest first and limited to those
    ''' effective on or before the month, so the first row read is the latest rate. For example,
    ''' with rows for month 1 and month 7 of one year, a request for month 5 of that year reads the
    ''' month 1 row.
    ''' </summary>
    Public Function GetDA_RateFromHistory(ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double
        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim cn As New OleDbConnection
        Dim strSQL As String
        cn.ConnectionString = ConString
        ' This is the default result when no history row qualifies, so G__DAPERCENT must already
        ' hold a rate before the call.
        GetDA_RateFromHistory = G__DAPERCENT
        cn.open()
        strSQL = "Select DARate,EffectiveYear,EffectiveMonth From PS_DAHistory Where EffectiveYear<" & forYear & " Or (EffectiveYear=" & forYear & " And EffectiveMonth<=" & forMonthNumber & ") Order By EffectiveYear DESC,EffectiveMonth DESC"
        cmd = New OleDbCommand(strSQL, cn)
        rs = cmd.ExecuteReader
        If rs.Read Then
            ' GetDouble requires DARate to be stored as a double; only the first, newest row is
            ' read.
            GetDA_RateFromHistory = rs.GetDouble(0)
        End If
        cn.Close()
    End Function
End Module
