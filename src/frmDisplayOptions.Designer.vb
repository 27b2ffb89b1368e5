<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDisplayOptions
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
	Public WithEvents SymbolChecked As System.Windows.Forms.CheckBox
	Public WithEvents UpdateCalcs As System.Windows.Forms.Button
	Public WithEvents VerticalPlacement_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplayOptions))
		Me.SymbolChecked = New System.Windows.Forms.CheckBox()
		Me.UpdateCalcs = New System.Windows.Forms.Button()
		Me.VerticalPlacement_Bar = New System.Windows.Forms.VScrollBar()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me.Screen_Font_Large = New System.Windows.Forms.RadioButton()
		Me.Screen_Font_Medium = New System.Windows.Forms.RadioButton()
		Me.Screen_Font_Small = New System.Windows.Forms.RadioButton()
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.Circle_Screen_LargeSize = New System.Windows.Forms.RadioButton()
		Me.Circle_Screen_MediumSize = New System.Windows.Forms.RadioButton()
		Me.Circle_Screen_SmallSize = New System.Windows.Forms.RadioButton()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.Parameter_Screen_Thick = New System.Windows.Forms.RadioButton()
		Me.Parameter_Screen_Medium = New System.Windows.Forms.RadioButton()
		Me.Parameter_Screen_Thin = New System.Windows.Forms.RadioButton()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.Airfoil_Screen_Thick = New System.Windows.Forms.RadioButton()
		Me.Airfoil_Screen_Medium = New System.Windows.Forms.RadioButton()
		Me.Airfoil_Screen_Thin = New System.Windows.Forms.RadioButton()
		Me.Frame9.SuspendLayout
		Me.Frame5.SuspendLayout
		Me.Frame4.SuspendLayout
		Me.Frame3.SuspendLayout
		Me.SuspendLayout
		'
		'SymbolChecked
		'
		Me.SymbolChecked.BackColor = System.Drawing.SystemColors.Control
		Me.SymbolChecked.Checked = true
		Me.SymbolChecked.CheckState = System.Windows.Forms.CheckState.Checked
		Me.SymbolChecked.Cursor = System.Windows.Forms.Cursors.Default
		Me.SymbolChecked.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.SymbolChecked.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SymbolChecked.Location = New System.Drawing.Point(46, 203)
		Me.SymbolChecked.Name = "SymbolChecked"
		Me.SymbolChecked.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SymbolChecked.Size = New System.Drawing.Size(107, 25)
		Me.SymbolChecked.TabIndex = 37
		Me.SymbolChecked.Text = "Display Symbols"
		Me.SymbolChecked.UseVisualStyleBackColor = false
		'
		'UpdateCalcs
		'
		Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
		Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
		Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UpdateCalcs.Location = New System.Drawing.Point(187, 224)
		Me.UpdateCalcs.Name = "UpdateCalcs"
		Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.UpdateCalcs.Size = New System.Drawing.Size(65, 25)
		Me.UpdateCalcs.TabIndex = 36
		Me.UpdateCalcs.Text = "OK"
		Me.UpdateCalcs.UseVisualStyleBackColor = false
		'
		'VerticalPlacement_Bar
		'
		Me.VerticalPlacement_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.VerticalPlacement_Bar.Location = New System.Drawing.Point(211, 16)
		Me.VerticalPlacement_Bar.Maximum = 1009
		Me.VerticalPlacement_Bar.Name = "VerticalPlacement_Bar"
		Me.VerticalPlacement_Bar.Size = New System.Drawing.Size(17, 169)
		Me.VerticalPlacement_Bar.TabIndex = 34
		Me.VerticalPlacement_Bar.TabStop = true
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(192, 192)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(57, 33)
		Me.Label1.TabIndex = 35
		Me.Label1.Text = "Airfoil Placement"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.Screen_Font_Large)
		Me.Frame9.Controls.Add(Me.Screen_Font_Medium)
		Me.Frame9.Controls.Add(Me.Screen_Font_Small)
		Me.Frame9.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame9.Location = New System.Drawing.Point(12, 154)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(177, 41)
		Me.Frame9.TabIndex = 41
		Me.Frame9.TabStop = false
		Me.Frame9.Text = "Font Size"
		'
		'Screen_Font_Large
		'
		Me.Screen_Font_Large.BackColor = System.Drawing.SystemColors.Control
		Me.Screen_Font_Large.Cursor = System.Windows.Forms.Cursors.Default
		Me.Screen_Font_Large.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Screen_Font_Large.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Screen_Font_Large.Location = New System.Drawing.Point(120, 16)
		Me.Screen_Font_Large.Name = "Screen_Font_Large"
		Me.Screen_Font_Large.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Screen_Font_Large.Size = New System.Drawing.Size(49, 17)
		Me.Screen_Font_Large.TabIndex = 29
		Me.Screen_Font_Large.TabStop = true
		Me.Screen_Font_Large.Text = "large"
		Me.Screen_Font_Large.UseVisualStyleBackColor = false
		'
		'Screen_Font_Medium
		'
		Me.Screen_Font_Medium.BackColor = System.Drawing.SystemColors.Control
		Me.Screen_Font_Medium.Cursor = System.Windows.Forms.Cursors.Default
		Me.Screen_Font_Medium.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Screen_Font_Medium.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Screen_Font_Medium.Location = New System.Drawing.Point(56, 16)
		Me.Screen_Font_Medium.Name = "Screen_Font_Medium"
		Me.Screen_Font_Medium.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Screen_Font_Medium.Size = New System.Drawing.Size(65, 17)
		Me.Screen_Font_Medium.TabIndex = 28
		Me.Screen_Font_Medium.TabStop = true
		Me.Screen_Font_Medium.Text = "medium"
		Me.Screen_Font_Medium.UseVisualStyleBackColor = false
		'
		'Screen_Font_Small
		'
		Me.Screen_Font_Small.BackColor = System.Drawing.SystemColors.Control
		Me.Screen_Font_Small.Checked = true
		Me.Screen_Font_Small.Cursor = System.Windows.Forms.Cursors.Default
		Me.Screen_Font_Small.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Screen_Font_Small.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Screen_Font_Small.Location = New System.Drawing.Point(8, 16)
		Me.Screen_Font_Small.Name = "Screen_Font_Small"
		Me.Screen_Font_Small.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Screen_Font_Small.Size = New System.Drawing.Size(49, 17)
		Me.Screen_Font_Small.TabIndex = 27
		Me.Screen_Font_Small.TabStop = true
		Me.Screen_Font_Small.Text = "small"
		Me.Screen_Font_Small.UseVisualStyleBackColor = false
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.Circle_Screen_LargeSize)
		Me.Frame5.Controls.Add(Me.Circle_Screen_MediumSize)
		Me.Frame5.Controls.Add(Me.Circle_Screen_SmallSize)
		Me.Frame5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(12, 106)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame5.Size = New System.Drawing.Size(177, 41)
		Me.Frame5.TabIndex = 40
		Me.Frame5.TabStop = false
		Me.Frame5.Text = "Symbols"
		'
		'Circle_Screen_LargeSize
		'
		Me.Circle_Screen_LargeSize.BackColor = System.Drawing.SystemColors.Control
		Me.Circle_Screen_LargeSize.Cursor = System.Windows.Forms.Cursors.Default
		Me.Circle_Screen_LargeSize.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Circle_Screen_LargeSize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Circle_Screen_LargeSize.Location = New System.Drawing.Point(120, 16)
		Me.Circle_Screen_LargeSize.Name = "Circle_Screen_LargeSize"
		Me.Circle_Screen_LargeSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Circle_Screen_LargeSize.Size = New System.Drawing.Size(49, 17)
		Me.Circle_Screen_LargeSize.TabIndex = 13
		Me.Circle_Screen_LargeSize.TabStop = true
		Me.Circle_Screen_LargeSize.Text = "large"
		Me.Circle_Screen_LargeSize.UseVisualStyleBackColor = false
		'
		'Circle_Screen_MediumSize
		'
		Me.Circle_Screen_MediumSize.BackColor = System.Drawing.SystemColors.Control
		Me.Circle_Screen_MediumSize.Cursor = System.Windows.Forms.Cursors.Default
		Me.Circle_Screen_MediumSize.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Circle_Screen_MediumSize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Circle_Screen_MediumSize.Location = New System.Drawing.Point(56, 16)
		Me.Circle_Screen_MediumSize.Name = "Circle_Screen_MediumSize"
		Me.Circle_Screen_MediumSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Circle_Screen_MediumSize.Size = New System.Drawing.Size(65, 17)
		Me.Circle_Screen_MediumSize.TabIndex = 12
		Me.Circle_Screen_MediumSize.TabStop = true
		Me.Circle_Screen_MediumSize.Text = "medium"
		Me.Circle_Screen_MediumSize.UseVisualStyleBackColor = false
		'
		'Circle_Screen_SmallSize
		'
		Me.Circle_Screen_SmallSize.BackColor = System.Drawing.SystemColors.Control
		Me.Circle_Screen_SmallSize.Checked = true
		Me.Circle_Screen_SmallSize.Cursor = System.Windows.Forms.Cursors.Default
		Me.Circle_Screen_SmallSize.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Circle_Screen_SmallSize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Circle_Screen_SmallSize.Location = New System.Drawing.Point(8, 16)
		Me.Circle_Screen_SmallSize.Name = "Circle_Screen_SmallSize"
		Me.Circle_Screen_SmallSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Circle_Screen_SmallSize.Size = New System.Drawing.Size(49, 17)
		Me.Circle_Screen_SmallSize.TabIndex = 11
		Me.Circle_Screen_SmallSize.TabStop = true
		Me.Circle_Screen_SmallSize.Text = "small"
		Me.Circle_Screen_SmallSize.UseVisualStyleBackColor = false
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Parameter_Screen_Thick)
		Me.Frame4.Controls.Add(Me.Parameter_Screen_Medium)
		Me.Frame4.Controls.Add(Me.Parameter_Screen_Thin)
		Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(12, 58)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(177, 41)
		Me.Frame4.TabIndex = 39
		Me.Frame4.TabStop = false
		Me.Frame4.Text = "Parameter line"
		'
		'Parameter_Screen_Thick
		'
		Me.Parameter_Screen_Thick.BackColor = System.Drawing.SystemColors.Control
		Me.Parameter_Screen_Thick.Cursor = System.Windows.Forms.Cursors.Default
		Me.Parameter_Screen_Thick.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Parameter_Screen_Thick.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Parameter_Screen_Thick.Location = New System.Drawing.Point(120, 16)
		Me.Parameter_Screen_Thick.Name = "Parameter_Screen_Thick"
		Me.Parameter_Screen_Thick.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Parameter_Screen_Thick.Size = New System.Drawing.Size(49, 17)
		Me.Parameter_Screen_Thick.TabIndex = 9
		Me.Parameter_Screen_Thick.TabStop = true
		Me.Parameter_Screen_Thick.Text = "thick"
		Me.Parameter_Screen_Thick.UseVisualStyleBackColor = false
		'
		'Parameter_Screen_Medium
		'
		Me.Parameter_Screen_Medium.BackColor = System.Drawing.SystemColors.Control
		Me.Parameter_Screen_Medium.Cursor = System.Windows.Forms.Cursors.Default
		Me.Parameter_Screen_Medium.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Parameter_Screen_Medium.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Parameter_Screen_Medium.Location = New System.Drawing.Point(56, 16)
		Me.Parameter_Screen_Medium.Name = "Parameter_Screen_Medium"
		Me.Parameter_Screen_Medium.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Parameter_Screen_Medium.Size = New System.Drawing.Size(65, 17)
		Me.Parameter_Screen_Medium.TabIndex = 8
		Me.Parameter_Screen_Medium.TabStop = true
		Me.Parameter_Screen_Medium.Text = "medium"
		Me.Parameter_Screen_Medium.UseVisualStyleBackColor = false
		'
		'Parameter_Screen_Thin
		'
		Me.Parameter_Screen_Thin.BackColor = System.Drawing.SystemColors.Control
		Me.Parameter_Screen_Thin.Checked = true
		Me.Parameter_Screen_Thin.Cursor = System.Windows.Forms.Cursors.Default
		Me.Parameter_Screen_Thin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Parameter_Screen_Thin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Parameter_Screen_Thin.Location = New System.Drawing.Point(8, 16)
		Me.Parameter_Screen_Thin.Name = "Parameter_Screen_Thin"
		Me.Parameter_Screen_Thin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Parameter_Screen_Thin.Size = New System.Drawing.Size(49, 17)
		Me.Parameter_Screen_Thin.TabIndex = 7
		Me.Parameter_Screen_Thin.TabStop = true
		Me.Parameter_Screen_Thin.Text = "thin"
		Me.Parameter_Screen_Thin.UseVisualStyleBackColor = false
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.Airfoil_Screen_Thick)
		Me.Frame3.Controls.Add(Me.Airfoil_Screen_Medium)
		Me.Frame3.Controls.Add(Me.Airfoil_Screen_Thin)
		Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(12, 10)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(177, 41)
		Me.Frame3.TabIndex = 38
		Me.Frame3.TabStop = false
		Me.Frame3.Text = "Airfoil line"
		'
		'Airfoil_Screen_Thick
		'
		Me.Airfoil_Screen_Thick.BackColor = System.Drawing.SystemColors.Control
		Me.Airfoil_Screen_Thick.Cursor = System.Windows.Forms.Cursors.Default
		Me.Airfoil_Screen_Thick.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Airfoil_Screen_Thick.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Airfoil_Screen_Thick.Location = New System.Drawing.Point(120, 16)
		Me.Airfoil_Screen_Thick.Name = "Airfoil_Screen_Thick"
		Me.Airfoil_Screen_Thick.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Airfoil_Screen_Thick.Size = New System.Drawing.Size(49, 17)
		Me.Airfoil_Screen_Thick.TabIndex = 5
		Me.Airfoil_Screen_Thick.TabStop = true
		Me.Airfoil_Screen_Thick.Text = "thick"
		Me.Airfoil_Screen_Thick.UseVisualStyleBackColor = false
		'
		'Airfoil_Screen_Medium
		'
		Me.Airfoil_Screen_Medium.BackColor = System.Drawing.SystemColors.Control
		Me.Airfoil_Screen_Medium.Cursor = System.Windows.Forms.Cursors.Default
		Me.Airfoil_Screen_Medium.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Airfoil_Screen_Medium.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Airfoil_Screen_Medium.Location = New System.Drawing.Point(56, 16)
		Me.Airfoil_Screen_Medium.Name = "Airfoil_Screen_Medium"
		Me.Airfoil_Screen_Medium.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Airfoil_Screen_Medium.Size = New System.Drawing.Size(65, 17)
		Me.Airfoil_Screen_Medium.TabIndex = 4
		Me.Airfoil_Screen_Medium.TabStop = true
		Me.Airfoil_Screen_Medium.Text = "medium"
		Me.Airfoil_Screen_Medium.UseVisualStyleBackColor = false
		'
		'Airfoil_Screen_Thin
		'
		Me.Airfoil_Screen_Thin.BackColor = System.Drawing.SystemColors.Control
		Me.Airfoil_Screen_Thin.Checked = true
		Me.Airfoil_Screen_Thin.Cursor = System.Windows.Forms.Cursors.Default
		Me.Airfoil_Screen_Thin.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Airfoil_Screen_Thin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Airfoil_Screen_Thin.Location = New System.Drawing.Point(8, 16)
		Me.Airfoil_Screen_Thin.Name = "Airfoil_Screen_Thin"
		Me.Airfoil_Screen_Thin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Airfoil_Screen_Thin.Size = New System.Drawing.Size(49, 17)
		Me.Airfoil_Screen_Thin.TabIndex = 3
		Me.Airfoil_Screen_Thin.TabStop = true
		Me.Airfoil_Screen_Thin.Text = "thin"
		Me.Airfoil_Screen_Thin.UseVisualStyleBackColor = false
		'
		'frmDisplayOptions
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = true
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(259, 255)
		Me.ControlBox = false
		Me.Controls.Add(Me.Frame9)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.SymbolChecked)
		Me.Controls.Add(Me.UpdateCalcs)
		Me.Controls.Add(Me.VerticalPlacement_Bar)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "frmDisplayOptions"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Display Options"
		Me.Frame9.ResumeLayout(false)
		Me.Frame5.ResumeLayout(false)
		Me.Frame4.ResumeLayout(false)
		Me.Frame3.ResumeLayout(false)
		Me.ResumeLayout(false)
		
End Sub
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents Screen_Font_Large As System.Windows.Forms.RadioButton
	Public WithEvents Screen_Font_Medium As System.Windows.Forms.RadioButton
	Public WithEvents Screen_Font_Small As System.Windows.Forms.RadioButton
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Circle_Screen_LargeSize As System.Windows.Forms.RadioButton
	Public WithEvents Circle_Screen_MediumSize As System.Windows.Forms.RadioButton
	Public WithEvents Circle_Screen_SmallSize As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Parameter_Screen_Thick As System.Windows.Forms.RadioButton
	Public WithEvents Parameter_Screen_Medium As System.Windows.Forms.RadioButton
	Public WithEvents Parameter_Screen_Thin As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Airfoil_Screen_Thick As System.Windows.Forms.RadioButton
	Public WithEvents Airfoil_Screen_Medium As System.Windows.Forms.RadioButton
	Public WithEvents Airfoil_Screen_Thin As System.Windows.Forms.RadioButton
#End Region
End Class
