<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.lblUser = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.DeskTopImage = New System.Windows.Forms.PictureBox
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblUType = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TopStrip = New System.Windows.Forms.ToolStrip
        Me.Helps = New System.Windows.Forms.HelpProvider
        Me.lblDemo = New System.Windows.Forms.Label
        CType(Me.DeskTopImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblUser
        '
        Me.lblUser.BackColor = System.Drawing.Color.Transparent
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.ForeColor = System.Drawing.Color.Cyan
        Me.lblUser.Location = New System.Drawing.Point(65, 123)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(203, 23)
        Me.lblUser.TabIndex = 11
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Cyan
        Me.Label3.Location = New System.Drawing.Point(65, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 42)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "User"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.Transparent
        Me.lblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.ForeColor = System.Drawing.Color.Cyan
        Me.lblCompany.Location = New System.Drawing.Point(421, 82)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(476, 66)
        Me.lblCompany.TabIndex = 12
        Me.lblCompany.Text = "lblCompany"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.ForeColor = System.Drawing.Color.Cyan
        Me.lblAddress1.Location = New System.Drawing.Point(427, 143)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(470, 30)
        Me.lblAddress1.TabIndex = 13
        Me.lblAddress1.Text = "lblAddress1"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DeskTopImage
        '
        Me.DeskTopImage.BackColor = System.Drawing.Color.Transparent
        Me.DeskTopImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeskTopImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DeskTopImage.Image = CType(resources.GetObject("DeskTopImage.Image"), System.Drawing.Image)
        Me.DeskTopImage.Location = New System.Drawing.Point(397, 281)
        Me.DeskTopImage.Name = "DeskTopImage"
        Me.DeskTopImage.Size = New System.Drawing.Size(200, 82)
        Me.DeskTopImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.DeskTopImage.TabIndex = 21
        Me.DeskTopImage.TabStop = False
        '
        'lblAddress2
        '
        Me.lblAddress2.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress2.ForeColor = System.Drawing.Color.Cyan
        Me.lblAddress2.Location = New System.Drawing.Point(427, 173)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(470, 26)
        Me.lblAddress2.TabIndex = 22
        Me.lblAddress2.Text = "lblAddress2"
        Me.lblAddress2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.Cyan
        Me.lblDate.Location = New System.Drawing.Point(-1, 190)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(323, 23)
        Me.lblDate.TabIndex = 23
        Me.lblDate.Text = "lblDate"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblUType
        '
        Me.lblUType.BackColor = System.Drawing.Color.Transparent
        Me.lblUType.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUType.ForeColor = System.Drawing.Color.Cyan
        Me.lblUType.Location = New System.Drawing.Point(65, 150)
        Me.lblUType.Name = "lblUType"
        Me.lblUType.Size = New System.Drawing.Size(203, 23)
        Me.lblUType.TabIndex = 24
        Me.lblUType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel1.Location = New System.Drawing.Point(-1, 269)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 10)
        Me.Panel1.TabIndex = 25
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel2.Location = New System.Drawing.Point(312, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 184)
        Me.Panel2.TabIndex = 26
        '
        'TopStrip
        '
        Me.TopStrip.AutoSize = False
        Me.TopStrip.BackgroundImage = CType(resources.GetObject("TopStrip.BackgroundImage"), System.Drawing.Image)
        Me.TopStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.TopStrip.Location = New System.Drawing.Point(0, 1)
        Me.TopStrip.Name = "TopStrip"
        Me.TopStrip.Size = New System.Drawing.Size(1010, 60)
        Me.TopStrip.TabIndex = 52
        Me.TopStrip.Text = "ToolStrip1"
        '
        'Helps
        '
        Me.Helps.HelpNamespace = "IntactPayRoll_v1.CHM"
        '
        'lblDemo
        '
        Me.lblDemo.BackColor = System.Drawing.Color.Transparent
        Me.lblDemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDemo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDemo.Location = New System.Drawing.Point(422, 213)
        Me.lblDemo.Name = "lblDemo"
        Me.lblDemo.Size = New System.Drawing.Size(470, 26)
        Me.lblDemo.TabIndex = 53
        Me.lblDemo.Text = "Demo"
        Me.lblDemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(949, 575)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDemo)
        Me.Controls.Add(Me.TopStrip)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblUType)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.DeskTopImage)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.DeskTopImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents lblUser As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents lblCompany As System.Windows.Forms.Label
	Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents DeskTopImage As System.Windows.Forms.PictureBox
	Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblUType As System.Windows.Forms.Label
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TopStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents Helps As System.Windows.Forms.HelpProvider
	Friend WithEvents lblDemo As System.Windows.Forms.Label
End Class
