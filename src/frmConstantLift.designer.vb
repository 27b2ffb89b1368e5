<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConstantLift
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
    Public WithEvents Chord_Length_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Altitude_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents MaxVelocity_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents MachNumberHigh As System.Windows.Forms.Label
    Public WithEvents ReynoldsHigh As System.Windows.Forms.Label
    Public WithEvents Maximum_MPH As System.Windows.Forms.Label
    Public WithEvents Maximum_V As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents MinVelocity_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents MachNumberLow As System.Windows.Forms.Label
    Public WithEvents ReynoldsLow As System.Windows.Forms.Label
    Public WithEvents Minimum_V As System.Windows.Forms.Label
    Public WithEvents Minimum_MPH As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConstantLift))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.UpdateCalcs = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Metre = New System.Windows.Forms.Label()
        Me.Inches = New System.Windows.Forms.Label()
        Me.Airfoil_Chord = New System.Windows.Forms.Label()
        Me.Chord_Length_Bar = New System.Windows.Forms.HScrollBar()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.ViscSI = New System.Windows.Forms.Label()
        Me.OATSI = New System.Windows.Forms.Label()
        Me.DensitySI = New System.Windows.Forms.Label()
        Me.AltitudeSI = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Visc = New System.Windows.Forms.Label()
        Me.OAT = New System.Windows.Forms.Label()
        Me.Density = New System.Windows.Forms.Label()
        Me.Altitude = New System.Windows.Forms.Label()
        Me.Altitude_Bar = New System.Windows.Forms.HScrollBar()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Maximum_V_MPS = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MaxVelocity_Bar = New System.Windows.Forms.HScrollBar()
        Me.MachNumberHigh = New System.Windows.Forms.Label()
        Me.ReynoldsHigh = New System.Windows.Forms.Label()
        Me.Maximum_MPH = New System.Windows.Forms.Label()
        Me.Maximum_V = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Minimum_V_MPS = New System.Windows.Forms.Label()
        Me.MinVelocity_Bar = New System.Windows.Forms.HScrollBar()
        Me.MachNumberLow = New System.Windows.Forms.Label()
        Me.ReynoldsLow = New System.Windows.Forms.Label()
        Me.Minimum_V = New System.Windows.Forms.Label()
        Me.Minimum_MPH = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(378, 24)
        Me.MainMenu1.TabIndex = 32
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
        Me.Cancel.Location = New System.Drawing.Point(248, 421)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(57, 25)
        Me.Cancel.TabIndex = 14
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'UpdateCalcs
        '
        Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateCalcs.Location = New System.Drawing.Point(312, 421)
        Me.UpdateCalcs.Name = "UpdateCalcs"
        Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
        Me.UpdateCalcs.TabIndex = 15
        Me.UpdateCalcs.Text = "OK"
        Me.UpdateCalcs.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Metre)
        Me.Frame4.Controls.Add(Me.Inches)
        Me.Frame4.Controls.Add(Me.Airfoil_Chord)
        Me.Frame4.Controls.Add(Me.Chord_Length_Bar)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 234)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(361, 73)
        Me.Frame4.TabIndex = 31
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Chord Length"
        '
        'Metre
        '
        Me.Metre.BackColor = System.Drawing.SystemColors.Control
        Me.Metre.Cursor = System.Windows.Forms.Cursors.Default
        Me.Metre.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Metre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Metre.Location = New System.Drawing.Point(228, 45)
        Me.Metre.Name = "Metre"
        Me.Metre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Metre.Size = New System.Drawing.Size(50, 17)
        Me.Metre.TabIndex = 28
        Me.Metre.Text = "0.000 m"
        Me.Metre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Inches
        '
        Me.Inches.BackColor = System.Drawing.SystemColors.Control
        Me.Inches.Cursor = System.Windows.Forms.Cursors.Default
        Me.Inches.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inches.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Inches.Location = New System.Drawing.Point(139, 45)
        Me.Inches.Name = "Inches"
        Me.Inches.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Inches.Size = New System.Drawing.Size(86, 17)
        Me.Inches.TabIndex = 27
        Me.Inches.Text = "000.00 inches"
        Me.Inches.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Airfoil_Chord
        '
        Me.Airfoil_Chord.BackColor = System.Drawing.SystemColors.Control
        Me.Airfoil_Chord.Cursor = System.Windows.Forms.Cursors.Default
        Me.Airfoil_Chord.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Airfoil_Chord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Airfoil_Chord.Location = New System.Drawing.Point(82, 45)
        Me.Airfoil_Chord.Name = "Airfoil_Chord"
        Me.Airfoil_Chord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Airfoil_Chord.Size = New System.Drawing.Size(54, 17)
        Me.Airfoil_Chord.TabIndex = 26
        Me.Airfoil_Chord.Text = "00.00 ft"
        Me.Airfoil_Chord.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Chord_Length_Bar
        '
        Me.Chord_Length_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chord_Length_Bar.LargeChange = 200
        Me.Chord_Length_Bar.Location = New System.Drawing.Point(8, 24)
        Me.Chord_Length_Bar.Maximum = 12199
        Me.Chord_Length_Bar.Minimum = 200
        Me.Chord_Length_Bar.Name = "Chord_Length_Bar"
        Me.Chord_Length_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chord_Length_Bar.Size = New System.Drawing.Size(345, 17)
        Me.Chord_Length_Bar.SmallChange = 25
        Me.Chord_Length_Bar.TabIndex = 10
        Me.Chord_Length_Bar.TabStop = True
        Me.Chord_Length_Bar.Value = 600
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.ViscSI)
        Me.Frame3.Controls.Add(Me.OATSI)
        Me.Frame3.Controls.Add(Me.DensitySI)
        Me.Frame3.Controls.Add(Me.AltitudeSI)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Visc)
        Me.Frame3.Controls.Add(Me.OAT)
        Me.Frame3.Controls.Add(Me.Density)
        Me.Frame3.Controls.Add(Me.Altitude)
        Me.Frame3.Controls.Add(Me.Altitude_Bar)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 310)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(361, 107)
        Me.Frame3.TabIndex = 23
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Altitude Parameters"
        '
        'ViscSI
        '
        Me.ViscSI.BackColor = System.Drawing.SystemColors.Control
        Me.ViscSI.Cursor = System.Windows.Forms.Cursors.Default
        Me.ViscSI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViscSI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ViscSI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ViscSI.Location = New System.Drawing.Point(243, 83)
        Me.ViscSI.Name = "ViscSI"
        Me.ViscSI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ViscSI.Size = New System.Drawing.Size(94, 14)
        Me.ViscSI.TabIndex = 48
        Me.ViscSI.Text = "0.000000 Pa-sec"
        Me.ViscSI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OATSI
        '
        Me.OATSI.BackColor = System.Drawing.SystemColors.Control
        Me.OATSI.Cursor = System.Windows.Forms.Cursors.Default
        Me.OATSI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OATSI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OATSI.Location = New System.Drawing.Point(178, 83)
        Me.OATSI.Name = "OATSI"
        Me.OATSI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OATSI.Size = New System.Drawing.Size(49, 14)
        Me.OATSI.TabIndex = 47
        Me.OATSI.Text = "00.0 C"
        Me.OATSI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DensitySI
        '
        Me.DensitySI.BackColor = System.Drawing.SystemColors.Control
        Me.DensitySI.Cursor = System.Windows.Forms.Cursors.Default
        Me.DensitySI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DensitySI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DensitySI.Location = New System.Drawing.Point(65, 83)
        Me.DensitySI.Name = "DensitySI"
        Me.DensitySI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DensitySI.Size = New System.Drawing.Size(98, 14)
        Me.DensitySI.TabIndex = 46
        Me.DensitySI.Text = "0.0000000 kg/m^3"
        Me.DensitySI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AltitudeSI
        '
        Me.AltitudeSI.BackColor = System.Drawing.SystemColors.Control
        Me.AltitudeSI.Cursor = System.Windows.Forms.Cursors.Default
        Me.AltitudeSI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AltitudeSI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AltitudeSI.Location = New System.Drawing.Point(6, 83)
        Me.AltitudeSI.Name = "AltitudeSI"
        Me.AltitudeSI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AltitudeSI.Size = New System.Drawing.Size(57, 14)
        Me.AltitudeSI.TabIndex = 45
        Me.AltitudeSI.Text = "0,000 m"
        Me.AltitudeSI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(257, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(79, 15)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Viscosity"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(168, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(76, 15)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Temperature"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(87, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(65, 15)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Density"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(57, 15)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Altitude"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Visc
        '
        Me.Visc.BackColor = System.Drawing.SystemColors.Control
        Me.Visc.Cursor = System.Windows.Forms.Cursors.Default
        Me.Visc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Visc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Visc.Location = New System.Drawing.Point(243, 66)
        Me.Visc.Name = "Visc"
        Me.Visc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Visc.Size = New System.Drawing.Size(112, 14)
        Me.Visc.TabIndex = 40
        Me.Visc.Text = "0.000000 lb-sec/ft^2"
        Me.Visc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OAT
        '
        Me.OAT.BackColor = System.Drawing.SystemColors.Control
        Me.OAT.Cursor = System.Windows.Forms.Cursors.Default
        Me.OAT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OAT.Location = New System.Drawing.Point(177, 66)
        Me.OAT.Name = "OAT"
        Me.OAT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OAT.Size = New System.Drawing.Size(49, 14)
        Me.OAT.TabIndex = 39
        Me.OAT.Text = "00.0 F"
        Me.OAT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Density
        '
        Me.Density.BackColor = System.Drawing.SystemColors.Control
        Me.Density.Cursor = System.Windows.Forms.Cursors.Default
        Me.Density.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Density.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Density.Location = New System.Drawing.Point(65, 66)
        Me.Density.Name = "Density"
        Me.Density.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Density.Size = New System.Drawing.Size(108, 14)
        Me.Density.TabIndex = 38
        Me.Density.Text = "0.0000000 slugs/ft^3"
        Me.Density.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Altitude
        '
        Me.Altitude.BackColor = System.Drawing.SystemColors.Control
        Me.Altitude.Cursor = System.Windows.Forms.Cursors.Default
        Me.Altitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Altitude.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Altitude.Location = New System.Drawing.Point(5, 66)
        Me.Altitude.Name = "Altitude"
        Me.Altitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Altitude.Size = New System.Drawing.Size(57, 14)
        Me.Altitude.TabIndex = 37
        Me.Altitude.Text = "0,000 ft"
        Me.Altitude.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Altitude_Bar
        '
        Me.Altitude_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Altitude_Bar.LargeChange = 1000
        Me.Altitude_Bar.Location = New System.Drawing.Point(8, 24)
        Me.Altitude_Bar.Maximum = 32999
        Me.Altitude_Bar.Name = "Altitude_Bar"
        Me.Altitude_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Altitude_Bar.Size = New System.Drawing.Size(345, 17)
        Me.Altitude_Bar.SmallChange = 100
        Me.Altitude_Bar.TabIndex = 13
        Me.Altitude_Bar.TabStop = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Maximum_V_MPS)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.MaxVelocity_Bar)
        Me.Frame2.Controls.Add(Me.MachNumberHigh)
        Me.Frame2.Controls.Add(Me.ReynoldsHigh)
        Me.Frame2.Controls.Add(Me.Maximum_MPH)
        Me.Frame2.Controls.Add(Me.Maximum_V)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 135)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(361, 95)
        Me.Frame2.TabIndex = 19
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Maximum Velocity"
        '
        'Maximum_V_MPS
        '
        Me.Maximum_V_MPS.BackColor = System.Drawing.SystemColors.Control
        Me.Maximum_V_MPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.Maximum_V_MPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Maximum_V_MPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Maximum_V_MPS.Location = New System.Drawing.Point(233, 57)
        Me.Maximum_V_MPS.Name = "Maximum_V_MPS"
        Me.Maximum_V_MPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Maximum_V_MPS.Size = New System.Drawing.Size(78, 17)
        Me.Maximum_V_MPS.TabIndex = 41
        Me.Maximum_V_MPS.Text = "00000.0 m/sec"
        Me.Maximum_V_MPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(129, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 14)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Free Stream Velocity"
        '
        'MaxVelocity_Bar
        '
        Me.MaxVelocity_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MaxVelocity_Bar.LargeChange = 500
        Me.MaxVelocity_Bar.Location = New System.Drawing.Point(8, 16)
        Me.MaxVelocity_Bar.Maximum = 25499
        Me.MaxVelocity_Bar.Minimum = 250
        Me.MaxVelocity_Bar.Name = "MaxVelocity_Bar"
        Me.MaxVelocity_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MaxVelocity_Bar.Size = New System.Drawing.Size(337, 17)
        Me.MaxVelocity_Bar.SmallChange = 50
        Me.MaxVelocity_Bar.TabIndex = 6
        Me.MaxVelocity_Bar.TabStop = True
        Me.MaxVelocity_Bar.Value = 25000
        '
        'MachNumberHigh
        '
        Me.MachNumberHigh.BackColor = System.Drawing.SystemColors.Control
        Me.MachNumberHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.MachNumberHigh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MachNumberHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MachNumberHigh.Location = New System.Drawing.Point(200, 72)
        Me.MachNumberHigh.Name = "MachNumberHigh"
        Me.MachNumberHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MachNumberHigh.Size = New System.Drawing.Size(113, 17)
        Me.MachNumberHigh.TabIndex = 39
        Me.MachNumberHigh.Text = "Mach Number: 0.000 "
        Me.MachNumberHigh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReynoldsHigh
        '
        Me.ReynoldsHigh.BackColor = System.Drawing.SystemColors.Control
        Me.ReynoldsHigh.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReynoldsHigh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReynoldsHigh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReynoldsHigh.Location = New System.Drawing.Point(33, 72)
        Me.ReynoldsHigh.Name = "ReynoldsHigh"
        Me.ReynoldsHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReynoldsHigh.Size = New System.Drawing.Size(164, 17)
        Me.ReynoldsHigh.TabIndex = 9
        Me.ReynoldsHigh.Text = "Reynolds Number: 0,000,000"
        Me.ReynoldsHigh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Maximum_MPH
        '
        Me.Maximum_MPH.BackColor = System.Drawing.SystemColors.Control
        Me.Maximum_MPH.Cursor = System.Windows.Forms.Cursors.Default
        Me.Maximum_MPH.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Maximum_MPH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Maximum_MPH.Location = New System.Drawing.Point(129, 56)
        Me.Maximum_MPH.Name = "Maximum_MPH"
        Me.Maximum_MPH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Maximum_MPH.Size = New System.Drawing.Size(101, 17)
        Me.Maximum_MPH.TabIndex = 8
        Me.Maximum_MPH.Text = "00000.0 miles/hour"
        Me.Maximum_MPH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Maximum_V
        '
        Me.Maximum_V.BackColor = System.Drawing.SystemColors.Control
        Me.Maximum_V.Cursor = System.Windows.Forms.Cursors.Default
        Me.Maximum_V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Maximum_V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Maximum_V.Location = New System.Drawing.Point(48, 56)
        Me.Maximum_V.Name = "Maximum_V"
        Me.Maximum_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Maximum_V.Size = New System.Drawing.Size(78, 17)
        Me.Maximum_V.TabIndex = 7
        Me.Maximum_V.Text = "00000.0 ft/sec"
        Me.Maximum_V.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Minimum_V_MPS)
        Me.Frame1.Controls.Add(Me.MinVelocity_Bar)
        Me.Frame1.Controls.Add(Me.MachNumberLow)
        Me.Frame1.Controls.Add(Me.ReynoldsLow)
        Me.Frame1.Controls.Add(Me.Minimum_V)
        Me.Frame1.Controls.Add(Me.Minimum_MPH)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 32)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(361, 100)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Minimum Velocity"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(127, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 14)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Free Stream Velocity"
        '
        'Minimum_V_MPS
        '
        Me.Minimum_V_MPS.BackColor = System.Drawing.SystemColors.Control
        Me.Minimum_V_MPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.Minimum_V_MPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minimum_V_MPS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Minimum_V_MPS.Location = New System.Drawing.Point(234, 60)
        Me.Minimum_V_MPS.Name = "Minimum_V_MPS"
        Me.Minimum_V_MPS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Minimum_V_MPS.Size = New System.Drawing.Size(80, 17)
        Me.Minimum_V_MPS.TabIndex = 38
        Me.Minimum_V_MPS.Text = "00000.0 m/sec"
        Me.Minimum_V_MPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MinVelocity_Bar
        '
        Me.MinVelocity_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MinVelocity_Bar.LargeChange = 500
        Me.MinVelocity_Bar.Location = New System.Drawing.Point(8, 16)
        Me.MinVelocity_Bar.Maximum = 25499
        Me.MinVelocity_Bar.Minimum = 250
        Me.MinVelocity_Bar.Name = "MinVelocity_Bar"
        Me.MinVelocity_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MinVelocity_Bar.Size = New System.Drawing.Size(337, 17)
        Me.MinVelocity_Bar.SmallChange = 50
        Me.MinVelocity_Bar.TabIndex = 1
        Me.MinVelocity_Bar.TabStop = True
        Me.MinVelocity_Bar.Value = 250
        '
        'MachNumberLow
        '
        Me.MachNumberLow.BackColor = System.Drawing.SystemColors.Control
        Me.MachNumberLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.MachNumberLow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MachNumberLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MachNumberLow.Location = New System.Drawing.Point(200, 78)
        Me.MachNumberLow.Name = "MachNumberLow"
        Me.MachNumberLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MachNumberLow.Size = New System.Drawing.Size(145, 17)
        Me.MachNumberLow.TabIndex = 37
        Me.MachNumberLow.Text = "Mach Number: 0.000"
        Me.MachNumberLow.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReynoldsLow
        '
        Me.ReynoldsLow.BackColor = System.Drawing.SystemColors.Control
        Me.ReynoldsLow.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReynoldsLow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReynoldsLow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReynoldsLow.Location = New System.Drawing.Point(30, 78)
        Me.ReynoldsLow.Name = "ReynoldsLow"
        Me.ReynoldsLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReynoldsLow.Size = New System.Drawing.Size(167, 17)
        Me.ReynoldsLow.TabIndex = 5
        Me.ReynoldsLow.Text = "Reynolds Number: 0,000,000"
        Me.ReynoldsLow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Minimum_V
        '
        Me.Minimum_V.BackColor = System.Drawing.SystemColors.Control
        Me.Minimum_V.Cursor = System.Windows.Forms.Cursors.Default
        Me.Minimum_V.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minimum_V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Minimum_V.Location = New System.Drawing.Point(44, 60)
        Me.Minimum_V.Name = "Minimum_V"
        Me.Minimum_V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Minimum_V.Size = New System.Drawing.Size(80, 17)
        Me.Minimum_V.TabIndex = 2
        Me.Minimum_V.Text = "00000.0 ft/sec"
        Me.Minimum_V.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Minimum_MPH
        '
        Me.Minimum_MPH.BackColor = System.Drawing.SystemColors.Control
        Me.Minimum_MPH.Cursor = System.Windows.Forms.Cursors.Default
        Me.Minimum_MPH.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Minimum_MPH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Minimum_MPH.Location = New System.Drawing.Point(127, 60)
        Me.Minimum_MPH.Name = "Minimum_MPH"
        Me.Minimum_MPH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Minimum_MPH.Size = New System.Drawing.Size(105, 17)
        Me.Minimum_MPH.TabIndex = 4
        Me.Minimum_MPH.Text = "00000.0 miles/hour"
        Me.Minimum_MPH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmConstantLift
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(378, 449)
        Me.ControlBox = False
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.UpdateCalcs)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConstantLift"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Constant Lift"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ViscSI As System.Windows.Forms.Label
    Public WithEvents OATSI As System.Windows.Forms.Label
    Public WithEvents DensitySI As System.Windows.Forms.Label
    Public WithEvents AltitudeSI As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Visc As System.Windows.Forms.Label
    Public WithEvents OAT As System.Windows.Forms.Label
    Public WithEvents Density As System.Windows.Forms.Label
    Public WithEvents Altitude As System.Windows.Forms.Label
    Public WithEvents Metre As System.Windows.Forms.Label
    Public WithEvents Inches As System.Windows.Forms.Label
    Public WithEvents Airfoil_Chord As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Maximum_V_MPS As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Minimum_V_MPS As System.Windows.Forms.Label
#End Region
End Class
