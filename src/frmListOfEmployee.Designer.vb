<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListOfEmployee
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSend = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkIsActive = New System.Windows.Forms.CheckBox
        Me.dtDORTo = New System.Windows.Forms.DateTimePicker
        Me.dtDORFrom = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtDOJTo = New System.Windows.Forms.DateTimePicker
        Me.dtDOJFrom = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtBasicPayTo = New System.Windows.Forms.TextBox
        Me.txtBasicPayFrom = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkAdvSearch = New System.Windows.Forms.CheckBox
        Me.cmbPayScale = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbCity = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbState = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbDesignation = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEmployeeIDTo = New System.Windows.Forms.TextBox
        Me.txtEmployeeIDFrom = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Navy
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label1.Location = New System.Drawing.Point(-3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(553, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "List of Employees"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.Color.Tan
        Me.cmdSend.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSend.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSend.Location = New System.Drawing.Point(187, 411)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(144, 38)
        Me.cmdSend.TabIndex = 13
        Me.cmdSend.Text = "&Send In MS Excel"
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(517, 319)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "..."
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TabPage1.Controls.Add(Me.chkIsActive)
        Me.TabPage1.Controls.Add(Me.dtDORTo)
        Me.TabPage1.Controls.Add(Me.dtDORFrom)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.cmbCategory)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.dtDOJTo)
        Me.TabPage1.Controls.Add(Me.dtDOJFrom)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtBasicPayTo)
        Me.TabPage1.Controls.Add(Me.txtBasicPayFrom)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.chkAdvSearch)
        Me.TabPage1.Controls.Add(Me.cmbPayScale)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.cmbCity)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.cmbState)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.cmbDesignation)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtEmployeeIDTo)
        Me.TabPage1.Controls.Add(Me.txtEmployeeIDFrom)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(517, 319)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "List of Emploees"
        '
        'chkIsActive
        '
        Me.chkIsActive.AutoSize = True
        Me.chkIsActive.Checked = True
        Me.chkIsActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsActive.ForeColor = System.Drawing.Color.Navy
        Me.chkIsActive.Location = New System.Drawing.Point(345, 25)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(166, 20)
        Me.chkIsActive.TabIndex = 14
        Me.chkIsActive.Text = "Active Employees Only"
        Me.chkIsActive.UseVisualStyleBackColor = True
        '
        'dtDORTo
        '
        Me.dtDORTo.CalendarMonthBackground = System.Drawing.Color.LightCyan
        Me.dtDORTo.CalendarTitleForeColor = System.Drawing.Color.LightCyan
        Me.dtDORTo.Checked = False
        Me.dtDORTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtDORTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDORTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDORTo.Location = New System.Drawing.Point(345, 166)
        Me.dtDORTo.Name = "dtDORTo"
        Me.dtDORTo.ShowCheckBox = True
        Me.dtDORTo.Size = New System.Drawing.Size(145, 22)
        Me.dtDORTo.TabIndex = 79
        '
        'dtDORFrom
        '
        Me.dtDORFrom.CalendarMonthBackground = System.Drawing.Color.LightCyan
        Me.dtDORFrom.CalendarTitleForeColor = System.Drawing.Color.LightCyan
        Me.dtDORFrom.Checked = False
        Me.dtDORFrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtDORFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDORFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDORFrom.Location = New System.Drawing.Point(163, 166)
        Me.dtDORFrom.Name = "dtDORFrom"
        Me.dtDORFrom.ShowCheckBox = True
        Me.dtDORFrom.Size = New System.Drawing.Size(145, 22)
        Me.dtDORFrom.TabIndex = 78
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(311, 169)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 16)
        Me.Label13.TabIndex = 81
        Me.Label13.Text = "To"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(26, 169)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(139, 16)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "Retirement Date From"
        '
        'cmbCategory
        '
        Me.cmbCategory.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(162, 21)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(142, 24)
        Me.cmbCategory.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(40, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 16)
        Me.Label12.TabIndex = 77
        Me.Label12.Text = "Select Category"
        '
        'dtDOJTo
        '
        Me.dtDOJTo.CalendarMonthBackground = System.Drawing.Color.LightCyan
        Me.dtDOJTo.CalendarTitleForeColor = System.Drawing.Color.LightCyan
        Me.dtDOJTo.Checked = False
        Me.dtDOJTo.CustomFormat = "dd-MMM-yyyy"
        Me.dtDOJTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOJTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOJTo.Location = New System.Drawing.Point(345, 137)
        Me.dtDOJTo.Name = "dtDOJTo"
        Me.dtDOJTo.ShowCheckBox = True
        Me.dtDOJTo.Size = New System.Drawing.Size(145, 22)
        Me.dtDOJTo.TabIndex = 8
        '
        'dtDOJFrom
        '
        Me.dtDOJFrom.CalendarMonthBackground = System.Drawing.Color.LightCyan
        Me.dtDOJFrom.CalendarTitleForeColor = System.Drawing.Color.LightCyan
        Me.dtDOJFrom.Checked = False
        Me.dtDOJFrom.CustomFormat = "dd-MMM-yyyy"
        Me.dtDOJFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOJFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOJFrom.Location = New System.Drawing.Point(163, 137)
        Me.dtDOJFrom.Name = "dtDOJFrom"
        Me.dtDOJFrom.ShowCheckBox = True
        Me.dtDOJFrom.Size = New System.Drawing.Size(145, 22)
        Me.dtDOJFrom.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(311, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 16)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "To"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(26, 140)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 16)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "Joining Date From"
        '
        'txtBasicPayTo
        '
        Me.txtBasicPayTo.BackColor = System.Drawing.Color.White
        Me.txtBasicPayTo.Location = New System.Drawing.Point(345, 109)
        Me.txtBasicPayTo.Name = "txtBasicPayTo"
        Me.txtBasicPayTo.Size = New System.Drawing.Size(145, 22)
        Me.txtBasicPayTo.TabIndex = 6
        '
        'txtBasicPayFrom
        '
        Me.txtBasicPayFrom.BackColor = System.Drawing.Color.White
        Me.txtBasicPayFrom.Location = New System.Drawing.Point(163, 109)
        Me.txtBasicPayFrom.Name = "txtBasicPayFrom"
        Me.txtBasicPayFrom.Size = New System.Drawing.Size(145, 22)
        Me.txtBasicPayFrom.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(314, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 16)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "To"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(40, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 16)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Basic Pay From"
        '
        'chkAdvSearch
        '
        Me.chkAdvSearch.AutoSize = True
        Me.chkAdvSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdvSearch.ForeColor = System.Drawing.Color.Navy
        Me.chkAdvSearch.Location = New System.Drawing.Point(174, 229)
        Me.chkAdvSearch.Name = "chkAdvSearch"
        Me.chkAdvSearch.Size = New System.Drawing.Size(141, 20)
        Me.chkAdvSearch.TabIndex = 10
        Me.chkAdvSearch.Text = "Advance Search"
        Me.chkAdvSearch.UseVisualStyleBackColor = True
        '
        'cmbPayScale
        '
        Me.cmbPayScale.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbPayScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPayScale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbPayScale.FormattingEnabled = True
        Me.cmbPayScale.Location = New System.Drawing.Point(163, 195)
        Me.cmbPayScale.Name = "cmbPayScale"
        Me.cmbPayScale.Size = New System.Drawing.Size(180, 24)
        Me.cmbPayScale.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(74, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 16)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Pay Scale"
        '
        'cmbCity
        '
        Me.cmbCity.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbCity.FormattingEnabled = True
        Me.cmbCity.Location = New System.Drawing.Point(174, 255)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(180, 24)
        Me.cmbCity.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(138, 258)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 16)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "City"
        '
        'cmbState
        '
        Me.cmbState.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.Location = New System.Drawing.Point(174, 285)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(180, 24)
        Me.cmbState.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(129, 288)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "State"
        '
        'cmbDesignation
        '
        Me.cmbDesignation.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbDesignation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDesignation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDesignation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmbDesignation.FormattingEnabled = True
        Me.cmbDesignation.Location = New System.Drawing.Point(162, 51)
        Me.cmbDesignation.Name = "cmbDesignation"
        Me.cmbDesignation.Size = New System.Drawing.Size(142, 24)
        Me.cmbDesignation.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(63, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Designation"
        '
        'txtEmployeeIDTo
        '
        Me.txtEmployeeIDTo.BackColor = System.Drawing.Color.White
        Me.txtEmployeeIDTo.Location = New System.Drawing.Point(344, 81)
        Me.txtEmployeeIDTo.Name = "txtEmployeeIDTo"
        Me.txtEmployeeIDTo.Size = New System.Drawing.Size(145, 22)
        Me.txtEmployeeIDTo.TabIndex = 4
        '
        'txtEmployeeIDFrom
        '
        Me.txtEmployeeIDFrom.BackColor = System.Drawing.Color.White
        Me.txtEmployeeIDFrom.Location = New System.Drawing.Point(162, 81)
        Me.txtEmployeeIDFrom.Name = "txtEmployeeIDFrom"
        Me.txtEmployeeIDFrom.Size = New System.Drawing.Size(145, 22)
        Me.txtEmployeeIDFrom.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(313, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "To"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(24, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Employee ID From"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 57)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(525, 348)
        Me.TabControl1.TabIndex = 1
        '
        'frmListOfEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ClientSize = New System.Drawing.Size(549, 461)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmListOfEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List of Employees"
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtEmployeeIDTo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmployeeIDFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents cmbDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPayScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkAdvSearch As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtBasicPayTo As System.Windows.Forms.TextBox
    Friend WithEvents txtBasicPayFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtDOJTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtDOJFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtDORTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtDORFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkIsActive As System.Windows.Forms.CheckBox
End Class
