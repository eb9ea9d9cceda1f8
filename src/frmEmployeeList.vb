Imports System.Data.OleDb

''' <summary>
''' The employee picker of the bills, slips and transfer lists. The caller sets SqlStatement (its
''' first column is the employee ID) and calls RefreshData; the user ticks employees in the
''' dialog, and the caller reads Grid back: column 1 the employee ID, column 4 True when ticked.
''' </summary>
Public Class frmEmployeeList
    Public SqlStatement As String

    ''' <summary>
    ''' Every employee the statement returns is listed ticked, in the statement's order.
    ''' </summary>
    Public Sub RefreshData()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim EmpID As Long
        Con.ConnectionString = ConString
        Con.Open()
        cmd = New OleDbCommand(SqlStatement, Con)
        rd = cmd.ExecuteReader
        Grid.RowCount = 0
        While rd.Read
            EmpID = CLng(rd(0))
            Grid.RowCount = Grid.RowCount + 1
            Grid.Item(0, Grid.RowCount - 1).Value = Grid.RowCount
            Grid.Item(1, Grid.RowCount - 1).Value = EmpID
            Grid.Item(2, Grid.RowCount - 1).Value = Trim(GetEmployeeNameToID(EmpID))
            Grid.Item(3, Grid.RowCount - 1).Value = Trim(GetEmployeeDesignation(EmpID))
            Grid.Item(4, Grid.RowCount - 1).Value = True
        End While
        cmd = Nothing
        rd = Nothing
        Con.Close()
    End Sub

    Private Sub frmEmployeeList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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
        ' A tick still being edited is committed before the caller reads the grid.
        Grid.EndEdit()
        Me.Close()
    End Sub

    Private Sub TickAll(ByVal blnValue As Boolean)
        Dim I As Integer
        Grid.EndEdit()
        For I = 0 To Grid.RowCount - 1
            Grid.Item(4, I).Value = blnValue
        Next
    End Sub

    ' True when a row after iRow is ticked.
    Public Function HasTickedRowAfter(ByVal iRow As Integer) As Boolean
        Dim I As Integer
        For I = iRow + 1 To Grid.RowCount - 1
            If Grid.Item(4, I).Value = True Then Return True
        Next
        Return False
    End Function

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        TickAll(True)
    End Sub

    Private Sub cmdClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearAll.Click
        TickAll(False)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ExitPoint()
    End Sub
End Class
