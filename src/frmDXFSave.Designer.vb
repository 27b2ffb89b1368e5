<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDXFSave
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(Disposing As Boolean)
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
	Public WithEvents X_Coordinate As System.Windows.Forms.TextBox
	Public WithEvents Y_Coordinate As System.Windows.Forms.TextBox
	Public WithEvents Z_Coordinate As System.Windows.Forms.TextBox
	Public WithEvents Chord_Length As System.Windows.Forms.TextBox
	Public WithEvents ContinuousPolyLineFormat As System.Windows.Forms.RadioButton
	Public WithEvents LineFormat As System.Windows.Forms.RadioButton
	Public WithEvents AcDb2dPolyLineFormat As System.Windows.Forms.RadioButton
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents AirfoilSaveDXF As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDXFSave))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.X_Coordinate = New System.Windows.Forms.TextBox()
        Me.Y_Coordinate = New System.Windows.Forms.TextBox()
        Me.Z_Coordinate = New System.Windows.Forms.TextBox()
        Me.Chord_Length = New System.Windows.Forms.TextBox()
        Me.ContinuousPolyLineFormat = New System.Windows.Forms.RadioButton()
        Me.LineFormat = New System.Windows.Forms.RadioButton()
        Me.AcDb2dPolyLineFormat = New System.Windows.Forms.RadioButton()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.AirfoilSaveDXF = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(235, 24)
        Me.MainMenu1.TabIndex = 13
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'X_Coordinate
        '
        Me.X_Coordinate.AcceptsReturn = True
        Me.X_Coordinate.BackColor = System.Drawing.SystemColors.Window
        Me.X_Coordinate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.X_Coordinate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X_Coordinate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.X_Coordinate.Location = New System.Drawing.Point(8, 176)
        Me.X_Coordinate.MaxLength = 0
        Me.X_Coordinate.Name = "X_Coordinate"
        Me.X_Coordinate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.X_Coordinate.Size = New System.Drawing.Size(57, 20)
        Me.X_Coordinate.TabIndex = 7
        Me.X_Coordinate.Text = "0.0"
        '
        'Y_Coordinate
        '
        Me.Y_Coordinate.AcceptsReturn = True
        Me.Y_Coordinate.BackColor = System.Drawing.SystemColors.Window
        Me.Y_Coordinate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Y_Coordinate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Y_Coordinate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Y_Coordinate.Location = New System.Drawing.Point(88, 176)
        Me.Y_Coordinate.MaxLength = 0
        Me.Y_Coordinate.Name = "Y_Coordinate"
        Me.Y_Coordinate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Y_Coordinate.Size = New System.Drawing.Size(57, 20)
        Me.Y_Coordinate.TabIndex = 6
        Me.Y_Coordinate.Text = "0.0"
        '
        'Z_Coordinate
        '
        Me.Z_Coordinate.AcceptsReturn = True
        Me.Z_Coordinate.BackColor = System.Drawing.SystemColors.Window
        Me.Z_Coordinate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Z_Coordinate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Z_Coordinate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Z_Coordinate.Location = New System.Drawing.Point(168, 176)
        Me.Z_Coordinate.MaxLength = 0
        Me.Z_Coordinate.Name = "Z_Coordinate"
        Me.Z_Coordinate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Z_Coordinate.Size = New System.Drawing.Size(57, 20)
        Me.Z_Coordinate.TabIndex = 5
        Me.Z_Coordinate.Text = "0.0"
        '
        'Chord_Length
        '
        Me.Chord_Length.AcceptsReturn = True
        Me.Chord_Length.BackColor = System.Drawing.SystemColors.Window
        Me.Chord_Length.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Chord_Length.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chord_Length.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Chord_Length.Location = New System.Drawing.Point(88, 120)
        Me.Chord_Length.MaxLength = 0
        Me.Chord_Length.Name = "Chord_Length"
        Me.Chord_Length.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chord_Length.Size = New System.Drawing.Size(57, 20)
        Me.Chord_Length.TabIndex = 4
        Me.Chord_Length.Text = "1.0"
        '
        'ContinuousPolyLineFormat
        '
        Me.ContinuousPolyLineFormat.BackColor = System.Drawing.SystemColors.Control
        Me.ContinuousPolyLineFormat.Checked = True
        Me.ContinuousPolyLineFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.ContinuousPolyLineFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContinuousPolyLineFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ContinuousPolyLineFormat.Location = New System.Drawing.Point(8, 32)
        Me.ContinuousPolyLineFormat.Name = "ContinuousPolyLineFormat"
        Me.ContinuousPolyLineFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ContinuousPolyLineFormat.Size = New System.Drawing.Size(129, 17)
        Me.ContinuousPolyLineFormat.TabIndex = 3
        Me.ContinuousPolyLineFormat.TabStop = True
        Me.ContinuousPolyLineFormat.Text = "Continuous Polyline"
        Me.ContinuousPolyLineFormat.UseVisualStyleBackColor = False
        '
        'LineFormat
        '
        Me.LineFormat.BackColor = System.Drawing.SystemColors.Control
        Me.LineFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LineFormat.Location = New System.Drawing.Point(8, 80)
        Me.LineFormat.Name = "LineFormat"
        Me.LineFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LineFormat.Size = New System.Drawing.Size(73, 17)
        Me.LineFormat.TabIndex = 2
        Me.LineFormat.TabStop = True
        Me.LineFormat.Text = "Line"
        Me.LineFormat.UseVisualStyleBackColor = False
        '
        'AcDb2dPolyLineFormat
        '
        Me.AcDb2dPolyLineFormat.BackColor = System.Drawing.SystemColors.Control
        Me.AcDb2dPolyLineFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.AcDb2dPolyLineFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcDb2dPolyLineFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AcDb2dPolyLineFormat.Location = New System.Drawing.Point(8, 56)
        Me.AcDb2dPolyLineFormat.Name = "AcDb2dPolyLineFormat"
        Me.AcDb2dPolyLineFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AcDb2dPolyLineFormat.Size = New System.Drawing.Size(105, 17)
        Me.AcDb2dPolyLineFormat.TabIndex = 1
        Me.AcDb2dPolyLineFormat.TabStop = True
        Me.AcDb2dPolyLineFormat.Text = "2dPolyline"
        Me.AcDb2dPolyLineFormat.UseVisualStyleBackColor = False
        '
        'AirfoilSaveDXF
        '
        Me.AirfoilSaveDXF.BackColor = System.Drawing.SystemColors.Control
        Me.AirfoilSaveDXF.Cursor = System.Windows.Forms.Cursors.Default
        Me.AirfoilSaveDXF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AirfoilSaveDXF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AirfoilSaveDXF.Location = New System.Drawing.Point(160, 24)
        Me.AirfoilSaveDXF.Name = "AirfoilSaveDXF"
        Me.AirfoilSaveDXF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AirfoilSaveDXF.Size = New System.Drawing.Size(65, 25)
        Me.AirfoilSaveDXF.TabIndex = 0
        Me.AirfoilSaveDXF.Text = "save"
        Me.AirfoilSaveDXF.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(233, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Location coordinates of the leading edge"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(2, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "x-coordinate"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(81, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(74, 17)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "y-coordinate"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(161, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "z-coordinate"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(80, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "chord length "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmDXFSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(235, 219)
        Me.Controls.Add(Me.X_Coordinate)
        Me.Controls.Add(Me.Y_Coordinate)
        Me.Controls.Add(Me.Z_Coordinate)
        Me.Controls.Add(Me.Chord_Length)
        Me.Controls.Add(Me.ContinuousPolyLineFormat)
        Me.Controls.Add(Me.LineFormat)
        Me.Controls.Add(Me.AcDb2dPolyLineFormat)
        Me.Controls.Add(Me.AirfoilSaveDXF)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDXFSave"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Drawing Interchange Format"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
