' Edits the seven header lines, five footer lines and two gap values of a print setup stored under
' a setup key. Load reads every value under one key, and Save writes them all back before closing.
' The caller sets strSource, and optionally strSubSource and the help text, before the form loads.
' A non-blank strSubSource becomes the save key even when it has no stored rows of its own, so its
' first save writes the values that were loaded from strSource under the strSubSource key.
Option Strict Off
Option Explicit On
Public Class frmTransferListOfDeductionsSetup
	Inherits System.Windows.Forms.Form
    Public strSource, strSubSource, strMsgSpecialWorlds As String

    Private Sub frmPrintSetupDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(strSubSource) <> "" Then
            ' Single quotes are doubled so the key can sit inside the quoted filter. The form
            ' reads from strSubSource only when some row already exists for it, and otherwise
            ' falls back to strSource.
            If IsAnyRecord("P_PrintSetupEnvironment", "SetupFor='" & Replace(Trim(strSubSource), "'", "''") & "'") Then strSource = strSubSource
        End If

        lblSetupFor.Text = "Setup for " & Trim(strSource)

        txtHLine1.Text = GetPrintSetupEnvironment("HLine1", Trim(strSource))
        txtHLine2.Text = GetPrintSetupEnvironment("HLine2", Trim(strSource))
        txtHLine3.Text = GetPrintSetupEnvironment("HLine3", Trim(strSource))
        txtHLine4.Text = GetPrintSetupEnvironment("HLine4", Trim(strSource))
        txtHLine5.Text = GetPrintSetupEnvironment("HLine5", Trim(strSource))
        txtHLine6.Text = GetPrintSetupEnvironment("HLine6", Trim(strSource))
        txtHLine7.Text = GetPrintSetupEnvironment("HLine7", Trim(strSource))

        txtFLine1.Text = GetPrintSetupEnvironment("FLine1", Trim(strSource))
        txtFLine2.Text = GetPrintSetupEnvironment("FLine2", Trim(strSource))
        txtFLine3.Text = GetPrintSetupEnvironment("FLine3", Trim(strSource))
        txtFLine4.Text = GetPrintSetupEnvironment("FLine4", Trim(strSource))
        txtFLine5.Text = GetPrintSetupEnvironment("FLine5", Trim(strSource))

        txtGapHeader.Text = GetPrintSetupEnvironment("GapAftHeader", Trim(strSource))
        txtGapFooter.Text = GetPrintSetupEnvironment("GapBefFooter", Trim(strSource))

        ' Switching strSource after all reads means cmdSave_Click writes under strSubSource
        ' whenever strSubSource is non-blank, whichever key supplied the displayed values.
        If Trim(strSubSource) <> "" Then strSource = strSubSource
    End Sub

    Private Sub txtGapFooter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGapFooter.KeyPress
        ' GetDigit receives the key code and may change it. A result of 0 means the key is
        ' rejected, and the keystroke is then marked handled so it never reaches the box.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtGapFooter.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtGapHeader_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGapHeader.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        GetDigit(txtGapHeader.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Closes without writing, so edits made since load are discarded.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Line text is stored exactly as typed, and only the setup key is trimmed.
        SetPrintSetupEnvironment("HLine1", txtHLine1.Text, Trim(strSource))
        SetPrintSetupEnvironment("HLine2", txtHLine2.Text, Trim(strSource))
        SetPrintSetupEnvironment("HLine3", txtHLine3.Text, Trim(strSource))
        SetPrintSetupEnvironment("HLine4", txtHLine4.Text, Trim(strSource))
        SetPrintSetupEnvironment("HLine5", txtHLine5.Text, Trim(strSource))
        SetPrintSetupEnvironment("HLine6", txtHLine6.Text, Trim(strSource))
        SetPrintSetupEnvironment("HLine7", txtHLine7.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine1", txtFLine1.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine2", txtFLine2.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine3", txtFLine3.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine4", txtFLine4.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine5", txtFLine5.Text, Trim(strSource))
        SetPrintSetupEnvironment("GapAftHeader", txtGapHeader.Text, Trim(strSource))
        SetPrintSetupEnvironment("GapBefFooter", txtGapFooter.Text, Trim(strSource))

        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Shows whatever text the caller placed in strMsgSpecialWorlds. If the caller set none,
        ' the message box is empty.
        MsgBox(strMsgSpecialWorlds, MsgBoxStyle.Information, "Special Words")
    End Sub
End Class
