Imports System.Reflection

' The forms' grids: filled by the forms' own code and read back through TextMatrix, and moved
' with the keys as a user does.
Public Class GridTests

    Private Shared Sub AddEmployee(id As Long, name As String)
        Scalar("Insert Into PS_Employee (Emp_ID,Emp_Name,Designation,Address) Values (" & id & ",'" & name & "','Clerk','Town')")
    End Sub

    Private Shared Sub Key(c As Control, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    <Fact>
    Public Sub EmployeeFinderListsEmployeesByNameUnderItsHeaders()
        FreshDatabase() : LoginAsAdmin()
        AddEmployee(7, "Tara Sen") : AddEmployee(5, "Amal Roy")
        Dim f As New frmGetEmpIDList
        f.Show()
        Dim g = f.GridFind
        Assert.Equal("Employee ID", g.TextMatrix(0, 2))
        Assert.Equal(3, g.Rows)
        Assert.Equal({"Amal Roy", "5", "Tara Sen", "7"}, {g.TextMatrix(1, 1), g.TextMatrix(1, 2), g.TextMatrix(2, 1), g.TextMatrix(2, 2)})
        f.Close()
    End Sub

    <Fact>
    Public Sub ArrowDownOnTheFinderGridAndEnterPickThatEmployee()
        FreshDatabase() : LoginAsAdmin()
        AddEmployee(7, "Tara Sen") : AddEmployee(5, "Amal Roy")
        Dim f As New frmGetEmpIDList
        f.Show()
        Dim g = f.GridFind
        Dim moves As New List(Of String)
        AddHandler g.LeaveCell, Sub() moves.Add("leave " & g.Row)
        AddHandler g.EnterCell, Sub() moves.Add("enter " & g.Row)
        g.Focus()
        Key(g, Keys.Down)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyPressEventArgs(ChrW(13))})
        Assert.Equal({"leave 1", "enter 2"}, moves)
        Assert.Equal(7L, f.lngRegNo)
    End Sub

    <Fact>
    Public Sub ArrearSettingEditBoxLandsOnTheSeqNoCellReachedWithArrowKeys()
        FreshDatabase() : LoginAsAdmin() : SetAllBuiltPayHeads()
        ShowArrearBillSettingForm(1)
        Dim f = Application.OpenForms.OfType(Of frmArrearBillSetting)().Single()
        f.txtSeqNo.Text = "1" : f.cmbPayHeadID.Text = "Basic Pay [v1001]" : f.txtColumnWidth.Text = "1000"
        f.cmdAdd.PerformClick()
        Dim g = f.Grid
        Assert.Equal("Basic Pay [v1001]", g.TextMatrix(1, 6))
        g.Focus()
        Key(g, Keys.Left) : Key(g, Keys.Left)
        Assert.Equal(5, g.Col)
        Assert.True(f.TxtTemp.Visible)
        Assert.Equal("1", f.TxtTemp.Text)
        Assert.Equal(New Point(g.Left, g.Top + g.RowHeight(0) \ 15), f.TxtTemp.Location)
        f.Close()
    End Sub

End Class
