''' <summary>
''' Shows an about window inside the main MDI window, filling its labels on load from global license
''' and company values; the exit button closes it.
''' </summary>
Public NotInheritable Class frmAboutProduct


    Private Sub frmAboutProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = My.Forms.MDIParent1
        lblProductCode.Text = "Pay-v1.0"
        lblLicenseNo.Text = G__LICENSENUMBER
        lblIsDemo.Text = G__ISDEMOSTR
        ' A count of 5 shows as "5 Users."
        lblNumberOfUsers.Text = G__NOOFUSERS & " Users."
        lblCompName.Text = G__COMPANYNAME
        lblAddress1.Text = G__COMPANYADDRESSLINE1
        lblAddress2.Text = G__COMPANYADDRESSLINE2
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
End Class
