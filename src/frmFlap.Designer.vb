<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFlap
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
	Public WithEvents Hinge_X_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents BreakPoint_X_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents Hinge_Y_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents Hinge_Xc As System.Windows.Forms.Label
	Public WithEvents BreakPoint_Xc As System.Windows.Forms.Label
	Public WithEvents Hinge_Yc As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents UpdateCalcs As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents Type_7 As System.Windows.Forms.RadioButton
	Public WithEvents Type_6 As System.Windows.Forms.RadioButton
	Public WithEvents Type_5 As System.Windows.Forms.RadioButton
	Public WithEvents Type_4 As System.Windows.Forms.RadioButton
	Public WithEvents Type_3 As System.Windows.Forms.RadioButton
	Public WithEvents Type_2 As System.Windows.Forms.RadioButton
	Public WithEvents Type_1 As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Rotation_Angle_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Angle As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFlap))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Hinge_X_Bar = New System.Windows.Forms.HScrollBar()
        Me.BreakPoint_X_Bar = New System.Windows.Forms.HScrollBar()
        Me.Hinge_Y_Bar = New System.Windows.Forms.HScrollBar()
        Me.Hinge_Xc = New System.Windows.Forms.Label()
        Me.BreakPoint_Xc = New System.Windows.Forms.Label()
        Me.Hinge_Yc = New System.Windows.Forms.Label()
        Me.UpdateCalcs = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Type_7 = New System.Windows.Forms.RadioButton()
        Me.Type_6 = New System.Windows.Forms.RadioButton()
        Me.Type_5 = New System.Windows.Forms.RadioButton()
        Me.Type_4 = New System.Windows.Forms.RadioButton()
        Me.Type_3 = New System.Windows.Forms.RadioButton()
        Me.Type_2 = New System.Windows.Forms.RadioButton()
        Me.Type_1 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Rotation_Angle_Bar = New System.Windows.Forms.VScrollBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Angle = New System.Windows.Forms.Label()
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
        Me.MainMenu1.Size = New System.Drawing.Size(513, 24)
        Me.MainMenu1.TabIndex = 16
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Hinge_X_Bar)
        Me.Frame2.Controls.Add(Me.BreakPoint_X_Bar)
        Me.Frame2.Controls.Add(Me.Hinge_Y_Bar)
        Me.Frame2.Controls.Add(Me.Hinge_Xc)
        Me.Frame2.Controls.Add(Me.BreakPoint_Xc)
        Me.Frame2.Controls.Add(Me.Hinge_Yc)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(240, 24)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(209, 145)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Hinge Location"
        '
        'Hinge_X_Bar
        '
        Me.Hinge_X_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Hinge_X_Bar.Location = New System.Drawing.Point(8, 20)
        Me.Hinge_X_Bar.Maximum = 909
        Me.Hinge_X_Bar.Minimum = 400
        Me.Hinge_X_Bar.Name = "Hinge_X_Bar"
        Me.Hinge_X_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Hinge_X_Bar.Size = New System.Drawing.Size(193, 17)
        Me.Hinge_X_Bar.TabIndex = 18
        Me.Hinge_X_Bar.TabStop = True
        Me.Hinge_X_Bar.Value = 500
        '
        'BreakPoint_X_Bar
        '
        Me.BreakPoint_X_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.BreakPoint_X_Bar.Location = New System.Drawing.Point(8, 99)
        Me.BreakPoint_X_Bar.Maximum = 909
        Me.BreakPoint_X_Bar.Minimum = 400
        Me.BreakPoint_X_Bar.Name = "BreakPoint_X_Bar"
        Me.BreakPoint_X_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BreakPoint_X_Bar.Size = New System.Drawing.Size(193, 17)
        Me.BreakPoint_X_Bar.TabIndex = 17
        Me.BreakPoint_X_Bar.TabStop = True
        Me.BreakPoint_X_Bar.Value = 400
        '
        'Hinge_Y_Bar
        '
        Me.Hinge_Y_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Hinge_Y_Bar.Location = New System.Drawing.Point(8, 59)
        Me.Hinge_Y_Bar.Maximum = 209
        Me.Hinge_Y_Bar.Name = "Hinge_Y_Bar"
        Me.Hinge_Y_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Hinge_Y_Bar.Size = New System.Drawing.Size(193, 17)
        Me.Hinge_Y_Bar.TabIndex = 16
        Me.Hinge_Y_Bar.TabStop = True
        '
        'Hinge_Xc
        '
        Me.Hinge_Xc.BackColor = System.Drawing.SystemColors.Control
        Me.Hinge_Xc.Cursor = System.Windows.Forms.Cursors.Default
        Me.Hinge_Xc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinge_Xc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Hinge_Xc.Location = New System.Drawing.Point(8, 39)
        Me.Hinge_Xc.Name = "Hinge_Xc"
        Me.Hinge_Xc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Hinge_Xc.Size = New System.Drawing.Size(193, 17)
        Me.Hinge_Xc.TabIndex = 24
        Me.Hinge_Xc.Text = "x/c = 0.000"
        Me.Hinge_Xc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BreakPoint_Xc
        '
        Me.BreakPoint_Xc.BackColor = System.Drawing.SystemColors.Control
        Me.BreakPoint_Xc.Cursor = System.Windows.Forms.Cursors.Default
        Me.BreakPoint_Xc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BreakPoint_Xc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BreakPoint_Xc.Location = New System.Drawing.Point(8, 118)
        Me.BreakPoint_Xc.Name = "BreakPoint_Xc"
        Me.BreakPoint_Xc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BreakPoint_Xc.Size = New System.Drawing.Size(193, 17)
        Me.BreakPoint_Xc.TabIndex = 22
        Me.BreakPoint_Xc.Text = "front break point location: x/c = 0.000"
        Me.BreakPoint_Xc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Hinge_Yc
        '
        Me.Hinge_Yc.BackColor = System.Drawing.SystemColors.Control
        Me.Hinge_Yc.Cursor = System.Windows.Forms.Cursors.Default
        Me.Hinge_Yc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinge_Yc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Hinge_Yc.Location = New System.Drawing.Point(8, 79)
        Me.Hinge_Yc.Name = "Hinge_Yc"
        Me.Hinge_Yc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Hinge_Yc.Size = New System.Drawing.Size(193, 17)
        Me.Hinge_Yc.TabIndex = 19
        Me.Hinge_Yc.Text = "y/c = 0.000"
        Me.Hinge_Yc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UpdateCalcs
        '
        Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateCalcs.Location = New System.Drawing.Point(448, 184)
        Me.UpdateCalcs.Name = "UpdateCalcs"
        Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
        Me.UpdateCalcs.TabIndex = 14
        Me.UpdateCalcs.Text = "OK"
        Me.UpdateCalcs.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(384, 184)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(57, 25)
        Me.Cancel.TabIndex = 13
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Type_7)
        Me.Frame1.Controls.Add(Me.Type_6)
        Me.Frame1.Controls.Add(Me.Type_5)
        Me.Frame1.Controls.Add(Me.Type_4)
        Me.Frame1.Controls.Add(Me.Type_3)
        Me.Frame1.Controls.Add(Me.Type_2)
        Me.Frame1.Controls.Add(Me.Type_1)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 24)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(225, 145)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Hinge Type"
        '
        'Type_7
        '
        Me.Type_7.BackColor = System.Drawing.SystemColors.Control
        Me.Type_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Type_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Type_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Type_7.Location = New System.Drawing.Point(8, 112)
        Me.Type_7.Name = "Type_7"
        Me.Type_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Type_7.Size = New System.Drawing.Size(81, 17)
        Me.Type_7.TabIndex = 12
        Me.Type_7.TabStop = True
        Me.Type_7.Text = "SImple Flap"
        Me.Type_7.UseVisualStyleBackColor = False
        '
        'Type_6
        '
        Me.Type_6.BackColor = System.Drawing.SystemColors.Control
        Me.Type_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Type_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Type_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Type_6.Location = New System.Drawing.Point(104, 88)
        Me.Type_6.Name = "Type_6"
        Me.Type_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Type_6.Size = New System.Drawing.Size(97, 18)
        Me.Type_6.TabIndex = 11
        Me.Type_6.TabStop = True
        Me.Type_6.Text = "Variable y/c"
        Me.Type_6.UseVisualStyleBackColor = False
        '
        'Type_5
        '
        Me.Type_5.BackColor = System.Drawing.SystemColors.Control
        Me.Type_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Type_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Type_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Type_5.Location = New System.Drawing.Point(104, 64)
        Me.Type_5.Name = "Type_5"
        Me.Type_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Type_5.Size = New System.Drawing.Size(97, 18)
        Me.Type_5.TabIndex = 10
        Me.Type_5.TabStop = True
        Me.Type_5.Text = "Bottom surface"
        Me.Type_5.UseVisualStyleBackColor = False
        '
        'Type_4
        '
        Me.Type_4.BackColor = System.Drawing.SystemColors.Control
        Me.Type_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Type_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Type_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Type_4.Location = New System.Drawing.Point(104, 40)
        Me.Type_4.Name = "Type_4"
        Me.Type_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Type_4.Size = New System.Drawing.Size(97, 18)
        Me.Type_4.TabIndex = 8
        Me.Type_4.TabStop = True
        Me.Type_4.Text = "Top surface"
        Me.Type_4.UseVisualStyleBackColor = False
        '
        'Type_3
        '
        Me.Type_3.BackColor = System.Drawing.SystemColors.Control
        Me.Type_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Type_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Type_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Type_3.Location = New System.Drawing.Point(8, 88)
        Me.Type_3.Name = "Type_3"
        Me.Type_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Type_3.Size = New System.Drawing.Size(97, 18)
        Me.Type_3.TabIndex = 6
        Me.Type_3.TabStop = True
        Me.Type_3.Text = "Centerline"
        Me.Type_3.UseVisualStyleBackColor = False
        '
        'Type_2
        '
        Me.Type_2.BackColor = System.Drawing.SystemColors.Control
        Me.Type_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Type_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Type_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Type_2.Location = New System.Drawing.Point(8, 64)
        Me.Type_2.Name = "Type_2"
        Me.Type_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Type_2.Size = New System.Drawing.Size(97, 18)
        Me.Type_2.TabIndex = 5
        Me.Type_2.TabStop = True
        Me.Type_2.Text = "Bottom surface"
        Me.Type_2.UseVisualStyleBackColor = False
        '
        'Type_1
        '
        Me.Type_1.BackColor = System.Drawing.SystemColors.Control
        Me.Type_1.Checked = True
        Me.Type_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Type_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Type_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Type_1.Location = New System.Drawing.Point(8, 40)
        Me.Type_1.Name = "Type_1"
        Me.Type_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Type_1.Size = New System.Drawing.Size(97, 18)
        Me.Type_1.TabIndex = 4
        Me.Type_1.TabStop = True
        Me.Type_1.Text = "Top surface"
        Me.Type_1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(104, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Frise"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Simple hinge"
        '
        'Rotation_Angle_Bar
        '
        Me.Rotation_Angle_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Rotation_Angle_Bar.LargeChange = 50
        Me.Rotation_Angle_Bar.Location = New System.Drawing.Point(472, 32)
        Me.Rotation_Angle_Bar.Maximum = 600
        Me.Rotation_Angle_Bar.Name = "Rotation_Angle_Bar"
        Me.Rotation_Angle_Bar.Size = New System.Drawing.Size(17, 105)
        Me.Rotation_Angle_Bar.TabIndex = 0
        Me.Rotation_Angle_Bar.TabStop = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(456, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Degrees"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Angle
        '
        Me.Angle.BackColor = System.Drawing.SystemColors.Control
        Me.Angle.Cursor = System.Windows.Forms.Cursors.Default
        Me.Angle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Angle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Angle.Location = New System.Drawing.Point(464, 144)
        Me.Angle.Name = "Angle"
        Me.Angle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Angle.Size = New System.Drawing.Size(33, 17)
        Me.Angle.TabIndex = 1
        Me.Angle.Text = "00.0"
        Me.Angle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmFlap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(513, 216)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.UpdateCalcs)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Rotation_Angle_Bar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Angle)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFlap"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Control Surface"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
