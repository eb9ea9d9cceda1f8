<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeEntry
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
        Me.lblCategory = New System.Windows.Forms.Label
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.lblDesignation = New System.Windows.Forms.Label
        Me.cmbDesignation = New System.Windows.Forms.ComboBox
        Me.lblDepartment = New System.Windows.Forms.Label
        Me.cmbDepartment = New System.Windows.Forms.ComboBox
        Me.lblPayScale = New System.Windows.Forms.Label
        Me.txtPayScale = New System.Windows.Forms.TextBox
        Me.lblEmpLevel = New System.Windows.Forms.Label
        Me.txtEmpLevel = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.lblContactNo1 = New System.Windows.Forms.Label
        Me.txtContactNo1 = New System.Windows.Forms.TextBox
        Me.lblContactNo2 = New System.Windows.Forms.Label
        Me.txtContactNo2 = New System.Windows.Forms.TextBox
        Me.lblSeqNo = New System.Windows.Forms.Label
        Me.txtSeqNo = New System.Windows.Forms.TextBox
        Me.lblDOB = New System.Windows.Forms.Label
        Me.dtDOB = New System.Windows.Forms.DateTimePicker
        Me.lblDOJ = New System.Windows.Forms.Label
        Me.dtDOJ = New System.Windows.Forms.DateTimePicker
        Me.lblDOR = New System.Windows.Forms.Label
        Me.dtDOR = New System.Windows.Forms.DateTimePicker
        Me.lblBasicPay = New System.Windows.Forms.Label
        Me.txtBasicPay = New System.Windows.Forms.TextBox
        Me.lblGradePay = New System.Windows.Forms.Label
        Me.txtGradePay = New System.Windows.Forms.TextBox
        Me.lblHRA = New System.Windows.Forms.Label
        Me.txtHRA = New System.Windows.Forms.TextBox
        Me.lblPPExtra = New System.Windows.Forms.Label
        Me.txtPPExtra = New System.Windows.Forms.TextBox
        Me.lblCCC = New System.Windows.Forms.Label
        Me.txtCCC = New System.Windows.Forms.TextBox
        Me.lblMngtContribution = New System.Windows.Forms.Label
        Me.txtMngtContribution = New System.Windows.Forms.TextBox
        Me.chkIsGlobalDA = New System.Windows.Forms.CheckBox
        Me.lblDAPercentage = New System.Windows.Forms.Label
        Me.txtDAPercentage = New System.Windows.Forms.TextBox
        Me.lblPANNo = New System.Windows.Forms.Label
        Me.txtPANNo = New System.Windows.Forms.TextBox
        Me.lblSalaryAcNo = New System.Windows.Forms.Label
        Me.txtSalaryAcNo = New System.Windows.Forms.TextBox
        Me.chkIsGPFApplicable = New System.Windows.Forms.CheckBox
        Me.chkIsGPFPer = New System.Windows.Forms.CheckBox
        Me.lblGPFPer = New System.Windows.Forms.Label
        Me.txtGPFPer = New System.Windows.Forms.TextBox
        Me.lblGPFOpBal = New System.Windows.Forms.Label
        Me.txtGPFOpBal = New System.Windows.Forms.TextBox
        Me.lblGPFAcNo = New System.Windows.Forms.Label
        Me.txtGPFAcNo = New System.Windows.Forms.TextBox
        Me.chkIsNPSApplicable = New System.Windows.Forms.CheckBox
        Me.chkIsActive = New System.Windows.Forms.CheckBox
        Me.picPhotograph = New System.Windows.Forms.PictureBox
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
        Me.Panel1.Size = New System.Drawing.Size(830, 60)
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
        Me.lblHeading.Size = New System.Drawing.Size(710, 40)
        Me.lblHeading.TabIndex = 1
        Me.lblHeading.Text = "Employee Profile"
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
        Me.Panel2.Controls.Add(Me.lblCategory)
        Me.Panel2.Controls.Add(Me.cmbCategory)
        Me.Panel2.Controls.Add(Me.lblDesignation)
        Me.Panel2.Controls.Add(Me.cmbDesignation)
        Me.Panel2.Controls.Add(Me.lblDepartment)
        Me.Panel2.Controls.Add(Me.cmbDepartment)
        Me.Panel2.Controls.Add(Me.lblPayScale)
        Me.Panel2.Controls.Add(Me.txtPayScale)
        Me.Panel2.Controls.Add(Me.lblEmpLevel)
        Me.Panel2.Controls.Add(Me.txtEmpLevel)
        Me.Panel2.Controls.Add(Me.lblAddress)
        Me.Panel2.Controls.Add(Me.txtAddress)
        Me.Panel2.Controls.Add(Me.lblCity)
        Me.Panel2.Controls.Add(Me.txtCity)
        Me.Panel2.Controls.Add(Me.lblState)
        Me.Panel2.Controls.Add(Me.txtState)
        Me.Panel2.Controls.Add(Me.lblContactNo1)
        Me.Panel2.Controls.Add(Me.txtContactNo1)
        Me.Panel2.Controls.Add(Me.lblContactNo2)
        Me.Panel2.Controls.Add(Me.txtContactNo2)
        Me.Panel2.Controls.Add(Me.lblSeqNo)
        Me.Panel2.Controls.Add(Me.txtSeqNo)
        Me.Panel2.Controls.Add(Me.lblDOB)
        Me.Panel2.Controls.Add(Me.dtDOB)
        Me.Panel2.Controls.Add(Me.lblDOJ)
        Me.Panel2.Controls.Add(Me.dtDOJ)
        Me.Panel2.Controls.Add(Me.lblDOR)
        Me.Panel2.Controls.Add(Me.dtDOR)
        Me.Panel2.Controls.Add(Me.lblBasicPay)
        Me.Panel2.Controls.Add(Me.txtBasicPay)
        Me.Panel2.Controls.Add(Me.lblGradePay)
        Me.Panel2.Controls.Add(Me.txtGradePay)
        Me.Panel2.Controls.Add(Me.lblHRA)
        Me.Panel2.Controls.Add(Me.txtHRA)
        Me.Panel2.Controls.Add(Me.lblPPExtra)
        Me.Panel2.Controls.Add(Me.txtPPExtra)
        Me.Panel2.Controls.Add(Me.lblCCC)
        Me.Panel2.Controls.Add(Me.txtCCC)
        Me.Panel2.Controls.Add(Me.lblMngtContribution)
        Me.Panel2.Controls.Add(Me.txtMngtContribution)
        Me.Panel2.Controls.Add(Me.chkIsGlobalDA)
        Me.Panel2.Controls.Add(Me.lblDAPercentage)
        Me.Panel2.Controls.Add(Me.txtDAPercentage)
        Me.Panel2.Controls.Add(Me.lblPANNo)
        Me.Panel2.Controls.Add(Me.txtPANNo)
        Me.Panel2.Controls.Add(Me.lblSalaryAcNo)
        Me.Panel2.Controls.Add(Me.txtSalaryAcNo)
        Me.Panel2.Controls.Add(Me.chkIsGPFApplicable)
        Me.Panel2.Controls.Add(Me.chkIsGPFPer)
        Me.Panel2.Controls.Add(Me.lblGPFPer)
        Me.Panel2.Controls.Add(Me.txtGPFPer)
        Me.Panel2.Controls.Add(Me.lblGPFOpBal)
        Me.Panel2.Controls.Add(Me.txtGPFOpBal)
        Me.Panel2.Controls.Add(Me.lblGPFAcNo)
        Me.Panel2.Controls.Add(Me.txtGPFAcNo)
        Me.Panel2.Controls.Add(Me.chkIsNPSApplicable)
        Me.Panel2.Controls.Add(Me.chkIsActive)
        Me.Panel2.Controls.Add(Me.picPhotograph)
        Me.Panel2.Controls.Add(Me.cmbExit)
        Me.Panel2.Controls.Add(Me.cmdSave)
        Me.Panel2.Location = New System.Drawing.Point(0, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(830, 543)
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
        Me.txtEmpName.MaxLength = 30
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(200, 22)
        Me.txtEmpName.TabIndex = 2
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.ForeColor = System.Drawing.Color.Navy
        Me.lblCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategory.Location = New System.Drawing.Point(10, 71)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(125, 16)
        Me.lblCategory.Text = "Category"
        '
        'cmbCategory
        '
        Me.cmbCategory.BackColor = System.Drawing.Color.LightYellow
        Me.cmbCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategory.Location = New System.Drawing.Point(140, 68)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(200, 22)
        Me.cmbCategory.TabIndex = 3
        '
        'lblDesignation
        '
        Me.lblDesignation.AutoSize = True
        Me.lblDesignation.ForeColor = System.Drawing.Color.Navy
        Me.lblDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignation.Location = New System.Drawing.Point(10, 99)
        Me.lblDesignation.Name = "lblDesignation"
        Me.lblDesignation.Size = New System.Drawing.Size(125, 16)
        Me.lblDesignation.Text = "Designation"
        '
        'cmbDesignation
        '
        Me.cmbDesignation.BackColor = System.Drawing.Color.LightYellow
        Me.cmbDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDesignation.Location = New System.Drawing.Point(140, 96)
        Me.cmbDesignation.Name = "cmbDesignation"
        Me.cmbDesignation.Size = New System.Drawing.Size(200, 22)
        Me.cmbDesignation.TabIndex = 4
        '
        'lblDepartment
        '
        Me.lblDepartment.AutoSize = True
        Me.lblDepartment.ForeColor = System.Drawing.Color.Navy
        Me.lblDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartment.Location = New System.Drawing.Point(10, 127)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(125, 16)
        Me.lblDepartment.Text = "Department"
        '
        'cmbDepartment
        '
        Me.cmbDepartment.BackColor = System.Drawing.Color.LightYellow
        Me.cmbDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDepartment.Location = New System.Drawing.Point(140, 124)
        Me.cmbDepartment.Name = "cmbDepartment"
        Me.cmbDepartment.Size = New System.Drawing.Size(200, 22)
        Me.cmbDepartment.TabIndex = 5
        '
        'lblPayScale
        '
        Me.lblPayScale.AutoSize = True
        Me.lblPayScale.ForeColor = System.Drawing.Color.Navy
        Me.lblPayScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayScale.Location = New System.Drawing.Point(10, 155)
        Me.lblPayScale.Name = "lblPayScale"
        Me.lblPayScale.Size = New System.Drawing.Size(125, 16)
        Me.lblPayScale.Text = "Pay Scale"
        '
        'txtPayScale
        '
        Me.txtPayScale.BackColor = System.Drawing.Color.LightYellow
        Me.txtPayScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayScale.Location = New System.Drawing.Point(140, 152)
        Me.txtPayScale.MaxLength = 50
        Me.txtPayScale.Name = "txtPayScale"
        Me.txtPayScale.Size = New System.Drawing.Size(200, 22)
        Me.txtPayScale.TabIndex = 6
        '
        'lblEmpLevel
        '
        Me.lblEmpLevel.AutoSize = True
        Me.lblEmpLevel.ForeColor = System.Drawing.Color.Navy
        Me.lblEmpLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpLevel.Location = New System.Drawing.Point(10, 183)
        Me.lblEmpLevel.Name = "lblEmpLevel"
        Me.lblEmpLevel.Size = New System.Drawing.Size(125, 16)
        Me.lblEmpLevel.Text = "Employee Level"
        '
        'txtEmpLevel
        '
        Me.txtEmpLevel.BackColor = System.Drawing.Color.LightYellow
        Me.txtEmpLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpLevel.Location = New System.Drawing.Point(140, 180)
        Me.txtEmpLevel.MaxLength = 20
        Me.txtEmpLevel.Name = "txtEmpLevel"
        Me.txtEmpLevel.Size = New System.Drawing.Size(200, 22)
        Me.txtEmpLevel.TabIndex = 7
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.ForeColor = System.Drawing.Color.Navy
        Me.lblAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(10, 211)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(125, 16)
        Me.lblAddress.Text = "Address"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.LightYellow
        Me.txtAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(140, 208)
        Me.txtAddress.MaxLength = 35
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(200, 22)
        Me.txtAddress.TabIndex = 8
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.ForeColor = System.Drawing.Color.Navy
        Me.lblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(10, 239)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(125, 16)
        Me.lblCity.Text = "City"
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.Color.LightYellow
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(140, 236)
        Me.txtCity.MaxLength = 15
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(200, 22)
        Me.txtCity.TabIndex = 9
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.ForeColor = System.Drawing.Color.Navy
        Me.lblState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(10, 267)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(125, 16)
        Me.lblState.Text = "State"
        '
        'txtState
        '
        Me.txtState.BackColor = System.Drawing.Color.LightYellow
        Me.txtState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(140, 264)
        Me.txtState.MaxLength = 15
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(200, 22)
        Me.txtState.TabIndex = 10
        '
        'lblContactNo1
        '
        Me.lblContactNo1.AutoSize = True
        Me.lblContactNo1.ForeColor = System.Drawing.Color.Navy
        Me.lblContactNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactNo1.Location = New System.Drawing.Point(10, 295)
        Me.lblContactNo1.Name = "lblContactNo1"
        Me.lblContactNo1.Size = New System.Drawing.Size(125, 16)
        Me.lblContactNo1.Text = "Contact No. 1"
        '
        'txtContactNo1
        '
        Me.txtContactNo1.BackColor = System.Drawing.Color.LightYellow
        Me.txtContactNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactNo1.Location = New System.Drawing.Point(140, 292)
        Me.txtContactNo1.MaxLength = 15
        Me.txtContactNo1.Name = "txtContactNo1"
        Me.txtContactNo1.Size = New System.Drawing.Size(200, 22)
        Me.txtContactNo1.TabIndex = 11
        '
        'lblContactNo2
        '
        Me.lblContactNo2.AutoSize = True
        Me.lblContactNo2.ForeColor = System.Drawing.Color.Navy
        Me.lblContactNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactNo2.Location = New System.Drawing.Point(10, 323)
        Me.lblContactNo2.Name = "lblContactNo2"
        Me.lblContactNo2.Size = New System.Drawing.Size(125, 16)
        Me.lblContactNo2.Text = "Contact No. 2"
        '
        'txtContactNo2
        '
        Me.txtContactNo2.BackColor = System.Drawing.Color.LightYellow
        Me.txtContactNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactNo2.Location = New System.Drawing.Point(140, 320)
        Me.txtContactNo2.MaxLength = 15
        Me.txtContactNo2.Name = "txtContactNo2"
        Me.txtContactNo2.Size = New System.Drawing.Size(200, 22)
        Me.txtContactNo2.TabIndex = 12
        '
        'lblSeqNo
        '
        Me.lblSeqNo.AutoSize = True
        Me.lblSeqNo.ForeColor = System.Drawing.Color.Navy
        Me.lblSeqNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeqNo.Location = New System.Drawing.Point(10, 351)
        Me.lblSeqNo.Name = "lblSeqNo"
        Me.lblSeqNo.Size = New System.Drawing.Size(125, 16)
        Me.lblSeqNo.Text = "Sequence No."
        '
        'txtSeqNo
        '
        Me.txtSeqNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtSeqNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeqNo.Location = New System.Drawing.Point(140, 348)
        Me.txtSeqNo.Name = "txtSeqNo"
        Me.txtSeqNo.Size = New System.Drawing.Size(90, 22)
        Me.txtSeqNo.TabIndex = 13
        '
        'lblDOB
        '
        Me.lblDOB.AutoSize = True
        Me.lblDOB.ForeColor = System.Drawing.Color.Navy
        Me.lblDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOB.Location = New System.Drawing.Point(10, 379)
        Me.lblDOB.Name = "lblDOB"
        Me.lblDOB.Size = New System.Drawing.Size(125, 16)
        Me.lblDOB.Text = "Date of Birth"
        '
        'dtDOB
        '
        Me.dtDOB.CustomFormat = "dd-MMM-yyyy"
        Me.dtDOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOB.Location = New System.Drawing.Point(140, 376)
        Me.dtDOB.Name = "dtDOB"
        Me.dtDOB.Size = New System.Drawing.Size(120, 22)
        Me.dtDOB.TabIndex = 14
        '
        'lblDOJ
        '
        Me.lblDOJ.AutoSize = True
        Me.lblDOJ.ForeColor = System.Drawing.Color.Navy
        Me.lblDOJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOJ.Location = New System.Drawing.Point(10, 407)
        Me.lblDOJ.Name = "lblDOJ"
        Me.lblDOJ.Size = New System.Drawing.Size(125, 16)
        Me.lblDOJ.Text = "Date of Joining"
        '
        'dtDOJ
        '
        Me.dtDOJ.CustomFormat = "dd-MMM-yyyy"
        Me.dtDOJ.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOJ.Location = New System.Drawing.Point(140, 404)
        Me.dtDOJ.Name = "dtDOJ"
        Me.dtDOJ.Size = New System.Drawing.Size(120, 22)
        Me.dtDOJ.TabIndex = 15
        '
        'lblDOR
        '
        Me.lblDOR.AutoSize = True
        Me.lblDOR.ForeColor = System.Drawing.Color.Navy
        Me.lblDOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOR.Location = New System.Drawing.Point(10, 435)
        Me.lblDOR.Name = "lblDOR"
        Me.lblDOR.Size = New System.Drawing.Size(125, 16)
        Me.lblDOR.Text = "Date of Retirement"
        '
        'dtDOR
        '
        Me.dtDOR.CustomFormat = "dd-MMM-yyyy"
        Me.dtDOR.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOR.Location = New System.Drawing.Point(140, 432)
        Me.dtDOR.Name = "dtDOR"
        Me.dtDOR.Size = New System.Drawing.Size(120, 22)
        Me.dtDOR.TabIndex = 16
        '
        'lblBasicPay
        '
        Me.lblBasicPay.AutoSize = True
        Me.lblBasicPay.ForeColor = System.Drawing.Color.Navy
        Me.lblBasicPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasicPay.Location = New System.Drawing.Point(370, 15)
        Me.lblBasicPay.Name = "lblBasicPay"
        Me.lblBasicPay.Size = New System.Drawing.Size(145, 16)
        Me.lblBasicPay.Text = "Basic Pay"
        '
        'txtBasicPay
        '
        Me.txtBasicPay.BackColor = System.Drawing.Color.LightYellow
        Me.txtBasicPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBasicPay.Location = New System.Drawing.Point(520, 12)
        Me.txtBasicPay.Name = "txtBasicPay"
        Me.txtBasicPay.Size = New System.Drawing.Size(110, 22)
        Me.txtBasicPay.TabIndex = 17
        '
        'lblGradePay
        '
        Me.lblGradePay.AutoSize = True
        Me.lblGradePay.ForeColor = System.Drawing.Color.Navy
        Me.lblGradePay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGradePay.Location = New System.Drawing.Point(370, 43)
        Me.lblGradePay.Name = "lblGradePay"
        Me.lblGradePay.Size = New System.Drawing.Size(145, 16)
        Me.lblGradePay.Text = "Pay Band (Grade Pay)"
        '
        'txtGradePay
        '
        Me.txtGradePay.BackColor = System.Drawing.Color.LightYellow
        Me.txtGradePay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGradePay.Location = New System.Drawing.Point(520, 40)
        Me.txtGradePay.Name = "txtGradePay"
        Me.txtGradePay.Size = New System.Drawing.Size(110, 22)
        Me.txtGradePay.TabIndex = 18
        '
        'lblHRA
        '
        Me.lblHRA.AutoSize = True
        Me.lblHRA.ForeColor = System.Drawing.Color.Navy
        Me.lblHRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHRA.Location = New System.Drawing.Point(370, 71)
        Me.lblHRA.Name = "lblHRA"
        Me.lblHRA.Size = New System.Drawing.Size(145, 16)
        Me.lblHRA.Text = "H.R.A."
        '
        'txtHRA
        '
        Me.txtHRA.BackColor = System.Drawing.Color.LightYellow
        Me.txtHRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHRA.Location = New System.Drawing.Point(520, 68)
        Me.txtHRA.Name = "txtHRA"
        Me.txtHRA.Size = New System.Drawing.Size(110, 22)
        Me.txtHRA.TabIndex = 19
        '
        'lblPPExtra
        '
        Me.lblPPExtra.AutoSize = True
        Me.lblPPExtra.ForeColor = System.Drawing.Color.Navy
        Me.lblPPExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPExtra.Location = New System.Drawing.Point(370, 99)
        Me.lblPPExtra.Name = "lblPPExtra"
        Me.lblPPExtra.Size = New System.Drawing.Size(145, 16)
        Me.lblPPExtra.Text = "Personal Pay"
        '
        'txtPPExtra
        '
        Me.txtPPExtra.BackColor = System.Drawing.Color.LightYellow
        Me.txtPPExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPExtra.Location = New System.Drawing.Point(520, 96)
        Me.txtPPExtra.Name = "txtPPExtra"
        Me.txtPPExtra.Size = New System.Drawing.Size(110, 22)
        Me.txtPPExtra.TabIndex = 20
        '
        'lblCCC
        '
        Me.lblCCC.AutoSize = True
        Me.lblCCC.ForeColor = System.Drawing.Color.Navy
        Me.lblCCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCC.Location = New System.Drawing.Point(370, 127)
        Me.lblCCC.Name = "lblCCC"
        Me.lblCCC.Size = New System.Drawing.Size(145, 16)
        Me.lblCCC.Text = "C.C.C."
        '
        'txtCCC
        '
        Me.txtCCC.BackColor = System.Drawing.Color.LightYellow
        Me.txtCCC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCCC.Location = New System.Drawing.Point(520, 124)
        Me.txtCCC.Name = "txtCCC"
        Me.txtCCC.Size = New System.Drawing.Size(110, 22)
        Me.txtCCC.TabIndex = 21
        '
        'lblMngtContribution
        '
        Me.lblMngtContribution.AutoSize = True
        Me.lblMngtContribution.ForeColor = System.Drawing.Color.Navy
        Me.lblMngtContribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMngtContribution.Location = New System.Drawing.Point(370, 155)
        Me.lblMngtContribution.Name = "lblMngtContribution"
        Me.lblMngtContribution.Size = New System.Drawing.Size(145, 16)
        Me.lblMngtContribution.Text = "Mngt. Contribution"
        '
        'txtMngtContribution
        '
        Me.txtMngtContribution.BackColor = System.Drawing.Color.LightYellow
        Me.txtMngtContribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMngtContribution.Location = New System.Drawing.Point(520, 152)
        Me.txtMngtContribution.Name = "txtMngtContribution"
        Me.txtMngtContribution.Size = New System.Drawing.Size(110, 22)
        Me.txtMngtContribution.TabIndex = 22
        '
        'chkIsGlobalDA
        '
        Me.chkIsGlobalDA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsGlobalDA.Location = New System.Drawing.Point(520, 180)
        Me.chkIsGlobalDA.Name = "chkIsGlobalDA"
        Me.chkIsGlobalDA.Size = New System.Drawing.Size(200, 20)
        Me.chkIsGlobalDA.TabIndex = 23
        Me.chkIsGlobalDA.Text = "D.A. At Global Rate"
        Me.chkIsGlobalDA.UseVisualStyleBackColor = True
        '
        'lblDAPercentage
        '
        Me.lblDAPercentage.AutoSize = True
        Me.lblDAPercentage.ForeColor = System.Drawing.Color.Navy
        Me.lblDAPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDAPercentage.Location = New System.Drawing.Point(370, 211)
        Me.lblDAPercentage.Name = "lblDAPercentage"
        Me.lblDAPercentage.Size = New System.Drawing.Size(145, 16)
        Me.lblDAPercentage.Text = "D.A. Percentage"
        '
        'txtDAPercentage
        '
        Me.txtDAPercentage.BackColor = System.Drawing.Color.LightYellow
        Me.txtDAPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDAPercentage.Location = New System.Drawing.Point(520, 208)
        Me.txtDAPercentage.Name = "txtDAPercentage"
        Me.txtDAPercentage.Size = New System.Drawing.Size(110, 22)
        Me.txtDAPercentage.TabIndex = 24
        '
        'lblPANNo
        '
        Me.lblPANNo.AutoSize = True
        Me.lblPANNo.ForeColor = System.Drawing.Color.Navy
        Me.lblPANNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPANNo.Location = New System.Drawing.Point(370, 239)
        Me.lblPANNo.Name = "lblPANNo"
        Me.lblPANNo.Size = New System.Drawing.Size(145, 16)
        Me.lblPANNo.Text = "PAN No."
        '
        'txtPANNo
        '
        Me.txtPANNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtPANNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPANNo.Location = New System.Drawing.Point(520, 236)
        Me.txtPANNo.MaxLength = 20
        Me.txtPANNo.Name = "txtPANNo"
        Me.txtPANNo.Size = New System.Drawing.Size(150, 22)
        Me.txtPANNo.TabIndex = 25
        '
        'lblSalaryAcNo
        '
        Me.lblSalaryAcNo.AutoSize = True
        Me.lblSalaryAcNo.ForeColor = System.Drawing.Color.Navy
        Me.lblSalaryAcNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalaryAcNo.Location = New System.Drawing.Point(370, 267)
        Me.lblSalaryAcNo.Name = "lblSalaryAcNo"
        Me.lblSalaryAcNo.Size = New System.Drawing.Size(145, 16)
        Me.lblSalaryAcNo.Text = "Salary A/c No."
        '
        'txtSalaryAcNo
        '
        Me.txtSalaryAcNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtSalaryAcNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalaryAcNo.Location = New System.Drawing.Point(520, 264)
        Me.txtSalaryAcNo.MaxLength = 20
        Me.txtSalaryAcNo.Name = "txtSalaryAcNo"
        Me.txtSalaryAcNo.Size = New System.Drawing.Size(150, 22)
        Me.txtSalaryAcNo.TabIndex = 26
        '
        'chkIsGPFApplicable
        '
        Me.chkIsGPFApplicable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsGPFApplicable.Location = New System.Drawing.Point(520, 292)
        Me.chkIsGPFApplicable.Name = "chkIsGPFApplicable"
        Me.chkIsGPFApplicable.Size = New System.Drawing.Size(200, 20)
        Me.chkIsGPFApplicable.TabIndex = 27
        Me.chkIsGPFApplicable.Text = "G.P.F. Applicable"
        Me.chkIsGPFApplicable.UseVisualStyleBackColor = True
        '
        'chkIsGPFPer
        '
        Me.chkIsGPFPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsGPFPer.Location = New System.Drawing.Point(520, 320)
        Me.chkIsGPFPer.Name = "chkIsGPFPer"
        Me.chkIsGPFPer.Size = New System.Drawing.Size(200, 20)
        Me.chkIsGPFPer.TabIndex = 28
        Me.chkIsGPFPer.Text = "G.P.F. As % of Pay"
        Me.chkIsGPFPer.UseVisualStyleBackColor = True
        '
        'lblGPFPer
        '
        Me.lblGPFPer.AutoSize = True
        Me.lblGPFPer.ForeColor = System.Drawing.Color.Navy
        Me.lblGPFPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGPFPer.Location = New System.Drawing.Point(370, 351)
        Me.lblGPFPer.Name = "lblGPFPer"
        Me.lblGPFPer.Size = New System.Drawing.Size(145, 16)
        Me.lblGPFPer.Text = "G.P.F. % / Amount"
        '
        'txtGPFPer
        '
        Me.txtGPFPer.BackColor = System.Drawing.Color.LightYellow
        Me.txtGPFPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPFPer.Location = New System.Drawing.Point(520, 348)
        Me.txtGPFPer.Name = "txtGPFPer"
        Me.txtGPFPer.Size = New System.Drawing.Size(110, 22)
        Me.txtGPFPer.TabIndex = 29
        '
        'lblGPFOpBal
        '
        Me.lblGPFOpBal.AutoSize = True
        Me.lblGPFOpBal.ForeColor = System.Drawing.Color.Navy
        Me.lblGPFOpBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGPFOpBal.Location = New System.Drawing.Point(370, 379)
        Me.lblGPFOpBal.Name = "lblGPFOpBal"
        Me.lblGPFOpBal.Size = New System.Drawing.Size(145, 16)
        Me.lblGPFOpBal.Text = "G.P.F. Op. Balance"
        '
        'txtGPFOpBal
        '
        Me.txtGPFOpBal.BackColor = System.Drawing.Color.LightYellow
        Me.txtGPFOpBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPFOpBal.Location = New System.Drawing.Point(520, 376)
        Me.txtGPFOpBal.Name = "txtGPFOpBal"
        Me.txtGPFOpBal.Size = New System.Drawing.Size(110, 22)
        Me.txtGPFOpBal.TabIndex = 30
        '
        'lblGPFAcNo
        '
        Me.lblGPFAcNo.AutoSize = True
        Me.lblGPFAcNo.ForeColor = System.Drawing.Color.Navy
        Me.lblGPFAcNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGPFAcNo.Location = New System.Drawing.Point(370, 407)
        Me.lblGPFAcNo.Name = "lblGPFAcNo"
        Me.lblGPFAcNo.Size = New System.Drawing.Size(145, 16)
        Me.lblGPFAcNo.Text = "G.P.F. A/c / PRAN No."
        '
        'txtGPFAcNo
        '
        Me.txtGPFAcNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtGPFAcNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPFAcNo.Location = New System.Drawing.Point(520, 404)
        Me.txtGPFAcNo.MaxLength = 20
        Me.txtGPFAcNo.Name = "txtGPFAcNo"
        Me.txtGPFAcNo.Size = New System.Drawing.Size(150, 22)
        Me.txtGPFAcNo.TabIndex = 31
        '
        'chkIsNPSApplicable
        '
        Me.chkIsNPSApplicable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsNPSApplicable.Location = New System.Drawing.Point(520, 432)
        Me.chkIsNPSApplicable.Name = "chkIsNPSApplicable"
        Me.chkIsNPSApplicable.Size = New System.Drawing.Size(200, 20)
        Me.chkIsNPSApplicable.TabIndex = 32
        Me.chkIsNPSApplicable.Text = "N.P.S. Applicable"
        Me.chkIsNPSApplicable.UseVisualStyleBackColor = True
        '
        'chkIsActive
        '
        Me.chkIsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsActive.Location = New System.Drawing.Point(520, 460)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(200, 20)
        Me.chkIsActive.TabIndex = 33
        Me.chkIsActive.Text = "Active"
        Me.chkIsActive.UseVisualStyleBackColor = True
        '
        'picPhotograph
        '
        Me.picPhotograph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPhotograph.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPhotograph.Location = New System.Drawing.Point(690, 12)
        Me.picPhotograph.Name = "picPhotograph"
        Me.picPhotograph.Size = New System.Drawing.Size(120, 140)
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.Color.Tan
        Me.cmbExit.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExit.Location = New System.Drawing.Point(300, 498)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.Size = New System.Drawing.Size(102, 28)
        Me.cmbExit.TabIndex = 34
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Tan
        Me.cmdSave.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(410, 498)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(102, 28)
        Me.cmdSave.TabIndex = 35
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'frmEmployeeEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(830, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmEmployeeEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Profile"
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
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents lblDesignation As System.Windows.Forms.Label
    Friend WithEvents cmbDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents cmbDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents lblPayScale As System.Windows.Forms.Label
    Friend WithEvents txtPayScale As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpLevel As System.Windows.Forms.Label
    Friend WithEvents txtEmpLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblContactNo1 As System.Windows.Forms.Label
    Friend WithEvents txtContactNo1 As System.Windows.Forms.TextBox
    Friend WithEvents lblContactNo2 As System.Windows.Forms.Label
    Friend WithEvents txtContactNo2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSeqNo As System.Windows.Forms.Label
    Friend WithEvents txtSeqNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDOB As System.Windows.Forms.Label
    Friend WithEvents dtDOB As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDOJ As System.Windows.Forms.Label
    Friend WithEvents dtDOJ As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDOR As System.Windows.Forms.Label
    Friend WithEvents dtDOR As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblBasicPay As System.Windows.Forms.Label
    Friend WithEvents txtBasicPay As System.Windows.Forms.TextBox
    Friend WithEvents lblGradePay As System.Windows.Forms.Label
    Friend WithEvents txtGradePay As System.Windows.Forms.TextBox
    Friend WithEvents lblHRA As System.Windows.Forms.Label
    Friend WithEvents txtHRA As System.Windows.Forms.TextBox
    Friend WithEvents lblPPExtra As System.Windows.Forms.Label
    Friend WithEvents txtPPExtra As System.Windows.Forms.TextBox
    Friend WithEvents lblCCC As System.Windows.Forms.Label
    Friend WithEvents txtCCC As System.Windows.Forms.TextBox
    Friend WithEvents lblMngtContribution As System.Windows.Forms.Label
    Friend WithEvents txtMngtContribution As System.Windows.Forms.TextBox
    Friend WithEvents chkIsGlobalDA As System.Windows.Forms.CheckBox
    Friend WithEvents lblDAPercentage As System.Windows.Forms.Label
    Friend WithEvents txtDAPercentage As System.Windows.Forms.TextBox
    Friend WithEvents lblPANNo As System.Windows.Forms.Label
    Friend WithEvents txtPANNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSalaryAcNo As System.Windows.Forms.Label
    Friend WithEvents txtSalaryAcNo As System.Windows.Forms.TextBox
    Friend WithEvents chkIsGPFApplicable As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsGPFPer As System.Windows.Forms.CheckBox
    Friend WithEvents lblGPFPer As System.Windows.Forms.Label
    Friend WithEvents txtGPFPer As System.Windows.Forms.TextBox
    Friend WithEvents lblGPFOpBal As System.Windows.Forms.Label
    Friend WithEvents txtGPFOpBal As System.Windows.Forms.TextBox
    Friend WithEvents lblGPFAcNo As System.Windows.Forms.Label
    Friend WithEvents txtGPFAcNo As System.Windows.Forms.TextBox
    Friend WithEvents chkIsNPSApplicable As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsActive As System.Windows.Forms.CheckBox
    Friend WithEvents picPhotograph As System.Windows.Forms.PictureBox
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
