' Runs the airfoil analysis for the form and stores the results in form-level arrays indexed by
' point, angle of attack and airfoil. Calculate either reruns every airfoil after Initialize or
' clears and reruns only the selected Airfoil, and then refreshes the plot and display.
' Calculate_Airfoil takes one airfoil through these steps in order: panels, the inviscid matrix,
' viscous transition lengths, the inviscid and optional viscous solution at each angle,
' Karman-Tsien corrections, then zero lift, aerodynamic center and the lift correction.
' Calculate_Smooth is a separate path that solves the panel system at each angle and stores Gamma.
' Each routine passes any runtime error to SaveAllParametersOnError.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' When Recalculate_All_Flag is set, all Num_Airfoil airfoils are recomputed. Otherwise only
	''' the current Airfoil is cleared and recomputed. Recalculation_Flag is cleared only when the
	''' whole routine finishes without an error.
	''' </summary>
	Private Sub Calculate()

		On Error GoTo Calculate_Error

		Dim AF As Integer
		Dim How_Many_Airfoils As Integer
		Dim J As Integer
		Dim Mode As String

		If mnuInviscid.Checked Then
			Mode = "Inviscid"
		Else
			Mode = "Viscous"

		End If

		BlankDisplay()
		ProgressBarControl.ProgressBar.Value = 0

		ProgressBarControl.Visible = True
		UpdateProgress(Mode, 1, Num_Alpha + 1)

		If Recalculate_All_Flag Then
			Initialize()
			How_Many_Airfoils = Num_Airfoil
			For AF = 0 To How_Many_Airfoils - 1
				Calculate_Airfoil(AF)
				ProgressBarControl.ProgressBar.Value = 0
			Next AF
			Recalculate_All_Flag = False
		Else
			' Clears the current airfoil's results for every angle index from 0 to Num_Alpha,
			' including point slots 1 to 501 of pressure and velocity, so no value from the
			' previous run is left in those slots.
			For J = 0 To Num_Alpha
				Lift_Coef(J, Airfoil) = 0#
				Drag_Coef(J, Airfoil) = 0#
				Upper_Separation_Length(J, Airfoil) = 0#
				Lower_Separation_Length(J, Airfoil) = 0#
				Upper_Transition_Length(J, Airfoil) = 0#
				Lower_Transition_Length(J, Airfoil) = 0#

				For AF = 1 To 501
					Press_Coef(AF, J, Airfoil) = 0#
					Velocity(AF, J, Airfoil) = 0#
				Next AF
			Next J

			' The extra parentheses pass a copy of Airfoil, so the ByRef parameter of
			' Calculate_Airfoil cannot change the selected airfoil.
			Calculate_Airfoil((Airfoil))
		End If

		ProgressBarControl.Visible = False

		' Refresh the Plot
		Big_Picture.Refresh()

		Max_Display()

		If mnuGraphBoundary.Checked And mnuViscous.Checked = False Then mnuGraphVelocity_Click(mnuGraphVelocity, New System.EventArgs())


		Display()

		Recalculation_Flag = False
		Exit Sub

Calculate_Error:
		SaveAllParametersOnError("Calculate")

	End Sub
	''' <summary>
	''' Each right-hand side entry from 1 to Foil_Data_Count-1 is the sine of the panel angle minus
	''' the angle of attack, and the last three rows are zero. If the decomposition fails, a message
	''' is shown and the later angles are not computed. Otherwise Ga(1..N) is copied into Gamma
	''' before Velocity_Pressure runs.
	''' </summary>
	Private Sub Calculate_Smooth()

		Dim AF, J As Integer
		Dim MatrixError As Integer

		On Error GoTo Calculate_Smooth_Error

		Panel_Setup(Airfoil)

		' A panel setup failure is recorded by setting the airfoil's Foil_Data_Count to zero, and
		' no solution is attempted.
		If ErrorFlag Then
			Foil_Data_Count(Airfoil) = 0
			Exit Sub
		End If

		Matrix_Setup(Airfoil)

		For AF = 0 To Num_Alpha
			For J = 1 To Foil_Data_Count(Airfoil) - 1
				RHS(J) = Math.Sin(Theta(J, Airfoil) - Alpha(AF, Airfoil))
			Next J
			RHS(Foil_Data_Count(Airfoil)) = 0#
			RHS(Foil_Data_Count(Airfoil) + 1) = 0#
			RHS(Foil_Data_Count(Airfoil) + 2) = 0#

			LUDecomposition(Foil_Data_Count(Airfoil) + 2, MatrixError)

			If MatrixError = 1 Then
				MsgBox("There is an error in the LUDecomposition routine." & vbCrLf & "  No solution is possible.")
				Exit Sub
			End If

			For J = 1 To Foil_Data_Count(Airfoil)
				Gamma(J, AF, Airfoil) = Ga(J)
			Next J

			Velocity_Pressure(AF, Airfoil)
		Next AF

		Exit Sub

Calculate_Smooth_Error:
		SaveAllParametersOnError("Calculate_Smooth")

	End Sub
	''' <summary>
	''' J is the airfoil index. The menu caption is updated only for indices 0 to 2.
	''' </summary>
	Private Sub Calculate_Airfoil(ByRef J As Integer)
		Dim AF As Integer
		Dim Mode, ErrorMessage As String
		Dim Terminate_Flag As Boolean

		On Error GoTo Calculate_Airfoil_Error

		Dim count As Integer

		If mnuInviscid.Checked Then
			Mode = "Inviscid"
		Else
			Mode = "Viscous"
		End If

		If J = 0 Then
			mnuAirfoil_1.Text = "Airfoil 1 - " & Header(J)
		ElseIf J = 1 Then
			mnuAirfoil_2.Text = "Airfoil 2 - " & Header(J)
		ElseIf J = 2 Then
			mnuAirfoil_3.Text = "Airfoil 3 - " & Header(J)
		End If
		' Set up the panels
		Panel_Setup(J)


		If ErrorFlag Then
			Foil_Data_Count(J) = 0
			Exit Sub
		End If

		' Set up the inviscid matrix
		Matrix_Setup(J)

		' Viscous calculation
		If mnuViscous.Checked Then
			' Determine the location of the laminar/turbulent transition points

			If Lower_LaminarTurbulent_Transition = 1 Then
				Lower_LaminarTurbulent_Transition_Length(J) = 0
			Else
				' Walks upward from point 2 until the profile x drops to or below
				' Chord*(transition-0.5), then interpolates the surface length linearly against
				' the previous point. Example: x values 0.1 and -0.3 with surface lengths 0.5 and
				' 0.9 and a threshold of -0.2 give 0.9 - 0.4*(-0.1)/(-0.4) = 0.8.
				count = 2
				Do While Air_Foil_Profile_X(count, J) > Chord(J) * (Lower_LaminarTurbulent_Transition - 0.5)
					count = count + 1
				Loop
				Lower_LaminarTurbulent_Transition_Length(J) = Airfoil_Surface(count, J) - (Airfoil_Surface(count, J) - Airfoil_Surface(count - 1, J)) * (Air_Foil_Profile_X(count, J) - Chord(J) * (Lower_LaminarTurbulent_Transition - 0.5)) / (Air_Foil_Profile_X(count, J) - Air_Foil_Profile_X(count - 1, J))
			End If
			' Mirrors the lower side. A setting of 1 takes the surface length at the last point,
			' 2*Foil_Data_Count-1. Otherwise the walk runs downward from that point and
			' interpolates against the following point.
			If Upper_LaminarTurbulent_Transition = 1 Then
				Upper_LaminarTurbulent_Transition_Length(J) = Airfoil_Surface(2 * Foil_Data_Count(J) - 1, J)
			Else
				count = 2 * Foil_Data_Count(J) - 1
				Do While Air_Foil_Profile_X(count, J) > Chord(J) * (Upper_LaminarTurbulent_Transition - 0.5)
					count = count - 1
				Loop
				Upper_LaminarTurbulent_Transition_Length(J) = Airfoil_Surface(count, J) - (Airfoil_Surface(count, J) - Airfoil_Surface(count + 1, J)) * (Air_Foil_Profile_X(count, J) - Chord(J) * (Upper_LaminarTurbulent_Transition - 0.5)) / (Air_Foil_Profile_X(count, J) - Air_Foil_Profile_X(count + 1, J))
			End If
		End If

		' Calculate for each Angle of Attack
		For AF = 0 To Num_Alpha
			' Update the Progress Bar
			UpdateProgress(Mode, AF + 1, Num_Alpha + 1)

			' Set up the critical mach flag for later use in compressibility
			Critical_Mach_Flag(AF, J) = False

			' Do the Inviscid case
			Inviscid(AF, J)

			' Viscous flow calculations
			If mnuViscous.Checked Then Viscous(AF, J)


		Next AF

		' Compressibility calculations
		If mnuKarmanTsien.Checked And mnuViscous.Checked Then
			' Angles are tried in order until the first one sets Terminate_Flag. That angle and
			' every later one are flagged critical and keep their uncorrected results, while the
			' earlier angles keep their corrections.
			Terminate_Flag = False
			AF = -1
			Do While AF < Num_Alpha And Not Terminate_Flag
				AF = AF + 1
				Calculate_Karman_Tsien_Compressibility(AF, J, Terminate_Flag)
				If Terminate_Flag Then
					ErrorMessage = "Critical Mach exceeded at " & VB.FormatNumber(Alpha(AF, J) / Degree, 2) & " degree Angle of Attack" & vbCrLf & "for Airfoil " & Header(J)
					If AF = 0 Then
						ErrorMessage = ErrorMessage & vbCrLf & "Compressiblity effects are not included at any Angle of Attack."
					Else
						ErrorMessage = ErrorMessage & vbCrLf & "Compressibility effects are included for Angles of Attack" & vbCrLf & "of " & VB.FormatNumber(Alpha(AF - 1, J) / Degree, 2) & " degrees and less.  Compressibility calculations are" & vbCrLf & "terminating and are not included for any Angle of Attack" & vbCrLf & "of " & VB.FormatNumber(Alpha(AF, J) / Degree, 2) & " and above."
					End If
					MsgBox(ErrorMessage)
					Critical_Mach_Flag(AF, J) = True
				End If
			Loop
			Do While AF < Num_Alpha
				AF = AF + 1
				Critical_Mach_Flag(AF, J) = True
			Loop
		End If

		' Calculate the zero lift point for the airfoil
		Calculated_Zero_Lift(J)

		' Calculated Aerodynamic Center
		Aerodynamic_Center(J)

		' Adjust the Lift_Coef, Press_Coef and Pitch_Mom_25 for Pitch Moment
		' This was a step added into the general flow routine but has been
		' moved into the calculation of the coefficients because the reference
		' airfoil angle has changed from 0.0 degrees to the zero lift line
		For AF = 0 To Num_Alpha
			Lift_Pitch_Correction(AF, J)
		Next AF
		Exit Sub

Calculate_Airfoil_Error:
		SaveAllParametersOnError("Calculate_Airfoil")

	End Sub
	''' <summary>
	''' Adds two terms to a nonzero lift coefficient, both based on the angle above zero lift;
	''' Zero_Lift is converted with Degree to match Alpha. The first term is Pi times that angle
	''' times Pitch_Mom_0, and the second is 2*Pi times its sine times Chord_Extension. A zero
	''' coefficient stays zero.
	''' </summary>
	Private Sub Lift_Pitch_Correction(ByRef I As Integer, ByRef J As Integer)
		On Error GoTo Lift_Pitch_Error

		If Lift_Coef(I, J) <> 0 Then

			Lift_Coef(I, J) = Lift_Coef(I, J) + Pi * (Alpha(I, J) - Zero_Lift(J) * Degree) * Pitch_Mom_0(J) + 2 * Pi * Math.Sin(Alpha(I, J) - Zero_Lift(J) * Degree) * Chord_Extension(J)

		End If

		Exit Sub

Lift_Pitch_Error:
		SaveAllParametersOnError("Lift_Pitch_Correction")

	End Sub
	''' <summary>
	''' K is the angle index and L is the airfoil. Terminate_Flag is only ever set to True here and
	''' never cleared, so the caller must reset it.
	''' </summary>
	Sub Calculate_Karman_Tsien_Compressibility(ByRef K As Integer, ByRef L As Integer, ByRef Terminate_Flag As Boolean)
		Dim J As Integer
		Dim V1 As Double
		Dim Temp As Double
		Dim Mach_Term As Double
		Dim AF As Integer

		On Error GoTo Calculate_Karman_Tsien_Compressibility_Error


		' Compute Free Stream Mach Number
		Mach = Free_Stream(K, L) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5
		If Mach >= 0.9 Then
			If K = 0 Then
				MsgBox("The free stream velocity is greater than 0.90 Mach." & vbNewLine & "Calculations are being performed at an assumed value of 0.90 Mach.")
			End If
			Mach = 0.9
		End If

		' Compute the K-T term that is outside the summation
		Mach_Term = Mach * Mach / (1 + (1 - Mach * Mach) ^ 0.5) ^ 2

		' This first pass only checks the data. If the base 1+0.2*M^2*(1-V1^2) is negative at any
		' point, raising it to the later exponent of 3.5 would give no real number. In that case
		' Terminate_Flag is set and J jumps to the end, which stops the loop before any array is
		' changed.
		J = 0
		Do While J < 2 * Foil_Data_Count(L) - 1
			J = J + 1
			V1 = Velocity(J, K, L) / Free_Stream(K, L)
			If V1 = 1 Then V1 = 1.00001
			V1 = V1 * (1 - Mach_Term) / (1 - Mach_Term * V1 ^ 2)

			Temp = 1 + (1.4 - 1) / 2 * Mach ^ 2 * (1 - V1 ^ 2)
			If Temp < 0 Then
				Terminate_Flag = True
				J = 2 * Foil_Data_Count(L) - 1
			End If
		Loop

		' If Terminate_Flag is True, the Compressibility calculation will not be used and the
		' previous calculations will be left untouched
		If Terminate_Flag = False Then
			' Loop all the velocity data points and calculate the new modified Pressure Coefficient
			For J = 1 To 2 * Foil_Data_Count(L) - 1
				V1 = Velocity(J, K, L) / Free_Stream(K, L)
				If V1 = 1 Then V1 = 1.00001
				V1 = V1 * (1 - Mach_Term) / (1 - Mach_Term * V1 ^ 2)

				' The isentropic pressure coefficient, using the exponent 1.4/0.4 = 3.5 on the
				' transformed local speed ratio.
				Press_Coef(J, K, L) = 2 / (1.4 * Mach ^ 2) * ((1 + (1.4 - 1) / 2 * Mach ^ 2 * (1 - V1 ^ 2)) ^ (1.4 / (1.4 - 1)) - 1)

			Next J

			' Modify Lift Coefficient
			Lift_Coef(K, L) = Lift_Coef(K, L) / (1 - Mach ^ 2) ^ 0.5

			' Modify Pitching Moment
			Pitch_Mom_25(K, L) = Pitch_Mom_25(K, L) / (1 - Mach ^ 2) ^ 0.5

			' Modify Drag Coefficient
			Drag_Coef(K, L) = Drag_Coef(K, L) / (1 - Mach ^ 2) ^ 0.5

		End If
		Exit Sub

Calculate_Karman_Tsien_Compressibility_Error:
		SaveAllParametersOnError("Calculate_Karman_Tsien_Compressibility")

	End Sub


End Class
