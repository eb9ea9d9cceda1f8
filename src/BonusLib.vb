''' <summary>
''' Works out bonus pay head values from the formulas stored in PS_BonusBillSetting, and reads bonus
''' bill settings and amounts from other bonus tables. GetBonusHeadValue clears the shared
''' G__DigitStr buffer, has ConvertExpressionInDigitExpression expand the head recursively into a
''' digit expression in that buffer, passes the text and the attendance factor to SecondPhasePipe,
''' and has IntactJpackage.JClass evaluate the result. Every lookup opens its own connection from
''' ConString, runs one query with positional OLE DB parameters, and closes it again. A failed query
''' becomes "", 0 or "N" instead of an error, though a failed Open is not caught.
''' </summary>
Module BonusLib

    Public Function GetBonusHeadExpression(ByVal strPayHead As String, ByVal BonusFormatID As String) As String

        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        ' OLE DB matches "?" markers by position and ignores the parameter names, so the two Adds
        ' must stay in the PayHeadID, BonusFormatID order of the SQL.
        Dim comm As New OleDb.OleDbCommand("Select Expression From PS_BonusBillSetting Where PayHeadID=? And BonusFormatID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPayHead)))
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", Trim(BonusFormatID)))

        ' A DBNull expression makes CStr throw, and the Catch turns it into an empty string. A
        ' caller then expands "()" for that head.
        Try
            GetBonusHeadExpression = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetBonusHeadExpression = ""
        End Try
        CONN.Close()
    End Function

    '*************************** Begin of Function GetBonusHeadValue *******************************************
    '    AIM                 :   To return Pay Value of passed Head
    '    CREATION DATE       :   3rd Oct 2007
    '***************************************************************************************************
    Public Function GetBonusHeadValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal BonusFormatID As String, ByVal AttendanceFactor As Double) As Double
        Dim oEvaluation As New IntactJpackage.JClass

        ' The buffer must be emptied first, because ConvertExpressionInDigitExpression and its
        ' recursive calls only ever append to it.
        G__DigitStr = ""
        ' The head ID itself is passed as the expression. It contains no operator, so the whole ID
        ' becomes the final token after the loop and is either read from pay history or expanded
        ' from its own stored formula.
        ConvertExpressionInDigitExpression(PayHeadID, EmpID, forYear, forMonthNumber, BonusFormatID)
        G__DigitStr = SecondPhasePipe(G__DigitStr, AttendanceFactor)
        ' Any failure in evaluating the assembled text, such as an unbalanced or empty expression,
        ' gives 0 rather than an error.
        Try
            GetBonusHeadValue = oEvaluation.Evaluate(G__DigitStr)
        Catch ex As Exception
            GetBonusHeadValue = 0
        End Try
    End Function

    '*************************** Begin of Sub ConvertExpressionInDigitExpression *******************************************
    '   AIM                 :   It Convert a Expression in its digit form.
    '                           Ex: 1)  '[BASIC]+[MA] would convert in '200 13' if BASIC=200 and MA=13 (Only For Numerical Value)
    '                           Ex: 2) Head- FirstHalfYear=[BASIC]+[MA] would convert in '120+20' if BASIC=100 and MA=30 (For Formula Also.
    '   CREATION DATE       :   19th SEPT 2007
    '   DESCRIPTION         :   It include Recursive CALL
    '************************************************************************************************************************
    Private Sub ConvertExpressionInDigitExpression(ByVal strPayHeadExpr As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal BonusFormatID As String)
        'Begin of RoundOff
        Dim RoundOff As String = ""
        ' RoundOff is written before a head's value and ShortAttendance after it. Both are reset
        ' for each non-numeric token, so the marker letters of one head never carry over to the
        ' next.
        Dim ShortAttendance As String = ""
        'End of RoundOff
        Dim strPH, strPHExpr As String
        Dim Index, Len1 As Integer
        strPHExpr = Trim(strPayHeadExpr)
        Len1 = Len(strPHExpr)
        Index = 1
        strPH = ""
        ' Scans one character at a time. Each operator or parenthesis ends the token gathered in
        ' strPH and is copied into the buffer right after that token's value. Every other
        ' character is appended to strPH.
        Do While Index <= Len1
            If IsOperator(Mid(strPHExpr, Index, 1)) = True Or IsParenthesis(Mid(strPHExpr, Index, 1)) = True Then
                ' A literal number is copied unchanged with the delimiter that follows it, and it
                ' gets no marker letters.
                If IsStrDigits(strPH) = True Then
                    G__DigitStr = Trim(G__DigitStr) & " " & Trim(strPH) & " " & Mid(strPHExpr, Index, 1)
                Else
                    ' Marker choice: round-off with attendance gives "B", round-off alone gives
                    ' "R", attendance alone gives "F", and neither gives no letter. "S" follows
                    ' whenever either flag is set. Both flags are looked up even for an empty
                    ' token, as happens between ")" and "+".
                    If IsRoundOffAH(BonusFormatID, strPH) = True Then
                        RoundOff = "R"
                        ShortAttendance = "S"

                        If IsAHEffectedOnShortAttendence(BonusFormatID, strPH) = True Then
                            RoundOff = "B"
                            ShortAttendance = "S"
                        End If
                    Else
                        If IsAHEffectedOnShortAttendence(BonusFormatID, strPH) = True Then
                            RoundOff = "F"
                            ShortAttendance = "S"
                        Else
                            RoundOff = ""
                            ShortAttendance = ""
                        End If
                    End If

                    ' Example: in "BASIC+12" with BASIC built in, of type "N", pay history 5000
                    ' and only round-off set, this step makes the buffer "R 5000 S+". After the
                    ' tail token, the buffer is "R 5000 S+ 12 ". Str gives a leading space for
                    ' positive values.
                    If IsBuiltInPH(strPH) And Trim(Mid(GetPHType(strPH), 1, 1)) = "N" Then
                        G__DigitStr = Trim(G__DigitStr) & Trim(RoundOff) & " " & IIf(Trim(strPH) = "", "", Str(ArrearLib.GetPayHistoryOfEmployee(strPH, EmpID, forYear, forMonthNumber))) & " " & Trim(ShortAttendance) & Mid(strPHExpr, Index, 1)
                    Else
                        If Trim(strPH) <> "" Then
                            G__DigitStr = Trim(G__DigitStr) & Trim(RoundOff)
                            ' A head that is not built in is replaced by its own stored formula in
                            ' parentheses. The recursive call appends to the same buffer, and the
                            ' markers of the outer head go around the whole group. A formula that
                            ' refers back to a head already being expanded would recurse without
                            ' end, because nothing here tracks depth.
                            ConvertExpressionInDigitExpression(("(" & Trim(GetBonusHeadExpression(strPH, BonusFormatID)) & ")"), EmpID, forYear, forMonthNumber, BonusFormatID)
                            G__DigitStr = Trim(G__DigitStr) & Trim(ShortAttendance)
                            G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPHExpr, Index, 1)
                        Else
                            ' An empty token, as between two delimiters in a row, adds only the
                            ' delimiter.
                            G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPHExpr, Index, 1)
                        End If
                    End If
                End If
                ' The token is cleared only after a delimiter is handled, so the next head's name
                ' starts fresh.
                strPH = ""
            Else
                strPH = strPH & Mid(strPHExpr, Index, 1)
            End If
            Index = Index + 1
        Loop
        ' When the loop ends, Index is one past the end of the text, so Mid returns "" and the
        ' last token is added with no delimiter. This branch repeats the in-loop rules for that
        ' token.
        If IsStrDigits(strPH) = True Then
            G__DigitStr = Trim(G__DigitStr) & " " & Trim(strPH) & " " & Mid(strPHExpr, Index, 1)
        Else
            If IsRoundOffAH(BonusFormatID, strPH) = True Then
                RoundOff = "R"
                ShortAttendance = "S"

                If IsAHEffectedOnShortAttendence(BonusFormatID, strPH) = True Then
                    RoundOff = "B"
                    ShortAttendance = "S"
                End If
            Else
                If IsAHEffectedOnShortAttendence(BonusFormatID, strPH) = True Then
                    RoundOff = "F"
                    ShortAttendance = "S"
                Else
                    RoundOff = ""
                    ShortAttendance = ""
                End If
            End If

            If IsBuiltInPH(strPH) And Trim(Mid(PayRollHeadsLib.GetPHType(strPH), 1, 1)) = "N" Then
                G__DigitStr = Trim(G__DigitStr) & Trim(RoundOff) & " " & IIf(Trim(strPH) = "", "", Str(ArrearLib.GetPayHistoryOfEmployee(strPH, EmpID, forYear, forMonthNumber))) & " " & Trim(ShortAttendance) & Mid(strPHExpr, Index, 1)
            Else
                If Trim(strPH) <> "" Then
                    G__DigitStr = Trim(G__DigitStr) & Trim(RoundOff)
                    ConvertExpressionInDigitExpression(("(" & Trim(GetBonusHeadExpression(strPH, BonusFormatID)) & ")"), EmpID, forYear, forMonthNumber, BonusFormatID)
                    G__DigitStr = Trim(G__DigitStr) & Trim(ShortAttendance)
                    G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPHExpr, Index, 1)
                Else
                    ' An expression that ends with a delimiter, such as ")", leaves strPH empty,
                    ' so this adds only a space.
                    G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPHExpr, Index, 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when IsRoundOff, after trimming, is exactly "Y". A query error counts as
    ''' "N", and the parameters here follow the BonusFormatID, PayHeadID order of this SQL.
    ''' </summary>
    Public Function IsRoundOffAH(ByVal BonusFormatID As String, ByVal PayHeadID As String) As Boolean
        Dim Conn As New OleDb.OleDbConnection
        Dim Retvalue As String
        Conn.ConnectionString = ConString
        Conn.open()

        Dim comm As New OleDb.OleDbCommand("Select IsRoundOff From PS_BonusBillSetting Where BonusFormatID=? And PayHeadID=? ", Conn)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", Trim(BonusFormatID)))
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            Retvalue = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            Retvalue = "N"
        End Try
        Conn.Close()
        If Trim(Retvalue) = "Y" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True only when IsEffectedOnAttendance, after trimming, is exactly "Y". Any other
    ''' value or a query error gives False.
    ''' </summary>
    Public Function IsAHEffectedOnShortAttendence(ByVal BonusFormatID As String, ByVal PayHeadID As String) As Boolean
        Dim Conn As New OleDb.OleDbConnection
        Dim Retvalue As String
        Conn.ConnectionString = ConString
        Conn.open()

        Dim comm As New OleDb.OleDbCommand("Select IsEffectedOnAttendance From PS_BonusBillSetting Where BonusFormatID=? And PayHeadID=? ", Conn)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", Trim(BonusFormatID)))
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            Retvalue = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            Retvalue = "N"
        End Try
        Conn.Close()
        If Trim(Retvalue) = "Y" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns True only when the head's PHHeadType, after trimming, is exactly "SB_". A null
    ''' column or a query error gives False.
    ''' </summary>
    Public Function IsBlankTypeAH(ByVal BonusFormatID As String, ByVal PayHeadID As String) As Boolean
        Dim Conn As New OleDb.OleDbConnection
        Dim Retvalue As String
        Conn.ConnectionString = ConString
        Conn.open()

        Dim comm As New OleDb.OleDbCommand("Select PHHeadType From PS_BonusBillSetting Where BonusFormatID=? And PayHeadID=? ", Conn)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", Trim(BonusFormatID)))
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            Retvalue = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            Retvalue = "N"
        End Try
        Conn.Close()
        If Trim(Retvalue) = "SB_" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds the first day of the bill's posting month from PostOnYear and PostOnMonth. If no bill
    ''' row matches, it gives today's date instead.
    ''' </summary>
    Public Function GetBonusBillPostingDate(ByVal BillReferenceID As String) As Date
        Dim CONN As New OleDb.OleDbConnection
        Dim RetDate As Date
        CONN.ConnectionString = ConString
        CONN.open()

        Dim COMM As New OleDb.OleDbCommand("Select PostOnYear,PostOnMonth From PS_BonusBillHead Where BonusBillID=?", CONN)
        COMM.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(BillReferenceID)))

        Dim DREADER As OleDb.OleDbDataReader = COMM.ExecuteReader()
        If DREADER.Read = True Then
            ' GetInt16 needs both columns to be non-null 16-bit values, and no Try surrounds this
            ' read. The month must also lie from 1 to 12, or the Date constructor throws.
            RetDate = New Date(CInt(DREADER.GetInt16(0)), CInt(DREADER.GetInt16(1)), 1)
        Else
            RetDate = Date.Today
        End If
        GetBonusBillPostingDate = RetDate
        CONN.Close()
    End Function

    ''' <summary>
    ''' Returns the cash distribution head of a bonus bill from PS_BonusSettingOldHeads. If the
    ''' value is DBNull or the query fails, it returns "". GetCashPayedAmountByBonus uses an empty
    ''' result to skip its sum.
    ''' </summary>
    Public Function GetCashHeadofBonus(ByVal strBonusBillID As String) As String
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select DistCashHID From PS_BonusSettingOldHeads Where BonusBillID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strBonusBillID)))
        Try
            GetCashHeadofBonus = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetCashHeadofBonus = ""

        End Try
        CONN.Close()
    End Function

    ''' <summary>
    ''' Returns the GPF distribution head of the bill, or "" on a DBNull value or a query error.
    ''' GetGPFAmountByBonus relies on that empty value.
    ''' </summary>
    Public Function GetGPFHeadofBonus(ByVal strBonusBillID As String) As String
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select DistGPFHID From PS_BonusSettingOldHeads Where BonusBillID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strBonusBillID)))
        Try
            GetGPFHeadofBonus = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetGPFHeadofBonus = ""

        End Try
        CONN.Close()
    End Function

    ''' <summary>
    ''' Returns the income tax distribution head of the bill, or "" when the column is DBNull or the
    ''' query fails.
    ''' </summary>
    Public Function GetIncomeTaxHeadofBonus(ByVal strBonusBillID As String) As String
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select DistIncomeTaxHID From PS_BonusSettingOldHeads Where BonusBillID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strBonusBillID)))
        Try
            GetIncomeTaxHeadofBonus = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetIncomeTaxHeadofBonus = ""

        End Try
        CONN.Close()
    End Function

    ''' <summary>
    ''' Reads DistTotTax for the bill, or "" when the column is DBNull or the query fails.
    ''' </summary>
    Public Function GetTotIncomeTaxHeadofBonus(ByVal strBonusBillID As String) As String
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select DistTotTax From PS_BonusSettingOldHeads Where BonusBillID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strBonusBillID)))
        Try
            GetTotIncomeTaxHeadofBonus = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetTotIncomeTaxHeadofBonus = ""

        End Try
        CONN.Close()
    End Function


    ''' <summary>
    ''' Reads DistEduCess for the bill, or "" when the column is DBNull or the query fails.
    ''' </summary>
    Public Function GetEduCessHeadofBonus(ByVal strBonusBillID As String) As String
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select DistEduCess From PS_BonusSettingOldHeads Where BonusBillID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strBonusBillID)))
        Try
            GetEduCessHeadofBonus = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetEduCessHeadofBonus = ""

        End Try
        CONN.Close()
    End Function

    ''' <summary>
    ''' Reads DistEPF for the bill, or "" when the column is DBNull or the query fails.
    ''' </summary>
    Public Function GetEPFHeadofBonus(ByVal strBonusBillID As String) As String
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select DistEPF From PS_BonusSettingOldHeads Where BonusBillID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strBonusBillID)))
        Try
            GetEPFHeadofBonus = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetEPFHeadofBonus = ""

        End Try
        CONN.Close()
    End Function
    ''' <summary>
    ''' Returns the head title stored for this bill and pay head in PS_BonusBillOldSetting, or "" on
    ''' a DBNull value or a query error.
    ''' </summary>
    Public Function GetHeadTitleOfBonus(ByVal strBonusBillID As String, ByVal strPHHeadID As String) As String
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select PH_Title From PS_BonusBillOldSetting Where BonusBillID=? and PayHeadID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strBonusBillID)))
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPHHeadID)))
        Try
            GetHeadTitleOfBonus = CStr(comm.ExecuteScalar)
        Catch ex As Exception
            GetHeadTitleOfBonus = ""

        End Try
        CONN.Close()
    End Function

    ''' <summary>
    ''' Sums PayAmt for the employee on the bill's cash head. The head comes from GetCashHeadofBonus
    ''' over a second connection. A blank head returns 0 without running the sum, though this
    ''' connection is still opened and closed.
    ''' </summary>
    Public Function GetCashPayedAmountByBonus(ByVal lngEmpID As Long, ByVal strArrearBillID As String) As Double
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim strCashHead As String
        strCashHead = GetCashHeadofBonus(strArrearBillID)
        If Trim(strCashHead) = "" Then
            GetCashPayedAmountByBonus = 0
        Else
            Dim comm As New OleDb.OleDbCommand("Select Sum(PayAmt) From PS_BonusBillDetails Where Emp_ID=? And BonusBillID=? And PayHead=?", CONN)
            comm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
            comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strArrearBillID)))
            comm.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(strCashHead)))
            Try
                ' With no matching rows, Sum returns DBNull, CDbl throws, and the result is 0.
                GetCashPayedAmountByBonus = CDbl(comm.ExecuteScalar)
            Catch ex As Exception
                GetCashPayedAmountByBonus = 0
            End Try
        End If
        CONN.Close()
    End Function
    ''' <summary>
    ''' Works like GetCashPayedAmountByBonus, but totals the head returned by GetGPFHeadofBonus. A
    ''' blank head, or a sum with no rows, gives 0.
    ''' </summary>
    Public Function GetGPFAmountByBonus(ByVal lngEmpID As Long, ByVal strArrearBillID As String) As Double
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim strGPFHead As String
        strGPFHead = GetGPFHeadofBonus(strArrearBillID)
        If Trim(strGPFHead) = "" Then
            GetGPFAmountByBonus = 0
        Else
            Dim comm As New OleDb.OleDbCommand("Select Sum(PayAmt) From PS_BonusBillDetails Where Emp_ID=? And BonusBillID=? And PayHead=?", CONN)
            comm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
            comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(strArrearBillID)))
            comm.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(strGPFHead)))
            Try
                GetGPFAmountByBonus = CDbl(comm.ExecuteScalar)
            Catch ex As Exception
                GetGPFAmountByBonus = 0
            End Try
        End If
        CONN.Close()
    End Function

    ''' <summary>
    ''' ExecuteScalar takes PayAmt from the first matching row only. With no row, the scalar is
    ''' Nothing and CDbl gives 0, and a DBNull amount or a query error also ends as 0.
    ''' </summary>
    Public Function GetBonusHeadOldValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal BillReferenceID As String) As Double
        Dim CONN As New OleDb.OleDbConnection
        CONN.ConnectionString = ConString
        CONN.open()
        Dim comm As New OleDb.OleDbCommand("Select PayAmt From PS_BonusBillDetails Where Emp_ID=? And PayHead=? And BonusBillID=?", CONN)
        comm.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        comm.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PayHeadID)))
        comm.Parameters.Add(New OleDb.OleDbParameter("@BonusBillID", Trim(BillReferenceID)))
        Try
            GetBonusHeadOldValue = CDbl(comm.ExecuteScalar)
        Catch ex As Exception
            GetBonusHeadOldValue = 0
        End Try
        CONN.Close()
    End Function

End Module
