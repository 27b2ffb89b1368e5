<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegisterE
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
	Public WithEvents RegistrationEntry As System.Windows.Forms.TextBox
	Public WithEvents CancelRegistration As System.Windows.Forms.Button
	Public WithEvents ContinueRegistration As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblLicenseType As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblLicensedUser As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegisterE))
		Me.RegistrationEntry = New System.Windows.Forms.TextBox
		Me.CancelRegistration = New System.Windows.Forms.Button
		Me.ContinueRegistration = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblLicenseType = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lblLicensedUser = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'RegistrationEntry
		'
		Me.RegistrationEntry.AcceptsReturn = True
		Me.RegistrationEntry.BackColor = System.Drawing.SystemColors.Window
		Me.RegistrationEntry.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.RegistrationEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RegistrationEntry.ForeColor = System.Drawing.SystemColors.WindowText
		Me.RegistrationEntry.Location = New System.Drawing.Point(8, 73)
		Me.RegistrationEntry.MaxLength = 0
		Me.RegistrationEntry.Name = "RegistrationEntry"
		Me.RegistrationEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.RegistrationEntry.Size = New System.Drawing.Size(345, 22)
		Me.RegistrationEntry.TabIndex = 7
		'
		'CancelRegistration
		'
		Me.CancelRegistration.BackColor = System.Drawing.SystemColors.Control
		Me.CancelRegistration.Cursor = System.Windows.Forms.Cursors.Default
		Me.CancelRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CancelRegistration.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CancelRegistration.Location = New System.Drawing.Point(80, 105)
		Me.CancelRegistration.Name = "CancelRegistration"
		Me.CancelRegistration.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CancelRegistration.Size = New System.Drawing.Size(97, 25)
		Me.CancelRegistration.TabIndex = 5
		Me.CancelRegistration.Text = "Cancel"
		Me.CancelRegistration.UseVisualStyleBackColor = False
		'
		'ContinueRegistration
		'
		Me.ContinueRegistration.BackColor = System.Drawing.SystemColors.Control
		Me.ContinueRegistration.Cursor = System.Windows.Forms.Cursors.Default
		Me.ContinueRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ContinueRegistration.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ContinueRegistration.Location = New System.Drawing.Point(184, 105)
		Me.ContinueRegistration.Name = "ContinueRegistration"
		Me.ContinueRegistration.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ContinueRegistration.Size = New System.Drawing.Size(97, 25)
		Me.ContinueRegistration.TabIndex = 4
		Me.ContinueRegistration.Text = "Continue"
		Me.ContinueRegistration.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 49)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(329, 25)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = " Enter your Registration Number, exactly as shown."
		'
		'lblLicenseType
		'
		Me.lblLicenseType.BackColor = System.Drawing.SystemColors.Control
		Me.lblLicenseType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLicenseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLicenseType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLicenseType.Location = New System.Drawing.Point(102, 24)
		Me.lblLicenseType.Name = "lblLicenseType"
		Me.lblLicenseType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLicenseType.Size = New System.Drawing.Size(236, 17)
		Me.lblLicenseType.TabIndex = 3
		Me.lblLicenseType.Text = "License Type"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(1, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(99, 17)
		Me.Label5.TabIndex = 2
		Me.Label5.Text = "License Type:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(0, 9)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(100, 17)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Licensed to:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLicensedUser
		'
		Me.lblLicensedUser.BackColor = System.Drawing.SystemColors.Control
		Me.lblLicensedUser.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLicensedUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLicensedUser.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLicensedUser.Location = New System.Drawing.Point(102, 8)
		Me.lblLicensedUser.Name = "lblLicensedUser"
		Me.lblLicensedUser.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLicensedUser.Size = New System.Drawing.Size(236, 17)
		Me.lblLicensedUser.TabIndex = 0
		Me.lblLicensedUser.Text = "Unregistered Demonstration Copy"
		'
		'frmRegisterE
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(362, 136)
		Me.ControlBox = False
		Me.Controls.Add(Me.RegistrationEntry)
		Me.Controls.Add(Me.CancelRegistration)
		Me.Controls.Add(Me.ContinueRegistration)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lblLicenseType)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblLicensedUser)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(156, 129)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmRegisterE"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "AeroFoil"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
