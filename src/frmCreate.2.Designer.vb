Partial Class frmCreate
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreate))
		Me.Cancel = New System.Windows.Forms.Button
		Me.UpdateCalcs = New System.Windows.Forms.Button
		Me.Pressure_Recovery_Slope_Bar = New System.Windows.Forms.VScrollBar
		Me.End_Slope_Bar = New System.Windows.Forms.VScrollBar
		Me.End_V_Bar = New System.Windows.Forms.VScrollBar
		Me.Pressure_Recovery_Magnitude_Bar = New System.Windows.Forms.VScrollBar
		Me.Sixth = New System.Windows.Forms.RadioButton
		Me.Fifth = New System.Windows.Forms.RadioButton
		Me.Forth = New System.Windows.Forms.RadioButton
		Me.Third = New System.Windows.Forms.RadioButton
		Me.Second = New System.Windows.Forms.RadioButton
		Me.First = New System.Windows.Forms.RadioButton
		Me.Slope_Bar = New System.Windows.Forms.VScrollBar
		Me.Chord_Location_Bar = New System.Windows.Forms.HScrollBar
		Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
		Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
		Me.Restore_Previous = New System.Windows.Forms.Button
		Me.Airfoil_Name = New System.Windows.Forms.TextBox
		Me.Alpha_Adjust_Bar = New System.Windows.Forms.VScrollBar
		Me.Create_Button = New System.Windows.Forms.Button
		Me.Trailing_Edge_Slope = New System.Windows.Forms.Label
		Me.End_Magnitude = New System.Windows.Forms.Label
		Me.Entry_Slope = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Pressure_Recovery_Magnitude = New System.Windows.Forms.Label
		Me.Slope_Degree = New System.Windows.Forms.Label
		Me.Chord_X = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.A_O_A_Display = New System.Windows.Forms.Label
		Me.Pitch = New System.Windows.Forms.Label
		Me.Lift = New System.Windows.Forms.Label
		Me.Thickness_Label = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSampleAirfoils = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuAirfoilDefault1 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuAirfoilDefault2 = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuUpper = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuLower = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuTrailingEdgeAdjust = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuLeadingEdgeAdjust = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuContinuousDisplay = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSymmetric = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me.mnuContinuousSlope = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Cancel
		'
		Me.Cancel.BackColor = System.Drawing.SystemColors.Control
		Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cancel.Location = New System.Drawing.Point(456, 195)
		Me.Cancel.Name = "Cancel"
		Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cancel.Size = New System.Drawing.Size(57, 25)
		Me.Cancel.TabIndex = 38
		Me.Cancel.Text = "Cancel"
		Me.Cancel.UseVisualStyleBackColor = False
		'
		'UpdateCalcs
		'
		Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
		Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
		Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.UpdateCalcs.Location = New System.Drawing.Point(520, 195)
		Me.UpdateCalcs.Name = "UpdateCalcs"
		Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
		Me.UpdateCalcs.TabIndex = 37
		Me.UpdateCalcs.Text = "OK"
		Me.UpdateCalcs.UseVisualStyleBackColor = False
		'
		'Pressure_Recovery_Slope_Bar
		'
		Me.Pressure_Recovery_Slope_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pressure_Recovery_Slope_Bar.LargeChange = 1000
		Me.Pressure_Recovery_Slope_Bar.Location = New System.Drawing.Point(344, 56)
		Me.Pressure_Recovery_Slope_Bar.Maximum = 30999
		Me.Pressure_Recovery_Slope_Bar.Name = "Pressure_Recovery_Slope_Bar"
		Me.Pressure_Recovery_Slope_Bar.Size = New System.Drawing.Size(17, 105)
		Me.Pressure_Recovery_Slope_Bar.SmallChange = 100
		Me.Pressure_Recovery_Slope_Bar.TabIndex = 30
		Me.Pressure_Recovery_Slope_Bar.TabStop = True
		'
		'End_Slope_Bar
		'
		Me.End_Slope_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.End_Slope_Bar.LargeChange = 50
		Me.End_Slope_Bar.Location = New System.Drawing.Point(440, 56)
		Me.End_Slope_Bar.Maximum = 2049
		Me.End_Slope_Bar.Name = "End_Slope_Bar"
		Me.End_Slope_Bar.Size = New System.Drawing.Size(17, 105)
		Me.End_Slope_Bar.TabIndex = 29
		Me.End_Slope_Bar.TabStop = True
		'
		'End_V_Bar
		'
		Me.End_V_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.End_V_Bar.LargeChange = 100
		Me.End_V_Bar.Location = New System.Drawing.Point(400, 56)
		Me.End_V_Bar.Maximum = 10098
		Me.End_V_Bar.Name = "End_V_Bar"
		Me.End_V_Bar.Size = New System.Drawing.Size(17, 105)
		Me.End_V_Bar.TabIndex = 28
		Me.End_V_Bar.TabStop = True
		'
		'Pressure_Recovery_Magnitude_Bar
		'
		Me.Pressure_Recovery_Magnitude_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pressure_Recovery_Magnitude_Bar.LargeChange = 100
		Me.Pressure_Recovery_Magnitude_Bar.Location = New System.Drawing.Point(304, 56)
		Me.Pressure_Recovery_Magnitude_Bar.Maximum = 30099
		Me.Pressure_Recovery_Magnitude_Bar.Name = "Pressure_Recovery_Magnitude_Bar"
		Me.Pressure_Recovery_Magnitude_Bar.Size = New System.Drawing.Size(17, 105)
		Me.Pressure_Recovery_Magnitude_Bar.SmallChange = 10
		Me.Pressure_Recovery_Magnitude_Bar.TabIndex = 27
		Me.Pressure_Recovery_Magnitude_Bar.TabStop = True
		'
		'Sixth
		'
		Me.Sixth.BackColor = System.Drawing.SystemColors.Control
		Me.Sixth.Cursor = System.Windows.Forms.Cursors.Default
		Me.Sixth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Sixth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Sixth.Location = New System.Drawing.Point(216, 112)
		Me.Sixth.Name = "Sixth"
		Me.Sixth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Sixth.Size = New System.Drawing.Size(25, 17)
		Me.Sixth.TabIndex = 21
		Me.Sixth.TabStop = True
		Me.Sixth.Text = "6"
		Me.Sixth.UseVisualStyleBackColor = False
		'
		'Fifth
		'
		Me.Fifth.BackColor = System.Drawing.SystemColors.Control
		Me.Fifth.Cursor = System.Windows.Forms.Cursors.Default
		Me.Fifth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Fifth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Fifth.Location = New System.Drawing.Point(176, 112)
		Me.Fifth.Name = "Fifth"
		Me.Fifth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Fifth.Size = New System.Drawing.Size(25, 17)
		Me.Fifth.TabIndex = 20
		Me.Fifth.TabStop = True
		Me.Fifth.Text = "5"
		Me.Fifth.UseVisualStyleBackColor = False
		'
		'Forth
		'
		Me.Forth.BackColor = System.Drawing.SystemColors.Control
		Me.Forth.Cursor = System.Windows.Forms.Cursors.Default
		Me.Forth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Forth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Forth.Location = New System.Drawing.Point(136, 112)
		Me.Forth.Name = "Forth"
		Me.Forth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Forth.Size = New System.Drawing.Size(25, 17)
		Me.Forth.TabIndex = 19
		Me.Forth.TabStop = True
		Me.Forth.Text = "4"
		Me.Forth.UseVisualStyleBackColor = False
		'
		'Third
		'
		Me.Third.BackColor = System.Drawing.SystemColors.Control
		Me.Third.Cursor = System.Windows.Forms.Cursors.Default
		Me.Third.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Third.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Third.Location = New System.Drawing.Point(96, 112)
		Me.Third.Name = "Third"
		Me.Third.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Third.Size = New System.Drawing.Size(25, 17)
		Me.Third.TabIndex = 18
		Me.Third.TabStop = True
		Me.Third.Text = "3"
		Me.Third.UseVisualStyleBackColor = False
		'
		'Second
		'
		Me.Second.BackColor = System.Drawing.SystemColors.Control
		Me.Second.Cursor = System.Windows.Forms.Cursors.Default
		Me.Second.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Second.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Second.Location = New System.Drawing.Point(56, 112)
		Me.Second.Name = "Second"
		Me.Second.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Second.Size = New System.Drawing.Size(25, 17)
		Me.Second.TabIndex = 17
		Me.Second.TabStop = True
		Me.Second.Text = "2"
		Me.Second.UseVisualStyleBackColor = False
		'
		'First
		'
		Me.First.BackColor = System.Drawing.SystemColors.Control
		Me.First.Checked = True
		Me.First.Cursor = System.Windows.Forms.Cursors.Default
		Me.First.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.First.ForeColor = System.Drawing.SystemColors.ControlText
		Me.First.Location = New System.Drawing.Point(16, 112)
		Me.First.Name = "First"
		Me.First.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.First.Size = New System.Drawing.Size(25, 17)
		Me.First.TabIndex = 16
		Me.First.TabStop = True
		Me.First.Text = "1"
		Me.First.UseVisualStyleBackColor = False
		'
		'Slope_Bar
		'
		Me.Slope_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.Slope_Bar.LargeChange = 25
		Me.Slope_Bar.Location = New System.Drawing.Point(256, 24)
		Me.Slope_Bar.Maximum = 16024
		Me.Slope_Bar.Name = "Slope_Bar"
		Me.Slope_Bar.Size = New System.Drawing.Size(17, 137)
		Me.Slope_Bar.TabIndex = 15
		Me.Slope_Bar.TabStop = True
		'
		'Chord_Location_Bar
		'
		Me.Chord_Location_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.Chord_Location_Bar.LargeChange = 1
		Me.Chord_Location_Bar.Location = New System.Drawing.Point(8, 144)
		Me.Chord_Location_Bar.Maximum = 47
		Me.Chord_Location_Bar.Minimum = 2
		Me.Chord_Location_Bar.Name = "Chord_Location_Bar"
		Me.Chord_Location_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Chord_Location_Bar.Size = New System.Drawing.Size(233, 17)
		Me.Chord_Location_Bar.TabIndex = 14
		Me.Chord_Location_Bar.TabStop = True
		Me.Chord_Location_Bar.Value = 5
		'
		'Restore_Previous
		'
		Me.Restore_Previous.BackColor = System.Drawing.SystemColors.Control
		Me.Restore_Previous.Cursor = System.Windows.Forms.Cursors.Default
		Me.Restore_Previous.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Restore_Previous.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Restore_Previous.Location = New System.Drawing.Point(384, 195)
		Me.Restore_Previous.Name = "Restore_Previous"
		Me.Restore_Previous.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Restore_Previous.Size = New System.Drawing.Size(57, 25)
		Me.Restore_Previous.TabIndex = 12
		Me.Restore_Previous.Text = "Restore"
		Me.Restore_Previous.UseVisualStyleBackColor = False
		'
		'Airfoil_Name
		'
		Me.Airfoil_Name.AcceptsReturn = True
		Me.Airfoil_Name.BackColor = System.Drawing.SystemColors.Window
		Me.Airfoil_Name.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Airfoil_Name.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Airfoil_Name.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Airfoil_Name.Location = New System.Drawing.Point(59, 24)
		Me.Airfoil_Name.MaxLength = 0
		Me.Airfoil_Name.Name = "Airfoil_Name"
		Me.Airfoil_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Airfoil_Name.Size = New System.Drawing.Size(182, 20)
		Me.Airfoil_Name.TabIndex = 6
		'
		'Alpha_Adjust_Bar
		'
		Me.Alpha_Adjust_Bar.Cursor = System.Windows.Forms.Cursors.Default
		Me.Alpha_Adjust_Bar.LargeChange = 25
		Me.Alpha_Adjust_Bar.Location = New System.Drawing.Point(488, 24)
		Me.Alpha_Adjust_Bar.Maximum = 2800
		Me.Alpha_Adjust_Bar.Name = "Alpha_Adjust_Bar"
		Me.Alpha_Adjust_Bar.Size = New System.Drawing.Size(17, 161)
		Me.Alpha_Adjust_Bar.TabIndex = 1
		Me.Alpha_Adjust_Bar.TabStop = True
		Me.Alpha_Adjust_Bar.Value = 2000
		'
		'Create_Button
		'
		Me.Create_Button.BackColor = System.Drawing.SystemColors.Control
		Me.Create_Button.Cursor = System.Windows.Forms.Cursors.Default
		Me.Create_Button.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Create_Button.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Create_Button.Location = New System.Drawing.Point(320, 195)
		Me.Create_Button.Name = "Create_Button"
		Me.Create_Button.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Create_Button.Size = New System.Drawing.Size(57, 25)
		Me.Create_Button.TabIndex = 0
		Me.Create_Button.Text = "Create"
		Me.Create_Button.UseVisualStyleBackColor = False
		'
		'Trailing_Edge_Slope
		'
		Me.Trailing_Edge_Slope.BackColor = System.Drawing.SystemColors.Control
		Me.Trailing_Edge_Slope.Cursor = System.Windows.Forms.Cursors.Default
		Me.Trailing_Edge_Slope.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Trailing_Edge_Slope.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Trailing_Edge_Slope.Location = New System.Drawing.Point(424, 168)
		Me.Trailing_Edge_Slope.Name = "Trailing_Edge_Slope"
		Me.Trailing_Edge_Slope.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Trailing_Edge_Slope.Size = New System.Drawing.Size(49, 17)
		Me.Trailing_Edge_Slope.TabIndex = 36
		Me.Trailing_Edge_Slope.Text = "-00.000"
		Me.Trailing_Edge_Slope.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'End_Magnitude
		'
		Me.End_Magnitude.BackColor = System.Drawing.SystemColors.Control
		Me.End_Magnitude.Cursor = System.Windows.Forms.Cursors.Default
		Me.End_Magnitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.End_Magnitude.ForeColor = System.Drawing.SystemColors.ControlText
		Me.End_Magnitude.Location = New System.Drawing.Point(392, 168)
		Me.End_Magnitude.Name = "End_Magnitude"
		Me.End_Magnitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.End_Magnitude.Size = New System.Drawing.Size(33, 17)
		Me.End_Magnitude.TabIndex = 35
		Me.End_Magnitude.Text = "0.000"
		Me.End_Magnitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Entry_Slope
		'
		Me.Entry_Slope.BackColor = System.Drawing.SystemColors.Control
		Me.Entry_Slope.Cursor = System.Windows.Forms.Cursors.Default
		Me.Entry_Slope.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Entry_Slope.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Entry_Slope.Location = New System.Drawing.Point(328, 168)
		Me.Entry_Slope.Name = "Entry_Slope"
		Me.Entry_Slope.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Entry_Slope.Size = New System.Drawing.Size(49, 17)
		Me.Entry_Slope.TabIndex = 34
		Me.Entry_Slope.Text = "-00.000"
		Me.Entry_Slope.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(279, 24)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(106, 33)
		Me.Label13.TabIndex = 33
		Me.Label13.Text = "         Entry        Magnitude  Slope"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(375, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(109, 33)
		Me.Label5.TabIndex = 32
		Me.Label5.Text = "Trailing Edge Magnitude  Slope"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Pressure_Recovery_Magnitude
		'
		Me.Pressure_Recovery_Magnitude.BackColor = System.Drawing.SystemColors.Control
		Me.Pressure_Recovery_Magnitude.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pressure_Recovery_Magnitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pressure_Recovery_Magnitude.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Pressure_Recovery_Magnitude.Location = New System.Drawing.Point(288, 168)
		Me.Pressure_Recovery_Magnitude.Name = "Pressure_Recovery_Magnitude"
		Me.Pressure_Recovery_Magnitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pressure_Recovery_Magnitude.Size = New System.Drawing.Size(49, 17)
		Me.Pressure_Recovery_Magnitude.TabIndex = 31
		Me.Pressure_Recovery_Magnitude.Text = "0.0000"
		Me.Pressure_Recovery_Magnitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Slope_Degree
		'
		Me.Slope_Degree.BackColor = System.Drawing.SystemColors.Control
		Me.Slope_Degree.Cursor = System.Windows.Forms.Cursors.Default
		Me.Slope_Degree.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Slope_Degree.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Slope_Degree.Location = New System.Drawing.Point(178, 168)
		Me.Slope_Degree.Name = "Slope_Degree"
		Me.Slope_Degree.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Slope_Degree.Size = New System.Drawing.Size(105, 17)
		Me.Slope_Degree.TabIndex = 26
		Me.Slope_Degree.Text = "Design Cl: 0.000"
		Me.Slope_Degree.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Chord_X
		'
		Me.Chord_X.BackColor = System.Drawing.SystemColors.Control
		Me.Chord_X.Cursor = System.Windows.Forms.Cursors.Default
		Me.Chord_X.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Chord_X.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Chord_X.Location = New System.Drawing.Point(54, 168)
		Me.Chord_X.Name = "Chord_X"
		Me.Chord_X.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Chord_X.Size = New System.Drawing.Size(118, 17)
		Me.Chord_X.TabIndex = 25
		Me.Chord_X.Text = "Chord Location: 0.00"
		Me.Chord_X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(56, 96)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(185, 17)
		Me.Label2.TabIndex = 22
		Me.Label2.Text = "Segment"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'A_O_A_Display
		'
		Me.A_O_A_Display.BackColor = System.Drawing.SystemColors.Control
		Me.A_O_A_Display.Cursor = System.Windows.Forms.Cursors.Default
		Me.A_O_A_Display.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.A_O_A_Display.ForeColor = System.Drawing.SystemColors.ControlText
		Me.A_O_A_Display.Location = New System.Drawing.Point(535, 147)
		Me.A_O_A_Display.Name = "A_O_A_Display"
		Me.A_O_A_Display.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.A_O_A_Display.Size = New System.Drawing.Size(33, 28)
		Me.A_O_A_Display.TabIndex = 11
		Me.A_O_A_Display.Text = "AoA 0.0"
		Me.A_O_A_Display.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Pitch
		'
		Me.Pitch.BackColor = System.Drawing.SystemColors.Control
		Me.Pitch.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pitch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pitch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Pitch.Location = New System.Drawing.Point(522, 85)
		Me.Pitch.Name = "Pitch"
		Me.Pitch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pitch.Size = New System.Drawing.Size(58, 28)
		Me.Pitch.TabIndex = 10
		Me.Pitch.Text = "Pitch Mom 0.000"
		Me.Pitch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Lift
		'
		Me.Lift.BackColor = System.Drawing.SystemColors.Control
		Me.Lift.Cursor = System.Windows.Forms.Cursors.Default
		Me.Lift.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lift.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Lift.Location = New System.Drawing.Point(523, 116)
		Me.Lift.Name = "Lift"
		Me.Lift.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Lift.Size = New System.Drawing.Size(57, 28)
		Me.Lift.TabIndex = 9
		Me.Lift.Text = "Lift Coef 0.000"
		Me.Lift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Thickness_Label
		'
		Me.Thickness_Label.BackColor = System.Drawing.SystemColors.Control
		Me.Thickness_Label.Cursor = System.Windows.Forms.Cursors.Default
		Me.Thickness_Label.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Thickness_Label.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Thickness_Label.Location = New System.Drawing.Point(515, 34)
		Me.Thickness_Label.Name = "Thickness_Label"
		Me.Thickness_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Thickness_Label.Size = New System.Drawing.Size(73, 49)
		Me.Thickness_Label.TabIndex = 8
		Me.Thickness_Label.Text = "Approximate thickness: 00.0 %"
		Me.Thickness_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(8, 25)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(45, 17)
		Me.Label10.TabIndex = 5
		Me.Label10.Text = "Airfoil"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnuSampleAirfoils})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(37, 20)
		Me.mnuFile.Text = "File"
		'
		'mnuFileOpen
		'
		Me.mnuFileOpen.Name = "mnuFileOpen"
		Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
		Me.mnuFileOpen.Size = New System.Drawing.Size(153, 22)
		Me.mnuFileOpen.Text = "&Open"
		'
		'mnuFileSave
		'
		Me.mnuFileSave.Enabled = False
		Me.mnuFileSave.Name = "mnuFileSave"
		Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
		Me.mnuFileSave.Size = New System.Drawing.Size(153, 22)
		Me.mnuFileSave.Text = "&Save"
		'
		'mnuSampleAirfoils
		'
		Me.mnuSampleAirfoils.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAirfoilDefault1, Me.mnuAirfoilDefault2})
		Me.mnuSampleAirfoils.Name = "mnuSampleAirfoils"
		Me.mnuSampleAirfoils.Size = New System.Drawing.Size(153, 22)
		Me.mnuSampleAirfoils.Text = "Sample Airfoils"
		'
		'mnuAirfoilDefault1
		'
		Me.mnuAirfoilDefault1.Name = "mnuAirfoilDefault1"
		Me.mnuAirfoilDefault1.Size = New System.Drawing.Size(199, 22)
		Me.mnuAirfoilDefault1.Text = "Default Symmetric"
		'
		'mnuAirfoilDefault2
		'
		Me.mnuAirfoilDefault2.Name = "mnuAirfoilDefault2"
		Me.mnuAirfoilDefault2.Size = New System.Drawing.Size(199, 22)
		Me.mnuAirfoilDefault2.Text = "Default Non-symmetric"
		'
		'mnuOptions
		'
		Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUpper, Me.mnuLower, Me.mnuSeparator1, Me.mnuTrailingEdgeAdjust, Me.mnuLeadingEdgeAdjust, Me.mnuSeparator2, Me.mnuContinuousDisplay, Me.mnuSymmetric, Me.mnuSeparator3, Me.mnuContinuousSlope})
		Me.mnuOptions.Name = "mnuOptions"
		Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
		Me.mnuOptions.Text = "Options"
		'
		'mnuUpper
		'
		Me.mnuUpper.Checked = True
		Me.mnuUpper.CheckState = System.Windows.Forms.CheckState.Checked
		Me.mnuUpper.Name = "mnuUpper"
		Me.mnuUpper.Size = New System.Drawing.Size(210, 22)
		Me.mnuUpper.Text = "Upper Surface"
		'
		'mnuLower
		'
		Me.mnuLower.Name = "mnuLower"
		Me.mnuLower.Size = New System.Drawing.Size(210, 22)
		Me.mnuLower.Text = "Lower Surface"
		'
		'mnuSeparator1
		'
		Me.mnuSeparator1.Name = "mnuSeparator1"
		Me.mnuSeparator1.Size = New System.Drawing.Size(207, 6)
		'
		'mnuTrailingEdgeAdjust
		'
		Me.mnuTrailingEdgeAdjust.Name = "mnuTrailingEdgeAdjust"
		Me.mnuTrailingEdgeAdjust.Size = New System.Drawing.Size(210, 22)
		Me.mnuTrailingEdgeAdjust.Text = "Trailing Edge Adjustment"
		'
		'mnuLeadingEdgeAdjust
		'
		Me.mnuLeadingEdgeAdjust.Name = "mnuLeadingEdgeAdjust"
		Me.mnuLeadingEdgeAdjust.Size = New System.Drawing.Size(210, 22)
		Me.mnuLeadingEdgeAdjust.Text = "Leading Edge Adjustment"
		'
		'mnuSeparator2
		'
		Me.mnuSeparator2.Name = "mnuSeparator2"
		Me.mnuSeparator2.Size = New System.Drawing.Size(207, 6)
		'
		'mnuContinuousDisplay
		'
		Me.mnuContinuousDisplay.Name = "mnuContinuousDisplay"
		Me.mnuContinuousDisplay.Size = New System.Drawing.Size(210, 22)
		Me.mnuContinuousDisplay.Text = "Continuous display"
		'
		'mnuSymmetric
		'
		Me.mnuSymmetric.Name = "mnuSymmetric"
		Me.mnuSymmetric.Size = New System.Drawing.Size(210, 22)
		Me.mnuSymmetric.Text = "Symmetric"
		'
		'mnuSeparator3
		'
		Me.mnuSeparator3.Name = "mnuSeparator3"
		Me.mnuSeparator3.Size = New System.Drawing.Size(207, 6)
		'
		'mnuContinuousSlope
		'
		Me.mnuContinuousSlope.Name = "mnuContinuousSlope"
		Me.mnuContinuousSlope.Size = New System.Drawing.Size(210, 22)
		Me.mnuContinuousSlope.Text = "Continuous Slope"
		'
		'mnuHelp
		'
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
		Me.mnuHelp.Text = "&Help"
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuHelp})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(590, 24)
		Me.MainMenu1.TabIndex = 40
		'
		'frmCreate
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(590, 228)
		Me.ControlBox = False
		Me.Controls.Add(Me.Cancel)
		Me.Controls.Add(Me.UpdateCalcs)
		Me.Controls.Add(Me.Pressure_Recovery_Slope_Bar)
		Me.Controls.Add(Me.End_Slope_Bar)
		Me.Controls.Add(Me.End_V_Bar)
		Me.Controls.Add(Me.Pressure_Recovery_Magnitude_Bar)
		Me.Controls.Add(Me.Sixth)
		Me.Controls.Add(Me.Fifth)
		Me.Controls.Add(Me.Forth)
		Me.Controls.Add(Me.Third)
		Me.Controls.Add(Me.Second)
		Me.Controls.Add(Me.First)
		Me.Controls.Add(Me.Slope_Bar)
		Me.Controls.Add(Me.Chord_Location_Bar)
		Me.Controls.Add(Me.Restore_Previous)
		Me.Controls.Add(Me.Airfoil_Name)
		Me.Controls.Add(Me.Alpha_Adjust_Bar)
		Me.Controls.Add(Me.Create_Button)
		Me.Controls.Add(Me.Trailing_Edge_Slope)
		Me.Controls.Add(Me.End_Magnitude)
		Me.Controls.Add(Me.Entry_Slope)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Pressure_Recovery_Magnitude)
		Me.Controls.Add(Me.Slope_Degree)
		Me.Controls.Add(Me.Chord_X)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.A_O_A_Display)
		Me.Controls.Add(Me.Pitch)
		Me.Controls.Add(Me.Lift)
		Me.Controls.Add(Me.Thickness_Label)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 41)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCreate"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Create An Airfoil"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
