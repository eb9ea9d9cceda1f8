' Computes GPF footer head values for payroll from a built-in table of two heads plus user-defined
' heads whose expressions are stored per GPF rule in PS_GPFFooterHeadSetting.
' GetGPFFooterHeadValue clears the shared G__DigitStr, then
' ConvertGPFFooterExpressionInDigitExpression expands the expression into a spaced numeric string,
' which JClass.Evaluate computes. During expansion, digits pass through unchanged, built-in
' numeric heads become values read from PS_Employee, and other names are replaced by their own
' stored expressions in parentheses. SetAllBuiltGPFFooterHeads must run before any lookup. Each
' database helper opens and closes its own connection from ConString.
Imports IntactJpackage
Imports System.Data.OleDb
Module GPFHeadFootSettingLib

    ''' <summary>
    ''' One built-in head: a type code (A for numeric, X for text), its ID and a display
    ''' description.
    ''' </summary>
    Public Class BuiltGPFFooterHeads
        Public GPFFooterHeadType As String
        Public GPFFooterHeadID As String
        Public GPFFooterHeadDesc As String

    End Class

    ''' <summary>
    ''' Declared with upper bound 2, so there are three slots, but only indices 0 and 1 are filled;
    ''' the search loops stop at UBound - 1 and never read slot 2.
    ''' </summary>
    Public G__BuiltGPFFooterHeads(2) As BuiltGPFFooterHeads

    ''' <summary>
    ''' The lookup functions dereference entries 0 and 1, so calling them before this sub raises a
    ''' null reference.
    ''' </summary>
    Public Sub SetAllBuiltGPFFooterHeads()

        G__BuiltGPFFooterHeads(0) = New BuiltGPFFooterHeads
        G__BuiltGPFFooterHeads(0).GPFFooterHeadType = "A"
        G__BuiltGPFFooterHeads(0).GPFFooterHeadID = "GPF_%"
        G__BuiltGPFFooterHeads(0).GPFFooterHeadDesc = "GPF Deduction In %"

        G__BuiltGPFFooterHeads(1) = New BuiltGPFFooterHeads
        G__BuiltGPFFooterHeads(1).GPFFooterHeadType = "X"
        G__BuiltGPFFooterHeads(1).GPFFooterHeadID = "GPF_Ac_No"
        G__BuiltGPFFooterHeads(1).GPFFooterHeadDesc = "GPF Account Number"

    End Sub

    ''' <summary>
    ''' Returns text only for GPF_Ac_No; any other ID gives an empty string. Year, month and rule do
    ''' not affect the result.
    ''' </summary>
    Public Function GetGPFFooterHeadStringValue(ByVal GPFHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String) As String
        If Trim(GPFHeadID) = "GPF_Ac_No" Then
            Return GetGPFAcNo(EmpID)
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Returns the employee's stored percentage only for GPF_%, otherwise 0, so an unknown ID
    ''' contributes 0 to an expression.
    ''' </summary>
    Public Function GetGPFFooterHeadDoubleValue(ByVal GPFHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String) As Double
        If Trim(GPFHeadID) = "GPF_%" Then
            Return GetGPFDeductionPercent(EmpID)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Both parse and evaluation failures end as 0, so a result of 0 cannot be told apart from a
    ''' bad expression.
    ''' </summary>
    Public Function GetGPFFooterHeadValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String) As Double
        Dim ObjMyCalc As New JClass

        ' The conversion only appends to this shared buffer, so it must be cleared first or text
        ' from an earlier call would be evaluated again.
        G__DigitStr = ""
        ConvertGPFFooterExpressionInDigitExpression(PayHeadID, EmpID, forYear, forMonthNumber, PayRuleID)
        Try
            Return ObjMyCalc.Evaluate(G__DigitStr)
        Catch ex As Exception
            Return 0
        End Try

    End Function

    Public Function IsBuiltInGPFFooterHead(ByVal GPFFooterHeadID As String) As Boolean
        Dim lngCntl As Integer

        ' When no ID matches, the loop leaves lngCntl equal to UBound (2), which the test below
        ' turns into False.
        For lngCntl = 0 To UBound(G__BuiltGPFFooterHeads) - 1
            If Trim(G__BuiltGPFFooterHeads(lngCntl).GPFFooterHeadID) = Trim(GPFFooterHeadID) Then Exit For
        Next lngCntl

        ' A match exits at index 0 or 1, which is below 2, so the head counts as built in.
        If lngCntl < UBound(G__BuiltGPFFooterHeads) Then
            Return True
        End If

        Return False

    End Function

    Public Function GetGPFFooterHeadType(ByVal GPFFooterHeadID As String) As String

        Dim lngCntl As Integer

        GetGPFFooterHeadType = ""
        For lngCntl = 0 To UBound(G__BuiltGPFFooterHeads) - 1
            If Trim(G__BuiltGPFFooterHeads(lngCntl).GPFFooterHeadID) = Trim(GPFFooterHeadID) Then
                GetGPFFooterHeadType = Trim(G__BuiltGPFFooterHeads(lngCntl).GPFFooterHeadType)
                Exit For
            End If
        Next lngCntl

    End Function

    ''' <summary>
    ''' Scans the expression one character at a time. Characters are collected into a token until an
    ''' operator or parenthesis flushes the token and the separator into G__DigitStr. For example,
    ''' if the employee's percentage is 10 and * and / count as operators, GPF_%*12/100 becomes
    ''' roughly 10 * 12 / 100.
    ''' </summary>
    Public Sub ConvertGPFFooterExpressionInDigitExpression(ByVal strPayHeadExpr As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String)
        'assume that Operator OR Constant number can not be an Pay Head Name
        Dim lngLen As Integer
        Dim strPayHeadName As String
        Dim lngCntl As Integer

        strPayHeadExpr = Trim(strPayHeadExpr)
        lngLen = Len(strPayHeadExpr)
        lngCntl = 1
        strPayHeadName = ""
        Do Until lngCntl > lngLen
            ' A separator ends the current token. An empty token, such as one between two adjacent
            ' operators, only appends the separator.
            If IsOperator(Mid(strPayHeadExpr, lngCntl, 1)) Or IsParenthesis(Mid(strPayHeadExpr, lngCntl, 1)) Then
                If IsStrDigits(strPayHeadName) Then
                    ' Numeric literals are copied unchanged, padded with spaces so the evaluator
                    ' sees separate tokens.
                    G__DigitStr = Trim(G__DigitStr) & " " & Trim(strPayHeadName) & " " & Mid(strPayHeadExpr, lngCntl, 1)
                ElseIf IsBuiltInGPFFooterHead(strPayHeadName) And (Trim(GetGPFFooterHeadType(strPayHeadName)) = "A" Or Trim(GetGPFFooterHeadType(strPayHeadName)) = "D") Then
                    ' Str adds a leading space for positive numbers; the Trim calls on later
                    ' appends keep the spacing from growing.
                    G__DigitStr = Trim$(G__DigitStr) & " " & IIf(Trim(strPayHeadName) = "", "", Str(GetGPFFooterHeadDoubleValue(strPayHeadName, EmpID, forYear, forMonthNumber, PayRuleID))) & " " & Mid(strPayHeadExpr, lngCntl, 1)
                Else
                    ' Any other non-blank name is treated as a user-defined head, so its stored
                    ' expression is expanded in place.
                    If Trim(strPayHeadName) <> "" Then
                        ' The nested call writes straight into G__DigitStr. Wrapping the
                        ' expression in parentheses keeps its precedence within the outer formula,
                        ' and a head with no stored expression becomes "()".
                        ConvertGPFFooterExpressionInDigitExpression("(" & Trim(GetGPFFooterHeadExpression(strPayHeadName, PayRuleID)) & ")", EmpID, forYear, forMonthNumber, PayRuleID)
                        G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPayHeadExpr, lngCntl, 1)
                    Else
                        G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPayHeadExpr, lngCntl, 1)
                    End If
                End If
                strPayHeadName = ""
            Else
                strPayHeadName = strPayHeadName & Mid(strPayHeadExpr, lngCntl, 1)
            End If
            lngCntl = lngCntl + 1
        Loop

        ' The last token has no separator after it, so it is flushed here with the same three
        ' rules as inside the loop.
        If IsStrDigits(strPayHeadName) Then
            ' At this point lngCntl is past the end, so this Mid returns an empty string and no
            ' separator is added.
            G__DigitStr = Trim(G__DigitStr) & " " & Trim(strPayHeadName) & " " & Mid(strPayHeadExpr, lngCntl, 1)
        ElseIf IsBuiltInGPFFooterHead(strPayHeadName) And (Trim(GetGPFFooterHeadType(strPayHeadName)) = "A" Or Trim(GetGPFFooterHeadType(strPayHeadName)) = "D") Then
            G__DigitStr = Trim$(G__DigitStr) & " " & IIf(Trim(strPayHeadName) = "", "", Str(GetGPFFooterHeadDoubleValue(strPayHeadName, EmpID, forYear, forMonthNumber, PayRuleID))) & " " & Mid(strPayHeadExpr, lngCntl, 1)
        Else
            If Trim(strPayHeadName) <> "" Then
                ConvertGPFFooterExpressionInDigitExpression("(" & Trim(GetGPFFooterHeadExpression(strPayHeadName, PayRuleID)) & ")", EmpID, forYear, forMonthNumber, PayRuleID)
                G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPayHeadExpr, lngCntl, 1)
            Else
                G__DigitStr = Trim(G__DigitStr) & " " & Mid(strPayHeadExpr, lngCntl, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A missing row or a failed conversion of the result gives an empty expression. If Open
    ''' throws, the error goes to the caller.
    ''' </summary>
    Public Function GetGPFFooterHeadExpression(ByVal strGPFHead As String, ByVal strGPFRuleID As String) As String
        Dim ObjMyConnection As Object = New OleDbConnection
        Dim objMyCommand As OleDbCommand

        ObjMyConnection.ConnectionString = ConString
        ObjMyConnection.open()
        ' OleDb binds ? placeholders by position, so parameters must be added in the order of the
        ' placeholders; the names are ignored.
        objMyCommand = New OleDbCommand("Select Expression From PS_GPFFooterHeadSetting Where GPFFooterHeadID=? And GPFRuleID=?", ObjMyConnection)
        objMyCommand.Parameters.Add(New OleDbParameter("@GPFHeadID", Trim(strGPFHead)))
        objMyCommand.Parameters.Add(New OleDbParameter("@GPFRuleID", Trim(strGPFRuleID)))
        Try
            GetGPFFooterHeadExpression = CStr(objMyCommand.ExecuteScalar)
        Catch ex As Exception
            GetGPFFooterHeadExpression = ""
        End Try
        ObjMyConnection.Close()

    End Function

    Public Function GetBlankGPFFooterPHTypeValue(ByVal GPFRuleID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal GPFHeadID As String) As String
        Dim ObjMyConnection As Object = New OleDbConnection
        Dim objMyCommand As OleDbCommand

        ObjMyConnection.ConnectionString = ConString
        ObjMyConnection.open()
        ' Reads a manually entered value for one employee, year and head under a rule. The four
        ' parameters below follow the placeholder order.
        objMyCommand = New OleDbCommand("Select HeadValue From PS_GPFFooterBlankHeads Where GPFRuleID=? And Emp_ID=? And YearCode=? And GPFHead=?", ObjMyConnection)
        objMyCommand.Parameters.Add(New OleDbParameter("@GPFRuleID", Trim(GPFRuleID)))
        objMyCommand.Parameters.Add(New OleDbParameter("@Emp_ID", EmpID))
        objMyCommand.Parameters.Add(New OleDbParameter("@YearCode", forYear))
        objMyCommand.Parameters.Add(New OleDbParameter("@GPFHead", Trim(GPFHeadID)))


        Try
            ' If CStr fails, for example on a NULL HeadValue, the catch returns an empty string.
            GetBlankGPFFooterPHTypeValue = CStr(objMyCommand.ExecuteScalar)
        Catch ex As Exception
            GetBlankGPFFooterPHTypeValue = ""
        End Try
        ObjMyConnection.Close()

    End Function

    Public Function GetGPFAcNo(ByVal lngEmpID As Long) As String
        Dim ObjMyConnection As Object = New OleDbConnection
        Dim objMyCommand As OleDbCommand

        ObjMyConnection.ConnectionString = ConString
        ObjMyConnection.open()
        objMyCommand = New OleDbCommand("Select GPF_Ac_No From PS_Employee Where Emp_ID=?", ObjMyConnection)
        objMyCommand.Parameters.Add(New OleDbParameter("@Emp_ID", lngEmpID))
        Try
            GetGPFAcNo = CStr(objMyCommand.ExecuteScalar)
        Catch ex As Exception
            GetGPFAcNo = ""
        End Try
        ObjMyConnection.Close()

    End Function

    Public Function GetGPFDeductionPercent(ByVal lngEmployeeID As Long) As Double
        Dim ObjMyConnection As Object = New OleDbConnection
        Dim objMyCommand As OleDbCommand

        ObjMyConnection.ConnectionString = ConString
        ObjMyConnection.open()
        objMyCommand = New OleDbCommand("Select GPF_PER From PS_Employee Where Emp_ID=?", ObjMyConnection)
        objMyCommand.Parameters.Add(New OleDbParameter("@Emp_ID", lngEmployeeID))
        Try
            ' A NULL GPF_PER makes CType throw, which is caught and gives 0.
            GetGPFDeductionPercent = CType(objMyCommand.ExecuteScalar, Double)
        Catch ex As Exception
            GetGPFDeductionPercent = 0
        End Try
        ObjMyConnection.Close()
    End Function

End Module
