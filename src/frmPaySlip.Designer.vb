<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaySlip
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaySlip))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Grid = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.cmdSetup = New System.Windows.Forms.Button()
        Me.cmbExit = New System.Windows.Forms.Button()
        Me.PD = New System.Drawing.Printing.PrintDocument()
        Me.cmdSelectEmp = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtMonYear = New System.Windows.Forms.DateTimePicker()
        Me.cmdColumnSetting = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdPrintPreview = New System.Windows.Forms.Button()
        Me.cmdPageSetting = New System.Windows.Forms.Button()
        Me.cmdPrintReport = New System.Windows.Forms.Button()
        Me.lnkExtSetting = New System.Windows.Forms.LinkLabel()
        Me.Panel3.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(442, 60)
        Me.Panel3.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label1.Location = New System.Drawing.Point(138, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 31)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Pay Slip"
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(12, 66)
        Me.Grid.Name = "Grid"
        Me.Grid.OcxState = CType(resources.GetObject("Grid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grid.FixedRows = 6
        Me.Grid.FixedCols = 6
        Me.Grid.Size = New System.Drawing.Size(65, 51)
        Me.Grid.TabIndex = 75
        '
        'cmdSetup
        '
        Me.cmdSetup.BackColor = System.Drawing.Color.Tan
        Me.cmdSetup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSetup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSetup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetup.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSetup.Location = New System.Drawing.Point(88, 198)
        Me.cmdSetup.Name = "cmdSetup"
        Me.cmdSetup.Size = New System.Drawing.Size(145, 28)
        Me.cmdSetup.TabIndex = 11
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
        Me.cmbExit.Location = New System.Drawing.Point(239, 198)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.Size = New System.Drawing.Size(102, 28)
        Me.cmbExit.TabIndex = 10
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        '
        'cmdSelectEmp
        '
        Me.cmdSelectEmp.BackColor = System.Drawing.Color.Tan
        Me.cmdSelectEmp.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSelectEmp.FlatAppearance.BorderSize = 2
        Me.cmdSelectEmp.FlatAppearance.CheckedBackColor = System.Drawing.Color.Olive
        Me.cmdSelectEmp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSelectEmp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdSelectEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectEmp.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSelectEmp.Location = New System.Drawing.Point(131, 164)
        Me.cmdSelectEmp.Name = "cmdSelectEmp"
        Me.cmdSelectEmp.Size = New System.Drawing.Size(154, 28)
        Me.cmdSelectEmp.TabIndex = 5
        Me.cmdSelectEmp.Text = "Select Employees"
        Me.cmdSelectEmp.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(115, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "For Month"
        '
        'dtMonYear
        '
        Me.dtMonYear.CustomFormat = "MMM yyyy     dd"
        Me.dtMonYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtMonYear.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMonYear.Location = New System.Drawing.Point(194, 83)
        Me.dtMonYear.Name = "dtMonYear"
        Me.dtMonYear.Size = New System.Drawing.Size(98, 22)
        Me.dtMonYear.TabIndex = 133
        '
        'cmdColumnSetting
        '
        Me.cmdColumnSetting.BackColor = System.Drawing.Color.Tan
        Me.cmdColumnSetting.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColumnSetting.FlatAppearance.BorderSize = 2
        Me.cmdColumnSetting.FlatAppearance.CheckedBackColor = System.Drawing.Color.Olive
        Me.cmdColumnSetting.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColumnSetting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdColumnSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColumnSetting.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdColumnSetting.Location = New System.Drawing.Point(131, 130)
        Me.cmdColumnSetting.Name = "cmdColumnSetting"
        Me.cmdColumnSetting.Size = New System.Drawing.Size(154, 28)
        Me.cmdColumnSetting.TabIndex = 134
        Me.cmdColumnSetting.Text = "&Column Setting"
        Me.cmdColumnSetting.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdPrintPreview)
        Me.GroupBox3.Controls.Add(Me.cmdPageSetting)
        Me.GroupBox3.Controls.Add(Me.cmdPrintReport)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(25, 232)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(377, 60)
        Me.GroupBox3.TabIndex = 164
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
        Me.cmdPrintPreview.TabIndex = 12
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
        Me.cmdPageSetting.TabIndex = 11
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
        Me.cmdPrintReport.TabIndex = 13
        Me.cmdPrintReport.Text = "&Print"
        Me.cmdPrintReport.UseVisualStyleBackColor = False
        '
        'lnkExtSetting
        '
        Me.lnkExtSetting.AutoSize = True
        Me.lnkExtSetting.Location = New System.Drawing.Point(332, 304)
        Me.lnkExtSetting.Name = "lnkExtSetting"
        Me.lnkExtSetting.Size = New System.Drawing.Size(70, 13)
        Me.lnkExtSetting.TabIndex = 174
        Me.lnkExtSetting.TabStop = True
        Me.lnkExtSetting.Text = "Ext. Setting..."
        '
        'frmPaySlip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ClientSize = New System.Drawing.Size(439, 331)
        Me.Controls.Add(Me.lnkExtSetting)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdColumnSetting)
        Me.Controls.Add(Me.dtMonYear)
        Me.Controls.Add(Me.cmdSelectEmp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdSetup)
        Me.Controls.Add(Me.cmbExit)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "frmPaySlip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pay Slip"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Grid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents PD As System.Drawing.Printing.PrintDocument
    Friend WithEvents cmdSetup As System.Windows.Forms.Button
    Friend WithEvents cmdSelectEmp As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtMonYear As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdColumnSetting As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPageSetting As System.Windows.Forms.Button
    Friend WithEvents cmdPrintReport As System.Windows.Forms.Button
    Friend WithEvents lnkExtSetting As System.Windows.Forms.LinkLabel
End Class
