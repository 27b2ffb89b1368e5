' Edits three shared values, surface roughness and the upper and lower laminar-turbulent
' transition Xc, through scroll bars paired with clickable labels. Loading copies the values onto
' the bars as scaled integers, roughness times 100 and transitions times 1000, and onto the labels
' as rounded text. Scrolling or typing a value changes only the label text. Only the update button
' writes the label texts back to the shared values and sets Recalculation_Flag to True; cancel
' sets it to False and saves nothing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmSurfaceConditions
	Inherits System.Windows.Forms.Form

	Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
		' Opens the surface help page with the shell, from the Help folder under
		' Current_Directory.
		Call ShellExecute(0, Nothing, "HelpSurface.htm", Nothing, Current_Directory & "Help\", 1)
	End Sub
	Private Sub frmSurfaceConditions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' Any error, such as a scaled value beyond a bar's range, ends loading early, and later
		' controls keep their design values.
		On Error GoTo ErrHandler
		Me.Top = (My.Forms.Form1.Top + 20)
		Me.Left = (My.Forms.Form1.Left + 20)
		' A roughness of 1.25 becomes bar position 125.
		Roughness_Bar.Value = CInt(Roughness * 100)
		Roughness_Label.Text = FormatNumber(Roughness, 2)
		Lower_Transition_Bar.Value = CInt(1000 * Lower_LaminarTurbulent_Transition)
		Lower_Surface_Transition.Text = FormatNumber(Lower_LaminarTurbulent_Transition, 3)
		Upper_Transition_Bar.Value = CInt(1000 * Upper_LaminarTurbulent_Transition)
		Upper_Surface_Transition.Text = FormatNumber(Upper_LaminarTurbulent_Transition, 3)
		Exit Sub
ErrHandler: 
		Exit Sub

	End Sub


	Private Sub Roughness_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Roughness_Bar.Scroll
		On Error GoTo ErrHandler
		Roughness_Label.Text = FormatNumber(eventArgs.NewValue / 100, 2)
		Exit Sub
ErrHandler: 
		Exit Sub

	End Sub

	Private Sub Roughness_Label_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Roughness_Label.Click
		Dim rough As Double
		On Error GoTo ErrHandler
		' A non-numeric entry makes CDbl raise, so the handler exits with nothing changed.
		rough = CDbl(InputBox("Surface Roughness"))
		If (rough >= 0) And (rough <= 6) Then
			Roughness_Bar.Value = CInt(rough * 100)
			Roughness_Label.Text = FormatNumber(rough, 2)
		Else
			MsgBox("The allowable range is between" & vbCrLf & "0 and 6.")
		End If
		Exit Sub
ErrHandler: 
		Exit Sub

	End Sub


	Private Sub Upper_Transition_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Upper_Transition_Bar.Scroll
		On Error GoTo ErrHandler
		' A bar position of 450 shows as 0.450.
		Upper_Surface_Transition.Text = FormatNumber(eventArgs.NewValue / 1000, 3)
		Exit Sub
ErrHandler: 
		Exit Sub

	End Sub

	Private Sub Upper_Surface_Transition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Upper_Surface_Transition.Click
		Dim u_trans As Double
		On Error GoTo ErrHandler
		u_trans = CDbl(InputBox("Upper Transition Xc"))
		If (u_trans >= 0) And (u_trans <= 1) Then
			Upper_Transition_Bar.Value = CInt(u_trans * 1000)
			Upper_Surface_Transition.Text = FormatNumber(u_trans, 3)
		Else
			MsgBox("The allowable range is between" & vbCrLf & "0 and 1.")
		End If
		Exit Sub
ErrHandler: 
		Exit Sub

	End Sub

	Private Sub Lower_Transition_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Lower_Transition_Bar.Scroll
		On Error GoTo ErrHandler
		Lower_Surface_Transition.Text = FormatNumber(eventArgs.NewValue / 1000, 3)
		Exit Sub
ErrHandler: 
		Exit Sub

	End Sub

	Private Sub Lower_Surface_Transition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lower_Surface_Transition.Click
		Dim l_trans As Double
		On Error GoTo ErrHandler
		l_trans = CDbl(InputBox("Lower Transition Xc"))
		If (l_trans >= 0) And (l_trans <= 1) Then
			Lower_Transition_Bar.Value = CInt(l_trans * 1000)
			Lower_Surface_Transition.Text = FormatNumber(l_trans, 3)
		Else
			MsgBox("The allowable range is between" & vbCrLf & "0 and 1.")
		End If
		Exit Sub
ErrHandler: 
		Exit Sub

	End Sub


	Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
		Recalculation_Flag = True
		' The saved values come from the label text, not the bar, so they carry the label's
		' rounding: a typed 0.12345 shows as 0.123 and is saved as 0.123.
		Upper_LaminarTurbulent_Transition = CDbl(Upper_Surface_Transition.Text)
		Lower_LaminarTurbulent_Transition = CDbl(Lower_Surface_Transition.Text)
		Roughness = CDbl(Roughness_Label.Text)
		Me.Close()

	End Sub

	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		' The shared values are left as they were when the form opened.
		Recalculation_Flag = False
		Me.Close()

	End Sub
End Class
