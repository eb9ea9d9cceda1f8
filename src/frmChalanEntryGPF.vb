Imports System.Data.OleDb
''' <summary>
''' G.P.F. chalans: one PS_ChalanGPF row per session and chalan number, with the chalan date and
''' account head, and one PS_ChalanGPF_BillReference row per bill the chalan deposits. The
''' G.P.F. register finds a month's chalans by their date and takes the amounts from the bills:
''' a "PAY" reference from the pay bill's G.P.F. head, any other from PS_GPFPostedAmount.
''' </summary>
Public Class frmChalanEntryGPF
    ''' <summary>
    ''' 1 adds, 2 modifies and 3 deletes the chalan shown.
    ''' </summary>
    Public ByteOperation As Byte
    Private Perm As New PermissionOnCCC(961)

    Private Sub frmChalanEntryGPF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        ByteOperation = 1 : txtOperation.Text = "NEW"
        txtSessionYear.Text = GetCurrentSessionFrom() : txtYearTo.Text = GetCurrentSessionTo()

        ' Pay bills and the references that posted amounts to G.P.F.
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select PayBillID From PS_PayBill Union Select Distinct ReferenceID From PS_GPFPostedAmount", Cn)
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        While Dr.Read
            cmbBillReferenceID.Items.Add(Trim(Dr.GetString(0)))
        End While
        Cn.Close()
        SetGridRef()
        FillGrid()
    End Sub

    Private Sub frmChalanEntryGPF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        If iKeyAscii = 27 Then
            ExitPoint()
        ElseIf iKeyAscii = 13 And Me.ActiveControl.Name <> cmbBillReferenceID.Name Then
            SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmChalanEntryGPF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short : KeyCode = e.KeyCode : Dim Shift As Short : Shift = e.KeyData \ &H10000
        If KeyCode = Keys.S And Shift = 2 Then
            SaveData()
        ElseIf KeyCode = Keys.D And Shift = 2 And ByteOperation <> 1 Then
            ByteOperation = 3 : txtOperation.Text = "DELETE" : SaveData()
        End If
    End Sub

    Private Sub txtSessionYear_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSessionYear.KeyPress
        Dim iKeyAscii As Short : iKeyAscii = Asc(e.KeyChar)
        GetDigit(txtSessionYear.Text, iKeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(iKeyAscii)
        If iKeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtSessionYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSessionYear.LostFocus
        If Trim(txtSessionYear.Text) <> "" Then
            ' The session runs over two years, so 2015 shows as 2015-2016.
            txtYearTo.Text = Val(txtSessionYear.Text) + 1
            FillGrid()
            PrintData()
        End If
    End Sub

    Private Sub txtChalanNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChalanNo.LostFocus
        PrintData()
    End Sub

    Private Sub cmbBillReferenceID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBillReferenceID.KeyPress
        If Asc(e.KeyChar) = 13 Then AddReference()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        AddReference()
    End Sub

    ''' <summary>
    ''' Backspace takes the current bill off the chalan.
    ''' </summary>
    Private Sub GridRef_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles GridRef.KeyPressEvent
        If e.keyAscii = 8 And GridRef.Row > 0 And Trim(GridRef.TextMatrix(GridRef.Row, 1)) <> "" Then
            If GridRef.Rows > 2 Then GridRef.RemoveItem(GridRef.Row) Else GridRef.TextMatrix(1, 1) = ""
        End If
    End Sub

    Private Sub Grid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles Grid.KeyPressEvent
        ' Pressing "1" on a row loads that chalan.
        If e.keyAscii = 49 And Trim(Grid.TextMatrix(Grid.Row, 1)) <> "" Then
            txtChalanNo.Text = Grid.TextMatrix(Grid.Row, 1)
            PrintData()
        End If
    End Sub

#Region " Procedure "

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub SetGridRef()
        GridRef.Clear() : GridRef.Cols = 2 : GridRef.Rows = 2
        GridRef.FormatString = "|<Bill Reference ID                    "
        GridRef.ColWidth(0) = 0
    End Sub

    Private Sub AddReference()
        If Trim(cmbBillReferenceID.Text) = "" Then Exit Sub
        Dim i As Integer
        For i = 1 To GridRef.Rows - 1
            If Trim(GridRef.TextMatrix(i, 1)) = Trim(cmbBillReferenceID.Text) Then Exit Sub
        Next
        ' Row 1 is left blank by SetGridRef and is used first.
        If Trim(GridRef.TextMatrix(GridRef.Rows - 1, 1)) <> "" Then GridRef.Rows = GridRef.Rows + 1
        GridRef.TextMatrix(GridRef.Rows - 1, 1) = Trim(cmbBillReferenceID.Text)
        cmbBillReferenceID.Text = ""
    End Sub

    Private Sub FillGrid()
        Grid.Clear() : Grid.Cols = 5 : Grid.Rows = 2
        Grid.FormatString = "|<Chalan No.        |<Chalan Date    |<G.P.F. A/c Head No.      |<Bill References                              "
        Grid.ColWidth(0) = 0
        If Perm.Display <> "Y" Then MsgBox("You are not authorised to display G.P.F. chalans.", MsgBoxStyle.Information) : Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select ChalanNo,ChalanDate,GPFAcHeadNo From PS_ChalanGPF Where SessionYear=? Order By ChalanDate,ChalanNo", Cn)
        Cmd.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        Dim i As Integer = 1
        While Dr.Read
            Grid.TextMatrix(i, 1) = Trim(Dr.GetString(0))
            Grid.TextMatrix(i, 2) = Format(Dr.GetDateTime(1), "dd-MMM-yyyy")
            Grid.TextMatrix(i, 3) = Trim(Dr.GetString(2))
            Dim Cmd1 As New OleDbCommand("Select BillReferenceID From PS_ChalanGPF_BillReference Where SessionYear=? And ChalanNo=?", Cn)
            Cmd1.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
            Cmd1.Parameters.AddWithValue("?", Dr.GetString(0))
            Dim Dr1 As OleDbDataReader = Cmd1.ExecuteReader
            While Dr1.Read
                Grid.TextMatrix(i, 4) = Trim(Grid.TextMatrix(i, 4) & " " & Trim(Dr1.GetString(0)))
            End While
            Grid.Rows = Grid.Rows + 1 : i = i + 1
        End While
        If Grid.Rows > 2 Then Grid.Rows = Grid.Rows - 1
        Cn.Close()
    End Sub

    ''' <summary>
    ''' A chalan found for the session and number is shown in MODIFY, otherwise the screen is NEW.
    ''' </summary>
    Private Sub PrintData()
        If ByteOperation = 3 Or Trim(txtChalanNo.Text) = "" Or Trim(txtSessionYear.Text) = "" Then Exit Sub
        Dim Cn As Object = New OleDbConnection
        Cn.ConnectionString = ConString : Cn.Open()
        Dim Cmd As New OleDbCommand("Select ChalanDate,GPFAcHeadNo From PS_ChalanGPF Where SessionYear=? And ChalanNo=?", Cn)
        Cmd.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
        Cmd.Parameters.AddWithValue("?", Trim(txtChalanNo.Text))
        Dim Dr As OleDbDataReader = Cmd.ExecuteReader
        SetGridRef()
        If Dr.Read Then
            dtChalanDate.Value = Dr.GetDateTime(0)
            txtGPFAcHeadNo.Text = Trim(Dr.GetString(1))
            Dim Cmd1 As New OleDbCommand("Select BillReferenceID From PS_ChalanGPF_BillReference Where SessionYear=? And ChalanNo=?", Cn)
            Cmd1.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
            Cmd1.Parameters.AddWithValue("?", Trim(txtChalanNo.Text))
            Dim Dr1 As OleDbDataReader = Cmd1.ExecuteReader
            While Dr1.Read
                cmbBillReferenceID.Text = Trim(Dr1.GetString(0)) : AddReference()
            End While
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        Else
            ByteOperation = 1 : txtOperation.Text = "NEW"
        End If
        Cn.Close()
    End Sub

    Private Sub SaveData()
        If Perm.AddNew <> "Y" And ByteOperation = 1 Then MsgBox("You are not authorised to add G.P.F. chalan.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Modify <> "Y" And ByteOperation = 2 Then MsgBox("You are not authorised to modify G.P.F. chalan.", MsgBoxStyle.Information) : Exit Sub
        If Perm.Delete <> "Y" And ByteOperation = 3 Then MsgBox("You are not authorised to delete G.P.F. chalan.", MsgBoxStyle.Information) : Exit Sub
        If Val(txtSessionYear.Text) < 1900 Then MsgBox("Wrong Session Year.", MsgBoxStyle.Critical) : txtSessionYear.Focus() : Exit Sub
        If Trim(txtChalanNo.Text) = "" Then MsgBox("Chalan No. Should Not be Blank.", MsgBoxStyle.Critical) : txtChalanNo.Focus() : Exit Sub
        If Trim(GridRef.TextMatrix(1, 1)) = "" And ByteOperation <> 3 Then MsgBox("Add At Least One Bill Reference.", MsgBoxStyle.Critical) : cmbBillReferenceID.Focus() : Exit Sub
        ShowQuit(ByteOperation)
        If MYQUIT = 1 Then
            Dim Cn As Object = New OleDbConnection
            Cn.ConnectionString = ConString : Cn.Open()
            Dim tr As OleDbTransaction = Cn.BeginTransaction()
            Dim Cmd As OleDbCommand
            Try
                ' A modify or delete removes the chalan and its bills; a modify writes them again.
                If ByteOperation = 2 Or ByteOperation = 3 Then
                    Cmd = New OleDbCommand("Delete From PS_ChalanGPF_BillReference Where SessionYear=? And ChalanNo=?", Cn)
                    Cmd.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
                    Cmd.Parameters.AddWithValue("?", Trim(txtChalanNo.Text))
                    Cmd.Transaction = tr : Cmd.ExecuteNonQuery()
                    Cmd = New OleDbCommand("Delete From PS_ChalanGPF Where SessionYear=? And ChalanNo=?", Cn)
                    Cmd.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
                    Cmd.Parameters.AddWithValue("?", Trim(txtChalanNo.Text))
                    Cmd.Transaction = tr : Cmd.ExecuteNonQuery()
                End If
                If ByteOperation = 1 Or ByteOperation = 2 Then
                    Cmd = New OleDbCommand("Insert Into PS_ChalanGPF (SessionYear,ChalanNo,ChalanDate,GPFAcHeadNo) Values(?,?,?,?)", Cn)
                    Cmd.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
                    Cmd.Parameters.AddWithValue("?", Trim(txtChalanNo.Text))
                    Cmd.Parameters.AddWithValue("?", dtChalanDate.Value.Date)
                    Cmd.Parameters.AddWithValue("?", Trim(txtGPFAcHeadNo.Text))
                    Cmd.Transaction = tr : Cmd.ExecuteNonQuery()
                    Dim i As Integer
                    For i = 1 To GridRef.Rows - 1
                        If Trim(GridRef.TextMatrix(i, 1)) <> "" Then
                            Cmd = New OleDbCommand("Insert Into PS_ChalanGPF_BillReference (SessionYear,ChalanNo,BillReferenceID) Values(?,?,?)", Cn)
                            Cmd.Parameters.AddWithValue("?", Val(txtSessionYear.Text))
                            Cmd.Parameters.AddWithValue("?", Trim(txtChalanNo.Text))
                            Cmd.Parameters.AddWithValue("?", Trim(GridRef.TextMatrix(i, 1)))
                            Cmd.Transaction = tr : Cmd.ExecuteNonQuery()
                        End If
                    Next
                End If
                tr.Commit() : Cn.Close()
            Catch ex As Exception
                MsgBox(ex.Message) : MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical) : tr.Rollback() : Cn.Close()
            End Try
            ' The session stays for the next chalan.
            txtChalanNo.Text = "" : txtGPFAcHeadNo.Text = "" : SetGridRef()
            ByteOperation = 1 : txtOperation.Text = "NEW"
            FillGrid()
            txtChalanNo.Focus()
        ElseIf ByteOperation = 3 Then
            ByteOperation = 2 : txtOperation.Text = "MODIFY"
        End If
    End Sub

#End Region

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub
End Class
