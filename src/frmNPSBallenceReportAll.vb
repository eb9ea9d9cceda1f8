' Builds an NPS balance spreadsheet in Excel for employees flagged IsNPSApplicable='Y'; the form
' itself is an MDI child. Clicking cmdSedExcel runs SendToExcel. It reads the employee list over
' one open connection and, for each employee, calls the four getANP functions, each of which opens
' its own connection to query NPS_PreDetails. Header and footer text comes from
' GetPrintSetupEnvironment under the key "NPSBalReportAll" and passes through FindAndReplace to
' expand tokens. The link label opens a setup dialog for that same key. Esc closes the form and
' Enter moves focus the way Tab does.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports ADODB
Public Class frmNPSBallenceReportAll
    Private Perm As New PermissionOnCCC(1100)
    ''' <summary>
    ''' Set by SendToExcel to the key for every HLine/FLine lookup; it must equal the key passed to
    ''' the setup dialog in lnkExtSetting_LinkClicked.
    ''' </summary>
    Private strSource As String
    ''' <summary>
    ''' Shared scratch field that SendToExcel reuses for each header and footer line, holding it
    ''' between lookup, token expansion and writing.
    ''' </summary>
    Dim tmpStr As String
    Dim iRow As Integer
    Dim dblValue As Double
    Dim isFormLoaded As Boolean
    ''' <summary>
    ''' Attaches the form to MDIParent1 as it loads, so it opens inside the main window.
    ''' </summary>
    Private Sub frmTransferListOfNetAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIParent1
    End Sub
    ''' <summary>
    ''' Escape (27) closes the form through ExitPoint, and Enter (13) is resent as a Tab keystroke
    ''' so focus moves to the next control; other keys pass through.
    ''' </summary>
    Private Sub frmTransferListOfNetAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            ExitPoint()
        Else
            If KeyAscii = 13 Then
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
        e.KeyChar = Chr(CShort(KeyAscii))
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub frmDeductionDtLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
    End Sub
    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
    ''' <summary>
    ''' Blank or whitespace-only text gives 0 without calling DeformatNum; anything else is handed
    ''' to DeformatNum.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = DeformatNum(strNum)
        End If
    End Function
    ''' <summary>
    ''' Zero is returned as the literal "0.00"; every other value goes through FormatNum with 2
    ''' decimals.
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = FormatNum(dblNum, 2)
        End If
    End Function
    Private Sub ExitPoint()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the sheet top to bottom with row cursor i: up to seven header lines, a column-heading
    ''' row, one row per employee, three total rows, then up to five footer lines. The sheet is
    ''' shown only at the end.
    ''' </summary>
    Private Sub SendToExcel()
        Dim oXLApp As New Excel.Application
        Dim oXLWkBk As Excel.Workbook
        Dim oXLWkSht As Excel.Worksheet
        Dim conn As New OleDbConnection
        conn.ConnectionString = ConString
        ' This connection stays open for the whole report because it carries the employee reader;
        ' the Finally block closes it even if Excel or a query throws.
        conn.Open()
        Try
        Dim tmpCurRow As Long
        strSource = "NPSBalReportAll"
        oXLApp.Caption = "NPS Ballence Report"
        ' A workbook must be added before writing so that oXLApp.Cells refers to its active sheet.
        oXLApp.Workbooks.Add()
        Dim i As Long
        Dim j, NPSTot, NPSDed As Double
        ' The cursor advances only when a row is written, so blank setup lines leave no gaps. For
        ' example, if only HLine1 and HLine3 have text, they land in rows 1 and 2 and the heading
        ' goes in row 3.
        i = 1
        'Get Upper Lines 1 to 7
        tmpStr = GetPrintSetupEnvironment("HLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            ' This Trim runs after token expansion, so spaces produced by #S2#/#S4#/#S8# at either
            ' end of the line are removed again; only inner spacing survives.
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 3
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 3
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 3
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "C" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 3
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 3
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine6", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("HLine7", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
            i = i + 1
        End If
        'Get The Main Part
        tmpCurRow = i
        'Create Heading
        oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = "Employee Name"
        oXLApp.Cells.Range("A" & Trim(CStr(i))).ColumnWidth = 20
        oXLApp.Cells.Range("B" & Trim(CStr(i))).Value = "Designation"
        oXLApp.Cells.Range("B" & Trim(CStr(i))).ColumnWidth = 15
        oXLApp.Cells.Range("C" & Trim(CStr(i))).Value = "Joining Date"
        oXLApp.Cells.Range("C" & Trim(CStr(i))).ColumnWidth = 13
        oXLApp.Cells.Range("D" & Trim(CStr(i))).Value = "Tot.Pre.NPS(10%)"
        oXLApp.Cells.Range("D" & Trim(CStr(i))).ColumnWidth = 15
        oXLApp.Cells.Range("E" & Trim(CStr(i))).Value = "No. of Months"
        oXLApp.Cells.Range("E" & Trim(CStr(i))).ColumnWidth = 15
        oXLApp.Cells.Range("F" & Trim(CStr(i))).Value = "Tot.Deducted Pre.NPS"
        oXLApp.Cells.Range("F" & Trim(CStr(i))).ColumnWidth = 15
        oXLApp.Cells.Range("G" & Trim(CStr(i))).Value = "No. of Months"
        oXLApp.Cells.Range("G" & Trim(CStr(i))).ColumnWidth = 15
        oXLApp.Cells.Range("H" & Trim(CStr(i))).Value = "Balance NPS"
        oXLApp.Cells.Range("H" & Trim(CStr(i))).ColumnWidth = 15
        oXLApp.Cells.Range("I" & Trim(CStr(i))).Value = "No. of Months"
        oXLApp.Cells.Range("I" & Trim(CStr(i))).ColumnWidth = 15
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
        Dim rsData As OleDbDataReader
        i = i + 1
        ' There is no ORDER BY, so rows come in whatever order the database returns. Fields are
        ' read by position: 0 is Emp_ID, 1 name, 2 designation, 3 DOJ.
        Dim rCmd As New OleDbCommand("Select Emp_ID,Emp_Name,Designation,DOJ From PS_Employee Where IsNPSApplicable='Y'", conn)
        rsData = rCmd.ExecuteReader
        Do While rsData.Read()
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(rsData.GetString(1))
            oXLApp.Cells.Range("B" & Trim(CStr(i))).Value = Trim(rsData.GetString(2))
            ' The leading apostrophe makes Excel store the formatted date as text instead of
            ' converting it to a date value.
            oXLApp.Cells.Range("C" & Trim(CStr(i))).Value = "'" + Format(rsData.GetDateTime(3), "dd-MMM-yyyy")
            ' Each of the four lookups opens a separate connection and runs one query, so every
            ' employee costs four extra round trips while this reader's connection stays open.
            j = getANPTot(rsData.GetInt64(0))
            oXLApp.Cells.Range("D" & Trim(CStr(i))).Value = j
            Dim tmpMonths As Integer = getANPTotMonths(rsData.GetInt64(0))
            oXLApp.Cells.Range("E" & Trim(CStr(i))).Value = tmpMonths
            Dim tmpDedAmt As Double = getANPDeducted(rsData.GetInt64(0))
            oXLApp.Cells.Range("F" & Trim(CStr(i))).Value = tmpDedAmt
            Dim tmpDedMonths As Integer = getANPDeductedMonths(rsData.GetInt64(0))
            oXLApp.Cells.Range("G" & Trim(CStr(i))).Value = tmpDedMonths
            oXLApp.Cells.Range("H" & Trim(CStr(i))).Value = j - tmpDedAmt
            oXLApp.Cells.Range("I" & Trim(CStr(i))).Value = tmpMonths - tmpDedMonths
            ' Only the amounts are accumulated for the total rows; month counts are not totalled.
            NPSTot = NPSTot + j
            NPSDed = NPSDed + tmpDedAmt
            i = i + 1
        Loop
        ' The totals are appended with & and default number conversion, not MFNum, so they carry
        ' no fixed decimal format.
        oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = "Total Previous NPS : " & NPSTot
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
        i = i + 1
        oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = "Total NPS Deducted : " & NPSDed
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
        i = i + 1
        oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = "Total Balance NPS : " & (NPSTot - NPSDed)
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
        oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
        i = i + 1
        'Get Down Lines (FLine1 to FLine5)
        tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
            i = i + 1
        End If
        tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strSource))
        If Trim(tmpStr) <> "" Then
            tmpStr = FindAndReplace(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i))).Value = Trim(tmpStr)
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Merge()
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Size = 12
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).Font.Bold = True
            oXLApp.Cells.Range("A" & Trim(CStr(i)) & ":" & "I" & Trim(CStr(i))).HorizontalAlignment = 1
            i = i + 1
        End If
        ' Excel becomes visible only after every row is written. The workbook is not saved here,
        ' so it stays open in Excel for the user.
        oXLApp.Visible = True
        Finally
            conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the shared setup dialog modally, passing the same source key SendToExcel uses for its
    ''' GetPrintSetupEnvironment lookups. The help text lists exactly the tokens that FindAndReplace
    ''' substitutes.
    ''' </summary>
    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim frmITHeading As New frmTransferListOfDeductionsSetup
        frmITHeading.strSource = "NPSBalReportAll"
        frmITHeading.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbCrLf & _
            "#S4# -> Four Spaces" & vbCrLf & _
            "#S8# -> Eight Spaces" & vbCrLf & _
            "#Date# -> Current Date" & vbCrLf & _
            "#MonthYear# -> Current Month & Year" & vbCrLf & _
            "#Month# -> Current Month " & vbCrLf & _
            "#FirmName# -> Name of Firm" & vbCrLf & _
            "#FirmAdrL1# -> Line 1 of Firm Address" & vbCrLf & _
            "#FirmAdrL2# -> Line 2 of Firm Address"
        frmITHeading.ShowDialog()
        frmITHeading = Nothing
    End Sub
    ''' <summary>
    ''' Trims the line, then replaces each token with spaces, parts of G__CUR_DATE or the trimmed
    ''' company globals. For example, "#FirmName##S4##MonthYear#" becomes the firm name, four spaces
    ''' and G__CUR_DATE as MMM-yyyy. Tokens not on this list are left as typed.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim tmpLine As String
        tmpLine = Trim(strLine)
        tmpLine = tmpLine.Replace("#S2#", "  ")
        tmpLine = tmpLine.Replace("#S4#", "    ")
        tmpLine = tmpLine.Replace("#S8#", "        ")
        tmpLine = tmpLine.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        tmpLine = tmpLine.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        tmpLine = tmpLine.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))
        tmpLine = tmpLine.Replace("#FirmName#", Trim(G__COMPANYNAME))
        tmpLine = tmpLine.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        tmpLine = tmpLine.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))
        Return tmpLine
    End Function
    ''' <summary>
    ''' The only path in this class that starts the Excel export.
    ''' </summary>
    Private Sub cmdSedExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSedExcel.Click
        SendToExcel()
    End Sub
    ''' <summary>
    ''' Returns the total of 10% of BasicPay+DA over all of the employee's NPS_PreDetails rows. With
    ''' no rows, SUM yields null; converting that to Double throws, and the Catch returns 0.
    ''' </summary>
    Public Function getANPTot(ByVal empid As Long) As Double
        Dim cmd As OleDbCommand
        Dim conn As New OleDbConnection
        conn.ConnectionString = ConString
        conn.Open()
        getANPTot = 0
        ' Rounding happens per row before summing. Two rows with BasicPay+DA of 12347 each give
        ' 1235 + 1235 = 2470, not the 2469 that rounding the combined 2469.4 would give.
        cmd = New OleDbCommand("Select SUM(Round((BasicPay+DA)/10 ,0))As Fld1 From NPS_PreDetails Where EmpId=?", conn)
        cmd.Parameters.Add(New OleDbParameter("@EmpId", empid))
        Try
            getANPTot = cmd.ExecuteScalar()
        Catch ex As Exception
            getANPTot = 0
        End Try
        conn.Close()
    End Function
    ''' <summary>
    ''' Same per-row 10% sum, limited to rows whose PaidWithBillId is non-empty. Under SQL
    ''' comparison rules, rows where it is NULL are also excluded. With no matching rows, it returns
    ''' 0 through the Catch.
    ''' </summary>
    Public Function getANPDeducted(ByVal empid As Long) As Double
        Dim cmd As OleDbCommand
        Dim conn As New OleDbConnection
        conn.ConnectionString = ConString
        conn.Open()
        getANPDeducted = 0
        cmd = New OleDbCommand("Select SUM(Round((BasicPay+DA)/10,0))As Fld1 From NPS_PreDetails Where EmpId=? And PaidWithBillId <> ''", conn)
        cmd.Parameters.Add(New OleDbParameter("@EmpId", empid))
        Try
            getANPDeducted = cmd.ExecuteScalar()
        Catch ex As Exception
            getANPDeducted = 0
        End Try
        conn.Close()
    End Function
    ''' <summary>
    ''' Counts all of the employee's NPS_PreDetails rows; the report prints this under "No. of
    ''' Months", one row per month. COUNT returns 0 rather than null when nothing matches.
    ''' </summary>
    Public Function getANPTotMonths(ByVal empid As Long) As Integer
        Dim cmd As OleDbCommand
        Dim conn As New OleDbConnection
        conn.ConnectionString = ConString
        conn.Open()
        getANPTotMonths = 0
        cmd = New OleDbCommand("Select Count(*)As Fld1 From NPS_PreDetails Where EmpId=?", conn)
        cmd.Parameters.Add(New OleDbParameter("@EmpId", empid))
        Try
            getANPTotMonths = cmd.ExecuteScalar()
        Catch ex As Exception
            getANPTotMonths = 0
        End Try
        conn.Close()
    End Function
    ''' <summary>
    ''' Counts only rows with a non-empty PaidWithBillId, matching the filter in getANPDeducted, so
    ''' column G lines up with column F.
    ''' </summary>
    Public Function getANPDeductedMonths(ByVal empid As Long) As Integer
        Dim cmd As OleDbCommand
        Dim conn As New OleDbConnection
        conn.ConnectionString = ConString
        conn.Open()
        getANPDeductedMonths = 0
        cmd = New OleDbCommand("Select Count(*)As Fld1 From NPS_PreDetails Where EmpId=? And PaidWithBillId <> ''", conn)
        cmd.Parameters.Add(New OleDbParameter("@EmpId", empid))
        Try
            getANPDeductedMonths = cmd.ExecuteScalar()
        Catch ex As Exception
            getANPDeductedMonths = 0
        End Try
        conn.Close()
    End Function
End Class
