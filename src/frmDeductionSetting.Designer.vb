<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeductionSetting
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
        Me.lblEmpID = New System.Windows.Forms.Label
        Me.txtEmpID = New System.Windows.Forms.TextBox
        Me.lblEmpName = New System.Windows.Forms.Label
        Me.txtEmpName = New System.Windows.Forms.TextBox
        Me.lblDesignation = New System.Windows.Forms.Label
        Me.txtDesignation = New System.Windows.Forms.TextBox
        Me.lblPayRuleID = New System.Windows.Forms.Label
        Me.cmbPayRuleID = New System.Windows.Forms.ComboBox
        Me.lblDeductionHead = New System.Windows.Forms.Label
        Me.cmbDeductionHead = New System.Windows.Forms.ComboBox
        Me.lblMonth1 = New System.Windows.Forms.Label
        Me.txtMonth1 = New System.Windows.Forms.TextBox
        Me.lblMonth2 = New System.Windows.Forms.Label
        Me.txtMonth2 = New System.Windows.Forms.TextBox
        Me.lblMonth3 = New System.Windows.Forms.Label
        Me.txtMonth3 = New System.Windows.Forms.TextBox
        Me.lblMonth4 = New System.Windows.Forms.Label
        Me.txtMonth4 = New System.Windows.Forms.TextBox
        Me.lblMonth5 = New System.Windows.Forms.Label
        Me.txtMonth5 = New System.Windows.Forms.TextBox
        Me.lblMonth6 = New System.Windows.Forms.Label
        Me.txtMonth6 = New System.Windows.Forms.TextBox
        Me.lblMonth7 = New System.Windows.Forms.Label
        Me.txtMonth7 = New System.Windows.Forms.TextBox
        Me.lblMonth8 = New System.Windows.Forms.Label
        Me.txtMonth8 = New System.Windows.Forms.TextBox
        Me.lblMonth9 = New System.Windows.Forms.Label
        Me.txtMonth9 = New System.Windows.Forms.TextBox
        Me.lblMonth10 = New System.Windows.Forms.Label
        Me.txtMonth10 = New System.Windows.Forms.TextBox
        Me.lblMonth11 = New System.Windows.Forms.Label
        Me.txtMonth11 = New System.Windows.Forms.TextBox
        Me.lblMonth12 = New System.Windows.Forms.Label
        Me.txtMonth12 = New System.Windows.Forms.TextBox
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
        Me.Panel1.Size = New System.Drawing.Size(500, 60)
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
        Me.lblHeading.Size = New System.Drawing.Size(380, 40)
        Me.lblHeading.TabIndex = 1
        Me.lblHeading.Text = "Deduction Setting"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblEmpID)
        Me.Panel2.Controls.Add(Me.txtEmpID)
        Me.Panel2.Controls.Add(Me.lblEmpName)
        Me.Panel2.Controls.Add(Me.txtEmpName)
        Me.Panel2.Controls.Add(Me.lblDesignation)
        Me.Panel2.Controls.Add(Me.txtDesignation)
        Me.Panel2.Controls.Add(Me.lblPayRuleID)
        Me.Panel2.Controls.Add(Me.cmbPayRuleID)
        Me.Panel2.Controls.Add(Me.lblDeductionHead)
        Me.Panel2.Controls.Add(Me.cmbDeductionHead)
        Me.Panel2.Controls.Add(Me.lblMonth1)
        Me.Panel2.Controls.Add(Me.txtMonth1)
        Me.Panel2.Controls.Add(Me.lblMonth2)
        Me.Panel2.Controls.Add(Me.txtMonth2)
        Me.Panel2.Controls.Add(Me.lblMonth3)
        Me.Panel2.Controls.Add(Me.txtMonth3)
        Me.Panel2.Controls.Add(Me.lblMonth4)
        Me.Panel2.Controls.Add(Me.txtMonth4)
        Me.Panel2.Controls.Add(Me.lblMonth5)
        Me.Panel2.Controls.Add(Me.txtMonth5)
        Me.Panel2.Controls.Add(Me.lblMonth6)
        Me.Panel2.Controls.Add(Me.txtMonth6)
        Me.Panel2.Controls.Add(Me.lblMonth7)
        Me.Panel2.Controls.Add(Me.txtMonth7)
        Me.Panel2.Controls.Add(Me.lblMonth8)
        Me.Panel2.Controls.Add(Me.txtMonth8)
        Me.Panel2.Controls.Add(Me.lblMonth9)
        Me.Panel2.Controls.Add(Me.txtMonth9)
        Me.Panel2.Controls.Add(Me.lblMonth10)
        Me.Panel2.Controls.Add(Me.txtMonth10)
        Me.Panel2.Controls.Add(Me.lblMonth11)
        Me.Panel2.Controls.Add(Me.txtMonth11)
        Me.Panel2.Controls.Add(Me.lblMonth12)
        Me.Panel2.Controls.Add(Me.txtMonth12)
        Me.Panel2.Controls.Add(Me.cmbExit)
        Me.Panel2.Controls.Add(Me.cmdSave)
        Me.Panel2.Location = New System.Drawing.Point(0, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(500, 383)
        Me.Panel2.TabIndex = 0
        '
        'lblEmpID
        '
        Me.lblEmpID.AutoSize = True
        Me.lblEmpID.ForeColor = System.Drawing.Color.Navy
        Me.lblEmpID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpID.Location = New System.Drawing.Point(10, 15)
        Me.lblEmpID.Name = "lblEmpID"
        Me.lblEmpID.Size = New System.Drawing.Size(125, 16)
        Me.lblEmpID.Text = "Employee ID"
        '
        'txtEmpID
        '
        Me.txtEmpID.BackColor = System.Drawing.Color.LightYellow
        Me.txtEmpID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpID.Location = New System.Drawing.Point(140, 12)
        Me.txtEmpID.Name = "txtEmpID"
        Me.txtEmpID.Size = New System.Drawing.Size(90, 22)
        Me.txtEmpID.TabIndex = 1
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.ForeColor = System.Drawing.Color.Navy
        Me.lblEmpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpName.Location = New System.Drawing.Point(10, 43)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(125, 16)
        Me.lblEmpName.Text = "Employee Name"
        '
        'txtEmpName
        '
        Me.txtEmpName.BackColor = System.Drawing.Color.LightYellow
        Me.txtEmpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpName.Location = New System.Drawing.Point(140, 40)
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.ReadOnly = True
        Me.txtEmpName.Size = New System.Drawing.Size(250, 22)
        Me.txtEmpName.TabIndex = 2
        '
        'lblDesignation
        '
        Me.lblDesignation.AutoSize = True
        Me.lblDesignation.ForeColor = System.Drawing.Color.Navy
        Me.lblDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignation.Location = New System.Drawing.Point(10, 71)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(125, 16)
        Me.lblDesignation.Text = "Designation"
        '
        'txtDesignation
        '
        Me.txtDesignation.BackColor = System.Drawing.Color.LightYellow
        Me.txtDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesignation.Location = New System.Drawing.Point(140, 68)
        Me.txtDesignation.Name = "txtDesignation"
        Me.txtDesignation.ReadOnly = True
        Me.txtDesignation.Size = New System.Drawing.Size(250, 22)
        Me.txtDesignation.TabIndex = 3
        '
        'lblPayRuleID
        '
        Me.lblPayRuleID.AutoSize = True
        Me.lblPayRuleID.ForeColor = System.Drawing.Color.Navy
        Me.lblPayRuleID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayRuleID.Location = New System.Drawing.Point(10, 99)
        Me.lblPayRuleID.Name = "lblPayRuleID"
        Me.lblPayRuleID.Size = New System.Drawing.Size(125, 16)
        Me.lblPayRuleID.Text = "Pay Rule ID"
        '
        'cmbPayRuleID
        '
        Me.cmbPayRuleID.BackColor = System.Drawing.Color.LightYellow
        Me.cmbPayRuleID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayRuleID.Location = New System.Drawing.Point(140, 96)
        Me.cmbPayRuleID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayRuleID.Name = "cmbPayRuleID"
        Me.cmbPayRuleID.Size = New System.Drawing.Size(150, 22)
        Me.cmbPayRuleID.TabIndex = 4
        '
        'lblDeductionHead
        '
        Me.lblDeductionHead.AutoSize = True
        Me.lblDeductionHead.ForeColor = System.Drawing.Color.Navy
        Me.lblDeductionHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeductionHead.Location = New System.Drawing.Point(10, 127)
        Me.lblDeductionHead.Name = "lblDeductionHead"
        Me.lblDeductionHead.Size = New System.Drawing.Size(125, 16)
        Me.lblDeductionHead.Text = "Deduction Head"
        '
        'cmbDeductionHead
        '
        Me.cmbDeductionHead.BackColor = System.Drawing.Color.LightYellow
        Me.cmbDeductionHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDeductionHead.Location = New System.Drawing.Point(140, 124)
        Me.cmbDeductionHead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeductionHead.Name = "cmbDeductionHead"
        Me.cmbDeductionHead.Size = New System.Drawing.Size(250, 22)
        Me.cmbDeductionHead.TabIndex = 5
        '
        'lblMonth1
        '
        Me.lblMonth1.AutoSize = True
        Me.lblMonth1.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth1.Location = New System.Drawing.Point(10, 163)
        Me.lblMonth1.Name = "lblMonth1"
        Me.lblMonth1.Size = New System.Drawing.Size(125, 16)
        Me.lblMonth1.Text = "January"
        '
        'txtMonth1
        '
        Me.txtMonth1.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth1.Location = New System.Drawing.Point(140, 160)
        Me.txtMonth1.Name = "txtMonth1"
        Me.txtMonth1.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth1.TabIndex = 6
        '
        'lblMonth2
        '
        Me.lblMonth2.AutoSize = True
        Me.lblMonth2.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth2.Location = New System.Drawing.Point(10, 191)
        Me.lblMonth2.Name = "lblMonth2"
        Me.lblMonth2.Size = New System.Drawing.Size(125, 16)
        Me.lblMonth2.Text = "February"
        '
        'txtMonth2
        '
        Me.txtMonth2.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth2.Location = New System.Drawing.Point(140, 188)
        Me.txtMonth2.Name = "txtMonth2"
        Me.txtMonth2.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth2.TabIndex = 7
        '
        'lblMonth3
        '
        Me.lblMonth3.AutoSize = True
        Me.lblMonth3.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth3.Location = New System.Drawing.Point(10, 219)
        Me.lblMonth3.Name = "lblMonth3"
        Me.lblMonth3.Size = New System.Drawing.Size(125, 16)
        Me.lblMonth3.Text = "March"
        '
        'txtMonth3
        '
        Me.txtMonth3.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth3.Location = New System.Drawing.Point(140, 216)
        Me.txtMonth3.Name = "txtMonth3"
        Me.txtMonth3.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth3.TabIndex = 8
        '
        'lblMonth4
        '
        Me.lblMonth4.AutoSize = True
        Me.lblMonth4.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth4.Location = New System.Drawing.Point(10, 247)
        Me.lblMonth4.Name = "lblMonth4"
        Me.lblMonth4.Size = New System.Drawing.Size(125, 16)
        Me.lblMonth4.Text = "April"
        '
        'txtMonth4
        '
        Me.txtMonth4.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth4.Location = New System.Drawing.Point(140, 244)
        Me.txtMonth4.Name = "txtMonth4"
        Me.txtMonth4.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth4.TabIndex = 9
        '
        'lblMonth5
        '
        Me.lblMonth5.AutoSize = True
        Me.lblMonth5.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth5.Location = New System.Drawing.Point(10, 275)
        Me.lblMonth5.Name = "lblMonth5"
        Me.lblMonth5.Size = New System.Drawing.Size(125, 16)
        Me.lblMonth5.Text = "May"
        '
        'txtMonth5
        '
        Me.txtMonth5.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth5.Location = New System.Drawing.Point(140, 272)
        Me.txtMonth5.Name = "txtMonth5"
        Me.txtMonth5.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth5.TabIndex = 10
        '
        'lblMonth6
        '
        Me.lblMonth6.AutoSize = True
        Me.lblMonth6.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth6.Location = New System.Drawing.Point(10, 303)
        Me.lblMonth6.Name = "lblMonth6"
        Me.lblMonth6.Size = New System.Drawing.Size(125, 16)
        Me.lblMonth6.Text = "June"
        '
        'txtMonth6
        '
        Me.txtMonth6.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth6.Location = New System.Drawing.Point(140, 300)
        Me.txtMonth6.Name = "txtMonth6"
        Me.txtMonth6.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth6.TabIndex = 11
        '
        'lblMonth7
        '
        Me.lblMonth7.AutoSize = True
        Me.lblMonth7.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth7.Location = New System.Drawing.Point(260, 163)
        Me.lblMonth7.Name = "lblMonth7"
        Me.lblMonth7.Size = New System.Drawing.Size(105, 16)
        Me.lblMonth7.Text = "July"
        '
        'txtMonth7
        '
        Me.txtMonth7.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth7.Location = New System.Drawing.Point(370, 160)
        Me.txtMonth7.Name = "txtMonth7"
        Me.txtMonth7.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth7.TabIndex = 12
        '
        'lblMonth8
        '
        Me.lblMonth8.AutoSize = True
        Me.lblMonth8.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth8.Location = New System.Drawing.Point(260, 191)
        Me.lblMonth8.Name = "lblMonth8"
        Me.lblMonth8.Size = New System.Drawing.Size(105, 16)
        Me.lblMonth8.Text = "August"
        '
        'txtMonth8
        '
        Me.txtMonth8.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth8.Location = New System.Drawing.Point(370, 188)
        Me.txtMonth8.Name = "txtMonth8"
        Me.txtMonth8.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth8.TabIndex = 13
        '
        'lblMonth9
        '
        Me.lblMonth9.AutoSize = True
        Me.lblMonth9.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth9.Location = New System.Drawing.Point(260, 219)
        Me.lblMonth9.Name = "lblMonth9"
        Me.lblMonth9.Size = New System.Drawing.Size(105, 16)
        Me.lblMonth9.Text = "September"
        '
        'txtMonth9
        '
        Me.txtMonth9.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth9.Location = New System.Drawing.Point(370, 216)
        Me.txtMonth9.Name = "txtMonth9"
        Me.txtMonth9.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth9.TabIndex = 14
        '
        'lblMonth10
        '
        Me.lblMonth10.AutoSize = True
        Me.lblMonth10.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth10.Location = New System.Drawing.Point(260, 247)
        Me.lblMonth10.Name = "lblMonth10"
        Me.lblMonth10.Size = New System.Drawing.Size(105, 16)
        Me.lblMonth10.Text = "October"
        '
        'txtMonth10
        '
        Me.txtMonth10.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth10.Location = New System.Drawing.Point(370, 244)
        Me.txtMonth10.Name = "txtMonth10"
        Me.txtMonth10.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth10.TabIndex = 15
        '
        'lblMonth11
        '
        Me.lblMonth11.AutoSize = True
        Me.lblMonth11.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth11.Location = New System.Drawing.Point(260, 275)
        Me.lblMonth11.Name = "lblMonth11"
        Me.lblMonth11.Size = New System.Drawing.Size(105, 16)
        Me.lblMonth11.Text = "November"
        '
        'txtMonth11
        '
        Me.txtMonth11.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth11.Location = New System.Drawing.Point(370, 272)
        Me.txtMonth11.Name = "txtMonth11"
        Me.txtMonth11.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth11.TabIndex = 16
        '
        'lblMonth12
        '
        Me.lblMonth12.AutoSize = True
        Me.lblMonth12.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth12.Location = New System.Drawing.Point(260, 303)
        Me.lblMonth12.Name = "lblMonth12"
        Me.lblMonth12.Size = New System.Drawing.Size(105, 16)
        Me.lblMonth12.Text = "December"
        '
        'txtMonth12
        '
        Me.txtMonth12.BackColor = System.Drawing.Color.LightYellow
        Me.txtMonth12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonth12.Location = New System.Drawing.Point(370, 300)
        Me.txtMonth12.Name = "txtMonth12"
        Me.txtMonth12.Size = New System.Drawing.Size(100, 22)
        Me.txtMonth12.TabIndex = 17
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.Color.Tan
        Me.cmbExit.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExit.Location = New System.Drawing.Point(110, 338)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.Size = New System.Drawing.Size(102, 28)
        Me.cmbExit.TabIndex = 18
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Tan
        Me.cmdSave.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(220, 338)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(102, 28)
        Me.cmdSave.TabIndex = 19
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'frmDeductionSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmDeductionSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deduction Setting"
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
    Friend WithEvents lblEmpID As System.Windows.Forms.Label
    Friend WithEvents txtEmpID As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents txtEmpName As System.Windows.Forms.TextBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents txtDesignation As System.Windows.Forms.TextBox
    Friend WithEvents lblPayRuleID As System.Windows.Forms.Label
    Friend WithEvents cmbPayRuleID As System.Windows.Forms.ComboBox
    Friend WithEvents lblDeductionHead As System.Windows.Forms.Label
    Friend WithEvents cmbDeductionHead As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth1 As System.Windows.Forms.Label
    Friend WithEvents txtMonth1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth2 As System.Windows.Forms.Label
    Friend WithEvents txtMonth2 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth3 As System.Windows.Forms.Label
    Friend WithEvents txtMonth3 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth4 As System.Windows.Forms.Label
    Friend WithEvents txtMonth4 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth5 As System.Windows.Forms.Label
    Friend WithEvents txtMonth5 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth6 As System.Windows.Forms.Label
    Friend WithEvents txtMonth6 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth7 As System.Windows.Forms.Label
    Friend WithEvents txtMonth7 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth8 As System.Windows.Forms.Label
    Friend WithEvents txtMonth8 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth9 As System.Windows.Forms.Label
    Friend WithEvents txtMonth9 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth10 As System.Windows.Forms.Label
    Friend WithEvents txtMonth10 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth11 As System.Windows.Forms.Label
    Friend WithEvents txtMonth11 As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth12 As System.Windows.Forms.Label
    Friend WithEvents txtMonth12 As System.Windows.Forms.TextBox
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
