Imports System.Data.OleDb
Imports System.Math
Imports BriraTo.CommonLibrary
Imports BriraTo.PayRollHeadsLib
''' <summary>
''' Keeps the shared OleDb connection state and provides helpers that read and write the payroll
''' database. Most helpers open their own connection from ConString, run one query or transaction,
''' and close it again. OpenConnection must run first. It loads ConString from a text file in the
''' application folder, or asks the user to build one and saves it, then opens G__CONNECTION and
''' derives MasterDatabaseConString. The other routines cover settings tables, user permission
''' checks, bulk clearing of bill and employee tables, monthly pay history snapshots and retirement
''' notices. Write routines report failure in message boxes and return 0/1 or nothing; they do not
''' throw.
''' </summary>
Module DatabaseLibrary
    ''' <summary>
    ''' Shared connection that OpenConnection opens and leaves open. It is declared without a type,
    ''' so it is late-bound Object.
    ''' </summary>
    Public G__CONNECTION = New System.Data.OleDb.OleDbConnection()
    ''' <summary>
    ''' Gets the same connection string as G__CONNECTION but is not opened here.
    ''' </summary>
    Public G__CONNECTIONtmp = New System.Data.OleDb.OleDbConnection()
    Public G__DATABASENAME As String
    Public Function OpenConnection() As Boolean
        ' Fixed values set before connecting, for other code to read.
        G__DATABASENAME = "IntactPayRoll_v1"
        G__DATABASE_ENV = 2

        ' The file is read here and read again on the next line. Only the second result decides
        ' whether the user is prompted.
        Call SetConnectionString()
        Try
            ' If the file can't be read, the user is prompted for a connection. The prompt's
            ' result is ignored: if no string was saved, ConString keeps its old value and the
            ' Open below fails into the catch.
            If SetConnectionString() <> True Then ReSetConnectionString()
            G__CONNECTION.ConnectionString = ConString
            G__CONNECTIONtmp.ConnectionString = ConString
            G__CONNECTION.Open()
            ' Runs only after the main connection has opened, so the Master string is built from a
            ' string that has already worked.
            Call MakeConnectionStringForMasterDatabase(ConString)
            Return True
        Catch ex As Exception
            ' On any failure the shared connection is closed and the caller gets False.
            G__CONNECTION.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' ConString is read by every helper below. MasterDatabaseConString is the same string with the
    ''' catalog replaced by Master.
    ''' </summary>
    Public ConString, MasterDatabaseConString As String
    ''' <summary>
    ''' Reads only the first line of ConnectionString.Txt beside the executable and makes it
    ''' ConString. On any error it shows a message, leaves ConString unchanged and returns False.
    ''' </summary>
    Public Function SetConnectionString() As Boolean
        Dim ins As Short
        Dim str As String
        Dim boolReturn As Boolean = False
        Try
            str = ""
            ' ins stays 0 until FreeFile succeeds, and the handler checks that before closing.
            ins = FreeFile()
            FileOpen(ins, My.Application.Info.DirectoryPath & "\ConnectionString.Txt", OpenMode.Input)
            str = LineInput(ins)
            FileClose(ins)
            ConString = str
            boolReturn = True
        Catch ex As Exception
            MsgBox("Geting Database Connection Error...", MsgBoxStyle.Critical)
            If ins <> 0 Then FileClose(ins)
        End Try
        Return (boolReturn)
    End Function
    ''' <summary>
    ''' Shows the OLE DB Data Link dialog and test-opens the connection it returns. On success it
    ''' overwrites ConnectionString.Txt with that string as a single line, so the next
    ''' SetConnectionString finds it, and sets ConString. Any failure, including one raised by the
    ''' dialog, shows an error and returns False.
    ''' </summary>
    Public Function ReSetConnectionString() As Boolean
        Dim objDataLinks As New MSDASC.DataLinks
        Dim oledbCon As New OleDb.OleDbConnection
        Dim ins As Short
        Dim tConnection As ADODB.Connection
        Dim boolReturn As Boolean = False
        tConnection = New ADODB.Connection
        Try
            tConnection = objDataLinks.PromptNew
            oledbCon.ConnectionString = tConnection.ConnectionString
            oledbCon.Open()
            ' The file is written only after a live open proves the string works, so a bad choice
            ' never replaces the saved one.
            If oledbCon.State = ConnectionState.Open Then
                Dim connectionString As String
                MsgBox("Connection Successful.", MsgBoxStyle.Information)
                connectionString = oledbCon.ConnectionString
                ins = FreeFile()
                FileOpen(ins, My.Application.Info.DirectoryPath & "\ConnectionString.Txt", OpenMode.Output)
                PrintLine(ins, connectionString)
                FileClose(ins)
                ConString = connectionString
                boolReturn = True
            End If
        Catch ex As Exception
            MsgBox("Connection Error...", MsgBoxStyle.Critical)
        End Try
        ' The test connection is closed whether or not the attempt succeeded.
        oledbCon.Close()
        Return (boolReturn)
    End Function
    ''' <summary>
    ''' Splices "Master" in as the catalog value. For "Provider=P;Initial Catalog=Pay;Data
    ''' Source=SRV", str1 runs through "Catalog=" and str2 is "Data Source=SRV", giving
    ''' "Provider=P;Initial Catalog=Master;Data Source=SRV". The split needs "Catalog=" to come
    ''' before ";Data Source=", with the exact case. Any keys between the catalog value and Data
    ''' Source are dropped.
    ''' </summary>
    Private Sub MakeConnectionStringForMasterDatabase(ByVal cString As String)
        Dim iPos As Integer
        Dim str1, str2 As String
        str1 = ""
        str2 = ""
        iPos = InStr(1, cString, "Catalog=", CompareMethod.Binary)
        str1 = Left(cString, iPos + 7)
        iPos = InStr(1, cString, ";Data Source=", CompareMethod.Binary)
        str2 = Right(cString, Len(cString) - iPos)
        MasterDatabaseConString = str1 & "Master" & ";" & str2
    End Sub
    ''' <summary>
    ''' Returns True only when the Allowed value in the user's row for this service is 1. With no
    ''' row, ExecuteScalar gives Nothing, which converts to 0, so the result is False. A value that
    ''' can't convert to Byte is caught and also gives False. A failed Open happens before the Try
    ''' and reaches the caller.
    ''' </summary>
    Public Function CheckAuthentication(ByVal ServiceNo As Int16, ByVal UserID As String) As Boolean
        Dim intAllowed As Byte
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        odjCon.ConnectionString = ConString
        odjCon.open()
        ' The service number is placed into the SQL text. The user ID is bound to the single ?
        ' placeholder; OleDb binds by position, not by the parameter name.
        odjCmd = New OleDbCommand("Select Allowed From P_ServiceAuthentication Where U_ID=? And ServiceNo=" & ServiceNo & " ", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@U_ID", Trim(UserID)))
        Try
            intAllowed = odjCmd.ExecuteScalar
            If intAllowed = 1 Then
                CheckAuthentication = True
            Else
                CheckAuthentication = False
            End If
        Catch ex As Exception
            CheckAuthentication = False
        End Try
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Loads six permission flags for the current user on one service. All flags start as "Y", and
    ''' the ADMIN user keeps them without any query. Any other user gets the trimmed values from
    ''' their matching row, or "N" for every flag when no row exists.
    ''' </summary>
    Public Class PermissionOnCCC
        Public AddNew, Modify, Delete, Display, Print, PrintDuplicate As String
        Sub New(ByVal ServiceNo As Short)
            AddNew = "Y"
            Modify = "Y"
            Delete = "Y"
            Display = "Y"
            Print = "Y"
            PrintDuplicate = "Y"
            Dim odjCmd As OleDbCommand
            Dim odjRd As OleDbDataReader
            Dim odjCon = New System.Data.OleDb.OleDbConnection
            If Trim(G__CURRENT_UID) <> "ADMIN" Then
                odjCon.ConnectionString = ConString
                odjCon.Open()
                ' The column order here must match the GetString indexes 0 to 5 below. A NULL in
                ' any of these columns makes GetString throw out of the constructor.
                odjCmd = New OleDbCommand("Select AddNew,Mod,Del,Disp,Prn,PrnDupt From P_ServiceAuthentication Where ServiceNo=" & ServiceNo & " And U_ID=? ", odjCon)
                odjCmd.Parameters.Add(New OleDbParameter("@U_ID", Trim(G__CURRENT_UID)))
                odjRd = odjCmd.ExecuteReader
                If odjRd.Read Then
                    AddNew = Trim(odjRd.GetString(0))
                    Modify = Trim(odjRd.GetString(1))
                    Delete = Trim(odjRd.GetString(2))
                    Display = Trim(odjRd.GetString(3))
                    Print = Trim(odjRd.GetString(4))
                    PrintDuplicate = Trim(odjRd.GetString(5))
                Else
                    AddNew = "N"
                    Modify = "N"
                    Delete = "N"
                    Display = "N"
                    Print = "N"
                    PrintDuplicate = "N"
                End If
                odjCmd = Nothing
                odjRd = Nothing
                odjCon.Close()
            End If
        End Sub
    End Class
    ''' <summary>
    ''' Table and field names are placed into the SQL text, so they must be valid identifiers
    ''' supplied by code. Only the value is bound. The result is True when the first returned value,
    ''' trimmed, equals the trimmed Value. With no row, Trim(Nothing) is "", so searching for an
    ''' empty or blank Value returns True.
    ''' </summary>
    Public Function IsExistStrValue(ByVal TableName As String, ByVal FieldName As String, ByVal Value As String) As Boolean
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select " & FieldName & " From " & TableName & " Where " & FieldName & "=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@Value", Trim(Value)))
        If Trim(odjCmd.ExecuteScalar) = Trim(Value) Then
            IsExistStrValue = True
        Else
            IsExistStrValue = False
        End If
        odjCmd = Nothing
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Same check for numeric columns, with the number placed into the SQL text. With no row,
    ''' ExecuteScalar gives Nothing, which compares equal to 0, so searching for 0 returns True even
    ''' when nothing matches.
    ''' </summary>
    Public Function IsExistIntValue(ByVal TableName As String, ByVal FieldName As String, ByVal Value As Integer) As Boolean
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select " & FieldName & " From " & TableName & " Where " & FieldName & "=" & Value & " ", odjCon)
        If (odjCmd.ExecuteScalar = Value) Then
            IsExistIntValue = True
        Else
            IsExistIntValue = False
        End If
        odjCmd = Nothing
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Condition is placed into the WHERE clause as written. The caller must quote and escape any
    ''' literals, as SetPrintSetupEnvironment does by doubling single quotes. The result is True
    ''' when at least one row matches.
    ''' </summary>
    Public Function IsAnyRecord(ByVal TableName As String, ByVal Condition As String) As Boolean
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjRd As OleDbDataReader
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select * From " & TableName & " Where " & Condition & " ", odjCon)
        odjRd = odjCmd.ExecuteReader
        If odjRd.Read Then
            IsAnyRecord = True
        Else
            IsAnyRecord = False
        End If
        odjCmd = Nothing
        odjRd = Nothing
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Reads a setting by name and owner. Callers that leave out U_ID read the row stored under
    ''' "**". A missing row gives "". Values that SetEnvironment encrypts come back still encrypted.
    ''' </summary>
    Public Function GetEnvironment(ByVal FieldName As String, Optional ByVal U_ID As String = "**") As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail=? And U_ID=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@FieldDetail", Trim(FieldName)))
        odjCmd.Parameters.Add(New OleDbParameter("@U_ID", Trim(U_ID)))
        strReturn = Trim(odjCmd.ExecuteScalar)
        odjCmd = Nothing

        GetEnvironment = (strReturn)
        odjCon.close()
    End Function
    ''' <summary>
    ''' Updates an existing setting row and, after commit, mirrors some settings into globals. A
    ''' missing row is not created: the update affects no rows and the function still returns 1. It
    ''' returns 0 after a rollback.
    ''' </summary>
    Public Function SetEnvironment(ByVal FieldName As String, ByVal FieldValue As String, Optional ByVal U_ID As String = "**", Optional ByVal AdditionalInfo As String = "") As Byte
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjTrans As OleDbTransaction
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjTrans = odjCon.BeginTransaction
        ' The comparison runs inside Trim, so the name must match exactly, spaces included. The
        ' Boolean passes through Trim as the text "True" or "False" and converts back for the If.
        If Trim(FieldName = "Admin_Lock_Date") Then
            ' These three settings are stored encrypted with Encrypt_v1, so FieldValue holds the
            ' encrypted text from here on.
            FieldValue = Encrypt_v1(FieldValue)
        ElseIf Trim(FieldName = "Cur_Session") Then
            FieldValue = Encrypt_v1(FieldValue)
        ElseIf Trim(FieldName = "Trans_LT") Then
            FieldValue = Encrypt_v1(FieldValue)
        End If
        Try
            odjCmd = New OleDbCommand("Update P_EnvironmentSetup Set FieldValue=? Where U_ID=? And FieldDetail=?", odjCon)
            odjCmd.Parameters.Add(New OleDbParameter("@FieldValue", Trim(FieldValue)))
            odjCmd.Parameters.Add(New OleDbParameter("@U_ID", Trim(U_ID)))
            odjCmd.Parameters.Add(New OleDbParameter("@FieldDetail", Trim(FieldName)))
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()
            odjTrans.Commit()
        Catch Ex As Exception
            MsgBox(Ex.Message)
            MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
            ' On failure nothing is committed and no global is changed, because the return happens
            ' before the mirroring block.
            odjTrans.Rollback()
            SetEnvironment = 0
            odjCon.close()
            Exit Function
        End Try
        ' Copies the committed value into the matching global so the running application sees it
        ' without reading the table again. Cur_Session and Trans_LT are stored but not mirrored
        ' here.
        If Trim(FieldName = "Cur_Date") Then
            G__CUR_DATE = FieldValue
            ' The main menu's date label is refreshed as soon as the working date changes.
            frmMenu.lblDate.Text = "Today is:" & "[" & Format(G__CUR_DATE, "dd-MMM-yyyy") & "]"
        ElseIf Trim(FieldName = "Admin_Lock_Date") Then
            ' FieldValue was encrypted above, so it is decrypted back before it goes into the
            ' global.
            G__ADMIN_LOCK_DATE = Decrypt_v1(FieldValue)
        ElseIf Trim(FieldName = "ShowPrintPrev") Then
            G__SHOWPRINTPREVIEW = Trim(FieldValue)
        ElseIf Trim(FieldName = "ShowCoverPage") Then
            G__SHOWCOVERPAGE = Trim(FieldValue)
        ElseIf Trim(FieldName = "Cur_Date_Policy") Then
            G__CUR_DATE_POLICY = Trim(FieldValue)
        ElseIf Trim(FieldName = "VoucherDtPolicy") Then
            G__VOUCHER_DATE_POLICY = Trim(FieldValue)
        ElseIf Trim(FieldName = "VoucherNoPolicy") Then
            G__VOUCHER_NUMBER_POLICY = Trim(FieldValue)
        ElseIf Trim(FieldName = "DA_Percentage") Then
            G__DAPERCENT = Trim(FieldValue)
        End If
        SetEnvironment = 1
        odjCon.close()
    End Function
    ''' <summary>
    ''' Reads from P_ManualDataSetting by FieldID alone. A missing row gives "".
    ''' </summary>
    Public Function GetManualData(ByVal FieldName As String) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select FieldValue From P_ManualDataSetting Where FieldID=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@FieldID", Trim(FieldName)))
        strReturn = Trim(odjCmd.ExecuteScalar)
        odjCmd = Nothing
        GetManualData = (strReturn)
        odjCon.close()
    End Function
    ''' <summary>
    ''' Inserts or updates one print setting keyed by SetupFor and FieldDetail. The existence check
    ''' runs through IsAnyRecord on its own connection, before this transaction begins. Its quotes
    ''' are doubled by hand, so a name such as O'Neil becomes 'O''Neil' in the condition. Returns 1
    ''' after commit and 0 after rollback.
    ''' </summary>
    Public Function SetPrintSetupEnvironment(ByVal FieldName As String, ByVal FieldValue As String, ByVal SetupFor As String) As Byte
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjTrans As OleDbTransaction
        Dim boolExist As Boolean
        odjCon.ConnectionString = ConString
        odjCon.open()
        boolExist = IsAnyRecord("P_PrintSetupEnvironment", "SetupFor='" & Replace(Trim(SetupFor), "'", "''") & "' And FieldDetail='" & Replace(Trim(FieldName), "'", "''") & "' ")
        If boolExist = True Then  'previously existed record condition
            boolExist = True
        Else                      'first time record save condition
            boolExist = False
        End If
        odjTrans = odjCon.BeginTransaction
        Try
            If boolExist = False Then
                odjCmd = New OleDbCommand("Insert Into P_PrintSetupEnvironment(SetupFor,FieldDetail,FieldValue) Values(?,?,?)", odjCon)
                odjCmd.Parameters.Add(New OleDbParameter("@SetupFor", Trim(SetupFor)))
                odjCmd.Parameters.Add(New OleDbParameter("@FieldDetail", Trim(FieldName)))
                odjCmd.Parameters.Add(New OleDbParameter("@FieldValue", Trim(FieldValue)))
            Else
                odjCmd = New OleDbCommand("Update P_PrintSetupEnvironment Set FieldValue=? Where SetupFor=? And FieldDetail=?", odjCon)
                odjCmd.Parameters.Add(New OleDbParameter("@FieldValue", Trim(FieldValue)))
                odjCmd.Parameters.Add(New OleDbParameter("@SetupFor", Trim(SetupFor)))
                odjCmd.Parameters.Add(New OleDbParameter("@FieldDetail", Trim(FieldName)))
            End If
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()
            odjTrans.Commit()
        Catch Ex As Exception
            MsgBox(Ex.Message)
            MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
            odjTrans.Rollback()
            SetPrintSetupEnvironment = 0
            odjCon.close()
            Exit Function
        End Try
        SetPrintSetupEnvironment = 1
        odjCon.close()
    End Function
    ''' <summary>
    ''' Reads one print setting by report and field. A missing row gives "".
    ''' </summary>
    Public Function GetPrintSetupEnvironment(ByVal FieldName As String, ByVal SetupFor As String) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select FieldValue From P_PrintSetupEnvironment Where SetupFor=? And FieldDetail=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@SetupFor", Trim(SetupFor)))
        odjCmd.Parameters.Add(New OleDbParameter("@FieldDetail", Trim(FieldName)))
        strReturn = Trim(odjCmd.ExecuteScalar)
        odjCmd = Nothing
        GetPrintSetupEnvironment = (strReturn)
        odjCon.close()
    End Function
    ''' <summary>
    ''' Reads a pay rule setting. Callers that leave out strPayRuleID read the "**" row. A missing
    ''' row gives "".
    ''' </summary>
    Public Function GetPayRuleEnvironment(ByVal FieldName As String, Optional ByVal strPayRuleID As String = "**") As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select Env_Value From PS_PayRuleEnv Where Env_Field=? And PayRuleID=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@Env_Field", Trim(FieldName)))
        odjCmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(strPayRuleID)))
        strReturn = Trim(odjCmd.ExecuteScalar)
        odjCmd = Nothing
        GetPayRuleEnvironment = (strReturn)
        odjCon.close()
    End Function
    ''' <summary>
    ''' Update only: a missing pay rule setting is not created and the function still returns 1. It
    ''' returns 0 after a rollback.
    ''' </summary>
    Public Function SetPayRuleEnvironment(ByVal FieldName As String, ByVal FieldValue As String, Optional ByVal strPayRuleID As String = "**") As Byte
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjTrans As OleDbTransaction
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjTrans = odjCon.BeginTransaction
        Try
            odjCmd = New OleDbCommand("Update PS_PayRuleEnv Set Env_Value=? Where PayRuleID=? And Env_Field=?", odjCon)
            odjCmd.Parameters.Add(New OleDbParameter("@Env_Value", Trim(FieldValue)))
            odjCmd.Parameters.Add(New OleDbParameter("@PayRuleID", Trim(strPayRuleID)))
            odjCmd.Parameters.Add(New OleDbParameter("@Env_Field", Trim(FieldName)))
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()
            odjTrans.Commit()
        Catch Ex As Exception
            MsgBox(Ex.Message)
            MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
            odjTrans.Rollback()
            SetPayRuleEnvironment = 0
            odjCon.close()
            Exit Function
        End Try
        SetPayRuleEnvironment = 1
        odjCon.close()
    End Function
    ''' <summary>
    ''' Looks up the user's name from the user ID. A missing user gives Nothing, not "". The catch
    ''' returns "" only when the query or the conversion to String fails.
    ''' </summary>
    Public Function GetUserNameToCode(ByVal strUserCode As String) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select U_Name From P_User Where U_ID=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@U_ID", Trim(strUserCode)))
        Try
            strReturn = odjCmd.ExecuteScalar()
            GetUserNameToCode = strReturn
        Catch ex As Exception
            GetUserNameToCode = ""
        End Try
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Empties all pay bill, arrear bill, bonus bill, posted amount and GPF loan and challan tables
    ''' in one transaction, so either every delete applies or none does. Print and page setup rows
    ''' are deleted too, except those for the named reports. A message box reports the outcome
    ''' either way.
    ''' </summary>
    Public Sub ClearBillTransaction()
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjTrans As OleDbTransaction
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjTrans = odjCon.BeginTransaction
        Try
            odjCmd = New OleDbCommand("Delete From PS_PayBill", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_PayBillDetails", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_PayBillBlankHeads", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_PayBillEmpDetails", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_PayBillHeadDetails", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            ' This list and the one in the next command are the same and must stay in step. Each
            ' name must match the stored SetupFor text character for character, or that report's
            ' layout is deleted.
            odjCmd = New OleDbCommand("Delete From P_PrintSetupEnvironment Where SetupFor Not In ('Detail Pay Bill','Detail Pay Bill Resister','G.P.F. Register','Pay Bill Month Wise Report','Arrear Bill','Salaray Statement','Form_80','GPF_Slip','Bonus Bill','Pay_Slip','Deduction Slip','TransferList','Pay Bill Month Wise Detail Report')", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From IntactPageSetupEnvironment Where SetupFor Not In ('Detail Pay Bill','Detail Pay Bill Resister','G.P.F. Register','Pay Bill Month Wise Report','Arrear Bill','Salaray Statement','Form_80','GPF_Slip','Bonus Bill','Pay_Slip','Deduction Slip','TransferList','Pay Bill Month Wise Detail Report')", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_ArrearBillHead", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_ArrearBillDetails", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_ArrearBillOldSetting", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_ArrearSettingOldHeads", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_ArrearBillBlankHeads", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_GPFPostedAmount", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_CashPostedAmount", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_IncomeTaxPostedAmt", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_BonusBillHead", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_BonusBillDetails", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_BonusBillOldSetting", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_BonusSettingOldHeads", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_BonusBillBlankHeads", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_GPFRegisterBlankHeads", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_GPFFooterBlankHeads", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_LoanOnGPF", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_LoanRecoveryOfGPF", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_ChalanGPF", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_ChalanGPF_BillReference", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjTrans.Commit()
            MsgBox("Records Regarding Bill Transaction Deleted Successfuly.", MsgBoxStyle.Information)
        Catch Ex As Exception
            MsgBox(Ex.Message)
            MsgBox("Deletion Error. Transaction Not Accepted.", MsgBoxStyle.Critical)
            odjTrans.Rollback()
        End Try
        odjCon.Close()
    End Sub
    ''' <summary>
    ''' Deletes employee records, photographs, pay rule assignments and deduction settings together
    ''' in one transaction.
    ''' </summary>
    Public Sub ClearEmployeeDetails()
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjTrans As OleDbTransaction
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjTrans = odjCon.BeginTransaction
        Try
            odjCmd = New OleDbCommand("Delete From PS_Employee", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From P_Photograph", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_PayRule_Employee", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjCmd = New OleDbCommand("Delete From PS_DeductionSetting", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()

            odjTrans.Commit()
            MsgBox("Records Regarding Employee Deleted Successfuly.", MsgBoxStyle.Information)
        Catch Ex As Exception
            MsgBox(Ex.Message)
            MsgBox("Deletion Error. Transaction Not Accepted.", MsgBoxStyle.Critical)
            odjTrans.Rollback()
        End Try
        odjCon.Close()
    End Sub
    ''' <summary>
    ''' Deletes every designation in one transaction and reports the outcome in a message box.
    ''' </summary>
    Public Sub ClearEmployeeDesignation()
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjTrans As OleDbTransaction
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjTrans = odjCon.BeginTransaction
        Try
            odjCmd = New OleDbCommand("Delete From PS_EmployeeDesignation", odjCon)
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()
            odjTrans.Commit()
            MsgBox("All Employee Designation Deleted Successfuly.", MsgBoxStyle.Information)
        Catch Ex As Exception
            MsgBox(Ex.Message)
            MsgBox("Deletion Error. Transaction Not Accepted.", MsgBoxStyle.Critical)
            odjTrans.Rollback()
        End Try
        odjCon.Close()
    End Sub
    ''' <summary>
    ''' Combines the application's working date G__CUR_DATE with the database server's time of day.
    ''' If the working date is the 5th and the server reads 14:30:12.250, the result is the 5th at
    ''' 14:30:12.250.
    ''' </summary>
    Public Function GetCurrentTimeStamp() As DateTime
        Dim tServerDateTime As DateTime
        Dim CurrentTimeStamp As DateTime
        tServerDateTime = GetServerDateTime()
        CurrentTimeStamp = New DateTime(G__CUR_DATE.Year, G__CUR_DATE.Month, G__CUR_DATE.Day, tServerDateTime.Hour, tServerDateTime.Minute, tServerDateTime.Second, tServerDateTime.Millisecond)
        Return CurrentTimeStamp
    End Function
    ''' <summary>
    ''' Reads the database server's clock through GetDate(). P_Duel must hold at least one row; with
    ''' no row the result is the default DateTime.
    ''' </summary>
    Public Function GetServerDateTime() As DateTime
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim ServerDateTime As DateTime
        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select GetDate() From P_Duel", odjCon)
        ServerDateTime = odjCmd.ExecuteScalar
        GetServerDateTime = ServerDateTime
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Returns the employee name for a numeric ID placed into the SQL text. A missing employee
    ''' gives Nothing; "" comes only from an exception.
    ''' </summary>
    Public Function GetEmpNameToEmpID(ByVal lngEmpID As Int64) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select Emp_Name From PS_Employee Where Emp_ID=" & lngEmpID & "", odjCon)
        Try
            strReturn = odjCmd.ExecuteScalar()
            GetEmpNameToEmpID = strReturn
        Catch ex As Exception
            GetEmpNameToEmpID = ""
        End Try
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Works like GetEmpNameToEmpID but returns the Designation column.
    ''' </summary>
    Public Function GetEmpDesignationToEmpID(ByVal lngEmpID As Int64) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select Designation From PS_Employee Where Emp_ID=" & lngEmpID & "", odjCon)
        Try
            strReturn = odjCmd.ExecuteScalar()
            GetEmpDesignationToEmpID = strReturn
        Catch ex As Exception
            GetEmpDesignationToEmpID = ""
        End Try
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Returns the first day of the bill's pay month, built from P_Year and P_Mon. These must be
    ''' 16-bit integer columns because they are read with GetInt16. Year Y and month 7 give the 1st
    ''' of July of Y. An unknown bill gives today's date.
    ''' </summary>
    Public Function GetPayBillDateToPayBillID(ByVal BillReferenceID As String) As Date
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjRd As OleDbDataReader
        Dim datReturn As Date
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select P_Year,P_Mon From PS_PayBill Where PayBillID=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@PayBillID", Trim(BillReferenceID)))
        odjRd = odjCmd.ExecuteReader
        If odjRd.Read Then
            datReturn = New Date(odjRd.GetInt16(0), odjRd.GetInt16(1), 1)
        Else
            datReturn = Today
        End If
        GetPayBillDateToPayBillID = datReturn
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Reverse of GetPHTitleToPayBillRefID: finds the pay head ID that carries the given title
    ''' within one bill.
    ''' </summary>
    Public Function GetPHIDToPHTitle(ByVal BillReferenceID As String, ByVal PHTitle As String) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select PayHeadID From PS_PayBillHeadDetails Where PayBillID=? And PH_Title=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@PayBillID", Trim(BillReferenceID)))
        odjCmd.Parameters.Add(New OleDbParameter("@PH_Title", Trim(PHTitle)))
        Try
            strReturn = odjCmd.ExecuteScalar()
            GetPHIDToPHTitle = strReturn
        Catch ex As Exception
            GetPHIDToPHTitle = ""
        End Try
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Returns DaysPresent divided by DaysInMonth, both read as bytes; the / operator produces a
    ''' Double. 27 days present out of 30 gives 0.9. A missing row, or a value that can't be read as
    ''' a byte, gives 1, meaning full attendance.
    ''' </summary>
    Public Function GetAttendanceFactor(ByVal EmpID As Int64, ByVal P_Mon As Integer, ByVal P_Year As Integer) As Double
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjRd As OleDbDataReader
        Dim dblReturn As Double
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select DaysInMonth,DaysPresent From PS_PayBillEmpDetails Where EmpID=" & EmpID & " And P_Mon=" & P_Mon & " And P_Year=" & P_Year & " ", odjCon)
        odjRd = odjCmd.ExecuteReader
        If odjRd.Read Then
            Try
                dblReturn = odjRd.GetByte(1) / odjRd.GetByte(0)
            Catch ex As Exception
                dblReturn = 1
            End Try
        Else
            dblReturn = 1
        End If
        odjCmd = Nothing
        odjRd = Nothing
        GetAttendanceFactor = (dblReturn)
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Falls back to the calendar length of the month, for example 29 for February in a leap year.
    ''' That happens when no bill row exists or DaysPresent can't be read as a byte. A month outside
    ''' 1 to 12 makes DaysInMonth throw before any query runs.
    ''' </summary>
    Public Function GetDaysPresent(ByVal EmpID As Int64, ByVal P_Mon As Integer, ByVal P_Year As Integer) As Byte
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim bytDaysInMon As Byte
        Dim odjRd As OleDbDataReader
        Dim bytRet As Byte
        odjCon.ConnectionString = ConString
        odjCon.Open()
        bytDaysInMon = System.DateTime.DaysInMonth(P_Year, P_Mon)
        odjCmd = New OleDbCommand("Select DaysPresent From PS_PayBillEmpDetails Where EmpID=" & EmpID & " And P_Mon=" & P_Mon & " And P_Year=" & P_Year & " ", odjCon)
        odjRd = odjCmd.ExecuteReader
        If odjRd.Read Then
            Try
                bytRet = odjRd.GetByte(0)
            Catch ex As Exception
                bytRet = bytDaysInMon
            End Try
        Else
            bytRet = bytDaysInMon
        End If
        odjCmd = Nothing
        odjRd = Nothing
        GetDaysPresent = bytRet
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Rebuilds the month's pay history from the computed pay heads. The month's old rows are
    ''' deleted, then one row is inserted per active employee and qualifying pay head. odjCon1
    ''' streams the employee reader while odjCon runs the delete and inserts, because a connection
    ''' with an open reader cannot run other commands. The two transactions are committed together
    ''' or rolled back together.
    ''' </summary>
    Public Sub MakePayHistoryOfEmployee(ByVal iYear As Int16, ByVal iMon As Int16)
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCon1
        Dim odjCmd, odjCmd1 As OleDbCommand
        Dim odjRd As OleDbDataReader
        Dim odjTrans, odjTrans1 As OleDbTransaction
        Dim iPH As Integer
        Dim dateTT As Date
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjTrans = odjCon.BeginTransaction
        odjCon1 = New System.Data.OleDb.OleDbConnection
        odjCon1.ConnectionString = ConString
        odjCon1.Open()
        odjTrans1 = odjCon1.BeginTransaction
        Try
            odjCmd = New OleDbCommand("Delete From PS_PayHistoryOfEmployee Where P_Year=? And P_Mon=?", odjCon)
            odjCmd.Parameters.Add(New OleDbParameter("@P_Year", iYear))
            odjCmd.Parameters.Add(New OleDbParameter("@P_Mon", iMon))
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()
            odjCmd = Nothing
            odjCmd1 = New OleDbCommand("Select Emp_ID,DOR From PS_Employee Where IsActive='Y'", odjCon1)
            odjCmd1.Transaction = odjTrans1
            odjRd = odjCmd1.ExecuteReader
            While odjRd.Read
                ' Employees are included only when the first day of the target month falls before
                ' their DOR. For month 3, a DOR on the 20th of month 3 is included, and a DOR on
                ' the last day of month 2 is not.
                dateTT = New Date(iYear, iMon, 1)
                If dateTT < odjRd.GetDateTime(1) Then
                    ' The loop stops one short of UBound, so the array's last slot is never
                    ' visited.
                    For iPH = 0 To UBound(G__BuiltPayHeads) - 1
                        ' Only heads of type "NI_" or "NV_" are stored, and index 22 is always
                        ' skipped.
                        If G__BuiltPayHeads(iPH).PayHeadType = "NI_" Or G__BuiltPayHeads(iPH).PayHeadType = "NV_" Then
                            If iPH <> 22 Then
                                odjCmd = New OleDbCommand("Insert Into PS_PayHistoryOfEmployee (Emp_ID,P_Year,P_Mon,PayHead,PayAmt) Values(?,?,?,?,?)", odjCon)
                                odjCmd.Parameters.Add(New OleDbParameter("@Emp_ID", odjRd.GetInt64(0)))
                                odjCmd.Parameters.Add(New OleDbParameter("@P_Year", iYear))
                                odjCmd.Parameters.Add(New OleDbParameter("@P_Mon", iMon))
                                odjCmd.Parameters.Add(New OleDbParameter("@PayHead", Trim(G__BuiltPayHeads(iPH).PayHeadID)))
                                ' The amount comes from GetPayHeadDoubleValue for this employee
                                ' and month, called with an empty last argument.
                                odjCmd.Parameters.Add(New OleDbParameter("@PayAmt", GetPayHeadDoubleValue(G__BuiltPayHeads(iPH).PayHeadID, odjRd.GetInt64(0), iYear, iMon, "")))
                                odjCmd.Transaction = odjTrans
                                odjCmd.ExecuteNonQuery()
                                odjCmd = Nothing
                            End If

                        End If
                    Next
                End If
            End While
            odjCmd1 = Nothing
            odjRd = Nothing
            odjTrans.Commit()
            odjTrans1.Commit()
            odjCon1.Close()
            odjCon.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Error In Taking Pay History of Employee.", MsgBoxStyle.Critical)
            odjTrans.Rollback()
            odjTrans1.Rollback()
            odjCon1.Close()
            odjCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the same month's history from the pay bill details in a single INSERT ... SELECT
    ''' instead of recalculating. Both this routine and MakePayHistoryOfEmployee clear the month
    ''' first, so whichever runs last decides its contents.
    ''' </summary>
    Public Sub RetrivePayFromPaybill(ByVal iYear As Int16, ByVal iMon As Int16)
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd, odjCmd1 As OleDbCommand
        Dim odjRd As OleDbDataReader
        Dim odjTrans As OleDbTransaction
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjTrans = odjCon.BeginTransaction

        Try
            odjCmd = New OleDbCommand("Delete From PS_PayHistoryOfEmployee Where P_Year=? And P_Mon=?", odjCon)
            odjCmd.Parameters.Add(New OleDbParameter("@P_Year", iYear))
            odjCmd.Parameters.Add(New OleDbParameter("@P_Mon", iMon))
            odjCmd.Transaction = odjTrans
            odjCmd.ExecuteNonQuery()
            odjCmd = Nothing

            odjCmd1 = New OleDbCommand("Insert Into PS_PayHistoryOfEmployee (Emp_ID,P_Year,P_Mon,PayHead,PayAmt) Select Emp_ID,P_Year,P_Mon,PayHead,PayAmt From PS_PayBillDetails Where P_Year=" & iYear & " and P_Mon=" & iMon & "", odjCon)
            odjCmd1.Transaction = odjTrans
            odjCmd1.ExecuteNonQuery()
            odjCmd1 = Nothing

            odjCmd = Nothing
            odjRd = Nothing
            odjTrans.Commit()
            odjCon.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Error In Retriving Pay History of Employee.", MsgBoxStyle.Critical)
            odjTrans.Rollback()
            odjCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Finds the pay bill that contains the employee for the given month. No bill gives Nothing,
    ''' which callers test with Trim, since Trim(Nothing) is "".
    ''' </summary>
    Public Function GetPayBillIdOfEmp(ByVal EmpID As Int64, ByVal ofYear As Integer, ByVal ofMonth As Integer) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String

        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select PayBillID From PS_PayBillEmpDetails Where EmpID=? And P_Year=? And P_Mon=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@EmpID", EmpID))
        odjCmd.Parameters.Add(New OleDbParameter("@P_Year", ofYear))
        odjCmd.Parameters.Add(New OleDbParameter("@P_Mon", ofMonth))
        Try
            strReturn = odjCmd.ExecuteScalar
            GetPayBillIdOfEmp = strReturn
        Catch ex As Exception
            GetPayBillIdOfEmp = ""
        End Try
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Returns the title a pay head carries within one bill. A missing head gives Nothing; "" comes
    ''' only from an exception.
    ''' </summary>
    Public Function GetPHTitleToPayBillRefID(ByVal BillReferenceID As String, ByVal PHID As String) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim strReturn As String
        odjCon.ConnectionString = ConString
        odjCon.Open()
        odjCmd = New OleDbCommand("Select PH_Title From PS_PayBillHeadDetails Where PayBillID=? And PayHeadID=?", odjCon)
        odjCmd.Parameters.Add(New OleDbParameter("@PayBillID", Trim(BillReferenceID)))
        odjCmd.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(PHID)))
        Try
            strReturn = odjCmd.ExecuteScalar()
            GetPHTitleToPayBillRefID = strReturn
        Catch ex As Exception
            GetPHTitleToPayBillRefID = ""
        End Try
        odjCon.Close()
    End Function
    ''' <summary>
    ''' Chains two lookups: first the employee's bill for the month, then the pay head's title in
    ''' that bill. It gives "" when the employee appears in no bill that month.
    ''' </summary>
    Public Function GetPHTitleOfEmpId(ByVal EmpID As Int64, ByVal inYear As Integer, ByVal inMonth As Integer, ByVal PHID As String) As String
        Dim BillReferenceID As String
        BillReferenceID = GetPayBillIdOfEmp(EmpID, inYear, inMonth)
        If Trim(BillReferenceID) = "" Then
            GetPHTitleOfEmpId = ""
        Else
            GetPHTitleOfEmpId = GetPHTitleToPayBillRefID(BillReferenceID, PHID)
        End If
    End Function
    ''' <summary>
    ''' Builds one line of notice text per finding for each employee attached to any pay rule. The
    ''' reference point is the 15th of the given month. An empty string means there is nothing to
    ''' report.
    ''' </summary>
    Public Function getRetirementMsg(ByVal forYear As Integer, ByVal forMonthNumber As Integer) As String
        Dim odjCon = New System.Data.OleDb.OleDbConnection
        Dim odjCmd As OleDbCommand
        Dim odjRd As OleDbDataReader

        Dim msg As String = ""
        Dim DORDate, dtRet, dForm As Date
        dForm = New Date(forYear, forMonthNumber, 15)

        odjCon.ConnectionString = ConString
        odjCon.open()
        odjCmd = New OleDbCommand("Select DOR,Emp_Name,Emp_ID,IsGPFApplicable,Category From PS_Employee Where Emp_ID IN(Select Emp_ID From PS_PayRule_Employee)", odjCon)
        odjRd = odjCmd.ExecuteReader
        While odjRd.Read
            DORDate = odjRd.GetDateTime(0)
            Dim dTest As New Date(forYear, forMonthNumber, 15)
            ' The GPF notice appears when DOR is on or before six months after the reference day,
            ' and DOR dates already past also qualify. For month 1, any DOR up to the 15th of
            ' month 7 qualifies.
            If dTest.AddMonths(6) >= DORDate Then
                If Trim(odjRd.GetString(3)) = "Y" Then
                    msg = msg & "GPF deduction is off of employee " & Trim(odjRd.GetString(1)) & "(" & odjRd.GetInt64(2) & ")" & vbNewLine
                End If
            End If
            If Trim(odjRd.GetString(4)) = "Teaching Staff" Then
                ' Teaching staff work until the 30th of June closing their academic year. A DOR in
                ' month 9 of year Y gives the 30th of June of Y+1, and a DOR in month 3 of Y gives
                ' the 30th of June of Y.
                If DORDate.Month >= 7 Then
                    dtRet = New Date(DORDate.Year + 1, 6, 30)
                Else
                    dtRet = New Date(DORDate.Year, 6, 30)
                End If
                ' The notice starts two months before the last working date and keeps appearing
                ' afterwards. For a last date of the 30th of June, the reference day must be on or
                ' after the 30th of April, so month 5 qualifies and month 4 does not.
                If dForm >= dtRet.AddMonths(-2) Then
                    msg = msg & "Last working date of employee " & Trim(odjRd.GetString(1)) & "(" & odjRd.GetInt64(2) & ")" & " is " & dtRet.ToString & vbNewLine
                End If
            Else
                ' Other staff work until the last day of their DOR month: the first of the month,
                ' plus one month, minus one day. A DOR on the 10th of February in a leap year
                ' gives the 29th.
                Dim dDate As New Date(DORDate.Year, DORDate.Month, 1)
                dtRet = dDate.AddMonths(1)
                dtRet = dtRet.AddDays(-1)
                If dForm >= dtRet.AddMonths(-2) Then
                    msg = msg & "Last working date of employee " & Trim(odjRd.GetString(1)) & "(" & odjRd.GetInt64(2) & ")" & " is " & dtRet.ToString & vbNewLine
                End If
            End If

        End While
        ' The reader is closed before its connection. The message text is built in full before the
        ' function returns.
        odjRd.Close()
        odjCon.close()
        getRetirementMsg = msg
    End Function
End Module
