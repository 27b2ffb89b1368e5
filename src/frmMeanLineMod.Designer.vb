<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMeanLineMod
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
	Public WithEvents MeanLine3_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents MeanLine2_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents MeanLine1_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents MeanLine3 As System.Windows.Forms.Label
	Public WithEvents MeanLine2 As System.Windows.Forms.Label
	Public WithEvents MeanLine1 As System.Windows.Forms.Label
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents Design_Lift3_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents Design_Lift2_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents Design_Lift1_Bar As System.Windows.Forms.HScrollBar
	Public WithEvents Design_Lift3 As System.Windows.Forms.Label
	Public WithEvents Design_Lift2 As System.Windows.Forms.Label
	Public WithEvents Design_Lift1 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.GroupBox
	Public WithEvents Thickness_Distribution As System.Windows.Forms.RadioButton
	Public WithEvents Airfoil_Thickness As System.Windows.Forms.RadioButton
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents FourDigit As System.Windows.Forms.RadioButton
	Public WithEvents SixDigit As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Name_Label As System.Windows.Forms.Label
    Friend WithEvents Theodorsen As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeanLineMod))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.UpdateCalcs = New System.Windows.Forms.Button()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.MeanLine3_Bar = New System.Windows.Forms.HScrollBar()
        Me.MeanLine2_Bar = New System.Windows.Forms.HScrollBar()
        Me.MeanLine1_Bar = New System.Windows.Forms.HScrollBar()
        Me.MeanLine3 = New System.Windows.Forms.Label()
        Me.MeanLine2 = New System.Windows.Forms.Label()
        Me.MeanLine1 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.Design_Lift3_Bar = New System.Windows.Forms.HScrollBar()
        Me.Design_Lift2_Bar = New System.Windows.Forms.HScrollBar()
        Me.Design_Lift1_Bar = New System.Windows.Forms.HScrollBar()
        Me.Design_Lift3 = New System.Windows.Forms.Label()
        Me.Design_Lift2 = New System.Windows.Forms.Label()
        Me.Design_Lift1 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Thickness_Distribution = New System.Windows.Forms.RadioButton()
        Me.Airfoil_Thickness = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Theodorsen = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.FourDigit = New System.Windows.Forms.RadioButton()
        Me.SixDigit = New System.Windows.Forms.RadioButton()
        Me.Name_Label = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(537, 24)
        Me.MainMenu1.TabIndex = 30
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
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(408, 256)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(57, 25)
        Me.Cancel.TabIndex = 29
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'UpdateCalcs
        '
        Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateCalcs.Location = New System.Drawing.Point(472, 256)
        Me.UpdateCalcs.Name = "UpdateCalcs"
        Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
        Me.UpdateCalcs.TabIndex = 28
        Me.UpdateCalcs.Text = "OK"
        Me.UpdateCalcs.UseVisualStyleBackColor = False
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.MeanLine3_Bar)
        Me.Frame6.Controls.Add(Me.MeanLine2_Bar)
        Me.Frame6.Controls.Add(Me.MeanLine1_Bar)
        Me.Frame6.Controls.Add(Me.MeanLine3)
        Me.Frame6.Controls.Add(Me.MeanLine2)
        Me.Frame6.Controls.Add(Me.MeanLine1)
        Me.Frame6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(272, 96)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(257, 97)
        Me.Frame6.TabIndex = 15
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Mean Line Designation "
        '
        'MeanLine3_Bar
        '
        Me.MeanLine3_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine3_Bar.Location = New System.Drawing.Point(8, 72)
        Me.MeanLine3_Bar.Maximum = 109
        Me.MeanLine3_Bar.Name = "MeanLine3_Bar"
        Me.MeanLine3_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine3_Bar.Size = New System.Drawing.Size(209, 17)
        Me.MeanLine3_Bar.TabIndex = 26
        Me.MeanLine3_Bar.TabStop = True
        '
        'MeanLine2_Bar
        '
        Me.MeanLine2_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine2_Bar.Location = New System.Drawing.Point(8, 48)
        Me.MeanLine2_Bar.Maximum = 109
        Me.MeanLine2_Bar.Name = "MeanLine2_Bar"
        Me.MeanLine2_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine2_Bar.Size = New System.Drawing.Size(209, 17)
        Me.MeanLine2_Bar.TabIndex = 24
        Me.MeanLine2_Bar.TabStop = True
        '
        'MeanLine1_Bar
        '
        Me.MeanLine1_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine1_Bar.Location = New System.Drawing.Point(8, 24)
        Me.MeanLine1_Bar.Maximum = 109
        Me.MeanLine1_Bar.Name = "MeanLine1_Bar"
        Me.MeanLine1_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine1_Bar.Size = New System.Drawing.Size(209, 17)
        Me.MeanLine1_Bar.TabIndex = 22
        Me.MeanLine1_Bar.TabStop = True
        '
        'MeanLine3
        '
        Me.MeanLine3.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine3.Location = New System.Drawing.Point(224, 72)
        Me.MeanLine3.Name = "MeanLine3"
        Me.MeanLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine3.Size = New System.Drawing.Size(30, 17)
        Me.MeanLine3.TabIndex = 27
        Me.MeanLine3.Text = "0.0"
        Me.MeanLine3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeanLine2
        '
        Me.MeanLine2.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine2.Location = New System.Drawing.Point(224, 48)
        Me.MeanLine2.Name = "MeanLine2"
        Me.MeanLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine2.Size = New System.Drawing.Size(30, 17)
        Me.MeanLine2.TabIndex = 25
        Me.MeanLine2.Text = "0.0"
        Me.MeanLine2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeanLine1
        '
        Me.MeanLine1.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine1.Location = New System.Drawing.Point(224, 24)
        Me.MeanLine1.Name = "MeanLine1"
        Me.MeanLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine1.Size = New System.Drawing.Size(30, 17)
        Me.MeanLine1.TabIndex = 23
        Me.MeanLine1.Text = "0.0"
        Me.MeanLine1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Design_Lift3_Bar)
        Me.Frame5.Controls.Add(Me.Design_Lift2_Bar)
        Me.Frame5.Controls.Add(Me.Design_Lift1_Bar)
        Me.Frame5.Controls.Add(Me.Design_Lift3)
        Me.Frame5.Controls.Add(Me.Design_Lift2)
        Me.Frame5.Controls.Add(Me.Design_Lift1)
        Me.Frame5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 96)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(257, 97)
        Me.Frame5.TabIndex = 14
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Design Lift Coefficient"
        '
        'Design_Lift3_Bar
        '
        Me.Design_Lift3_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift3_Bar.LargeChange = 25
        Me.Design_Lift3_Bar.Location = New System.Drawing.Point(8, 72)
        Me.Design_Lift3_Bar.Maximum = 2024
        Me.Design_Lift3_Bar.Name = "Design_Lift3_Bar"
        Me.Design_Lift3_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift3_Bar.Size = New System.Drawing.Size(201, 17)
        Me.Design_Lift3_Bar.TabIndex = 20
        Me.Design_Lift3_Bar.TabStop = True
        Me.Design_Lift3_Bar.Value = 1000
        '
        'Design_Lift2_Bar
        '
        Me.Design_Lift2_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift2_Bar.LargeChange = 25
        Me.Design_Lift2_Bar.Location = New System.Drawing.Point(8, 48)
        Me.Design_Lift2_Bar.Maximum = 2024
        Me.Design_Lift2_Bar.Name = "Design_Lift2_Bar"
        Me.Design_Lift2_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift2_Bar.Size = New System.Drawing.Size(201, 17)
        Me.Design_Lift2_Bar.TabIndex = 18
        Me.Design_Lift2_Bar.TabStop = True
        Me.Design_Lift2_Bar.Value = 1000
        '
        'Design_Lift1_Bar
        '
        Me.Design_Lift1_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift1_Bar.LargeChange = 25
        Me.Design_Lift1_Bar.Location = New System.Drawing.Point(8, 24)
        Me.Design_Lift1_Bar.Maximum = 2024
        Me.Design_Lift1_Bar.Name = "Design_Lift1_Bar"
        Me.Design_Lift1_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift1_Bar.Size = New System.Drawing.Size(201, 17)
        Me.Design_Lift1_Bar.TabIndex = 16
        Me.Design_Lift1_Bar.TabStop = True
        Me.Design_Lift1_Bar.Value = 1000
        '
        'Design_Lift3
        '
        Me.Design_Lift3.BackColor = System.Drawing.SystemColors.Control
        Me.Design_Lift3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Design_Lift3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Design_Lift3.Location = New System.Drawing.Point(216, 72)
        Me.Design_Lift3.Name = "Design_Lift3"
        Me.Design_Lift3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift3.Size = New System.Drawing.Size(38, 17)
        Me.Design_Lift3.TabIndex = 21
        Me.Design_Lift3.Text = "0.00"
        Me.Design_Lift3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Design_Lift2
        '
        Me.Design_Lift2.BackColor = System.Drawing.SystemColors.Control
        Me.Design_Lift2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Design_Lift2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Design_Lift2.Location = New System.Drawing.Point(216, 48)
        Me.Design_Lift2.Name = "Design_Lift2"
        Me.Design_Lift2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift2.Size = New System.Drawing.Size(38, 17)
        Me.Design_Lift2.TabIndex = 19
        Me.Design_Lift2.Text = "0.00"
        Me.Design_Lift2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Design_Lift1
        '
        Me.Design_Lift1.BackColor = System.Drawing.SystemColors.Control
        Me.Design_Lift1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Design_Lift1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Design_Lift1.Location = New System.Drawing.Point(216, 24)
        Me.Design_Lift1.Name = "Design_Lift1"
        Me.Design_Lift1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift1.Size = New System.Drawing.Size(38, 17)
        Me.Design_Lift1.TabIndex = 17
        Me.Design_Lift1.Text = "0.00"
        Me.Design_Lift1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Thickness_Distribution)
        Me.Frame4.Controls.Add(Me.Airfoil_Thickness)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 48)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(257, 41)
        Me.Frame4.TabIndex = 11
        Me.Frame4.TabStop = False
        '
        'Thickness_Distribution
        '
        Me.Thickness_Distribution.BackColor = System.Drawing.SystemColors.Control
        Me.Thickness_Distribution.Cursor = System.Windows.Forms.Cursors.Default
        Me.Thickness_Distribution.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thickness_Distribution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Thickness_Distribution.Location = New System.Drawing.Point(116, 16)
        Me.Thickness_Distribution.Name = "Thickness_Distribution"
        Me.Thickness_Distribution.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Thickness_Distribution.Size = New System.Drawing.Size(138, 17)
        Me.Thickness_Distribution.TabIndex = 13
        Me.Thickness_Distribution.TabStop = True
        Me.Thickness_Distribution.Text = "Thickness Distribution"
        Me.Thickness_Distribution.UseVisualStyleBackColor = False
        '
        'Airfoil_Thickness
        '
        Me.Airfoil_Thickness.BackColor = System.Drawing.SystemColors.Control
        Me.Airfoil_Thickness.Checked = True
        Me.Airfoil_Thickness.Cursor = System.Windows.Forms.Cursors.Default
        Me.Airfoil_Thickness.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Airfoil_Thickness.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Airfoil_Thickness.Location = New System.Drawing.Point(8, 16)
        Me.Airfoil_Thickness.Name = "Airfoil_Thickness"
        Me.Airfoil_Thickness.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Airfoil_Thickness.Size = New System.Drawing.Size(102, 17)
        Me.Airfoil_Thickness.TabIndex = 12
        Me.Airfoil_Thickness.TabStop = True
        Me.Airfoil_Thickness.Text = "Current Airfoil"
        Me.Airfoil_Thickness.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Theodorsen)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 200)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(521, 49)
        Me.Frame3.TabIndex = 4
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Theodorsen Mean Line Theory"
        '
        'Theodorsen
        '
        Me.Theodorsen.Location = New System.Drawing.Point(8, 17)
        Me.Theodorsen.Name = "Theodorsen"
        Me.Theodorsen.Size = New System.Drawing.Size(497, 22)
        Me.Theodorsen.TabIndex = 0
        Me.Theodorsen.Text = "'Ideal' Lift Coefficient:  0.000   'Ideal' Pitch Moment: 0.000   Angle of Zero Lift" & ": 0.000"
        Me.Theodorsen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.FourDigit)
        Me.Frame2.Controls.Add(Me.SixDigit)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(272, 48)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(257, 41)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Mean Line Type"
        '
        'FourDigit
        '
        Me.FourDigit.BackColor = System.Drawing.SystemColors.Control
        Me.FourDigit.Cursor = System.Windows.Forms.Cursors.Default
        Me.FourDigit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourDigit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FourDigit.Location = New System.Drawing.Point(152, 16)
        Me.FourDigit.Name = "FourDigit"
        Me.FourDigit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FourDigit.Size = New System.Drawing.Size(89, 17)
        Me.FourDigit.TabIndex = 2
        Me.FourDigit.TabStop = True
        Me.FourDigit.Text = "NACA 4 Digit"
        Me.FourDigit.UseVisualStyleBackColor = False
        '
        'SixDigit
        '
        Me.SixDigit.BackColor = System.Drawing.SystemColors.Control
        Me.SixDigit.Checked = True
        Me.SixDigit.Cursor = System.Windows.Forms.Cursors.Default
        Me.SixDigit.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SixDigit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SixDigit.Location = New System.Drawing.Point(16, 16)
        Me.SixDigit.Name = "SixDigit"
        Me.SixDigit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SixDigit.Size = New System.Drawing.Size(96, 17)
        Me.SixDigit.TabIndex = 1
        Me.SixDigit.TabStop = True
        Me.SixDigit.Text = "NACA 6 Digit"
        Me.SixDigit.UseVisualStyleBackColor = False
        '
        'Name_Label
        '
        Me.Name_Label.BackColor = System.Drawing.SystemColors.Control
        Me.Name_Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name_Label.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name_Label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name_Label.Location = New System.Drawing.Point(8, 24)
        Me.Name_Label.Name = "Name_Label"
        Me.Name_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Name_Label.Size = New System.Drawing.Size(521, 17)
        Me.Name_Label.TabIndex = 3
        Me.Name_Label.Text = "Name_Label"
        Me.Name_Label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmMeanLineMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(537, 288)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.UpdateCalcs)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Name_Label)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMeanLineMod"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Mean Line Modify"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
