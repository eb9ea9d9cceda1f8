Imports System.Data.OleDb

''' <summary>
''' The pay head picker of the pay slip and the salary statement. SqlStatement returns PayHeadID,
''' PH_Title, PH_SeqNo, IsPrintInPayBill, PHHeadType, Expression. Grid gives back column 0 the
''' sequence number, 1 the head ID, 2 the title, 3 True when the head is ticked for printing,
''' 4 the head type and 5 the expression (or the posted-amount tag such as "&lt;Cash&gt;").
''' </summary>
Public Class frmHeadList
    Public SqlStatement As String
    Public strCallFrom As String

    ''' <summary>
    ''' A head starts ticked when IsPrintInPayBill is 'Y'. For "SalaryStatement" the heads come
    ''' grouped by type, income ("NI_") first, each group in sequence order, as the salary
    ''' statement and the pay slip expect.
    ''' </summary>
    Public Sub RefreshData()
        Dim Con As Object = New OleDb.OleDbConnection
        Dim cmd As OleDbCommand
        Dim rd As OleDbDataReader
        Dim Heads As New List(Of Object())
        Dim Head As Object()
        Con.ConnectionString = ConString
        Con.Open()
        cmd = New OleDbCommand(SqlStatement, Con)
        rd = cmd.ExecuteReader
        While rd.Read
            Heads.Add(New Object() {Trim(rd(2) & ""), Trim(rd(0) & ""), Trim(rd(1) & ""), Trim(rd(3) & "") = "Y", Trim(rd(4) & ""), Trim(rd(5) & "")})
        End While
        cmd = Nothing
        rd = Nothing
        Con.Close()
        If Trim(strCallFrom) = "SalaryStatement" Then
            Heads = Heads.OrderBy(Function(H) IIf(H(4) = "NI_", 0, 1)).ThenBy(Function(H) Val(H(0))).ToList
        End If
        Grid.RowCount = 0
        For Each Head In Heads
            Grid.Rows.Add(Head)
        Next
    End Sub

    Private Sub frmHeadList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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

    Private Sub TickAll(ByVal blnValue As Boolean)
        Dim I As Integer
        Grid.EndEdit()
        For I = 0 To Grid.RowCount - 1
            Grid.Item(3, I).Value = blnValue
        Next
    End Sub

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
