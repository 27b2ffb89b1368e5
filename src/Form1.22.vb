' Builds a fixed-width text report of the analysis results for the section selected by Airfoil and
' shows it in the results dialog. One Click handler reads shared arrays indexed by point and by
' Airfoil. The menu options that are checked (wing, constant lift, viscous, Karman-Tsien, Reynolds
' number) choose its header lines and table columns. It then appends one row per angle of attack
' from 0 to Num_Alpha. The text passes through the clipboard into the dialog's text box, and after
' the modal dialog closes the form redraws and clears the clipboard.
Option Strict Off
Option Explicit On
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

#End Region

	Public Sub mnuViewResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewResults.Click
		Dim Report_Line As String
		Dim Cell As String
		Dim Report As String
		Dim i As Integer
		Dim k As Integer
		Dim m As Double
		
		' Any runtime error below, including a negative Space argument when a formatted cell is
		' wider than its column, jumps to the message at the end and the dialog is not shown.
		On Error GoTo ErrorHandler
		
		' Printing from the results window is enabled if any one of the three registration flags
		' is set.
		If FullRegistrationFlag Or StudentRegistrationFlag Or LimitedRegistrationFlag Then
			frmResults.mnuPrint.Enabled = True
		Else
			frmResults.mnuPrint.Enabled = False
		End If
		' With no profile points loaded there is nothing to report, so the handler leaves before
		' touching the clipboard or the dialog.
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Refresh()
		frmResults.Top = Top + 20
		frmResults.Left = Left + 20
		frmResults.Height = Height - 60
		' Width is 8.5/11 of the height, giving the dialog the proportions of a portrait page.
		frmResults.Width = CInt(8.5 * Height / 11)
		My.Computer.Clipboard.Clear()

		If mnuWing.Checked = True Then
			Report_Line = ""
			If Airfoil = 0 Then
				Report_Line = Report_Line & Space(2) & "Root: "
			ElseIf Airfoil = 1 Then 
				Report_Line = Report_Line & Space(2) & "MAC: "
			Else
				Report_Line = Report_Line & Space(2) & "Tip: "
			End If
			' Chord values are in feet and are also shown in metres using 0.3048 m per ft.
			Report_Line = Report_Line & Header(Airfoil) & " Chord: " & FormatNumber(Chord(Airfoil), 2) & " ft " & FormatNumber(0.3048 * Chord(Airfoil), 2) & " m" & vbCrLf
			' Maximum speed comes from MaxSpeed, while minimum speed is read from the root column
			' (index 0) at the last angle, Num_Alpha, whatever section is selected.
			Report_Line = Report_Line & vbCrLf & Space(2) & "Gross Weight: " & FormatNumber(CStr(GrossWeight), 0) & " lbs  " & FormatNumber(CStr(0.45359237 * GrossWeight), 0) & " kg" & vbCrLf & _
				Space(2) & "Wing Span: " & FormatNumber(CStr(WingSpan), 2) & " ft  " & FormatNumber(CStr(0.3048 * WingSpan), 2) & " m" & vbCrLf & _
				Space(2) & "Max Speed: " & FormatNumber(MaxSpeed * 3600# / 5280#, 1) & " mph  " & FormatNumber(MaxSpeed, 1) & " ft/sec " & FormatNumber(MaxSpeed * 0.3048, 1) & " m/sec" & vbCrLf & _
				Space(2) & "Min Speed: " & FormatNumber(Free_Stream(Num_Alpha, 0) * 3600# / 5280#, 1) & " mph  " & FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec " & FormatNumber(Free_Stream(Num_Alpha, 0) * 0.3048, 1) & " m/sec" & vbCrLf & vbCrLf
		ElseIf mnuConstantLift.Checked = True Then 
			Report_Line = vbCrLf & Space(2) & Header(Airfoil) & " Chord: " & FormatNumber(Chord(Airfoil), 2) & " ft " & FormatNumber(0.3048 * Chord(Airfoil), 2) & " m" & vbCrLf
			' In constant-lift mode the speed varies with angle, so the first and last points of
			' the selected section give the maximum and minimum speeds.
			Report_Line = Report_Line & Space(2) & "Max Speed: " & FormatNumber(Free_Stream(0, Airfoil) * 3600# / 5280#, 1) & " mph " & FormatNumber(Free_Stream(0, Airfoil), 1) & " ft/sec " & FormatNumber(0.3048 * Free_Stream(0, Airfoil), 1) & " m/sec" & vbCrLf & _
				Space(2) & "Min Speed: " & FormatNumber(Free_Stream(Num_Alpha, Airfoil) * 3600# / 5280#, 1) & " mph " & FormatNumber(Free_Stream(Num_Alpha, Airfoil), 1) & " ft/sec " & FormatNumber(0.3048 * Free_Stream(Num_Alpha, Airfoil), 1) & " m/sec" & vbCrLf & vbCrLf
		Else
			Report_Line = vbCrLf & Space(2) & Header(Airfoil) & vbCrLf & vbCrLf
		End If

		Report_Line = Report_Line & Space(2) & "Angle of Zero Lift: " & FormatNumber(Zero_Lift(Airfoil), 3) & " Degrees"
		If mnuWing.Checked = True Then
			Report_Line = Report_Line & vbCrLf & Space(2)
			If Airfoil = 0 Then 
				' The root's incidence is the negated washout, divided by Degree for display.
				' Other sections report their washout as the difference from the root.
				Report_Line = Report_Line & "Root Incidence: " & FormatNumber(-Washout(Airfoil) / Degree, 2) & " Degrees relative to the fuselage"
			Else
				If Airfoil = 1 Then 
					Report_Line = Report_Line & "MAC Washout: "
				Else
					Report_Line = Report_Line & "Tip Washout: "
				End If
				Report_Line = Report_Line & FormatNumber((Washout(Airfoil) - Washout(0)) / Degree, 2) & " Degrees relative to the Root Chord"

				Report_Line = Report_Line & vbCrLf & Space(2) & "Incidence: " & FormatNumber(-Washout(Airfoil) / Degree, 2) & " Degrees relative to the fuselage"
			End If
			Report_Line = Report_Line & vbCrLf & Space(2) & "(Alpha represents the angle of attack of the fuselage)" & vbCrLf
		End If
		Report = Report_Line & vbCrLf
        
		Report_Line = Space(2) & "Aerodynamic Center: x/c= " & FormatNumber(Cm0_X(Airfoil), 4) & "  y/c= " & FormatNumber(Cm0_Y(Airfoil), 4) & vbCrLf & Space(2) & "Pitch Coefficient about the Aerodynamic Center: " & FormatNumber(Pitch_Mom_0(Airfoil), 3) & vbCrLf
		Report = Report & Report_Line & vbCrLf

		If Roughness <> 0 Or Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Then 
			If Roughness <> 0 Then 
				Report_Line = Space(2) & "Surface roughness factor " & FormatNumber(Roughness, 1)
				Report = Report & Report_Line & vbCrLf
			End If
			If Lower_LaminarTurbulent_Transition < 1 Then 
				Report_Line = Space(2) & "Lower surface forced transition to turbulent flow at " & FormatNumber(Lower_LaminarTurbulent_Transition, 2) & " x/c"
				Report = Report & Report_Line & vbCrLf
			End If
			If Upper_LaminarTurbulent_Transition < 1 Then 
				Report_Line = Space(2) & "Upper surface forced transition to turbulent flow at " & FormatNumber(Upper_LaminarTurbulent_Transition, 2) & " x/c"
				Report = Report & Report_Line & vbCrLf
			End If
			Report = Report & vbCrLf
		End If

		' Reynolds number is printed from point 0 only when both the Reynolds and viscous options
		' are checked.
		If mnuReynoldsNumber.Checked And mnuViscous.Checked Then 
			Report_Line = Space(2) & "Reynolds Number: " & FormatNumber(Reynolds(0, Airfoil), 0)
			Report = Report & Report_Line & vbCrLf & vbCrLf
		End If

		If mnuKarmanTsien.Checked Then 
			If mnuReynoldsNumber.Checked Then 
				' Mach is free-stream speed divided by the square root of a constant times a
				' temperature that falls linearly with MSL. A single value is printed when the
				' Reynolds option is checked; otherwise the range runs from the first to the last
				' point.
				Report_Line = Space(2) & "Mach Number: " & FormatNumber(Free_Stream(0, Airfoil) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
			Else
				Report_Line = Space(2) & "Mach Number Range: " & FormatNumber(Free_Stream(0, Airfoil) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3) & " to " & FormatNumber(Free_Stream(Num_Alpha, Airfoil) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
			End If
			' Scans the points from 0 upward and stops at the first critical-Mach flag by forcing
			' k to Num_Alpha, so the note is added once at most.
			k = -1
			Do While k < Num_Alpha
				k = k + 1
				If Critical_Mach_Flag(k, Airfoil) Then 
					Report_Line = Report_Line & vbCrLf & Space(2) & "* Critical Mach exceeded"
					k = Num_Alpha
				End If
			Loop 
			Report = Report & Report_Line & vbCrLf & vbCrLf
		End If

		' Header labels are spaced to line up with the column widths used for each row below.
		If mnuConstantLift.Checked Or mnuWing.Checked Then 
			Report_Line = Space(8) & "Reynolds" & Space(16) & "Lift" & Space(4) & "Pitch"
		Else
			Report_Line = Space(9) & "Lift" & Space(4) & "Pitch"
		End If
		If mnuViscous.Checked Then 
			Report_Line = Report_Line & Space(3) & "Drag" & Space(4) & "L/D" & Space(3) & "Lower Surface" & Space(2) & "Upper Surface"
		End If
		Report_Line = Report_Line & vbCrLf
		If mnuConstantLift.Checked Or mnuWing.Checked Then 
			Report_Line = Report_Line & Space(2) & "Alpha" & Space(2) & "Number" & Space(2) & "ft/sec" & Space(2) & "m/sec" & Space(2) & "Coef" & Space(4) & "Coef"
		Else
			Report_Line = Report_Line & Space(2) & "Alpha" & Space(2) & "Coef" & Space(4) & "Coef"
		End If
		If mnuViscous.Checked Then 
			Report_Line = Report_Line & Space(4) & "Coef" & Space(3) & "Ratio" & Space(3) & "Turb" & Space(4) & "Sep" & Space(4) & "Turb" & Space(4) & "Sep"
		End If
		Report = Report & Report_Line & vbCrLf
		For i = 0 To Num_Alpha
			Cell = FormatNumber(Alpha(i, Airfoil) / Degree, 2)
			' Each numeric cell is right-aligned by prefixing spaces up to its column width (5, 8
			' or 7 characters).
			Report_Line = Space(2) & Cell.PadLeft(5)
			If mnuConstantLift.Checked Or mnuWing.Checked Then 
				' Scientific format with two decimals, such as 1.23e06, exactly fills the
				' 8-character column.
				Cell = Format(Reynolds(i, Airfoil), "0.00e00")
				Report_Line = Report_Line & Space(8 - Len(Cell)) & Cell
				Cell = FormatNumber(Free_Stream(i, Airfoil), 1)
				Report_Line = Report_Line & Space(8 - Len(Cell)) & Cell
				Cell = FormatNumber(0.3048 * Free_Stream(i, Airfoil), 1)
				Report_Line = Report_Line & Space(7 - Len(Cell)) & Cell
			End If
			Cell = FormatNumber(Lift_Coef(i, Airfoil), 3)
			Report_Line = Report_Line & Space(7 - Len(Cell)) & Cell
			Cell = FormatNumber(Pitch_Mom_25(i, Airfoil), 3)
			Report_Line = Report_Line & Space(8 - Len(Cell)) & Cell
			If mnuViscous.Checked Then 
				Cell = FormatNumber(Drag_Coef(i, Airfoil), 4)
				Report_Line = Report_Line & Space(8 - Len(Cell)) & Cell
				Cell = FormatNumber(Lift_Coef(i, Airfoil) / Drag_Coef(i, Airfoil), 1)
				Report_Line = Report_Line & Space(7 - Len(Cell)) & Cell
				' A zero length is printed as 1, the end of the chord. Otherwise the point is
				' found by walking forward along the surface-length array to the first station at
				' or past the length and interpolating linearly in x. Example: X=0.1 and 0.2 at
				' lengths 0.8 and 1.0, target 0.9, chord 1 gives (0.2 - 0.1*0.1/0.2) + 0.5 = 0.65.
				If Lower_Transition_Length(i, Airfoil) = 0 Then 
					m = 1
				Else
					k = 1
					Do While Airfoil_Surface(k, Airfoil) < Lower_Transition_Length(i, Airfoil) 
						k = k + 1
					Loop 
					m = (Air_Foil_Profile_X(k, Airfoil) - (Air_Foil_Profile_X(k, Airfoil) - Air_Foil_Profile_X(k - 1, Airfoil)) * (Airfoil_Surface(k, Airfoil) - Lower_Transition_Length(i, Airfoil)) / (Airfoil_Surface(k, Airfoil) - Airfoil_Surface(k - 1, Airfoil))) / Chord(Airfoil) + 0.5
				End If
				Cell = FormatNumber(m, 4)
				Report_Line = Report_Line & Space(8 - Len(Cell)) & Cell
				If Lower_Separation_Length(i, Airfoil) = 0 Then 
					m = 1
				Else
					k = 1
					Do While Airfoil_Surface(k, Airfoil) < Lower_Separation_Length(i, Airfoil) 
						k = k + 1
					Loop 
					m = (Air_Foil_Profile_X(k, Airfoil) - (Air_Foil_Profile_X(k, Airfoil) - Air_Foil_Profile_X(k - 1, Airfoil)) * (Airfoil_Surface(k, Airfoil) - Lower_Separation_Length(i, Airfoil)) / (Airfoil_Surface(k, Airfoil) - Airfoil_Surface(k - 1, Airfoil))) / Chord(Airfoil) + 0.5
				End If
				Cell = FormatNumber(m, 4)
				Report_Line = Report_Line & Space(7 - Len(Cell)) & Cell
				' Upper-surface lengths are searched backward from the last station,
				' 2*Foil_Data_Count-1. A length equal to that station's full surface length is
				' printed as 1.
				If Upper_Transition_Length(i, Airfoil) = Airfoil_Surface(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) Then 
					m = 1
				Else
					k = 2 * Foil_Data_Count(Airfoil) - 1
					Do While Airfoil_Surface(k, Airfoil) > Upper_Transition_Length(i, Airfoil) 
						k = k - 1
					Loop 
					' Interpolates between station k and the next higher station k+1, mirroring
					' the lower-surface formula.
					m = (Air_Foil_Profile_X(k, Airfoil) - (Air_Foil_Profile_X(k, Airfoil) - Air_Foil_Profile_X(k + 1, Airfoil)) * (Airfoil_Surface(k, Airfoil) - Upper_Transition_Length(i, Airfoil)) / (Airfoil_Surface(k, Airfoil) - Airfoil_Surface(k + 1, Airfoil))) / Chord(Airfoil) + 0.5
				End If
				Cell = FormatNumber(m, 4)
				Report_Line = Report_Line & Space(8 - Len(Cell)) & Cell
				If Upper_Separation_Length(i, Airfoil) = Airfoil_Surface(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) Then 
					m = 1
				Else
					k = 2 * Foil_Data_Count(Airfoil) - 1
					Do While Airfoil_Surface(k, Airfoil) > Upper_Separation_Length(i, Airfoil) 
						k = k - 1
					Loop 
					m = (Air_Foil_Profile_X(k, Airfoil) - (Air_Foil_Profile_X(k, Airfoil) - Air_Foil_Profile_X(k + 1, Airfoil)) * (Airfoil_Surface(k, Airfoil) - Upper_Separation_Length(i, Airfoil)) / (Airfoil_Surface(k, Airfoil) - Airfoil_Surface(k + 1, Airfoil))) / Chord(Airfoil) + 0.5
				End If
				Cell = FormatNumber(m, 4)
				Report_Line = Report_Line & Space(7 - Len(Cell)) & Cell
			End If
			' The asterisk matches the critical-Mach note printed above the table.
			If Critical_Mach_Flag(i, Airfoil) Then Report_Line = Report_Line & " *"
			Report = Report & Report_Line & vbCrLf
		Next i
		' The report is placed on the clipboard and read back into the dialog's text box. The
		' clipboard is cleared again once the modal dialog returns.
		My.Computer.Clipboard.SetText(Report)
		frmResults.Text1.Text = My.Computer.Clipboard.GetText
		Refresh()
		Big_Picture.Refresh()
		frmResults.ShowDialog()
		Refresh()
		' Display redraws the main form after the dialog closes.
		Display()
		My.Computer.Clipboard.Clear()
		Exit Sub

ErrorHandler: 
		MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuViewResults_Click subroutine." & vbCrLf & "Please report all errors to support@wingsoft.example")

	End Sub

End Class
