<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHeadList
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
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.colSeqNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPayHeadID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPrint = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colHeadType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExpression = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.cmdClearAll = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Navy
        Me.lblHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblHeading.Location = New System.Drawing.Point(0, 0)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(460, 32)
        Me.lblHeading.TabIndex = 0
        Me.lblHeading.Text = "Select Pay Heads"
        Me.lblHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSeqNo, Me.colPayHeadID, Me.colTitle, Me.colPrint, Me.colHeadType, Me.colExpression})
        Me.Grid.GridColor = System.Drawing.Color.Navy
        Me.Grid.Location = New System.Drawing.Point(12, 40)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersVisible = False
        Me.Grid.Size = New System.Drawing.Size(436, 310)
        Me.Grid.TabIndex = 1
        '
        'colSeqNo
        '
        Me.colSeqNo.HeaderText = "Sr. No."
        Me.colSeqNo.Name = "colSeqNo"
        Me.colSeqNo.ReadOnly = True
        Me.colSeqNo.Width = 50
        '
        'colPayHeadID
        '
        Me.colPayHeadID.HeaderText = "Head ID"
        Me.colPayHeadID.Name = "colPayHeadID"
        Me.colPayHeadID.ReadOnly = True
        Me.colPayHeadID.Width = 90
        '
        'colTitle
        '
        Me.colTitle.HeaderText = "Head Title"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        Me.colTitle.Width = 170
        '
        'colPrint
        '
        Me.colPrint.HeaderText = "Print"
        Me.colPrint.Name = "colPrint"
        Me.colPrint.Width = 50
        '
        'colHeadType
        '
        Me.colHeadType.HeaderText = "Type"
        Me.colHeadType.Name = "colHeadType"
        Me.colHeadType.ReadOnly = True
        Me.colHeadType.Width = 50
        '
        'colExpression
        '
        Me.colExpression.HeaderText = "Expression"
        Me.colExpression.Name = "colExpression"
        Me.colExpression.ReadOnly = True
        Me.colExpression.Visible = False
        Me.colExpression.Width = 100
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Location = New System.Drawing.Point(12, 362)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.Size = New System.Drawing.Size(90, 25)
        Me.cmdSelectAll.TabIndex = 2
        Me.cmdSelectAll.Text = "Select All"
        Me.cmdSelectAll.UseVisualStyleBackColor = True
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Location = New System.Drawing.Point(108, 362)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.Size = New System.Drawing.Size(90, 25)
        Me.cmdClearAll.TabIndex = 3
        Me.cmdClearAll.Text = "Clear All"
        Me.cmdClearAll.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(358, 362)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 25)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmHeadList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ClientSize = New System.Drawing.Size(460, 400)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdClearAll)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.lblHeading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmHeadList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Head List"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents colSeqNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayHeadID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrint As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colHeadType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExpression As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdSelectAll As System.Windows.Forms.Button
    Friend WithEvents cmdClearAll As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
