''' <summary>
''' A Windows form that prints a pay bill, previews it first when the global preview flag is "Y",
''' and keeps the report's page settings. On load it fills the pay-rule combo box from the database.
''' A setup panel lets the user edit the top margin, left margin and page length. These values are
''' stored and read under the PR_RP2_* environment keys. PrintReport applies the same values to the
''' PrintDocument PD before handing it to the preview dialog PP or sending it straight to the
''' printer, so a saved change takes effect on the next print.
''' </summary>
Public Class frmPrintPayBill1
    Inherits System.Windows.Forms.Form

    Private SrNo As Integer
    Private Perm As New PermissionOnCCC(910)

    Private prnObj As New PrintReport

    Private Page As Long
    Private MyFont As Font
    Private MyTempFont As Font

    Private IsReportHeader As Boolean  '// TO FIND OUT IF REPORT HEADER LAYOUT (TO BE PRINTED ONCE IN REPORT)
    Private IsPageHeader As Boolean    '// TO FIND OUT IF PAGE HEADER LAYOUT (TO BE PRINTED AT THE TOP OF EVERY PAGE)
    Private IsReportFooter As Boolean  '// TO FIND OUT IF REPORT FOOTER LAYOUT (TO BE PRINTED AT THE END OF REPORT)
    Private IsPageFooter As Boolean    '// TO FIND OUT IF PAGE FOOTER LAYOUT (TO BE PRINTED AT THE END OF EVERY PAGE)

    Private LinePerPage As Single

    Private YCo_ordinate As Single
    Private LeftMarg As Single
    Private RightMarg As Single
    Private HeightOfNextLine As Single

    Private LeftAline As New StringFormat
    Private CenterAline As New StringFormat
    Private RightAline As New StringFormat

    Private RepSection As Byte
    Private MyConnG As Object = New OleDb.OleDbConnection

    Private strCond As String
    Private strFixCond As String
    Private cmd1 As OleDb.OleDbCommand
    Private dtRd1 As OleDb.OleDbDataReader

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmDueBooksOnMember_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Conn As Object
        Dim drRd As OleDb.OleDbDataReader
        Dim Command As OleDb.OleDbCommand

        Conn = New OleDb.OleDbConnection
        Conn.ConnectionString = ConString
        Conn.Open()

        With Me
            .MdiParent = My.Forms.MDIParent1
        End With

        ' Distinct keeps each pay rule ID to one entry. Setting Text on every row leaves the last
        ' row read as the selected value, and an empty table leaves the combo box blank.
        Command = New OleDb.OleDbCommand("Select Distinct PayRuleID From PS_PayRule", Conn)
        drRd = Command.ExecuteReader
        Do While drRd.Read = True
            Me.cmbPayRuleID.Items.Add(Trim(drRd.GetString(0)))
            Me.cmbPayRuleID.Text = Trim(drRd.GetString(0))
        Loop
        Command = Nothing

        Conn.Close()
    End Sub

    Private Sub frmDueBooksOnMember_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Escape (27) closes the form. Enter (13) is turned into a Tab so that focus moves to the
        ' next control.
        If KeyAscii = 27 Then
            Call ExitPoint()
        ElseIf KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        e.KeyChar = Chr(KeyAscii)
        ' A key code of zero marks the keystroke as handled, so it never reaches the control.
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ExitPoint()
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        Call PrintReport()
    End Sub

    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage

    End Sub

    Private Sub PrintReport()
        ' The section flags are reset on every call, so each print or preview starts again from
        ' the report header rather than from where the last run stopped.
        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        RepSection = Section.RptHead

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far

        '*******************************
        With PD
            ' Margins and page length come from the stored settings that cmdSave writes. The
            ' bottom margin is fixed at 100, and the width is fixed at 850 hundredths of an inch
            ' (8.5 inches).
            .DefaultPageSettings.Margins.Left = GetEnvironment("PR_RP2_LM", "**")
            .DefaultPageSettings.Margins.Top = GetEnvironment("PR_RP2_TM", "**")
            .DefaultPageSettings.Margins.Bottom = 100
            .DefaultPageSettings.PaperSize = New Printing.PaperSize("FullPage", 850, CInt(GetEnvironment("PR_RP2_PL", "**")))
        End With

        PP.Document = PD

        ' Preview only happens when the trimmed flag equals "Y". Any other value prints at once
        ' with no dialog.
        If Trim(G__SHOWPRINTPREVIEW) = "Y" Then
            PP.ShowDialog()
        Else
            PP.Document.Print()
        End If
    End Sub

    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        ' The form grows to 535 to show the setup fields. Setup is disabled until cmdSave shrinks
        ' the form back, so the panel can't be reloaded over unsaved edits.
        Me.Height = 535
        cmdSetup.Enabled = False
        Me.txtTopMargin.Text = GetEnvironment("PR_RP2_TM", "**")
        Me.txtLeftMargin.Text = GetEnvironment("PR_RP2_LM", "**")
        Me.txtPageLength.Text = GetEnvironment("PR_RP2_PL", "**")
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The top margin is capped at 150 and the page length is floored at 550. For example, a
        ' top margin of 200 is saved as 150 and a page length of 400 is saved as 550. Non-numeric
        ' text skips this clamp.
        If IsNumeric(txtTopMargin.Text) AndAlso txtTopMargin.Text > 150 Then
            txtTopMargin.Text = 150
        End If
        If IsNumeric(txtPageLength.Text) AndAlso txtPageLength.Text < 550 Then
            txtPageLength.Text = 550
        End If

        ' A blank field is not written, so the earlier stored value stays in force.
        If Trim(txtTopMargin.Text) <> "" Then
            SetEnvironment("PR_RP2_TM", Trim(txtTopMargin.Text), "**", "")
        End If

        If Trim(txtLeftMargin.Text) <> "" Then
            SetEnvironment("PR_RP2_LM", Trim(txtLeftMargin.Text), "**", "")
        End If

        If Trim(txtPageLength.Text) <> "" Then
            SetEnvironment("PR_RP2_PL", Trim(txtPageLength.Text), "**", "")
        End If

        ' Height 345 hides the setup fields again and re-enables the Setup button.
        Me.Height = 345
        cmdSetup.Enabled = True
    End Sub

    Private Sub txtLeftMargin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLeftMargin.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' GetDigit is called in unsigned-integer mode with the current text and key code. The
        ' result in KeyAscii is written back to the event, and zero cancels the key.
        GetDigit(Me.txtLeftMargin.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPageLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPageLength.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Page length uses the same unsigned-integer key filter as the left margin.
        GetDigit(Me.txtPageLength.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTopMargin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTopMargin.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Top margin uses the same unsigned-integer key filter, so only values GetDigit accepts
        ' reach cmdSave's clamp.
        GetDigit(Me.txtTopMargin.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

End Class
