' A dialog for editing the print layout values stored for one setup key: five FLine texts and four
' gap numbers. On load, the form reads every value through GetPrintSetupEnvironment into its text
' boxes. Save writes each box back through SetPrintSetupEnvironment and closes the form. The
' caller must set strSource, and may set strSubSource and strMsgSpecialWorlds, before the form
' loads. The gap boxes pass each keystroke through GetDigit so that only unsigned integer input
' gets in.
Imports ADODB
Imports ADODB.DataTypeEnum
Public Class frmGPFSlipSetup

    ''' <summary>
    ''' strSource is the setup key used for reading and saving. A non-blank strSubSource replaces it
    ''' for saving.
    ''' </summary>
    Public strSource, strSubSource As String
    Public strMsgSpecialWorlds As String

    Private Sub frmPrintSetupDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(strSubSource) <> "" Then
            ' Single quotes are doubled so the sub-source name stays a valid SQL string literal in
            ' the filter.
            If IsAnyRecord("P_PrintSetupEnvironment", "SetupFor='" & Replace(Trim(strSubSource), "'", "''") & "'") = True Then
                ' The switch happens only when rows exist, so a new sub-source reads its starting
                ' values from the main source.
                strSource = strSubSource
            End If
        End If
        lblSetupFor.Text = "Setup for " & Trim(strSource)
        txtFLine1.Text = GetPrintSetupEnvironment("FLine1", Trim(strSource))
        txtFLine2.Text = GetPrintSetupEnvironment("FLine2", Trim(strSource))
        txtFLine3.Text = GetPrintSetupEnvironment("FLine3", Trim(strSource))
        txtFLine4.Text = GetPrintSetupEnvironment("FLine4", Trim(strSource))
        txtFLine5.Text = GetPrintSetupEnvironment("FLine5", Trim(strSource))
        txtGapHeader.Text = GetPrintSetupEnvironment("GapAftHeader", Trim(strSource))
        txtGapFooter.Text = GetPrintSetupEnvironment("GapBefFooter", Trim(strSource))
        txtGapSig.Text = GetPrintSetupEnvironment("GapSign", Trim(strSource))
        txtGapSlip.Text = GetPrintSetupEnvironment("GapSlip", Trim(strSource))
        ' strSource becomes the sub-source even when that sub-source had no rows. Save then writes
        ' the inherited values under the sub-source's own key.
        If Trim(strSubSource) <> "" Then
            strSource = strSubSource
        End If
    End Sub

    ''' <summary>
    ''' The four gap KeyPress handlers are identical apart from their text box.
    ''' </summary>
    Private Sub txtGapFooter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGapFooter.KeyPress
        Dim KeyAscii As Short = 0
        KeyAscii = Asc(e.KeyChar)
        GetDigit(txtGapFooter.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        ' GetDigit sets KeyAscii to zero when it rejects the key. Marking the event handled then
        ' stops the box from inserting the character.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtGapSig_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGapSig.KeyPress
        Dim KeyAscii As Short = 0
        KeyAscii = Asc(e.KeyChar)
        GetDigit(txtGapSig.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtGapSlip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGapSlip.KeyPress
        Dim KeyAscii As Short = 0
        KeyAscii = Asc(e.KeyChar)
        GetDigit(txtGapSlip.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtGapHeader_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGapHeader.KeyPress
        Dim KeyAscii As Short = 0
        KeyAscii = Asc(e.KeyChar)
        GetDigit(txtGapHeader.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        SetPrintSetupEnvironment("FLine1", txtFLine1.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine2", txtFLine2.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine3", txtFLine3.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine4", txtFLine4.Text, Trim(strSource))
        SetPrintSetupEnvironment("FLine5", txtFLine5.Text, Trim(strSource))
        SetPrintSetupEnvironment("GapAftHeader", txtGapHeader.Text, Trim(strSource))
        SetPrintSetupEnvironment("GapBefFooter", txtGapFooter.Text, Trim(strSource))
        ' The GapSign and GapSlip values are trimmed before saving, while the other values are
        ' stored exactly as typed.
        SetPrintSetupEnvironment("GapSign", Trim(txtGapSig.Text), Trim(strSource))
        SetPrintSetupEnvironment("GapSlip", Trim(txtGapSlip.Text), Trim(strSource))

        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Shows the caller-supplied strMsgSpecialWorlds text as an information message.
        MsgBox(strMsgSpecialWorlds, MsgBoxStyle.Information, "Special Words")
    End Sub
End Class
