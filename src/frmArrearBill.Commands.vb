' Handles the commands of the arrear bill form. The user works in one of two modes: a new bill
' built from an arrear format over a month range, or an existing bill picked by its reference ID.
' The mode and its combo boxes drive the shared state: byteOperation, chkTotAmt, the employee list
' query and the print setup source. Grid cells qualify for editing through a floating text box
' that recalculates totals as the user types. The print and preview commands call PrintReport
' first, which loads print settings into shared variables before any dialog opens.
Option Strict Off
Option Explicit On

Imports DatabaseLibrary
Imports System.Data.OleDb

Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form

    'Set Print Setup
    'End Set Print Setup

    'OBJECT OF EMPLOYEE LIST FORM

    Private Sub PrintReport()

        ' Exit Sub here only leaves PrintReport, so the print and preview handlers check
        ' Perm.Print again after calling it.
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Arrear Bill.", MsgBoxStyle.Information)
            Exit Sub
        End If

        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        ' ReDim PGTot(Grid.Cols) gives indexes 0 to Grid.Cols, one more slot than the grid has
        ' columns, and clears any page totals left from an earlier print.
        RepSection = 1
        ReDim PGTot(Grid.Cols)

        ' An existing bill uses print settings saved under its own reference ID when a
        ' P_PrintSetupEnvironment row exists for it; otherwise, and for every new bill, the
        ' generic "Arrear Bill" settings apply. Single quotes are doubled so an apostrophe in the
        ' ID keeps the filter valid.
        If rbOldBill.Checked = True Then
            If IsAnyRecord("P_PrintSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") = True Then
                strPrintSetupSource = Trim(cmbReferenceID.Text)
            Else
                strPrintSetupSource = "Arrear Bill"
            End If
        Else
            strPrintSetupSource = "Arrear Bill"
        End If

        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        ' A blank font face in the setup falls back to Verdana so the report always has a font to
        ' draw with.
        If Trim(NormalFontFace) = "" Then
            NormalFontFace = "Verdana"
        End If

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub
    Private Sub cmdSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetup.Click
        Dim FrmSetup As New frmReportSetupDialog
        ' Both modes open the dialog on the "Arrear Bill" source; only an existing bill passes its
        ' reference ID as the sub-source.
        If rbOldBill.Checked = True Then
            FrmSetup.strSource = "Arrear Bill"
            FrmSetup.strSubSource = Trim(cmbReferenceID.Text)
        Else
            FrmSetup.strSource = "Arrear Bill"
            FrmSetup.strSubSource = ""
        End If

        FrmSetup.ShowDialog()
        FrmSetup = Nothing

    End Sub
    Private Sub SetText()
        ' Columns before index 7 never get the editor, so it is not positioned for them.
        If Grid.Col < 7 Then
            Exit Sub
        End If
        ' Cell coordinates are divided by 15, treating them as twips at 15 per pixel, so the text
        ' box sits exactly over the current cell; for example a CellTop of 300 places it 20 pixels
        ' below the grid's top edge.
        TxtTemp.Top = Grid.Top + Grid.CellTop / 15
        TxtTemp.Left = Grid.Left + Grid.CellLeft / 15
        TxtTemp.Width = Grid.CellWidth / 15
        TxtTemp.Height = Grid.CellHeight / 15
        TxtTemp.BringToFront()
    End Sub
    Private Sub Grid_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.EnterCell
        ' A cell is editable only below the fixed rows and outside the last row, when header row 6
        ' of its column is "M" and either row 0 holds the income tax, GPF or cash head ID or row 4
        ' starts with "ND".
        If (Grid.Row >= Grid.FixedRows) And (Grid.Row < Grid.Rows - 1) And Trim(Grid.TextMatrix(6, Grid.Col)) = "M" And (Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strIncomeTaxHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strGPFHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strCashHeadID) Or Mid(Trim(Grid.TextMatrix(4, Grid.Col)), 1, 2) = "ND") Then
            ' Visible is set before Text, so the assignment two lines down fires TextChanged with
            ' the editor visible and recomputes the month and column totals straight away.
            TxtTemp.Visible = True
            SetText()
            TxtTemp.Text = Grid.TextMatrix(Grid.Row, Grid.Col)
            TxtTemp.Focus()
        End If
    End Sub
    Private Sub Grid_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.LeaveCell

        ' Uses the same column test as Grid_EnterCell but without the last-row exclusion, and
        ' rewrites the edited value with two decimals through DeformatNum and FormatNum.
        If (Grid.Row >= Grid.FixedRows) And Trim(Grid.TextMatrix(6, Grid.Col)) = "M" And (Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strIncomeTaxHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strGPFHeadID) Or Trim(Grid.TextMatrix(0, Grid.Col)) = Trim(strCashHeadID) Or Mid(Trim(Grid.TextMatrix(4, Grid.Col)), 1, 2) = "ND") Then
            Grid.TextMatrix(Grid.Row, Grid.Col) = FormatNum(DeformatNum(Grid.TextMatrix(Grid.Row, Grid.Col)), 2)
        End If

        ' The editor is hidden on every cell exit, editable or not, so it never lingers over
        ' another cell.
        TxtTemp.Visible = False

    End Sub


    Private Sub TxtTemp_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTemp.TextChanged
        ' Each change is copied into the grid at once. Totals are recomputed only while the editor
        ' is visible, so text set while it is hidden does not trigger recalculation.
        Grid.TextMatrix(Grid.Row, Grid.Col) = TxtTemp.Text
        If TxtTemp.Visible = True Then
            CalculateMonthTotal(Grid.Row, Grid.Col)
            CalculateColumnTotal()
        End If
    End Sub
    Private Sub TxtTemp_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtTemp.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' GetDigit filters the key for an unsigned decimal number; a KeyAscii of 0 means the key
        ' was rejected, so the event is marked handled and the character is dropped.
        GetDigit(TxtTemp.Text, KeyAscii, Mode.UnsignedFloat)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub Grid_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles Grid.Scroll
        ' The editor was placed against the cell's old screen position, so it is hidden rather
        ' than left floating over the wrong cell after a scroll.
        TxtTemp.Visible = False
    End Sub
    Private Sub cmdShowBill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowBill.Click

        If rbNewBill.Checked = True Then
            If Trim(cmbArrearFormatID.Text) = "" Then
                MsgBox("Arrear Format ID Should Not Be Blank.", MsgBoxStyle.Critical)
                cmbArrearFormatID.Focus()
                Exit Sub
            End If
        End If

        ' Months are compared as Year*12+Month so the day part is ignored; Mar 2020 gives 24243
        ' and Jan 2021 gives 24253, so that range passes and the reverse is rejected.
        If dtBillFrom.Value.Year * 12 + dtBillFrom.Value.Month > dtBillTo.Value.Year * 12 + dtBillTo.Value.Month Then
            MsgBox("Invalid Months Range of Arrear Bill.", MsgBoxStyle.Critical)
            dtBillFrom.Focus()
            Exit Sub
        End If

        ' The as-per-pay date is stored in the shared G__tmpDATE1 before the grid is rebuilt and
        ' filled.
        G__tmpDATE1 = dtAsPerPay.Value
        SetGrid()
        'Load data in grid
        FillGridByData()

    End Sub
    Private Sub rbOldBill_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbOldBill.CheckedChanged
        If rbOldBill.Checked = True Then
            ' The employee list is refreshed only while WantChange is True, which lets the form
            ' switch modes without querying.
            If WantChange = True Then
                RefreshEmpList()
            End If
            cmbArrearFormatID.Enabled = False
            cmbReferenceID.Enabled = True
            ' byteOperation 2 marks a modify operation and 1 a new one, mirrored in txtOperation;
            ' only the old-bill path resets chkTotAmt.
            byteOperation = 2
            txtOperation.Text = "MODIFY"
            chkTotAmt = 0
        End If
    End Sub
    Private Sub rbNewBill_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbNewBill.CheckedChanged

        If rbNewBill.Checked = True Then
            If WantChange = True Then
                RefreshEmpList()
            End If
            cmbArrearFormatID.Enabled = True
            cmbReferenceID.Enabled = False
            byteOperation = 1
            txtOperation.Text = "NEW"
        End If
    End Sub
    Private Sub cmbReferenceID_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbReferenceID.SelectedValueChanged
        chkTotAmt = 0
        If WantChange = True Then
            RefreshEmpList()
        End If
    End Sub

    Private Sub cmbArrearFormatID_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbArrearFormatID.SelectedValueChanged
        Dim cmd As OleDbCommand
        Dim rs As OleDbDataReader
        Dim conn As Object = New OleDbConnection
        conn.ConnectionString = ConString
        conn.Open()

        ' The query is parameterised; when no row matches, txtBillTitle keeps its previous text.
        cmd = New OleDbCommand("Select ArrearBillTitle From PS_ArrearSettingHead Where ArrearFormatID=?", conn)
        cmd.Parameters.Add(New OleDbParameter("@ArrearFormatID", Trim(cmbArrearFormatID.Text)))
        rs = cmd.ExecuteReader
        If rs.Read Then
            txtBillTitle.Text = Trim(rs.GetString(0))
        End If
        rs.Close()
        cmd = Nothing : rs = Nothing
        conn.Close()

        If WantChange = True Then
            RefreshEmpList()
        End If

        ' Format IDs beginning with "PA", in any case, enable GroupBox7; all others disable it.
        If Trim(UCase(Mid(cmbArrearFormatID.Text, 1, 2))) = "PA" Then
            GroupBox7.Enabled = True
        Else
            GroupBox7.Enabled = False
        End If

    End Sub
    Private Function GetNewBillReferenceID() As String
        Dim RS As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim con As Object = New OleDbConnection

        con.ConnectionString = ConString
        con.open()
        Dim TempCount As Double
        Dim TempString As String
        ' Builds an ID of the form "AR-<from>:<to>_N", where N is derived from the bills already
        ' stored for the same month range.
        TempString = "AR-" + Format(dtBillFrom.Value, "MMM-yy") + ":" + Format(dtBillTo.Value, "MMM-yy")

        ' Counts the bills whose from and to months and years match exactly; a read or conversion
        ' failure counts as zero.
        cmd = New OleDbCommand("Select Count(*) From PS_ArrearBillHead Where BillFromMonth=" & dtBillFrom.Value.Month & " And BillFromYear=" & dtBillFrom.Value.Year & " And BillToMonth=" & dtBillTo.Value.Month & " And BillToYear=" & dtBillTo.Value.Year, con)
        RS = cmd.ExecuteReader
        If RS.Read Then
            Try
                TempCount = RS.GetInt32(0)
            Catch ex As Exception
                TempCount = 0
            End Try
        Else
            TempCount = 0
        End If
        TempCount = TempCount + 1
        ' For a new bill the suffix is raised until unused: with 2 matching bills N starts at 3,
        ' and becomes 4 if "_3" already exists. AndAlso keeps the existence check from running for
        ' an existing bill.
        Do While rbNewBill.Checked AndAlso IsExistStrValue("PS_ArrearBillHead", "ArrearBillID", Trim(TempString) + "_" + TempCount.ToString)
            TempCount = TempCount + 1
        Loop

        If rbOldBill.Checked = True Then
            ' For an existing bill no loop runs and N drops back to the plain count, so 2 matching
            ' bills yield "_2".
            TempCount = TempCount - 1
        End If
        TempString = Trim(TempString) + "_" + TempCount.ToString
        cmd = Nothing : RS = Nothing

        con.Close()
        Return TempString
    End Function

    Private Sub cmdSelectEmp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectEmp.Click

        frmObjEmpList.ShowDialog()

    End Sub
    Private Sub RefreshEmpList()
        Dim TempStrSql As String

        ' Without display permission the employee list and grid are left unchanged.
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display arrear bill.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If rbNewBill.Checked = True Then
            ' New bills take each employee with a pay bill row whose month falls within the
            ' selected range, with both ends set to the 1st so days are ignored; rows with
            ' PayBillID 'ForNewBill' are excluded.
            TempStrSql = "Select Distinct EmpID From PS_PayBillEmpDetails Where " & _
                                " PayBillID<>'ForNewBill' And " & _
                                "Cast(Str(P_Year)+'-'+Str(P_Mon)+'-'+'1' As datetime) Between '" & _
                                Trim(Str(dtBillFrom.Value.Year)) & "-" & Trim(Str(dtBillFrom.Value.Month)) & "-1' And '" & _
                                Trim(Str(dtBillTo.Value.Year)) & "-" & Trim(Str(dtBillTo.Value.Month)) & "-1'"
        Else
            ' Existing bills take the employees already stored on that bill, in their saved SeqNo
            ' order.
            TempStrSql = "Select Distinct Emp_ID,SeqNo From PS_ArrearBillDetails Where " & _
                                "ArrearBillID='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "' Order By SeqNo"
        End If

        ' The query must be set before RefreshData, and the grid is rebuilt afterwards so it
        ' matches the new employee list.
        frmObjEmpList.SqlStatement = TempStrSql
        frmObjEmpList.RefreshData()

        SetGrid()

    End Sub

    Private Sub dtBillFrom_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtBillFrom.LostFocus
        ' Pushes the other date along so From never exceeds To; these refreshes ignore WantChange.
        If (dtBillFrom.Value > dtBillTo.Value) Then
            dtBillTo.Value = dtBillFrom.Value
        End If
        RefreshEmpList()
    End Sub

    Private Sub dtBillTo_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtBillTo.LostFocus
        If (dtBillTo.Value < dtBillFrom.Value) Then
            dtBillFrom.Value = dtBillTo.Value
        End If
        RefreshEmpList()
    End Sub

    Private Sub rdbNetAmtMonth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdbNetAmtMonth.CheckedChanged

        ' The three net-amount options enable only their own inputs: the GPF month range,
        ' txtNetAmtPer or txtNetAmtRs.
        If rdbNetAmtMonth.Checked = True Then

            dtPostToGPFFrom.Enabled = True
            dtPostToGPFTo.Enabled = True
            txtNetAmtPer.Enabled = False
            txtNetAmtRs.Enabled = False
            rdbNetAmtMonth.Focus()
        End If
    End Sub

    Private Sub rdbNetAmtPer_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdbNetAmtPer.CheckedChanged
        If rdbNetAmtPer.Checked = True Then
            dtPostToGPFFrom.Enabled = False
            dtPostToGPFTo.Enabled = False
            txtNetAmtPer.Enabled = True
            txtNetAmtRs.Enabled = False
            txtNetAmtPer.Focus()
        End If
    End Sub

    Private Sub rdbNetAmtRs_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdbNetAmtRs.CheckedChanged
        If rdbNetAmtRs.Checked = True Then
            dtPostToGPFFrom.Enabled = False
            dtPostToGPFTo.Enabled = False
            txtNetAmtPer.Enabled = False
            txtNetAmtRs.Enabled = True
            txtNetAmtRs.Focus()
        End If
    End Sub

    Private Sub cmdPageSetting_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPageSetting.Click

        Dim TmpSource As String
        'Printer Setup Option
        Dim PS As IntactPrinting.PrinterSetup

        ' Page setup is looked up in IntactPageSetupEnvironment, not the table PrintReport reads,
        ' so the two can pick different sources for the same bill. Without a saved page setup for
        ' the bill, the generic setup opens with SetupFor set to the reference ID.
        If rbOldBill.Checked = True Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") = True Then
                TmpSource = Trim(cmbReferenceID.Text)
                PS = New IntactPrinting.PrinterSetup(TmpSource, PD)
            Else
                TmpSource = "Arrear Bill"
                PS = New IntactPrinting.PrinterSetup(TmpSource, PD)
                PS.SetupFor = Trim(cmbReferenceID.Text)
            End If
        Else
            TmpSource = "Arrear Bill"
            PS = New IntactPrinting.PrinterSetup(TmpSource, PD)
        End If
        PS.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintReport.Click

        Dim TmpSource As String
        ' PrintReport must run first to load the print settings and alignment into shared state.
        PrintReport()
        If Perm.Print <> "Y" Then
            Exit Sub
        End If
        'Printer Setup Option
        If rbOldBill.Checked = True Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") = True Then
                TmpSource = Trim(cmbReferenceID.Text)
            Else
                TmpSource = "Arrear Bill"
            End If
        Else
            TmpSource = "Arrear Bill"
        End If

        Dim PS As New IntactPrinting.PrinterSetup(TmpSource, PD)

        PS.ShowPrintDialog()

    End Sub

    Private Sub cmdPrintPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintPreview.Click

        Dim TmpSource As String
        ' Same sequence as printing, but the dialog opened is the print preview.
        PrintReport()
        If Perm.Print <> "Y" Then
            Exit Sub
        End If
        'Printer Setup Option
        If rbOldBill.Checked = True Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") = True Then
                TmpSource = Trim(cmbReferenceID.Text)
            Else
                TmpSource = "Arrear Bill"
            End If
        Else
            TmpSource = "Arrear Bill"
        End If

        Dim PS As New IntactPrinting.PrinterSetup(TmpSource, PD)

        PS.ShowPrintPreviewDialog()

    End Sub

    ''' <summary>
    ''' Returns the IsRoundOff value for a format and pay head pair. A missing row gives Nothing,
    ''' while any failure in the query or in converting the result gives an empty string.
    ''' </summary>
    Private Function IsRoundOffDistHead(ByVal ArearFormatID As String, ByVal HeadID As String) As String
        Dim cmd As OleDbCommand
        Dim conn As Object = New OleDbConnection
        conn.ConnectionString = ConString
        conn.open()

        cmd = New OleDbCommand("Select IsRoundOff From PS_ArrearBillSetting Where ArrearFormatID=? And " & _
                    "PayHeadID=? ", conn)
        cmd.Parameters.Add(New OleDbParameter("@ArrearFormatID", Trim(ArearFormatID)))
        cmd.Parameters.Add(New OleDbParameter("@PayHeadID", Trim(HeadID)))

        Dim TmpStr As String
        Try
            TmpStr = cmd.ExecuteScalar()
            IsRoundOffDistHead = TmpStr
        Catch ex As Exception
            IsRoundOffDistHead = ""
        End Try
        conn.Close()
    End Function

    Private Sub rdbBasicPay_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdbBasicPay.CheckedChanged
        If rdbBasicPay.Checked = True Then
            ' Stores the chosen arrear basis in the shared G__PAYARREARTYPE, as "BasicPay" here or
            ' "PayBand" below.
            G__PAYARREARTYPE = "BasicPay"
        End If
    End Sub

    Private Sub rdbPayBand_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rdbPayBand.CheckedChanged
        If rdbPayBand.Checked = True Then
            G__PAYARREARTYPE = "PayBand"
        End If
    End Sub

End Class
