<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChalanEntryGPF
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.grpOparation = New System.Windows.Forms.GroupBox
        Me.txtOperation = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSessionYear = New System.Windows.Forms.TextBox
        Me.txtYearTo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtChalanNo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtChalanDate = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtGPFAcHeadNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbBillReferenceID = New System.Windows.Forms.ComboBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.GridRef = New AxMSFlexGridLib.AxMSFlexGrid
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmbExit = New System.Windows.Forms.Button
        Me.Grid = New AxMSFlexGridLib.AxMSFlexGrid
        CType(Me.GridRef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grpOparation.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.grpOparation)
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(560, 58)
        Me.Panel1.Name = "Panel1"
        '
        'grpOparation
        '
        Me.grpOparation.Controls.Add(Me.txtOperation)
        Me.grpOparation.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpOparation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.grpOparation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpOparation.Location = New System.Drawing.Point(2, 1)
        Me.grpOparation.Size = New System.Drawing.Size(108, 54)
        Me.grpOparation.Text = "Operation"
        Me.grpOparation.Name = "grpOparation"
        '
        'txtOperation
        '
        Me.txtOperation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.txtOperation.Location = New System.Drawing.Point(3, 18)
        Me.txtOperation.Size = New System.Drawing.Size(99, 27)
        Me.txtOperation.Text = "NEW"
        Me.txtOperation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtOperation.Name = "txtOperation"
        '
        'lblHeading
        '
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeading.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblHeading.Location = New System.Drawing.Point(114, 9)
        Me.lblHeading.Size = New System.Drawing.Size(440, 33)
        Me.lblHeading.Text = "G.P.F. Chalan Entry"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHeading.Name = "lblHeading"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtSessionYear)
        Me.Panel2.Controls.Add(Me.txtYearTo)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtChalanNo)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.dtChalanDate)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtGPFAcHeadNo)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cmbBillReferenceID)
        Me.Panel2.Controls.Add(Me.cmdAdd)
        Me.Panel2.Controls.Add(Me.GridRef)
        Me.Panel2.Controls.Add(Me.cmdSave)
        Me.Panel2.Controls.Add(Me.cmbExit)
        Me.Panel2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Panel2.ForeColor = System.Drawing.Color.Navy
        Me.Panel2.Location = New System.Drawing.Point(0, 58)
        Me.Panel2.Size = New System.Drawing.Size(560, 250)
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Text = "Session"
        Me.Label1.Name = "Label1"
        '
        'txtSessionYear
        '
        Me.txtSessionYear.BackColor = System.Drawing.Color.LightYellow
        Me.txtSessionYear.Location = New System.Drawing.Point(130, 11)
        Me.txtSessionYear.Size = New System.Drawing.Size(60, 22)
        Me.txtSessionYear.TabIndex = 1
        Me.txtSessionYear.MaxLength = 4
        Me.txtSessionYear.Name = "txtSessionYear"
        '
        'txtYearTo
        '
        Me.txtYearTo.BackColor = System.Drawing.SystemColors.Control
        Me.txtYearTo.Location = New System.Drawing.Point(200, 11)
        Me.txtYearTo.Size = New System.Drawing.Size(60, 22)
        Me.txtYearTo.TabIndex = 2
        Me.txtYearTo.ReadOnly = True
        Me.txtYearTo.TabStop = False
        Me.txtYearTo.Name = "txtYearTo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 44)
        Me.Label2.Text = "Chalan No."
        Me.Label2.Name = "Label2"
        '
        'txtChalanNo
        '
        Me.txtChalanNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtChalanNo.Location = New System.Drawing.Point(130, 41)
        Me.txtChalanNo.Size = New System.Drawing.Size(130, 22)
        Me.txtChalanNo.TabIndex = 3
        Me.txtChalanNo.MaxLength = 20
        Me.txtChalanNo.Name = "txtChalanNo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(280, 44)
        Me.Label3.Text = "Chalan Date"
        Me.Label3.Name = "Label3"
        '
        'dtChalanDate
        '
        Me.dtChalanDate.CustomFormat = "dd-MMM-yyyy"
        Me.dtChalanDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtChalanDate.Location = New System.Drawing.Point(380, 41)
        Me.dtChalanDate.Size = New System.Drawing.Size(120, 22)
        Me.dtChalanDate.TabIndex = 4
        Me.dtChalanDate.Name = "dtChalanDate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 74)
        Me.Label4.Text = "G.P.F. A/c Head No."
        Me.Label4.Name = "Label4"
        '
        'txtGPFAcHeadNo
        '
        Me.txtGPFAcHeadNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtGPFAcHeadNo.Location = New System.Drawing.Point(160, 71)
        Me.txtGPFAcHeadNo.Size = New System.Drawing.Size(200, 22)
        Me.txtGPFAcHeadNo.TabIndex = 5
        Me.txtGPFAcHeadNo.MaxLength = 50
        Me.txtGPFAcHeadNo.Name = "txtGPFAcHeadNo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 104)
        Me.Label5.Text = "Bill Reference"
        Me.Label5.Name = "Label5"
        '
        'cmbBillReferenceID
        '
        Me.cmbBillReferenceID.BackColor = System.Drawing.Color.LightYellow
        Me.cmbBillReferenceID.Location = New System.Drawing.Point(130, 101)
        Me.cmbBillReferenceID.Size = New System.Drawing.Size(230, 24)
        Me.cmbBillReferenceID.TabIndex = 6
        Me.cmbBillReferenceID.Name = "cmbBillReferenceID"
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.Tan
        Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdAdd.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdAdd.Location = New System.Drawing.Point(370, 99)
        Me.cmdAdd.Size = New System.Drawing.Size(80, 28)
        Me.cmdAdd.TabIndex = 7
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = False
        Me.cmdAdd.Name = "cmdAdd"
        '
        'GridRef
        '
        Me.GridRef.Location = New System.Drawing.Point(130, 131)
        Me.GridRef.Size = New System.Drawing.Size(320, 70)
        Me.GridRef.TabIndex = 8
        Me.GridRef.Name = "GridRef"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Tan
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdSave.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSave.Location = New System.Drawing.Point(320, 210)
        Me.cmdSave.Size = New System.Drawing.Size(102, 28)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdSave.Name = "cmdSave"
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.Color.Tan
        Me.cmbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmbExit.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbExit.Location = New System.Drawing.Point(438, 210)
        Me.cmbExit.Size = New System.Drawing.Size(102, 28)
        Me.cmbExit.TabIndex = 10
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        Me.cmbExit.Name = "cmbExit"
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(0, 308)
        Me.Grid.Size = New System.Drawing.Size(560, 212)
        Me.Grid.TabIndex = 11
        Me.Grid.Name = "Grid"
        '
        'frmChalanEntryGPF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(560, 520)
        Me.ControlBox = False
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmChalanEntryGPF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "G.P.F. Chalan Entry"
        CType(Me.GridRef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSessionYear As System.Windows.Forms.TextBox
    Friend WithEvents txtYearTo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtChalanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtChalanDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGPFAcHeadNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbBillReferenceID As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents GridRef As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents Grid As AxMSFlexGridLib.AxMSFlexGrid
End Class
