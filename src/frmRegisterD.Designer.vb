<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegisterD
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents CancelRegistration As System.Windows.Forms.Button
	Public WithEvents Continue_Renamed As System.Windows.Forms.RadioButton
	Public WithEvents ReSend As System.Windows.Forms.RadioButton
	Public WithEvents Restart As System.Windows.Forms.RadioButton
	Public WithEvents ContinueRegistration As System.Windows.Forms.Button
	Public WithEvents lblLicensedUser As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblLicenseType As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegisterD))
        Me.CancelRegistration = New System.Windows.Forms.Button()
        Me.Continue_Renamed = New System.Windows.Forms.RadioButton()
        Me.ReSend = New System.Windows.Forms.RadioButton()
        Me.Restart = New System.Windows.Forms.RadioButton()
        Me.ContinueRegistration = New System.Windows.Forms.Button()
        Me.lblLicensedUser = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLicenseType = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CancelRegistration
        '
        Me.CancelRegistration.BackColor = System.Drawing.SystemColors.Control
        Me.CancelRegistration.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelRegistration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelRegistration.Location = New System.Drawing.Point(89, 192)
        Me.CancelRegistration.Name = "CancelRegistration"
        Me.CancelRegistration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelRegistration.Size = New System.Drawing.Size(97, 25)
        Me.CancelRegistration.TabIndex = 17
        Me.CancelRegistration.Text = "Cancel"
        Me.CancelRegistration.UseVisualStyleBackColor = False
        '
        'Continue_Renamed
        '
        Me.Continue_Renamed.BackColor = System.Drawing.SystemColors.Control
        Me.Continue_Renamed.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Continue_Renamed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Continue_Renamed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Continue_Renamed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Continue_Renamed.Location = New System.Drawing.Point(16, 46)
        Me.Continue_Renamed.Name = "Continue_Renamed"
        Me.Continue_Renamed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Continue_Renamed.Size = New System.Drawing.Size(329, 49)
        Me.Continue_Renamed.TabIndex = 9
        Me.Continue_Renamed.TabStop = True
        Me.Continue_Renamed.Text = "The Registration Code has been received and  is ready to enter. Continue with the" & _
            " registration."
        Me.Continue_Renamed.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Continue_Renamed.UseVisualStyleBackColor = False
        '
        'ReSend
        '
        Me.ReSend.BackColor = System.Drawing.SystemColors.Control
        Me.ReSend.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ReSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReSend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReSend.Location = New System.Drawing.Point(16, 156)
        Me.ReSend.Name = "ReSend"
        Me.ReSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReSend.Size = New System.Drawing.Size(329, 25)
        Me.ReSend.TabIndex = 11
        Me.ReSend.TabStop = True
        Me.ReSend.Text = "Re-send the serial number to TorriVan Engineering"
        Me.ReSend.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ReSend.UseVisualStyleBackColor = False
        '
        'Restart
        '
        Me.Restart.BackColor = System.Drawing.SystemColors.Control
        Me.Restart.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Restart.Cursor = System.Windows.Forms.Cursors.Default
        Me.Restart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Restart.Location = New System.Drawing.Point(16, 97)
        Me.Restart.Name = "Restart"
        Me.Restart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Restart.Size = New System.Drawing.Size(329, 55)
        Me.Restart.TabIndex = 10
        Me.Restart.TabStop = True
        Me.Restart.Text = "Cancel and re-start the registration process.  Select a different type of registr" & _
            "ation or create a different serial number."
        Me.Restart.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Restart.UseVisualStyleBackColor = False
        '
        'ContinueRegistration
        '
        Me.ContinueRegistration.BackColor = System.Drawing.SystemColors.Control
        Me.ContinueRegistration.Cursor = System.Windows.Forms.Cursors.Default
        Me.ContinueRegistration.Enabled = False
        Me.ContinueRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContinueRegistration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ContinueRegistration.Location = New System.Drawing.Point(193, 192)
        Me.ContinueRegistration.Name = "ContinueRegistration"
        Me.ContinueRegistration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ContinueRegistration.Size = New System.Drawing.Size(97, 25)
        Me.ContinueRegistration.TabIndex = 13
        Me.ContinueRegistration.Text = "Continue"
        Me.ContinueRegistration.UseVisualStyleBackColor = False
        '
        'lblLicensedUser
        '
        Me.lblLicensedUser.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicensedUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicensedUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensedUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicensedUser.Location = New System.Drawing.Point(113, 7)
        Me.lblLicensedUser.Name = "lblLicensedUser"
        Me.lblLicensedUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicensedUser.Size = New System.Drawing.Size(236, 17)
        Me.lblLicensedUser.TabIndex = 16
        Me.lblLicensedUser.Text = "Unregistered Demonstration Copy"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Licensed to:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "License Type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLicenseType
        '
        Me.lblLicenseType.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenseType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicenseType.Location = New System.Drawing.Point(113, 24)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseType.Size = New System.Drawing.Size(236, 17)
        Me.lblLicenseType.TabIndex = 12
        Me.lblLicenseType.Text = "License Type"
        '
        'frmRegisterD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 224)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelRegistration)
        Me.Controls.Add(Me.Continue_Renamed)
        Me.Controls.Add(Me.ReSend)
        Me.Controls.Add(Me.Restart)
        Me.Controls.Add(Me.ContinueRegistration)
        Me.Controls.Add(Me.lblLicensedUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblLicenseType)
        Me.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(156, 129)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegisterD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TorriVan"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
