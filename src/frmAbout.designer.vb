<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents TechSupportEMail As System.Windows.Forms.Button
	Public WithEvents lblLicensedUser As System.Windows.Forms.Label
	Public WithEvents lblLicenseNumber As System.Windows.Forms.Label
	Public WithEvents lblExtraInformation As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblDescription As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.TechSupportEMail = New System.Windows.Forms.Button()
        Me.lblLicensedUser = New System.Windows.Forms.Label()
        Me.lblLicenseNumber = New System.Windows.Forms.Label()
        Me.lblExtraInformation = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TechSupportEMail
        '
        Me.TechSupportEMail.BackColor = System.Drawing.SystemColors.Control
        Me.TechSupportEMail.Cursor = System.Windows.Forms.Cursors.Default
        Me.TechSupportEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TechSupportEMail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TechSupportEMail.Location = New System.Drawing.Point(8, 91)
        Me.TechSupportEMail.Name = "TechSupportEMail"
        Me.TechSupportEMail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TechSupportEMail.Size = New System.Drawing.Size(81, 25)
        Me.TechSupportEMail.TabIndex = 5
        Me.TechSupportEMail.Text = "Tech Support"
        Me.TechSupportEMail.UseVisualStyleBackColor = False
        '
        'lblLicensedUser
        '
        Me.lblLicensedUser.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicensedUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicensedUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensedUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicensedUser.Location = New System.Drawing.Point(5, 148)
        Me.lblLicensedUser.Name = "lblLicensedUser"
        Me.lblLicensedUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicensedUser.Size = New System.Drawing.Size(365, 17)
        Me.lblLicensedUser.TabIndex = 10
        Me.lblLicensedUser.Text = "Unregistered Demonstration Copy"
        Me.lblLicensedUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicenseNumber
        '
        Me.lblLicenseNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenseNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicenseNumber.Location = New System.Drawing.Point(5, 188)
        Me.lblLicenseNumber.Name = "lblLicenseNumber"
        Me.lblLicenseNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseNumber.Size = New System.Drawing.Size(365, 17)
        Me.lblLicenseNumber.TabIndex = 9
        Me.lblLicenseNumber.Text = " xxxx-xxxx-xxxx-xxxx"
        '
        'lblExtraInformation
        '
        Me.lblExtraInformation.BackColor = System.Drawing.SystemColors.Control
        Me.lblExtraInformation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExtraInformation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtraInformation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExtraInformation.Location = New System.Drawing.Point(5, 208)
        Me.lblExtraInformation.Name = "lblExtraInformation"
        Me.lblExtraInformation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExtraInformation.Size = New System.Drawing.Size(365, 57)
        Me.lblExtraInformation.TabIndex = 8
        Me.lblExtraInformation.Text = "Text goes here"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Licensed to: "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Serial Number: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(104, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(257, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Jordan M. Carter P.E."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(104, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(257, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "by"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.Color.Black
        Me.lblDescription.Location = New System.Drawing.Point(102, 43)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDescription.Size = New System.Drawing.Size(259, 45)
        Me.lblDescription.TabIndex = 1
        Me.lblDescription.Text = "A 2-Dimensional Airfoil Design And Analysis Program"
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(102, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(259, 32)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "AeroFoil"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(382, 279)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TechSupportEMail)
        Me.Controls.Add(Me.lblLicensedUser)
        Me.Controls.Add(Me.lblLicenseNumber)
        Me.Controls.Add(Me.lblExtraInformation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblTitle)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(156, 129)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AeroFoil - 4.0"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
