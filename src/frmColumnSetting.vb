Imports System.Data.OleDb

''' <summary>
''' The pay bill column setting of the pay bill and the detail pay bill register. SqlStatement
''' returns PayHeadID, PH_Title, PH_SeqNo, IsPrintHeadTotal, ColumnWidth, IsPrintInPayBill,
''' PHHeadType, Expression. Grid gives back column 0 the sequence number, 1 the head ID, 2 the
''' title, 3 the column width, 4 True to print the column total, 5 True to print the column,
''' 6 the head type and 7 the expression. The width and the two ticks can be changed here.
''' </summary>
Public Class frmColumnSetting
    Public SqlStatement As String

    Public Sub RefreshData()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Con.ConnectionString = ConString
        Con.Open()
        cmd = New OleDbCommand(SqlStatement, Con)
        rd = cmd.ExecuteReader
        Grid.RowCount = 0
        While rd.Read
            ' One row per head ID (the first read), put after the rows whose sequence number is not
            ' greater, so the rows stand in sequence-number order (numerically).
            If Not Grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells(1).Value = Trim(rd(0) & "")) Then
                Grid.Rows.Insert(Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Val(r.Cells(0).Value) <= Val(rd(2) & "")), Trim(rd(2) & ""), Trim(rd(0) & ""), Trim(rd(1) & ""), Val(rd(4) & ""), Trim(rd(3) & "") = "Y", Trim(rd(5) & "") = "Y", Trim(rd(6) & ""), Trim(rd(7) & ""))
            End If
        End While
        cmd = Nothing
        rd = Nothing
        Con.Close()
    End Sub

    Private Sub frmColumnSetting_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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
        Grid.EndEdit()
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ExitPoint()
    End Sub
End Class
