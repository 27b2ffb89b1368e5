<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents CancelRegistration As System.Windows.Forms.Button
    Public WithEvents ContinueRegistration As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblLicensedUser As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblLicenseType As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblLicenseNumber As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CancelRegistration = New System.Windows.Forms.Button()
        Me.ContinueRegistration = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblLicensedUser = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblLicenseType = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLicenseNumber = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CancelRegistration
        '
        Me.CancelRegistration.BackColor = System.Drawing.SystemColors.Control
        Me.CancelRegistration.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelRegistration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelRegistration.Location = New System.Drawing.Point(80, 104)
        Me.CancelRegistration.Name = "CancelRegistration"
        Me.CancelRegistration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelRegistration.Size = New System.Drawing.Size(97, 25)
        Me.CancelRegistration.TabIndex = 1
        Me.CancelRegistration.Text = "Cancel"
        Me.CancelRegistration.UseVisualStyleBackColor = False
        '
        'ContinueRegistration
        '
        Me.ContinueRegistration.BackColor = System.Drawing.SystemColors.Control
        Me.ContinueRegistration.Cursor = System.Windows.Forms.Cursors.Default
        Me.ContinueRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContinueRegistration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ContinueRegistration.Location = New System.Drawing.Point(184, 104)
        Me.ContinueRegistration.Name = "ContinueRegistration"
        Me.ContinueRegistration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ContinueRegistration.Size = New System.Drawing.Size(97, 25)
        Me.ContinueRegistration.TabIndex = 0
        Me.ContinueRegistration.Text = "Continue"
        Me.ContinueRegistration.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(273, 25)
        Me.Label1.Text = "Your Current License Information is:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(84, 17)
        Me.Label2.Text = "Licensed to:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLicensedUser
        '
        Me.lblLicensedUser.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicensedUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicensedUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensedUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicensedUser.Location = New System.Drawing.Point(104, 32)
        Me.lblLicensedUser.Name = "lblLicensedUser"
        Me.lblLicensedUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicensedUser.Size = New System.Drawing.Size(236, 17)
        Me.lblLicensedUser.Text = "Unregistered Demonstration Copy"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(0, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.Text = "License Type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLicenseType
        '
        Me.lblLicenseType.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenseType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicenseType.Location = New System.Drawing.Point(104, 48)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseType.Size = New System.Drawing.Size(236, 17)
        Me.lblLicenseType.Text = "License Type"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.Text = "License No.:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLicenseNumber
        '
        Me.lblLicenseNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicenseNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLicenseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicenseNumber.Location = New System.Drawing.Point(104, 64)
        Me.lblLicenseNumber.Name = "lblLicenseNumber"
        Me.lblLicenseNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLicenseNumber.Size = New System.Drawing.Size(236, 17)
        Me.lblLicenseNumber.Text = "License Number"
        '
        'frmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(362, 140)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelRegistration)
        Me.Controls.Add(Me.ContinueRegistration)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLicensedUser)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblLicenseType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblLicenseNumber)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "AeroFoil"
        Me.ResumeLayout(False)

    End Sub
End Class
