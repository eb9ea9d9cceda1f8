<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm80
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
        Me.lblHeading = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEmpID = New System.Windows.Forms.TextBox
        Me.txtEmpName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.txtYearTo = New System.Windows.Forms.TextBox
        Me.cmdShow = New System.Windows.Forms.Button
        Me.cmdPageSetting = New System.Windows.Forms.Button
        Me.cmdPrintPreview = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmbExit = New System.Windows.Forms.Button
        Me.Grid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.PD = New System.Drawing.Printing.PrintDocument
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblHeading)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(720, 58)
        Me.Panel1.Name = "Panel1"
        '
        'lblHeading
        '
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeading.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblHeading.Location = New System.Drawing.Point(4, 9)
        Me.lblHeading.Size = New System.Drawing.Size(710, 33)
        Me.lblHeading.Text = "Form-80"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHeading.Name = "lblHeading"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtEmpID)
        Me.Panel2.Controls.Add(Me.txtEmpName)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtYear)
        Me.Panel2.Controls.Add(Me.txtYearTo)
        Me.Panel2.Controls.Add(Me.cmdShow)
        Me.Panel2.Controls.Add(Me.cmdPageSetting)
        Me.Panel2.Controls.Add(Me.cmdPrintPreview)
        Me.Panel2.Controls.Add(Me.cmdPrint)
        Me.Panel2.Controls.Add(Me.cmbExit)
        Me.Panel2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Panel2.ForeColor = System.Drawing.Color.Navy
        Me.Panel2.Location = New System.Drawing.Point(0, 58)
        Me.Panel2.Size = New System.Drawing.Size(720, 88)
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Text = "Employee ID"
        Me.Label1.Name = "Label1"
        '
        'txtEmpID
        '
        Me.txtEmpID.BackColor = System.Drawing.Color.LightYellow
        Me.txtEmpID.Location = New System.Drawing.Point(110, 11)
        Me.txtEmpID.Size = New System.Drawing.Size(90, 22)
        Me.txtEmpID.TabIndex = 1
        Me.txtEmpID.MaxLength = 10
        Me.txtEmpID.Name = "txtEmpID"
        '
        'txtEmpName
        '
        Me.txtEmpName.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmpName.Location = New System.Drawing.Point(206, 11)
        Me.txtEmpName.Size = New System.Drawing.Size(220, 22)
        Me.txtEmpName.TabIndex = 2
        Me.txtEmpName.ReadOnly = True
        Me.txtEmpName.TabStop = False
        Me.txtEmpName.Name = "txtEmpName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(440, 14)
        Me.Label2.Text = "Session"
        Me.Label2.Name = "Label2"
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.Color.LightYellow
        Me.txtYear.Location = New System.Drawing.Point(500, 11)
        Me.txtYear.Size = New System.Drawing.Size(60, 22)
        Me.txtYear.TabIndex = 3
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        '
        'txtYearTo
        '
        Me.txtYearTo.BackColor = System.Drawing.SystemColors.Control
        Me.txtYearTo.Location = New System.Drawing.Point(566, 11)
        Me.txtYearTo.Size = New System.Drawing.Size(60, 22)
        Me.txtYearTo.TabIndex = 4
        Me.txtYearTo.ReadOnly = True
        Me.txtYearTo.TabStop = False
        Me.txtYearTo.Name = "txtYearTo"
        '
        'cmdShow
        '
        Me.cmdShow.BackColor = System.Drawing.Color.Tan
        Me.cmdShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdShow.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdShow.Location = New System.Drawing.Point(180, 50)
        Me.cmdShow.Size = New System.Drawing.Size(100, 28)
        Me.cmdShow.TabIndex = 5
        Me.cmdShow.Text = "&Show"
        Me.cmdShow.UseVisualStyleBackColor = False
        Me.cmdShow.Name = "cmdShow"
        '
        'cmdPageSetting
        '
        Me.cmdPageSetting.BackColor = System.Drawing.Color.Tan
        Me.cmdPageSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdPageSetting.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdPageSetting.Location = New System.Drawing.Point(286, 50)
        Me.cmdPageSetting.Size = New System.Drawing.Size(100, 28)
        Me.cmdPageSetting.TabIndex = 6
        Me.cmdPageSetting.Text = "Page Se&tting"
        Me.cmdPageSetting.UseVisualStyleBackColor = False
        Me.cmdPageSetting.Name = "cmdPageSetting"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.BackColor = System.Drawing.Color.Tan
        Me.cmdPrintPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdPrintPreview.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdPrintPreview.Location = New System.Drawing.Point(392, 50)
        Me.cmdPrintPreview.Size = New System.Drawing.Size(100, 28)
        Me.cmdPrintPreview.TabIndex = 7
        Me.cmdPrintPreview.Text = "Pre&view"
        Me.cmdPrintPreview.UseVisualStyleBackColor = False
        Me.cmdPrintPreview.Name = "cmdPrintPreview"
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.Tan
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdPrint.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdPrint.Location = New System.Drawing.Point(498, 50)
        Me.cmdPrint.Size = New System.Drawing.Size(100, 28)
        Me.cmdPrint.TabIndex = 8
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.Color.Tan
        Me.cmbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmbExit.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbExit.Location = New System.Drawing.Point(604, 50)
        Me.cmbExit.Size = New System.Drawing.Size(100, 28)
        Me.cmbExit.TabIndex = 9
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        Me.cmbExit.Name = "cmbExit"
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(0, 146)
        Me.Grid.Size = New System.Drawing.Size(720, 354)
        Me.Grid.TabIndex = 10
        Me.Grid.Name = "Grid"
        '
        'PD
        '
        '
        'frmForm80
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(720, 500)
        Me.ControlBox = False
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmForm80"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form-80"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmpID As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtYearTo As System.Windows.Forms.TextBox
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents cmdPageSetting As System.Windows.Forms.Button
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents Grid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents PD As System.Drawing.Printing.PrintDocument
End Class
