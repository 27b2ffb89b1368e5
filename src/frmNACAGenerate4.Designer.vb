<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNACAGenerate4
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
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents UpdateCalcs As System.Windows.Forms.Button
	Public WithEvents MeanLine250 As System.Windows.Forms.RadioButton
	Public WithEvents MeanLine240 As System.Windows.Forms.RadioButton
	Public WithEvents MeanLine230 As System.Windows.Forms.RadioButton
	Public WithEvents MeanLine220 As System.Windows.Forms.RadioButton
	Public WithEvents MeanLine210 As System.Windows.Forms.RadioButton
	Public WithEvents FourDigit As System.Windows.Forms.RadioButton
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents MaxMeanPos_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents MaxMean_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents MaxMeanPosition As System.Windows.Forms.Label
	Public WithEvents MaxMean As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Thickness_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents Name_Label As System.Windows.Forms.Label
	Public WithEvents Thickness As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNACAGenerate4))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.UpdateCalcs = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.MeanLine250 = New System.Windows.Forms.RadioButton()
        Me.MeanLine240 = New System.Windows.Forms.RadioButton()
        Me.MeanLine230 = New System.Windows.Forms.RadioButton()
        Me.MeanLine220 = New System.Windows.Forms.RadioButton()
        Me.MeanLine210 = New System.Windows.Forms.RadioButton()
        Me.FourDigit = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.MaxMeanPos_Bar = New System.Windows.Forms.HScrollBar()
        Me.MaxMean_Bar = New System.Windows.Forms.HScrollBar()
        Me.MaxMeanPosition = New System.Windows.Forms.Label()
        Me.MaxMean = New System.Windows.Forms.Label()
        Me.Thickness_Bar = New System.Windows.Forms.HScrollBar()
        Me.Name_Label = New System.Windows.Forms.Label()
        Me.Thickness = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(385, 24)
        Me.MainMenu1.TabIndex = 22
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(256, 224)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(57, 25)
        Me.Cancel.TabIndex = 21
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'UpdateCalcs
        '
        Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateCalcs.Location = New System.Drawing.Point(320, 224)
        Me.UpdateCalcs.Name = "UpdateCalcs"
        Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
        Me.UpdateCalcs.TabIndex = 20
        Me.UpdateCalcs.Text = "OK"
        Me.UpdateCalcs.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.MeanLine250)
        Me.Frame2.Controls.Add(Me.MeanLine240)
        Me.Frame2.Controls.Add(Me.MeanLine230)
        Me.Frame2.Controls.Add(Me.MeanLine220)
        Me.Frame2.Controls.Add(Me.MeanLine210)
        Me.Frame2.Controls.Add(Me.FourDigit)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 40)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(73, 177)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        '
        'MeanLine250
        '
        Me.MeanLine250.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine250.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine250.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine250.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine250.Location = New System.Drawing.Point(8, 152)
        Me.MeanLine250.Name = "MeanLine250"
        Me.MeanLine250.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine250.Size = New System.Drawing.Size(57, 17)
        Me.MeanLine250.TabIndex = 19
        Me.MeanLine250.TabStop = True
        Me.MeanLine250.Text = "250"
        Me.MeanLine250.UseVisualStyleBackColor = False
        '
        'MeanLine240
        '
        Me.MeanLine240.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine240.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine240.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine240.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine240.Location = New System.Drawing.Point(8, 128)
        Me.MeanLine240.Name = "MeanLine240"
        Me.MeanLine240.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine240.Size = New System.Drawing.Size(57, 17)
        Me.MeanLine240.TabIndex = 18
        Me.MeanLine240.TabStop = True
        Me.MeanLine240.Text = "240"
        Me.MeanLine240.UseVisualStyleBackColor = False
        '
        'MeanLine230
        '
        Me.MeanLine230.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine230.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine230.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine230.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine230.Location = New System.Drawing.Point(8, 104)
        Me.MeanLine230.Name = "MeanLine230"
        Me.MeanLine230.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine230.Size = New System.Drawing.Size(57, 17)
        Me.MeanLine230.TabIndex = 17
        Me.MeanLine230.TabStop = True
        Me.MeanLine230.Text = "230"
        Me.MeanLine230.UseVisualStyleBackColor = False
        '
        'MeanLine220
        '
        Me.MeanLine220.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine220.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine220.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine220.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine220.Location = New System.Drawing.Point(8, 80)
        Me.MeanLine220.Name = "MeanLine220"
        Me.MeanLine220.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine220.Size = New System.Drawing.Size(57, 17)
        Me.MeanLine220.TabIndex = 16
        Me.MeanLine220.TabStop = True
        Me.MeanLine220.Text = "220"
        Me.MeanLine220.UseVisualStyleBackColor = False
        '
        'MeanLine210
        '
        Me.MeanLine210.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine210.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine210.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine210.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine210.Location = New System.Drawing.Point(8, 56)
        Me.MeanLine210.Name = "MeanLine210"
        Me.MeanLine210.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine210.Size = New System.Drawing.Size(57, 17)
        Me.MeanLine210.TabIndex = 15
        Me.MeanLine210.TabStop = True
        Me.MeanLine210.Text = "210"
        Me.MeanLine210.UseVisualStyleBackColor = False
        '
        'FourDigit
        '
        Me.FourDigit.BackColor = System.Drawing.SystemColors.Control
        Me.FourDigit.Checked = True
        Me.FourDigit.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourDigit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourDigit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourDigit.Location = New System.Drawing.Point(8, 16)
        Me.FourDigit.Name = "FourDigit"
        Me.FourDigit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourDigit.Size = New System.Drawing.Size(57, 17)
        Me.FourDigit.TabIndex = 13
        Me.FourDigit.TabStop = True
        Me.FourDigit.Text = "4 Digit"
        Me.FourDigit.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(41, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "5 Digit"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.MaxMeanPos_Bar)
        Me.Frame1.Controls.Add(Me.MaxMean_Bar)
        Me.Frame1.Controls.Add(Me.MaxMeanPosition)
        Me.Frame1.Controls.Add(Me.MaxMean)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(88, 96)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(289, 121)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "4 Digit Mean Camber Line"
        '
        'MaxMeanPos_Bar
        '
        Me.MaxMeanPos_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaxMeanPos_Bar.Location = New System.Drawing.Point(8, 72)
        Me.MaxMeanPos_Bar.Maximum = 809
        Me.MaxMeanPos_Bar.Name = "MaxMeanPos_Bar"
        Me.MaxMeanPos_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaxMeanPos_Bar.Size = New System.Drawing.Size(273, 17)
        Me.MaxMeanPos_Bar.TabIndex = 9
        Me.MaxMeanPos_Bar.TabStop = True
        '
        'MaxMean_Bar
        '
        Me.MaxMean_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaxMean_Bar.Location = New System.Drawing.Point(8, 24)
        Me.MaxMean_Bar.Maximum = 1009
        Me.MaxMean_Bar.Name = "MaxMean_Bar"
        Me.MaxMean_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaxMean_Bar.Size = New System.Drawing.Size(273, 17)
        Me.MaxMean_Bar.TabIndex = 6
        Me.MaxMean_Bar.TabStop = True
        '
        'MaxMeanPosition
        '
        Me.MaxMeanPosition.BackColor = System.Drawing.SystemColors.Control
        Me.MaxMeanPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaxMeanPosition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxMeanPosition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaxMeanPosition.Location = New System.Drawing.Point(8, 96)
        Me.MaxMeanPosition.Name = "MaxMeanPosition"
        Me.MaxMeanPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaxMeanPosition.Size = New System.Drawing.Size(273, 17)
        Me.MaxMeanPosition.TabIndex = 11
        Me.MaxMeanPosition.Text = "Chordwise position of the mean line maximum: 00.0"
        Me.MaxMeanPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MaxMean
        '
        Me.MaxMean.BackColor = System.Drawing.SystemColors.Control
        Me.MaxMean.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaxMean.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxMean.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaxMean.Location = New System.Drawing.Point(11, 48)
        Me.MaxMean.Name = "MaxMean"
        Me.MaxMean.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaxMean.Size = New System.Drawing.Size(270, 17)
        Me.MaxMean.TabIndex = 8
        Me.MaxMean.Text = "Maximum displacement: 0.00"
        Me.MaxMean.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Thickness_Bar
        '
        Me.Thickness_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Thickness_Bar.Location = New System.Drawing.Point(88, 48)
        Me.Thickness_Bar.Maximum = 259
        Me.Thickness_Bar.Minimum = 30
        Me.Thickness_Bar.Name = "Thickness_Bar"
        Me.Thickness_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Thickness_Bar.Size = New System.Drawing.Size(289, 17)
        Me.Thickness_Bar.TabIndex = 1
        Me.Thickness_Bar.TabStop = True
        Me.Thickness_Bar.Value = 60
        '
        'Name_Label
        '
        Me.Name_Label.BackColor = System.Drawing.SystemColors.Control
        Me.Name_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name_Label.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name_Label.Location = New System.Drawing.Point(8, 24)
        Me.Name_Label.Name = "Name_Label"
        Me.Name_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Name_Label.Size = New System.Drawing.Size(369, 17)
        Me.Name_Label.TabIndex = 4
        Me.Name_Label.Text = "Name"
        Me.Name_Label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Thickness
        '
        Me.Thickness.BackColor = System.Drawing.SystemColors.Control
        Me.Thickness.Cursor = System.Windows.Forms.Cursors.Default
        Me.Thickness.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thickness.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Thickness.Location = New System.Drawing.Point(96, 72)
        Me.Thickness.Name = "Thickness"
        Me.Thickness.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Thickness.Size = New System.Drawing.Size(273, 17)
        Me.Thickness.TabIndex = 3
        Me.Thickness.Text = "Maximum thickness: 00.0 Percent of chord"
        Me.Thickness.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmNACAGenerate4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(385, 255)
        Me.ControlBox = False
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.UpdateCalcs)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Thickness_Bar)
        Me.Controls.Add(Me.Name_Label)
        Me.Controls.Add(Me.Thickness)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNACAGenerate4"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NACA Airfoil Generator"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
