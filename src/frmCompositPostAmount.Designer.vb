<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompositPostAmount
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
        Me.cmbReferenceID = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtPostOn = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtHeadDesc = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmbExit = New System.Windows.Forms.Button
        Me.TxtTemp = New System.Windows.Forms.TextBox
        Me.Grid = New AxMSFlexGridLib.AxMSFlexGrid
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
        Me.Panel1.Size = New System.Drawing.Size(680, 58)
        Me.Panel1.Name = "Panel1"
        '
        'lblHeading
        '
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeading.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblHeading.Location = New System.Drawing.Point(4, 9)
        Me.lblHeading.Size = New System.Drawing.Size(670, 33)
        Me.lblHeading.Text = "Composit Post Amount"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblHeading.Name = "lblHeading"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmbReferenceID)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.dtPostOn)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtHeadDesc)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtComments)
        Me.Panel2.Controls.Add(Me.cmdSave)
        Me.Panel2.Controls.Add(Me.cmbExit)
        Me.Panel2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Panel2.ForeColor = System.Drawing.Color.Navy
        Me.Panel2.Location = New System.Drawing.Point(0, 58)
        Me.Panel2.Size = New System.Drawing.Size(680, 110)
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Text = "Reference ID"
        Me.Label1.Name = "Label1"
        '
        'cmbReferenceID
        '
        Me.cmbReferenceID.BackColor = System.Drawing.Color.LightYellow
        Me.cmbReferenceID.Location = New System.Drawing.Point(130, 11)
        Me.cmbReferenceID.Size = New System.Drawing.Size(200, 24)
        Me.cmbReferenceID.TabIndex = 1
        Me.cmbReferenceID.MaxLength = 50
        Me.cmbReferenceID.Name = "cmbReferenceID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(350, 14)
        Me.Label2.Text = "Post On"
        Me.Label2.Name = "Label2"
        '
        'dtPostOn
        '
        Me.dtPostOn.CustomFormat = "MMM-yyyy"
        Me.dtPostOn.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPostOn.Location = New System.Drawing.Point(420, 11)
        Me.dtPostOn.Size = New System.Drawing.Size(100, 22)
        Me.dtPostOn.TabIndex = 2
        Me.dtPostOn.Name = "dtPostOn"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 44)
        Me.Label3.Text = "Deduction Head"
        Me.Label3.Name = "Label3"
        '
        'txtHeadDesc
        '
        Me.txtHeadDesc.BackColor = System.Drawing.Color.LightYellow
        Me.txtHeadDesc.Location = New System.Drawing.Point(130, 41)
        Me.txtHeadDesc.Size = New System.Drawing.Size(200, 22)
        Me.txtHeadDesc.TabIndex = 3
        Me.txtHeadDesc.MaxLength = 50
        Me.txtHeadDesc.Name = "txtHeadDesc"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(350, 44)
        Me.Label4.Text = "Comments"
        Me.Label4.Name = "Label4"
        '
        'txtComments
        '
        Me.txtComments.BackColor = System.Drawing.Color.LightYellow
        Me.txtComments.Location = New System.Drawing.Point(420, 41)
        Me.txtComments.Size = New System.Drawing.Size(240, 22)
        Me.txtComments.TabIndex = 4
        Me.txtComments.MaxLength = 100
        Me.txtComments.Name = "txtComments"
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Tan
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdSave.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmdSave.Location = New System.Drawing.Point(440, 72)
        Me.cmdSave.Size = New System.Drawing.Size(102, 28)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdSave.Name = "cmdSave"
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.Color.Tan
        Me.cmbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmbExit.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.cmbExit.Location = New System.Drawing.Point(558, 72)
        Me.cmbExit.Size = New System.Drawing.Size(102, 28)
        Me.cmbExit.TabIndex = 6
        Me.cmbExit.Text = "E&xit"
        Me.cmbExit.UseVisualStyleBackColor = False
        Me.cmbExit.Name = "cmbExit"
        '
        'TxtTemp
        '
        Me.TxtTemp.BackColor = System.Drawing.Color.LightYellow
        Me.TxtTemp.Location = New System.Drawing.Point(0, 0)
        Me.TxtTemp.Size = New System.Drawing.Size(80, 20)
        Me.TxtTemp.TabIndex = 7
        Me.TxtTemp.Visible = False
        Me.TxtTemp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtTemp.Name = "TxtTemp"
        '
        'Grid
        '
        Me.Grid.Location = New System.Drawing.Point(0, 168)
        Me.Grid.Size = New System.Drawing.Size(680, 372)
        Me.Grid.TabIndex = 8
        Me.Grid.Name = "Grid"
        '
        'frmCompositPostAmount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(680, 540)
        Me.ControlBox = False
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.TxtTemp)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmCompositPostAmount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Composit Post Amount"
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
    Friend WithEvents cmbReferenceID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtPostOn As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHeadDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents TxtTemp As System.Windows.Forms.TextBox
    Friend WithEvents Grid As AxMSFlexGridLib.AxMSFlexGrid
End Class
