<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ProgressBarControl
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.ProgressBar = New System.Windows.Forms.ProgressBar()
		Me.SuspendLayout()
		'
		'ProgressBar
		'
		Me.ProgressBar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ProgressBar.BackColor = System.Drawing.Color.White
		Me.ProgressBar.Location = New System.Drawing.Point(12, 12)
		Me.ProgressBar.Name = "ProgressBar"
		Me.ProgressBar.Size = New System.Drawing.Size(503, 19)
		Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
		Me.ProgressBar.TabIndex = 0
		'
		'ProgressBarControl
		'
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.ClientSize = New System.Drawing.Size(527, 44)
		Me.ControlBox = False
		Me.Controls.Add(Me.ProgressBar)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Name = "ProgressBarControl"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
