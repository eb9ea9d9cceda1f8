' On load, clips the form to an ellipse bounded by (4,5)–(130,80) using Win32 window-region calls.
Imports System.Drawing.Drawing2D
Public Class frmWaitWindow
    Private Sub frmWaitWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim rgn As Integer
        rgn = CreateEllipticRgn(4, 5, 130, 80)
        rgn = SetWindowRgn(Me.Handle.ToInt32, rgn, True)

    End Sub
End Class
