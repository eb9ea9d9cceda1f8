Imports System.IO
Imports AxMSFlexGridLib
Imports System.Data.OleDb
Imports System.ComponentModel

Public Class frmMenu
    Dim Trans_LT_Year As Integer
    Dim CrDate As Date

    Private Sub frmMenu_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' This keeps the desktop form behind the other MDI child forms.
        Me.SendToBack()
    End Sub

    Private Sub frmMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim SqlCMD As OleDbCommand
        Me.MdiParent = MDIParent1
        Me.Left = MDIParent1.Left
        Me.Top = MDIParent1.Top
        Me.Width = MDIParent1.Width - 20
        Me.Height = MDIParent1.Height - 150
        Helps.SetShowHelp(Me, True)
        If OpenConnection() = False Then
            MsgBox("Database Server Connection Error...", MsgBoxStyle.Critical, Nothing)
            ExitPointFromSoftware()
        Else
            SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='Cur_Date_Policy'", G__CONNECTION)
            G__CUR_DATE_POLICY = Trim(SqlCMD.ExecuteScalar)
            SqlCMD = Nothing
            SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='VoucherDtPolicy'", G__CONNECTION)
            G__VOUCHER_DATE_POLICY = Trim(SqlCMD.ExecuteScalar)
            SqlCMD = Nothing
            SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='VoucherNoPolicy'", G__CONNECTION)
            G__VOUCHER_NUMBER_POLICY = Trim(SqlCMD.ExecuteScalar)
            SqlCMD = Nothing
            SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='Trans_LT'", G__CONNECTION)
            ' This value is stored encrypted. A non-integer result throws out of Load, with no
            ' handler.
            Trans_LT_Year = Int32.Parse(Trim(Decrypt_v1(SqlCMD.ExecuteScalar)))
            SqlCMD = Nothing
            SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='DA_Percentage'", G__CONNECTION)
            ' A missing or non-numeric DA percentage throws here.
            G__DAPERCENT = Double.Parse(Trim(SqlCMD.ExecuteScalar))
            SqlCMD = Nothing
            ' Only the exact text "Automatic" takes the server date. Any other policy reads the
            ' stored Cur_Date, parsed with the current culture.
            If Trim(G__CUR_DATE_POLICY) = "Automatic" Then
                SqlCMD = New OleDbCommand("Select GetDate() From P_Duel", G__CONNECTION)
            Else
                SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='Cur_Date'", G__CONNECTION)
            End If
            G__CUR_DATE = Date.Parse(Trim(SqlCMD.ExecuteScalar))
            SqlCMD = Nothing
            If G__CUR_DATE < G__ADMIN_LOCK_DATE Then
                G__CUR_DATE = G__ADMIN_LOCK_DATE
            End If
            G__STARTMONTHOFYEAR = 3
            SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='Admin_Lock_Date'", G__CONNECTION)
            G__ADMIN_LOCK_DATE = Date.Parse(Trim(Decrypt_v1(SqlCMD.ExecuteScalar)))
            SqlCMD = Nothing
            SetLicenseEnv()
            lblDate.Text = "Today is:[" & Format(G__CUR_DATE, "dd-MMM-yyyy") & "]"

            lblCompany.Text = G__COMPANYNAME
            lblAddress1.Text = G__COMPANYADDRESSLINE1
            lblAddress2.Text = G__COMPANYADDRESSLINE2
            lblDemo.Text = G__ISDEMOSTR

            ' A failed product code or expiry check only disables the parent menus. Login still
            ' follows.
            If G__PRODUCTCODE <> "Pay-v1.0" Then
                MsgBox("Intact Invalid Product Code Error.", MsgBoxStyle.Critical, Nothing)
                MDIParent1.MainMenu.Enabled = False
                MDIParent1.TopStrip.Enabled = False
            End If

            If G__CUR_DATE > G__EXPDATE Then
                MsgBox("Intact Exp. Date Error.", MsgBoxStyle.Critical, Nothing)
                MDIParent1.MainMenu.Enabled = False
                MDIParent1.TopStrip.Enabled = False
            End If

            CrDate = File.GetLastWriteTime(My.Application.Info.DirectoryPath & "\" & "License.int")

            frmLogin.ShowDialog()

            ' If the login leaves USEANDTHROW as "Cancel", the per-user settings are skipped. The
            ' flag is cleared so later forms start empty.
            If Trim(USEANDTHROW) = "Cancel" Then
                USEANDTHROW = ""
            Else
                SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='Desc_Img_File' And U_ID=?", G__CONNECTION)
                ' Appending "" turns a Nothing UID into an empty string for the parameter.
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                G__DESKTOPIMAGEFILE = Trim(SqlCMD.ExecuteScalar)
                SqlCMD = Nothing
                SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='Desc_Img_XX' And U_ID=?", G__CONNECTION)
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                G__XXdi = Trim(SqlCMD.ExecuteScalar)
                SqlCMD = Nothing
                SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='Desc_Img_YY' And U_ID=?", G__CONNECTION)
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                G__YYdi = Trim(SqlCMD.ExecuteScalar)
                SqlCMD = Nothing
                SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='ShowPrintPrev' And U_ID=?", G__CONNECTION)
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                G__SHOWPRINTPREVIEW = Trim(SqlCMD.ExecuteScalar)
                SqlCMD = Nothing
                SqlCMD = New OleDbCommand("Select FieldValue From P_EnvironmentSetup Where FieldDetail='ShowCoverPage' And U_ID=?", G__CONNECTION)
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                G__SHOWCOVERPAGE = Trim(SqlCMD.ExecuteScalar)
                SqlCMD = Nothing
                lblUser.Text = Trim(G__CURRENT_UNAME) & " (" & G__CURRENT_UID & ")"
                lblUType.Text = IIf(Trim(G__CURRENT_UTYPE) = "A", "Admin", "Operator")
                ' A missing image file or a non-numeric saved position leaves the designer image
                ' and location. Left and Top are skipped whenever the image load fails.
                Try
                    DeskTopImage.Image = Image.FromFile(G__DESKTOPIMAGEFILE)
                    DeskTopImage.Left = G__XXdi
                    DeskTopImage.Top = G__YYdi
                Catch ex As Exception
                End Try
                MDIParent1.BlockUnauthorisedServices()
                ' G__CONNECTION is closed after the last query in this method.
                G__CONNECTION.Close()
                ' The menus are disabled when the working year reaches the decrypted Trans_LT
                ' year. The form stays open.
                If Year(G__CUR_DATE) >= Trans_LT_Year Then
                    MsgBox("Memory Dump Error by Operating System.", MsgBoxStyle.Critical, Nothing)
                    MDIParent1.MainMenu.Enabled = False
                    MDIParent1.TopStrip.Enabled = False
                End If
                SetAllBuiltPayHeads()
                SetAllBuiltGPFHeads()
                SetAllBuiltGPFFooterHeads()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Modifier bits sit above the key code in KeyData (Shift &amp;H10000, Control &amp;H20000, Alt
    ''' &amp;H40000), so dividing by &amp;H10000 gives 0 to 7. Ctrl+Shift+Alt+F10 is &amp;H70079,
    ''' which gives ShiftState 7.
    ''' </summary>
    Private Sub frmMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim ScanCode As Short
        Dim ShiftState As Short
        ScanCode = e.KeyCode
        ShiftState = e.KeyData \ &H10000

        If ShiftState = 0 And ScanCode = Keys.F1 Then
        ElseIf ShiftState = 0 And ScanCode = Keys.F5 Then
            ' F5 puts the picture back at a fixed spot. The new spot is saved on exit like a
            ' dragged one.
            DeskTopImage.Left = 332
            DeskTopImage.Top = 151
        ElseIf ShiftState = 0 And ScanCode = Keys.F2 Then
            USEANDTHROW = "CurrentDate"
            frmDate.ShowDialog()
            USEANDTHROW = ""
        ElseIf ShiftState = 7 And ScanCode = Keys.F10 Then
            frmDeveloperPanel.Show()
        End If
    End Sub

    ''' <summary>
    ''' This opens its own connection because G__CONNECTION may already be closed. When MYQUIT is 0
    ''' the user stays in the program. Otherwise the picture file and position are saved for the
    ''' current user, save errors are ignored, and End stops the process.
    ''' </summary>
    Public Sub ExitPointFromSoftware()
        Dim SqlCMD As OleDbCommand
        Dim ConnectionObject As Object
        ConnectionObject = New OleDbConnection
        ConnectionObject.ConnectionString = ConString
        Try
            ConnectionObject.Open()
        Catch ex As Exception
        End Try
        ShowQuit(4)
        If MYQUIT = 0 Then
            ConnectionObject.Close()
            Exit Sub
        Else
            Try
                SqlCMD = New OleDbCommand("Update P_EnvironmentSetup Set FieldValue=? Where FieldDetail='Desc_Img_File' And U_ID=?", ConnectionObject)
                SqlCMD.Parameters.AddWithValue("@FieldValue", Trim(G__DESKTOPIMAGEFILE))
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                SqlCMD.ExecuteNonQuery()
                SqlCMD = New OleDbCommand("Update P_EnvironmentSetup Set FieldValue=? Where FieldDetail='Desc_Img_XX' And U_ID=?", ConnectionObject)
                SqlCMD.Parameters.AddWithValue("@FieldValue", CStr(DeskTopImage.Left))
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                SqlCMD.ExecuteNonQuery()
                SqlCMD = New OleDbCommand("Update P_EnvironmentSetup Set FieldValue=? Where FieldDetail='Desc_Img_YY' And U_ID=?", ConnectionObject)
                SqlCMD.Parameters.AddWithValue("@FieldValue", CStr(DeskTopImage.Top))
                SqlCMD.Parameters.AddWithValue("@U_ID", G__CURRENT_UID & "")
                SqlCMD.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Me.Close()
            ConnectionObject.Close()
            End
        End If
    End Sub

    Private Sub DeskTopImage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeskTopImage.DoubleClick
        ' Any error jumps to the end and leaves the current picture shown.
        On Error GoTo SynErr
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\" & "Picture Galery"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso Len(Trim(OpenFileDialog1.FileName)) > 0 Then
            G__DESKTOPIMAGEFILE = OpenFileDialog1.FileName
            DeskTopImage.Image = Image.FromFile(G__DESKTOPIMAGEFILE)
        End If
SynErr:
    End Sub

    Private Sub DeskTopImage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeskTopImage.MouseDown
        ' G__XXdi and G__YYdi hold the saved position after load, but a press overwrites them with
        ' the press point inside the picture. On exit the position is saved from DeskTopImage, not
        ' from these globals.
        G__XXdi = e.X
        G__YYdi = e.Y
    End Sub

    Private Sub DeskTopImage_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeskTopImage.MouseUp
        ' The picture moves by the distance between press and release. Pressing at (10,5) and
        ' releasing at (40,25) moves it 30 right and 20 down.
        DeskTopImage.Left = DeskTopImage.Left - (G__XXdi - e.X)
        DeskTopImage.Top = DeskTopImage.Top - (G__YYdi - e.Y)
    End Sub

    Private Sub lblDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.Click
        ' frmDate reads this mode while it is open. It is cleared after the modal dialog returns.
        USEANDTHROW = "CurrentDate"
        frmDate.ShowDialog()
        USEANDTHROW = ""
    End Sub

    Private Sub frmMenu_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Me.SendToBack()
    End Sub

    Private Sub Panel2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel2.DoubleClick
        ' This opens the same panel as Ctrl+Shift+Alt+F10.
        frmDeveloperPanel.Show()
    End Sub
End Class
