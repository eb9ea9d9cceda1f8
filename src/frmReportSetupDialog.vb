''' <summary>
''' Shows and saves three print settings (normal font size, column width ratio and font face) for
''' one setup key. On load the form reads the settings for strSource, or for strSubSource when that
''' key already has a stored record. Save then writes the edited values back.
''' </summary>
Public Class frmReportSetupDialog
    Public strSource As String
    Public strSubSource As String
    Private Sub frmPrintSetupDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(strSubSource) <> "" Then
            ' Single quotes are doubled so the name fits inside the quoted filter text.
            If IsAnyRecord("P_PrintSetupEnvironment", "SetupFor='" & Replace(Trim(strSubSource), "'", "''") & "'") = True Then
                strSource = strSubSource
            End If
        End If

        lblSetupFor.Text = "Setup for " & Trim(strSource)
        txtNFontSize.Text = Trim(GetPrintSetupEnvironment("Normal_Font_Size", Trim(strSource)))
        txtColWidthRatio.Text = Trim(GetPrintSetupEnvironment("Width_Ratio_Col", Trim(strSource)))
        cmbFontFace.Text = Trim(GetPrintSetupEnvironment("Normal_Font_Face", Trim(strSource)))

        If Trim(strSubSource) = "" Then Exit Sub
        ' The key switches only after loading, so a sub-source with no record yet is shown its
        ' parent's values but saves under its own name.
        strSource = strSubSource

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub txtNFontSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNFontSize.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtNFontSize.Text, KeyAscii, CommonLibrary.Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)
        ' If KeyAscii is 0 after the digit check, the keystroke is marked handled and never
        ' reaches the box.
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtColWidthRatio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtColWidthRatio.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtColWidthRatio.Text, KeyAscii, CommonLibrary.Mode.UnsignedFloat)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Values are saved as typed, untrimmed, under the trimmed key.
        Call SetPrintSetupEnvironment("Normal_Font_Size", txtNFontSize.Text, Trim(strSource))
        Call SetPrintSetupEnvironment("Width_Ratio_Col", txtColWidthRatio.Text, Trim(strSource))
        Call SetPrintSetupEnvironment("Normal_Font_Face", cmbFontFace.Text, Trim(strSource))

        Me.Close()

    End Sub

End Class
