' Stand-in for the OLE DB "Data Link Properties" prompt (MSDASC.DataLinks, Microsoft OLE DB Service
' Component) and the ADO connection it returns (ADODB.Connection), which can't be had here.
' PromptNew asks for a connection string in a small dialog and returns a Connection carrying it,
' or Nothing when the dialog is cancelled.

Namespace Global.ADODB
    Public Class Connection
        Public Property ConnectionString As String = ""
    End Class
End Namespace

Namespace Global.MSDASC
    Public Class DataLinks
        Public Function PromptNew() As Object
            Using dlg As New DataLinkDialog
                If dlg.ShowDialog() <> DialogResult.OK Then Return Nothing
                Dim conn As New Global.ADODB.Connection
                conn.ConnectionString = dlg.txtConnectionString.Text.Trim()
                Return conn
            End Using
        End Function
    End Class

    Friend Class DataLinkDialog
        Inherits Form
        Friend ReadOnly txtConnectionString As New TextBox
        Private ReadOnly cmdOK As New Button
        Private ReadOnly cmdCancel As New Button

        Public Sub New()
            Text = "Data Link Properties"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(480, 100)
            Dim lbl As New Label With {.Text = "Connection string:", .Location = New Point(10, 12), .AutoSize = True}
            txtConnectionString.Name = "txtConnectionString"
            txtConnectionString.SetBounds(10, 32, 460, 20)
            cmdOK.Text = "OK"
            cmdOK.DialogResult = DialogResult.OK
            cmdOK.SetBounds(310, 66, 75, 24)
            cmdCancel.Text = "Cancel"
            cmdCancel.DialogResult = DialogResult.Cancel
            cmdCancel.SetBounds(395, 66, 75, 24)
            Controls.AddRange(New Control() {lbl, txtConnectionString, cmdOK, cmdCancel})
            AcceptButton = cmdOK
            CancelButton = cmdCancel
        End Sub
    End Class
End Namespace
