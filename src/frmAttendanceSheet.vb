''' <summary>
''' The attendance sheet of the pay bill. frmPayBill fills Grid1 (column 0 the employee ID, 1 the
''' name, 2 the designation, 3 the days in the month, 4 the days present, 5 True when the employee
''' is paid in this bill) and lblMonth/lblYear, shows it with ShowDialog for the days present and
''' the ticks to be changed, and reads Grid1 back when it builds the bill.
''' </summary>
Public Class frmAttendanceSheet

    Private Sub frmAttendanceSheet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then
            ExitPoint()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        ' A cell still being edited is committed before frmPayBill reads the grid.
        Grid1.EndEdit()
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ExitPoint()
    End Sub
End Class
