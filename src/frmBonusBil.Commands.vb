' Handles the bonus bill form's commands. Picking a bonus format loads its bill title from
' PS_BonusSettingHead. Format or category changes rebuild the employee list query when WantChange
' is set: for a new bill it reads pay history for the chosen year, and for an old bill it reads
' the saved bill details. GetNewBillReferenceID builds IDs of the form "Bonus <year>_<n>". The
' print, preview and page setup handlers pick a page setup key: the old bill's reference ID if a
' saved setup exists for it, otherwise "Bonus Bill". Each database helper opens its own connection
' from ConString and closes it before returning.
Partial Public Class frmBonusBil
    Inherits System.Windows.Forms.Form

    Private Sub cmbBonusFormatID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBonusFormatID.SelectedValueChanged
        Dim ObjCmd As OleDb.OleDbCommand
        Dim ObjDR As OleDb.OleDbDataReader

        Dim ObjCon As Object = New OleDb.OleDbConnection
        With ObjCon
            .ConnectionString = ConString
            .Open()
        End With

        ' OleDb binds "?" placeholders by position, so the parameter name given below does not
        ' affect matching.
        ObjCmd = New OleDb.OleDbCommand("Select BonusBillTitle From PS_BonusSettingHead Where BonusFormatID=?", ObjCon)
        With ObjCmd
            .Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", Trim(cmbBonusFormatID.Text)))
            ObjDR = .ExecuteReader
        End With

        ' If the format has no settings row, the current bill title stays unchanged.
        If ObjDR.Read Then
            txtBillTitle.Text = Trim(ObjDR.GetString(0))
        End If
        ObjDR.Close()
        ObjCmd = Nothing
        ObjDR = Nothing
        ObjCon.Close()

        ' WantChange lets the employee list refresh be suppressed, for example while the form is
        ' still filling its controls.
        If WantChange Then RefreshEmpList()
    End Sub

    Private Function GetNewBillReferenceID() As String
        Dim ObjCmd As OleDb.OleDbCommand
        Dim ObjDR As OleDb.OleDbDataReader
        Dim myMaxRecords As Double
        Dim NewSalaryReferenceID As String

        Dim ObjCon As Object = New OleDb.OleDbConnection
        With ObjCon
            .ConnectionString = ConString
            .open()
        End With
        ' The prefix uses only the year of the picked month, so every bill in that year shares one
        ' sequence.
        NewSalaryReferenceID = "Bonus " & Trim(dtBonusMonthYear.Value.Year)

        ObjCmd = New OleDb.OleDbCommand("Select Count(*) From PS_BonusBillHead Where BonusYear=" & Trim(dtBonusMonthYear.Value.Year), ObjCon)
        ObjDR = ObjCmd.ExecuteReader

        If ObjDR.Read Then
            ' If the count cannot be read as Int32, the sequence starts as if no bills existed for
            ' the year.
            Try
                myMaxRecords = ObjDR.GetInt32(0)
            Catch ex As Exception
                myMaxRecords = 0
            End Try
        Else
            myMaxRecords = 0
        End If
        myMaxRecords = myMaxRecords + 1
        ' Only a new bill probes for collisions. For example, with 3 bills for the year, n starts
        ' at 4. If "_4" already exists, n moves to 5, and so on until an unused ID is found.
        Do While rbNewBill.Checked AndAlso IsExistStrValue("PS_BonusBillHead", "BonusBillID", Trim(NewSalaryReferenceID) & "_" & myMaxRecords.ToString)
            myMaxRecords = myMaxRecords + 1
        Loop
        ' For an old bill the loop was skipped, so n drops back to the count itself. With 3 bills
        ' this gives "_3", the latest number rather than a fresh one.
        If rbOldBill.Checked = True Then myMaxRecords = myMaxRecords - 1
        NewSalaryReferenceID = Trim(NewSalaryReferenceID) & "_" & myMaxRecords.ToString
        ObjCmd = Nothing
        ObjDR = Nothing
        ObjCon.Close()
        Return NewSalaryReferenceID
    End Function

    Private Sub cmdSelectEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        frmObjEmpList.ShowDialog()
    End Sub

    Private Sub cmbCategory_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCategory.SelectedValueChanged
        If WantChange Then RefreshEmpList()
    End Sub
    ''' <summary>
    ''' Builds the employee query that frmObjEmpList runs, then calls SetGrid after the list is
    ''' reloaded. A new bill lists distinct employees paid in the selected year, filtered by
    ''' category unless "All" is chosen. An old bill lists the employees saved under cmbReferenceID,
    ''' in SeqNo order.
    ''' </summary>
    Private Sub RefreshEmpList()
        Dim mySQL As String
        If rbNewBill.Checked Then
            If Trim(cmbCategory.Text) = "All" Then
                mySQL = "Select Distinct Emp_ID From PS_PayHistoryOfEmployee Where P_Year=" & dtBonusMonthYear.Value.Year & ""
            Else
                ' Single quotes in the category are doubled so the name can be embedded in the SQL
                ' literal.
                mySQL = "Select Distinct Emp_ID From PS_PayHistoryOfEmployee Where P_Year=" & dtBonusMonthYear.Value.Year & " And Emp_ID In(Select Emp_ID From PS_Employee Where Category ='" & Replace(Trim(cmbCategory.Text), "'", "''") & "')"
            End If
        Else
            mySQL = "Select Distinct Emp_ID,SeqNo From PS_BonusBillDetails Where BonusBillID='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "' Order By SeqNo"
        End If
        frmObjEmpList.SqlStatement = mySQL
        frmObjEmpList.RefreshData()
        SetGrid()

    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        Dim frmObjPrinter As IntactPrinting.PrinterSetup
        Dim RefID As String
        ' An old bill with its own saved setup opens that setup. Otherwise the default "Bonus
        ' Bill" setup opens with SetupFor pointed at the bill's reference ID.
        If rbOldBill.Checked Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") Then
                RefID = Trim(cmbReferenceID.Text)
                frmObjPrinter = New IntactPrinting.PrinterSetup(RefID, PD)
            Else
                RefID = "Bonus Bill"
                frmObjPrinter = New IntactPrinting.PrinterSetup(RefID, PD)
                frmObjPrinter.SetupFor = Trim(cmbReferenceID.Text)
            End If
        Else
            RefID = "Bonus Bill"
            frmObjPrinter = New IntactPrinting.PrinterSetup(RefID, PD)
        End If
        frmObjPrinter.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        ' PrintReport runs before the permission check. The print dialog itself only opens when
        ' Perm.Print is "Y".
        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub
        Dim RefID As String
        If rbOldBill.Checked Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") Then
                RefID = Trim(cmbReferenceID.Text)
            Else
                RefID = "Bonus Bill"
            End If
        Else
            RefID = "Bonus Bill"
        End If

        Dim frmObjPrinter As New IntactPrinting.PrinterSetup(RefID, PD)
        frmObjPrinter.ShowPrintDialog()
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        ' Same setup key rule as printing, but opens the preview dialog instead.
        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub
        Dim RefID As String
        If rbOldBill.Checked Then
            If IsAnyRecord("IntactPageSetupEnvironment", "SetupFor='" & Replace(Trim(cmbReferenceID.Text), "'", "''") & "'") Then
                RefID = Trim(cmbReferenceID.Text)
            Else
                RefID = "Bonus Bill"
            End If
        Else
            RefID = "Bonus Bill"
        End If

        Dim frmObjPrinter As New IntactPrinting.PrinterSetup(RefID, PD)
        frmObjPrinter.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' Returns the IsRoundOff setting for a bonus format and pay head. If the query throws, it
    ''' returns an empty string.
    ''' </summary>
    Private Function IsRoundOffDistHead(ByVal ArearFormatID As String, ByVal HeadID As String) As String
        Dim ObjCmd As OleDb.OleDbCommand
        Dim isRoundOff As String

        Dim ObjCon As Object = New OleDb.OleDbConnection
        With ObjCon
            .ConnectionString = ConString
            .open()
        End With

        ObjCmd = New OleDb.OleDbCommand("Select IsRoundOff From PS_BonusBillSetting Where BonusFormatID=? And PayHeadID=? ", ObjCon)
        With ObjCmd
            .Parameters.Add(New OleDb.OleDbParameter("@BonusFormatID", Trim(ArearFormatID)))
            .Parameters.Add(New OleDb.OleDbParameter("@PayHeadID", Trim(HeadID)))
        End With
        Try
            isRoundOff = ObjCmd.ExecuteScalar
            IsRoundOffDistHead = isRoundOff
        Catch ex As Exception
            IsRoundOffDistHead = ""
        End Try

        ObjCon.Close()
    End Function

    Private Sub cmbDistField_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDistField.SelectedValueChanged
        ' Income Tax shows the education cess panel and hides the rest-to-GPF option. Every other
        ' field does the opposite.
        If Trim(cmbDistField.Text) = "Income Tax" Then
            eduCessPan.Visible = True
            chkRestAmtToGPF.Visible = False
        Else
            eduCessPan.Visible = False
            chkRestAmtToGPF.Visible = True
        End If
    End Sub

End Class
