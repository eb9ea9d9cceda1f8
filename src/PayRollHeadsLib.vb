''' <summary>
''' Computes payroll pay-head values for an employee and pay month by turning a pay rule's formula
''' text into a plain arithmetic string and evaluating it. SetAllBuiltPayHeads fills a fixed table
''' of built-in heads. GetPayHeadValue then walks a formula: each built-in numeric head is replaced
''' by a value from GetPayHeadDoubleValue, and every other head by its own formula, fetched from
''' PS_PayRule_PayHeads and expanded recursively. Heads flagged for rounding or attendance are
''' wrapped in marker letters, which SecondPhasePipe resolves innermost first before the final
''' evaluation. The formula text builds up in the module-level G__DigitStr, and most other functions
''' are single-query lookups that open and close their own OleDb connection.
''' </summary>
Module PayRollHeadsLib
    ''' <summary>
    ''' Month number (1-12) at which the pay year starts. GetCurrentSessionFrom and
    ''' IsMonthYearInSession compare months against it, so it must be set before they run. With a
    ''' start of 4, months 4 to 12 of year Y and months 1 to 3 of year Y+1 all belong to session Y.
    ''' </summary>
    Public G__STARTMONTHOFYEAR As Byte
    ''' <summary>
    ''' Table of built-in pay heads with indices 0 to 36. SetAllBuiltPayHeads fills 0 to 35 and
    ''' leaves 36 as Nothing. IsBuiltInPH and GetPHType stop before the upper bound, so that empty
    ''' slot is never read. Until SetAllBuiltPayHeads has run, every slot is Nothing and those
    ''' lookups throw a NullReferenceException.
    ''' </summary>
    Public G__BuiltPayHeads(36) As BuiltPayHeads
    ''' <summary>
    ''' Output buffer shared by the recursive ConvertExpressionInDigitExpression calls, which append
    ''' to it instead of returning a string. GetPayHeadValue clears it before each conversion, so
    ''' only one calculation can use it at a time.
    ''' </summary>
    Public G__DigitStr As String
    ''' <summary>
    ''' Fallback DA percentage. GetDA_Per returns it for employees whose IsGlobalDA flag is Y or who
    ''' have no employee row. GetDA_Rate starts from it when no DA history row applies to the pay
    ''' month.
    ''' </summary>
    Public G__DAPERCENT As Double
    ''' <summary>
    ''' One built-in head. PayHeadID is the exact text that formulas and the two Get...Value
    ''' dispatchers compare against after trimming. PayHeadType is a three-character code whose
    ''' first letter N marks a head that the conversion substitutes as a number. PayHeadDesc is not
    ''' read anywhere in this module.
    ''' </summary>
    Public Class BuiltPayHeads
        Public PayHeadType As String
        Public PayHeadID As String
        Public PayHeadDesc As String
    End Class
    ''' <summary>
    ''' Must run before any formula is converted, because IsBuiltInPH and GetPHType read this table.
    ''' Each PayHeadID here has to match a literal in GetPayHeadDoubleValue (for N types) or
    ''' GetPayHeadStringValue (for S__ types), character for character after trimming. Renaming only
    ''' one side makes the head resolve to 0 or an empty string. Heads whose type starts with N are
    ''' computed in place during conversion. A formula that names an S__ head is instead expanded
    ''' through GetPayHeadExpression, like any rule-defined head.
    ''' </summary>
    Public Sub SetAllBuiltPayHeads()
        G__BuiltPayHeads(0) = New BuiltPayHeads
        G__BuiltPayHeads(0).PayHeadType = "NI_"
        G__BuiltPayHeads(0).PayHeadID = "Basic Pay [v1001]"
        G__BuiltPayHeads(0).PayHeadDesc = "Basic pay of employee."

        G__BuiltPayHeads(1) = New BuiltPayHeads
        G__BuiltPayHeads(1).PayHeadType = "NI_"
        G__BuiltPayHeads(1).PayHeadID = "Pay Band [v1001]"
        G__BuiltPayHeads(1).PayHeadDesc = "Pay Band"

        G__BuiltPayHeads(2) = New BuiltPayHeads
        G__BuiltPayHeads(2).PayHeadType = "NI_"
        G__BuiltPayHeads(2).PayHeadID = "H.R.A. [v1001]"
        G__BuiltPayHeads(2).PayHeadDesc = "H.R.A."

        G__BuiltPayHeads(3) = New BuiltPayHeads
        G__BuiltPayHeads(3).PayHeadType = "NV_"
        G__BuiltPayHeads(3).PayHeadID = "GPF Percent [v1001]"
        G__BuiltPayHeads(3).PayHeadDesc = "G.P.F Percentage Employee Wise"

        G__BuiltPayHeads(4) = New BuiltPayHeads
        G__BuiltPayHeads(4).PayHeadType = "ND_"
        G__BuiltPayHeads(4).PayHeadID = "Income Tax [v1001]"
        G__BuiltPayHeads(4).PayHeadDesc = "Income Tax"

        G__BuiltPayHeads(5) = New BuiltPayHeads
        G__BuiltPayHeads(5).PayHeadType = "ND_"
        G__BuiltPayHeads(5).PayHeadID = "Policy Prem [v1001]"
        G__BuiltPayHeads(5).PayHeadDesc = "Premium of Policy"

        G__BuiltPayHeads(6) = New BuiltPayHeads
        G__BuiltPayHeads(6).PayHeadType = "ND_"
        G__BuiltPayHeads(6).PayHeadID = "Security [v1001]"
        G__BuiltPayHeads(6).PayHeadDesc = "Security"

        G__BuiltPayHeads(7) = New BuiltPayHeads
        G__BuiltPayHeads(7).PayHeadType = "ND_"
        G__BuiltPayHeads(7).PayHeadID = "R.D. [v1001]"
        G__BuiltPayHeads(7).PayHeadDesc = "R.D."

        G__BuiltPayHeads(8) = New BuiltPayHeads
        ' S__ heads hold text such as names, dates and account numbers. GetPayHeadStringValue
        ' returns them, and the conversion never substitutes them as numbers.
        G__BuiltPayHeads(8).PayHeadType = "S__"
        G__BuiltPayHeads(8).PayHeadID = "Employee Name"
        G__BuiltPayHeads(8).PayHeadDesc = "Employee Name"

        G__BuiltPayHeads(9) = New BuiltPayHeads
        G__BuiltPayHeads(9).PayHeadType = "S__"
        G__BuiltPayHeads(9).PayHeadID = "Employee Designation"
        G__BuiltPayHeads(9).PayHeadDesc = "Employee Designation"

        G__BuiltPayHeads(10) = New BuiltPayHeads
        G__BuiltPayHeads(10).PayHeadType = "NI_"
        G__BuiltPayHeads(10).PayHeadID = "Personal Pay [v1001]"
        G__BuiltPayHeads(10).PayHeadDesc = "Personal Pay"

        G__BuiltPayHeads(11) = New BuiltPayHeads
        G__BuiltPayHeads(11).PayHeadType = "ND_"
        G__BuiltPayHeads(11).PayHeadID = "GPFLoanRecov.[v1001]"
        G__BuiltPayHeads(11).PayHeadDesc = "Recovery of Loan On GPF"

        G__BuiltPayHeads(12) = New BuiltPayHeads
        G__BuiltPayHeads(12).PayHeadType = "NV_"
        G__BuiltPayHeads(12).PayHeadID = "DA Percent [v1001]"
        G__BuiltPayHeads(12).PayHeadDesc = "DA Percentage"

        G__BuiltPayHeads(13) = New BuiltPayHeads
        G__BuiltPayHeads(13).PayHeadType = "NI_"
        G__BuiltPayHeads(13).PayHeadID = "DA [v1001]"
        G__BuiltPayHeads(13).PayHeadDesc = "DA of Employee"

        G__BuiltPayHeads(14) = New BuiltPayHeads
        G__BuiltPayHeads(14).PayHeadType = "ND_"
        G__BuiltPayHeads(14).PayHeadID = "GPF [v1001]"
        G__BuiltPayHeads(14).PayHeadDesc = "GPF of Employee"

        G__BuiltPayHeads(15) = New BuiltPayHeads
        G__BuiltPayHeads(15).PayHeadType = "ND_"
        G__BuiltPayHeads(15).PayHeadID = "GLIC [v1001]"
        G__BuiltPayHeads(15).PayHeadDesc = "GLIC"

        G__BuiltPayHeads(16) = New BuiltPayHeads
        G__BuiltPayHeads(16).PayHeadType = "S__"
        G__BuiltPayHeads(16).PayHeadID = "Pay Scale"
        G__BuiltPayHeads(16).PayHeadDesc = "Pay Scale"

        G__BuiltPayHeads(17) = New BuiltPayHeads
        G__BuiltPayHeads(17).PayHeadType = "ND_"
        ' The five generic deduction slots are ordinary ND_ heads. GetPayHeadDoubleValue reads
        ' each one from PS_DeductionSetting by month number, subject to the per-employee limit
        ' date.
        G__BuiltPayHeads(17).PayHeadID = "Deduction1 [v1]"
        G__BuiltPayHeads(17).PayHeadDesc = "Deduction1 Name"

        G__BuiltPayHeads(18) = New BuiltPayHeads
        G__BuiltPayHeads(18).PayHeadType = "ND_"
        G__BuiltPayHeads(18).PayHeadID = "Deduction2 [v1]"
        G__BuiltPayHeads(18).PayHeadDesc = "Deduction2 Name"

        G__BuiltPayHeads(19) = New BuiltPayHeads
        G__BuiltPayHeads(19).PayHeadType = "ND_"
        G__BuiltPayHeads(19).PayHeadID = "Deduction3 [v1]"
        G__BuiltPayHeads(19).PayHeadDesc = "Deduction3 Name"

        G__BuiltPayHeads(20) = New BuiltPayHeads
        G__BuiltPayHeads(20).PayHeadType = "ND_"
        G__BuiltPayHeads(20).PayHeadID = "Deduction4 [v1]"
        G__BuiltPayHeads(20).PayHeadDesc = "Deduction4 Name"

        G__BuiltPayHeads(21) = New BuiltPayHeads
        G__BuiltPayHeads(21).PayHeadType = "ND_"
        G__BuiltPayHeads(21).PayHeadID = "Deduction5 [v1]"
        G__BuiltPayHeads(21).PayHeadDesc = "Deduction5 Name"

        G__BuiltPayHeads(22) = New BuiltPayHeads
        G__BuiltPayHeads(22).PayHeadType = "NV_"
        G__BuiltPayHeads(22).PayHeadID = "DA Rate [v1]"
        G__BuiltPayHeads(22).PayHeadDesc = "DA Rate"


        '28/02/2011
        G__BuiltPayHeads(23) = New BuiltPayHeads
        G__BuiltPayHeads(23).PayHeadType = "NI_"
        G__BuiltPayHeads(23).PayHeadID = "CCC [v1001]"
        G__BuiltPayHeads(23).PayHeadDesc = "City Conv. Allowance."

        G__BuiltPayHeads(24) = New BuiltPayHeads
        G__BuiltPayHeads(24).PayHeadType = "NI_"
        G__BuiltPayHeads(24).PayHeadID = "MngtCon [v1001]"
        G__BuiltPayHeads(24).PayHeadDesc = "Mangt. Contribution."

        G__BuiltPayHeads(25) = New BuiltPayHeads
        G__BuiltPayHeads(25).PayHeadType = "S__"
        G__BuiltPayHeads(25).PayHeadID = "Birth Date"
        G__BuiltPayHeads(25).PayHeadDesc = "Birth Date"

        G__BuiltPayHeads(26) = New BuiltPayHeads
        G__BuiltPayHeads(26).PayHeadType = "S__"
        G__BuiltPayHeads(26).PayHeadID = "Joining Date"
        G__BuiltPayHeads(26).PayHeadDesc = "Joining Date"

        G__BuiltPayHeads(27) = New BuiltPayHeads
        G__BuiltPayHeads(27).PayHeadType = "S__"
        G__BuiltPayHeads(27).PayHeadID = "Retirement Date"
        G__BuiltPayHeads(27).PayHeadDesc = "Retirement Date"

        G__BuiltPayHeads(28) = New BuiltPayHeads
        G__BuiltPayHeads(28).PayHeadType = "S__"
        G__BuiltPayHeads(28).PayHeadID = "PAN Number"
        G__BuiltPayHeads(28).PayHeadDesc = "PAN Number"

        G__BuiltPayHeads(29) = New BuiltPayHeads
        G__BuiltPayHeads(29).PayHeadType = "S__"
        G__BuiltPayHeads(29).PayHeadID = "EmpLevel"
        G__BuiltPayHeads(29).PayHeadDesc = "Employee Level"

        'New PayHead to maintain Net Amt.Adjustment here Typ is numeric and Head is J
        G__BuiltPayHeads(30) = New BuiltPayHeads
        ' Because NJ_ starts with N, the conversion treats Adjustment as a numeric built-in.
        ' GetPayHeadDoubleValue reads it from PS_DeductionSetting under the same limit-date test
        ' as the deductions.
        G__BuiltPayHeads(30).PayHeadType = "NJ_"
        G__BuiltPayHeads(30).PayHeadID = "Adjustment"
        G__BuiltPayHeads(30).PayHeadDesc = "Net Amt Adjustment"

        'For load Salary accound of employee 24.10.2011
        G__BuiltPayHeads(31) = New BuiltPayHeads
        G__BuiltPayHeads(31).PayHeadType = "S__"
        G__BuiltPayHeads(31).PayHeadID = "Salary Ac"
        G__BuiltPayHeads(31).PayHeadDesc = "Salary Account"

        'NPS [Normal Pension Scheme Lumpsum deduction from Emp Bsic and DA] Value will be 10% of Bsc+DA
        G__BuiltPayHeads(32) = New BuiltPayHeads
        ' GetNPF adds the pay band to basic pay before taking ten percent of that sum plus DA.
        G__BuiltPayHeads(32).PayHeadType = "ND_"
        G__BuiltPayHeads(32).PayHeadID = "NPS"
        G__BuiltPayHeads(32).PayHeadDesc = "NPS of Employee"

        'Pre NPS [Pre Normal Pension Scheme Is Saved Here for Employee order by BalYear And BalMonth Ascending]
        G__BuiltPayHeads(33) = New BuiltPayHeads
        G__BuiltPayHeads(33).PayHeadType = "ND_"
        G__BuiltPayHeads(33).PayHeadID = "PreNPS"
        G__BuiltPayHeads(33).PayHeadDesc = "Pre NPS of Employee"

        'Total NPS = NPS + PreNPS is temprary saved as Variale 
        G__BuiltPayHeads(34) = New BuiltPayHeads
        ' TotalNPS is never stored. GetPayHeadDoubleValue computes it on each request as GetNPF
        ' plus GetPreNPF.
        G__BuiltPayHeads(34).PayHeadType = "NV_"
        G__BuiltPayHeads(34).PayHeadID = "TotalNPS"
        G__BuiltPayHeads(34).PayHeadDesc = "Tot NPS of Employee"

        'For load PRAN No of employee 02.11.2011
        G__BuiltPayHeads(35) = New BuiltPayHeads
        ' PRAN is answered by GetPRANtoID, which reads the GPF_Ac_No column, the same column
        ' GetAcNoToEmpID reads.
        G__BuiltPayHeads(35).PayHeadType = "S__"
        G__BuiltPayHeads(35).PayHeadID = "PRAN"
        G__BuiltPayHeads(35).PayHeadDesc = "PRAN No"

    End Sub


    ''' <summary>
    ''' Dispatches a text head, by its trimmed ID, to the matching PS_Employee lookup. forYear,
    ''' forMonthNumber and PayRuleID are accepted but play no part in the result. An unknown ID,
    ''' including any numeric head, returns an empty string. The three date heads come back as text
    ''' already formatted by their lookups, not as Date values.
    ''' </summary>
    Public Function GetPayHeadStringValue(ByVal PayHeadID As String, ByVal EmpID As Long, Optional ByVal forYear As Integer = 0, Optional ByVal forMonthNumber As Integer = 0, Optional ByVal PayRuleID As String = "") As String
        If Trim(PayHeadID) = "Employee Name" Then Return GetEmployeeNameToID(EmpID)
        If Trim(PayHeadID) = "Employee Designation" Then Return GetEmployeeDesignation(EmpID)
        If Trim(PayHeadID) = "Pay Scale" Then Return GetEmpPayScale(EmpID)
        If Trim(PayHeadID) = "Salary Ac" Then Return GetSalaryAcToID(EmpID)
        If Trim(PayHeadID) = "PRAN" Then Return GetPRANtoID(EmpID)
        If Trim(PayHeadID) = "Birth Date" Then Return GetDOBToEmpID(EmpID)
        If Trim(PayHeadID) = "Joining Date" Then Return GetDOJToEmpID(EmpID)
        If Trim(PayHeadID) = "Retirement Date" Then Return GetDORToEmpID(EmpID)
        If Trim(PayHeadID) = "PAN Number" Then Return GetPANNoToEmpID(EmpID)
        If Trim(PayHeadID) = "EmpLevel" Then Return GetEmpLevelToEmpID(EmpID)
        Return ""
    End Function


    ''' <summary>
    ''' Resolves one built-in numeric head to a number for the given employee, pay month and pay
    ''' rule by testing the trimmed ID against each literal in turn. Each ID matches at most one
    ''' branch, so the order of the tests does not change the result. An ID that matches no branch
    ''' falls off the end of the function, and Visual Basic then returns the default Double, 0.
    ''' </summary>
    Public Function GetPayHeadDoubleValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String) As Double
        ' Fetched before the branches so that each deduction-type head can compare the pay month
        ' against it. It is queried on every call, whatever head is asked for. When there is no
        ' PS_DeductionDtLimit row, the date is five years after G__CUR_DATE, so the deduction
        ' applies as usual.
        Dim LimitDate As Date = GetDeductionLimitDate(EmpID, PayRuleID, PayHeadID)
        If Trim(PayHeadID) = "Basic Pay [v1001]" Then Return GetBasicPay(EmpID)
        If Trim(PayHeadID) = "Pay Band [v1001]" Then Return GetPayBand(EmpID)
        If Trim(PayHeadID) = "H.R.A. [v1001]" Then Return GetHRA(EmpID)
        ' GPF percent is suppressed near retirement: the 15th of the pay month plus six months
        ' must fall strictly before the retirement date. For a June pay month, 15 December is
        ' tested. A retirement on 31 December still yields the percentage, while one on 30
        ' November yields 0.
        If Trim(PayHeadID) = "GPF Percent [v1001]" Then
            ' A forMonthNumber outside 1 to 12, or an invalid year, makes the Date constructor
            ' throw before any value is looked up.
            If New Date(forYear, forMonthNumber, 15).AddMonths(6) < GetDateOfRetirement(EmpID) Then
                Return GetGPF_Per(EmpID)
            Else : Return 0.0
            End If
        End If

        If Trim(PayHeadID) = "Income Tax [v1001]" Then
            ' A deduction applies only while the first day of the pay month is on or before the
            ' limit date. A limit of the 10th of March still allows the March bill (1 March is not
            ' after 10 March) but gives 0 from April onward. The same test guards every
            ' PS_DeductionSetting head in this function.
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                ' The month number, not the year, keys the PS_DeductionSetting row, so the stored
                ' amount repeats in that month of every year until the limit date stops it.
                ' forMonthNumber is narrowed to Byte for this call.
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Income Tax [v1001]", PayRuleID)
            Else
                Return 0.0
            End If
        End If
        If Trim(PayHeadID) = "Policy Prem [v1001]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Policy Prem [v1001]", PayRuleID)
            Else
                Return 0.0
            End If
        End If
        If Trim(PayHeadID) = "Security [v1001]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Security [v1001]", PayRuleID)
            Else
                Return 0.0
            End If
        End If
        If Trim(PayHeadID) = "GLIC [v1001]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "GLIC [v1001]", PayRuleID)
            Else
                Return 0.0
            End If
        End If
        If Trim(PayHeadID) = "R.D. [v1001]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "R.D. [v1001]", PayRuleID)
            Else
                Return 0.0
            End If
        End If

        ' Personal pay is a plain employee field and has no limit-date check.
        If Trim(PayHeadID) = "Personal Pay [v1001]" Then Return GetPersonalPay(EmpID)

        'Deduction_v2 in the forms of Earlier Data
        If Trim(PayHeadID) = "GPFLoanRecov.[v1001]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "GPFLoanRecov.[v1001]", PayRuleID)
            Else
                Return 0.0
            End If
        End If

        ' DA Percent returns the current percentage from GetDA_Per. DA Rate goes through
        ' GetDA_Rate, which depends on the pay month through PS_DAHistory or the employee's pay
        ' history.
        If Trim(PayHeadID) = "DA Percent [v1001]" Then Return GetDA_Per(EmpID)
        If Trim(PayHeadID) = "DA Rate [v1]" Then Return GetDA_Rate(EmpID, forYear, forMonthNumber)
        ' The DA amount uses the current basic pay, pay band and GetDA_Per percentage, not the
        ' month-dependent DA Rate.
        If Trim(PayHeadID) = "DA [v1001]" Then Return GetDA_v1001(EmpID)
        If Trim(PayHeadID) = "GPF [v1001]" Then
            ' The same six-month retirement cutoff as the GPF percent head, applied here to the
            ' amount from GetGPF_v1001.
            If New Date(forYear, forMonthNumber, 15).AddMonths(6) < GetDateOfRetirement(EmpID) Then
                Return GetGPF_v1001(EmpID)
            Else : Return 0.0
            End If
        End If
        ' NPS and PreNPS have no limit-date check, even though their table type is ND_. Each
        ' returns 0 unless the employee's IsNPSApplicable flag is Y.
        If Trim(PayHeadID) = "NPS" Then Return GetNPF(EmpID)
        If Trim(PayHeadID) = "PreNPS" Then Return GetPreNPF(EmpID)

        ' Example: basic 20000, pay band 5000 and a DA percentage of 10 give DA 2500 and NPS
        ' (25000 + 2500) times 10 / 100 = 2750. An oldest unsettled NPS_PreDetails row with basic
        ' 18000 and DA 1800 gives PreNPS 1980, so TotalNPS is 4730.
        If Trim(PayHeadID) = "TotalNPS" Then Return GetNPF(EmpID) + GetPreNPF(EmpID)

        ' CCC and MngtCon are plain employee fields read directly, with no date condition.
        If Trim(PayHeadID) = "CCC [v1001]" Then Return GetCCC(EmpID)
        If Trim(PayHeadID) = "MngtCon [v1001]" Then Return GetMngtCont(EmpID)

        'Deduction_v3 in the forms of Earlier Data
        If Trim(PayHeadID) = "Deduction1 [v1]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Deduction1 [v1]", PayRuleID)
            Else
                Return 0.0
            End If
        End If

        If Trim(PayHeadID) = "Deduction2 [v1]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Deduction2 [v1]", PayRuleID)
            Else
                Return 0.0
            End If
        End If

        If Trim(PayHeadID) = "Deduction3 [v1]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Deduction3 [v1]", PayRuleID)
            Else
                Return 0.0
            End If
        End If

        If Trim(PayHeadID) = "Deduction4 [v1]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Deduction4 [v1]", PayRuleID)
            Else
                Return 0.0
            End If
        End If
        If Trim(PayHeadID) = "Deduction5 [v1]" Then
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Deduction5 [v1]", PayRuleID)
            Else
                Return 0.0
            End If
        End If

        'New Net Amt.Adjustment here Type is numeric and is absolutely different from Normal Payhead Because
        If Trim(PayHeadID) = "Adjustment" Then
            ' Adjustment is read from PS_DeductionSetting exactly like the deduction heads, by
            ' month number and pay rule, under the same limit-date test.
            If New Date(forYear, forMonthNumber, 1) <= LimitDate Then
                Return GetDeduction_v1001(EmpID, forMonthNumber, "Adjustment", PayRuleID)
            Else
                Return 0.0
            End If
        End If

    End Function

    'Added 04.01.2011
    Public Function GetPayHeadValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String, ByVal AttendanceFactor As Double) As Double
        ' Entry point for a formula value. The PayHeadID argument is used as the formula text
        ' itself, so a bare head name is a single token and longer expressions are split on + - *
        ' / and parentheses. The steps are: clear G__DigitStr, build the digit expression with
        ' marker letters, resolve the markers using AttendanceFactor, then evaluate the remaining
        ' arithmetic. Only the final Evaluate is inside the Try. Database or conversion errors
        ' from the earlier steps reach the caller, while an evaluation failure returns 0.
        Dim tmpjc As New IntactJpackage.JClass
        ' Must be cleared first, because the conversion only appends. Text left over from an
        ' earlier call would otherwise be prefixed to this expression.
        G__DigitStr = ""
        ConvertExpressionInDigitExpression(PayHeadID, EmpID, forYear, forMonthNumber, PayRuleID)
        G__DigitStr = SecondPhasePipe(G__DigitStr, AttendanceFactor)
        Try
            ' By this point the string holds only numbers, operators, parentheses and spaces. For
            ' example, the formula Basic Pay [v1001]*10/100 with a basic pay of 20000 arrives as
            ' 20000 * 10 / 100.
            Return tmpjc.Evaluate(G__DigitStr)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Parameter strPayHeadExpr contain only expression of passed PayHeadID
    ''' </summary>
    ''' <param name="strPayHeadExpr"></param>
    ''' <param name="EmpID"></param>
    ''' <param name="forYear"></param>
    ''' <param name="forMonthNumber"></param>
    ''' <param name="PayRuleID"></param>
    ''' <remarks></remarks>
    Private Sub ConvertExpressionInDigitExpression(ByVal strPayHeadExpr As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String)
        ' Tokenizes the formula. Characters are collected into a token until an operator or
        ' parenthesis appears. At each delimiter the token is written out as a literal, as a
        ' built-in value, or by recursing into the head's own formula from the pay rule. Output
        ' goes to G__DigitStr, so recursive calls write straight into the caller's expression.
        ' Only these six characters delimit tokens: spaces and brackets stay inside a name such as
        ' Basic Pay [v1001], but a name containing + - * / or a parenthesis would be split there.
        Dim I As Integer
        Dim tmpLen As Integer
        Dim tmpOpnBrcStr As String = ""
        Dim tmpClsdBrcStr As String = ""
        Dim tmpstr As String
        Dim tmpExpr As String
        tmpExpr = Trim(strPayHeadExpr)
        tmpLen = tmpExpr.Length
        ' Mid is 1-based, so the index runs from 1 to the length of the trimmed formula.
        I = 1
        tmpstr = ""
        While (I <= tmpLen)
            ' A delimiter closes the current token, and the delimiter itself is written after that
            ' token's output.
            If IsOperator(Mid(tmpExpr, I, 1)) Or IsParenthesis(Mid(tmpExpr, I, 1)) Then
                ' Numeric literals pass through unchanged. IsStrDigits accepts only digits and
                ' periods; a minus sign is a delimiter, so it never becomes part of a literal.
                If IsStrDigits(tmpstr) Then
                    ' The spaces around the literal keep tokens apart once the Trim calls strip
                    ' the buffer's ends. Example: a buffer of 20000 *, the token 10 and the
                    ' delimiter / become 20000 * 10 /.
                    G__DigitStr = Trim(G__DigitStr) + " " + Trim(tmpstr) + " " + Mid(tmpExpr, I, 1)
                Else
                    ' Chooses the marker pair that will wrap this head's value: R for rounding
                    ' only, F for the attendance factor only, B for both, and nothing otherwise,
                    ' with S always closing. RoundOffAndFactor later finds these letters and
                    ' replaces the wrapped text with the adjusted number. The two flag lookups run
                    ' for every token that is not a literal, including the empty token between two
                    ' adjacent delimiters.
                    If IsRoundOffPH(PayRuleID, tmpstr) Then
                        tmpOpnBrcStr = "R"
                        tmpClsdBrcStr = "S"
                        ' Inside the rounding branch, the attendance flag upgrades R to B, so the
                        ' factor is applied before rounding rather than skipped.
                        If IsEffectedOnShortAttendence(PayRuleID, tmpstr) Then
                            tmpOpnBrcStr = "B"
                            tmpClsdBrcStr = "S"
                        End If
                    ElseIf IsEffectedOnShortAttendence(PayRuleID, tmpstr) Then
                        tmpOpnBrcStr = "F"
                        tmpClsdBrcStr = "S"
                    Else
                        tmpOpnBrcStr = ""
                        tmpClsdBrcStr = ""
                    End If
                    ' Numeric built-ins are substituted directly. The value comes from
                    ' GetPayHeadDoubleValue and is written with Str, which always uses a period
                    ' for decimals and puts a leading space before non-negative numbers. IIf
                    ' evaluates both of its arguments, but this branch is reached only for a
                    ' built-in ID, which is never empty, so the lookup never runs for an empty
                    ' token.
                    If IsBuiltInPH(tmpstr) And Trim(Mid(GetPHType(tmpstr), 1, 1)) = "N" Then
                        ' Example: a rounded built-in worth 6666.5 is written as R, its value,
                        ' then S followed by the delimiter. The second phase turns that group into
                        ' 6667.
                        G__DigitStr = Trim(G__DigitStr) + Trim(tmpOpnBrcStr) + " " & IIf(Trim(tmpstr) = "", "", Str(GetPayHeadDoubleValue(tmpstr, EmpID, forYear, forMonthNumber, PayRuleID))) & " " & Trim(tmpClsdBrcStr) & Mid(tmpExpr, I, 1)
                    Else
                        ' Any other non-empty token, including an S__ built-in, is treated as a
                        ' rule-defined head. Its formula is read from PS_PayRule_PayHeads and
                        ' converted recursively inside added parentheses, so it keeps its grouping
                        ' within the outer expression. A head whose formula refers back to itself,
                        ' directly or through other heads, would recurse without end.
                        If Not Trim(tmpstr) = "" Then
                            ' The open marker is written before the recursive call and the close
                            ' marker after it, so the pair brackets the whole expanded formula.
                            G__DigitStr = Trim(G__DigitStr) + Trim(tmpOpnBrcStr)
                            ' When no formula is stored, GetPayHeadExpression returns Nothing or
                            ' an empty string, and Trim makes either one an empty pair of
                            ' parentheses here.
                            ConvertExpressionInDigitExpression("(" + Trim(GetPayHeadExpression(tmpstr, PayRuleID)) + ")", EmpID, forYear, forMonthNumber, PayRuleID)
                            G__DigitStr = Trim(G__DigitStr) + Trim(tmpClsdBrcStr)
                            G__DigitStr = Trim(G__DigitStr) + " " + Mid(tmpExpr, I, 1)
                        Else
                            ' Empty token, as after a closing parenthesis or between two
                            ' delimiters: only the delimiter is written.
                            G__DigitStr = Trim(G__DigitStr) + " " + Mid(tmpExpr, I, 1)
                        End If
                    End If
                End If
                tmpstr = ""
            Else
                tmpstr &= Mid(tmpExpr, I, 1)
            End If
            I += 1
        End While
        If IsStrDigits(tmpstr) Then
            G__DigitStr = Trim(G__DigitStr) + " " + Trim(tmpstr) + " " + Mid(tmpExpr, I, 1)
        Else
            If IsRoundOffPH(PayRuleID, tmpstr) Then
                tmpOpnBrcStr = "R"
                tmpClsdBrcStr = "S"
                If IsEffectedOnShortAttendence(PayRuleID, tmpstr) Then
                    tmpOpnBrcStr = "B"
                    tmpClsdBrcStr = "S"
                End If
            ElseIf IsEffectedOnShortAttendence(PayRuleID, tmpstr) Then
                tmpOpnBrcStr = "F"
                tmpClsdBrcStr = "S"
            Else
                tmpOpnBrcStr = ""
                tmpClsdBrcStr = ""
            End If
            If IsBuiltInPH(tmpstr) And Trim(Mid(GetPHType(tmpstr), 1, 1)) = "N" Then
                G__DigitStr = Trim(G__DigitStr) + Trim(tmpOpnBrcStr) + " " & IIf(Trim(tmpstr) = "", "", Str(GetPayHeadDoubleValue(tmpstr, EmpID, forYear, forMonthNumber, PayRuleID))) & " " & Trim(tmpClsdBrcStr) & Mid(tmpExpr, I, 1)
            Else
                If Not Trim(tmpstr) = "" Then
                    G__DigitStr = Trim(G__DigitStr) + Trim(tmpOpnBrcStr)
                    ConvertExpressionInDigitExpression("(" + Trim(GetPayHeadExpression(tmpstr, PayRuleID)) + ")", EmpID, forYear, forMonthNumber, PayRuleID)
                    G__DigitStr = Trim(G__DigitStr) + Trim(tmpClsdBrcStr)
                    G__DigitStr = Trim(G__DigitStr) + " " + Mid(tmpExpr, I, 1)
                Else
                    G__DigitStr = Trim(G__DigitStr) + " " + Mid(tmpExpr, I, 1)
                End If
            End If
        End If
    End Sub

    'Added 04.01.2011

    Private Function IsFinalConversion(ByVal strExpr As String) As String
        ' Scans for the close marker S and reports True only when none is left; SecondPhasePipe
        ' keeps resolving until then. The function is declared As String, so the Boolean becomes
        ' the text True or False, and the caller converts it back with CBool.
        Dim I As Integer = 1
        Dim tmpLen As Integer
        Dim tmpFlag As Boolean
        tmpLen = strExpr.Length
        tmpFlag = True
        While I <= tmpLen
            If Mid(strExpr, I, 1) = "S" Then
                tmpFlag = False
                Exit While
            End If
            I += 1
        End While
        Return tmpFlag
    End Function

    Private Function RoundOffAndFactor(ByVal strExpr As String, ByVal AttendanceFactor As Double) As String
        ' Resolves exactly one marked group per call: the first S in the string, paired with the
        ' last R, F or B seen before it. That opener is the innermost marker, so nested groups are
        ' resolved from the inside out. The text between the two letters is evaluated, adjusted,
        ' and written back in place of the markers and their contents. Example with
        ' AttendanceFactor 0.5 on the group 20000 / 3: F gives 3333.33..., B gives 3333, and R
        ' gives 6667.
        Dim jc As New IntactJpackage.JClass
        Dim tmpExpr As String = strExpr
        Dim tmpLen As Integer = tmpExpr.Length
        Dim I As Integer = 1
        Dim tmpChar As String
        Dim tmpOutPut As String = ""
        Dim tmpOpStr As String = ""
        Dim tmpText As String
        Dim tmpst As Integer
        Dim tmplen1 As Integer
        Dim tmpTotVal As Double
        While I <= tmpLen
            tmpChar = Mid(tmpExpr, I, 1)
            ' Each R, F or B restarts the group: its position and kind are saved and the length
            ' counter is reset. An outer marker is therefore forgotten once an inner one appears,
            ' and it is handled on a later pass.
            If Trim(tmpChar) = "R" Or Trim(tmpChar) = "F" Or Trim(tmpChar) = "B" Then
                tmpst = I
                tmplen1 = 0
                tmpOpStr = Trim(tmpChar)
            End If
            If Trim(tmpChar) = "S" Then
                ' tmplen1 has grown by one per character since the opening letter, so this Mid
                ' takes exactly the characters strictly between that letter and S. With R at
                ' position 3 and S at position 12, tmplen1 is 9 and the text is positions 4 to 11.
                tmpText = Mid(tmpExpr, tmpst + 1, tmplen1 - 1)
                tmpTotVal = jc.Evaluate(tmpText) 'convert exp to val
                If Trim(tmpOpStr) = "F" Then
                    ' F applies the attendance factor and leaves the result unrounded.
                    tmpTotVal = tmpTotVal * AttendanceFactor
                ElseIf Trim(tmpOpStr) = "B" Then
                    tmpTotVal = tmpTotVal * AttendanceFactor
                    ' B applies the factor first and then rounds, so 0.5 times 6666.67 gives
                    ' 3333.33, which rounds to 3333.
                    tmpTotVal = Math.Round(tmpTotVal, 0, MidpointRounding.AwayFromZero)
                ElseIf Trim(tmpOpStr) = "R" Then
                    ' Midpoint values round away from zero, so 2.5 becomes 3 rather than the 2
                    ' that banker's rounding would give.
                    tmpTotVal = Math.Round(tmpTotVal, 0, MidpointRounding.AwayFromZero)
                End If
                ' The resolved value is written back with ToString in the invariant number
                ' format, so the decimal separator is always a period.
                tmpOutPut = Left(tmpExpr, tmpst - 1) + tmpTotVal.ToString(System.Globalization.CultureInfo.InvariantCulture) + Right(tmpExpr, tmpLen - I)
                ' Only one group is replaced per call. SecondPhasePipe calls again until no S
                ' remains.
                Exit While
            End If
            I += 1
            tmplen1 += 1
        End While
        ' Returns an empty string if no S was found; SecondPhasePipe avoids that case by checking
        ' before each call.
        Return tmpOutPut
    End Function

    ''' <summary>
    ''' Repeatedly resolves marker groups until the expression contains no S, then returns the plain
    ''' arithmetic string. Each pass removes one opener and one S, so the number of passes equals
    ''' the number of marked heads in the expansion.
    ''' </summary>
    Function SecondPhasePipe(ByVal strExpr As String, ByVal AttendanceFactor As Double) As String
        Dim MyStr As String = strExpr
        While Not CBool(IsFinalConversion(MyStr))
            MyStr = RoundOffAndFactor(MyStr, AttendanceFactor)
        End While
        Return MyStr
    End Function

    'Ended 04.01.2011


    Public Function GetPayHeadExpression(ByVal strPayHead As String, ByVal strPayRuleID As String) As String
        ' Reads a head's formula text under a pay rule. OleDb binds ? placeholders by position, so
        ' parameters must be added in the order they appear in the SQL; their names are ignored.
        ' myconnection is declared As Object, so Open and Close are late-bound calls resolved at
        ' run time. No matching row leaves the result as Nothing, and a database error returns an
        ' empty string.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycommand As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycommand = New OleDb.OleDbCommand("Select Expression From PS_PayRule_PayHeads Where PayHeadID=? And PayRuleID=?", myconnection)
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(strPayHead)))
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(strPayRuleID)))
        Try
            Dim tmpresult As String
            tmpresult = mycommand.ExecuteScalar
            GetPayHeadExpression = tmpresult
        Catch ex As Exception
            GetPayHeadExpression = ""
        End Try
        myconnection.Close()
    End Function

    Public Function GetPayHeadOldValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double
        ' Reads the amount stored for a head in an already generated pay bill for the employee,
        ' year and month. No row gives Nothing, which converts to 0. A null or non-numeric value
        ' raises a conversion error, which the Catch turns into 0.0.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", forYear))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PayHeadID)))
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetPayHeadOldValue = tmpresult
        Catch ex As Exception
            GetPayHeadOldValue = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' The same lookup, keyed by pay bill ID instead of year and month.
    ''' </summary>
    Public Function GetPayHeadOldValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal PayBillID As String) As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And PayBillID=? And PayHead=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", Trim(PayBillID)))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PayHeadID)))
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetPayHeadOldValue = tmpresult
        Catch ex As Exception
            GetPayHeadOldValue = 0.0
        End Try
        myconnection.Close()
    End Function

    Public Function GetBlankPHTypeValue(ByVal PayHeadID As String, ByVal EmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As String
        ' Reads the text stored for a head in PS_PayBillBlankHeads for that employee and month. A
        ' null value or a database error gives an empty string, and no row gives Nothing.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select HeadValue From PS_PayBillBlankHeads Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", forYear))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayHead", Trim(PayHeadID)))
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetBlankPHTypeValue = tmpresult
        Catch ex As Exception
            GetBlankPHTypeValue = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Checks That Passed PayRuleID and PayRule of PayBill of Month and Year is Same
    ''' </summary>
    ''' <param name="forYear"></param>
    ''' <param name="forMonthNumber"></param>
    ''' <param name="PayRuleID"></param>
    ''' <returns>Returns Boolean Vaule.</returns>
    ''' <remarks>True Only If PayRule Used Here is Same as PayBill Generated on Passed PayRuleID.</remarks>
    Public Function IsOldPayBill(ByVal forYear As Integer, ByVal forMonthNumber As Integer, ByVal PayRuleID As String) As Boolean
        ' Returns True only when a PS_PayBill row exists for the year and month under this pay
        ' rule. With no row, ExecuteScalar returns Nothing, Trim turns it into an empty string,
        ' and the comparison fails for any non-blank rule ID.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PayRuleID From PS_PayBill Where P_Year=? And P_Mon=? And PayRuleID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", forYear))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", forMonthNumber))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))

        ' There is no Try here, so a query error reaches the caller.
        If Trim(mycmd.ExecuteScalar) = Trim(PayRuleID) Then
            IsOldPayBill = True
        Else
            IsOldPayBill = False
        End If

        myconnection.Close()
    End Function


    Public Function IsBuiltInPH(ByVal PayHeadID As String) As Boolean
        ' Linear search of the built-in table by trimmed ID. The loop stops before the upper
        ' bound, so index 36, which is left unset, is never read, and reaching the bound means the
        ' ID was not found. Basic Pay [v1001] stops at index 0 and returns True; an unknown ID
        ' runs to 36 and returns False.
        Dim I As Integer = 0
        While I < UBound(G__BuiltPayHeads)
            If Trim(G__BuiltPayHeads(I).PayHeadID) = Trim(PayHeadID) Then Exit While
            I += 1
        End While
        If I < UBound(G__BuiltPayHeads) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function GetPHType(ByVal PayHeadID As String) As String
        ' The same search as IsBuiltInPH, but it returns the type code. An unknown ID gives an
        ' empty result whose first character is not N, so the conversion never treats it as a
        ' numeric built-in.
        Dim I As Integer
        Dim tmpstr As String = ""
        I = 0
        While I < UBound(G__BuiltPayHeads)
            If Trim(G__BuiltPayHeads(I).PayHeadID) = Trim(PayHeadID) Then
                tmpstr = Trim(G__BuiltPayHeads(I).PayHeadType)
                Exit While
            End If
            I += 1
        End While
        Return tmpstr
    End Function

    ''' <summary>
    ''' Use to Retrive Payhead Title From PS_PayRule_PayHeads.PH_Title
    ''' </summary>
    ''' <param name="PayRuleID"></param>
    ''' <param name="PayHeadID"></param>
    ''' <returns>PH_Title</returns>
    ''' <remarks></remarks>
    Public Function GetPHTitle(ByVal PayRuleID As String, ByVal PayHeadID As String) As String
        ' Title lookup in the pay rule's head list. No row returns Nothing, and an error returns
        ' an empty string.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PH_Title From PS_PayRule_PayHeads Where PayRuleID=? And PayHeadID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetPHTitle = tmpresult
        Catch ex As Exception
            GetPHTitle = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Checks Passed Expressin is Operator i.e +,-,*,/
    ''' </summary>
    ''' <param name="strExp"></param>
    ''' <returns>True If Expression is Operator</returns>
    ''' <remarks></remarks>
    Public Function IsOperator(ByVal strExp As String) As Boolean
        ' Only the four arithmetic signs count as operators. Any other character, including a
        ' space or a marker letter, becomes part of a token.
        If Trim(strExp) = "+" Or Trim(strExp) = "-" Or Trim(strExp) = "*" Or Trim(strExp) = "/" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks passed Expression is open or close parenthesis i.e. "(" or ")"
    ''' </summary>
    ''' <param name="strExp"></param>
    ''' <returns>True If Expression is Open or close parenthesis</returns>
    ''' <remarks></remarks>
    Public Function IsParenthesis(ByVal strExp As String) As Boolean
        ' Together with IsOperator, this defines the six token delimiters used by
        ' ConvertExpressionInDigitExpression.
        If Trim(strExp) = "(" Or Trim(strExp) = ")" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks Expression is Any Numeric Value Literal or Not
    ''' </summary>
    ''' <param name="strDgt"></param>
    ''' <returns>True If Expression is Numeric Value Literal</returns>
    ''' <remarks></remarks>
    Public Function IsStrDigits(ByVal strDgt As String) As Boolean
        ' Returns True for a non-empty string made only of digits and periods. The number of
        ' periods is not checked, so 1.2.3 is accepted and reaches the evaluator as written. 12.5
        ' is True; 1e3 and -5 are False.
        Dim tmpDgt As String = Trim(strDgt)
        Dim tmpLen As Integer = tmpDgt.Length
        Dim I As Integer = 1
        Dim tmpChar As String = ""
        Dim tmpRet As Boolean = True
        If Trim(tmpDgt) = "" Then
            tmpRet = False
        Else
            While I <= tmpLen
                tmpChar = Mid(tmpDgt, I, 1)
                If Not (Trim(tmpChar) = "0" Or Trim(tmpChar) = "1" Or Trim(tmpChar) = "2" Or Trim(tmpChar) = "3" Or Trim(tmpChar) = "4" Or Trim(tmpChar) = "5" Or Trim(tmpChar) = "6" Or Trim(tmpChar) = "7" Or Trim(tmpChar) = "8" Or Trim(tmpChar) = "9" Or Trim(tmpChar) = ".") Then
                    tmpRet = False
                    Exit While
                End If
                I += 1
            End While
        End If
        If tmpRet Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsRoundOffPH(ByVal PayRuleID As String, ByVal PayHeadID As String) As Boolean
        ' True only when the rule's IsRoundOff column is Y. No row, a null or any other value
        ' gives False, and a database error is treated as N.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycommand As OleDb.OleDbCommand
        Dim tmpValue As String
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycommand = New OleDb.OleDbCommand("Select IsRoundOff From PS_PayRule_PayHeads Where PayRuleID=? And PayHeadID=? ", myconnection)
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            tmpValue = mycommand.ExecuteScalar()
        Catch ex As Exception
            tmpValue = "N"
        End Try
        myconnection.Close()
        If Trim(tmpValue) = "Y" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsEffectedOnShortAttendence(ByVal PayRuleID As String, ByVal PayHeadID As String) As Boolean
        ' The same pattern for IsEffectedOnAttendance. A True result makes the conversion wrap the
        ' head in F or B, so the attendance factor is applied to it.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycommand As OleDb.OleDbCommand
        Dim tmpValue As String
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycommand = New OleDb.OleDbCommand("Select IsEffectedOnAttendance From PS_PayRule_PayHeads Where PayRuleID=? And PayHeadID=? ", myconnection)
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            tmpValue = mycommand.ExecuteScalar()
        Catch ex As Exception
            tmpValue = "N"
        End Try
        myconnection.Close()
        If Trim(tmpValue) = "Y" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function IsBlankTypePH(ByVal PayRuleID As String, ByVal PayHeadID As String) As Boolean
        ' True only when the head's PHHeadType in the pay rule is SB_. A missing row, null or
        ' error gives False.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycommand As OleDb.OleDbCommand
        Dim tmpValue As String
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycommand = New OleDb.OleDbCommand("Select PHHeadType From PS_PayRule_PayHeads Where PayRuleID=? And PayHeadID=? ", myconnection)
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))
        mycommand.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            tmpValue = mycommand.ExecuteScalar()
        Catch ex As Exception
            tmpValue = "N"
        End Try
        myconnection.Close()
        If Trim(tmpValue) = "SB_" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Use to Get Employee Name to ID And All Information About Using Employee ID
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.Emp_Name If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetEmployeeNameToID(ByVal lngEmployeeID As Long) As String
        ' The employee field lookups that follow share this shape: the numeric ID is written into
        ' the SQL text rather than bound as a parameter. A missing employee row returns Nothing,
        ' and a null column or query error returns an empty string through the Catch.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select Emp_Name From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetEmployeeNameToID = tmpresult
        Catch ex As Exception
            GetEmployeeNameToID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Employee Designation
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.Designation If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetEmployeeDesignation(ByVal lngEmployeeID As Long) As String
        ' The designation is read with the same missing-row and error behaviour as the name
        ' lookup.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select Designation From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetEmployeeDesignation = tmpresult
        Catch ex As Exception
            GetEmployeeDesignation = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Reads SalaryAcNo, the same column GetSalaryAcNoToEmpID reads. This is the function the
    ''' Salary Ac head dispatches to.
    ''' </summary>
    Public Function GetSalaryAcToID(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select SalaryAcNo From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetSalaryAcToID = tmpresult
        Catch ex As Exception
            GetSalaryAcToID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Reads the GPF_Ac_No column for the PRAN head.
    ''' </summary>
    Public Function GetPRANtoID(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select GPF_Ac_No From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetPRANtoID = tmpresult
        Catch ex As Exception
            GetPRANtoID = ""
        End Try
        myconnection.Close()
    End Function


    ''' <summary>
    ''' Use to Get Date Of Birth to EmpID
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.DOB If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetDOBToEmpID(ByVal lngEmployeeID As Long) As String
        ' The stored value is passed through Format with dd-MMM-yyyy, giving a two-digit day, an
        ' abbreviated month name and a four-digit year joined by hyphens. A query error gives an
        ' empty string.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select DOB From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = Format(mycmd.ExecuteScalar, "dd-MMM-yyyy")
            GetDOBToEmpID = tmpresult
        Catch ex As Exception
            GetDOBToEmpID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Date Of Joining to EmpID
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.DOJ If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetDOJToEmpID(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select DOJ From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = Format(mycmd.ExecuteScalar, "dd-MMM-yyyy")
            GetDOJToEmpID = tmpresult
        Catch ex As Exception
            GetDOJToEmpID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Returns the trimmed IsNPSApplicable flag. GetPreNPF and the two balance functions compare it
    ''' with Y.
    ''' </summary>
    Public Function isApplicableNPS(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select IsNPSApplicable From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = Trim(mycmd.ExecuteScalar)
            isApplicableNPS = tmpresult
        Catch ex As Exception
            isApplicableNPS = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Get Date Of Joining for given lngEmpID
    ''' </summary>
    ''' <param name="lngEmpID">Employee ID for Date of Joining</param>
    ''' <returns>Date of Joining for Employees</returns>
    ''' <remarks></remarks>
    Public Function GetDateOfJoining(ByVal lngEmpID As Long) As Date
        ' Unlike GetDOJToEmpID, this returns a Date. An unknown employee yields today's date.
        ' There is no Try, so a null DOJ makes GetDateTime throw to the caller.
        Dim tmpReturn As Date
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select DOJ From PS_Employee Where Emp_ID=" + CStr(lngEmpID) + " ", myconnection)
        myreader = mycmd.ExecuteReader
        If myreader.Read Then
            tmpReturn = myreader.GetDateTime(0)
        Else
            tmpReturn = Date.Today
        End If
        myconnection.Close()
        Return tmpReturn
    End Function


    ''' <summary>
    ''' Use to Get Date Of Retirement to EmpID
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.DOR If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetDORToEmpID(ByVal lngEmployeeID As Long) As String
        ' Retirement date as formatted text for the Retirement Date head. GetDateOfRetirement is
        ' the Date-typed counterpart used in the GPF cutoff.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select DOR From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = Format(mycmd.ExecuteScalar, "dd-MMM-yyyy")
            GetDORToEmpID = tmpresult
        Catch ex As Exception
            GetDORToEmpID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get PAN Number
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.PAN_No If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetPANNoToEmpID(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PAN_No From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetPANNoToEmpID = tmpresult
        Catch ex As Exception
            GetPANNoToEmpID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Employee Level
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.EmpLevel If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetEmpLevelToEmpID(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select EmpLevel From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetEmpLevelToEmpID = tmpresult
        Catch ex As Exception
            GetEmpLevelToEmpID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Reads the same GPF_Ac_No column as GetPRANtoID.
    ''' </summary>
    Public Function GetAcNoToEmpID(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select GPF_Ac_No From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetAcNoToEmpID = tmpresult
        Catch ex As Exception
            GetAcNoToEmpID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Reads the same SalaryAcNo column as GetSalaryAcToID.
    ''' </summary>
    Public Function GetSalaryAcNoToEmpID(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select SalaryAcNo From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetSalaryAcNoToEmpID = tmpresult
        Catch ex As Exception
            GetSalaryAcNoToEmpID = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Employee Pay Scale Value
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.PayScale If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetEmpPayScale(ByVal lngEmployeeID As Long) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PayScale From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetEmpPayScale = tmpresult
        Catch ex As Exception
            GetEmpPayScale = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Basic Pay Value
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.BasicPay If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetBasicPay(ByVal lngEmployeeID As Long) As Double
        ' The numeric field lookups return 0.0 both when the employee row is missing, because
        ' Nothing converts to 0, and when the column is null or the query fails, because the
        ' conversion error is caught. Basic pay feeds the DA amount, the percentage form of GPF
        ' and NPS, so a missing row also makes those 0.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select BasicPay From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetBasicPay = tmpresult
        Catch ex As Exception
            GetBasicPay = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Pay Band Value [ Grade Pay]
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.GradePay If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetPayBand(ByVal lngEmployeeID As Long) As Double
        ' Reads the GradePay column. This value is added to basic pay wherever DA, percentage GPF
        ' and NPS are computed in this module.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select GradePay From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetPayBand = tmpresult
        Catch ex As Exception
            GetPayBand = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get H.R.A Value
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.HRA If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetHRA(ByVal lngEmployeeID As Long) As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select HRA From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetHRA = tmpresult
        Catch ex As Exception
            GetHRA = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Personal Pay Value
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.PP_Extra If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetPersonalPay(ByVal lngEmployeeID As Long) As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PP_Extra From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetPersonalPay = tmpresult
        Catch ex As Exception
            GetPersonalPay = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get City Congenstion Allownace [CCC] Value
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.CCC If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetCCC(ByVal lngEmployeeID As Long) As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select CCC From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetCCC = tmpresult
        Catch ex As Exception
            GetCCC = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Mangt.Contribution To EmpID
    ''' </summary>
    ''' <param name="lngEmployeeID"></param>
    ''' <returns>PS_Employee.MngtContribution If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetMngtCont(ByVal lngEmployeeID As Long) As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select MngtContribution From PS_Employee Where Emp_ID=" + CStr(lngEmployeeID) + " ", myconnection)
        Try
            Dim tmpresult As Double
            tmpresult = mycmd.ExecuteScalar
            GetMngtCont = tmpresult
        Catch ex As Exception
            GetMngtCont = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Get GPF Percent Value for Given lngEmpID
    ''' </summary>
    ''' <param name="lngEmpID">Good Employ ID To Get GPF Percent for This Employee</param>
    ''' <returns>GPF Percent</returns>
    ''' <remarks></remarks>
    Public Function GetGPF_Per(ByVal lngEmpID As Long) As Double
        ' Uses a reader instead of ExecuteScalar. No row gives 0.0, but there is no Try: a null
        ' GPF_PER makes GetDouble throw, and GetDouble accepts the column only if it is stored as
        ' a double-precision number.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select GPF_PER From PS_Employee Where Emp_ID=" + CStr(lngEmpID) + " ", myconnection)
        myreader = mycmd.ExecuteReader
        If myreader.Read Then
            tmpReturn = myreader.GetDouble(0)
        Else
            tmpReturn = 0.0
        End If
        myconnection.Close()
        Return tmpReturn
    End Function

    ''' <summary>
    ''' GPF amount, which is 0 unless IsGPFApplicable is Y. When the isGPF_Per byte is 1, GPF_PER is
    ''' a percentage of basic plus pay band; any other value means GPF_PER is used as a fixed
    ''' amount. Example: basic 20000, band 5000 and 12 give 3000 in percentage mode, while in fixed
    ''' mode a GPF_PER of 1500 returns 1500.
    ''' </summary>
    Public Function GetGPF_v1001(ByVal lngEmpID As Long) As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn, gpf_per, bs, bp As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select IsGPFApplicable,isGPF_Per,GPF_PER From PS_Employee Where Emp_ID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
        myreader = mycmd.ExecuteReader
        tmpReturn = 0.0
        If myreader.Read Then
            gpf_per = myreader.GetDouble(2)
            If Trim(myreader.GetString(0)) = "Y" Then
                If myreader.GetByte(1) <> 1 Then
                    tmpReturn = gpf_per
                Else
                    bs = GetBasicPay(lngEmpID)
                    bp = GetPayBand(lngEmpID)
                    tmpReturn = (bs + bp) * gpf_per / 100
                End If
            End If
        End If
        myconnection.Close()
        Return tmpReturn
    End Function

    'Added 24.10.2011
    Public Function GetNPF(ByVal lngEmpID As Long) As Double
        ' NPS amount: ten percent of basic pay plus pay band plus DA. It is 0 when IsNPSApplicable
        ' is not Y or the employee row is missing. DA comes from GetDA_v1001, so it uses the
        ' current percentage rather than the month's DA history.
        Dim bs, da As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select IsNPSApplicable From PS_Employee Where Emp_ID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
        myreader = mycmd.ExecuteReader
        tmpReturn = 0.0
        If myreader.Read Then
            If Trim(myreader.GetString(0)) = "Y" Then
                bs = GetBasicPay(lngEmpID)
                bs = bs + GetPayBand(lngEmpID)
                da = GetDA_v1001(lngEmpID)
                ' With basic 20000, band 5000 and DA 2500, this gives 27500 times 10 / 100 = 2750.
                tmpReturn = (bs + da) * 10 / 100
            End If
        End If
        myconnection.Close()
        Return tmpReturn
    End Function

    Public Function GetPreNPF(ByVal lngEmpID As Long) As Double
        ' Uses only the oldest unsettled NPS_PreDetails row, sorted by BalYear then BalMon, and
        ' returns ten percent of its stored basic plus DA. The filter on an empty PaidWithBillId
        ' and the sort order match GetPreNPFBalYear and GetPreNPFBalMon, so all three describe the
        ' same row. NPS applicability is checked only after a row has been found.
        Dim bs, da As Double
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select BalYear,BalMon,BasicPay,DA From NPS_PreDetails Where EmpId=? and PaidWithBillId='' order by BalYear,BalMon", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@EmpId", lngEmpID))
        myreader = mycmd.ExecuteReader
        tmpReturn = 0.0
        If myreader.Read Then
            If Trim(isApplicableNPS(lngEmpID)) = "Y" Then
                bs = myreader.GetDouble(2)
                da = myreader.GetDouble(3)
                tmpReturn = (bs + da) * 10 / 100
            End If
        End If
        myconnection.Close()
        Return tmpReturn
    End Function

    Public Function GetPreNPFBalYear(ByVal lngEmpID As Long) As Double
        ' Returns the BalYear of the row GetPreNPF uses, as a Double. It is 0 when there is no
        ' such row or NPS does not apply. GetInt16 requires the column to be a 16-bit integer.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select BalYear,BalMon From NPS_PreDetails Where EmpId=? and PaidWithBillId='' order by BalYear,BalMon", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@EmpId", lngEmpID))
        myreader = mycmd.ExecuteReader
        tmpReturn = 0.0
        If myreader.Read Then
            If Trim(isApplicableNPS(lngEmpID)) = "Y" Then
                tmpReturn = myreader.GetInt16(0)
            End If
        End If
        myconnection.Close()
        Return tmpReturn
    End Function

    Public Function GetPreNPFBalMon(ByVal lngEmpID As Long) As Double
        ' The BalMon counterpart of GetPreNPFBalYear, read from the same first row under the same
        ' conditions.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select BalYear,BalMon From NPS_PreDetails Where EmpId=? and PaidWithBillId='' order by BalYear,BalMon", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@EmpId", lngEmpID))
        myreader = mycmd.ExecuteReader
        tmpReturn = 0.0
        If myreader.Read Then
            If Trim(isApplicableNPS(lngEmpID)) = "Y" Then
                tmpReturn = myreader.GetInt16(1)
            End If
        End If
        myconnection.Close()
        Return tmpReturn
    End Function

    Public Function GetDA_Per(ByVal lngEmpID As Long) As Double
        ' Starts from G__DAPERCENT and replaces it with the employee's DA_Percentage only when
        ' IsGlobalDA is not Y. An unknown employee keeps the global value. Finally closes the
        ' connection even if the read throws, for example on a null flag.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        tmpReturn = G__DAPERCENT
        myconnection.open()
        Try
            mycmd = New OleDb.OleDbCommand("Select IsGlobalDA,DA_Percentage From PS_Employee Where Emp_ID=?", myconnection)
            mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
            myreader = mycmd.ExecuteReader
            If myreader.Read Then
                If Not Trim(myreader.GetString(0)) = "Y" Then tmpReturn = myreader.GetDouble(1) Else tmpReturn = G__DAPERCENT
            End If
        Finally
            myconnection.Close()
        End Try
        Return tmpReturn
    End Function

    Public Function GetDA_Rate(ByVal lngEmpID As Long, ByVal forYear As Integer, ByVal forMonthNumber As Integer) As Double
        ' Month-dependent DA. The query returns DA history rows effective on or before the pay
        ' month, newest first, and only the first row is read. With no qualifying row, the global
        ' percentage is kept.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        tmpReturn = G__DAPERCENT
        myconnection.open()
        ' Example: history rows effective in months 1 and 7 of year Y, asked for month 5 of Y. The
        ' month-7 row fails the month test and the month-1 rate is returned. For any month of year
        ' Y+1, the month-7 row comes first.
        mycmd = New OleDb.OleDbCommand("Select DARate,EffectiveYear,EffectiveMonth From PS_DAHistory Where EffectiveYear<" + CStr(forYear) + " Or (EffectiveYear=" + CStr(forYear) + " And EffectiveMonth<=" + CStr(forMonthNumber) + ") Order By EffectiveYear DESC,EffectiveMonth DESC", myconnection)
        myreader = mycmd.ExecuteReader
        If myreader.Read Then tmpReturn = myreader.GetDouble(0)
        mycmd = New OleDb.OleDbCommand("Select IsGlobalDA From PS_Employee Where Emp_ID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
        myreader = mycmd.ExecuteReader
        If myreader.Read Then
            ' For employees whose IsGlobalDA is not Y, the history rate is replaced by the DA
            ' Percent head value that GetPayHistoryOfEmployee gives for that month.
            If Not Trim(myreader.GetString(0)) = "Y" Then tmpReturn = GetPayHistoryOfEmployee("DA Percent [v1001]", lngEmpID, forYear, forMonthNumber)
        End If
        myconnection.Close()
        Return tmpReturn
    End Function

    ''' <summary>
    ''' DA amount = (basic + pay band) times DA percentage / 100, so 20000 + 5000 at 10 percent
    ''' gives 2500. Each of the three inputs is a separate database query.
    ''' </summary>
    Public Function GetDA_v1001(ByVal lngEmpID As Long) As Double
        Dim da_per, bs, bp, da As Double
        da_per = GetDA_Per(lngEmpID)
        bs = GetBasicPay(lngEmpID)
        bp = GetPayBand(lngEmpID)
        da = (bs + bp) * da_per / 100
        Return da
    End Function

    ''' <summary>
    ''' Use to Get Deduction_v1001 Deduction Value
    ''' </summary>
    ''' <param name="lngEmpID"></param>
    ''' <param name="byteMonthNumber"></param>
    ''' <param name="PHID"></param>
    ''' <param name="PayRuleID"></param>
    ''' <returns>PS_DeductionSetting.PayHeadValue If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetDeduction_v1001(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal PHID As String, ByVal PayRuleID As String) As Double
        ' Reads the stored deduction amount for employee, month number, head and pay rule,
        ' returning 0 when there is no row; the year is not part of the key. Unlike the scalar
        ' lookups there is no Catch, so a null amount or query error propagates after Finally
        ' closes the connection.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        Dim tmpReturn As Double
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        Try
            mycmd = New OleDb.OleDbCommand("Select PayHeadValue From PS_DeductionSetting Where Emp_ID=? And MonthNo=? And PayHeadID=? And PayRuleID=?", myconnection)
            mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
            mycmd.Parameters.Add(New OleDb.OleDbParameter("@MonthNo", byteMonthNumber))
            mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PHID)))
            mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))
            myreader = mycmd.ExecuteReader
            If myreader.Read Then
                tmpReturn = myreader.GetDouble(0)
            Else
                tmpReturn = 0.0
            End If
        Finally
            myconnection.Close()
        End Try
        Return tmpReturn
    End Function

    ''' <summary>
    ''' Use to Get PayRuleID of Given EmpID,PayMonth and PayYear
    ''' </summary>
    ''' <param name="lngEmpID"></param>
    ''' <param name="byteMonthNumber"></param>
    ''' <param name="intYear"></param>
    ''' <returns>PS_PayBill.PayRuleID if a Payment is Done to Given EmpID,PayMon,PayYear</returns>
    ''' <remarks></remarks>
    Public Function GetPayRuleIDofPayment(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As String
        ' Finds the pay rule of the bill that paid this employee in the given month and year,
        ' through a subquery on PS_PayBillEmpDetails. No payment returns Nothing, and an error
        ' returns an empty string.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PayRuleID From PS_PayBill Where PayBillID=(Select PayBillID From PS_PayBillEmpDetails Where EmpID=? And P_Mon=? And P_Year=?)", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", byteMonthNumber))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", intYear))

        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetPayRuleIDofPayment = tmpresult
        Catch ex As Exception
            GetPayRuleIDofPayment = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Reads the bill's LoanRecoveryHead column by bill ID. No row gives Nothing, and an error
    ''' gives an empty string.
    ''' </summary>
    Public Function GetLoanRecoveryHeadofPayment(ByVal PayBillID As String) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select LoanRecoveryHead From PS_PayBill Where PayBillID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayBillID", Trim(PayBillID)))

        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetLoanRecoveryHeadofPayment = tmpresult
        Catch ex As Exception
            GetLoanRecoveryHeadofPayment = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Uses the same subquery as GetPayRuleIDofPayment to reach the paying bill, returning its
    ''' TDSDeductionHead.
    ''' </summary>
    Public Function GetTaxDeductionHeadofPayment(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select TDSDeductionHead From PS_PayBill Where PayBillID=(Select PayBillID From PS_PayBillEmpDetails Where EmpID=? And P_Mon=? And P_Year=?)", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", byteMonthNumber))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", intYear))

        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetTaxDeductionHeadofPayment = tmpresult
        Catch ex As Exception
            GetTaxDeductionHeadofPayment = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Uses the same subquery pattern to return the paying bill's NetAmountHead. GetNetPayedAmount
    ''' uses that head name to read the stored amount.
    ''' </summary>
    Public Function GetNetAmountHeadofPayment(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select NetAmountHead From PS_PayBill Where PayBillID=(Select PayBillID From PS_PayBillEmpDetails Where EmpID=? And P_Mon=? And P_Year=?)", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", byteMonthNumber))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", intYear))

        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetNetAmountHeadofPayment = tmpresult
        Catch ex As Exception
            GetNetAmountHeadofPayment = ""
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Check Employee Has Got Payment or No
    ''' </summary>
    ''' <param name="lngEmpID"></param>
    ''' <param name="byteMonthNumber"></param>
    ''' <param name="intYear"></param>
    ''' <returns>True If Employee Got Payment For Month and Year</returns>
    ''' <remarks></remarks>
    Public Function IsEmployeeGotPament(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As Boolean
        ' True when a PS_PayBillEmpDetails row exists for the employee, month and year.
        ' ExecuteScalar gives Nothing for no row and DBNull for a null EmpID; both count as not
        ' paid. A query error also gives False.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select EmpID From PS_PayBillEmpDetails Where EmpID=? And P_Mon=? And P_Year=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@EmpID", lngEmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", byteMonthNumber))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@P_Year", intYear))
        Try
            Dim tmpResult As Object
            tmpResult = mycmd.ExecuteScalar
            IsEmployeeGotPament = Not (tmpResult Is Nothing OrElse IsDBNull(tmpResult))
        Catch ex As Exception
            IsEmployeeGotPament = False
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Use to Get Deduction Value Seted By Given Deduction Form
    ''' </summary>
    ''' <param name="PayRuleID"></param>
    ''' <param name="PayHeadID"></param>
    ''' <param name="MonthNo"></param>
    ''' <param name="EmployeeID"></param>
    ''' <returns>PS_DeductionSetting.PayHeadValue If Exists</returns>
    ''' <remarks></remarks>
    Public Function GetSetedDeductionValue(ByVal PayRuleID As String, ByVal PayHeadID As String, ByVal MonthNo As Byte, ByVal EmployeeID As Long) As Double
        ' Reads the same table as GetDeduction_v1001, but the month and employee are written into
        ' the SQL text while the rule and head are bound. The two ? placeholders come first in the
        ' text, in the order the parameters are added. No row, a null value or an error gives 0.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select PayHeadValue From PS_DeductionSetting Where PayRuleID=? And PayHeadID=? And MonthNo=" + CStr(MonthNo) + "  And Emp_ID=" + CStr(EmployeeID) + " ", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleID)))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(PayHeadID)))
        Try
            Dim tmpValue As Double
            tmpValue = mycmd.ExecuteScalar
            GetSetedDeductionValue = tmpValue
        Catch ex As Exception
            GetSetedDeductionValue = 0.0
        End Try
        myconnection.Close()
    End Function

    ''' <summary>
    ''' Get Current Session From Year of Current Date
    ''' </summary>
    ''' <returns>Integer Value of Start Of Current Session From Year of Date</returns>
    ''' <remarks></remarks>
    Public Function GetCurrentSessionFrom() As Integer
        ' Session start year from G__CUR_DATE. Months from G__STARTMONTHOFYEAR through December
        ' belong to the session that starts this year; earlier months belong to the one that
        ' started last year. With a start month of 4, month 2 of year Y gives Y-1 and month 4
        ' gives Y.
        Dim tmpMonthNo As Byte
        Dim Year_ofCurDate As Integer = Year(G__CUR_DATE)
        tmpMonthNo = Month(G__CUR_DATE)
        If (tmpMonthNo >= G__STARTMONTHOFYEAR And tmpMonthNo <= 12) Then
            Return Year_ofCurDate
        Else
            Return Year_ofCurDate - 1
        End If
    End Function

    ''' <summary>
    ''' Get Current Session End Year
    ''' </summary>
    ''' <returns>Integer Value of End Start of Current Session To Year</returns>
    ''' <remarks></remarks>
    Public Function GetCurrentSessionTo() As Integer
        ' The session end year is always the start year plus one.
        Dim FROM_YEAR As Integer = GetCurrentSessionFrom() + 1
        Return FROM_YEAR
    End Function

    ''' <summary>
    ''' Checks Given Month and Year is in Passed Session Code
    ''' </summary>
    ''' <param name="byteMonth">Month In [1-12]</param>
    ''' <param name="intYear">Year Value Must be Greater Than One</param>
    ''' <param name="SessionCode"></param>
    ''' <returns>True If Month-Year Values is in Session Code Otherwise False</returns>
    ''' <remarks></remarks>
    Public Function IsMonthYearInSession(ByVal byteMonth As Byte, ByVal intYear As Int16, ByVal SessionCode As Integer) As Boolean
        ' SessionCode is the session's starting year. A month at or after the start month must
        ' fall in that year, and a month before it must fall in the following year. With start
        ' month 4 and session Y, month 5 of Y and month 2 of Y+1 are inside; month 2 of Y is not.
        If byteMonth >= G__STARTMONTHOFYEAR And byteMonth <= 12 And intYear = SessionCode Then
            Return True
        ElseIf byteMonth >= 1 And byteMonth <= (G__STARTMONTHOFYEAR - 1) And intYear - 1 = SessionCode Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Use to Get Month Year of First PayBill Month and Year
    ''' </summary>
    ''' <param name="byteMonth"></param>
    ''' <param name="intYear"></param>
    ''' <param name="EmpID"></param>
    ''' <remarks></remarks>
    Public Sub Get_Month_Year_OfFirstPayBill(ByRef byteMonth As Byte, ByRef intYear As Integer, ByVal EmpID As Long)
        ' Returns, through the ByRef arguments, the earliest year in PS_PayBillDetails for the
        ' employee and then the earliest month within that year. With no rows, Min returns DBNull,
        ' whose ToString is empty, and both outputs are set to 0. The year query runs twice, once
        ' for the test and once for the value.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycommand As OleDb.OleDbCommand
        Dim tmpMonth As Byte
        Dim tmpYear As Integer
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.Open()
        mycommand = New OleDb.OleDbCommand("Select Min(P_Year) From PS_PayBillDetails Where Emp_ID = " & CStr(EmpID) & " ", myconnection)
        If mycommand.ExecuteScalar.ToString = "" Then
            tmpYear = 0
            tmpMonth = 0
        Else
            tmpYear = CInt(mycommand.ExecuteScalar)
            mycommand = Nothing
            mycommand = New OleDb.OleDbCommand("Select Min(P_Mon) From PS_PayBillDetails Where Emp_ID = " & CStr(EmpID) & " And P_Year=" & CStr(tmpYear) & " ", myconnection)
            tmpMonth = CByte(mycommand.ExecuteScalar)
        End If
        mycommand = Nothing
        byteMonth = tmpMonth
        intYear = tmpYear
        myconnection.Close()
    End Sub

    ''' <summary>
    ''' Use to Get Month Year of Last PayBill Month and Year
    ''' </summary>
    ''' <param name="byteMonth"></param>
    ''' <param name="intYear"></param>
    ''' <param name="EmpID"></param>
    ''' <remarks></remarks>
    Public Sub Get_Month_Year_OfLastPayBill(ByRef byteMonth As Byte, ByRef intYear As Integer, ByVal EmpID As Long)
        ' Mirrors the first-bill lookup using Max: the latest year, then the latest month within
        ' it, or 0 and 0 when the employee has no bill rows.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycommand As OleDb.OleDbCommand
        Dim tmpMonth As Byte
        Dim tmpYear As Integer
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.Open()
        mycommand = New OleDb.OleDbCommand("Select Max(P_Year) From PS_PayBillDetails Where Emp_ID = " & CStr(EmpID) & " ", myconnection)
        If mycommand.ExecuteScalar.ToString = "" Then
            tmpYear = 0
            tmpMonth = 0
        Else
            tmpYear = CInt(mycommand.ExecuteScalar)
            mycommand = Nothing
            mycommand = New OleDb.OleDbCommand("Select Max(P_Mon) From PS_PayBillDetails Where Emp_ID = " & CStr(EmpID) & " And P_Year=" & CStr(tmpYear) & " ", myconnection)
            tmpMonth = CByte(mycommand.ExecuteScalar)
        End If
        mycommand = Nothing
        byteMonth = tmpMonth
        intYear = tmpYear
        myconnection.Close()
    End Sub

    ''' <summary>
    ''' Use to Get Net Amount Payed Amount to Employee ID in Given Month and Year
    ''' </summary>
    ''' <param name="lngEmpID"></param>
    ''' <param name="byteMonthNumber"></param>
    ''' <param name="intYear"></param>
    ''' <returns>Amount Payed to Given EmpID in Given Month-Year</returns>
    ''' <remarks></remarks>
    Public Function GetNetPayedAmount(ByVal lngEmpID As Long, ByVal byteMonthNumber As Byte, ByVal intYear As Integer) As Double
        ' Works in two steps: find the net amount head of the bill that paid the employee that
        ' month, then read that head's stored PayAmt. Trim turns a missing head name into an empty
        ' string, which returns 0 without running the second query.
        Dim strNetAmountHead As String
        strNetAmountHead = GetNetAmountHeadofPayment(lngEmpID, byteMonthNumber, intYear)
        If Trim(strNetAmountHead) = "" Then
            Return 0.0
        Else
            Return GetPayHeadOldValue(strNetAmountHead, lngEmpID, intYear, byteMonthNumber)
        End If
    End Function

    ''' <summary>
    ''' Looks up NetAmountHead by bill ID. The parameter's name differs from the column, but OleDb
    ''' binds by position, so only its order matters.
    ''' </summary>
    Public Function GetNetAmountHeadofPayBill(ByVal PayBillID As String) As String
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select NetAmountHead From PS_PayBill Where PayBillID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PS_PayBill", PayBillID))
        Try
            Dim tmpresult As String
            tmpresult = mycmd.ExecuteScalar
            GetNetAmountHeadofPayBill = tmpresult
        Catch ex As Exception
            GetNetAmountHeadofPayBill = ""
        End Try
        myconnection.Close()
    End Function
    ''' <summary>
    ''' Use to Get Arrear FormatID To ArrearBillID
    ''' </summary>
    ''' <param name="ArrearBillID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetArrearBillIDToFormatID(ByVal ArrearBillID As Object) As String
        ' Accepts any object as the bill ID; Trim converts it to a string before it is bound.
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select ArrearFormatID From PS_ArrearBillHead Where ArrearBillID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@ArrearBillID", Trim(ArrearBillID)))
        Try
            Dim tmpResult As String
            tmpResult = mycmd.ExecuteScalar
            GetArrearBillIDToFormatID = tmpResult
        Catch ex As Exception
            GetArrearBillIDToFormatID = ""
        End Try
        myconnection.Close()
    End Function

    'Common lib Function

    ''' <param name="lngEmpID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDateOfRetirement(ByVal lngEmpID As Long) As Date
        ' Returns the DOR as a Date. An unknown employee yields today's date, and for the current
        ' pay month the GPF tests in GetPayHeadDoubleValue then return 0. A null DOR makes
        ' GetDateTime throw; Finally still closes the connection.
        Dim tmpReturn As Date
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        Try
            mycmd = New OleDb.OleDbCommand("Select DOR From PS_Employee Where Emp_ID=" + CStr(lngEmpID) + " ", myconnection)
            myreader = mycmd.ExecuteReader
            If myreader.Read Then
                tmpReturn = myreader.GetDateTime(0)
            Else
                tmpReturn = Date.Today
            End If
        Finally
            myconnection.Close()
        End Try
        Return tmpReturn
    End Function

    ''' <summary>
    ''' Get Deduction Head Limit Date of Given PayRuleID and EmployeeID
    ''' </summary>
    ''' <param name="lngEmpID"> Employ ID To Get Limit Date</param>
    ''' <param name="PayRuleId"> PayRule of Forthcoming PayDate</param>
    ''' <param name="DeductionHeadId"> Limit Date for Deduction Head</param>
    ''' <returns>Deduction Head Limit Date</returns>
    ''' <remarks></remarks>
    Public Function GetDeductionLimitDate(ByVal lngEmpID As Long, ByVal PayRuleId As String, ByVal DeductionHeadId As String) As Date
        ' Stop date for a deduction, per employee, pay rule and head. GetPayHeadDoubleValue calls
        ' it for every numeric built-in lookup, including heads that never compare against it.
        Dim tmpReturn As Date
        Dim myconnection As Object = New OleDb.OleDbConnection
        Dim mycmd As OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader
        myconnection.ConnectionString = DatabaseLibrary.ConString
        myconnection.open()
        mycmd = New OleDb.OleDbCommand("Select DateLimit From PS_DeductionDtLimit Where Emp_ID=? And PayRuleID=? And PayHeadID=?", myconnection)
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", lngEmpID))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayRuleID", Trim(PayRuleId)))
        mycmd.Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(DeductionHeadId)))

        myreader = mycmd.ExecuteReader
        If myreader.Read Then
            tmpReturn = myreader.GetDateTime(0)
        Else
            ' With no row the limit is five years after G__CUR_DATE, so any pay month up to that
            ' point passes the check in GetPayHeadDoubleValue.
            tmpReturn = G__CUR_DATE.AddYears(5)
        End If

        myconnection.Close()
        Return tmpReturn
    End Function

End Module
