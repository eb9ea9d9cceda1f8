<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeptPaySummary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeptPaySummary))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Grid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.cmdShow = New System.Windows.Forms.Button
        Me.cmbExit = New System.Windows.Forms.Button
        Me.dtBillFrom = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtBillTo = New System.Windows.Forms.DateTimePicker
        Me.Panel3.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(0, -5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(520, 43)
        Me.Panel3.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label1.Location = New System.Drawing.Point(80, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 31)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Department Wise Summary"
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(419, 140)
        Me.Grid.Name = "Grid"
        Me.Grid.OcxState = CType(resources.GetObject("Grid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Grid.FixedRows = 5
        Me.Grid.FixedCols = 2
        Me.Grid.Size = New System.Drawing.Size(72, 37)
        Me.Grid.TabIndex = 75
        '
        'cmdShow
        '
        Me.cmdShow.BackColor = System.Drawing.Color.Tan
        Me.cmdShow.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdShow.FlatAppearance.BorderSize = 2
        Me.cmdShow.FlatAppearance.CheckedBackColor = System.Drawing.Color.Olive
        Me.cmdShow.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdShow.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShow.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdShow.Location = New System.Drawing.Point(88, 140)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(211, 28)
        Me.cmdShow.TabIndex = 124
        Me.cmdShow.Text = "Export In MS Excel Sheets"
        Me.cmdShow.UseVisualStyleBackColor = False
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
        Me.cmbExit.Location = New System.Drawing.Point(305, 140)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.Size = New System.Drawing.Size(101, 28)
        Me.cmbExit.TabIndex = 11
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        '
        'dtBillFrom
        '
        Me.dtBillFrom.CustomFormat = "MMM yyyy     dd"
        Me.dtBillFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtBillFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBillFrom.Location = New System.Drawing.Point(254, 62)
        Me.dtBillFrom.Name = "dtBillFrom"
        Me.dtBillFrom.Size = New System.Drawing.Size(98, 22)
        Me.dtBillFrom.TabIndex = 174
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(27, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 16)
        Me.Label5.TabIndex = 173
        Me.Label5.Text = "The Pay Bill of The Month From"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(358, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 16)
        Me.Label2.TabIndex = 175
        Me.Label2.Text = "To "
        '
        'dtBillTo
        '
        Me.dtBillTo.CustomFormat = "MMM yyyy     dd"
        Me.dtBillTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtBillTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBillTo.Location = New System.Drawing.Point(393, 62)
        Me.dtBillTo.Name = "dtBillTo"
        Me.dtBillTo.Size = New System.Drawing.Size(98, 22)
        Me.dtBillTo.TabIndex = 176
        '
        'frmDeptPaySummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ClientSize = New System.Drawing.Size(520, 239)
        Me.Controls.Add(Me.dtBillTo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtBillFrom)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdShow)
        Me.Controls.Add(Me.cmbExit)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmDeptPaySummary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Department Wise Summary"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Grid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents dtBillFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtBillTo As System.Windows.Forms.DateTimePicker
End Class
