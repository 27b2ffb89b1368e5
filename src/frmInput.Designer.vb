<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInput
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
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents DeleteAll As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents UpdateCalcs As System.Windows.Forms.Button
	Public WithEvents AddLine As System.Windows.Forms.Button
	Public WithEvents DeleteLine As System.Windows.Forms.Button
	Public WithEvents Airfoil_Name As System.Windows.Forms.TextBox
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public WithEvents Air_Foil_File_1 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents airfoil_label As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents X_Coordinate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Y_Coordinate As System.Windows.Forms.DataGridViewTextBoxColumn
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInput))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAll = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.UpdateCalcs = New System.Windows.Forms.Button
        Me.AddLine = New System.Windows.Forms.Button
        Me.DeleteLine = New System.Windows.Forms.Button
        Me.Airfoil_Name = New System.Windows.Forms.TextBox
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.Air_Foil_File_1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.airfoil_label = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.X_Coordinate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Y_Coordinate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MainMenu1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(378, 24)
        Me.MainMenu1.TabIndex = 10
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(48, 20)
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'DeleteAll
        '
        Me.DeleteAll.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteAll.Location = New System.Drawing.Point(248, 241)
        Me.DeleteAll.Name = "DeleteAll"
        Me.DeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteAll.Size = New System.Drawing.Size(121, 25)
        Me.DeleteAll.TabIndex = 9
        Me.DeleteAll.TabStop = False
        Me.DeleteAll.Text = "Delete All"
        Me.DeleteAll.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(248, 273)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(57, 25)
        Me.Cancel.TabIndex = 8
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'UpdateCalcs
        '
        Me.UpdateCalcs.BackColor = System.Drawing.SystemColors.Control
        Me.UpdateCalcs.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpdateCalcs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateCalcs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UpdateCalcs.Location = New System.Drawing.Point(312, 273)
        Me.UpdateCalcs.Name = "UpdateCalcs"
        Me.UpdateCalcs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UpdateCalcs.Size = New System.Drawing.Size(57, 25)
        Me.UpdateCalcs.TabIndex = 7
        Me.UpdateCalcs.Text = "OK"
        Me.UpdateCalcs.UseVisualStyleBackColor = False
        '
        'AddLine
        '
        Me.AddLine.BackColor = System.Drawing.SystemColors.Control
        Me.AddLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.AddLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AddLine.Location = New System.Drawing.Point(8, 241)
        Me.AddLine.Name = "AddLine"
        Me.AddLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AddLine.Size = New System.Drawing.Size(113, 25)
        Me.AddLine.TabIndex = 5
        Me.AddLine.TabStop = False
        Me.AddLine.Text = "Add Coordinates"
        Me.AddLine.UseVisualStyleBackColor = False
        '
        'DeleteLine
        '
        Me.DeleteLine.BackColor = System.Drawing.SystemColors.Control
        Me.DeleteLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.DeleteLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeleteLine.Location = New System.Drawing.Point(128, 241)
        Me.DeleteLine.Name = "DeleteLine"
        Me.DeleteLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DeleteLine.Size = New System.Drawing.Size(113, 25)
        Me.DeleteLine.TabIndex = 4
        Me.DeleteLine.TabStop = False
        Me.DeleteLine.Text = "Delete Coordinates"
        Me.DeleteLine.UseVisualStyleBackColor = False
        '
        'Airfoil_Name
        '
        Me.Airfoil_Name.AcceptsReturn = True
        Me.Airfoil_Name.BackColor = System.Drawing.SystemColors.Window
        Me.Airfoil_Name.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Airfoil_Name.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Airfoil_Name.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Airfoil_Name.Location = New System.Drawing.Point(98, 56)
        Me.Airfoil_Name.MaxLength = 0
        Me.Airfoil_Name.Name = "Airfoil_Name"
        Me.Airfoil_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Airfoil_Name.Size = New System.Drawing.Size(271, 20)
        Me.Airfoil_Name.TabIndex = 2
        Me.Airfoil_Name.TabStop = False
        '
        'Air_Foil_File_1
        '
        Me.Air_Foil_File_1.AcceptsReturn = True
        Me.Air_Foil_File_1.BackColor = System.Drawing.SystemColors.Window
        Me.Air_Foil_File_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Air_Foil_File_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Air_Foil_File_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Air_Foil_File_1.Location = New System.Drawing.Point(98, 32)
        Me.Air_Foil_File_1.MaxLength = 0
        Me.Air_Foil_File_1.Name = "Air_Foil_File_1"
        Me.Air_Foil_File_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Air_Foil_File_1.Size = New System.Drawing.Size(271, 20)
        Me.Air_Foil_File_1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(84, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Airfoil Name "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'airfoil_label
        '
        Me.airfoil_label.BackColor = System.Drawing.SystemColors.Control
        Me.airfoil_label.Cursor = System.Windows.Forms.Cursors.Default
        Me.airfoil_label.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.airfoil_label.ForeColor = System.Drawing.SystemColors.ControlText
        Me.airfoil_label.Location = New System.Drawing.Point(8, 35)
        Me.airfoil_label.Name = "airfoil_label"
        Me.airfoil_label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.airfoil_label.Size = New System.Drawing.Size(84, 20)
        Me.airfoil_label.TabIndex = 1
        Me.airfoil_label.Text = "Airfoil Data File "
        Me.airfoil_label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.X_Coordinate, Me.Y_Coordinate})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView1.Location = New System.Drawing.Point(12, 82)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView1.Size = New System.Drawing.Size(354, 150)
        Me.DataGridView1.TabIndex = 11
        '
        'X_Coordinate
        '
        Me.X_Coordinate.HeaderText = "X - Coordinate"
        Me.X_Coordinate.Name = "X_Coordinate"
        '
        'Y_Coordinate
        '
        Me.Y_Coordinate.HeaderText = "Y - Coordinate"
        Me.Y_Coordinate.Name = "Y_Coordinate"
        '
        'frmInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(378, 306)
        Me.ControlBox = False
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.DeleteAll)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.UpdateCalcs)
        Me.Controls.Add(Me.AddLine)
        Me.Controls.Add(Me.DeleteLine)
        Me.Controls.Add(Me.Airfoil_Name)
        Me.Controls.Add(Me.Air_Foil_File_1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.airfoil_label)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Airfoil Data File"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
