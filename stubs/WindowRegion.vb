' Stand-in for the Windows API functions CreateEllipticRgn (gdi32) and SetWindowRgn (user32), which
' frmWaitWindow calls to give its borderless window an elliptic shape. No Windows DLL is here: the
' region is built as a GraphicsPath ellipse and set as the framework's Control.Region of the window
' found from its handle. Region handles are numbers handed out by this module.
Imports System.Drawing.Drawing2D

Module WindowRegion
    Private ReadOnly Regions As New Dictionary(Of Integer, Region)
    Private LastHandle As Integer

    ' The ellipse fitting the rectangle from (X1, Y1) to (X2, Y2); returns the region's handle.
    Public Function CreateEllipticRgn(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
        Dim path As New GraphicsPath
        path.AddEllipse(X1, Y1, X2 - X1, Y2 - Y1)
        LastHandle += 1
        Regions(LastHandle) = New Region(path)
        Return LastHandle
    End Function

    ' Gives the window its region (the window then owns it); returns 0 on failure as Windows does.
    Public Function SetWindowRgn(ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
        Dim window As Control = Control.FromHandle(New IntPtr(hWnd))
        Dim rgn As Region = Nothing
        If window Is Nothing OrElse Not Regions.TryGetValue(hRgn, rgn) Then Return 0
        Regions.Remove(hRgn)
        window.Region = rgn
        If bRedraw Then window.Invalidate()
        Return 1
    End Function
End Module
