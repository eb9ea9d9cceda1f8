<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grpOparation = New System.Windows.Forms.GroupBox
        Me.txtOperation = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblCurDatePolicy = New System.Windows.Forms.Label
        Me.cmbCurDatePolicy = New System.Windows.Forms.ComboBox
        Me.lblCurDate = New System.Windows.Forms.Label
        Me.dtCurDate = New System.Windows.Forms.DateTimePicker
        Me.lblVoucherDtPolicy = New System.Windows.Forms.Label
        Me.cmbVoucherDtPolicy = New System.Windows.Forms.ComboBox
        Me.lblVoucherNoPolicy = New System.Windows.Forms.Label
        Me.cmbVoucherNoPolicy = New System.Windows.Forms.ComboBox
        Me.lblDAPercentage = New System.Windows.Forms.Label
        Me.txtDAPercentage = New System.Windows.Forms.TextBox
        Me.chkShowPrintPrev = New System.Windows.Forms.CheckBox
        Me.chkShowCoverPage = New System.Windows.Forms.CheckBox
        Me.lblAdminLockDate = New System.Windows.Forms.Label
        Me.dtAdminLockDate = New System.Windows.Forms.DateTimePicker
        Me.cmbExit = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.grpOparation.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Controls.Add(Me.grpOparation)
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 60)
        Me.Panel1.TabIndex = 100
        '
        'grpOparation
        '
        Me.grpOparation.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpOparation.Controls.Add(Me.txtOperation)
        Me.grpOparation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOparation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpOparation.Location = New System.Drawing.Point(2, 1)
        Me.grpOparation.Name = "grpOparation"
        Me.grpOparation.Size = New System.Drawing.Size(108, 56)
        Me.grpOparation.TabIndex = 0
        Me.grpOparation.TabStop = False
        Me.grpOparation.Text = "Operation"
        '
        'txtOperation
        '
        Me.txtOperation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOperation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtOperation.Location = New System.Drawing.Point(3, 18)
        Me.txtOperation.Name = "txtOperation"
        Me.txtOperation.Size = New System.Drawing.Size(99, 27)
        Me.txtOperation.TabIndex = 0
        Me.txtOperation.Text = "NEW"
        Me.txtOperation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeading
        '
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblHeading.Location = New System.Drawing.Point(114, 9)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(280, 40)
        Me.lblHeading.TabIndex = 1
        Me.lblHeading.Text = "Environment Setting"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblCurDatePolicy)
        Me.Panel2.Controls.Add(Me.cmbCurDatePolicy)
        Me.Panel2.Controls.Add(Me.lblCurDate)
        Me.Panel2.Controls.Add(Me.dtCurDate)
        Me.Panel2.Controls.Add(Me.lblVoucherDtPolicy)
        Me.Panel2.Controls.Add(Me.cmbVoucherDtPolicy)
        Me.Panel2.Controls.Add(Me.lblVoucherNoPolicy)
        Me.Panel2.Controls.Add(Me.cmbVoucherNoPolicy)
        Me.Panel2.Controls.Add(Me.lblDAPercentage)
        Me.Panel2.Controls.Add(Me.txtDAPercentage)
        Me.Panel2.Controls.Add(Me.chkShowPrintPrev)
        Me.Panel2.Controls.Add(Me.chkShowCoverPage)
        Me.Panel2.Controls.Add(Me.lblAdminLockDate)
        Me.Panel2.Controls.Add(Me.dtAdminLockDate)
        Me.Panel2.Controls.Add(Me.cmbExit)
        Me.Panel2.Controls.Add(Me.cmdSave)
        Me.Panel2.Location = New System.Drawing.Point(0, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(400, 291)
        Me.Panel2.TabIndex = 0
        '
        'lblCurDatePolicy
        '
        Me.lblCurDatePolicy.AutoSize = True
        Me.lblCurDatePolicy.ForeColor = System.Drawing.Color.Navy
        Me.lblCurDatePolicy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurDatePolicy.Location = New System.Drawing.Point(10, 15)
        Me.lblCurDatePolicy.Name = "lblCurDatePolicy"
        Me.lblCurDatePolicy.Size = New System.Drawing.Size(155, 16)
        Me.lblCurDatePolicy.Text = "Current Date Policy"
        '
        'cmbCurDatePolicy
        '
        Me.cmbCurDatePolicy.BackColor = System.Drawing.Color.LightYellow
        Me.cmbCurDatePolicy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCurDatePolicy.Location = New System.Drawing.Point(170, 12)
        Me.cmbCurDatePolicy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurDatePolicy.Name = "cmbCurDatePolicy"
        Me.cmbCurDatePolicy.Size = New System.Drawing.Size(150, 22)
        Me.cmbCurDatePolicy.TabIndex = 1
        '
        'lblCurDate
        '
        Me.lblCurDate.AutoSize = True
        Me.lblCurDate.ForeColor = System.Drawing.Color.Navy
        Me.lblCurDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurDate.Location = New System.Drawing.Point(10, 43)
        Me.lblCurDate.Name = "lblCurDate"
        Me.lblCurDate.Size = New System.Drawing.Size(155, 16)
        Me.lblCurDate.Text = "Current Date"
        '
        'dtCurDate
        '
        Me.dtCurDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtCurDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtCurDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtCurDate.Location = New System.Drawing.Point(170, 40)
        Me.dtCurDate.Name = "dtCurDate"
        Me.dtCurDate.Size = New System.Drawing.Size(150, 22)
        Me.dtCurDate.TabIndex = 2
        '
        'lblVoucherDtPolicy
        '
        Me.lblVoucherDtPolicy.AutoSize = True
        Me.lblVoucherDtPolicy.ForeColor = System.Drawing.Color.Navy
        Me.lblVoucherDtPolicy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoucherDtPolicy.Location = New System.Drawing.Point(10, 71)
        Me.lblVoucherDtPolicy.Name = "lblVoucherDtPolicy"
        Me.lblVoucherDtPolicy.Size = New System.Drawing.Size(155, 16)
        Me.lblVoucherDtPolicy.Text = "Voucher Date Policy"
        '
        'cmbVoucherDtPolicy
        '
        Me.cmbVoucherDtPolicy.BackColor = System.Drawing.Color.LightYellow
        Me.cmbVoucherDtPolicy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVoucherDtPolicy.Location = New System.Drawing.Point(170, 68)
        Me.cmbVoucherDtPolicy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVoucherDtPolicy.Name = "cmbVoucherDtPolicy"
        Me.cmbVoucherDtPolicy.Size = New System.Drawing.Size(150, 22)
        Me.cmbVoucherDtPolicy.TabIndex = 3
        '
        'lblVoucherNoPolicy
        '
        Me.lblVoucherNoPolicy.AutoSize = True
        Me.lblVoucherNoPolicy.ForeColor = System.Drawing.Color.Navy
        Me.lblVoucherNoPolicy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoucherNoPolicy.Location = New System.Drawing.Point(10, 99)
        Me.lblVoucherNoPolicy.Name = "lblVoucherNoPolicy"
        Me.lblVoucherNoPolicy.Size = New System.Drawing.Size(155, 16)
        Me.lblVoucherNoPolicy.Text = "Voucher No. Policy"
        '
        'cmbVoucherNoPolicy
        '
        Me.cmbVoucherNoPolicy.BackColor = System.Drawing.Color.LightYellow
        Me.cmbVoucherNoPolicy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVoucherNoPolicy.Location = New System.Drawing.Point(170, 96)
        Me.cmbVoucherNoPolicy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVoucherNoPolicy.Name = "cmbVoucherNoPolicy"
        Me.cmbVoucherNoPolicy.Size = New System.Drawing.Size(150, 22)
        Me.cmbVoucherNoPolicy.TabIndex = 4
        '
        'lblDAPercentage
        '
        Me.lblDAPercentage.AutoSize = True
        Me.lblDAPercentage.ForeColor = System.Drawing.Color.Navy
        Me.lblDAPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDAPercentage.Location = New System.Drawing.Point(10, 127)
        Me.lblDAPercentage.Name = "lblDAPercentage"
        Me.lblDAPercentage.Size = New System.Drawing.Size(155, 16)
        Me.lblDAPercentage.Text = "D.A. Percentage"
        '
        'txtDAPercentage
        '
        Me.txtDAPercentage.BackColor = System.Drawing.Color.LightYellow
        Me.txtDAPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDAPercentage.Location = New System.Drawing.Point(170, 124)
        Me.txtDAPercentage.Name = "txtDAPercentage"
        Me.txtDAPercentage.Size = New System.Drawing.Size(100, 22)
        Me.txtDAPercentage.TabIndex = 5
        '
        'chkShowPrintPrev
        '
        Me.chkShowPrintPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowPrintPrev.Location = New System.Drawing.Point(170, 152)
        Me.chkShowPrintPrev.Name = "chkShowPrintPrev"
        Me.chkShowPrintPrev.Size = New System.Drawing.Size(200, 20)
        Me.chkShowPrintPrev.TabIndex = 6
        Me.chkShowPrintPrev.Text = "Show Print Preview"
        Me.chkShowPrintPrev.UseVisualStyleBackColor = True
        '
        'chkShowCoverPage
        '
        Me.chkShowCoverPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowCoverPage.Location = New System.Drawing.Point(170, 180)
        Me.chkShowCoverPage.Name = "chkShowCoverPage"
        Me.chkShowCoverPage.Size = New System.Drawing.Size(200, 20)
        Me.chkShowCoverPage.TabIndex = 7
        Me.chkShowCoverPage.Text = "Show Cover Page"
        Me.chkShowCoverPage.UseVisualStyleBackColor = True
        '
        'lblAdminLockDate
        '
        Me.lblAdminLockDate.AutoSize = True
        Me.lblAdminLockDate.ForeColor = System.Drawing.Color.Navy
        Me.lblAdminLockDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdminLockDate.Location = New System.Drawing.Point(10, 211)
        Me.lblAdminLockDate.Name = "lblAdminLockDate"
        Me.lblAdminLockDate.Size = New System.Drawing.Size(155, 16)
        Me.lblAdminLockDate.Text = "Admin Lock Date"
        '
        'dtAdminLockDate
        '
        Me.dtAdminLockDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtAdminLockDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtAdminLockDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtAdminLockDate.Location = New System.Drawing.Point(170, 208)
        Me.dtAdminLockDate.Name = "dtAdminLockDate"
        Me.dtAdminLockDate.Size = New System.Drawing.Size(150, 22)
        Me.dtAdminLockDate.TabIndex = 8
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.Color.Tan
        Me.cmbExit.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExit.Location = New System.Drawing.Point(90, 246)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.Size = New System.Drawing.Size(102, 28)
        Me.cmbExit.TabIndex = 9
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Tan
        Me.cmdSave.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(200, 246)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(102, 28)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(400, 351)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Environment Setting"
        Me.Panel1.ResumeLayout(False)
        Me.grpOparation.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpOparation As System.Windows.Forms.GroupBox
    Friend WithEvents txtOperation As System.Windows.Forms.Label
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblCurDatePolicy As System.Windows.Forms.Label
    Friend WithEvents cmbCurDatePolicy As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurDate As System.Windows.Forms.Label
    Friend WithEvents dtCurDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblVoucherDtPolicy As System.Windows.Forms.Label
    Friend WithEvents cmbVoucherDtPolicy As System.Windows.Forms.ComboBox
    Friend WithEvents lblVoucherNoPolicy As System.Windows.Forms.Label
    Friend WithEvents cmbVoucherNoPolicy As System.Windows.Forms.ComboBox
    Friend WithEvents lblDAPercentage As System.Windows.Forms.Label
    Friend WithEvents txtDAPercentage As System.Windows.Forms.TextBox
    Friend WithEvents chkShowPrintPrev As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCoverPage As System.Windows.Forms.CheckBox
    Friend WithEvents lblAdminLockDate As System.Windows.Forms.Label
    Friend WithEvents dtAdminLockDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
