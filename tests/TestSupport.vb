Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Npgsql

' What the tests share: a fresh database, the administrator's login, answers to the modal windows
' that the program opens, and one value read from the database.
Public Module TestSupport
    ' Drops IntactPayRoll_v1 and makes it again as stubs/start-database.sh made its template (from
    ' stubs/tsql-compat.sql and src/IntactPayRoll_v1.sql), then opens the program's connection. A build
    ' in its own folder (BRIRATO_BUILD, as when several developers test at once on one machine) gets a
    ' database of its own, IntactPayRoll_v1_<folder>, through the ConnectionString.Txt beside it.
    Public Sub FreshDatabase()
        ' A main window left open by a test before is closed with its children.
        For Each f As Form In Application.OpenForms.OfType(Of MDIParent1)().ToList()
            AnswerDialogs(Sub() f.Close())
        Next
        Dim strFile As String = Path.Combine(BriraTo.My.MyProject.Application.Info.DirectoryPath, "ConnectionString.Txt")
        ' Under a test runner whose folder is the program's folder, give that folder the program's setting.
        If Not File.Exists(strFile) Then File.Copy(Path.Combine(Path.GetDirectoryName(GetType(DatabaseLibrary).Assembly.Location), "ConnectionString.Txt"), strFile)
        Dim strBuild As String = Environment.GetEnvironmentVariable("BRIRATO_BUILD")
        Dim strSuffix As String = ""
        If strBuild <> "" Then
            strSuffix = "_" & Regex.Replace(Path.GetFileName(strBuild.TrimEnd("/"c)), "[^A-Za-z0-9_]", "_")
            Dim strSetting As String = File.ReadAllText(strFile)
            If Not strSetting.Contains(strSuffix & ";") Then File.WriteAllText(strFile, Regex.Replace(strSetting, "(Initial Catalog=[^;]*)", "$1" & strSuffix))
        End If
        Assert.True(SetConnectionString())
        Dim csb As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = ConString}
        Dim strDatabase As String = CStr(csb("Initial Catalog"))
        Dim strTemplate As String = strDatabase.Substring(0, strDatabase.Length - strSuffix.Length) & "_template"
        Dim strAdmin As String = "Host=" & CStr(csb("Data Source")) & ";Username=" & CStr(csb("User ID")) & ";Password=" & CStr(csb("Password")) & ";Database=postgres"
        NpgsqlConnection.ClearAllPools()
        Using con As New NpgsqlConnection(strAdmin)
            con.Open()
            For Each strSQL As String In {"Drop Database If Exists """ & strDatabase & """ With (Force)", "Create Database """ & strDatabase & """ Template """ & strTemplate & """"}
                Using cmd As New NpgsqlCommand(strSQL, con)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        G__CONNECTION.Close()
        Assert.True(OpenConnection())
        G__DATABASENAME = strDatabase
    End Sub

    ' As the program starts: MDIParent1 is shown, its Load shows frmMenu, whose Load opens the database,
    ' reads the environment, runs the licence checks and asks for the login, answered here as ADMIN / a.
    ' The forms that the menus open are the main window's children. Returns the messages shown meanwhile.
    Public Function LoginAsAdmin() As List(Of String)
        Dim strDatabase As String = G__DATABASENAME ' the database of FreshDatabase, which OpenConnection names again
        G__CONNECTION.Close()
        G__CURRENT_UID = Nothing
        BriraTo.My.MyProject.Forms.frmLogin.txtUserID.Text = "ADMIN" : BriraTo.My.MyProject.Forms.frmLogin.txtPassword.Text = "a"
        LoginAsAdmin = AnswerDialogs(Sub() BriraTo.My.MyProject.Forms.MDIParent1.Show())
        G__DATABASENAME = strDatabase
    End Function

    ' Runs action on this thread; each modal window (MsgBox or dialog) shown meanwhile is closed by pressing
    ' its button whose text is answer (else OK, else the first button); a window still open a second after
    ' that is closed. Returns the message boxes' texts.
    Public Function AnswerDialogs(ByVal action As Action, Optional ByVal answer As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New Dictionary(Of Form, Date)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' Only the topmost modal window: the ones under it wait for it.
                Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
                If f Is Nothing Then Return
                If answered.ContainsKey(f) Then
                    If Now > answered(f).AddSeconds(1) Then f.Close()
                    Return
                End If
                answered(f) = Date.MaxValue
                f.Refresh() ' painted first, as a person sees it before answering (a print preview draws its pages)
                ' Mono's message box is a form that keeps its text in this field.
                Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If fld IsNot Nothing Then texts.Add(CStr(fld.GetValue(f)))
                Dim buttons As List(Of Button) = AllControls(f).OfType(Of Button).Where(Function(b) b.Visible).ToList()
                Dim pick As Button = Nothing
                For Each strText As String In {answer, "OK"}
                    If pick Is Nothing Then pick = buttons.FirstOrDefault(Function(b) String.Equals(b.Text.Replace("&", ""), strText, StringComparison.OrdinalIgnoreCase))
                Next
                If pick Is Nothing Then pick = buttons.FirstOrDefault()
                ' Pressed after this tick returns: Mono's timer ticks no more while its handler runs, and the
                ' press may open the next window.
                f.BeginInvoke(Sub()
                                  If pick IsNot Nothing Then pick.PerformClick() Else f.Close()
                                  answered(f) = Now
                              End Sub)
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

    Private Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' One value read through a connection of the tests' own on the program's ConString (its OleDb stand-in):
    ' Nothing when there is no row.
    Public Function Scalar(ByVal sql As String) As Object
        Dim con As Object = Activator.CreateInstance(G__CONNECTION.GetType())
        con.ConnectionString = ConString
        con.Open()
        Try
            Return Activator.CreateInstance(GetType(DatabaseLibrary).Assembly.GetType("System.Data.OleDb.OleDbCommand"), sql, con).ExecuteScalar()
        Finally
            con.Close()
        End Try
    End Function
End Module
