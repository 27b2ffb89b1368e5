Imports VB = Microsoft.VisualBasic
Partial Friend Class frmNACAGenerate6
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNACAGenerate6))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateCalcs = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.MeanLine3_Bar = New System.Windows.Forms.HScrollBar()
        Me.MeanLine2_Bar = New System.Windows.Forms.HScrollBar()
        Me.MeanLine1_Bar = New System.Windows.Forms.HScrollBar()
        Me.MeanLine3 = New System.Windows.Forms.Label()
        Me.MeanLine2 = New System.Windows.Forms.Label()
        Me.MeanLine1 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Design_Lift3_Bar = New System.Windows.Forms.HScrollBar()
        Me.Design_Lift2_Bar = New System.Windows.Forms.HScrollBar()
        Me.Design_Lift1_Bar = New System.Windows.Forms.HScrollBar()
        Me.Design_Lift3 = New System.Windows.Forms.Label()
        Me.Design_Lift2 = New System.Windows.Forms.Label()
        Me.Design_Lift1 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.NACA747 = New System.Windows.Forms.RadioButton()
        Me.NACA67 = New System.Windows.Forms.RadioButton()
        Me.NACA67A = New System.Windows.Forms.CheckBox()
        Me.NACA66 = New System.Windows.Forms.RadioButton()
        Me.NACA65A = New System.Windows.Forms.RadioButton()
        Me.NACA65 = New System.Windows.Forms.RadioButton()
        Me.NACA64A = New System.Windows.Forms.RadioButton()
        Me.NACA64 = New System.Windows.Forms.RadioButton()
        Me.NACA63A = New System.Windows.Forms.RadioButton()
        Me.NACA63 = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Theodorsen = New System.Windows.Forms.Label()
        Me.Thickness_Bar = New System.Windows.Forms.HScrollBar()
        Me.Name_Label = New System.Windows.Forms.Label()
        Me.Thickness = New System.Windows.Forms.Label()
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
        Me.MainMenu1.Size = New System.Drawing.Size(625, 24)
        Me.MainMenu1.TabIndex = 38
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
        Me.UpdateCalcs.Location = New System.Drawing.Point(560, 276)
        Me.UpdateCalcs.Name = "UpdateCalcs"
        Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
        Me.UpdateCalcs.TabIndex = 37
        Me.UpdateCalcs.Text = "OK"
        Me.UpdateCalcs.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(496, 276)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(57, 25)
        Me.Cancel.TabIndex = 36
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.MeanLine3_Bar)
        Me.Frame4.Controls.Add(Me.MeanLine2_Bar)
        Me.Frame4.Controls.Add(Me.MeanLine1_Bar)
        Me.Frame4.Controls.Add(Me.MeanLine3)
        Me.Frame4.Controls.Add(Me.MeanLine2)
        Me.Frame4.Controls.Add(Me.MeanLine1)
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(376, 104)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(241, 105)
        Me.Frame4.TabIndex = 29
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Mean Line Designation "
        '
        'MeanLine3_Bar
        '
        Me.MeanLine3_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine3_Bar.Location = New System.Drawing.Point(8, 72)
        Me.MeanLine3_Bar.Maximum = 109
        Me.MeanLine3_Bar.Name = "MeanLine3_Bar"
        Me.MeanLine3_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine3_Bar.Size = New System.Drawing.Size(193, 17)
        Me.MeanLine3_Bar.TabIndex = 34
        Me.MeanLine3_Bar.TabStop = True
        '
        'MeanLine2_Bar
        '
        Me.MeanLine2_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine2_Bar.Location = New System.Drawing.Point(8, 48)
        Me.MeanLine2_Bar.Maximum = 109
        Me.MeanLine2_Bar.Name = "MeanLine2_Bar"
        Me.MeanLine2_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine2_Bar.Size = New System.Drawing.Size(193, 17)
        Me.MeanLine2_Bar.TabIndex = 32
        Me.MeanLine2_Bar.TabStop = True
        '
        'MeanLine1_Bar
        '
        Me.MeanLine1_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine1_Bar.Location = New System.Drawing.Point(8, 24)
        Me.MeanLine1_Bar.Maximum = 109
        Me.MeanLine1_Bar.Name = "MeanLine1_Bar"
        Me.MeanLine1_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine1_Bar.Size = New System.Drawing.Size(193, 17)
        Me.MeanLine1_Bar.TabIndex = 30
        Me.MeanLine1_Bar.TabStop = True
        '
        'MeanLine3
        '
        Me.MeanLine3.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine3.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine3.Location = New System.Drawing.Point(204, 72)
        Me.MeanLine3.Name = "MeanLine3"
        Me.MeanLine3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine3.Size = New System.Drawing.Size(29, 17)
        Me.MeanLine3.TabIndex = 35
        Me.MeanLine3.Text = "0.00"
        Me.MeanLine3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeanLine2
        '
        Me.MeanLine2.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine2.Location = New System.Drawing.Point(204, 48)
        Me.MeanLine2.Name = "MeanLine2"
        Me.MeanLine2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine2.Size = New System.Drawing.Size(29, 17)
        Me.MeanLine2.TabIndex = 33
        Me.MeanLine2.Text = "0.00"
        Me.MeanLine2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MeanLine1
        '
        Me.MeanLine1.BackColor = System.Drawing.SystemColors.Control
        Me.MeanLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.MeanLine1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeanLine1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MeanLine1.Location = New System.Drawing.Point(204, 24)
        Me.MeanLine1.Name = "MeanLine1"
        Me.MeanLine1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MeanLine1.Size = New System.Drawing.Size(28, 17)
        Me.MeanLine1.TabIndex = 31
        Me.MeanLine1.Text = "0.00"
        Me.MeanLine1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Design_Lift3_Bar)
        Me.Frame3.Controls.Add(Me.Design_Lift2_Bar)
        Me.Frame3.Controls.Add(Me.Design_Lift1_Bar)
        Me.Frame3.Controls.Add(Me.Design_Lift3)
        Me.Frame3.Controls.Add(Me.Design_Lift2)
        Me.Frame3.Controls.Add(Me.Design_Lift1)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(120, 104)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(249, 105)
        Me.Frame3.TabIndex = 22
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Design Lift Coefficient"
        '
        'Design_Lift3_Bar
        '
        Me.Design_Lift3_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift3_Bar.LargeChange = 25
        Me.Design_Lift3_Bar.Location = New System.Drawing.Point(8, 72)
        Me.Design_Lift3_Bar.Maximum = 1024
        Me.Design_Lift3_Bar.Minimum = -1000
        Me.Design_Lift3_Bar.Name = "Design_Lift3_Bar"
        Me.Design_Lift3_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift3_Bar.Size = New System.Drawing.Size(193, 17)
        Me.Design_Lift3_Bar.TabIndex = 27
        Me.Design_Lift3_Bar.TabStop = True
        '
        'Design_Lift2_Bar
        '
        Me.Design_Lift2_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift2_Bar.LargeChange = 25
        Me.Design_Lift2_Bar.Location = New System.Drawing.Point(8, 48)
        Me.Design_Lift2_Bar.Maximum = 1024
        Me.Design_Lift2_Bar.Minimum = -1000
        Me.Design_Lift2_Bar.Name = "Design_Lift2_Bar"
        Me.Design_Lift2_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift2_Bar.Size = New System.Drawing.Size(193, 17)
        Me.Design_Lift2_Bar.TabIndex = 25
        Me.Design_Lift2_Bar.TabStop = True
        '
        'Design_Lift1_Bar
        '
        Me.Design_Lift1_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift1_Bar.LargeChange = 25
        Me.Design_Lift1_Bar.Location = New System.Drawing.Point(8, 24)
        Me.Design_Lift1_Bar.Maximum = 1024
        Me.Design_Lift1_Bar.Minimum = -1000
        Me.Design_Lift1_Bar.Name = "Design_Lift1_Bar"
        Me.Design_Lift1_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift1_Bar.Size = New System.Drawing.Size(193, 17)
        Me.Design_Lift1_Bar.TabIndex = 23
        Me.Design_Lift1_Bar.TabStop = True
        '
        'Design_Lift3
        '
        Me.Design_Lift3.BackColor = System.Drawing.SystemColors.Control
        Me.Design_Lift3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Design_Lift3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Design_Lift3.Location = New System.Drawing.Point(208, 72)
        Me.Design_Lift3.Name = "Design_Lift3"
        Me.Design_Lift3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift3.Size = New System.Drawing.Size(38, 17)
        Me.Design_Lift3.TabIndex = 28
        Me.Design_Lift3.Text = "-0.000"
        Me.Design_Lift3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Design_Lift2
        '
        Me.Design_Lift2.BackColor = System.Drawing.SystemColors.Control
        Me.Design_Lift2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Design_Lift2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Design_Lift2.Location = New System.Drawing.Point(208, 48)
        Me.Design_Lift2.Name = "Design_Lift2"
        Me.Design_Lift2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift2.Size = New System.Drawing.Size(38, 17)
        Me.Design_Lift2.TabIndex = 26
        Me.Design_Lift2.Text = "-0.000"
        Me.Design_Lift2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Design_Lift1
        '
        Me.Design_Lift1.BackColor = System.Drawing.SystemColors.Control
        Me.Design_Lift1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Design_Lift1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Design_Lift1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Design_Lift1.Location = New System.Drawing.Point(208, 24)
        Me.Design_Lift1.Name = "Design_Lift1"
        Me.Design_Lift1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Design_Lift1.Size = New System.Drawing.Size(38, 17)
        Me.Design_Lift1.TabIndex = 24
        Me.Design_Lift1.Text = "-0.000"
        Me.Design_Lift1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.NACA747)
        Me.Frame2.Controls.Add(Me.NACA67)
        Me.Frame2.Controls.Add(Me.NACA67A)
        Me.Frame2.Controls.Add(Me.NACA66)
        Me.Frame2.Controls.Add(Me.NACA65A)
        Me.Frame2.Controls.Add(Me.NACA65)
        Me.Frame2.Controls.Add(Me.NACA64A)
        Me.Frame2.Controls.Add(Me.NACA64)
        Me.Frame2.Controls.Add(Me.NACA63A)
        Me.Frame2.Controls.Add(Me.NACA63)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 24)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(105, 241)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Airfoil Designation"
        '
        'NACA747
        '
        Me.NACA747.BackColor = System.Drawing.SystemColors.Control
        Me.NACA747.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA747.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA747.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA747.Location = New System.Drawing.Point(8, 213)
        Me.NACA747.Name = "NACA747"
        Me.NACA747.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA747.Size = New System.Drawing.Size(65, 17)
        Me.NACA747.TabIndex = 21
        Me.NACA747.TabStop = True
        Me.NACA747.Text = "747A015"
        Me.NACA747.UseVisualStyleBackColor = False
        '
        'NACA67
        '
        Me.NACA67.BackColor = System.Drawing.SystemColors.Control
        Me.NACA67.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA67.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA67.Location = New System.Drawing.Point(8, 190)
        Me.NACA67.Name = "NACA67"
        Me.NACA67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA67.Size = New System.Drawing.Size(65, 17)
        Me.NACA67.TabIndex = 20
        Me.NACA67.TabStop = True
        Me.NACA67.Text = "67-015"
        Me.NACA67.UseVisualStyleBackColor = False
        '
        'NACA67A
        '
        Me.NACA67A.BackColor = System.Drawing.SystemColors.Control
        Me.NACA67A.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA67A.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA67A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA67A.Location = New System.Drawing.Point(72, 190)
        Me.NACA67A.Name = "NACA67A"
        Me.NACA67A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA67A.Size = New System.Drawing.Size(30, 17)
        Me.NACA67A.TabIndex = 20
        Me.NACA67A.Text = "A"
        Me.NACA67A.UseVisualStyleBackColor = False
        '
        'NACA66
        '
        Me.NACA66.BackColor = System.Drawing.SystemColors.Control
        Me.NACA66.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA66.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA66.Location = New System.Drawing.Point(8, 167)
        Me.NACA66.Name = "NACA66"
        Me.NACA66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA66.Size = New System.Drawing.Size(65, 17)
        Me.NACA66.TabIndex = 19
        Me.NACA66.TabStop = True
        Me.NACA66.Text = "66-"
        Me.NACA66.UseVisualStyleBackColor = False
        '
        'NACA65A
        '
        Me.NACA65A.BackColor = System.Drawing.SystemColors.Control
        Me.NACA65A.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA65A.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA65A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA65A.Location = New System.Drawing.Point(8, 144)
        Me.NACA65A.Name = "NACA65A"
        Me.NACA65A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA65A.Size = New System.Drawing.Size(65, 17)
        Me.NACA65A.TabIndex = 18
        Me.NACA65A.TabStop = True
        Me.NACA65A.Text = "65A-"
        Me.NACA65A.UseVisualStyleBackColor = False
        '
        'NACA65
        '
        Me.NACA65.BackColor = System.Drawing.SystemColors.Control
        Me.NACA65.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA65.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA65.Location = New System.Drawing.Point(8, 122)
        Me.NACA65.Name = "NACA65"
        Me.NACA65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA65.Size = New System.Drawing.Size(65, 17)
        Me.NACA65.TabIndex = 17
        Me.NACA65.TabStop = True
        Me.NACA65.Text = "65-"
        Me.NACA65.UseVisualStyleBackColor = False
        '
        'NACA64A
        '
        Me.NACA64A.BackColor = System.Drawing.SystemColors.Control
        Me.NACA64A.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA64A.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA64A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA64A.Location = New System.Drawing.Point(8, 99)
        Me.NACA64A.Name = "NACA64A"
        Me.NACA64A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA64A.Size = New System.Drawing.Size(65, 17)
        Me.NACA64A.TabIndex = 16
        Me.NACA64A.TabStop = True
        Me.NACA64A.Text = "64A-"
        Me.NACA64A.UseVisualStyleBackColor = False
        '
        'NACA64
        '
        Me.NACA64.BackColor = System.Drawing.SystemColors.Control
        Me.NACA64.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA64.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA64.Location = New System.Drawing.Point(8, 76)
        Me.NACA64.Name = "NACA64"
        Me.NACA64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA64.Size = New System.Drawing.Size(65, 17)
        Me.NACA64.TabIndex = 15
        Me.NACA64.TabStop = True
        Me.NACA64.Text = "64-"
        Me.NACA64.UseVisualStyleBackColor = False
        '
        'NACA63A
        '
        Me.NACA63A.BackColor = System.Drawing.SystemColors.Control
        Me.NACA63A.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA63A.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA63A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA63A.Location = New System.Drawing.Point(8, 54)
        Me.NACA63A.Name = "NACA63A"
        Me.NACA63A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA63A.Size = New System.Drawing.Size(65, 17)
        Me.NACA63A.TabIndex = 14
        Me.NACA63A.TabStop = True
        Me.NACA63A.Text = "63A-"
        Me.NACA63A.UseVisualStyleBackColor = False
        '
        'NACA63
        '
        Me.NACA63.BackColor = System.Drawing.SystemColors.Control
        Me.NACA63.Checked = True
        Me.NACA63.Cursor = System.Windows.Forms.Cursors.Default
        Me.NACA63.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NACA63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.NACA63.Location = New System.Drawing.Point(8, 32)
        Me.NACA63.Name = "NACA63"
        Me.NACA63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NACA63.Size = New System.Drawing.Size(65, 17)
        Me.NACA63.TabIndex = 13
        Me.NACA63.TabStop = True
        Me.NACA63.Text = "63-"
        Me.NACA63.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Theodorsen)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(120, 216)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(497, 49)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Theodorsen Mean Line Theory"
        '
        'Theodorsen
        '
        Me.Theodorsen.Location = New System.Drawing.Point(11, 18)
        Me.Theodorsen.Name = "Theodorsen"
        Me.Theodorsen.Size = New System.Drawing.Size(478, 22)
        Me.Theodorsen.TabIndex = 1
        Me.Theodorsen.Text = "'Ideal' Lift Coefficient:  0.000   'Ideal' Pitch Moment: 0.000   Angle of Zero Lif" & _
    "t: 0.000"
        Me.Theodorsen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Thickness_Bar
        '
        Me.Thickness_Bar.Cursor = System.Windows.Forms.Cursors.Default
        Me.Thickness_Bar.Location = New System.Drawing.Point(216, 56)
        Me.Thickness_Bar.Maximum = 219
        Me.Thickness_Bar.Minimum = 60
        Me.Thickness_Bar.Name = "Thickness_Bar"
        Me.Thickness_Bar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Thickness_Bar.Size = New System.Drawing.Size(281, 17)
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
        Me.Name_Label.Location = New System.Drawing.Point(128, 32)
        Me.Name_Label.Name = "Name_Label"
        Me.Name_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Name_Label.Size = New System.Drawing.Size(497, 17)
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
        Me.Thickness.Location = New System.Drawing.Point(134, 80)
        Me.Thickness.Name = "Thickness"
        Me.Thickness.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Thickness.Size = New System.Drawing.Size(475, 17)
        Me.Thickness.TabIndex = 3
        Me.Thickness.Text = "Maximum thickness: 00.0 Percent Of Chord"
        Me.Thickness.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmNACAGenerate6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(625, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.UpdateCalcs)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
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
        Me.Name = "frmNACAGenerate6"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NACA Airfoil Generator"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents Theodorsen As System.Windows.Forms.Label
#End Region 

    Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click

        ' Ver 4.0 -- Enable Picture to AeroFoil
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage

        Call ShellExecute(0, vbNullString, "HelpNaca6.htm", vbNullString, Current_Directory & "Help\", 1)

    End Sub

End Class
