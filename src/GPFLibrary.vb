' Computes GPF figures from OleDb tables and turns per-rule GPF head expressions into numbers.
' SetAllBuiltGPFHeads fills a fixed table of built-in heads. Type "A" rows are answered by
' GetGPFHeadDoubleValue and type "X" rows by GetGPFHeadStringValue. GetGPFHeadValue clears the
' shared G__DigitStr and lets ConvertGPFExpressionInDigitExpression write the expression into it,
' recursing through rule expressions in PS_GPFRule_GPFHeads; the text then goes through
' SecondPhasePipe and is evaluated with JClass. Monthly amounts come from the chalans dated in the
' month and their bill references, where "PAY" IDs are pay bills and others are posted amounts;
' the range, interest and opening-balance functions repeat these lookups month by month.
Imports IntactJpackage

Partial Module GPFLibrary
    ''' <summary>
    ''' Slots 0 to 8 are filled by SetAllBuiltGPFHeads and slot 9 stays Nothing; the lookups stop
    ''' below UBound, which is 9, so that slot is never read.
    ''' </summary>
    Public G__BuiltGPFHeads(9) As BuiltGPFHeads

    ''' <summary>
    ''' One row of the built-in table: an ID matched by trimmed exact comparison, a type letter that
    ''' chooses which dispatcher answers the head, and a description.
    ''' </summary>
    Public Class BuiltGPFHeads
        Public GPFHeadType As String
        Public GPFHeadID As String
        Public GPFHeadDesc As String
    End Class

    ''' <summary>
    ''' Must run before IsBuiltInGPFHead or GetGPFHeadType, which read GPFHeadID of slots 0 to 8 and
    ''' would throw NullReferenceException on an empty slot. Each call replaces the nine rows with
    ''' new objects. The IDs here must match the branch strings in the two dispatchers exactly, or a
    ''' head is found but yields 0 or an empty string.
    ''' </summary>
    Public Sub SetAllBuiltGPFHeads()
        G__BuiltGPFHeads(0) = New BuiltGPFHeads
        G__BuiltGPFHeads(0).GPFHeadType = "A"
        G__BuiltGPFHeads(0).GPFHeadID = "GPF Deducted[v1001]"
        G__BuiltGPFHeads(0).GPFHeadDesc = "GPF Deducted by employee in pay bill"

        G__BuiltGPFHeads(1) = New BuiltGPFHeads
        G__BuiltGPFHeads(1).GPFHeadType = "A"
        G__BuiltGPFHeads(1).GPFHeadID = "LoanRecovery[v1001]"
        G__BuiltGPFHeads(1).GPFHeadDesc = "Recovery Of Loan"

        G__BuiltGPFHeads(2) = New BuiltGPFHeads
        G__BuiltGPFHeads(2).GPFHeadType = "A"
        G__BuiltGPFHeads(2).GPFHeadID = "LoanOnGPF[v1001]"
        G__BuiltGPFHeads(2).GPFHeadDesc = "Loan On GPF taken by employee"

        G__BuiltGPFHeads(3) = New BuiltGPFHeads
        G__BuiltGPFHeads(3).GPFHeadType = "A"
        G__BuiltGPFHeads(3).GPFHeadID = "ScheduleAmt[v1001]"
        G__BuiltGPFHeads(3).GPFHeadDesc = "Schedule Total of Sum of GPF And Recovery"

        G__BuiltGPFHeads(4) = New BuiltGPFHeads
        G__BuiltGPFHeads(4).GPFHeadType = "A"
        G__BuiltGPFHeads(4).GPFHeadID = "SumGPFRecover[v1001]"
        G__BuiltGPFHeads(4).GPFHeadDesc = "Sum of GPF And Recovery"

        ' Type "X" heads fail the converter's "A"/"D" test, so inside an expression they are not
        ' read as numbers; they are expanded through their stored rule expression like any other
        ' named head.
        G__BuiltGPFHeads(5) = New BuiltGPFHeads
        G__BuiltGPFHeads(5).GPFHeadType = "X"
        G__BuiltGPFHeads(5).GPFHeadID = "PeriodOfPay"
        G__BuiltGPFHeads(5).GPFHeadDesc = "Period Of Pay"

        G__BuiltGPFHeads(6) = New BuiltGPFHeads
        G__BuiltGPFHeads(6).GPFHeadType = "X"
        G__BuiltGPFHeads(6).GPFHeadID = "VNo_DateOfChalan"
        G__BuiltGPFHeads(6).GPFHeadDesc = "VNo and Date of Chalan"

        G__BuiltGPFHeads(7) = New BuiltGPFHeads
        G__BuiltGPFHeads(7).GPFHeadType = "X"
        G__BuiltGPFHeads(7).GPFHeadID = "AmountsOnChalan"
        G__BuiltGPFHeads(7).GPFHeadDesc = "GPF Amount on Chalan"

        G__BuiltGPFHeads(8) = New BuiltGPFHeads
        G__BuiltGPFHeads(8).GPFHeadType = "X"
        G__BuiltGPFHeads(8).GPFHeadID = "GPFAcHeadNos"
        G__BuiltGPFHeads(8).GPFHeadDesc = "GPF Ac Head No on Chalan"
    End Sub

    ''' <summary>
    ''' Returns the text for a type "X" head, matched after trimming; any other ID yields an empty
    ''' string. The Integer month is narrowed on the call to the helpers' Byte parameter.
    ''' </summary>
    Public Function GetGPFHeadStringValue(ByVal GPFHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal GPFRuleID As String) As String
        If Trim(GPFHeadID) = "PeriodOfPay" Then
            Return getPeriodOfPay(EmpID, forMonthNumber, forYear)
        ElseIf Trim(GPFHeadID) = "VNo_DateOfChalan" Then
            Return GetVNo_DateOfChalan(EmpID, forMonthNumber, forYear)
        ElseIf Trim(GPFHeadID) = "AmountsOnChalan" Then
            Return GetAmountsOnChalan(EmpID, forMonthNumber, forYear)
        ElseIf Trim(GPFHeadID) = "GPFAcHeadNos" Then
            Return GetGPFAcHeadNos(EmpID, forMonthNumber, forYear)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the number for a type "A" head, and is the only place the converter reads built-in
    ''' values from; unknown IDs give 0. "ScheduleAmt" is cumulative from the start of the financial
    ''' year, while "SumGPFRecover" covers the given month alone.
    ''' </summary>
    Public Function GetGPFHeadDoubleValue(ByVal GPFHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal GPFRuleID As String) As Double
        If Trim(GPFHeadID) = "GPF Deducted[v1001]" Then
            Return GetGPFAmount(EmpID, forMonthNumber, forYear)
        ElseIf Trim(GPFHeadID) = "LoanRecovery[v1001]" Then
            Return GetLoanRecoveryOnGPF(EmpID, forMonthNumber, forYear)
        ElseIf Trim(GPFHeadID) = "LoanOnGPF[v1001]" Then
            Return GetLoanOnGPF(EmpID, forMonthNumber, forYear)
        ElseIf Trim(GPFHeadID) = "ScheduleAmt[v1001]" Then
            Return GetScheduleTotalAmount(EmpID, forMonthNumber, forYear)
        ElseIf Trim(GPFHeadID) = "SumGPFRecover[v1001]" Then
            Return GetSumGPF_Recovery(EmpID, forMonthNumber, forYear)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Resolves a head to a number in three steps that share G__DigitStr. The converter writes the
    ''' digit expression into it, SecondPhasePipe rewrites it with AttendanceFactor, and JClass
    ''' evaluates the result.
    ''' </summary>
    Public Function GetGPFHeadValue(ByVal GPFHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal GPFRuleID As String, Optional ByVal AttendanceFactor As Double = 1) As Double
        Dim oJClass As New JClass
        Dim DblValue As Double

        ' The converter only appends to G__DigitStr, so it must be emptied first; otherwise text
        ' left by the previous head would be prepended and change the evaluated value.
        G__DigitStr = "" : ConvertGPFExpressionInDigitExpression(GPFHeadID, EmpID, forYear, forMonthNumber, GPFRuleID)
        G__DigitStr = SecondPhasePipe(G__DigitStr, AttendanceFactor)

        ' Any evaluation exception yields 0, so callers cannot tell an unparsable expression from
        ' a true zero.
        Try
            DblValue = oJClass.Evaluate(G__DigitStr)
        Catch ex As Exception
            DblValue = 0
        End Try
        Return DblValue
    End Function

    ''' <summary>
    ''' Characters are gathered into a token until IsOperator or IsParenthesis accepts one. The
    ''' token is then replaced by its own digits, by a built-in head's numeric value, or by the
    ''' recursive expansion of the head's expression for GPFRuleID, and the separating character
    ''' follows it. Because every named head that is not a type "A" or "D" built-in is expanded by
    ''' recursion, rule expressions must not refer back to themselves.
    ''' </summary>
    Public Sub ConvertGPFExpressionInDigitExpression(ByVal strPayHeadExpr As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal GPFRuleID As String)
        Dim i As Integer, n As Integer
        Dim strIsRoundOff As String = ""
        Dim strAfter As String = ""
        Dim strTmp As String = ""
        Dim c As String

        ' Only the ends are trimmed, so inner spaces stay part of a token; this matters because
        ' built-in IDs such as "GPF Deducted[v1001]" contain a space.
        c = Trim(strPayHeadExpr) : n = c.Length

        For i = 1 To n
            ' Worked case for "B*12", where IsStrDigits rejects B and accepts 12 and B is a type
            ' "A" built-in worth 500 without round-off. At "*" the text becomes "  500 *" because
            ' Str adds a leading space. The trailing token flushed after the loop then makes it
            ' "500 * 12 ".
            If IsOperator(Mid(c, i, 1)) Or IsParenthesis(Mid(c, i, 1)) Then
                If IsStrDigits(strTmp) Then
                    G__DigitStr = Trim(G__DigitStr) & " " & Trim(strTmp) & " " & Mid(c, i, 1)
                Else
                    ' Each non-digit token costs one query on PS_GPFRule_GPFHeads. When the rule
                    ' marks the head for round-off, "R" is written before its value or expansion
                    ' and "S" after it, and the later SecondPhasePipe pass receives these markers;
                    ' with round-off on, B above becomes "R  500 S*".
                    If IsRoundOffGPFPH(GPFRuleID, strTmp) Then
                        strIsRoundOff = "R" : strAfter = "S"
                    Else
                        strIsRoundOff = "" : strAfter = ""
                    End If

                    ' Str writes the value with a "." decimal point whatever the culture, so the
                    ' evaluator sees the same number format on every machine.
                    If IsBuiltInGPFHead(strTmp) And (Trim(GetGPFHeadType(strTmp)) = "A" Or Trim(GetGPFHeadType(strTmp)) = "D") Then
                        G__DigitStr = Trim(G__DigitStr) & Trim(strIsRoundOff) & " " & IIf(Trim(strTmp) = "", "", Str(GetGPFHeadDoubleValue(strTmp, EmpID, forYear, forMonthNumber, GPFRuleID))) & " " & Trim(strAfter) & Mid(c, i, 1)
                    ElseIf Not (Trim(strTmp) = "") Then
                        G__DigitStr = Trim(G__DigitStr) & Trim(strIsRoundOff)
                        ConvertGPFExpressionInDigitExpression("(" & Trim(GetGPFHeadExpression(strTmp, GPFRuleID)) & ")", EmpID, forYear, forMonthNumber, GPFRuleID)
                        G__DigitStr = Trim(G__DigitStr) & Trim(strAfter)
                        G__DigitStr = Trim(G__DigitStr) & " " & Mid(c, i, 1)
                    Else
                        ' An empty token, from two separators in a row as in ")*", lands here when
                        ' IsStrDigits rejects it, and only the separator is written.
                        G__DigitStr = Trim(G__DigitStr) & " " & Mid(c, i, 1)
                    End If
                End If
                ' Clearing the token here starts the next operand after the separator that was
                ' just written.
                strTmp = ""
            Else
                strTmp = strTmp & Mid(c, i, 1)
            End If
        Next

        ' After the loop i is n + 1, so Mid returns an empty string. The last token is flushed by
        ' the same rules as inside the loop, with nothing appended after it, and any change to the
        ' loop body must be mirrored here.
        If IsStrDigits(strTmp) Then
            G__DigitStr = Trim(G__DigitStr) & " " & Trim(strTmp) & " " & Mid(c, i, 1)
        Else
            If IsRoundOffGPFPH(GPFRuleID, strTmp) Then
                strIsRoundOff = "R" : strAfter = "S"
            Else
                strIsRoundOff = "" : strAfter = ""
            End If

            If IsBuiltInGPFHead(strTmp) And (Trim(GetGPFHeadType(strTmp)) = "A" Or Trim(GetGPFHeadType(strTmp)) = "D") Then
                G__DigitStr = Trim(G__DigitStr) & Trim(strIsRoundOff) & " " & IIf(Trim(strTmp) = "", "", Str(GetGPFHeadDoubleValue(strTmp, EmpID, forYear, forMonthNumber, GPFRuleID))) & " " & Trim(strAfter) & Mid(c, i, 1)
            ElseIf Not (Trim(strTmp) = "") Then
                G__DigitStr = Trim(G__DigitStr) & Trim(strIsRoundOff)
                ConvertGPFExpressionInDigitExpression("(" & Trim(GetGPFHeadExpression(strTmp, GPFRuleID)) & ")", EmpID, forYear, forMonthNumber, GPFRuleID)
                G__DigitStr = Trim(G__DigitStr) & Trim(strAfter)
                G__DigitStr = Trim(G__DigitStr) & " " & Mid(c, i, 1)
            Else
                G__DigitStr = Trim(G__DigitStr) & " " & Mid(c, i, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans slots 0 to UBound − 1. The loop index reaches UBound only when no slot matched, so the
    ''' index alone tells whether the ID was found.
    ''' </summary>
    Public Function IsBuiltInGPFHead(ByVal GPFHeadID As String) As Boolean
        Dim i As Integer = 0
        While i < UBound(G__BuiltGPFHeads)
            If Trim(G__BuiltGPFHeads(i).GPFHeadID) = Trim(GPFHeadID) Then
                Exit While
            End If
            i = i + 1
        End While
        If i < UBound(G__BuiltGPFHeads) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same scan as IsBuiltInGPFHead, returning the trimmed type letter, or an empty string for an
    ''' ID that is not built in; the converter's type test then fails for that ID.
    ''' </summary>
    Public Function GetGPFHeadType(ByVal GPFHeadID As String) As String
        Dim i As Integer, strTmp As String = ""

        i = 0
        While i < UBound(G__BuiltGPFHeads)
            If Trim(G__BuiltGPFHeads(i).GPFHeadID) = Trim(GPFHeadID) Then
                strTmp = Trim(G__BuiltGPFHeads(i).GPFHeadType)
                Exit While
            End If
            i = i + 1
        End While
        Return strTmp
    End Function

    ''' <summary>
    ''' OleDb binds "?" placeholders by position and ignores parameter names, so the head must be
    ''' added before the rule here to match this SQL. With no row, ExecuteScalar gives Nothing,
    ''' which Trim in the converter treats as empty. A NULL column fails the String conversion, and
    ''' the Catch returns an empty string.
    ''' </summary>
    Public Function GetGPFHeadExpression(ByVal strGPFHead As String, ByVal strGPFRuleID As String) As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim strTmp As String
        Dim cmd As OleDb.OleDbCommand

        ' The connection is opened outside the Try, so a failure to connect reaches the caller
        ' instead of becoming an empty expression.
        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select Expression From PS_GPFRule_GPFHeads Where GPFHeadID=? And GPFRuleID=?", oCon)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@GPFHeadID", Trim(strGPFHead)))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(strGPFRuleID)))

        Try
            strTmp = cmd.ExecuteScalar
            GetGPFHeadExpression = strTmp
        Catch ex As Exception
            GetGPFHeadExpression = ""
        End Try

        oCon.Close()
    End Function

    ''' <summary>
    ''' True only when the stored IsRoundOff value trims to "Y". A missing row gives Nothing, and a
    ''' read error is replaced by "N", so both give False. Here the rule is bound first, matching
    ''' this SQL's placeholder order.
    ''' </summary>
    Public Function IsRoundOffGPFPH(ByVal GPFRuleID As String, ByVal GPFHeadID As String) As Boolean
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim strTmp As String
        Dim cmd As OleDb.OleDbCommand

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select IsRoundOff From PS_GPFRule_GPFHeads Where GPFRuleID=? And GPFHeadID=? ", oCon)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(GPFRuleID)))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(GPFHeadID)))

        Try
            strTmp = cmd.ExecuteScalar
        Catch ex As Exception
            strTmp = "N"
        End Try
        oCon.Close()
        If Trim(strTmp) = "Y" Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Reads the same Expression column as GetGPFHeadExpression and reports whether it holds the
    ''' literal marker "&lt;Blank Head&gt;"; a missing row or a read error counts as not blank.
    ''' </summary>
    Public Function IsBlankTypeGPFPH(ByVal GPFRuleID As String, ByVal GPFHeadID As String) As Boolean
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim strTmp As String
        Dim cmd As OleDb.OleDbCommand

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select Expression From PS_GPFRule_GPFHeads Where GPFRuleID=? And GPFHeadID=? ", oCon)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(GPFRuleID)))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(GPFHeadID)))

        Try
            strTmp = cmd.ExecuteScalar
        Catch ex As Exception
            strTmp = "N"
        End Try
        oCon.Close()
        If Trim(strTmp) = "<Blank Head>" Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Reads the value recorded for one rule, employee, year, month and head in
    ''' PS_GPFRegisterBlankHeads. The five parameters are bound by position in placeholder order. A
    ''' read error returns an empty string, and a missing row returns Nothing from ExecuteScalar.
    ''' </summary>
    Public Function GetBlankGPFPHTypeValue(ByVal GPFRuleID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal GPFHeadID As String) As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim strTmp As String
        Dim cmd As OleDb.OleDbCommand

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select HeadValue From PS_GPFRegisterBlankHeads Where GPFRuleID=? And Emp_ID=? And P_Year=? And P_Mon=? And GPFHead=?", oCon)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(GPFRuleID)))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", forYear))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        cmd.Parameters.Add(New OleDb.OleDbParameter("@GPFHead", Trim(GPFHeadID)))

        Try
            strTmp = cmd.ExecuteScalar
            GetBlankGPFPHTypeValue = strTmp
        Catch ex As Exception
            GetBlankGPFPHTypeValue = ""
        End Try
        oCon.Close()
    End Function

    ''' <summary>
    ''' Builds a " + "-joined list of chalan totals for the chalans dated in the given month, in
    ''' session-year and chalan-number order. Each total adds GetGPFSumOnBillReferenceID over the
    ''' chalan's bill references, and that sum covers every employee on a reference. Example: totals
    ''' 1200, 0 and 800 give MFNum(1200) &amp; " + " &amp; MFNum(800).
    ''' </summary>
    Public Function GetAmountsOnChalan(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, cmd1 As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader, r1 As OleDb.OleDbDataReader
        Dim strTmp As String
        Dim dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        strTmp = "" : dblTmp = 0

        ' Month and year are written into the SQL text as numbers, while the IDs in the inner
        ' queries go as parameters.
        cmd = New OleDb.OleDbCommand("Select SessionYear,ChalanNo From PS_ChalanGPF Where Month(ChalanDate)=" & byteMonthNumber & " And Year(ChalanDate)=" & intYear & " Order By SessionYear,ChalanNo", oCon)
        r = cmd.ExecuteReader

        While r.Read
            ' The total restarts for each chalan, so each term in the list is one chalan's sum.
            ' The inner command runs on the same connection while the outer reader is still open.
            dblTmp = 0 : cmd1 = New OleDb.OleDbCommand("Select BillReferenceID From PS_ChalanGPF_BillReference Where SessionYear=? And ChalanNo=?", oCon)
            ' SessionYear is read with GetInt16 and ChalanNo with GetString, so those columns must
            ' hold a 16-bit integer and text, or the read throws.
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@SessionYear", r.GetInt16(0)))
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@ChalanNo", r.GetString(1)))
            r1 = cmd1.ExecuteReader
            While r1.Read
                dblTmp = dblTmp + GetGPFSumOnBillReferenceID(r1.GetString(0))
            End While
            cmd1 = Nothing : r1 = Nothing

            ' Zero totals are left out. The first non-zero total starts the list, and later ones
            ' are joined with " + ".
            If Trim(strTmp) = "" And Not dblTmp = 0 Then
                strTmp = MFNum(dblTmp)
            ElseIf Not dblTmp = 0 Then
                strTmp = Trim(strTmp) & " + " & MFNum(dblTmp)
            End If
        End While
        cmd = Nothing : r = Nothing

        GetAmountsOnChalan = strTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' True when any row ties the employee to the reference. IDs starting with "PAY" are looked up
    ''' as pay bills in PS_PayBillEmpDetails and all others in PS_GPFPostedAmount; the amount
    ''' functions below choose their source by the same prefix rule.
    ''' </summary>
    Public Function IsEmpUnderBillReference(ByVal lngEmpID As Long, ByVal BillReferenceID As String) As Boolean
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader
        Dim blnTmp As Boolean

        oCon.ConnectionString = ConString : oCon.open()
        If Left(Trim(BillReferenceID), 3) = "PAY" Then
            cmd = New OleDb.OleDbCommand("Select EmpID From PS_PayBillEmpDetails Where PayBillID=? And  EmpID=?", oCon)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", BillReferenceID))
            cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
        Else
            cmd = New OleDb.OleDbCommand("Select EmpID From PS_GPFPostedAmount Where ReferenceID=? And  EmpID=?", oCon)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", BillReferenceID))
            cmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
        End If
        r = cmd.ExecuteReader
        If r.Read Then
            blnTmp = True
        Else
            blnTmp = False
        End If
        cmd = Nothing : r = Nothing : oCon.Close()
        Return blnTmp
    End Function

    ''' <summary>
    ''' Lists the chalans of the month as the trimmed number followed by the date in dd-MMM-yy form,
    ''' joined with ", ". The query has no ORDER BY, so the list follows the order in which the
    ''' database returns rows.
    ''' </summary>
    Public Function GetVNo_DateOfChalan(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim strTmp As String, strRet As String
        Dim cmd As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader

        oCon.ConnectionString = ConString : oCon.open()
        strTmp = ""

        cmd = New OleDb.OleDbCommand("Select SessionYear,ChalanNo,ChalanDate From PS_ChalanGPF Where Month(ChalanDate)=" & byteMonthNumber & " And Year(ChalanDate)=" & intYear & "", oCon)
        r = cmd.ExecuteReader
        While r.Read
            If Trim(strTmp) = "" Then
                strTmp = Trim(r.GetString(1)) & " " & Format(r.GetDateTime(2), "dd-MMM-yy")
            ElseIf Not Trim(strTmp) = Trim(r.GetString(1)) & " " & Format(r.GetDateTime(2), "dd-MMM-yy") Then
                strTmp = Trim(strTmp) & ", " & Trim(r.GetString(1)) & " " & Format(r.GetDateTime(2), "dd-MMM-yy")
            End If
        End While
        cmd = Nothing : r = Nothing
        strRet = strTmp : oCon.Close()
        Return strRet
    End Function

    ''' <summary>
    ''' Collects the GPF account head numbers of the month's chalans that carry this employee,
    ''' either through a "PAY" bill listing the employee or through a posted amount with the
    ''' employee's ID. Each number appears once in the comma-separated result, and no match gives an
    ''' empty string.
    ''' </summary>
    Public Function GetGPFAcHeadNos(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, cmd1 As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader, r1 As OleDb.OleDbDataReader
        Dim strType As String, strTmp As String

        oCon.ConnectionString = ConString : oCon.open()
        strType = "" : strTmp = ""

        cmd = New OleDb.OleDbCommand("Select SessionYear,ChalanNo,GPFAcHeadNo From PS_ChalanGPF Where Month(ChalanDate)=" & byteMonthNumber & " And Year(ChalanDate)=" & intYear & "", oCon)
        r = cmd.ExecuteReader

        While r.Read
            cmd1 = New OleDb.OleDbCommand("Select BillReferenceID From PS_ChalanGPF_BillReference Where SessionYear=? And ChalanNo=?", oCon)
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@SessionYear", r.GetInt16(0)))
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@ChalanNo", r.GetString(1)))
            r1 = cmd1.ExecuteReader
            While r1.Read
                strType = Left(Trim(r1.GetString(0)), 3)
                If Trim(strType) = "PAY" Then
                    Dim cmd2 As OleDb.OleDbCommand
                    Dim r2 As OleDb.OleDbDataReader

                    cmd2 = New OleDb.OleDbCommand("Select EmpID From PS_PayBillEmpDetails Where PayBillID=? And EmpID=?", oCon)
                    cmd2.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", r1.GetString(0)))
                    cmd2.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
                    r2 = cmd2.ExecuteReader
                    If r2.Read Then
                        If Trim(strTmp) = "" Then
                            strTmp = Trim(r.GetString(2))
                        ElseIf InStr(", " & Trim(strTmp) & ", ", ", " & Trim(r.GetString(2)) & ", ") = 0 Then
                            strTmp = Trim(strTmp) & ", " & Trim(r.GetString(2))
                        End If
                    End If
                    cmd2 = Nothing : r2 = Nothing
                Else
                    Dim cmd3 As OleDb.OleDbCommand
                    Dim r3 As OleDb.OleDbDataReader

                    ' Any posted-amount row for this reference and employee is enough to include
                    ' the chalan's number.
                    cmd3 = New OleDb.OleDbCommand("Select P_Year,P_Mon From PS_GPFPostedAmount Where ReferenceID=? And EmpID=?", oCon)
                    cmd3.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", r1.GetString(0)))
                    cmd3.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
                    r3 = cmd3.ExecuteReader
                    If r3.Read Then
                        If Trim(strTmp) = "" Then
                            strTmp = Trim(r.GetString(2))
                        ElseIf InStr(", " & Trim(strTmp) & ", ", ", " & Trim(r.GetString(2)) & ", ") = 0 Then
                            strTmp = Trim(strTmp) & ", " & Trim(r.GetString(2))
                        End If
                    End If
                    cmd3 = Nothing : r3 = Nothing
                End If
            End While
            cmd1 = Nothing : r1 = Nothing
        End While
        cmd = Nothing : r = Nothing

        GetGPFAcHeadNos = strTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' Sums the employee's GPF amount over the chalans dated in the month, so selection goes by the
    ''' chalan date. For a "PAY" reference found in PS_PayBill, the bill's GPF head is looked up and
    ''' GetPayHeadOldValue supplies the employee's amount on that bill; a bill without a GPF head
    ''' adds nothing. Other references add the employee's posted amounts.
    ''' </summary>
    Public Function GetGPFAmount(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim cmd1 As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader
        Dim r1 As OleDb.OleDbDataReader
        Dim r2 As OleDb.OleDbDataReader
        Dim strType As String, strTmp As String
        Dim dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        strType = ""
        dblTmp = 0

        cmd = New OleDb.OleDbCommand("Select SessionYear,ChalanNo From PS_ChalanGPF Where Month(ChalanDate)=" & byteMonthNumber & " And Year(ChalanDate)=" & intYear & "", oCon)
        r = cmd.ExecuteReader

        While r.Read
            cmd1 = New OleDb.OleDbCommand("Select BillReferenceID From PS_ChalanGPF_BillReference Where SessionYear=? And ChalanNo=?", oCon)
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@SessionYear", r.GetInt16(0)))
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@ChalanNo", r.GetString(1)))
            r1 = cmd1.ExecuteReader
            While r1.Read
                strType = Left(Trim(r1.GetString(0)), 3)
                If Trim(strType) = "PAY" Then
                    Dim cmd2 As OleDb.OleDbCommand
                    cmd2 = New OleDb.OleDbCommand("Select P_Year,P_Mon From PS_PayBill Where PayBillID=?", oCon)
                    cmd2.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", r1.GetString(0)))
                    r2 = cmd2.ExecuteReader
                    ' A pay bill ID missing from PS_PayBill contributes nothing, because the
                    ' amount is read only after this row is found.
                    If r2.Read Then
                        strTmp = GetGPFHeadofPayBill(r1.GetString(0))
                        If Not Trim(strTmp) = "" Then
                            dblTmp = dblTmp + GetPayHeadOldValue(strTmp, lngEmpID, r1.GetString(0))
                        End If
                    End If
                    cmd2 = Nothing : r2 = Nothing
                Else
                    ' Each reference that does not start with "PAY" is treated as a posted-amount
                    ' reference for this employee.
                    dblTmp = dblTmp + GetGPFPostedAmount(lngEmpID, r1.GetString(0))
                End If
            End While
            cmd1 = Nothing : r1 = Nothing
        End While
        cmd = Nothing : r = Nothing

        GetGPFAmount = dblTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' Sums the posted amounts for one employee and reference, with the reference trimmed before
    ''' binding. When no rows match, SUM returns NULL, GetDouble throws, and the Catch turns that
    ''' into 0.
    ''' </summary>
    Public Function GetGPFPostedAmount(ByVal lngEmpID As Long, ByVal bilRefID As String) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd3 As OleDb.OleDbCommand
        Dim r3 As OleDb.OleDbDataReader
        Dim dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        cmd3 = New OleDb.OleDbCommand("Select Sum(Amount) From PS_GPFPostedAmount Where EmpID=? And ReferenceID=?", oCon)
        cmd3.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
        cmd3.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", Trim(bilRefID)))
        r3 = cmd3.ExecuteReader

        If r3.Read Then
            Try
                dblTmp = r3.GetDouble(0)
            Catch ex As Exception
                dblTmp = 0
            End Try
        Else
            dblTmp = 0
        End If
        GetGPFPostedAmount = dblTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' Adds two sources for the month. The first is the loan recovery heads on "PAY" bills attached
    ''' to chalans dated in the month, read for the employee through GetLoanRecoveryHeadofPayment
    ''' and GetPayHeadOldValue. The second is the direct rows in PS_LoanRecoveryOfGPF whose recovery
    ''' date falls in the month. Non-"PAY" references on the chalans add nothing here.
    ''' </summary>
    Public Function GetLoanRecoveryOnGPF(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim cmd1 As OleDb.OleDbCommand
        Dim cmd2 As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader
        Dim r1 As OleDb.OleDbDataReader
        Dim r2 As OleDb.OleDbDataReader
        Dim strType As String, strTmp As String
        Dim dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        strType = ""
        dblTmp = 0

        cmd = New OleDb.OleDbCommand("Select SessionYear,ChalanNo From PS_ChalanGPF Where Month(ChalanDate)=" & byteMonthNumber & " And Year(ChalanDate)=" & intYear & "", oCon)
        r = cmd.ExecuteReader

        While r.Read
            cmd1 = New OleDb.OleDbCommand("Select BillReferenceID From PS_ChalanGPF_BillReference Where SessionYear=? And ChalanNo=?", oCon)
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@SessionYear", r.GetInt16(0)))
            cmd1.Parameters.Add(New OleDb.OleDbParameter("@ChalanNo", r.GetString(1)))
            r1 = cmd1.ExecuteReader
            While r1.Read
                strType = Left(Trim(r1.GetString(0)), 3)
                If Trim(strType) = "PAY" Then
                    cmd2 = New OleDb.OleDbCommand("Select P_Year,P_Mon From PS_PayBill Where PayBillID=?", oCon)
                    cmd2.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", r1.GetString(0)))
                    r2 = cmd2.ExecuteReader
                    If r2.Read Then
                        strTmp = GetLoanRecoveryHeadofPayment(r1.GetString(0))
                        If Not Trim(strTmp) = "" Then
                            dblTmp = dblTmp + GetPayHeadOldValue(strTmp, lngEmpID, r1.GetString(0))
                        End If
                    End If
                    cmd2 = Nothing : r2 = Nothing
                End If
            End While
            cmd1 = Nothing : r1 = Nothing
        End While
        cmd = Nothing : r = Nothing
        Dim cmd4 As OleDb.OleDbCommand
        Dim r4 As OleDb.OleDbDataReader
        ' Direct recoveries are matched on the employee parameter and on month and year values
        ' written into the SQL text.
        cmd4 = New OleDb.OleDbCommand("Select RecoveryAmount From PS_LoanRecoveryOfGPF Where Emp_ID=? And Month(RecoveryDate)=" & byteMonthNumber & " And Year(RecoveryDate)=" & intYear & "", oCon)
        cmd4.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
        r4 = cmd4.ExecuteReader
        ' Every row the reader returns is added.
        If r4.Read Then
            ' Unlike the SUM readers elsewhere, GetDouble is not wrapped in a Try here, so each
            ' RecoveryAmount must be a non-NULL double or the exception reaches the caller.
            Do
                dblTmp = dblTmp + r4.GetDouble(0)
            Loop While r4.Read
        Else
            dblTmp = dblTmp + 0
        End If
        cmd4 = Nothing : r4 = Nothing

        GetLoanRecoveryOnGPF = dblTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' Adds the month's GPF amount and loan recovery. GetScheduleTotalAmount and the interest and
    ''' opening-balance loops build on this value.
    ''' </summary>
    Public Function GetSumGPF_Recovery(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As Double
        Dim dblTmp As Double

        dblTmp = GetGPFAmount(lngEmpID, byteMonthNumber, intYear)
        dblTmp = dblTmp + GetLoanRecoveryOnGPF(lngEmpID, byteMonthNumber, intYear)

        GetSumGPF_Recovery = dblTmp
    End Function

    ''' <summary>
    ''' Adds GetSumGPF_Recovery for each month from the one after G__STARTMONTHOFYEAR through
    ''' byteMonthNumber inclusive. Example with G__STARTMONTHOFYEAR = 3 and year Y: month 6 sums
    ''' months 4, 5 and 6 of Y. Month 2 is below 4, so the walk starts at month 4 of Y − 1 and
    ''' covers 11 months up to month 2 of Y.
    ''' </summary>
    Public Function GetScheduleTotalAmount(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As Double
        Dim byteMonth As Byte, dblTmpMonthly As Double
        Dim dblTmp As Double

        byteMonth = G__STARTMONTHOFYEAR
        If byteMonth = 12 Then
            intYear = intYear + 1
            byteMonth = 1
        Else
            byteMonth = byteMonth + 1
        End If

        If byteMonthNumber < byteMonth Then
            intYear = intYear - 1
        End If

        dblTmp = 0
        ' The loop ends only when byteMonth equals byteMonthNumber, so that argument must be a
        ' month from 1 to 12.
        While True
            dblTmpMonthly = GetSumGPF_Recovery(lngEmpID, byteMonth, intYear)
            dblTmp = dblTmp + dblTmpMonthly
            If byteMonth = byteMonthNumber Then Exit While
            If byteMonth = 12 Then
                intYear = intYear + 1 : byteMonth = 1
            Else
                byteMonth = byteMonth + 1
            End If
        End While

        Return dblTmp
    End Function

    ''' <summary>
    ''' Adds GetGPFAmount for each month from the From month to the To month inclusive, stepping
    ''' across year ends; month 11 of Y to month 2 of Y + 1 covers four months. Months outside 1 to
    ''' 12 make the Date constructor throw.
    ''' </summary>
    Public Function GetTotalGPFDeduction(ByVal lngEmpID As Long, ByVal byteMonthFrom As Byte, ByVal intYearFrom As Integer, ByVal byteMonthTo As Byte, ByVal intYearTo As Integer) As Double
        Dim FromDate As Date, ToDate As Date, dblTmp As Double

        FromDate = New Date(intYearFrom, byteMonthFrom, 1)
        ToDate = New Date(intYearTo, byteMonthTo, 1)
        dblTmp = 0

        ' The loop below stops only on an exact match with To, which a later start would never
        ' reach, so this guard returns 0 first.
        If FromDate > ToDate Then
            Return 0
        End If

        While True
            dblTmp = dblTmp + GetGPFAmount(lngEmpID, byteMonthFrom, intYearFrom)
            If byteMonthFrom = byteMonthTo And intYearFrom = intYearTo Then Exit While
            If byteMonthFrom = 12 Then
                byteMonthFrom = 1 : intYearFrom = intYearFrom + 1
            Else
                byteMonthFrom = byteMonthFrom + 1
            End If
        End While

        Return dblTmp
    End Function

    ''' <summary>
    ''' Same inclusive month walk as GetTotalGPFDeduction, adding GetLoanRecoveryOnGPF instead.
    ''' </summary>
    Public Function GetTotalRecoveryOfLoanOnGPF(ByVal lngEmpID As Long, ByVal byteMonthFrom As Byte, ByVal intYearFrom As Integer, ByVal byteMonthTo As Byte, ByVal intYearTo As Integer) As Double
        Dim FromDate As Date, ToDate As Date, dblTmp As Double

        FromDate = New Date(intYearFrom, byteMonthFrom, 1)
        ToDate = New Date(intYearTo, byteMonthTo, 1)
        dblTmp = 0

        If FromDate > ToDate Then
            Return 0
        End If

        While True
            dblTmp = dblTmp + GetLoanRecoveryOnGPF(lngEmpID, byteMonthFrom, intYearFrom)
            If byteMonthFrom = byteMonthTo And intYearFrom = intYearTo Then Exit While
            If byteMonthFrom = 12 Then
                byteMonthFrom = 1 : intYearFrom = intYearFrom + 1
            Else
                byteMonthFrom = byteMonthFrom + 1
            End If
        End While

        Return dblTmp
    End Function

    ''' <summary>
    ''' Returns the rate of the latest PS_GPFInterestSetting row dated on or before the 28th of the
    ''' given month, or 0 when there is none. Day 28 exists in every month, so the Date is valid for
    ''' any month. A setting dated the 29th to the 31st therefore first applies to the following
    ''' month.
    ''' </summary>
    Public Function GetGPFInterestRate(ByVal intYearCode As Integer, ByVal byteMonth As Byte) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader
        Dim dtX As Date = New Date(intYearCode, byteMonth, 28)
        Dim dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        ' The cut-off is written into the SQL as a quoted dd-MMM-yyyy string. With descending
        ' order, only the first row, the most recent setting, is read.
        cmd = New OleDb.OleDbCommand("Select GPFInterestRate,EffectiveYear From PS_GPFInterestSetting Where EffectiveYear<='" & Format(dtX, "dd-MMM-yyyy") & "' Order By EffectiveYear DESC", oCon)
        r = cmd.ExecuteReader
        If r.Read Then
            dblTmp = r.GetDouble(0)
        Else
            dblTmp = 0
        End If
        GetGPFInterestRate = dblTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' Settings are read oldest first. Until a setting dated inside the financial year is seen,
    ''' each earlier row overwrites the label. The label therefore starts with the last earlier
    ''' rate, also when none falls inside the year. Each in-year change is then
    ''' appended as ", Mon:rate%".
    ''' </summary>
    Public Function GetGPFInterestLabel(ByVal intYearCode As Integer) As String
        Dim strTmp As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader
        Dim blnFirstTime As Boolean

        oCon.ConnectionString = ConString : oCon.open()
        strTmp = "" : blnFirstTime = True

        cmd = New OleDb.OleDbCommand("Select GPFInterestRate,EffectiveYear From PS_GPFInterestSetting Order By EffectiveYear", oCon)
        r = cmd.ExecuteReader

        ' Settings come oldest first, so once an in-year row clears blnFirstTime, no later row can
        ' be dated before the year.
        While r.Read
            If isDateInFinYear(intYearCode, r.GetDateTime(1)) Then
                strTmp = strTmp & ", " & Format(r.GetDateTime(1), "MMM") & ":" & MFNum(r.GetDouble(0)) & "%"
                blnFirstTime = False
            End If
            ' This test comes after the in-year check, so the row that first clears blnFirstTime
            ' does not also overwrite the label. When no setting precedes the year, the label
            ' starts with ", ", and rows after the year change nothing.
            If blnFirstTime And r.GetDateTime(1) < New Date(intYearCode, G__STARTMONTHOFYEAR + 1, 1) Then strTmp = MFNum(r.GetDouble(0)) & "%"
        End While

        GetGPFInterestLabel = strTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' True when dt lies from day 1 of the month after G__STARTMONTHOFYEAR in intYearCode up to
    ''' midnight at the start of day 28 of month G__STARTMONTHOFYEAR in intYearCode + 1. With a
    ''' start value of 3 that is day 1 of month 4 of Y to day 28 of month 3 of Y + 1, so later times
    ''' on the 28th and later days fall outside. A start value of 12 gives month 13, which the Date
    ''' constructor rejects.
    ''' </summary>
    Public Function isDateInFinYear(ByVal intYearCode As Integer, ByVal dt As Date) As Boolean
        Dim bytStartMonth As Byte, bytEndMonth As Byte
        Dim dtStartDate As Date, dtEndDate As Date

        bytStartMonth = G__STARTMONTHOFYEAR + 1 : bytEndMonth = G__STARTMONTHOFYEAR
        dtStartDate = New Date(intYearCode, bytStartMonth, 1, 0, 0, 0) : dtEndDate = New Date(intYearCode + 1, bytEndMonth, 28, 0, 0, 0)

        If (dt >= dtStartDate) And (dt <= dtEndDate) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sums the loans the employee took in the given month. No loans gives a NULL sum, which the
    ''' Catch turns into 0. GetGPFInterestAmount and GetGPFOpeningBalance subtract this value from
    ''' the month's contributions.
    ''' </summary>
    Public Function GetLoanOnGPF(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader
        Dim dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select Sum(LoanAmount) From PS_LoanOnGPF Where Emp_ID=? And Month(LoanDate)=" & byteMonthNumber & " And Year(LoanDate)=" & intYear & "", oCon)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
        r = cmd.ExecuteReader
        If r.Read Then
            Try
                dblTmp = r.GetDouble(0)
            Catch ex As Exception
                dblTmp = 0
            End Try
        Else
            dblTmp = 0
        End If
        GetLoanOnGPF = dblTmp : oCon.Close()
    End Function

    ''' <summary>
    ''' Loans taken over the whole financial year intYearCode. With a start value of 1 the range is
    ''' February to January of the next year. Otherwise it runs from the month after the start
    ''' value to the start month of the next year.
    ''' </summary>
    Public Function GetLoanOnGPF(ByVal lngEmpID As Long, ByVal intYearCode As Integer) As Double
        Dim byteMonthFrom As Byte, byteMonthTo As Byte, dblTmp As Double
        Dim intYearFrom As Integer, intYearTo As Integer

        byteMonthFrom = G__STARTMONTHOFYEAR + 1 : intYearFrom = intYearCode
        If G__STARTMONTHOFYEAR = 1 Then
            byteMonthTo = 1 : intYearTo = intYearCode + 1
        Else
            byteMonthTo = G__STARTMONTHOFYEAR : intYearTo = intYearCode + 1
        End If

        dblTmp = dblTmp + GetTotalLoanOnGPF(lngEmpID, byteMonthFrom, intYearFrom, byteMonthTo, intYearTo)

        Return dblTmp
    End Function

    ''' <summary>
    ''' Inclusive month walk like GetTotalGPFDeduction, calling the monthly GetLoanOnGPF; a From
    ''' later than To gives 0.
    ''' </summary>
    Public Function GetTotalLoanOnGPF(ByVal lngEmpID As Long, ByVal byteMonthFrom As Byte, ByVal intYearFrom As Integer, ByVal byteMonthTo As Byte, ByVal intYearTo As Integer) As Double
        Dim FromDate As Date, ToDate As Date, dblTmp As Double

        FromDate = New Date(intYearFrom, byteMonthFrom, 1)
        ToDate = New Date(intYearTo, byteMonthTo, 1)
        dblTmp = 0

        If FromDate > ToDate Then
            Return 0
        End If

        While True
            dblTmp = dblTmp + GetLoanOnGPF(lngEmpID, byteMonthFrom, intYearFrom)
            If byteMonthFrom = byteMonthTo And intYearFrom = intYearTo Then Exit While
            If byteMonthFrom = 12 Then
                byteMonthFrom = 1 : intYearFrom = intYearFrom + 1
            Else
                byteMonthFrom = byteMonthFrom + 1
            End If
        End While

        Return dblTmp
    End Function

    ''' <summary>
    ''' Interest for year intYearCode, covering the months from the one after G__STARTMONTHOFYEAR in
    ''' intYearCode to G__STARTMONTHOFYEAR in the next year. Each month's net amount is GPF plus
    ''' recovery minus loans taken. It earns that month's rate for the months left in the year,
    ''' counting its own month, and the total is rounded to a whole number with halves away from
    ''' zero. A month with a zero net adds nothing and skips the rate query.
    ''' </summary>
    Public Function GetGPFInterestAmount(ByVal lngEmpID As Long, ByVal intYearCode As Integer) As Double
        Dim byteMonthFrom As Byte, byteMonthTo As Byte, dblTmpMonthly As Double, dblTmp As Double
        Dim intYearFrom As Integer, intYearTo As Integer, intGPFIMonths As Integer, dblRecovery As Double
        Dim dblInterest As Double

        byteMonthFrom = G__STARTMONTHOFYEAR + 1 : intYearFrom = intYearCode
        byteMonthTo = G__STARTMONTHOFYEAR : intYearTo = intYearCode + 1

        intGPFIMonths = 0 : dblRecovery = 0 : dblTmpMonthly = 0 : dblInterest = 0 : dblTmp = 0
        While True
            dblTmpMonthly = GetSumGPF_Recovery(lngEmpID, byteMonthFrom, intYearFrom)
            dblRecovery = GetLoanOnGPF(lngEmpID, byteMonthFrom, intYearFrom)
            dblTmpMonthly = dblTmpMonthly - dblRecovery

            If Not dblTmpMonthly = 0 Then
                If byteMonthFrom >= G__STARTMONTHOFYEAR + 1 Then
                    ' With G__STARTMONTHOFYEAR = 3, month 4 gives 12 + 3 + 1 − 4 = 12 months and
                    ' month 12 gives 4. Month 1 gives 3 + 1 − 1 = 3, and month 3 gives 1.
                    intGPFIMonths = 12 + G__STARTMONTHOFYEAR + 1 - byteMonthFrom
                Else
                    intGPFIMonths = G__STARTMONTHOFYEAR + 1 - byteMonthFrom
                End If
                ' The rate is a yearly percent, so dividing by 1200 gives a fraction per month. A
                ' net of 1000 in month 4 at 8 gives 1000 × 8 × 12 / 1200 = 80. A negative net,
                ' when loans exceed contributions, lowers the total.
                dblInterest = dblTmpMonthly * GetGPFInterestRate(intYearFrom, byteMonthFrom) * intGPFIMonths / 1200
                dblTmp = dblTmp + dblInterest
            End If

            If byteMonthFrom = byteMonthTo And intYearFrom = intYearTo Then Exit While
            If byteMonthFrom = 12 Then
                byteMonthFrom = 1 : intYearFrom = intYearFrom + 1
            Else
                byteMonthFrom = byteMonthFrom + 1
            End If
        End While

        dblTmp = Math.Round(dblTmp, 0, MidpointRounding.AwayFromZero)

        Return dblTmp
    End Function

    ''' <summary>
    ''' Rolls the stored GPF_Op_Bal forward to the start of year intYearCode, beginning with the
    ''' year of the employee's first pay bill. Each month's net amount and its interest are
    ''' collected. At the last month of each year, that total, the interest on the balance carried
    ''' in and any PS_GPFInterestAdjustment amount are added. When the first pay bill is not before
    ''' intYearCode, or no first month is found, the stored balance is returned unchanged.
    ''' </summary>
    Public Function GetGPFOpeningBalance(ByVal lngEmpID As Long, ByVal intYearCode As Integer) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim byteMonthFrom As Byte, byteMonthTo As Byte, byteMonthEnd As Byte, dblTmpMonthly As Double
        Dim intYearFrom As Integer, intYearTo As Integer, intGPFIMonths As Integer, dblRecovery As Double
        Dim dblInterest As Double, dblTotalInterest As Double
        Dim intYear As Integer, dblGPFOpenBal As Double
        Dim dblGPFInterestRate As Double, dtLastFPayDt As Date
        Dim blnIsIYear As Boolean

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select GPF_Op_Bal From PS_Employee Where Emp_ID=" & lngEmpID & " ", oCon)
        Try
            ' A missing employee row gives Nothing, which converts to 0. A NULL column fails the
            ' conversion, and the Catch also gives 0.
            dblGPFOpenBal = cmd.ExecuteScalar
        Catch ex As Exception
            dblGPFOpenBal = 0
        End Try
        oCon.Close()

        byteMonthFrom = 0 : intYearFrom = 0 : intYear = 0

        If G__STARTMONTHOFYEAR = 1 Then
            byteMonthTo = 1 : intYearTo = intYearCode + 1
        Else
            byteMonthTo = G__STARTMONTHOFYEAR : intYearTo = intYearCode + 1
        End If
        ' The walk therefore ends at month G__STARTMONTHOFYEAR of intYearCode, the last month
        ' before the requested year begins.
        intYearTo = intYearTo - 1
        byteMonthEnd = byteMonthTo

        intGPFIMonths = 0
        dblRecovery = 0 : dblTmpMonthly = 0 : dblInterest = 0 : dblTotalInterest = 0

        ' byteMonthFrom and intYearFrom start at 0 and are read back after this call; the walk
        ' below runs only if byteMonthFrom is then above 0.
        Get_Month_Year_OfFirstPayBill(byteMonthFrom, intYearFrom, lngEmpID)
        ' A first month below G__STARTMONTHOFYEAR is counted in the previous year code. intYear
        ' then tracks which year's closing the loop is working toward.
        If byteMonthFrom < G__STARTMONTHOFYEAR Then
            intYear = intYearFrom - 1
        Else
            intYear = intYearFrom
        End If

        If byteMonthFrom > 0 And intYear < intYearCode Then
            ' The walk starts at the first month of that year code, even when the first pay bill
            ' falls later in it.
            intYearFrom = intYear : byteMonthFrom = G__STARTMONTHOFYEAR + 1
            While True
                dblTmpMonthly = GetSumGPF_Recovery(lngEmpID, byteMonthFrom, intYearFrom)
                dblRecovery = GetLoanOnGPF(lngEmpID, byteMonthFrom, intYearFrom)
                dblTmpMonthly = dblTmpMonthly - dblRecovery

                If Not dblTmpMonthly = 0 Then
                    dblGPFInterestRate = GetGPFInterestRate(intYearFrom, byteMonthFrom)
                    If byteMonthFrom >= G__STARTMONTHOFYEAR + 1 Then
                        intGPFIMonths = 12 + G__STARTMONTHOFYEAR + 1 - byteMonthFrom
                    Else
                        intGPFIMonths = G__STARTMONTHOFYEAR + 1 - byteMonthFrom
                    End If
                    dblInterest = dblTmpMonthly * dblGPFInterestRate * intGPFIMonths / 1200

                    ' dblTotalInterest gathers the year's net amounts together with their
                    ' interest, not the interest alone, and it is added to the balance only at the
                    ' year end.
                    dblTotalInterest = dblTotalInterest + dblTmpMonthly + dblInterest
                End If

                ' Month G__STARTMONTHOFYEAR closes a financial year and comes up once per year in
                ' the walk.
                If byteMonthFrom = byteMonthEnd Then
                    blnIsIYear = True
                    ' After a final payment, interest on the carried balance stops from the year
                    ' code whose next year reaches the payment's year; with payment in year P,
                    ' codes P − 1 and later get none. isPaidFinalGFF is checked first, so the date
                    ' is read only when a payment row exists.
                    If isPaidFinalGFF(lngEmpID) Then
                        dtLastFPayDt = getGPFFinalPayDt(lngEmpID)
                        If intYear + 1 >= dtLastFPayDt.Year Then blnIsIYear = False
                    End If

                    If blnIsIYear Then
                        dblInterest = GetInterestOfOpeningBalance(dblGPFOpenBal, intYear, G__STARTMONTHOFYEAR + 1, byteMonthEnd)
                    Else
                        dblInterest = 0
                    End If
                    dblInterest = Math.Round(dblInterest, 0, MidpointRounding.AwayFromZero)

                    ' Worked year with G__STARTMONTHOFYEAR = 3, a balance of 10000, rate 8
                    ' throughout and 1000 net in month 4. The month's interest is 80, so
                    ' dblTotalInterest is 1080, and the balance interest is 800. The new balance
                    ' is 11880 plus any adjustment.
                    dblGPFOpenBal = dblGPFOpenBal + dblTotalInterest + dblInterest
                    dblGPFOpenBal = dblGPFOpenBal + getInterestAdjustment(lngEmpID, intYear)
                    ' intYear moves to the next code and the yearly total restarts, so each year's
                    ' contributions are counted once.
                    intYear = intYear + 1 : dblTotalInterest = 0
                End If

                ' The balance changes only at a year end, so this rounding affects the stored
                ' starting value on the first pass and each new year-end total.
                dblGPFOpenBal = Math.Round(dblGPFOpenBal, 0, MidpointRounding.AwayFromZero)
                If byteMonthFrom = byteMonthTo And intYearFrom = intYearTo Then Exit While
                If byteMonthFrom = 12 Then
                    byteMonthFrom = 1 : intYearFrom = intYearFrom + 1
                Else
                    byteMonthFrom = byteMonthFrom + 1
                End If
            End While
        End If

        Return dblGPFOpenBal
    End Function

    ''' <summary>
    ''' Reads the adjustment recorded for an employee and year. A missing row gives Nothing, which
    ''' converts to 0, and a NULL value or read error also gives 0. With several rows, ExecuteScalar
    ''' returns only the first row's amount.
    ''' </summary>
    Public Function getInterestAdjustment(ByVal lngEmpID As Long, ByVal intYearCode As Integer) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select AdjustedAmount From PS_GPFInterestAdjustment Where Emp_ID=" & lngEmpID & " And AdjustedYear=" & intYearCode, oCon)

        Try
            dblTmp = cmd.ExecuteScalar
        Catch ex As Exception
            dblTmp = 0
        End Try

        oCon.Close() : Return dblTmp
    End Function

    ''' <summary>
    ''' Final payment amount for the employee, or 0 when there is none or it cannot be read; the ID
    ''' is written into the SQL text.
    ''' </summary>
    Public Function getGPFFinalPayAmt(ByVal lngEmpID As Long) As Double
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, dblTmp As Double

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select PayAmount From PS_GPFFinalPayment Where Emp_ID=" & lngEmpID & "", oCon)
        Try
            dblTmp = cmd.ExecuteScalar
        Catch ex As Exception
            dblTmp = 0
        End Try
        oCon.Close() : Return dblTmp
    End Function

    ''' <summary>
    ''' Final payment date. A missing row converts to the default Date value, and a read error sets
    ''' Nothing, which is the same default.
    ''' </summary>
    Public Function getGPFFinalPayDate(ByVal lngEmpID As Long) As Date
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, dtTmp As Date

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select PayDate From PS_GPFFinalPayment Where Emp_ID=" & lngEmpID & "", oCon)
        Try
            dtTmp = cmd.ExecuteScalar
        Catch ex As Exception
            dtTmp = Nothing
        End Try
        oCon.Close() : Return dtTmp
    End Function

    ''' <summary>
    ''' Description stored with the employee's interest adjustment for the year. A read error gives
    ''' an empty string, and a missing row gives Nothing.
    ''' </summary>
    Public Function getAdjustmentDesc(ByVal lngEmpID As Long, ByVal intYearCode As Integer) As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, strTmp As String

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select Description From PS_GPFInterestAdjustment Where Emp_ID=" & lngEmpID & " And AdjustedYear=" & intYearCode, oCon)

        Try
            strTmp = cmd.ExecuteScalar
        Catch ex As Exception
            strTmp = ""
        End Try

        oCon.Close() : Return strTmp
    End Function

    ''' <summary>
    ''' Simple interest on a fixed balance from MonthFrom of YearCode to MonthTo of YearCode + 1,
    ''' split into runs that share one rate. Each run earns balance × rate / 100 × months / 12, and
    ''' the total is rounded half away from zero. Example from month 4 to month 3 on 10000, at 8
    ''' through month 9 and 7.5 from month 10: six months give 400 and six give 375, for 775. The
    ''' balance is not compounded between runs.
    ''' </summary>
    Public Function GetInterestOfOpeningBalance(ByVal OpeningBalAmt As Double, ByVal YearCode As Integer, ByVal MonthFrom As Byte, ByVal MonthTo As Byte) As Double
        Dim YearFrom As Integer, YearTo As Integer, TmpInterestRate As Double
        Dim TotalInterest As Double, InterestOfAMonth As Double, MonthCount As Integer
        Dim TmpBalAmount As Double, TmpCalcMonth As Byte, TmpMonthTo As Byte, dblCalRate As Double

        YearFrom = YearCode : YearTo = YearCode + 1 : TotalInterest = 0 : InterestOfAMonth = 0
        TmpBalAmount = OpeningBalAmt : TmpCalcMonth = MonthFrom : TmpMonthTo = MonthTo

        ' The first month's rate is read before the loop, so the loop's first pass sees no change
        ' and only starts the count.
        MonthCount = 0 : TmpInterestRate = GetGPFInterestRate(YearFrom, TmpCalcMonth)

        While True
            MonthCount = MonthCount + 1
            dblCalRate = GetGPFInterestRate(YearFrom, TmpCalcMonth)

            ' On a rate change, MonthCount already includes the current month. The closing run
            ' therefore uses MonthCount − 1 months, and the count restarts at 1 for the new rate.
            If Not dblCalRate = TmpInterestRate Then
                InterestOfAMonth = TmpBalAmount * TmpInterestRate / 100
                InterestOfAMonth = InterestOfAMonth * (MonthCount - 1) / 12
                TotalInterest = TotalInterest + InterestOfAMonth

                MonthCount = 1
                TmpInterestRate = dblCalRate
            End If

            ' The exit test comes after counting, so MonthTo of the second year is included.
            ' MonthTo must be a month from 1 to 12, since the loop stops only on it.
            If TmpCalcMonth = TmpMonthTo And YearFrom = YearTo Then Exit While
            If TmpCalcMonth = 12 Then
                TmpCalcMonth = 1 : YearFrom = YearFrom + 1
            Else
                TmpCalcMonth = TmpCalcMonth + 1
            End If
        End While
        ' The last run is never closed inside the loop, so it is added here with its full
        ' MonthCount.
        InterestOfAMonth = TmpBalAmount * TmpInterestRate / 100
        InterestOfAMonth = InterestOfAMonth * MonthCount / 12
        TotalInterest = TotalInterest + InterestOfAMonth
        TotalInterest = Math.Round(TotalInterest, 0, MidpointRounding.AwayFromZero)

        Return TotalInterest
    End Function

    ''' <summary>
    ''' Same PayDate query as getGPFFinalPayDate. On a read error it returns dtTmp as it stood,
    ''' which is the default Date value.
    ''' </summary>
    Public Function getGPFFinalPayDt(ByVal lngEmpID As Long) As Date
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, dtTmp As Date

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select PayDate From PS_GPFFinalPayment Where Emp_ID=" & lngEmpID & "", oCon)
        Try
            dtTmp = cmd.ExecuteScalar
            getGPFFinalPayDt = dtTmp
        Catch ex As Exception
            getGPFFinalPayDt = dtTmp
        End Try
        oCon.Close()
    End Function

    ''' <summary>
    ''' True when any final-payment row exists for the employee, whatever its date.
    ''' </summary>
    Public Function isPaidFinalGFF(ByVal lngEmpID As Long) As Boolean
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, r As OleDb.OleDbDataReader

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select PayDate From PS_GPFFinalPayment Where Emp_ID=" & lngEmpID & "", oCon)
        r = cmd.ExecuteReader
        If r.Read Then
            isPaidFinalGFF = True
        Else
            isPaidFinalGFF = False
        End If
        oCon.Close()
    End Function

    ''' <summary>
    ''' True only when the stored flag trims to "Y". A missing row gives Nothing, which trims to an
    ''' empty string, and a NULL flag fails the conversion; both give False.
    ''' </summary>
    Public Function IsGPFApplicable(ByVal lngEmpID As Long) As Boolean
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, strTmp As String

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select IsGPFApplicable From PS_Employee Where Emp_ID=" & lngEmpID & "", oCon)
        Try
            strTmp = cmd.ExecuteScalar
            If Trim(strTmp) = "Y" Then
                IsGPFApplicable = True
            Else
                IsGPFApplicable = False
            End If
        Catch ex As Exception
            IsGPFApplicable = False
        End Try
        oCon.Close()
    End Function

    ''' <summary>
    ''' Returns the pay head a pay bill records in its GFPHead column; GetGPFAmount and
    ''' GetGPFSumOnBillReferenceID use it to pick the GPF line. A read error gives an empty string.
    ''' </summary>
    Public Function GetGPFHeadofPayBill(ByVal PayBillID As String) As String
        Dim oCon As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand, strTmp As String

        oCon.ConnectionString = ConString : oCon.open()
        cmd = New OleDb.OleDbCommand("Select GFPHead From PS_PayBill Where PayBillID=?", oCon)
        cmd.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", Trim(PayBillID)))

        Try
            strTmp = cmd.ExecuteScalar
            GetGPFHeadofPayBill = strTmp
        Catch ex As Exception
            GetGPFHeadofPayBill = ""
        End Try
        oCon.Close()
    End Function

    ''' <summary>
    ''' Total GPF on one bill reference over all employees. A "PAY" reference gives the sum of
    ''' PayAmt on the bill's GPF head in PS_PayBillDetails, and any other reference gives the sum of
    ''' its posted amounts. No matching rows gives a NULL sum, which becomes 0.
    ''' </summary>
    Public Function GetGPFSumOnBillReferenceID(ByVal BillReferenceID As String) As Double
        Dim ConTmp As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim r As OleDb.OleDbDataReader
        Dim strHead As String
        Dim dblTmp As Double

        ConTmp.ConnectionString = ConString : ConTmp.open()
        If Left(Trim(BillReferenceID), 3) = "PAY" Then
            ' This opens a separate connection while ConTmp is open. A missing head is bound as an
            ' empty string, so the sum then covers only rows whose PayHead is empty.
            strHead = GetGPFHeadofPayBill(BillReferenceID)
            cmd = New OleDb.OleDbCommand("Select Sum(PayAmt) From PS_PayBillDetails Where PayBillID=? And PayHead=?", ConTmp)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", Trim(BillReferenceID)))
            cmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(strHead)))
            r = cmd.ExecuteReader
            If r.Read Then
                Try
                    dblTmp = r.GetDouble(0)
                Catch ex As Exception
                    dblTmp = 0
                End Try
            Else
                dblTmp = 0
            End If
        Else
            cmd = New OleDb.OleDbCommand("Select Sum(Amount) From PS_GPFPostedAmount Where ReferenceID=?", ConTmp)
            cmd.Parameters.Add(New OleDb.OleDbParameter("@ReferenceID", BillReferenceID))
            r = cmd.ExecuteReader
            If r.Read Then
                Try
                    dblTmp = r.GetDouble(0)
                Catch ex As Exception
                    dblTmp = 0
                End Try
            Else
                dblTmp = 0
            End If
        End If
        GetGPFSumOnBillReferenceID = dblTmp : ConTmp.Close()
    End Function
End Module
