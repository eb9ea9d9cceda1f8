<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGPFRegister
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGPFRegister))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PP = New System.Windows.Forms.PrintPreviewDialog
        Me.PD = New System.Drawing.Printing.PrintDocument
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEmpID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDesignation = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Grid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.cmbGPFRuleID = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdSetup = New System.Windows.Forms.Button
        Me.cmbExit = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtYearTo = New System.Windows.Forms.TextBox
        Me.grpAnnualSummary = New System.Windows.Forms.GroupBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.lblAdjustment = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblAdjustmentH = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblInterestRate = New System.Windows.Forms.Label
        Me.lblInterestRateH = New System.Windows.Forms.Label
        Me.txtClosingBal = New System.Windows.Forms.Label
        Me.txtTotalDeduction = New System.Windows.Forms.Label
        Me.txtLoanInCurrentYear = New System.Windows.Forms.Label
        Me.txtTotalAmount = New System.Windows.Forms.Label
        Me.txtInterestOnAnnualDeduction = New System.Windows.Forms.Label
        Me.txtInterestOnOpBal = New System.Windows.Forms.Label
        Me.txtAnnualDeduction = New System.Windows.Forms.Label
        Me.txtOpBal = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblClosingBalH = New System.Windows.Forms.Label
        Me.lblTotDeductH = New System.Windows.Forms.Label
        Me.lblLoanH = New System.Windows.Forms.Label
        Me.lblDeductH = New System.Windows.Forms.Label
        Me.lblTotAddH = New System.Windows.Forms.Label
        Me.lblIntEnnDeductH = New System.Windows.Forms.Label
        Me.lblIntOpBalH = New System.Windows.Forms.Label
        Me.lblInterestH = New System.Windows.Forms.Label
        Me.lblAnnuDeductH = New System.Windows.Forms.Label
        Me.lblAddH = New System.Windows.Forms.Label
        Me.lblOpBalH = New System.Windows.Forms.Label
        Me.TxtTemp = New System.Windows.Forms.TextBox
        Me.Grid1 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.TxtTemp1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdPrintPreview = New System.Windows.Forms.Button
        Me.cmdPageSetting = New System.Windows.Forms.Button
        Me.cmdPrintReport = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.grpAnnualSummary.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label1.Location = New System.Drawing.Point(270, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(409, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "G. P. F.  Details"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, -3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(995, 41)
        Me.Panel1.TabIndex = 1
        '
        'PP
        '
        Me.PP.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PP.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PP.ClientSize = New System.Drawing.Size(400, 300)
        Me.PP.Enabled = True
        Me.PP.Icon = CType(resources.GetObject("PP.Icon"), System.Drawing.Icon)
        Me.PP.Name = "PrintPreviewDialog1"
        Me.PP.Visible = False
        '
        'PD
        '
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.Color.White
        Me.txtYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYear.Location = New System.Drawing.Point(130, 73)
        Me.txtYear.MaxLength = 10
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(66, 22)
        Me.txtYear.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(13, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 16)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Session Year"
        '
        'txtEmpID
        '
        Me.txtEmpID.BackColor = System.Drawing.Color.White
        Me.txtEmpID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpID.Location = New System.Drawing.Point(133, 100)
        Me.txtEmpID.MaxLength = 10
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Size = New System.Drawing.Size(146, 22)
        Me.txtEmpID.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(13, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 16)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Employee ID"
        '
        'txtDesignation
        '
        Me.txtDesignation.BackColor = System.Drawing.Color.White
        Me.txtDesignation.Enabled = False
        Me.txtDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.ForeColor = System.Drawing.Color.Black
        Me.txtDesignation.Location = New System.Drawing.Point(842, 100)
        Me.txtDesignation.MaxLength = 35
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.Size = New System.Drawing.Size(136, 22)
        Me.txtDesignation.TabIndex = 98
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Enabled = False
        Me.txtName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.Color.Black
        Me.txtName.Location = New System.Drawing.Point(515, 100)
        Me.txtName.MaxLength = 35
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(227, 22)
        Me.txtName.TabIndex = 97
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(759, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "Designation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(395, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.TabIndex = 99
        Me.Label3.Text = "Employee Name"
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(16, 124)
        Me.Grid.Name = "Grid"
        Me.Grid.OcxState = CType(resources.GetObject("Grid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grid.FixedRows = 6
        Me.Grid.FixedCols = 6
        Me.Grid.Size = New System.Drawing.Size(964, 323)
        Me.Grid.TabIndex = 102
        '
        'cmbGPFRuleID
        '
        Me.cmbGPFRuleID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGPFRuleID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGPFRuleID.FormattingEnabled = True
        Me.cmbGPFRuleID.Location = New System.Drawing.Point(130, 43)
        Me.cmbGPFRuleID.Name = "cmbGPFRuleID"
        Me.cmbGPFRuleID.Size = New System.Drawing.Size(149, 24)
        Me.cmbGPFRuleID.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(13, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 16)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "G.P.F  Rule ID"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdSetup)
        Me.GroupBox2.Controls.Add(Me.cmbExit)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(668, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 55)
        Me.GroupBox2.TabIndex = 119
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "G.P.F.  Options"
        '
        'cmdSetup
        '
        Me.cmdSetup.BackColor = System.Drawing.Color.Tan
        Me.cmdSetup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSetup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSetup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetup.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSetup.Location = New System.Drawing.Point(110, 21)
        Me.cmdSetup.Name = "cmdSetup"
        Me.cmdSetup.Size = New System.Drawing.Size(125, 28)
        Me.cmdSetup.TabIndex = 119
        Me.cmdSetup.Text = "Report Setting"
        Me.cmdSetup.UseVisualStyleBackColor = False
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.Color.Tan
        Me.cmbExit.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbExit.FlatAppearance.BorderSize = 2
        Me.cmbExit.FlatAppearance.CheckedBackColor = System.Drawing.Color.Olive
        Me.cmbExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExit.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbExit.Location = New System.Drawing.Point(240, 21)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.Size = New System.Drawing.Size(72, 28)
        Me.cmbExit.TabIndex = 116
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Tan
        Me.cmdSave.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSave.FlatAppearance.BorderSize = 2
        Me.cmdSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.Olive
        Me.cmdSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSave.Location = New System.Drawing.Point(3, 21)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(102, 28)
        Me.cmdSave.TabIndex = 115
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(196, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 24)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "-"
        '
        'txtYearTo
        '
        Me.txtYearTo.BackColor = System.Drawing.Color.White
        Me.txtYearTo.Enabled = False
        Me.txtYearTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYearTo.Location = New System.Drawing.Point(213, 72)
        Me.txtYearTo.MaxLength = 10
        Me.txtYearTo.Name = "txtYearTo"
        Me.txtYearTo.Size = New System.Drawing.Size(66, 22)
        Me.txtYearTo.TabIndex = 121
        '
        'grpAnnualSummary
        '
        Me.grpAnnualSummary.Controls.Add(Me.lblDesc)
        Me.grpAnnualSummary.Controls.Add(Me.lblAdjustment)
        Me.grpAnnualSummary.Controls.Add(Me.Label11)
        Me.grpAnnualSummary.Controls.Add(Me.lblAdjustmentH)
        Me.grpAnnualSummary.Controls.Add(Me.Label10)
        Me.grpAnnualSummary.Controls.Add(Me.lblInterestRate)
        Me.grpAnnualSummary.Controls.Add(Me.lblInterestRateH)
        Me.grpAnnualSummary.Controls.Add(Me.txtClosingBal)
        Me.grpAnnualSummary.Controls.Add(Me.txtTotalDeduction)
        Me.grpAnnualSummary.Controls.Add(Me.txtLoanInCurrentYear)
        Me.grpAnnualSummary.Controls.Add(Me.txtTotalAmount)
        Me.grpAnnualSummary.Controls.Add(Me.txtInterestOnAnnualDeduction)
        Me.grpAnnualSummary.Controls.Add(Me.txtInterestOnOpBal)
        Me.grpAnnualSummary.Controls.Add(Me.txtAnnualDeduction)
        Me.grpAnnualSummary.Controls.Add(Me.txtOpBal)
        Me.grpAnnualSummary.Controls.Add(Me.Label24)
        Me.grpAnnualSummary.Controls.Add(Me.Label25)
        Me.grpAnnualSummary.Controls.Add(Me.Label26)
        Me.grpAnnualSummary.Controls.Add(Me.Label28)
        Me.grpAnnualSummary.Controls.Add(Me.Label30)
        Me.grpAnnualSummary.Controls.Add(Me.Label15)
        Me.grpAnnualSummary.Controls.Add(Me.Label21)
        Me.grpAnnualSummary.Controls.Add(Me.Label23)
        Me.grpAnnualSummary.Controls.Add(Me.lblClosingBalH)
        Me.grpAnnualSummary.Controls.Add(Me.lblTotDeductH)
        Me.grpAnnualSummary.Controls.Add(Me.lblLoanH)
        Me.grpAnnualSummary.Controls.Add(Me.lblDeductH)
        Me.grpAnnualSummary.Controls.Add(Me.lblTotAddH)
        Me.grpAnnualSummary.Controls.Add(Me.lblIntEnnDeductH)
        Me.grpAnnualSummary.Controls.Add(Me.lblIntOpBalH)
        Me.grpAnnualSummary.Controls.Add(Me.lblInterestH)
        Me.grpAnnualSummary.Controls.Add(Me.lblAnnuDeductH)
        Me.grpAnnualSummary.Controls.Add(Me.lblAddH)
        Me.grpAnnualSummary.Controls.Add(Me.lblOpBalH)
        Me.grpAnnualSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAnnualSummary.Location = New System.Drawing.Point(147, 451)
        Me.grpAnnualSummary.Name = "grpAnnualSummary"
        Me.grpAnnualSummary.Size = New System.Drawing.Size(705, 154)
        Me.grpAnnualSummary.TabIndex = 122
        Me.grpAnnualSummary.TabStop = False
        Me.grpAnnualSummary.Text = "Annual Summary of G.P.F.  A/c"
        '
        'lblDesc
        '
        Me.lblDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesc.ForeColor = System.Drawing.Color.Navy
        Me.lblDesc.Location = New System.Drawing.Point(385, 98)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(293, 35)
        Me.lblDesc.TabIndex = 145
        '
        'lblAdjustment
        '
        Me.lblAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdjustment.ForeColor = System.Drawing.Color.Navy
        Me.lblAdjustment.Location = New System.Drawing.Point(243, 117)
        Me.lblAdjustment.Name = "lblAdjustment"
        Me.lblAdjustment.Size = New System.Drawing.Size(115, 16)
        Me.lblAdjustment.TabIndex = 144
        Me.lblAdjustment.Text = "0.00"
        Me.lblAdjustment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(229, 117)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 16)
        Me.Label11.TabIndex = 143
        Me.Label11.Text = ":"
        '
        'lblAdjustmentH
        '
        Me.lblAdjustmentH.AutoSize = True
        Me.lblAdjustmentH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdjustmentH.ForeColor = System.Drawing.Color.Navy
        Me.lblAdjustmentH.Location = New System.Drawing.Point(3, 117)
        Me.lblAdjustmentH.Name = "lblAdjustmentH"
        Me.lblAdjustmentH.Size = New System.Drawing.Size(218, 16)
        Me.lblAdjustmentH.TabIndex = 142
        Me.lblAdjustmentH.Text = "Adjustment of interest in the session"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(487, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 16)
        Me.Label10.TabIndex = 141
        Me.Label10.Text = ":"
        '
        'lblInterestRate
        '
        Me.lblInterestRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterestRate.ForeColor = System.Drawing.Color.Navy
        Me.lblInterestRate.Location = New System.Drawing.Point(504, 18)
        Me.lblInterestRate.Name = "lblInterestRate"
        Me.lblInterestRate.Size = New System.Drawing.Size(173, 35)
        Me.lblInterestRate.TabIndex = 140
        Me.lblInterestRate.Text = "0.00"
        Me.lblInterestRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInterestRateH
        '
        Me.lblInterestRateH.AutoSize = True
        Me.lblInterestRateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterestRateH.ForeColor = System.Drawing.Color.Navy
        Me.lblInterestRateH.Location = New System.Drawing.Point(383, 18)
        Me.lblInterestRateH.Name = "lblInterestRateH"
        Me.lblInterestRateH.Size = New System.Drawing.Size(83, 16)
        Me.lblInterestRateH.TabIndex = 139
        Me.lblInterestRateH.Text = "Interest Rate"
        '
        'txtClosingBal
        '
        Me.txtClosingBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClosingBal.ForeColor = System.Drawing.Color.Navy
        Me.txtClosingBal.Location = New System.Drawing.Point(562, 133)
        Me.txtClosingBal.Name = "txtClosingBal"
        Me.txtClosingBal.Size = New System.Drawing.Size(115, 16)
        Me.txtClosingBal.TabIndex = 138
        Me.txtClosingBal.Text = "0.00"
        Me.txtClosingBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotalDeduction
        '
        Me.txtTotalDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDeduction.ForeColor = System.Drawing.Color.Navy
        Me.txtTotalDeduction.Location = New System.Drawing.Point(562, 74)
        Me.txtTotalDeduction.Name = "txtTotalDeduction"
        Me.txtTotalDeduction.Size = New System.Drawing.Size(115, 16)
        Me.txtTotalDeduction.TabIndex = 137
        Me.txtTotalDeduction.Text = "0.00"
        Me.txtTotalDeduction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoanInCurrentYear
        '
        Me.txtLoanInCurrentYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoanInCurrentYear.ForeColor = System.Drawing.Color.Navy
        Me.txtLoanInCurrentYear.Location = New System.Drawing.Point(563, 53)
        Me.txtLoanInCurrentYear.Name = "txtLoanInCurrentYear"
        Me.txtLoanInCurrentYear.Size = New System.Drawing.Size(115, 16)
        Me.txtLoanInCurrentYear.TabIndex = 135
        Me.txtLoanInCurrentYear.Text = "0.00"
        Me.txtLoanInCurrentYear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmount.ForeColor = System.Drawing.Color.Navy
        Me.txtTotalAmount.Location = New System.Drawing.Point(243, 135)
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.Size = New System.Drawing.Size(115, 16)
        Me.txtTotalAmount.TabIndex = 134
        Me.txtTotalAmount.Text = "0.00"
        Me.txtTotalAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInterestOnAnnualDeduction
        '
        Me.txtInterestOnAnnualDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterestOnAnnualDeduction.ForeColor = System.Drawing.Color.Navy
        Me.txtInterestOnAnnualDeduction.Location = New System.Drawing.Point(243, 98)
        Me.txtInterestOnAnnualDeduction.Name = "txtInterestOnAnnualDeduction"
        Me.txtInterestOnAnnualDeduction.Size = New System.Drawing.Size(115, 16)
        Me.txtInterestOnAnnualDeduction.TabIndex = 133
        Me.txtInterestOnAnnualDeduction.Text = "0.00"
        Me.txtInterestOnAnnualDeduction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInterestOnOpBal
        '
        Me.txtInterestOnOpBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterestOnOpBal.ForeColor = System.Drawing.Color.Navy
        Me.txtInterestOnOpBal.Location = New System.Drawing.Point(243, 82)
        Me.txtInterestOnOpBal.Name = "txtInterestOnOpBal"
        Me.txtInterestOnOpBal.Size = New System.Drawing.Size(115, 16)
        Me.txtInterestOnOpBal.TabIndex = 132
        Me.txtInterestOnOpBal.Text = "0.00"
        Me.txtInterestOnOpBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAnnualDeduction
        '
        Me.txtAnnualDeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnnualDeduction.ForeColor = System.Drawing.Color.Navy
        Me.txtAnnualDeduction.Location = New System.Drawing.Point(243, 50)
        Me.txtAnnualDeduction.Name = "txtAnnualDeduction"
        Me.txtAnnualDeduction.Size = New System.Drawing.Size(115, 16)
        Me.txtAnnualDeduction.TabIndex = 130
        Me.txtAnnualDeduction.Text = "0.00"
        Me.txtAnnualDeduction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOpBal
        '
        Me.txtOpBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpBal.ForeColor = System.Drawing.Color.Navy
        Me.txtOpBal.Location = New System.Drawing.Point(243, 19)
        Me.txtOpBal.Name = "txtOpBal"
        Me.txtOpBal.Size = New System.Drawing.Size(115, 16)
        Me.txtOpBal.TabIndex = 129
        Me.txtOpBal.Text = "0.00"
        Me.txtOpBal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(229, 135)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(12, 16)
        Me.Label24.TabIndex = 128
        Me.Label24.Text = ":"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Navy
        Me.Label25.Location = New System.Drawing.Point(229, 98)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 16)
        Me.Label25.TabIndex = 127
        Me.Label25.Text = ":"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Navy
        Me.Label26.Location = New System.Drawing.Point(229, 82)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 16)
        Me.Label26.TabIndex = 126
        Me.Label26.Text = ":"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(229, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(11, 16)
        Me.Label28.TabIndex = 124
        Me.Label28.Text = ":"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(229, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(12, 16)
        Me.Label30.TabIndex = 122
        Me.Label30.Text = ":"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(548, 133)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(12, 16)
        Me.Label15.TabIndex = 121
        Me.Label15.Text = ":"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(548, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(12, 16)
        Me.Label21.TabIndex = 120
        Me.Label21.Text = ":"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(549, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(11, 16)
        Me.Label23.TabIndex = 118
        Me.Label23.Text = ":"
        '
        'lblClosingBalH
        '
        Me.lblClosingBalH.AutoSize = True
        Me.lblClosingBalH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClosingBalH.ForeColor = System.Drawing.Color.Navy
        Me.lblClosingBalH.Location = New System.Drawing.Point(378, 133)
        Me.lblClosingBalH.Name = "lblClosingBalH"
        Me.lblClosingBalH.Size = New System.Drawing.Size(121, 16)
        Me.lblClosingBalH.TabIndex = 116
        Me.lblClosingBalH.Text = "Closing Balance"
        '
        'lblTotDeductH
        '
        Me.lblTotDeductH.AutoSize = True
        Me.lblTotDeductH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotDeductH.ForeColor = System.Drawing.Color.Navy
        Me.lblTotDeductH.Location = New System.Drawing.Point(378, 74)
        Me.lblTotDeductH.Name = "lblTotDeductH"
        Me.lblTotDeductH.Size = New System.Drawing.Size(118, 16)
        Me.lblTotDeductH.TabIndex = 115
        Me.lblTotDeductH.Text = "Total Deduction"
        '
        'lblLoanH
        '
        Me.lblLoanH.AutoSize = True
        Me.lblLoanH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoanH.ForeColor = System.Drawing.Color.Navy
        Me.lblLoanH.Location = New System.Drawing.Point(400, 53)
        Me.lblLoanH.Name = "lblLoanH"
        Me.lblLoanH.Size = New System.Drawing.Size(142, 16)
        Me.lblLoanH.TabIndex = 113
        Me.lblLoanH.Text = "1) Loan In Current Year"
        '
        'lblDeductH
        '
        Me.lblDeductH.AutoSize = True
        Me.lblDeductH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductH.ForeColor = System.Drawing.Color.Navy
        Me.lblDeductH.Location = New System.Drawing.Point(378, 37)
        Me.lblDeductH.Name = "lblDeductH"
        Me.lblDeductH.Size = New System.Drawing.Size(70, 16)
        Me.lblDeductH.TabIndex = 112
        Me.lblDeductH.Text = "Deduct :-"
        '
        'lblTotAddH
        '
        Me.lblTotAddH.AutoSize = True
        Me.lblTotAddH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAddH.ForeColor = System.Drawing.Color.Navy
        Me.lblTotAddH.Location = New System.Drawing.Point(25, 134)
        Me.lblTotAddH.Name = "lblTotAddH"
        Me.lblTotAddH.Size = New System.Drawing.Size(44, 16)
        Me.lblTotAddH.TabIndex = 111
        Me.lblTotAddH.Text = "Total"
        '
        'lblIntEnnDeductH
        '
        Me.lblIntEnnDeductH.AutoSize = True
        Me.lblIntEnnDeductH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntEnnDeductH.ForeColor = System.Drawing.Color.Navy
        Me.lblIntEnnDeductH.Location = New System.Drawing.Point(72, 98)
        Me.lblIntEnnDeductH.Name = "lblIntEnnDeductH"
        Me.lblIntEnnDeductH.Size = New System.Drawing.Size(148, 16)
        Me.lblIntEnnDeductH.TabIndex = 110
        Me.lblIntEnnDeductH.Text = "b) On Annual Deduction"
        '
        'lblIntOpBalH
        '
        Me.lblIntOpBalH.AutoSize = True
        Me.lblIntOpBalH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntOpBalH.ForeColor = System.Drawing.Color.Navy
        Me.lblIntOpBalH.Location = New System.Drawing.Point(72, 82)
        Me.lblIntOpBalH.Name = "lblIntOpBalH"
        Me.lblIntOpBalH.Size = New System.Drawing.Size(147, 16)
        Me.lblIntOpBalH.TabIndex = 109
        Me.lblIntOpBalH.Text = "a) On Opening Balance"
        '
        'lblInterestH
        '
        Me.lblInterestH.AutoSize = True
        Me.lblInterestH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterestH.ForeColor = System.Drawing.Color.Navy
        Me.lblInterestH.Location = New System.Drawing.Point(52, 66)
        Me.lblInterestH.Name = "lblInterestH"
        Me.lblInterestH.Size = New System.Drawing.Size(75, 16)
        Me.lblInterestH.TabIndex = 108
        Me.lblInterestH.Text = "2) Interest :-"
        '
        'lblAnnuDeductH
        '
        Me.lblAnnuDeductH.AutoSize = True
        Me.lblAnnuDeductH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnnuDeductH.ForeColor = System.Drawing.Color.Navy
        Me.lblAnnuDeductH.Location = New System.Drawing.Point(52, 50)
        Me.lblAnnuDeductH.Name = "lblAnnuDeductH"
        Me.lblAnnuDeductH.Size = New System.Drawing.Size(127, 16)
        Me.lblAnnuDeductH.TabIndex = 107
        Me.lblAnnuDeductH.Text = "1) Annual Deduction"
        '
        'lblAddH
        '
        Me.lblAddH.AutoSize = True
        Me.lblAddH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddH.ForeColor = System.Drawing.Color.Navy
        Me.lblAddH.Location = New System.Drawing.Point(25, 34)
        Me.lblAddH.Name = "lblAddH"
        Me.lblAddH.Size = New System.Drawing.Size(49, 16)
        Me.lblAddH.TabIndex = 106
        Me.lblAddH.Text = "Add :-"
        '
        'lblOpBalH
        '
        Me.lblOpBalH.AutoSize = True
        Me.lblOpBalH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpBalH.ForeColor = System.Drawing.Color.Navy
        Me.lblOpBalH.Location = New System.Drawing.Point(25, 18)
        Me.lblOpBalH.Name = "lblOpBalH"
        Me.lblOpBalH.Size = New System.Drawing.Size(127, 16)
        Me.lblOpBalH.TabIndex = 105
        Me.lblOpBalH.Text = "Opening Balance"
        '
        'TxtTemp
        '
        Me.TxtTemp.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TxtTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTemp.Location = New System.Drawing.Point(427, 291)
        Me.TxtTemp.Name = "TxtTemp"
        Me.TxtTemp.Size = New System.Drawing.Size(131, 22)
        Me.TxtTemp.TabIndex = 123
        Me.TxtTemp.Visible = False
        '
        'Grid1
        '
        Me.Grid1.Location = New System.Drawing.Point(26, 611)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.OcxState = CType(resources.GetObject("Grid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grid1.FixedRows = 6
        Me.Grid1.FixedCols = 6
        Me.Grid1.Size = New System.Drawing.Size(953, 131)
        Me.Grid1.TabIndex = 124
        '
        'TxtTemp1
        '
        Me.TxtTemp1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TxtTemp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTemp1.Location = New System.Drawing.Point(315, 641)
        Me.TxtTemp1.Multiline = True
        Me.TxtTemp1.Name = "TxtTemp1"
        Me.TxtTemp1.Size = New System.Drawing.Size(131, 20)
        Me.TxtTemp1.TabIndex = 125
        Me.TxtTemp1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Brown
        Me.Label7.Location = New System.Drawing.Point(285, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 15)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "Ctrl + F to find"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdPrintPreview)
        Me.GroupBox3.Controls.Add(Me.cmdPageSetting)
        Me.GroupBox3.Controls.Add(Me.cmdPrintReport)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(285, 38)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(372, 60)
        Me.GroupBox3.TabIndex = 162
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Printer Setting"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.BackColor = System.Drawing.Color.Tan
        Me.cmdPrintPreview.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPrintPreview.FlatAppearance.BorderSize = 2
        Me.cmdPrintPreview.FlatAppearance.CheckedBackColor = System.Drawing.Color.Olive
        Me.cmdPrintPreview.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPrintPreview.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPrintPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintPreview.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdPrintPreview.Location = New System.Drawing.Point(128, 21)
        Me.cmdPrintPreview.Name = "cmdPrintPreview"
        Me.cmdPrintPreview.Size = New System.Drawing.Size(116, 28)
        Me.cmdPrintPreview.TabIndex = 7
        Me.cmdPrintPreview.Text = "Print Preview"
        Me.cmdPrintPreview.UseVisualStyleBackColor = False
        '
        'cmdPageSetting
        '
        Me.cmdPageSetting.BackColor = System.Drawing.Color.Tan
        Me.cmdPageSetting.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPageSetting.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPageSetting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPageSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPageSetting.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdPageSetting.Location = New System.Drawing.Point(6, 21)
        Me.cmdPageSetting.Name = "cmdPageSetting"
        Me.cmdPageSetting.Size = New System.Drawing.Size(116, 28)
        Me.cmdPageSetting.TabIndex = 6
        Me.cmdPageSetting.Text = "&Page Setting"
        Me.cmdPageSetting.UseVisualStyleBackColor = False
        '
        'cmdPrintReport
        '
        Me.cmdPrintReport.BackColor = System.Drawing.Color.Tan
        Me.cmdPrintReport.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPrintReport.FlatAppearance.BorderSize = 2
        Me.cmdPrintReport.FlatAppearance.CheckedBackColor = System.Drawing.Color.Olive
        Me.cmdPrintReport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPrintReport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdPrintReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintReport.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdPrintReport.Location = New System.Drawing.Point(250, 21)
        Me.cmdPrintReport.Name = "cmdPrintReport"
        Me.cmdPrintReport.Size = New System.Drawing.Size(116, 28)
        Me.cmdPrintReport.TabIndex = 8
        Me.cmdPrintReport.Text = "&Print"
        Me.cmdPrintReport.UseVisualStyleBackColor = False
        '
        'frmGPFRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ClientSize = New System.Drawing.Size(999, 748)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtTemp1)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.TxtTemp)
        Me.Controls.Add(Me.grpAnnualSummary)
        Me.Controls.Add(Me.txtYearTo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmbGPFRuleID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.txtEmpID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDesignation)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmGPFRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "G. P. F. Details"
        Me.Panel1.ResumeLayout(False)
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpAnnualSummary.ResumeLayout(False)
        Me.grpAnnualSummary.PerformLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PP As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PD As System.Drawing.Printing.PrintDocument
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmpID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Grid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents cmbGPFRuleID As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSetup As System.Windows.Forms.Button
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtYearTo As System.Windows.Forms.TextBox
    Friend WithEvents grpAnnualSummary As System.Windows.Forms.GroupBox
    Friend WithEvents lblIntEnnDeductH As System.Windows.Forms.Label
    Friend WithEvents lblIntOpBalH As System.Windows.Forms.Label
    Friend WithEvents lblInterestH As System.Windows.Forms.Label
    Friend WithEvents lblAnnuDeductH As System.Windows.Forms.Label
    Friend WithEvents lblAddH As System.Windows.Forms.Label
    Friend WithEvents lblOpBalH As System.Windows.Forms.Label
    Friend WithEvents lblTotAddH As System.Windows.Forms.Label
    Friend WithEvents lblClosingBalH As System.Windows.Forms.Label
    Friend WithEvents lblLoanH As System.Windows.Forms.Label
    Friend WithEvents lblDeductH As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtClosingBal As System.Windows.Forms.Label
    Friend WithEvents txtLoanInCurrentYear As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmount As System.Windows.Forms.Label
    Friend WithEvents txtInterestOnAnnualDeduction As System.Windows.Forms.Label
    Friend WithEvents txtInterestOnOpBal As System.Windows.Forms.Label
    Friend WithEvents txtAnnualDeduction As System.Windows.Forms.Label
    Friend WithEvents txtOpBal As System.Windows.Forms.Label
    Friend WithEvents TxtTemp As System.Windows.Forms.TextBox
    Friend WithEvents Grid1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TxtTemp1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalDeduction As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblTotDeductH As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblInterestRate As System.Windows.Forms.Label
    Friend WithEvents lblInterestRateH As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPageSetting As System.Windows.Forms.Button
    Friend WithEvents cmdPrintReport As System.Windows.Forms.Button
    Friend WithEvents lblAdjustment As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblAdjustmentH As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
End Class
