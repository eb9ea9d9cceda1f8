' Lets a user filter employee records and export them to a new Excel workbook. Load fills the
' filter combo boxes with the distinct values found in PS_Employee. The KeyPress handlers limit
' the ID and pay boxes to numeric input and let Escape and Enter close the form and move focus.
' cmdSend_Click checks the permission object, builds a WHERE clause and a readable criteria line
' from the controls, then writes a header and one sheet row per employee. The order of the "?"
' markers in that clause must match the order in which parameters are added later.
Imports Microsoft.VisualBasic.ControlChars
Imports ADODB

Public Class frmListOfEmployee
    ''' <summary>
    ''' Permission record built for code 1080; only its Display flag is read, and it must equal "Y"
    ''' before any export runs.
    ''' </summary>
    Dim Perm As New DatabaseLibrary.PermissionOnCCC(1080)
    ''' <summary>
    ''' WHERE-clause tail shared across the export; it is reset to empty at the start of each
    ''' export, so earlier runs do not leak filters.
    ''' </summary>
    Dim strCond As String

    ''' <summary>
    ''' Runs five DISTINCT queries one after another on one connection. Each reader is closed before
    ''' the next ExecuteReader, because an OleDb connection allows only one open reader at a time.
    ''' </summary>
    Private Sub frmListOfEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As OleDb.OleDbCommand
        Dim rs As OleDb.OleDbDataReader
        Dim cnDB As Object = New OleDb.OleDbConnection
        cnDB.ConnectionString = DatabaseLibrary.ConString
        cnDB.Open()
        Try

        cmd = New OleDb.OleDbCommand("Select Distinct Category From PS_Employee", cnDB)
        rs = cmd.ExecuteReader
        ' "All" is the sentinel the export treats as no Category filter; Designation uses the same
        ' convention below.
        cmbCategory.Items.Add("All")
        cmbCategory.Text = "All"
        While rs.Read
            ' GetString throws on a NULL Category, so the column is expected to be non-null.
            cmbCategory.Items.Add(Trim(rs.GetString(0)))
        End While
        rs.Close()
        cmd = Nothing

        cmd = New OleDb.OleDbCommand("Select Distinct Designation From PS_Employee", cnDB)
        rs = cmd.ExecuteReader
        cmbDesignation.Items.Add("All")
        cmbDesignation.Text = "All"
        While rs.Read
            cmbDesignation.Items.Add(Trim(rs.GetString(0)))
        End While
        rs.Close()
        cmd = Nothing

        cmd = New OleDb.OleDbCommand("Select Distinct PayScale From PS_Employee", cnDB)
        rs = cmd.ExecuteReader
        ' Pay scale, city and state get no "All" entry; for these, blank text is what means no
        ' filter.
        While rs.Read
            cmbPayScale.Items.Add(Trim(rs.GetString(0)))
        End While
        rs.Close()
        cmd = Nothing

        cmd = New OleDb.OleDbCommand("Select Distinct City From PS_Employee", cnDB)
        rs = cmd.ExecuteReader
        While rs.Read
            cmbCity.Items.Add(Trim(rs.GetString(0)))
        End While
        rs.Close()
        cmd = Nothing

        cmd = New OleDb.OleDbCommand("Select Distinct State From PS_Employee", cnDB)
        rs = cmd.ExecuteReader
        While rs.Read
            cmbState.Items.Add(Trim(rs.GetString(0)))
        End While
        rs.Close()
        cmd = Nothing

        Finally
            ' Also runs on failure, so the connection is released even if a query throws midway.
            If rs IsNot Nothing Then rs.Close()
            cnDB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form, and Enter is turned into a Tab keystroke so data entry moves to the
    ''' next control. Other keys pass through unchanged.
    ''' </summary>
    Private Sub frmListOfEmployee_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        If intKeyAscii = System.Windows.Forms.Keys.Escape Then
            ExitPoint()
        ElseIf intKeyAscii = System.Windows.Forms.Keys.Return Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then e.Handled = True
    End Sub
    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub txtMemberIDFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeIDFrom.KeyPress
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        ' GetDigit sees the current text and the key code in Unsignedint mode. A key code of 0
        ' afterwards means the key is swallowed through Handled, keeping the box to unsigned whole
        ' numbers.
        CommonLibrary.GetDigit(txtEmployeeIDFrom.Text, intKeyAscii, CommonLibrary.Mode.Unsignedint)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then e.Handled = True
    End Sub
    Private Sub txtMemberIDTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeIDTo.KeyPress
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        CommonLibrary.GetDigit(txtEmployeeIDTo.Text, intKeyAscii, CommonLibrary.Mode.Unsignedint)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtBasicPayFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBasicPayFrom.KeyPress
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        ' UnsignedFloat mode is used here so basic pay may carry a decimal part; the
        ' 0-means-reject rule is the same as for the ID boxes.
        CommonLibrary.GetDigit(txtBasicPayFrom.Text, intKeyAscii, CommonLibrary.Mode.UnsignedFloat)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtBasicPayTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBasicPayTo.KeyPress
        Dim intKeyAscii As Short
        intKeyAscii = Asc(e.KeyChar)
        CommonLibrary.GetDigit(txtBasicPayTo.Text, intKeyAscii, CommonLibrary.Mode.UnsignedFloat)
        e.KeyChar = Chr(intKeyAscii)
        If intKeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Gated by Perm.Display. Excel is started before the database is opened, and the Catch quits
    ''' it so a failed query does not leave a hidden Excel process running.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim cmd As OleDb.OleDbCommand
        Dim strfromdate As String
        Dim rs As OleDb.OleDbDataReader
        'Excel Application object, started only when the export runs.
        Dim oXL As Excel.Application
        Dim cnDB As Object
        Dim rowcnt As Long

        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to show this query.", MsgBoxStyle.Information)
        Else
            oXL = New Excel.Application
            cnDB = New OleDb.OleDbConnection
            cnDB.ConnectionString = DatabaseLibrary.ConString
            cnDB.Open()
            Try

            strfromdate = ""

            If Trim(TabControl1.SelectedTab.Name) = "TabPage1" Then
                'Code for listing of salary
                'Setting Heading
            End If

            oXL.Caption = "List of Employees"
            ' The workbook added here becomes the active one, and the oXL.Cells calls below
            ' address its active sheet.
            oXL.Workbooks.Add()

            'Give Print Head to all Fields
            oXL.Cells.Range("A1:R1").Merge()
            oXL.Cells.Range("A1").Value = "List of Employees"
            oXL.Cells.Range("A1:R1").Font.Size = 16
            oXL.Cells.Range("A1:R1").Font.Bold = True
            oXL.Cells.Range("A1:R1").HorizontalAlignment = 3

            oXL.Cells.Range("A2:R2").Merge()
            ' Placeholder only; A2 is overwritten with the criteria sentence once the filters are
            ' read.
            oXL.Cells.Range("A2").Value = "Criteria :"
            oXL.Cells.Range("A2:R2").Font.Size = 12
            oXL.Cells.Range("A2:R2").Font.Bold = False
            oXL.Cells.Range("A2:R2").HorizontalAlignment = 3

            ' Row 3 holds the column headings A to V, and data starts at row 4.
            oXL.Cells.Range("A3").Value = "Category"
            oXL.Cells.Range("A3").ColumnWidth = 18
            oXL.Cells.Range("B3").Value = "Designation"
            oXL.Cells.Range("B3").ColumnWidth = 15
            oXL.Cells.Range("C3").Value = "Emp. ID"
            oXL.Cells.Range("C3").ColumnWidth = 10
            oXL.Cells.Range("D3").Value = "Employee Name"
            oXL.Cells.Range("D3").ColumnWidth = 25
            oXL.Cells.Range("E3").Value = "Pay Scale"
            oXL.Cells.Range("E3").ColumnWidth = 15
            oXL.Cells.Range("F3").Value = "Address"
            oXL.Cells.Range("F3").ColumnWidth = 25
            oXL.Cells.Range("G3").Value = "City"
            oXL.Cells.Range("G3").ColumnWidth = 10
            oXL.Cells.Range("H3").Value = "State"
            oXL.Cells.Range("H3").ColumnWidth = 15
            oXL.Cells.Range("I3").Value = "Contact 1"
            oXL.Cells.Range("I3").ColumnWidth = 15
            oXL.Cells.Range("J3").Value = "Contact 2"
            oXL.Cells.Range("J3").ColumnWidth = 10
            oXL.Cells.Range("K3").Value = "Date of Birth"
            oXL.Cells.Range("K3").ColumnWidth = 10
            oXL.Cells.Range("L3").Value = "Join Date"
            oXL.Cells.Range("L3").ColumnWidth = 10
            oXL.Cells.Range("M3").Value = "Date of Retirement"
            oXL.Cells.Range("M3").ColumnWidth = 10
            oXL.Cells.Range("N3").Value = "Basic Pay"
            oXL.Cells.Range("N3").ColumnWidth = 10
            oXL.Cells.Range("O3").Value = "Grade Pay"
            oXL.Cells.Range("O3").ColumnWidth = 10
            oXL.Cells.Range("P3").Value = "H.R.A."
            oXL.Cells.Range("P3").ColumnWidth = 10
            oXL.Cells.Range("Q3").Value = "PP/Extra"
            oXL.Cells.Range("Q3").ColumnWidth = 10
            oXL.Cells.Range("R3").Value = "C.C.C."
            oXL.Cells.Range("R3").ColumnWidth = 10
            oXL.Cells.Range("S3").Value = "Mngt. Contribution"
            oXL.Cells.Range("S3").ColumnWidth = 10
            oXL.Cells.Range("T3").Value = "G.P.F. Deduction"
            oXL.Cells.Range("T3").ColumnWidth = 10
            oXL.Cells.Range("U3").Value = "G.P.F. A/c No"
            oXL.Cells.Range("U3").ColumnWidth = 20
            oXL.Cells.Range("V3").Value = "Salary A/c No"
            oXL.Cells.Range("V3").ColumnWidth = 20
            oXL.Cells.Range("A3:V3").Font.Bold = True

            strCond = ""
            ' Each active filter appends an " And ..." fragment to strCond and a phrase to
            ' strfromdate. The fixed "Where Emp_ID>0" in the query gives every fragment a clause
            ' to attach to.
            If Trim(TabControl1.SelectedTab.Name) = "TabPage1" Then
                'Code for listing of salary
                'Setting Heading
                strfromdate = "Who have"

                If Trim(txtEmployeeIDFrom.Text) <> "" Then
                    ' Val reads the leading numeric part and Str formats it with a leading space
                    ' for positives. For example, "25" gives " And Emp_ID >= 25 ", so only numbers
                    ' reach the SQL text.
                    strCond &= " And Emp_ID >=" & Str(Val(txtEmployeeIDFrom.Text)) & " "
                    strfromdate &= " Employee ID >= " & Trim(txtEmployeeIDFrom.Text) & " "
                End If
                If Trim(txtEmployeeIDTo.Text) <> "" Then
                    strCond &= " And Emp_ID<=" & Str(Val(txtEmployeeIDTo.Text)) & " "
                    strfromdate &= " Employee ID <= " & Trim(txtEmployeeIDTo.Text) & " "
                End If
                If chkIsActive.Checked Then
                    strCond &= " And IsActive='Y' "
                End If
                If Trim(cmbCategory.Text) <> "All" Then
                    ' Category, designation, pay scale, city and state use positional "?" markers.
                    ' Their values are bound later in this same order: Category, Designation,
                    ' PayScale, City, State.
                    strCond &= " And Category=? "
                    strfromdate &= " Category  " & Trim(cmbCategory.Text)
                End If
                If Trim(cmbDesignation.Text) <> "All" Then
                    strCond &= " And Designation=? "
                    strfromdate &= " Designation  " & Trim(cmbDesignation.Text)
                End If

                If Trim(txtBasicPayFrom.Text) <> "" Then
                    strCond &= " And BasicPay >=" & Str(Val(txtBasicPayFrom.Text)) & " "
                    strfromdate &= " BasicPay >= " & Trim(txtBasicPayFrom.Text) & " "
                End If
                If Trim(txtBasicPayTo.Text) <> "" Then
                    strCond &= " And BasicPay<=" & Str(Val(txtBasicPayTo.Text)) & " "
                    strfromdate &= " BasicPay <= " & Trim(txtBasicPayTo.Text) & " "
                End If

                ' A picker counts only when its check box is ticked. The date goes into the SQL as
                ' the literal that MakeDateConstForDisp builds for the configured database
                ' environment.
                If dtDOJFrom.Checked Then
                    strCond &= " And DOJ >=" & CommonLibrary.MakeDateConstForDisp(dtDOJFrom.Value, CommonLibrary.G__DATABASE_ENV) & " "
                    strfromdate &= " Joining Date >= " & Trim(dtDOJFrom.Text) & " "
                End If
                If dtDOJTo.Checked Then
                    strCond &= " And DOJ <=" & CommonLibrary.MakeDateConstForDisp(dtDOJTo.Value, CommonLibrary.G__DATABASE_ENV) & " "
                    strfromdate &= " Joining Date <= " & Trim(dtDOJTo.Text) & " "
                End If

                If dtDORFrom.Checked Then
                    strCond &= " And DOR >=" & CommonLibrary.MakeDateConstForDisp(dtDORFrom.Value, CommonLibrary.G__DATABASE_ENV) & " "
                    strfromdate &= " Retirement Date >= " & Trim(dtDORFrom.Text) & " "
                End If
                If dtDORTo.Checked Then
                    strCond &= " And DOR <=" & CommonLibrary.MakeDateConstForDisp(dtDORTo.Value, CommonLibrary.G__DATABASE_ENV) & " "
                    strfromdate &= " Retirement Date <= " & Trim(dtDORTo.Text) & " "
                End If

                If Trim(cmbPayScale.Text) <> "" Then
                    strCond &= " And PayScale=? "
                    strfromdate &= " Pay Scale " & Trim(cmbPayScale.Text)
                End If

                If Trim(cmbCity.Text) <> "" Then
                    ' Without advanced search the city must match exactly. With it, CharIndex
                    ' returns the 1-based position of the text inside City, or 0 when absent, so
                    ' ">0" means "contains".
                    If Not chkAdvSearch.Checked Then
                        strCond &= " And City= ?"
                        strfromdate &= " belongs to city " & Trim(cmbCity.Text)
                    Else
                        strCond &= " And CharIndex(?,City)>0 "
                        strfromdate &= " belongs to city containing the word " & Trim(cmbCity.Text)
                    End If
                End If
                If Trim(cmbState.Text) <> "" Then
                    If Not chkAdvSearch.Checked Then
                        strCond &= " And State=? "
                        strfromdate &= " of state " & Trim(cmbState.Text)
                    Else
                        strCond &= " And CharIndex(?,State)>0 "
                        strfromdate &= " belongs to state containing the word " & Trim(cmbState.Text)
                    End If
                End If

                ' If no filter added a phrase, the sentence is just "Who have", and it is blanked
                ' so A2 stays empty.
                If Trim(strfromdate) = "Who have" Then
                    strfromdate = ""
                End If
                If Trim(strfromdate) = "Who have" Then
                    strfromdate = ""
                End If

                ' Appended last so the ORDER BY follows every WHERE fragment.
                strCond &= " Order By SeqNo"
            Else
                If Trim(TabControl1.SelectedTab.Name) = "TabPage2" Then
                    ' On the second tab no export is produced; Excel is quit without save prompts
                    ' before leaving.
                    cnDB.Close()
                    oXL.DisplayAlerts = False
                    oXL.Quit()
                    Exit Sub
                End If
            End If
            oXL.Cells.Range("A2").Value = strfromdate

            cmd = New OleDb.OleDbCommand("Select  Category,Designation,Emp_ID,Emp_Name,PayScale,Address,City,State,Contact_No1,Contact_No2,DOJ,BasicPay,GradePay,HRA,PP_Extra,GPF_PER,GPF_Ac_No,SalaryAcNo,DOB,DOR,CCC,MngtContribution From PS_Employee Where Emp_ID>0 " & strCond, cnDB)
            ' These conditions repeat the ones that added the markers, so the parameter count and
            ' order line up with the "?" positions. OleDb binds by position, not by the names
            ' given here.
            If Trim(cmbCategory.Text) <> "All" Then
                cmd.Parameters.Add(New OleDb.OleDbParameter("@Category", Trim(cmbCategory.Text)))
            End If
            If Trim(cmbDesignation.Text) <> "All" Then
                cmd.Parameters.Add(New OleDb.OleDbParameter("@Designation", Trim(cmbDesignation.Text)))
            End If

            If Trim(cmbPayScale.Text) <> "" Then
                cmd.Parameters.Add(New OleDb.OleDbParameter("@PayScale", Trim(cmbPayScale.Text)))
            End If
            If Trim(cmbCity.Text) <> "" Then
                cmd.Parameters.Add(New OleDb.OleDbParameter("@City", Trim(cmbCity.Text)))
            End If
            If Trim(cmbState.Text) <> "" Then
                cmd.Parameters.Add(New OleDb.OleDbParameter("@State", Trim(cmbState.Text)))
            End If

            rs = cmd.ExecuteReader

            'Rest of the data from row number 4
            rowcnt = 4
            ' Reader ordinals do not follow sheet columns. DOB (18), DOJ (10) and DOR (19) fill K,
            ' L and M; CCC (20) and MngtContribution (21) fill R and S; GPF_PER (15) fills T.
            ' Typed getters throw on NULL values, which ends in the Catch.
            Do While rs.Read
                oXL.Cells.Range("A" & Trim(rowcnt)).Value = Trim(rs.GetString(0))
                oXL.Cells.Range("B" & Trim(rowcnt)).Value = Trim(rs.GetString(1))
                ' GetInt64 requires Emp_ID to be read as a 64-bit integer; another numeric type
                ' would raise an invalid-cast error.
                oXL.Cells.Range("C" & Trim(rowcnt)).Value = rs.GetInt64(2)
                oXL.Cells.Range("D" & Trim(rowcnt)).Value = Trim(rs.GetString(3))
                oXL.Cells.Range("E" & Trim(rowcnt)).Value = Trim(rs.GetString(4))
                oXL.Cells.Range("F" & Trim(rowcnt)).Value = Trim(rs.GetString(5))
                oXL.Cells.Range("G" & Trim(rowcnt)).Value = Trim(rs.GetString(6))
                oXL.Cells.Range("H" & Trim(rowcnt)).Value = Trim(rs.GetString(7))
                oXL.Cells.Range("I" & Trim(rowcnt)).Value = Trim(rs.GetString(8))
                oXL.Cells.Range("J" & Trim(rowcnt)).Value = Trim(rs.GetString(9))
                oXL.Cells.Range("K" & Trim(rowcnt)).Value = Format(rs.GetDateTime(18), "dd-MMM-yyyy")
                oXL.Cells.Range("L" & Trim(rowcnt)).Value = Format(rs.GetDateTime(10), "dd-MMM-yyyy")
                oXL.Cells.Range("M" & Trim(rowcnt)).Value = Format(rs.GetDateTime(19), "dd-MMM-yyyy")
                oXL.Cells.Range("N" & Trim(rowcnt)).Value = rs.GetDouble(11)
                oXL.Cells.Range("O" & Trim(rowcnt)).Value = rs.GetDouble(12)
                oXL.Cells.Range("P" & Trim(rowcnt)).Value = rs.GetDouble(13)
                oXL.Cells.Range("Q" & Trim(rowcnt)).Value = rs.GetDouble(14)
                oXL.Cells.Range("R" & Trim(rowcnt)).Value = Trim(rs.GetDouble(20))
                oXL.Cells.Range("S" & Trim(rowcnt)).Value = Trim(rs.GetDouble(21))
                oXL.Cells.Range("T" & Trim(rowcnt)).Value = rs.GetDouble(15)
                oXL.Cells.Range("U" & Trim(rowcnt)).Value = Trim(rs.GetString(16))
                ' The leading apostrophe makes Excel store the account number as text, keeping
                ' leading zeros and avoiding numeric or exponent display.
                oXL.Cells.Range("V" & Trim(rowcnt)).Value = "'" & Trim(rs.GetString(17))
                rowcnt = rowcnt + 1

            Loop
            ' rowcnt is one past the last data row. With three employees it ends at 7, so borders
            ' cover A3:V6. With none it stays 4 and only the heading row A3:V3 is formatted.
            oXL.Cells.Range("A3:V" & Trim(rowcnt - 1)).Borders.LineStyle = 1
            oXL.Cells.Range("A3:V" & Trim(rowcnt - 1)).Font.Size = 10
            'end of rest of the data

            'Set Total Number of Entries
            oXL.Cells.Range("F" & Trim(rowcnt)).Value = "Total Members : " & Trim(rowcnt - 4)
            oXL.Cells.Range("F" & Trim(rowcnt)).Font.Bold = True
            oXL.Cells.Range("F" & Trim(rowcnt)).Font.Size = 10

            cmd = Nothing
            rs = Nothing

            'Make the Excel Work Visible
            oXL.Visible = True
            cnDB.Close()
            Catch ex As Exception
                ' Quits without prompts and rethrows, so the caller still sees the original error
                ' while no half-built Excel instance is left behind.
                oXL.DisplayAlerts = False
                oXL.Quit()
                Throw
            Finally
                cnDB.Close()
            End Try
        End If
    End Sub
End Class
