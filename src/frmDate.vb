''' <summary>
''' A date-entry dialog whose behaviour depends on the shared USEANDTHROW string set before it
''' opens. For "CurrentDate" it preloads the day after G__CUR_DATE. Pressing Enter in the picker
''' stores that date as the "Cur_Date" environment value, subject to the date policy and the admin
''' lock date. Escape closes the dialog and leaves USEANDTHROW as "ESCAP".
''' </summary>
Public Class frmDate

    Private Sub frmDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim NK As Short
        NK = Asc(e.KeyChar)
        If NK = 27 Then USEANDTHROW = "ESCAP" : Me.Close()
        e.KeyChar = Chr(NK)
        If NK = 0 Then e.Handled = True
    End Sub

    Private Sub frmDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If USEANDTHROW = "CurrentDate" Then
            Me.Text = "Current Date"
            ' Adding 1 to the OLE Automation value advances exactly one day, so 1 Jan becomes 2
            ' Jan.
            dtDate.Value = DateTime.FromOADate(G__CUR_DATE.ToOADate + 1)

        ElseIf USEANDTHROW = "CurrentVoucherDate" Then

        ElseIf USEANDTHROW = "FinancialYear" Then
            
        End If
    End Sub

    Private Sub dtDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtDate.KeyDown

        If e.KeyCode = 13 Then

            If USEANDTHROW = "CurrentDate" Then

                If Trim(G__CUR_DATE_POLICY) = "Automatic" And Trim(G__CURRENT_UID) <> "ADMIN" Then
                    MsgBox("You Can't Set Current Date. The Current Date Policy Has Been Set As Automatic. Meet administrator to set it Manual.", MsgBoxStyle.Critical)
                Else
                    ' The date must be strictly later than the lock date, so the lock date itself
                    ' is refused unless the user is ADMIN.
                    If dtDate.Value > G__ADMIN_LOCK_DATE Or Trim(G__CURRENT_UID) = "ADMIN" Then
                        Call SetEnvironment("Cur_Date", Format(dtDate.Value, "dd-MMM-yyyy"), "**", "")
                    Else
                        MsgBox("You Can't Set Current Date Before The Admin Lock Date. Meet administrator to unlock it.", MsgBoxStyle.Critical)
                    End If
                End If

            ElseIf USEANDTHROW = "CurrentVoucherDate" Then

            End If
            ' The dialog closes on Enter whether the date was saved or refused.
            Me.Close()

        End If
    End Sub
End Class
