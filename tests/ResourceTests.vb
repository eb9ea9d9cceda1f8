' Every form of the program is made as its callers make it (New frmX), so each designer finds the
' resources it reads (its .resx, My.Resources) under Mono.
Public Class ResourceTests

    <Fact>
    Public Sub EveryFormIsCreatedWithItsResources()
        FreshDatabase() : LoginAsAdmin()
        Dim failed As New List(Of String)
        Dim forms = GetType(frmMenu).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract).ToList()
        For Each t As Type In forms
            Try
                CType(Activator.CreateInstance(t), Form).Dispose()
            Catch ex As Exception
                failed.Add(t.Name & ": " & If(ex.InnerException, ex).Message)
            End Try
        Next
        Assert.Empty(failed)
        Assert.True(forms.Count > 70)
    End Sub

    ' The help file that frmMenu's F1 opens (User Manual|Help File) lies beside the program, compiled.
    <Fact>
    Public Sub MenusHelpFileIsBesideTheProgram()
        Using f As New frmMenu
            Dim strFile As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmMenu).Assembly.Location), f.Helps.HelpNamespace)
            Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(strFile), 0, 4))
        End Using
    End Sub
End Class
