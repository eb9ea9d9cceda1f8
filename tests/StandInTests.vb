Imports System.IO
Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO

' The stand-ins of stubs/ doing their work for the program's own callers: Excel's export and import,
' the Data Link prompt, the restore form's drive and folder lists and the wait window's shape.
Public Class StandInTests

    Private Shared Function ReadCsv(ByVal strFile As String) As List(Of String())
        Dim rows As New List(Of String())
        Using p As New TextFieldParser(strFile) With {.TextFieldType = FieldType.Delimited, .HasFieldsEnclosedInQuotes = True}
            p.SetDelimiters(",")
            While Not p.EndOfData
                rows.Add(p.ReadFields())
            End While
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub EmployeeListSentToExcelIsWrittenAsTheSheetsCsv()
        FreshDatabase() : LoginAsAdmin()
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Category,Designation,PayScale,Address,City,State,Contact_No1,Contact_No2,DOJ,BasicPay,GradePay,HRA,PP_Extra,GPF_PER,GPF_Ac_No,SalaryAcNo,DOB,DOR,IsActive) Values " &
               "(5,'Amal Roy','Teaching Staff','Clerk','PB-1','Town','Pune','MH','123','','2020-04-01',25000,4000,2000,0,10,'G-1','007700','1990-01-15','2050-01-31','Y')")
        Dim f As New frmListOfEmployee
        f.Show()
        f.cmdSend.PerformClick()
        Dim strFile As String = Microsoft.Office.Interop.Excel.Application.SavedFiles.Last()
        Assert.Equal(Path.Combine(Microsoft.Office.Interop.Excel.Application.OutputFolder, "List of Employees - Sheet1.csv"), strFile)
        Dim rows = ReadCsv(strFile)
        Assert.Equal({"List of Employees", "Category", "Emp. ID"}, {rows(0)(0), rows(2)(0), rows(2)(2)})
        Assert.Equal({"Teaching Staff", "Clerk", "5", "Amal Roy", "15-Jan-1990", "25000", "007700"}, {rows(3)(0), rows(3)(1), rows(3)(2), rows(3)(3), rows(3)(10), rows(3)(13), rows(3)(21)})
        Assert.Equal("Total Members : 1", rows(4)(5))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeveloperPanelStoresTheEmployeesOfTheSheetItOpens()
        FreshDatabase() : LoginAsAdmin()
        Scalar("Insert Into PS_EmployeeDesignation (EmployeeDesignation) Values ('Clerk')")
        ' The panel opens C:\EmployeeDetails.xls, which the stand-in takes from the root folder.
        File.WriteAllText("/EmployeeDetails.xls", "Employee Details" & vbCrLf & vbCrLf & "ID,Name" & vbCrLf &
                          "7,Tara Sen,None Teaching Staff,Clerk,PB-2,Town,Pune,MH,555,,01-Apr-2021,30000,4200,1500,0,SB-7,12,100,G-7" & vbCrLf)
        Try
            Dim f As New frmDeveloperPanel
            f.Show()
            f.txtPassword.Text = Trim(Str(Today.Year + Today.Month + Today.Day))
            ' The designer leaves the button disabled, so its click is raised directly.
            Dim click As MethodInfo = GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            Assert.Equal({"Employee Details Are Stored Successfully."}, AnswerDialogs(Sub() click.Invoke(f.cmdStoreData, {EventArgs.Empty})))
            Assert.Equal("Tara Sen", Scalar("Select Emp_Name From PS_Employee Where Emp_ID=7"))
            Assert.Equal(30000.0, Scalar("Select BasicPay From PS_Employee Where Emp_ID=7"))
            f.Close()
        Finally
            File.Delete("/EmployeeDetails.xls")
        End Try
    End Sub

    <Fact>
    Public Sub DataLinkPromptGivesTheConnectionStringThatIsTestedAndSaved()
        FreshDatabase()
        Dim strFile As String = Path.Combine(BriraTo.My.MyProject.Application.Info.DirectoryPath, "ConnectionString.Txt")
        Dim strGood As String = ConString
        Dim msgs As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each w As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                    Dim box = w.Controls.Find("txtConnectionString", False)
                    If box.Length > 0 Then box(0).Text = strGood Else msgs.Add(CStr(w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(w)))
                    w.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                Next
            End Sub
        timer.Start()
        ConString = ""
        Try
            Assert.True(ReSetConnectionString())
        Finally
            timer.Dispose()
        End Try
        Assert.Equal({"Connection Successful."}, msgs)
        Assert.Equal(strGood, ConString)
        Assert.Equal(strGood, File.ReadAllText(strFile).Trim())
    End Sub

    <Fact>
    Public Sub RestoreFormsDriveAndFolderListsGiveTheDatabaseFolder()
        FreshDatabase() : LoginAsAdmin()
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "brirato-dirlist")
        Directory.CreateDirectory(Path.Combine(strDir, "Backups"))
        Dim f As New frmRestoreToSQLServer
        f.Show()
        Assert.Equal("/", f.Drive1.Drive)
        f.Dir1.Path = strDir
        f.Dir1.SelectedIndex = f.Dir1.Items.IndexOf("Backups")
        Assert.Equal(Path.Combine(strDir, "Backups"), f.lblDatabaseFolder.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub WaitWindowIsShapedAsItsEllipse()
        ShowWaitWindow()
        Dim rgn As Region = Application.OpenForms.OfType(Of frmWaitWindow).Single().Region
        Assert.NotNull(rgn)
        Assert.True(rgn.IsVisible(67, 42))
        Assert.False(rgn.IsVisible(3, 3))
        HideWaitWindow()
    End Sub
End Class
