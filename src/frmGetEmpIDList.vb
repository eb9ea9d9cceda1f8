''' <summary>
''' Lists every employee from PS_Employee in GridFind, sorted by name, and lets the user pick one
''' whose Employee ID is left in lngRegNo. Typing in txtName passes the text to MSHGridFind for
''' column 1 (names). Up and Down move the selection through MoveUpDown. Enter stores the selected
''' row's ID and closes the form. Escape closes it without setting the ID.
''' </summary>
Public Class frmGetEmpIDList

    ''' <summary>
    ''' Holds its previous value (0 by default) if the form closes by Escape or with only the header
    ''' row selected.
    ''' </summary>
    Public lngRegNo As Long
    Private Sub frmGetEmpIDList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim rd As OleDb.OleDbDataReader
        Con.ConnectionString = ConString
        Con.Open()
        GridFind.Clear()
        GridFind.FormatString = "|<Employee Name|<Employee ID|<Designation|<Address|"
        ' The header row plus one blank row to fill. Each read fills the last row and appends
        ' another, so 3 employees grow it to 5 rows, and the trailing blank row is then removed,
        ' leaving 4.
        GridFind.Rows = 2
        ' The leading and trailing bars in FormatString create columns 0 and 5, which are hidden
        ' with zero width.
        GridFind.ColWidth(0) = 0
        GridFind.ColWidth(1) = 2500
        GridFind.ColWidth(2) = 1300
        GridFind.ColWidth(3) = 1000
        GridFind.ColWidth(4) = 2500
        GridFind.ColWidth(5) = 0


        cmd = New OleDb.OleDbCommand("Select Emp_Name,Emp_ID,Designation,Address From PS_Employee  Order By Emp_Name", Con)
        rd = cmd.ExecuteReader
        While rd.Read
            GridFind.TextMatrix(GridFind.Rows - 1, 1) = Trim(rd.GetString(0))
            GridFind.TextMatrix(GridFind.Rows - 1, 2) = CStr(rd.GetInt64(1))
            GridFind.TextMatrix(GridFind.Rows - 1, 3) = Trim(rd.GetString(2))
            GridFind.TextMatrix(GridFind.Rows - 1, 4) = Trim(rd.GetString(3))
            GridFind.Rows = GridFind.Rows + 1
        End While
        GridFind.Rows = GridFind.Rows - 1

        cmd = Nothing
        rd = Nothing
        txtName.Focus()
        Con.Close()
    End Sub

    Private Sub frmGetEmpIDList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then ExitPoint()
        If KeyAscii = 13 Then
            ' Column 2 holds the ID written by CStr, so it parses back to the same Int64.
            If GridFind.Row > 0 Then lngRegNo = Int64.Parse(GridFind.TextMatrix(GridFind.Row, 2))
            ExitPoint()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub ExitPoint()
        Close()
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        If Not GridFind.Visible Then GridFind.Visible = True
        MSHGridFind(GridFind, txtName.Text, 1)
    End Sub

    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        Dim Shift As Short = CShort(e.KeyData \ &H10000)
        ' Key codes 38 and 40 are Up and Down.
        If (KeyCode = 38 Or KeyCode = 40) And GridFind.Visible Then MoveUpDown(GridFind, e.KeyCode)

    End Sub

End Class
