Option Strict Off
Option Explicit On
Partial Friend Class frmCreate
	Inherits System.Windows.Forms.Form

    Public Sub Restore_Previous_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Restore_Previous.Click

        Restore_Parameters()

    End Sub
	
	Private Sub Alpha_Adjust_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Alpha_Adjust_Bar.Scroll
		
		On Error GoTo Alpha_Adjust_Bar_Change_Error
		
		' The bar counts hundredths of a degree below the stored angle. With Alpha at 5 degrees
		' and NewValue 50, (500 - 50) / 100 gives 4.5 degrees, which Degree then turns back into
		' radians.
		A_O_A = Degree * (100 * Alpha(Num_Alpha, Airfoil) / Degree - eventArgs.NewValue) / 100

		A_O_A_Display.Text = "AoA" & vbCrLf & FormatNumber(A_O_A / Degree, 2)
		Velocity_Draw()
		Exit Sub
		
Alpha_Adjust_Bar_Change_Error: 
		MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.Alpha_Adjust_Bar_Change subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
	End Sub
	Public Sub Create_Airfoil()
		
		On Error GoTo Create_Airfoil_Error
		
		If Symmetric_Create_Option Then
			Symmetric_Option_Selected()
		End If
		
		Velocity_Profile()
		Generate_Airfoil()
		If ErrorFlag Then Exit Sub
		
		If Not Symmetric_Create_Option Then
			Dim j As Integer
			j = 2
			' X falls from index 2 until the surface turns. The section must turn somewhere, or
			' the scan runs past the array and the error handler catches it.
			Do While Air_Foil_Data_X(j, Airfoil) < Air_Foil_Data_X(j - 1, Airfoil)
				j = j + 1
			Loop 
			j = j - 1
			' Only one correction is made here, while Create_Button_Click repeats it until it
			' settles.
			Alpha_Zero(Airfoil) = Alpha_Zero(Airfoil) - Air_Foil_Data_Y(j, Airfoil) / Chord(Airfoil)
		End If
		Exit Sub
		
Create_Airfoil_Error: 
		MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.Create_Airfoil subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
	End Sub
	
	Public Sub Create_Button_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Create_Button.Click

        On Error GoTo Create_Button_Click_Error

        If Symmetric_Create_Option Then Symmetric_Option_Selected()

        Dim Midpoint, j As Integer
        Dim Max_Interations As Integer, Delta_Alpha As Double

        Max_Interations = 1
        Delta_Alpha = 1

        ErrorFlag = False
        Velocity_Profile()
        Generate_Airfoil()
        If ErrorFlag Then Exit Sub

        If Not Symmetric_Create_Option Then
            ' The loop stops when the correction falls under 1e-6 chord. Max_Interations starts at
            ' 1, so at most 49 passes are made.
            Do While (Math.Abs(Delta_Alpha) > 0.000001) And (Max_Interations < 50)

                'Find the index to the trailing edge point on the lower surface
                'By marching to the right from the leading edge
                j = 2
                Do While Air_Foil_Data_X(j, Airfoil) < Air_Foil_Data_X(j - 1, Airfoil)
                    j = j + 1
                Loop
                'We have gone one index beyond the trailing edge, so back-up
                j = j - 1

                'Alpha-zero is adjusted by the y-coordinate of the trailing edge discretization point
                'Note that it will be zero at the first trailing edge discretization point.
                Delta_Alpha = Air_Foil_Data_Y(j, Airfoil) / Chord(Airfoil)

                ' Subtracting the trailing-edge height over chord turns the zero-lift angle so
                ' that the next pass pulls that point toward y = 0.
                Alpha_Zero(Airfoil) = Alpha_Zero(Airfoil) - Delta_Alpha

                'With iterations complete, regenerate the coordinates
                Velocity_Profile()
                ' The shape is rebuilt each pass so the next scan reads the new trailing edge.
                Generate_Airfoil()
                If ErrorFlag Then Exit Sub

                Max_Interations = Max_Interations + 1

            Loop
        Else

            'Symmetric Airfoil - Not much to do when you're think!
            Midpoint = Foil_Data_Count(Airfoil)

            'The value below is the iterated end point for the loop.
            For j = 1 To CInt((Foil_Data_Count(Airfoil) - 1) / 2)
                ' The last half is mirrored into the first, with Y negated. With 101 points,
                ' indices 1 to 50 take points 101 down to 52.
                Air_Foil_Data_X(j, Airfoil) = Air_Foil_Data_X(Midpoint, Airfoil)
                Air_Foil_Data_Y(j, Airfoil) = -Air_Foil_Data_Y(Midpoint, Airfoil)
                Midpoint = Midpoint - 1
            Next
        End If

        ' Velocity_Draw is run with the option forced on, and the option is put back afterward, so
        ' the user's setting is unchanged.
        If Not ContinuousDisplay_Option Then
            'In case it is ever turned off.
            ContinuousDisplay_Option = True
            Velocity_Draw()
            'Then reset the continuous display to off so the display is not
            'affected by the global change to the value.
            ContinuousDisplay_Option = False
        Else
            'Usual case where we just run it again.
            Velocity_Draw()
        End If

        ' This is saved only after the final shape is built, so Restore_Previous returns to this
        ' result.
        Save_Parameters()

        Exit Sub

Create_Button_Click_Error:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the " & "frmCreate.Create_Button_Click subroutine." & vbCrLf & _
               "Please report all errors to support@wingworks.example")

    End Sub
	
	Private Sub Calculate_Spline_Coefficients()

        On Error GoTo Calculate_Spline_Coefficients_Error

        ErrorFlag = False

        Theta_X(1) = 0
        ' The spline starts at the last data point, at Theta 0.
        Y_Temp(1) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil) / Chord(Airfoil)
		
		Spline_Count = 1

        Dim J As Integer
        Dim s As Double
        Dim Dy0DStot, DyNDStot As Double
		
		For J = (Foil_Data_Count(Airfoil) - 1) To 1 Step -1
			' X runs from -chord/2 to +chord/2, and this maps it to s in [0, 1]. Points outside
			' that range are skipped.
			s = 0.5 + Air_Foil_Data_X(J, Airfoil) / Chord(Airfoil)
			If (s >= 0 And s <= 1) Then  'This is where the bug is!! January, 1996.
				' Near the front, points closer than 0.0025 chord in x are dropped. On the rear
				' half every point is kept.
				If (Math.Abs((Air_Foil_Data_X(J, Airfoil) - Air_Foil_Data_X(J - 1, Airfoil)) / Chord(Airfoil)) > 0.0025 Or s > 0.5) Then
					Spline_Count = Spline_Count + 1
                    ' s is mapped to [-1, 1]. The Atan form equals arccos(s), so s = 0 gives pi/2.
                    ' The ends are set directly because the square root there would be zero.
                    s = (2 * s) - 1
                    If (s = 1) Then
                        Theta_X(Spline_Count) = 0
                    ElseIf (s = -1) Then
                        Theta_X(Spline_Count) = Pi
                    Else
                        Theta_X(Spline_Count) = Math.Atan(-s / (Math.Sqrt(-s * s + 1))) + 2 * Math.Atan(1)
                    End If
                    ' Points where X falls lie on the other surface, so Theta continues from pi to
                    ' 2 pi.
                    If (Air_Foil_Data_X(J, Airfoil) < Air_Foil_Data_X(J - 1, Airfoil)) Then
                        Theta_X(Spline_Count) = 2 * Pi - Theta_X(Spline_Count)
                    End If
                    Y_Temp(Spline_Count) = Air_Foil_Data_Y(J, Airfoil) / Chord(Airfoil)

				End If
			End If
		Next J
        ' The first data point always closes the spline at 2 pi.
        If Y_Temp(Spline_Count) <> Air_Foil_Data_Y(1, Airfoil) / Chord(Airfoil) Then
            Spline_Count = Spline_Count + 1
            Y_Temp(Spline_Count) = Air_Foil_Data_Y(1, Airfoil) / Chord(Airfoil)
            Theta_X(Spline_Count) = 2 * Pi
        End If

		'Hopefully slope boundary conditions if too much curvature.
        If Theta_X(Spline_Count) = 0 Then Theta_X(Spline_Count) = 2 * Pi


		'Calculate first and last slope points for boundary conditions here
		Dy0DStot = (Y_Temp(2) - Y_Temp(1)) / (Theta_X(2) - Theta_X(1))
		DyNDStot = (Y_Temp(Spline_Count) - Y_Temp(Spline_Count - 1)) / (Theta_X(Spline_Count) - Theta_X(Spline_Count - 1))
		
		' Spline_Fit reads Spline_X and Spline_Y, so the heights against Theta are fitted there.
		For J = 1 To Spline_Count
			Spline_X(J) = Theta_X(J)
			Spline_Y(J) = Y_Temp(J)
		Next J
		Form1.Clamped_Spline_Coefficients(Spline_Count, Dy0DStot, DyNDStot)
		
		If ErrorFlag Then
            MsgBox("There is an error in the calculation of spline coefficients." & vbCrLf & "Execution terminating.")
            Exit Sub
        End If

Calculate_Spline_Coefficients_Exit:
        Exit Sub

Calculate_Spline_Coefficients_Error:

        Form1.SaveAllParametersOnError("frmCreate.Calculate_Spline_Coefficients")
	End Sub
	
	Private Sub Calculate_Surface()

        On Error GoTo Calculate_Surface_Error

        Scale_Factor = CInt(0.95 * Form1.Big_Picture.Width)
        Center_X = CInt(Form1.Big_Picture.Width / 2)
        Center_Y = CInt(Form1.Big_Picture.Height * Center_Y_Velocity)

        Dim j As Integer
        Dim Theta, Delta_Theata, Delta_X, Theta_Temp As Double
        Dim EIOV As Integer

        Form1.Airfoil_Draw(0, Form1.Big_Picture)

        Add_New_X(1) = Air_Foil_Data_X(1, Airfoil)
        Add_New_Y(1) = Air_Foil_Data_Y(1, Airfoil)
        Add_New_X(Add_New_Points) = Air_Foil_Data_X(Foil_Data_Count(Airfoil), Airfoil)
        Add_New_Y(Add_New_Points) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil)
        ' This is a full turn split into equal steps. With 61 points each step is 6 degrees, and X
        ' = chord * cos(Theta) / 2 gives cosine spacing.
        Delta_Theata = Degree * 360 / (Add_New_Points - 1)
        Theta = 0
        For j = (Add_New_Points - 1) To 2 Step -1
            Theta = Theta + Delta_Theata
            Add_New_X(j) = Chord(Airfoil) * (0.5 * (1 + Math.Cos(Theta)) - 0.5)
            Add_New_Y(j) = Form1.Spline_Fit(Spline_Count, Theta) * Chord(Airfoil)
        Next j

        'Delete those points inside the body, first locate first output point.
        j = Add_New_Points
        ' Points from the first X below -0.2 chord up to the end are respaced evenly in X.
        Do While Add_New_X(j) >= -0.2 * Chord(Airfoil)
            j = j - 1
        Loop
        ' The +1 and "On Error" are to handle cases where
        ' user inputs his own AF with sharp leading edge
        EIOV = j + 1

        ' With end X at 0.5, start X at -0.3, and 10 intervals, the step is 0.08.
        Delta_X = (Add_New_X(Add_New_Points) - Add_New_X(EIOV)) / (Add_New_Points - EIOV)
        For j = (Add_New_Points - 1) To (EIOV + 1) Step -1
            Add_New_X(j) = Add_New_X(j + 1) - Delta_X
            Theta_Temp = 0.5 + Add_New_X(j) / Chord(Airfoil)
            Theta_Temp = 2 * Theta_Temp - 1
            If (Theta_Temp >= 1) Then
                Theta = 0
            ElseIf (Theta_Temp <= -1) Then
                Theta = Pi
            Else
                Theta = Math.Atan(-Theta_Temp / (Math.Sqrt(-Theta_Temp * Theta_Temp + 1))) + 2 * Math.Atan(1)
            End If
            Add_New_Y(j) = Form1.Spline_Fit(Spline_Count, Theta) * Chord(Airfoil)
        Next j

        'Now, do the lower surface of the new airfoil.
        j = 1
        ' The same is done from the start of the array for the other surface.
        Do While Add_New_X(j) >= -0.2 * Chord(Airfoil)
            j = j + 1
        Loop
        EIOV = j - 1

        Delta_X = (Add_New_X(1) - Add_New_X(EIOV)) / (EIOV - 1)

        For j = 2 To (EIOV - 1)
            Add_New_X(j) = Add_New_X(j - 1) - Delta_X
            Theta_Temp = 0.5 + Add_New_X(j) / Chord(Airfoil)
            Theta_Temp = 2 * Theta_Temp - 1
            If (Theta_Temp >= 1) Then
                Theta = 0
            ElseIf (Theta_Temp <= -1) Then
                Theta = Pi
            Else
                Theta = Math.Atan(-Theta_Temp / (Math.Sqrt(-Theta_Temp * Theta_Temp + 1))) + 2 * Math.Atan(1)
            End If
            Theta = 2 * Pi - Theta
            Add_New_Y(j) = Form1.Spline_Fit(Spline_Count, Theta) * Chord(Airfoil)
        Next j

        Exit Sub

Calculate_Surface_Error:

        Form1.SaveAllParametersOnError("frmCreate.Calculate_Surface")

    End Sub
End Class
