<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCoordinateSpacing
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
	Public WithEvents UpdateCalcs As System.Windows.Forms.Button
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents DoubleSurface As System.Windows.Forms.Button
	Public WithEvents TwoFourOne As System.Windows.Forms.RadioButton
	Public WithEvents OneEightOne As System.Windows.Forms.RadioButton
	Public WithEvents OneTwentyOne As System.Windows.Forms.RadioButton
	Public WithEvents NinetyOne As System.Windows.Forms.RadioButton
	Public WithEvents SevetyThree As System.Windows.Forms.RadioButton
	Public WithEvents FiftyOne As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents NumberOfPoints As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCoordinateSpacing))
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.UpdateCalcs = New System.Windows.Forms.Button()
		Me.Cancel = New System.Windows.Forms.Button()
		Me.DoubleSurface = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.TwoFourOne = New System.Windows.Forms.RadioButton()
		Me.OneEightOne = New System.Windows.Forms.RadioButton()
		Me.OneTwentyOne = New System.Windows.Forms.RadioButton()
		Me.NinetyOne = New System.Windows.Forms.RadioButton()
		Me.SevetyThree = New System.Windows.Forms.RadioButton()
		Me.FiftyOne = New System.Windows.Forms.RadioButton()
		Me.NumberOfPoints = New System.Windows.Forms.Label()
		Me.MainMenu1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(312, 24)
		Me.MainMenu1.TabIndex = 11
		'
		'mnuHelp
		'
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
		Me.mnuHelp.Text = "&Help"
		'
		'UpdateCalcs
		'
		Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
		Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
		Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UpdateCalcs.Location = New System.Drawing.Point(248, 88)
		Me.UpdateCalcs.Name = "UpdateCalcs"
		Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
		Me.UpdateCalcs.TabIndex = 10
		Me.UpdateCalcs.Text = "OK"
		Me.UpdateCalcs.UseVisualStyleBackColor = False
		'
		'Cancel
		'
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(184, 88)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(57, 25)
		Me.Cancel.TabIndex = 9
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		'
		'DoubleSurface
		'
		Me.DoubleSurface.BackColor = System.Drawing.SystemColors.Control
		Me.DoubleSurface.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleSurface.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DoubleSurface.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DoubleSurface.Location = New System.Drawing.Point(8, 88)
		Me.DoubleSurface.Name = "DoubleSurface"
		Me.DoubleSurface.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DoubleSurface.Size = New System.Drawing.Size(160, 25)
		Me.DoubleSurface.TabIndex = 8
		Me.DoubleSurface.Text = "Double the number of points"
		Me.DoubleSurface.UseVisualStyleBackColor = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.TwoFourOne)
		Me.Frame1.Controls.Add(Me.OneEightOne)
		Me.Frame1.Controls.Add(Me.OneTwentyOne)
		Me.Frame1.Controls.Add(Me.NinetyOne)
		Me.Frame1.Controls.Add(Me.SevetyThree)
		Me.Frame1.Controls.Add(Me.FiftyOne)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 40)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(297, 41)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Uniform Spacing"
		'
		'TwoFourOne
		'
		Me.TwoFourOne.BackColor = System.Drawing.SystemColors.Control
		Me.TwoFourOne.Cursor = System.Windows.Forms.Cursors.Default
		Me.TwoFourOne.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TwoFourOne.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TwoFourOne.Location = New System.Drawing.Point(246, 16)
		Me.TwoFourOne.Name = "TwoFourOne"
		Me.TwoFourOne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TwoFourOne.Size = New System.Drawing.Size(49, 17)
		Me.TwoFourOne.TabIndex = 6
		Me.TwoFourOne.TabStop = True
		Me.TwoFourOne.Text = "241"
		Me.TwoFourOne.UseVisualStyleBackColor = False
		'
		'OneEightOne
		'
		Me.OneEightOne.BackColor = System.Drawing.SystemColors.Control
		Me.OneEightOne.Cursor = System.Windows.Forms.Cursors.Default
		Me.OneEightOne.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OneEightOne.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OneEightOne.Location = New System.Drawing.Point(201, 16)
		Me.OneEightOne.Name = "OneEightOne"
		Me.OneEightOne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OneEightOne.Size = New System.Drawing.Size(49, 17)
		Me.OneEightOne.TabIndex = 5
		Me.OneEightOne.TabStop = True
		Me.OneEightOne.Text = "181"
		Me.OneEightOne.UseVisualStyleBackColor = False
		'
		'OneTwentyOne
		'
		Me.OneTwentyOne.BackColor = System.Drawing.SystemColors.Control
		Me.OneTwentyOne.Cursor = System.Windows.Forms.Cursors.Default
		Me.OneTwentyOne.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OneTwentyOne.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OneTwentyOne.Location = New System.Drawing.Point(156, 16)
		Me.OneTwentyOne.Name = "OneTwentyOne"
		Me.OneTwentyOne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OneTwentyOne.Size = New System.Drawing.Size(49, 17)
		Me.OneTwentyOne.TabIndex = 4
		Me.OneTwentyOne.TabStop = True
		Me.OneTwentyOne.Text = "121"
		Me.OneTwentyOne.UseVisualStyleBackColor = False
		'
		'NinetyOne
		'
		Me.NinetyOne.BackColor = System.Drawing.SystemColors.Control
		Me.NinetyOne.Checked = True
		Me.NinetyOne.Cursor = System.Windows.Forms.Cursors.Default
		Me.NinetyOne.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NinetyOne.ForeColor = System.Drawing.SystemColors.ControlText
		Me.NinetyOne.Location = New System.Drawing.Point(111, 16)
		Me.NinetyOne.Name = "NinetyOne"
		Me.NinetyOne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NinetyOne.Size = New System.Drawing.Size(49, 17)
		Me.NinetyOne.TabIndex = 3
		Me.NinetyOne.TabStop = True
		Me.NinetyOne.Text = "91"
		Me.NinetyOne.UseVisualStyleBackColor = False
		'
		'SevetyThree
		'
		Me.SevetyThree.BackColor = System.Drawing.SystemColors.Control
		Me.SevetyThree.Cursor = System.Windows.Forms.Cursors.Default
		Me.SevetyThree.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SevetyThree.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SevetyThree.Location = New System.Drawing.Point(66, 16)
		Me.SevetyThree.Name = "SevetyThree"
		Me.SevetyThree.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SevetyThree.Size = New System.Drawing.Size(49, 17)
		Me.SevetyThree.TabIndex = 2
		Me.SevetyThree.TabStop = True
		Me.SevetyThree.Text = "73"
		Me.SevetyThree.UseVisualStyleBackColor = False
		'
		'FiftyOne
		'
		Me.FiftyOne.BackColor = System.Drawing.SystemColors.Control
		Me.FiftyOne.Cursor = System.Windows.Forms.Cursors.Default
		Me.FiftyOne.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FiftyOne.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FiftyOne.Location = New System.Drawing.Point(21, 16)
		Me.FiftyOne.Name = "FiftyOne"
		Me.FiftyOne.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FiftyOne.Size = New System.Drawing.Size(49, 17)
		Me.FiftyOne.TabIndex = 1
		Me.FiftyOne.TabStop = True
		Me.FiftyOne.Text = "51"
		Me.FiftyOne.UseVisualStyleBackColor = False
		'
		'NumberOfPoints
		'
		Me.NumberOfPoints.BackColor = System.Drawing.SystemColors.Control
		Me.NumberOfPoints.Cursor = System.Windows.Forms.Cursors.Default
		Me.NumberOfPoints.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NumberOfPoints.ForeColor = System.Drawing.SystemColors.ControlText
		Me.NumberOfPoints.Location = New System.Drawing.Point(0, 24)
		Me.NumberOfPoints.Name = "NumberOfPoints"
		Me.NumberOfPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NumberOfPoints.Size = New System.Drawing.Size(313, 17)
		Me.NumberOfPoints.TabIndex = 7
		Me.NumberOfPoints.Text = "Initial number of coodinate points:"
		Me.NumberOfPoints.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmCoordinateSpacing
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(312, 118)
		Me.ControlBox = False
		Me.Controls.Add(Me.UpdateCalcs)
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.DoubleSurface)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.NumberOfPoints)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 42)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCoordinateSpacing"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Coordinate Spacing"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
