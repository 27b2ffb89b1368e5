<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWing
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
  Public WithEvents Washout_Bar As System.Windows.Forms.VScrollBar
  Public WithEvents Label13 As System.Windows.Forms.Label
  Public WithEvents Washout_Degrees As System.Windows.Forms.Label
  Public WithEvents Frame10 As System.Windows.Forms.GroupBox
  Public WithEvents Incidence_Bar As System.Windows.Forms.VScrollBar
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents Incidence_Degrees As System.Windows.Forms.Label
  Public WithEvents Frame4 As System.Windows.Forms.GroupBox
  Public WithEvents Gross_Weight_Bar As System.Windows.Forms.VScrollBar
  Public WithEvents Gross_WeightKG As System.Windows.Forms.Label
  Public WithEvents Gross_Weight As System.Windows.Forms.Label
  Public WithEvents Frame9 As System.Windows.Forms.GroupBox
  Public WithEvents Tip_Chord_Length_Bar As System.Windows.Forms.HScrollBar
  Public WithEvents Tip_Inches As System.Windows.Forms.Label
  Public WithEvents Airfoil_Tip_Chord As System.Windows.Forms.Label
  Public WithEvents Frame6 As System.Windows.Forms.GroupBox
  Public WithEvents Altitude_Bar As System.Windows.Forms.VScrollBar
  Public WithEvents AltitudeMetre As System.Windows.Forms.Label
  Public WithEvents Altitude As System.Windows.Forms.Label
  Public WithEvents Frame5 As System.Windows.Forms.GroupBox
  Public WithEvents Max_Speed_Bar As System.Windows.Forms.HScrollBar
  Public WithEvents Max_Speed_FPS As System.Windows.Forms.Label
  Public WithEvents Max_Speed_MPH As System.Windows.Forms.Label
  Public WithEvents Frame3 As System.Windows.Forms.GroupBox
  Public WithEvents Wing_Span_Bar As System.Windows.Forms.HScrollBar
  Public WithEvents Wing_Span As System.Windows.Forms.Label
  Public WithEvents Frame2 As System.Windows.Forms.GroupBox
  Public WithEvents Root_Chord_Length_Bar As System.Windows.Forms.HScrollBar
  Public WithEvents Root_Inches As System.Windows.Forms.Label
  Public WithEvents Airfoil_Root_Chord As System.Windows.Forms.Label
  Public WithEvents Frame1 As System.Windows.Forms.GroupBox
  Public WithEvents Aspect_Label As System.Windows.Forms.Label
  Public WithEvents Area_Label As System.Windows.Forms.Label
  Public WithEvents Tip_Name As System.Windows.Forms.Label
  Public WithEvents Root_Name As System.Windows.Forms.Label
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWing))
    Me.MainMenu1 = New System.Windows.Forms.MenuStrip
    Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
    Me.UpdateCalcs = New System.Windows.Forms.Button
    Me.Cancel = New System.Windows.Forms.Button
    Me.Frame10 = New System.Windows.Forms.GroupBox
    Me.Washout_Bar = New System.Windows.Forms.VScrollBar
    Me.Label13 = New System.Windows.Forms.Label
    Me.Washout_Degrees = New System.Windows.Forms.Label
    Me.Frame4 = New System.Windows.Forms.GroupBox
    Me.Incidence_Bar = New System.Windows.Forms.VScrollBar
    Me.Label3 = New System.Windows.Forms.Label
    Me.Incidence_Degrees = New System.Windows.Forms.Label
    Me.Frame9 = New System.Windows.Forms.GroupBox
    Me.Gross_Weight_Bar = New System.Windows.Forms.VScrollBar
    Me.Gross_WeightKG = New System.Windows.Forms.Label
    Me.Gross_Weight = New System.Windows.Forms.Label
    Me.Frame6 = New System.Windows.Forms.GroupBox
    Me.Tip_Metre = New System.Windows.Forms.Label
    Me.Tip_Chord_Length_Bar = New System.Windows.Forms.HScrollBar
    Me.Tip_Inches = New System.Windows.Forms.Label
    Me.Airfoil_Tip_Chord = New System.Windows.Forms.Label
    Me.Frame5 = New System.Windows.Forms.GroupBox
    Me.Altitude_Bar = New System.Windows.Forms.VScrollBar
    Me.AltitudeMetre = New System.Windows.Forms.Label
    Me.Altitude = New System.Windows.Forms.Label
    Me.Frame3 = New System.Windows.Forms.GroupBox
    Me.Max_Speed_MPS = New System.Windows.Forms.Label
    Me.Max_Speed_Bar = New System.Windows.Forms.HScrollBar
    Me.Max_Speed_FPS = New System.Windows.Forms.Label
    Me.Max_Speed_MPH = New System.Windows.Forms.Label
    Me.Frame2 = New System.Windows.Forms.GroupBox
    Me.Wing_SpanMetre = New System.Windows.Forms.Label
    Me.Wing_Span_Bar = New System.Windows.Forms.HScrollBar
    Me.Wing_Span = New System.Windows.Forms.Label
    Me.Frame1 = New System.Windows.Forms.GroupBox
    Me.Root_Metre = New System.Windows.Forms.Label
    Me.Root_Chord_Length_Bar = New System.Windows.Forms.HScrollBar
    Me.Root_Inches = New System.Windows.Forms.Label
    Me.Airfoil_Root_Chord = New System.Windows.Forms.Label
    Me.Aspect_Label = New System.Windows.Forms.Label
    Me.Area_Label = New System.Windows.Forms.Label
    Me.Tip_Name = New System.Windows.Forms.Label
    Me.Root_Name = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.Area_LabelMetre = New System.Windows.Forms.Label
    Me.MainMenu1.SuspendLayout()
    Me.Frame10.SuspendLayout()
    Me.Frame4.SuspendLayout()
    Me.Frame9.SuspendLayout()
    Me.Frame6.SuspendLayout()
    Me.Frame5.SuspendLayout()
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
    Me.MainMenu1.Size = New System.Drawing.Size(793, 24)
    Me.MainMenu1.TabIndex = 44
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
    Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
    Me.UpdateCalcs.Location = New System.Drawing.Point(728, 240)
    Me.UpdateCalcs.Name = "UpdateCalcs"
    Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
    Me.UpdateCalcs.TabIndex = 43
    Me.UpdateCalcs.Text = "OK"
    Me.UpdateCalcs.UseVisualStyleBackColor = False
    '
    'Cancel
    '
    Me.Cancel.BackColor = System.Drawing.SystemColors.Control
    Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Cancel.Location = New System.Drawing.Point(664, 240)
    Me.Cancel.Name = "Cancel"
    Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Cancel.Size = New System.Drawing.Size(57, 25)
    Me.Cancel.TabIndex = 42
    Me.Cancel.Text = "Cancel"
    Me.Cancel.UseVisualStyleBackColor = False
    '
    'Frame10
    '
    Me.Frame10.BackColor = System.Drawing.SystemColors.Control
    Me.Frame10.Controls.Add(Me.Washout_Bar)
    Me.Frame10.Controls.Add(Me.Label13)
    Me.Frame10.Controls.Add(Me.Washout_Degrees)
    Me.Frame10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame10.Location = New System.Drawing.Point(528, 48)
    Me.Frame10.Name = "Frame10"
    Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame10.Size = New System.Drawing.Size(81, 185)
    Me.Frame10.TabIndex = 33
    Me.Frame10.TabStop = False
    Me.Frame10.Text = "Washout"
    '
    'Washout_Bar
    '
    Me.Washout_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Washout_Bar.LargeChange = 100
    Me.Washout_Bar.Location = New System.Drawing.Point(32, 16)
    Me.Washout_Bar.Maximum = 2099
    Me.Washout_Bar.Name = "Washout_Bar"
    Me.Washout_Bar.Size = New System.Drawing.Size(17, 121)
    Me.Washout_Bar.SmallChange = 25
    Me.Washout_Bar.TabIndex = 34
    Me.Washout_Bar.TabStop = True
    Me.Washout_Bar.Value = 1000
    '
    'Label13
    '
    Me.Label13.BackColor = System.Drawing.SystemColors.Control
    Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(8, 160)
    Me.Label13.Name = "Label13"
    Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label13.Size = New System.Drawing.Size(65, 17)
    Me.Label13.TabIndex = 38
    Me.Label13.Text = "degrees"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Washout_Degrees
    '
    Me.Washout_Degrees.BackColor = System.Drawing.SystemColors.Control
    Me.Washout_Degrees.Cursor = System.Windows.Forms.Cursors.Default
    Me.Washout_Degrees.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Washout_Degrees.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Washout_Degrees.Location = New System.Drawing.Point(11, 144)
    Me.Washout_Degrees.Name = "Washout_Degrees"
    Me.Washout_Degrees.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Washout_Degrees.Size = New System.Drawing.Size(62, 17)
    Me.Washout_Degrees.TabIndex = 37
    Me.Washout_Degrees.Text = "0.00"
    Me.Washout_Degrees.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Frame4
    '
    Me.Frame4.BackColor = System.Drawing.SystemColors.Control
    Me.Frame4.Controls.Add(Me.Incidence_Bar)
    Me.Frame4.Controls.Add(Me.Label3)
    Me.Frame4.Controls.Add(Me.Incidence_Degrees)
    Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame4.Location = New System.Drawing.Point(440, 48)
    Me.Frame4.Name = "Frame4"
    Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame4.Size = New System.Drawing.Size(81, 185)
    Me.Frame4.TabIndex = 32
    Me.Frame4.TabStop = False
    Me.Frame4.Text = "Incidence"
    '
    'Incidence_Bar
    '
    Me.Incidence_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Incidence_Bar.LargeChange = 100
    Me.Incidence_Bar.Location = New System.Drawing.Point(32, 16)
    Me.Incidence_Bar.Maximum = 2099
    Me.Incidence_Bar.Name = "Incidence_Bar"
    Me.Incidence_Bar.Size = New System.Drawing.Size(17, 121)
    Me.Incidence_Bar.SmallChange = 25
    Me.Incidence_Bar.TabIndex = 39
    Me.Incidence_Bar.TabStop = True
    Me.Incidence_Bar.Value = 1000
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(8, 160)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(65, 17)
    Me.Label3.TabIndex = 41
    Me.Label3.Text = "degrees"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Incidence_Degrees
    '
    Me.Incidence_Degrees.BackColor = System.Drawing.SystemColors.Control
    Me.Incidence_Degrees.Cursor = System.Windows.Forms.Cursors.Default
    Me.Incidence_Degrees.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Incidence_Degrees.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Incidence_Degrees.Location = New System.Drawing.Point(11, 144)
    Me.Incidence_Degrees.Name = "Incidence_Degrees"
    Me.Incidence_Degrees.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Incidence_Degrees.Size = New System.Drawing.Size(62, 17)
    Me.Incidence_Degrees.TabIndex = 40
    Me.Incidence_Degrees.Text = "0.00"
    Me.Incidence_Degrees.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Frame9
    '
    Me.Frame9.BackColor = System.Drawing.SystemColors.Control
    Me.Frame9.Controls.Add(Me.Gross_Weight_Bar)
    Me.Frame9.Controls.Add(Me.Gross_WeightKG)
    Me.Frame9.Controls.Add(Me.Gross_Weight)
    Me.Frame9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame9.Location = New System.Drawing.Point(616, 48)
    Me.Frame9.Name = "Frame9"
    Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame9.Size = New System.Drawing.Size(81, 185)
    Me.Frame9.TabIndex = 28
    Me.Frame9.TabStop = False
    Me.Frame9.Text = "Weight"
    '
    'Gross_Weight_Bar
    '
    Me.Gross_Weight_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Gross_Weight_Bar.LargeChange = 50
    Me.Gross_Weight_Bar.Location = New System.Drawing.Point(32, 16)
    Me.Gross_Weight_Bar.Maximum = 10045
    Me.Gross_Weight_Bar.Minimum = 1
    Me.Gross_Weight_Bar.Name = "Gross_Weight_Bar"
    Me.Gross_Weight_Bar.Size = New System.Drawing.Size(17, 121)
    Me.Gross_Weight_Bar.SmallChange = 10
    Me.Gross_Weight_Bar.TabIndex = 29
    Me.Gross_Weight_Bar.TabStop = True
    Me.Gross_Weight_Bar.Value = 10000
    '
    'Gross_WeightKG
    '
    Me.Gross_WeightKG.BackColor = System.Drawing.SystemColors.Control
    Me.Gross_WeightKG.Cursor = System.Windows.Forms.Cursors.Default
    Me.Gross_WeightKG.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Gross_WeightKG.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Gross_WeightKG.Location = New System.Drawing.Point(12, 160)
    Me.Gross_WeightKG.Name = "Gross_WeightKG"
    Me.Gross_WeightKG.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Gross_WeightKG.Size = New System.Drawing.Size(56, 17)
    Me.Gross_WeightKG.TabIndex = 31
    Me.Gross_WeightKG.Text = "0,000 kg"
    Me.Gross_WeightKG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Gross_Weight
    '
    Me.Gross_Weight.BackColor = System.Drawing.SystemColors.Control
    Me.Gross_Weight.Cursor = System.Windows.Forms.Cursors.Default
    Me.Gross_Weight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Gross_Weight.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Gross_Weight.Location = New System.Drawing.Point(12, 143)
    Me.Gross_Weight.Name = "Gross_Weight"
    Me.Gross_Weight.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Gross_Weight.Size = New System.Drawing.Size(56, 17)
    Me.Gross_Weight.TabIndex = 30
    Me.Gross_Weight.Text = "0,000 lbs"
    Me.Gross_Weight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Frame6
    '
    Me.Frame6.BackColor = System.Drawing.SystemColors.Control
    Me.Frame6.Controls.Add(Me.Tip_Metre)
    Me.Frame6.Controls.Add(Me.Tip_Chord_Length_Bar)
    Me.Frame6.Controls.Add(Me.Tip_Inches)
    Me.Frame6.Controls.Add(Me.Airfoil_Tip_Chord)
    Me.Frame6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame6.Location = New System.Drawing.Point(224, 48)
    Me.Frame6.Name = "Frame6"
    Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame6.Size = New System.Drawing.Size(209, 65)
    Me.Frame6.TabIndex = 17
    Me.Frame6.TabStop = False
    Me.Frame6.Text = "Tip Chord Length"
    '
    'Tip_Metre
    '
    Me.Tip_Metre.BackColor = System.Drawing.SystemColors.Control
    Me.Tip_Metre.Cursor = System.Windows.Forms.Cursors.Default
    Me.Tip_Metre.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Tip_Metre.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Tip_Metre.Location = New System.Drawing.Point(142, 40)
    Me.Tip_Metre.Name = "Tip_Metre"
    Me.Tip_Metre.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Tip_Metre.Size = New System.Drawing.Size(51, 17)
    Me.Tip_Metre.TabIndex = 23
    Me.Tip_Metre.Text = "0.000 m"
    Me.Tip_Metre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Tip_Chord_Length_Bar
    '
    Me.Tip_Chord_Length_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Tip_Chord_Length_Bar.LargeChange = 200
    Me.Tip_Chord_Length_Bar.Location = New System.Drawing.Point(8, 16)
    Me.Tip_Chord_Length_Bar.Maximum = 12199
    Me.Tip_Chord_Length_Bar.Minimum = 200
    Me.Tip_Chord_Length_Bar.Name = "Tip_Chord_Length_Bar"
    Me.Tip_Chord_Length_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Tip_Chord_Length_Bar.Size = New System.Drawing.Size(193, 17)
    Me.Tip_Chord_Length_Bar.SmallChange = 25
    Me.Tip_Chord_Length_Bar.TabIndex = 18
    Me.Tip_Chord_Length_Bar.TabStop = True
    Me.Tip_Chord_Length_Bar.Value = 4800
    '
    'Tip_Inches
    '
    Me.Tip_Inches.BackColor = System.Drawing.SystemColors.Control
    Me.Tip_Inches.Cursor = System.Windows.Forms.Cursors.Default
    Me.Tip_Inches.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Tip_Inches.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Tip_Inches.Location = New System.Drawing.Point(61, 40)
    Me.Tip_Inches.Name = "Tip_Inches"
    Me.Tip_Inches.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Tip_Inches.Size = New System.Drawing.Size(78, 17)
    Me.Tip_Inches.TabIndex = 22
    Me.Tip_Inches.Text = "000.00 inches"
    Me.Tip_Inches.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Airfoil_Tip_Chord
    '
    Me.Airfoil_Tip_Chord.BackColor = System.Drawing.SystemColors.Control
    Me.Airfoil_Tip_Chord.Cursor = System.Windows.Forms.Cursors.Default
    Me.Airfoil_Tip_Chord.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Airfoil_Tip_Chord.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Airfoil_Tip_Chord.Location = New System.Drawing.Point(14, 40)
    Me.Airfoil_Tip_Chord.Name = "Airfoil_Tip_Chord"
    Me.Airfoil_Tip_Chord.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Airfoil_Tip_Chord.Size = New System.Drawing.Size(44, 17)
    Me.Airfoil_Tip_Chord.TabIndex = 19
    Me.Airfoil_Tip_Chord.Text = "00.00 ft"
    Me.Airfoil_Tip_Chord.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Frame5
    '
    Me.Frame5.BackColor = System.Drawing.SystemColors.Control
    Me.Frame5.Controls.Add(Me.Altitude_Bar)
    Me.Frame5.Controls.Add(Me.AltitudeMetre)
    Me.Frame5.Controls.Add(Me.Altitude)
    Me.Frame5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame5.Location = New System.Drawing.Point(704, 48)
    Me.Frame5.Name = "Frame5"
    Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame5.Size = New System.Drawing.Size(81, 185)
    Me.Frame5.TabIndex = 10
    Me.Frame5.TabStop = False
    Me.Frame5.Text = "Altitude "
    '
    'Altitude_Bar
    '
    Me.Altitude_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Altitude_Bar.LargeChange = 1000
    Me.Altitude_Bar.Location = New System.Drawing.Point(32, 16)
    Me.Altitude_Bar.Maximum = 32999
    Me.Altitude_Bar.Name = "Altitude_Bar"
    Me.Altitude_Bar.Size = New System.Drawing.Size(17, 121)
    Me.Altitude_Bar.SmallChange = 250
    Me.Altitude_Bar.TabIndex = 25
    Me.Altitude_Bar.TabStop = True
    Me.Altitude_Bar.Value = 32000
    '
    'AltitudeMetre
    '
    Me.AltitudeMetre.BackColor = System.Drawing.SystemColors.Control
    Me.AltitudeMetre.Cursor = System.Windows.Forms.Cursors.Default
    Me.AltitudeMetre.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.AltitudeMetre.ForeColor = System.Drawing.SystemColors.ControlText
    Me.AltitudeMetre.Location = New System.Drawing.Point(7, 160)
    Me.AltitudeMetre.Name = "AltitudeMetre"
    Me.AltitudeMetre.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.AltitudeMetre.Size = New System.Drawing.Size(62, 17)
    Me.AltitudeMetre.TabIndex = 12
    Me.AltitudeMetre.Text = "00,000 m"
    Me.AltitudeMetre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Altitude
    '
    Me.Altitude.BackColor = System.Drawing.SystemColors.Control
    Me.Altitude.Cursor = System.Windows.Forms.Cursors.Default
    Me.Altitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Altitude.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Altitude.Location = New System.Drawing.Point(7, 144)
    Me.Altitude.Name = "Altitude"
    Me.Altitude.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Altitude.Size = New System.Drawing.Size(61, 17)
    Me.Altitude.TabIndex = 11
    Me.Altitude.Text = "00,000 ft"
    Me.Altitude.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Frame3
    '
    Me.Frame3.BackColor = System.Drawing.SystemColors.Control
    Me.Frame3.Controls.Add(Me.Max_Speed_MPS)
    Me.Frame3.Controls.Add(Me.Max_Speed_Bar)
    Me.Frame3.Controls.Add(Me.Max_Speed_FPS)
    Me.Frame3.Controls.Add(Me.Max_Speed_MPH)
    Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame3.Location = New System.Drawing.Point(8, 128)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame3.Size = New System.Drawing.Size(209, 65)
    Me.Frame3.TabIndex = 6
    Me.Frame3.TabStop = False
    Me.Frame3.Text = "Maximum Airspeed"
    '
    'Max_Speed_MPS
    '
    Me.Max_Speed_MPS.BackColor = System.Drawing.SystemColors.Control
    Me.Max_Speed_MPS.Cursor = System.Windows.Forms.Cursors.Default
    Me.Max_Speed_MPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Max_Speed_MPS.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Max_Speed_MPS.Location = New System.Drawing.Point(137, 40)
    Me.Max_Speed_MPS.Name = "Max_Speed_MPS"
    Me.Max_Speed_MPS.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Max_Speed_MPS.Size = New System.Drawing.Size(60, 17)
    Me.Max_Speed_MPS.TabIndex = 15
    Me.Max_Speed_MPS.Text = "000 m/sec"
    Me.Max_Speed_MPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Max_Speed_Bar
    '
    Me.Max_Speed_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Max_Speed_Bar.LargeChange = 250
    Me.Max_Speed_Bar.Location = New System.Drawing.Point(8, 16)
    Me.Max_Speed_Bar.Maximum = 4000
    Me.Max_Speed_Bar.Minimum = 50
    Me.Max_Speed_Bar.Name = "Max_Speed_Bar"
    Me.Max_Speed_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Max_Speed_Bar.Size = New System.Drawing.Size(193, 17)
    Me.Max_Speed_Bar.SmallChange = 50
    Me.Max_Speed_Bar.TabIndex = 7
    Me.Max_Speed_Bar.TabStop = True
    Me.Max_Speed_Bar.Value = 50
    '
    'Max_Speed_FPS
    '
    Me.Max_Speed_FPS.BackColor = System.Drawing.SystemColors.Control
    Me.Max_Speed_FPS.Cursor = System.Windows.Forms.Cursors.Default
    Me.Max_Speed_FPS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Max_Speed_FPS.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Max_Speed_FPS.Location = New System.Drawing.Point(66, 40)
    Me.Max_Speed_FPS.Name = "Max_Speed_FPS"
    Me.Max_Speed_FPS.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Max_Speed_FPS.Size = New System.Drawing.Size(68, 17)
    Me.Max_Speed_FPS.TabIndex = 14
    Me.Max_Speed_FPS.Text = "000.0 ft/sec"
    Me.Max_Speed_FPS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Max_Speed_MPH
    '
    Me.Max_Speed_MPH.BackColor = System.Drawing.SystemColors.Control
    Me.Max_Speed_MPH.Cursor = System.Windows.Forms.Cursors.Default
    Me.Max_Speed_MPH.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Max_Speed_MPH.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Max_Speed_MPH.Location = New System.Drawing.Point(11, 40)
    Me.Max_Speed_MPH.Name = "Max_Speed_MPH"
    Me.Max_Speed_MPH.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Max_Speed_MPH.Size = New System.Drawing.Size(52, 17)
    Me.Max_Speed_MPH.TabIndex = 13
    Me.Max_Speed_MPH.Text = "000 mph"
    Me.Max_Speed_MPH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Frame2
    '
    Me.Frame2.BackColor = System.Drawing.SystemColors.Control
    Me.Frame2.Controls.Add(Me.Wing_SpanMetre)
    Me.Frame2.Controls.Add(Me.Wing_Span_Bar)
    Me.Frame2.Controls.Add(Me.Wing_Span)
    Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame2.Location = New System.Drawing.Point(224, 128)
    Me.Frame2.Name = "Frame2"
    Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame2.Size = New System.Drawing.Size(209, 65)
    Me.Frame2.TabIndex = 4
    Me.Frame2.TabStop = False
    Me.Frame2.Text = "Wing Span"
    '
    'Wing_SpanMetre
    '
    Me.Wing_SpanMetre.BackColor = System.Drawing.SystemColors.Control
    Me.Wing_SpanMetre.Cursor = System.Windows.Forms.Cursors.Default
    Me.Wing_SpanMetre.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Wing_SpanMetre.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Wing_SpanMetre.Location = New System.Drawing.Point(102, 40)
    Me.Wing_SpanMetre.Name = "Wing_SpanMetre"
    Me.Wing_SpanMetre.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Wing_SpanMetre.Size = New System.Drawing.Size(54, 17)
    Me.Wing_SpanMetre.TabIndex = 36
    Me.Wing_SpanMetre.Text = "00.000 m"
    Me.Wing_SpanMetre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Wing_Span_Bar
    '
    Me.Wing_Span_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Wing_Span_Bar.LargeChange = 50
    Me.Wing_Span_Bar.Location = New System.Drawing.Point(8, 16)
    Me.Wing_Span_Bar.Maximum = 5049
    Me.Wing_Span_Bar.Minimum = 5
    Me.Wing_Span_Bar.Name = "Wing_Span_Bar"
    Me.Wing_Span_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Wing_Span_Bar.Size = New System.Drawing.Size(193, 17)
    Me.Wing_Span_Bar.TabIndex = 5
    Me.Wing_Span_Bar.TabStop = True
    Me.Wing_Span_Bar.Value = 5
    '
    'Wing_Span
    '
    Me.Wing_Span.BackColor = System.Drawing.SystemColors.Control
    Me.Wing_Span.Cursor = System.Windows.Forms.Cursors.Default
    Me.Wing_Span.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Wing_Span.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Wing_Span.Location = New System.Drawing.Point(52, 40)
    Me.Wing_Span.Name = "Wing_Span"
    Me.Wing_Span.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Wing_Span.Size = New System.Drawing.Size(47, 17)
    Me.Wing_Span.TabIndex = 35
    Me.Wing_Span.Text = "00.00 ft"
    Me.Wing_Span.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Frame1
    '
    Me.Frame1.BackColor = System.Drawing.SystemColors.Control
    Me.Frame1.Controls.Add(Me.Root_Metre)
    Me.Frame1.Controls.Add(Me.Root_Chord_Length_Bar)
    Me.Frame1.Controls.Add(Me.Root_Inches)
    Me.Frame1.Controls.Add(Me.Airfoil_Root_Chord)
    Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Frame1.Location = New System.Drawing.Point(8, 48)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
    Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Frame1.Size = New System.Drawing.Size(209, 65)
    Me.Frame1.TabIndex = 0
    Me.Frame1.TabStop = False
    Me.Frame1.Text = "Root Chord Length"
    '
    'Root_Metre
    '
    Me.Root_Metre.BackColor = System.Drawing.SystemColors.Control
    Me.Root_Metre.Cursor = System.Windows.Forms.Cursors.Default
    Me.Root_Metre.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Root_Metre.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Root_Metre.Location = New System.Drawing.Point(141, 40)
    Me.Root_Metre.Name = "Root_Metre"
    Me.Root_Metre.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Root_Metre.Size = New System.Drawing.Size(51, 17)
    Me.Root_Metre.TabIndex = 17
    Me.Root_Metre.Text = "0.000 m"
    Me.Root_Metre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Root_Chord_Length_Bar
    '
    Me.Root_Chord_Length_Bar.Cursor = System.Windows.Forms.Cursors.Default
    Me.Root_Chord_Length_Bar.LargeChange = 200
    Me.Root_Chord_Length_Bar.Location = New System.Drawing.Point(8, 16)
    Me.Root_Chord_Length_Bar.Maximum = 12199
    Me.Root_Chord_Length_Bar.Minimum = 200
    Me.Root_Chord_Length_Bar.Name = "Root_Chord_Length_Bar"
    Me.Root_Chord_Length_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Root_Chord_Length_Bar.Size = New System.Drawing.Size(193, 17)
    Me.Root_Chord_Length_Bar.SmallChange = 25
    Me.Root_Chord_Length_Bar.TabIndex = 1
    Me.Root_Chord_Length_Bar.TabStop = True
    Me.Root_Chord_Length_Bar.Value = 4800
    '
    'Root_Inches
    '
    Me.Root_Inches.BackColor = System.Drawing.SystemColors.Control
    Me.Root_Inches.Cursor = System.Windows.Forms.Cursors.Default
    Me.Root_Inches.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Root_Inches.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Root_Inches.Location = New System.Drawing.Point(60, 40)
    Me.Root_Inches.Name = "Root_Inches"
    Me.Root_Inches.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Root_Inches.Size = New System.Drawing.Size(78, 17)
    Me.Root_Inches.TabIndex = 16
    Me.Root_Inches.Text = "000.00 inches"
    Me.Root_Inches.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Airfoil_Root_Chord
    '
    Me.Airfoil_Root_Chord.BackColor = System.Drawing.SystemColors.Control
    Me.Airfoil_Root_Chord.Cursor = System.Windows.Forms.Cursors.Default
    Me.Airfoil_Root_Chord.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Airfoil_Root_Chord.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Airfoil_Root_Chord.Location = New System.Drawing.Point(13, 40)
    Me.Airfoil_Root_Chord.Name = "Airfoil_Root_Chord"
    Me.Airfoil_Root_Chord.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Airfoil_Root_Chord.Size = New System.Drawing.Size(44, 17)
    Me.Airfoil_Root_Chord.TabIndex = 15
    Me.Airfoil_Root_Chord.Text = "00.00 ft"
    Me.Airfoil_Root_Chord.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Aspect_Label
    '
    Me.Aspect_Label.BackColor = System.Drawing.SystemColors.Control
    Me.Aspect_Label.Cursor = System.Windows.Forms.Cursors.Default
    Me.Aspect_Label.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Aspect_Label.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Aspect_Label.Location = New System.Drawing.Point(254, 216)
    Me.Aspect_Label.Name = "Aspect_Label"
    Me.Aspect_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Aspect_Label.Size = New System.Drawing.Size(108, 17)
    Me.Aspect_Label.TabIndex = 27
    Me.Aspect_Label.Text = "Aspect Ratio: 0.0 "
    Me.Aspect_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Area_Label
    '
    Me.Area_Label.BackColor = System.Drawing.SystemColors.Control
    Me.Area_Label.Cursor = System.Windows.Forms.Cursors.Default
    Me.Area_Label.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Area_Label.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Area_Label.Location = New System.Drawing.Point(126, 216)
    Me.Area_Label.Name = "Area_Label"
    Me.Area_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Area_Label.Size = New System.Drawing.Size(61, 17)
    Me.Area_Label.TabIndex = 26
    Me.Area_Label.Text = "000.0 ft^2"
    Me.Area_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Tip_Name
    '
    Me.Tip_Name.BackColor = System.Drawing.SystemColors.Control
    Me.Tip_Name.Cursor = System.Windows.Forms.Cursors.Default
    Me.Tip_Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Tip_Name.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Tip_Name.Location = New System.Drawing.Point(224, 32)
    Me.Tip_Name.Name = "Tip_Name"
    Me.Tip_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Tip_Name.Size = New System.Drawing.Size(209, 17)
    Me.Tip_Name.TabIndex = 24
    Me.Tip_Name.Text = "Tip_Name"
    Me.Tip_Name.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Root_Name
    '
    Me.Root_Name.BackColor = System.Drawing.SystemColors.Control
    Me.Root_Name.Cursor = System.Windows.Forms.Cursors.Default
    Me.Root_Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Root_Name.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Root_Name.Location = New System.Drawing.Point(8, 32)
    Me.Root_Name.Name = "Root_Name"
    Me.Root_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Root_Name.Size = New System.Drawing.Size(209, 17)
    Me.Root_Name.TabIndex = 23
    Me.Root_Name.Text = "Root_Name"
    Me.Root_Name.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(60, 216)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(63, 17)
    Me.Label1.TabIndex = 45
    Me.Label1.Text = "Wing Area:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Area_LabelMetre
    '
    Me.Area_LabelMetre.BackColor = System.Drawing.SystemColors.Control
    Me.Area_LabelMetre.Cursor = System.Windows.Forms.Cursors.Default
    Me.Area_LabelMetre.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Area_LabelMetre.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Area_LabelMetre.Location = New System.Drawing.Point(190, 216)
    Me.Area_LabelMetre.Name = "Area_LabelMetre"
    Me.Area_LabelMetre.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Area_LabelMetre.Size = New System.Drawing.Size(61, 17)
    Me.Area_LabelMetre.TabIndex = 46
    Me.Area_LabelMetre.Text = "000.0 m^2"
    Me.Area_LabelMetre.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'frmWing
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(793, 271)
    Me.ControlBox = False
    Me.Controls.Add(Me.Area_LabelMetre)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.UpdateCalcs)
    Me.Controls.Add(Me.Cancel)
    Me.Controls.Add(Me.Frame10)
    Me.Controls.Add(Me.Frame4)
    Me.Controls.Add(Me.Frame9)
    Me.Controls.Add(Me.Frame6)
    Me.Controls.Add(Me.Frame5)
    Me.Controls.Add(Me.Frame3)
    Me.Controls.Add(Me.Frame2)
    Me.Controls.Add(Me.Frame1)
    Me.Controls.Add(Me.Aspect_Label)
    Me.Controls.Add(Me.Area_Label)
    Me.Controls.Add(Me.Tip_Name)
    Me.Controls.Add(Me.Root_Name)
    Me.Controls.Add(Me.MainMenu1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(3, 41)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmWing"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Wing Simulation"
    Me.MainMenu1.ResumeLayout(False)
    Me.MainMenu1.PerformLayout()
    Me.Frame10.ResumeLayout(False)
    Me.Frame4.ResumeLayout(False)
    Me.Frame9.ResumeLayout(False)
    Me.Frame6.ResumeLayout(False)
    Me.Frame5.ResumeLayout(False)
    Me.Frame3.ResumeLayout(False)
    Me.Frame2.ResumeLayout(False)
    Me.Frame1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Public WithEvents Tip_Metre As System.Windows.Forms.Label
  Public WithEvents Root_Metre As System.Windows.Forms.Label
  Public WithEvents Max_Speed_MPS As System.Windows.Forms.Label
  Public WithEvents Wing_SpanMetre As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents Area_LabelMetre As System.Windows.Forms.Label
#End Region
End Class
