<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttendanceSheet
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
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.Grid1 = New System.Windows.Forms.DataGridView()
        Me.colEmpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEmpName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDesignation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDaysInMonth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDaysPresent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPay = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmdOK = New System.Windows.Forms.Button()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Navy
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblHeading.Location = New System.Drawing.Point(0, 0)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(640, 32)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Attendance Sheet"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Month"
        '
        'lblMonth
        '
        Me.lblMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.ForeColor = System.Drawing.Color.Navy
        Me.lblMonth.Location = New System.Drawing.Point(62, 44)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(100, 16)
        Me.lblMonth.TabIndex = 2
        Me.lblMonth.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(180, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Year"
        '
        'lblYear
        '
        Me.lblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.ForeColor = System.Drawing.Color.Navy
        Me.lblYear.Location = New System.Drawing.Point(222, 44)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(60, 16)
        Me.lblYear.TabIndex = 4
        Me.lblYear.Text = ""
        '
        'Grid1
        '
        Me.Grid1.AllowUserToAddRows = False
        Me.Grid1.AllowUserToDeleteRows = False
        Me.Grid1.BackgroundColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEmpID, Me.colEmpName, Me.colDesignation, Me.colDaysInMonth, Me.colDaysPresent, Me.colPay})
        Me.Grid1.GridColor = System.Drawing.Color.Navy
        Me.Grid1.Location = New System.Drawing.Point(12, 68)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.RowHeadersVisible = False
        Me.Grid1.Size = New System.Drawing.Size(616, 300)
        Me.Grid1.TabIndex = 5
        '
        'colEmpID
        '
        Me.colEmpID.HeaderText = "Emp. ID"
        Me.colEmpID.Name = "colEmpID"
        Me.colEmpID.ReadOnly = True
        Me.colEmpID.Width = 80
        '
        'colEmpName
        '
        Me.colEmpName.HeaderText = "Employee Name"
        Me.colEmpName.Name = "colEmpName"
        Me.colEmpName.ReadOnly = True
        Me.colEmpName.Width = 220
        '
        'colDesignation
        '
        Me.colDesignation.HeaderText = "Designation"
        Me.colDesignation.Name = "colDesignation"
        Me.colDesignation.ReadOnly = True
        Me.colDesignation.Width = 130
        '
        'colDaysInMonth
        '
        Me.colDaysInMonth.HeaderText = "Days In Month"
        Me.colDaysInMonth.Name = "colDaysInMonth"
        Me.colDaysInMonth.Width = 60
        '
        'colDaysPresent
        '
        Me.colDaysPresent.HeaderText = "Days Present"
        Me.colDaysPresent.Name = "colDaysPresent"
        Me.colDaysPresent.Width = 70
        '
        'colPay
        '
        Me.colPay.HeaderText = "Pay"
        Me.colPay.Name = "colPay"
        Me.colPay.Width = 40
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(538, 380)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.TabIndex = 6
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmAttendanceSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblHeading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmAttendanceSheet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attendance Sheet"
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents Grid1 As System.Windows.Forms.DataGridView
    Friend WithEvents colEmpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEmpName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesignation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysInMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDaysPresent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPay As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
