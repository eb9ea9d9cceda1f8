Option Strict Off
Option Explicit On

Imports CommonLibrary
Imports PayRollHeadsLib
Imports System.Data.OleDb
Imports BriraTo.DatabaseLibrary

Public Class frmDeveloperPanel
    Private DeveloperPass As String
    Private Sub frmDeveloperPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The developer password is rebuilt each time the form loads, from the sum of the current
        ' year, month and day numbers. Str puts a leading space before a positive number, so Trim
        ' is needed for the later comparisons, which are all against trimmed text.
        DeveloperPass = Trim(Str(Today.Year + Today.Month + Today.Day))
    End Sub

    ''' <summary>
    ''' Esc closes the form and Enter is turned into a Tab, so Enter moves focus to the next control
    ''' instead of acting on the focused one.
    ''' </summary>
    Private Sub frmDeveloperPanel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscII As Short = Asc(e.KeyChar)
        If KeyAscII = 27 Then
            Call ExitPoint()
        ElseIf KeyAscII = 13 Then
            ' SendKeys queues a Tab keystroke for the active window. The Enter character itself is
            ' still passed on below, because KeyAscII is not cleared.
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        ' The key code is written back unchanged. The Handled check below only suppresses the key
        ' when its code is 0, and nothing in this handler sets it to 0.
        e.KeyChar = Chr(KeyAscII)
        If KeyAscII = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every action on the panel first checks the typed password against DeveloperPass. On a
    ''' mismatch it shows a message and returns focus to the password box before anything runs.
    ''' </summary>
    Private Sub SaveData()
        If Not Trim(txtPassword.Text) = Trim(DeveloperPass) Then
            MsgBox("You are not authenticated.", MsgBoxStyle.Critical)
            txtPassword.Focus()
            Exit Sub
        End If
        ' The ticked options run one after another in this order, each through its own helper.
        ' There is no shared transaction across them, so a later failure does not undo an earlier
        ' option that already ran.
        If chkDeleteTransactionOfBill.CheckState = CheckState.Checked Then
            ClearBillTransaction()
        End If
        If chkDeletionOfEmployeeDetails.CheckState = CheckState.Checked Then
            ClearEmployeeDetails()
        End If
        If chkDeletionOfDesignation.CheckState = CheckState.Checked Then
            ClearEmployeeDesignation()
        End If
        If chkLockSoftware.CheckState = CheckState.Checked Then
            ' The lock option hands the text of the year box to SetEnvironment under the key
            ' "Trans_LT". No validation of that text is done here.
            SetEnvironment("Trans_LT", txtLockSoftwareYear.Text, "**", "")
        End If
        If chkResetPass.CheckState = CheckState.Checked Then
            ResetPass()
        End If
    End Sub
    ''' <summary>
    ''' Sets the ADMIN user's stored password to Encrypt_v1 of a fixed value inside a
    ''' single-statement transaction. Open is outside the Try, so a connection failure propagates to
    ''' the caller instead of reaching the rollback branch.
    ''' </summary>
    Private Sub ResetPass()
        Dim dbconnection = New OleDbConnection
        With dbconnection
            .ConnectionString = ConString
            .Open()
            Dim dbtransaction As OleDbTransaction
            dbtransaction = .BeginTransaction
            Try
                ' The encrypted value is concatenated into the SQL text rather than bound as a
                ' parameter. A single quote in the Encrypt_v1 output would therefore end the
                ' string literal early.
                Dim dbcommand As New OleDbCommand("Update P_User Set Password='" & Encrypt_v1("a") & "' Where U_ID='ADMIN'", dbconnection)
                dbcommand.Transaction = dbtransaction
                dbcommand.ExecuteNonQuery()
                dbtransaction.Commit()

                dbconnection.Close()
                MsgBox("Password Changed.")

            Catch e As Exception
                MsgBox(e.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                dbtransaction.Rollback()
                dbconnection.Close()
            End Try
        End With
    End Sub
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Call SaveData()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Call ExitPoint()
    End Sub

    Private Sub cmdStoreData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStoreData.Click
        ' This is the same password gate as SaveData, and it must pass before the workbook import
        ' starts.
        If Not Trim(txtPassword.Text) = Trim(DeveloperPass) Then
            MsgBox("You are not authenticated.", MsgBoxStyle.Critical)
            txtPassword.Focus()
            Exit Sub
        End If
        Call RestoreDataToDatabaseFromExcell()
    End Sub

    ''' <summary>
    ''' Imports employees from a fixed workbook in three passes over rows starting at row 4,
    ''' stopping at the first row whose column A is blank. The first pass checks the IDs, the second
    ''' checks every other field, and only then does the third insert all rows in one database
    ''' transaction. A failure in either check pass closes the workbook and returns before the
    ''' database is touched.
    ''' </summary>
    Private Sub RestoreDataToDatabaseFromExcell()
        Dim dbconnection = New OleDbConnection
        Dim xl As New Excel.Application
        ' xlApp keeps a second reference to the same Excel instance. The error paths set xl to
        ' Nothing, but the Finally block can still call Quit through xlApp.
        Dim xlApp As Excel.Application = xl
        Try
        ' All later reads go through xl.Cells, which refers to the active sheet of the workbook
        ' just opened. The data must therefore be on the sheet that is active when the file opens.
        xl.Workbooks.Open("C:\\EmployeeDetails.xls")
        With dbconnection
            Dim counterRow As Integer = 4
            ' An empty A4 means the sheet has no employees, and the import is refused.
            If Trim(xl.Cells.Range("A" & Trim(Str(counterRow))).Value) = "" Then
                MsgBox("No Any Employee IDs Exists.", MsgBoxStyle.Critical)
                xl.Workbooks.Close()
                xl = Nothing
                Exit Sub
            End If
            If Not IsValidNumber(xl.Cells.Range("A" & Trim(Str(counterRow))).Value) Then
                MsgBox("Wrong Employee ID at Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                xl.Workbooks.Close()
                xl = Nothing
                Exit Sub
            End If
            ' The first ID may be any nonzero number, and every later row must continue it by
            ' exactly one. For example, starting at 5 in row 4, row 5 must hold 6 and row 6 must
            ' hold 7. A row holding 8 instead of 7 fails with the row number 6.
            Dim empId As Integer = xl.Cells.Range("A" & Trim(Str(counterRow))).Value
            If empId = 0 Then
                MsgBox("Wrong Employee ID at Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                xl.Workbooks.Close()
                xl = Nothing
                Exit Sub
            End If
            counterRow += 1
            ' empId is advanced here so that it already holds the value expected in the next row
            ' when the loop compares it.
            empId += 1
            While Trim(xl.Cells.Range("A" & Trim(Str(counterRow))).Value) <> ""
                '' Check Validation
                If Not IsValidNumber(xl.Cells.Range("A" & Trim(Str(counterRow))).Value) Then
                    MsgBox("Wrong Employee ID at Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                Dim monEmpId As Integer = xl.Cells.Range("A" & Trim(Str(counterRow))).Value
                If empId <> monEmpId Then
                    MsgBox("Employee ID Must Be In Sequence at Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                empId += 1
                counterRow += 1
            End While
            ' The second pass restarts at row 4 and validates each remaining column, stopping at
            ' the first error with that row number. The limits checked here are 30 characters for
            ' the name, 35 for the address, 15 each for city, state and both contact numbers, and
            ' 20 for both account numbers.
            counterRow = 4
            While xl.Cells.Range("A" & Trim(Str(counterRow))).Value <> ""
                If xl.Cells.Range("B" & Trim(Str(counterRow))).Value = "" Then
                    MsgBox("Employee Name Should Not Be Blank At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Len(Trim(xl.Cells.Range("B" & Trim(Str(counterRow))).Value)) > 30 Then
                    MsgBox("Employee Name Must Be Maximum Of 30 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                ' The category must be exactly one of the two strings after trimming. Comparison
                ' is case-sensitive only if Option Compare is Binary, which is the default.
                If Not (Trim(xl.Cells.Range("C" & Trim(Str(counterRow))).Value) = "Teaching Staff" Or Trim(xl.Cells.Range("C" & Trim(Str(counterRow))).Value) = "None Teaching Staff") Then
                    MsgBox("Employee Category Should Be Teaching Staff or None Teaching Staff At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                ' The designation must already exist in PS_EmployeeDesignation. Designations
                ' therefore have to be created before the import is run.
                If Not IsExistStrValue("PS_EmployeeDesignation", "EmployeeDesignation", Trim(xl.Cells.Range("D" & Trim(Str(counterRow))).Value)) Then
                    MsgBox("Wrong Employee Designation At Row No. " & Str(counterRow) & " See The List of Designations From Menu 'Employee Details'->'Employee Designation Creation'", MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Len(Trim(xl.Cells.Range("F" & Trim(Str(counterRow))).Value)) > 35 Then
                    MsgBox("Address Must Be Maximum Of 35 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Len(Trim(xl.Cells.Range("G" & Trim(Str(counterRow))).Value)) > 15 Then
                    MsgBox("City Must Be Maximum Of 15 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Len(Trim(xl.Cells.Range("H" & Trim(Str(counterRow))).Value)) > 15 Then
                    MsgBox("State Must Be Maximum Of 15 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Len(Trim(xl.Cells.Range("I" & Trim(Str(counterRow))).Value)) > 15 Then
                    MsgBox("Contact No 1 Must Be Maximum Of 15 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Len(Trim(xl.Cells.Range("J" & Trim(Str(counterRow))).Value)) > 15 Then
                    MsgBox("Contact No 2 Must Be Maximum Of 15 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                ' The joining date in column K only has to pass IsValidDate here. It is converted
                ' to Date later, when the row is inserted.
                If Not IsValidDate(xl.Cells.Range("K" & Trim(Str(counterRow))).Value) Then
                    MsgBox("Wrong Joining Date At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                ' Basic pay, grade pay and HRA (columns L, M, N) must be numeric and nonzero.
                ' PP-Extra, GPF percent and GPF opening balance (O, Q, R) only need to be numeric,
                ' so zero is accepted for them.
                If IsValidDouble(xl.Cells.Range("L" & Trim(Str(counterRow))).Value) Then
                    If CDbl(Trim(xl.Cells.Range("L" & Trim(Str(counterRow))).Value)) = 0 Then
                        MsgBox("Basic Pay Must Not Be Zero At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                        xl.Workbooks.Close()
                        xl = Nothing
                        Exit Sub
                    End If
                Else
                    MsgBox("Wrong Basic Pay At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If IsValidDouble(xl.Cells.Range("M" & Trim(Str(counterRow))).Value) Then
                    If CDbl(Trim(xl.Cells.Range("M" & Trim(Str(counterRow))).Value)) = 0 Then
                        MsgBox("Grade Pay Must Not Be Zero At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                        xl.Workbooks.Close()
                        xl = Nothing
                        Exit Sub
                    End If
                Else
                    MsgBox("Wrong Grade Pay At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If IsValidDouble(xl.Cells.Range("N" & Trim(Str(counterRow))).Value) Then
                    If CDbl(Trim(xl.Cells.Range("N" & Trim(Str(counterRow))).Value)) = 0 Then
                        MsgBox("HRA Must Not Be Zero At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                        xl.Workbooks.Close()
                        xl = Nothing
                        Exit Sub
                    End If
                Else
                    MsgBox("Wrong HRA At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Not IsValidDouble(xl.Cells.Range("O" & Trim(Str(counterRow))).Value) Then
                    MsgBox("Wrong PP-Extra At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                ' Column E (pay scale) is never checked in this pass, but it is still read and
                ' inserted as PayScale.
                If Len(Trim(xl.Cells.Range("P" & Trim(Str(counterRow))).Value)) > 20 Then
                    MsgBox("Salary A/c Numner Must Be Maximum Of 20 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Not IsValidDouble(xl.Cells.Range("Q" & Trim(Str(counterRow))).Value) Then
                    MsgBox("Wrong G.P.F. Deduction % At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Not IsValidDouble(xl.Cells.Range("R" & Trim(Str(counterRow))).Value) Then
                    MsgBox("Wrong G.P.F. Opening Balance At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                If Len(Trim(xl.Cells.Range("S" & Trim(Str(counterRow))).Value)) > 20 Then
                    MsgBox("G.P.F A/c Numner Must Be Maximum Of 20 Characters Long At Row No. " & Str(counterRow), MsgBoxStyle.Critical)
                    xl.Workbooks.Close()
                    xl = Nothing
                    Exit Sub
                End If
                counterRow = counterRow + 1
            End While

            ''' Transaction begin '''
            .ConnectionString = ConString
            ' The connection is opened only after every row has passed validation, so a bad sheet
            ' never leaves a half-open transaction.
            .Open()
            Dim dbtransaction As OleDbTransaction
            dbtransaction = .BeginTransaction
            Try

                ' Each row becomes one INSERT on the shared transaction. If any insert fails, the
                ' Catch rolls back every row inserted so far, so the import is all-or-nothing.
                counterRow = 4
                While Trim(xl.Cells.Range("A" & Trim(Str(counterRow))).Value) <> ""
                    Dim Emp_ID As Int64 = Trim(xl.Cells.Range("A" & Trim(Str(counterRow))).Value)
                    Dim Emp_Name As String = Trim(xl.Cells.Range("B" & Trim(Str(counterRow))).Value)
                    Dim Category As String = Trim(xl.Cells.Range("C" & Trim(Str(counterRow))).Value)
                    Dim Designation As String = Trim(xl.Cells.Range("D" & Trim(Str(counterRow))).Value)
                    Dim PayScale As String = Trim(xl.Cells.Range("E" & Trim(Str(counterRow))).Value)
                    Dim Address As String = Trim(xl.Cells.Range("F" & Trim(Str(counterRow))).Value)
                    Dim City As String = Trim(xl.Cells.Range("G" & Trim(Str(counterRow))).Value)
                    Dim State As String = Trim(xl.Cells.Range("H" & Trim(Str(counterRow))).Value)
                    Dim Contact_No1 As String = Trim(xl.Cells.Range("I" & Trim(Str(counterRow))).Value)
                    Dim Contact_No2 As String = Trim(xl.Cells.Range("J" & Trim(Str(counterRow))).Value)
                    Dim basicPay As Double = Trim(xl.Cells.Range("L" & Trim(Str(counterRow))).Value)
                    Dim PP_Extra As Double = Trim(xl.Cells.Range("O" & Trim(Str(counterRow))).Value)
                    Dim GradePay As Double = Trim(xl.Cells.Range("M" & Trim(Str(counterRow))).Value)
                    Dim HRA As String = Trim(xl.Cells.Range("N" & Trim(Str(counterRow))).Value)
                    Dim DOJ As Date = Trim(xl.Cells.Range("K" & Trim(Str(counterRow))).Value)
                    ' SeqNo is taken from the same column A as Emp_ID, so imported employees are
                    ' ordered by their ID.
                    Dim SeqNo As Int64 = Trim(xl.Cells.Range("A" & Trim(Str(counterRow))).Value)
                    Dim IsActive As String = "Y"
                    Dim SalaryAcNo As String = Trim(xl.Cells.Range("P" & Trim(Str(counterRow))).Value)
                    Dim GPF_PER As Double = Trim(xl.Cells.Range("Q" & Trim(Str(counterRow))).Value)
                    Dim IsGPFApplicable As String = ""
                    ' GPF applicability is derived from the percentage. A value of 0 in column Q
                    ' gives "N", and any other number, including a negative one, gives "Y".
                    If GPF_PER = 0 Then
                        IsGPFApplicable = "N"
                    Else
                        IsGPFApplicable = "Y"
                    End If
                    Dim GPF_Op_Bal As Double = Trim(xl.Cells.Range("R" & Trim(Str(counterRow))).Value)
                    Dim GPF_Ac_No As String = Trim(xl.Cells.Range("S" & Trim(Str(counterRow))).Value)
                    ' Imported employees are always marked active and set to use the global DA,
                    ' with their own DA percentage set to 0.
                    Dim IsGlobalDA As String = "Y"
                    Dim DA_Percentage As Double = 0

                    ''' insert employee details '''
                    Dim dbcommand As New OleDbCommand("Insert Into PS_Employee (Emp_ID,Emp_Name,Category,Designation,PayScale,Address,City,State,Contact_No1,Contact_No2,SeqNo,BasicPay,PP_Extra,GradePay,HRA,DOJ,IsActive,SalaryAcNo,IsGPFApplicable,GPF_PER,GPF_Op_Bal,GPF_Ac_No,IsGlobalDA,DA_Percentage) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", dbconnection)
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", Emp_ID))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_Name", Emp_Name))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Category", Category))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Designation", Designation))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PayScale", PayScale))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Address", Address))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@City", City))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@State", State))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Contact_No1", Contact_No1))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Contact_No2", Contact_No2))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@SeqNo", SeqNo))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BasicPay", basicPay))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PP_Extra", PP_Extra))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GradePay", GradePay))
                    ' HRA was validated as a number but is held in a String, so it is bound as
                    ' text and left to the provider to convert.
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@HRA", HRA))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DOJ", DOJ))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsActive", IsActive))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@SalaryAcNo", SalaryAcNo))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsGPFApplicable", IsGPFApplicable))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPF_PER", GPF_PER))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPF_Op_Bal", GPF_Op_Bal))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@GPF_Ac_No", GPF_Ac_No))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@IsGlobalDA", IsGlobalDA))
                    dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DA_Percentage", DA_Percentage))

                    dbcommand.Transaction = dbtransaction
                    dbcommand.ExecuteNonQuery()
                    counterRow += 1
                End While

                dbtransaction.Commit()
                dbconnection.Close()
                xl.Workbooks.Close()
                xl = Nothing

            Catch e As Exception

                MsgBox(e.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                dbtransaction.Rollback()
                dbconnection.Close()
                xl.Workbooks.Close()
                xl = Nothing
                ' Exit Sub skips the success message, but the Finally block still quits Excel.
                Exit Sub
            End Try

            ' This message is reached only after Commit, so it confirms that every row was stored.
            MsgBox("Employee Details Are Stored Successfully.")

        End With
        Finally
            ' Finally runs on every exit from the Try, including the early Exit Sub calls in the
            ' validation passes, so Excel is quit after each import attempt.
            xlApp.Quit()
        End Try
    End Sub
    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecute.Click
        ' An empty command is ignored silently, before the password is even checked.
        If Trim(txtCommand.Text) = "" Then
            Exit Sub
        End If
        ' DeveloperPass was already trimmed when it was built in Load, so comparing against it
        ' without Trim gives the same result as the other gates.
        If Not Trim(txtPassword.Text) = DeveloperPass Then
            MsgBox("You are not authenticated.", MsgBoxStyle.Critical)
            txtPassword.Focus()
            Exit Sub
        End If
        Dim dbconnection = New OleDbConnection
        With dbconnection
            .ConnectionString = ConString
            .Open()
            Dim dbtransaction As OleDbTransaction
            dbtransaction = .BeginTransaction
            Try
                ' The typed text is run as one non-query statement inside a transaction and
                ' committed at once. A statement that raises an error is rolled back, and the
                ' provider's message is shown.
                Dim dbcommand As New OleDbCommand(Trim(txtCommand.Text), dbconnection)
                dbcommand.Transaction = dbtransaction
                dbcommand.ExecuteNonQuery()
                dbtransaction.Commit()
                dbconnection.Close()
                MsgBox("Data Changed.")
            Catch ex As Exception

                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                dbtransaction.Rollback()
                dbconnection.Close()
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Applies SQL statements from DataUpdater.int in the application folder, all inside one
    ''' transaction. After a successful commit the file is emptied so the same statements are not
    ''' applied again. This button does not check the developer password.
    ''' </summary>
    Private Sub cmdDataUpdater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataUpdater.Click
        Dim dbconnection = New OleDbConnection
        With dbconnection
            .ConnectionString = ConString
            .Open()
            Dim dbtransaction As OleDbTransaction
            dbtransaction = .BeginTransaction
            Try
                Dim Sql As String = "                                      "
                ' FreeFile returns an unused file number for the legacy FileOpen/Input API.
                Dim fn As Short = FreeFile
                Dim applied As Boolean = False
                FileOpen(fn, My.Application.Info.DirectoryPath & "\DataUpdater.int", OpenMode.Input)
                Try
                    While True
                        ' Input reads one delimited field per call. A statement that contains
                        ' commas must be enclosed in double quotes in the file, or it is split
                        ' into several pieces, each executed separately.
                        Input(fn, Sql)
                        ' A field reading End (after trimming) marks the end of the statement
                        ' list. Reaching the end of the file without it makes Input throw, so the
                        ' whole batch is rolled back.
                        If Trim(Sql) = "End" Then
                            Exit While
                        Else
                            Dim dbcommand As New OleDbCommand(Sql, dbconnection)
                            dbcommand.Transaction = dbtransaction
                            dbcommand.ExecuteNonQuery()
                            dbcommand = Nothing
                        End If
                    End While
                    dbtransaction.Commit()
                    applied = True
                    dbconnection.Close()
                    MsgBox("Database Updation Is Successful.", MsgBoxStyle.Information)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                    dbtransaction.Rollback()
                    dbconnection.Close()
                End Try
                FileClose(fn)
                ' The file is truncated only when the commit succeeded. Opening it for Output and
                ' closing it leaves it empty, so a failed batch stays in the file to be retried.
                If applied Then
                    fn = FreeFile()
                    FileOpen(fn, My.Application.Info.DirectoryPath & "\DataUpdater.int", OpenMode.Output)
                    FileClose(fn)
                End If
            Catch ex As Exception
                ' Errors outside the inner Try, such as a missing or unreadable DataUpdater.int,
                ' end the whole application through End after this message.
                MsgBox("Error in reading DataUpdater file.", vbCritical)
                End
            End Try
            dbconnection.Close()
            ' The form closes after the update attempt, whether it succeeded or not.
            Me.Close()
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This is the same password gate as the other actions, guarding the retirement-date
        ' recalculation.
        If Not Trim(txtPassword.Text) = Trim(DeveloperPass) Then
            MsgBox("You are not authenticated.", MsgBoxStyle.Critical)
            txtPassword.Focus()
            Exit Sub
        End If
        Call SetDefaultRetirementDt()
    End Sub

    ''' <summary>
    ''' Recomputes the retirement date of every employee that has rows in PS_PayRule_Employee.
    ''' Teaching staff get their date of birth plus 62 years, all others plus 60 years, and one day
    ''' is then subtracted in both cases. Each update runs on its own without a transaction, so rows
    ''' updated before an error keep their new value.
    ''' </summary>
    Sub SetDefaultRetirementDt()
        Dim Category As String = ""
        Dim dobDate As Date
        Dim dorDate As Date
        Dim dbconnection = New OleDbConnection
        With dbconnection
            .ConnectionString = ConString
            .open()
            ' The reader columns are read by ordinal: 0 is DOB, 1 is Category and 2 is Emp_ID.
            ' Changing the select list order requires changing the Get calls below to match.
            Dim dbcommand As New OleDbCommand("Select DOB,Category,Emp_ID From PS_Employee Where Emp_ID IN(Select Emp_ID From PS_PayRule_Employee)", dbconnection)
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            Dim empId As Integer
            Dim strDorDate As String
            While dbReader.Read
                ' GetInt64 requires Emp_ID to be stored as a 64-bit integer. The value is then
                ' narrowed into an Integer, and that conversion throws if the ID does not fit.
                empId = dbReader.GetInt64(2)
                ' A null DOB makes GetDateTime throw here, outside the inner Try. The exception
                ' leaves this method and stops the loop.
                dobDate = dbReader.GetDateTime(0)
                Category = dbReader.GetString(1)
                If Trim(Category) = "Teaching Staff" Then
                    dorDate = dobDate.AddYears(62)
                    ' Subtracting one day makes someone born on the 1st retire on the last day of
                    ' the previous month. For a 29 February birth, AddYears first lands on 28
                    ' February in a non-leap year, and the result is then 27 February.
                    dorDate = dorDate.AddDays(-1)
                Else
                    dorDate = dobDate.AddYears(60)
                    dorDate = dorDate.AddDays(-1)
                End If
                Try
                    ' DOR is written as text of the form day-monthname-year, using GetMonthName.
                    ' For example, the 9th of a month is written as 9, a dash, the month name, a
                    ' dash and the year, with no leading zero.
                    strDorDate = "" & dorDate.Day & "-" & GetMonthName(dorDate.Month) & "-" & dorDate.Year
                    Dim dbcommand1 As New OleDbCommand("Update PS_Employee Set DOR=? Where Emp_ID=?", dbconnection)
                    dbcommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DOR", strDorDate))
                    dbcommand1.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", empId))
                    dbcommand1.ExecuteNonQuery()
                    dbcommand1 = Nothing
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            End While
            dbcommand = Nothing
            dbReader = Nothing
            .Close()
            MsgBox("Database Updation Is Successful.", MsgBoxStyle.Information)
        End With

    End Sub

    ''' <summary>
    ''' For every employee marked as NPS applicable, this walks each month from their first to their
    ''' last pay bill. For each month it stores basic pay plus the pay-band amount and the DA amount
    ''' into NPS_PreDetails. Each helper call opens its own connection.
    ''' </summary>
    Private Sub cmdPreeNPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreeNPS.Click
        Dim dbconnection = New OleDbConnection
        With dbconnection
            .ConnectionString = ConString
            .open()
            Dim dbcommand As New OleDbCommand("Select Emp_ID From PS_Employee Where IsNPSApplicable='Y'", dbconnection)
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            While dbReader.Read
                Dim mon As Integer
                Dim yr As Integer
                Dim monTo As Integer
                Dim yrTo As Integer
                ' The two helpers are given mon/yr and monTo/yrTo, and those variables are then
                ' used as the month and year of the first and last bills. If they come back as 0,
                ' the Date constructor below throws.
                Get_Month_Year_OfFirstPayBill(mon, yr, dbReader.GetInt64(0))
                Get_Month_Year_OfLastPayBill(monTo, yrTo, dbReader.GetInt64(0))
                Dim d As New Date(yr, mon, 1)
                ' The end date is set to the 15th while the loop date is always the 1st, so the
                ' last bill month is included. For example, with a first bill in month 3 and a
                ' last bill in month 5, the loop covers the 1st of months 3, 4 and 5, and stops
                ' when the 1st of month 6 passes the 15th of month 5.
                Dim dto As New Date(yrTo, monTo, 15)
                While d <= dto
                    Dim bP As Double
                    bP = GetOldBasic(dbReader.GetInt64(0), d.Year, d.Month)
                    ' GetOldGradePay reads the 'Pay Band [v1001]' head, so bP is basic pay plus
                    ' the pay-band amount for that month. Both lookups return 0 when no bill row
                    ' exists.
                    bP = bP + GetOldGradePay(dbReader.GetInt64(0), d.Year, d.Month)
                    Dim DAAmt As Double
                    DAAmt = GetOldDAAmount(dbReader.GetInt64(0), d.Year, d.Month)
                    UpdatePreNPSDeils(dbReader.GetInt64(0), d.Year, d.Month, bP, DAAmt)
                    d = d.AddMonths(1)
                End While
            End While
            dbcommand = Nothing
            dbReader = Nothing
            .Close()
            MsgBox("Database Updation Is Successful.", MsgBoxStyle.Information)
        End With
    End Sub
    ''' <summary>
    ''' Upserts one employee-month row in NPS_PreDetails. If the row already exists, only BasicPay
    ''' and DA are overwritten and PaidWithBillId is kept. A new row is inserted with an empty
    ''' PaidWithBillId.
    ''' </summary>
    Sub UpdatePreNPSDeils(ByVal empId As Int64, ByVal forYear As Integer, ByVal foMon As Integer, ByVal basicPay As Double, ByVal DAAmt As Double)
        Dim dbconnection = New OleDbConnection
        With dbconnection
            .ConnectionString = ConString
            .open()
            ' The existence check uses its own connection, separate from the one opened here. The
            ' check and the write are not in one transaction.
            If isExistPreNPSTetails(empId, forYear, foMon) = "Y" Then
                ' The parameters are bound by position, so they are added in the same order as the
                ' ? marks: the two SET values first, then the three keys.
                Dim dbcommand As New OleDbCommand("Update NPS_PreDetails Set BasicPay=?,DA=? Where EmpId=? And BalMon=? And BalYear=?", dbconnection)
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BasicPay", basicPay))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DA", DAAmt))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpId", empId))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BalMon", foMon))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BalYear", forYear))
                dbcommand.ExecuteNonQuery()
            Else
                Dim dbcommand As New OleDbCommand("Insert Into NPS_PreDetails (EmpId,BalMon,BalYear,BasicPay,DA,PaidWithBillId) Values(?,?,?,?,?,?)", dbconnection)
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpId", empId))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BalMon", foMon))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BalYear", forYear))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BasicPay", basicPay))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@DA", DAAmt))
                dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@PaidWithBillId", ""))
                dbcommand.ExecuteNonQuery()
            End If
            .Close()
        End With
    End Sub
    ''' <summary>
    ''' Returns "Y" if at least one NPS_PreDetails row matches the employee, month and year, and "N"
    ''' otherwise. The selected columns themselves are never read.
    ''' </summary>
    Function isExistPreNPSTetails(ByVal empId As Int64, ByVal forYear As Integer, ByVal foMon As Integer) As String
        Dim dbconnection = New OleDbConnection
        Dim state As String = "N"
        With dbconnection
            .ConnectionString = ConString
            .open()
            Dim dbcommand As New OleDbCommand("Select BasicPay,DA,PaidWithBillId From NPS_PreDetails Where EmpId=? And BalMon=? And BalYear=?", dbconnection)
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@EmpId", empId))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BalMon", foMon))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@BalYear", forYear))
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            If dbReader.Read Then
                state = "Y"
            End If
            dbcommand = Nothing
            dbReader = Nothing
            isExistPreNPSTetails = state
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Returns the PayAmt of the first 'Basic Pay [v1001]' row for that employee, year and month,
    ''' or 0 when there is none. The keys are passed as trimmed strings, so the provider converts
    ''' them to the column types. GetDouble requires PayAmt to be stored as a double.
    ''' </summary>
    Function GetOldBasic(ByVal empId As Int64, ByVal forYear As Integer, ByVal foMon As Integer) As Double
        Dim dbconnection = New OleDbConnection
        Dim basic As Double = 0
        With dbconnection
            .ConnectionString = ConString
            .open()
            Dim dbcommand As New OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead='Basic Pay [v1001]'", dbconnection)
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", Trim(empId)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", Trim(forYear)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", Trim(foMon)))
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            If dbReader.Read Then
                basic = dbReader.GetDouble(0)
            End If
            dbcommand = Nothing
            dbReader = Nothing
            GetOldBasic = basic
            .Close()
        End With
    End Function
    ''' <summary>
    ''' This queries the same 'Pay Band [v1001]' head as GetOldPayBand, so the two functions return
    ''' the same amount for a given employee and month.
    ''' </summary>
    Function GetOldGradePay(ByVal empId As Int64, ByVal forYear As Integer, ByVal foMon As Integer) As Double
        Dim dbconnection = New OleDbConnection
        Dim gradePay As Double = 0
        With dbconnection
            .ConnectionString = ConString
            .open()
            Dim dbcommand As New OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead='Pay Band [v1001]'", dbconnection)
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", Trim(empId)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", Trim(forYear)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", Trim(foMon)))
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            If dbReader.Read Then
                gradePay = dbReader.GetDouble(0)
            End If
            dbcommand = Nothing
            dbReader = Nothing
            GetOldGradePay = gradePay
            .Close()
        End With
    End Function
    ''' <summary>
    ''' Prefers the DA amount stored on the month's bill. When that is missing or 0, it rebuilds the
    ''' amount as (basic + pay band) times the stored DA percent divided by 100. For example, basic
    ''' 10000, pay band 4000 and 50 percent give 7000.
    ''' </summary>
    Function GetOldDAAmount(ByVal empId As Int64, ByVal forYear As Integer, ByVal foMon As Integer) As Double

        Dim dbconnection = New OleDbConnection
        Dim DA As Double = 0
        Dim DAPer As Double = 0
        Dim pay_Band As Double = 0
        Dim Basic_Pay As Double = 0
        With dbconnection
            .ConnectionString = ConString
            .open()
            Dim dbcommand As New OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead='DA [v1001]'", dbconnection)
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", Trim(empId)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", Trim(forYear)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", Trim(foMon)))
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            If dbReader.Read Then
                DA = dbReader.GetDouble(0)
            End If
            dbcommand = Nothing
            dbReader = Nothing
            ' A stored DA of exactly 0 is treated the same as no row at all, and so triggers the
            ' recomputation.
            If DA = 0 Then
                DAPer = GetOldDAPer(empId, forYear, foMon)
                pay_Band = GetOldPayBand(empId, forYear, foMon)
                Basic_Pay = GetOldBasic(empId, forYear, foMon)
                ' If no DA percent row exists either, DAPer stays 0 and the computed DA is 0.
                DA = ((Basic_Pay + pay_Band) * DAPer) / 100
            End If
            GetOldDAAmount = DA
            .Close()
        End With
    End Function

    ''' <summary>
    ''' The DA percentage is kept in the PayAmt column under its own 'DA Percent [v1001]' head. This
    ''' returns it, or 0 when the month has no such row.
    ''' </summary>
    Function GetOldDAPer(ByVal empId As Int64, ByVal forYear As Integer, ByVal foMon As Integer) As Double
        Dim dbconnection = New OleDbConnection
        Dim DAPer As Double = 0
        With dbconnection
            .ConnectionString = ConString
            .open()
            Dim dbcommand As New OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead='DA Percent [v1001]'", dbconnection)
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", Trim(empId)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", Trim(forYear)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", Trim(foMon)))
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            If dbReader.Read Then
                DAPer = dbReader.GetDouble(0)
            End If
            dbcommand = Nothing
            dbReader = Nothing
            GetOldDAPer = DAPer
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Returns the 'Pay Band [v1001]' amount for the month, or 0 when there is no row.
    ''' GetOldDAAmount uses it as part of the base on which the DA percent is applied.
    ''' </summary>
    Function GetOldPayBand(ByVal empId As Int64, ByVal forYear As Integer, ByVal foMon As Integer) As Double
        Dim dbconnection = New OleDbConnection
        Dim pB As Double = 0
        With dbconnection
            .ConnectionString = ConString
            .open()
            Dim dbcommand As New OleDbCommand("Select PayAmt From PS_PayBillDetails Where Emp_ID=? And P_Year=? And P_Mon=? And PayHead='Pay Band [v1001]'", dbconnection)
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@Emp_ID", Trim(empId)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Year", Trim(forYear)))
            dbcommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@P_Mon", Trim(foMon)))
            Dim dbReader As OleDbDataReader = dbcommand.ExecuteReader
            If dbReader.Read Then
                pB = dbReader.GetDouble(0)
            End If
            dbcommand = Nothing
            dbReader = Nothing
            GetOldPayBand = pB
            .Close()
        End With
    End Function
End Class
