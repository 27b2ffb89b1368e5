Partial Friend Class Form1

    Inherits System.Windows.Forms.Form

    Private Sub Calculate_Wing_Lift()
        ' Any runtime error in this routine jumps to NoViscosity. That includes a search loop
        ' running past the profile arrays, an index of -1 and a division by zero. The fallback
        ' then overwrites chords, Reynolds numbers and free stream speeds for every station.
        On Error GoTo NoViscosity

        Dim I As Integer, J As Integer, K As Integer
        Dim Average_Chord As Double
        Dim Induced_Min_Plane_Angle As Double
        Dim Min_Q As Double, Min_Lift As Double
        Dim Max_Q As Double
        Dim Max_Lift As Double
        Dim Lift_Slope As Double
        Dim Lift_Coeff As Double
        Dim Lift_Angle As Double
        Dim Critical_Mach_Exceeded As Boolean
        Dim CMOSTR As String

        ProgressBarControl.ProgressBar.Value = 0
        ProgressBarControl.Visible = True
        UpdateProgress("Finding Minimum Angle of Attack", 1, Num_Alpha + 1)

        'set wing test data menu items
        mnuAirfoil_1.Text = "Root - " & Header(0)
        mnuAirfoil_2.Text = " MAC - " & Header(1)
        mnuAirfoil_3.Text = " Tip - " & Header(2)
        btnAirfoil2.Enabled = True
        btnAirfoil3.Enabled = True

        'Initialize testing variables
        Initialize()

        'Calculate_Wing_Lift_Coefficient
        Average_Chord = WingSpan * (Chord(0) + Chord(2)) / 2
        ' The first value is W / (q * S), where Average_Chord is the trapezoid wing area, span
        ' times the mean of root and tip chord. The second line scales by S over the elliptic area
        ' pi*b*c_root/4. Example: span 10, root 2, tip 1 gives S = 15 and elliptic area 15.71, so
        ' the factor is 0.955.
        Lift_Coeff = GrossWeight / (0.5 * Rho * MaxSpeed ^ 2 * Average_Chord)
        Lift_Coeff = (Lift_Coeff * 4 * Average_Chord) / (Chord(0) * WingSpan * Pi)

        'Initialize Root Reynolds Number and Free Stream Velocity Array
        Reynolds(0, 0) = MaxSpeed * Rho * Chord(0) / Viscosity
        Free_Stream(0, 0) = MaxSpeed
        Free_Stream(0, 1) = MaxSpeed
        Free_Stream(0, 2) = MaxSpeed

        'Setup Minimum Angle of Attack at Maximum Airspeed
        Call Panel_Setup(0)

        ' A zero Foil_Data_Count marks the station as having no usable data.
        If ErrorFlag Then 'Airfoil Defintion has critical errors, exit
            Foil_Data_Count(0) = 0
            Exit Sub
        End If

        Call Matrix_Setup(0)

        If Lower_LaminarTurbulent_Transition = 1 Then
            Lower_LaminarTurbulent_Transition_Length(0) = 0
        Else
            I = 2
            ' X appears to be measured from mid-chord, so the threshold is Chord * (fraction -
            ' 0.5). The lower surface is scanned forward from index 2 until X drops to the
            ' transition point.
            Do While Air_Foil_Profile_X(I, 0) > Chord(0) * (Lower_LaminarTurbulent_Transition - 0.5)
                I = I + 1
            Loop
            'Interpolate for lower laminar/turbulent bounday layer transition
            Lower_LaminarTurbulent_Transition_Length(0) = Airfoil_Surface(I, 0) - _
                ((Airfoil_Surface(I, 0) - Airfoil_Surface(I - 1, 0)) * (Air_Foil_Profile_X(I, 0) - Chord(0) * _
                (Lower_LaminarTurbulent_Transition - 0.5)) / (Air_Foil_Profile_X(I, 0) - _
                Air_Foil_Profile_X(I - 1, 0)))
        End If
        If Upper_LaminarTurbulent_Transition = 1 Then
            ' A transition value of 1 takes the whole upper surface length.
            Upper_LaminarTurbulent_Transition_Length(0) = Airfoil_Surface(2 * Foil_Data_Count(0) - 1, 0)
        Else
            I = 2 * Foil_Data_Count(0) - 1
            ' The upper surface is scanned backward from the last point, mirroring the lower
            ' surface search.
            Do While Air_Foil_Profile_X(I, 0) > Chord(0) * (Upper_LaminarTurbulent_Transition - 0.5)
                I = I - 1
            Loop
            'Interpolate for upper laminar/turbulent bounday layer transition
            Upper_LaminarTurbulent_Transition_Length(0) = Airfoil_Surface(I, 0) - _
                ((Airfoil_Surface(I, 0) - Airfoil_Surface(I + 1, 0)) * (Air_Foil_Profile_X(I, 0) - Chord(0) * _
                (Upper_LaminarTurbulent_Transition - 0.5)) / (Air_Foil_Profile_X(I, 0) - _
                Air_Foil_Profile_X(I + 1, 0)))
        End If

        'start panel aerodynamic method for minimum Angle of Attack
        'Looking for the angle of attack that gives the calculated lift coefficient for a
        'minimum lift condition at the maximum airspeed.
        For I = 0 To Num_Alpha
            UpdateProgress("Finding Min AoA", I + 1, Num_Alpha + 1)

            ' This sweeps -8 to +22 degrees in Num_Alpha steps, offset by root washout. Num_Alpha
            ' = 30 gives 1 degree steps. Num_Alpha must not be zero.
            Alpha(I, 0) = (-8 * Degree) + (I * 30 * Degree) / Num_Alpha - Washout(0)

            Call Inviscid(I, 0)
            Reynolds(0, 0) = Reynolds(0, 0)
            Call Viscous(I, 0)

            Critical_Mach_Exceeded = False
            If mnuKarmanTsien.Checked Then
                Call Calculate_Karman_Tsien_Compressibility(I, 0, Critical_Mach_Exceeded)
            End If
        Next

        ' Zero lift and aerodynamic center need the whole sweep, so they run before the per-angle
        ' pitch correction.
        Call Calculated_Zero_Lift(0)
        Call Aerodynamic_Center(0)

        For I = 0 To Num_Alpha
            Call Lift_Pitch_Correction(I, 0)
        Next

        UpdateProgress("Finding Max AoA", 1, Num_Alpha + 1)

        I = 0
        'Find angles of attack where calculated lift coefficient passes minimum lift coefficient line
        Do While Lift_Coef(I, 0) < Lift_Coeff
            I = I + 1
        Loop

        'Interpolate angle of attack between two alpha values for a value at minimum lift coefficent
        Min_Q = Alpha(I - 1, 0)
        Min_Lift = Lift_Coef(I - 1, 0)
        Max_Q = Alpha(I, 0)
        Max_Lift = Lift_Coef(I, 0)
        Lift_Slope = (Max_Lift - Min_Lift) / (Max_Q - Min_Q)
        Alpha(0, 0) = Min_Q + ((Lift_Coeff - Min_Lift) / Lift_Slope)

        'Calculate Actual Lift Coeff, pressure, zero lift, and lift pitch
        Call Inviscid(0, 0)
        Call Viscous(0, 0)

        Critical_Mach_Exceeded = False
        If mnuKarmanTsien.Checked Then
            Call Calculate_Karman_Tsien_Compressibility(0, 0, Critical_Mach_Exceeded)
        End If

        If Critical_Mach_Exceeded Then
            MsgBox("Critical Mach exceeded at the maximum airspeed." & vbCrLf & _
                "Compressibility effects are not calculated for" & vbCrLf & _
                "Airfoil " & Header(0) & vbCrLf & _
                "at " & FormatNumber(Alpha(0, 0) / Degree, 2) & " degree Angle of Attack.")
            Critical_Mach_Flag(0, 0) = True
        End If

        Call Lift_Pitch_Correction(0, 0)

        ' The other stations keep the same geometric angle, shifted by their washout relative to
        ' the root.
        Alpha(0, 1) = Alpha(0, 0) - Washout(1) + Washout(0)
        Alpha(0, 2) = Alpha(0, 0) - Washout(2) + Washout(0)

        Reynolds(0, 1) = MaxSpeed * Rho * Chord(1) / Viscosity
        Reynolds(0, 2) = MaxSpeed * Rho * Chord(2) / Viscosity


        'Setup Maximum Angle of Attack at the Minimum Airspeed
        ProgressBarControl.ProgressBar.Value = 0
        ProgressBarControl.Visible = True
        UpdateProgress("Finding Maximum Angle of Attack", 2, Num_Alpha + 1)

        'Find angles of attack where calculated lift coefficient passes maximum lift coefficient line
        I = I + 1
        Do While I < Num_Alpha + 1
            If Lift_Coef(I, 0) > Max_Lift Then Max_Q = Alpha(I, 0) : Max_Lift = Lift_Coef(I, 0)
            I = I + 1
        Loop

        'Initialize Angle step
        Induced_Min_Plane_Angle = 2 * Degree

        'Initialize root Angle of Attack at the minimum airspeed
        Alpha(Num_Alpha, 0) = Max_Q - (2 * Induced_Min_Plane_Angle)

        'Initialize the freestream velocity for 0 root Angle of Attack at the minimum airspeed
        Free_Stream(Num_Alpha, 0) = (GrossWeight / (0.5 * Rho * Average_Chord * Max_Lift)) ^ 0.5

        'Initialize Reynolds number at the minimum airspeed
        Reynolds(Num_Alpha, 0) = (Free_Stream(Num_Alpha, 0) * Rho * Chord(0)) / Viscosity

        'Initial Aerodynamic Calculation at the minimum airspeed
        Call Inviscid(Num_Alpha, 0)
        Call Viscous(Num_Alpha, 0)

        Critical_Mach_Exceeded = False
        If mnuKarmanTsien.Checked Then
            Call Calculate_Karman_Tsien_Compressibility(Num_Alpha, 0, Critical_Mach_Exceeded)
        End If
        Call Lift_Pitch_Correction(Num_Alpha, 0)

        'Update lift slope for 0 root angle of attack and minimum airspeed
        Max_Lift = Lift_Coef(Num_Alpha, 0)

        'Update freestream velocity for 0 root angle of attack and minimum airspeed
        Free_Stream(Num_Alpha, 0) = (GrossWeight / (0.5 * Rho * Average_Chord * Max_Lift)) ^ 0.5

        'Update Reynolds Number for 0 root angle of attack at the minimum airspeed
        Reynolds(Num_Alpha, 0) = (Free_Stream(Num_Alpha, 0) * Rho * Chord(0)) / Viscosity

        'Calculate Maximum Angle of Attack at Minimum Airspeed
        K = 0
        'Find Proper Aerodynamic Angles at Minimum Airspeed
        'Iterate 30 times, alpha should converge within 0.01 degree by then
        Do While Math.Abs(Induced_Min_Plane_Angle) > 0.005 * Degree And K < 30
            'Update Angle of Attack
            Alpha(Num_Alpha, 0) = Alpha(Num_Alpha, 0) + Induced_Min_Plane_Angle

            'Calculate Lift Coefficient, Zero Lift, Pitch
            Call Inviscid(Num_Alpha, 0)
            Call Viscous(Num_Alpha, 0)

            Critical_Mach_Exceeded = False
            If mnuKarmanTsien.Checked Then
                Call Calculate_Karman_Tsien_Compressibility(Num_Alpha, 0, Critical_Mach_Exceeded)
            End If
            Call Lift_Pitch_Correction(Num_Alpha, 0)

            'Update Freestream Velocity and Reynolds Number
            If Lift_Coef(Num_Alpha, 0) > 0 Then
                Free_Stream(Num_Alpha, 0) _
                    = (GrossWeight / (0.5 * Rho * Average_Chord * Lift_Coef(Num_Alpha, 0))) ^ 0.5
                Reynolds(Num_Alpha, 0) = (Free_Stream(Num_Alpha, 0) * Rho * Chord(0)) / Viscosity
            End If

            'Check to see if calculated lift coefficient is above or below lift slope for 0 root angle of
            'attack and minimum airspeed
            If Lift_Coef(Num_Alpha, 0) < Max_Lift Then
                'Calculated lift coefficient is below lift slope and angle of attack has passed minimum plane angle
                'Go back to last minimum angle of attack
                Alpha(Num_Alpha, 0) = Alpha(Num_Alpha, 0) - 2 * Induced_Min_Plane_Angle

                'Cut angle step in half
                Induced_Min_Plane_Angle = Induced_Min_Plane_Angle / 2
                Call Inviscid(Num_Alpha, 0)
                Call Viscous(Num_Alpha, 0)

                Critical_Mach_Exceeded = False
                If mnuKarmanTsien.Checked Then
                    Call Calculate_Karman_Tsien_Compressibility(Num_Alpha, 0, Critical_Mach_Exceeded)
                End If
                If Lift_Coef(Num_Alpha, 0) > 0 Then
                    Call Lift_Pitch_Correction(Num_Alpha, 0)

                    'Update Freestream Velocity and Reynolds Number
                    Free_Stream(Num_Alpha, 0) _
                        = (GrossWeight / (0.5 * Rho * Average_Chord * Lift_Coef(Num_Alpha, 0))) ^ 0.5
                    Reynolds(Num_Alpha, 0) = (Free_Stream(Num_Alpha, 0) * Rho * Chord(0)) / Viscosity
                End If
            End If

            'Update the last lift coefficient to the current lift coefficient
            Max_Lift = Lift_Coef(Num_Alpha, 0)

            'Increment loop variable
            K = K + 1
        Loop

        ' Only the flag from the final iteration is reported.
        If Critical_Mach_Exceeded Then
            MsgBox("Critical Mach exceeded at the minimum airspeed." & vbCrLf & _
                "Compressibility effects are not calculated for" & vbCrLf & _
                "Airfoil " & Header(0) & vbCrLf & _
                "at " & FormatNumber(Alpha(Num_Alpha, 0) / Degree, 2) & " degree Angle of Attack.")
            Critical_Mach_Flag(Num_Alpha, 0) = True
        End If

        'Update Angle of Attack for Mean Aerodynamic Chord and Wing Tip at Minimum Airspeed
        Alpha(Num_Alpha, 1) = Alpha(Num_Alpha, 0) - Washout(1) + Washout(0)
        Alpha(Num_Alpha, 2) = Alpha(Num_Alpha, 0) - Washout(2) + Washout(0)

        'Update Reynold Number for Mean Aerodynamic Chord and Wing Tip at Minimum Airspeed
        For I = 1 To 2
            Free_Stream(Num_Alpha, I) = Free_Stream(Num_Alpha, 0)
            Reynolds(Num_Alpha, I) = (Free_Stream(Num_Alpha, I) * Rho * Chord(I)) / Viscosity
        Next

        'Calculate Angle Step, Lift Coefficient Step
        Induced_Min_Plane_Angle = (Alpha(Num_Alpha, 0) - Alpha(0, 0)) / Num_Alpha
        Lift_Slope = (Lift_Coef(Num_Alpha, 0) - Lift_Coef(0, 0)) / Induced_Min_Plane_Angle

        For I = 1 To Num_Alpha - 1
            UpdateProgress("Finding Root Remainder", I + 1, Num_Alpha + 1)

            For J = 0 To 2
                Alpha(I, J) = Alpha(I - 1, J) + Induced_Min_Plane_Angle
            Next
            ' Cl is predicted by extrapolating the previous slope to seed the speed. It is then
            ' iterated because the speed sets the Reynolds number, which in turn changes Cl.
            Lift_Coeff = Lift_Coef(I - 1, 0) + Lift_Slope * Induced_Min_Plane_Angle
            Lift_Angle = 1
            K = 0
            'Iterate loop only ten times, Lift Coefficient should converge within 0.0001 by then
            Do While Math.Abs(Lift_Angle) > 0.0001 And K < 10
                'Estimate Free Stream Velocity & Reynolds Number for root at current angle
                Free_Stream(I, 0) = (GrossWeight / (0.5 * Rho * Average_Chord * _
                    Lift_Coeff)) ^ 0.5
                Reynolds(I, 0) = (Free_Stream(I, 0) * Rho * Chord(0)) / Viscosity

                'Calculate Aerodynamics, update Lift slope for root
                Call Inviscid(I, 0)
                Call Viscous(I, 0)

                Critical_Mach_Exceeded = False
                If mnuKarmanTsien.Checked Then
                    Call Calculate_Karman_Tsien_Compressibility(I, 0, Critical_Mach_Exceeded)
                End If
                If Lift_Coef(I, 0) > 0 Then
                    Call Lift_Pitch_Correction(I, 0)
                End If

                ' Lift_Angle is reused here as the change in Cl between passes. It starts at 1 so
                ' the loop runs at least once.
                Lift_Angle = Lift_Coeff - Lift_Coef(I, 0)
                Lift_Coeff = Lift_Coef(I, 0)

                K = K + 1
            Loop

            ' Only the last iteration's compressibility result is reported for this row.
            If Critical_Mach_Exceeded Then
                MsgBox("Critical Mach exceeded." & vbCrLf & _
                    "Compressibility effects are not calculated for" & vbCrLf & _
                    "Airfoil " & Header(0) & vbCrLf & _
                    "at " & FormatNumber(Alpha(I, 0) / Degree, 2) & " degree Angle of Attack.")
                Critical_Mach_Flag(I, 0) = True
            End If

            'Update Lift Slope
            Lift_Slope = (Lift_Coef(I, 0) - Lift_Coef(I - 1, 0)) / Induced_Min_Plane_Angle

            ' MAC and tip share the root speed at each row, but their Reynolds numbers scale with
            ' their own chord.
            For J = 1 To 2
                Free_Stream(I, J) = Free_Stream(I, 0)
                Reynolds(I, J) = (Free_Stream(I, J) * Rho * Chord(J)) / Viscosity
            Next
        Next

        ' MAC and tip reuse the speeds and Reynolds numbers already filled in for every row,
        ' evaluated at their own angles.
        For I = 1 To 2
            If I = 1 Then CMOSTR = "MAC" Else CMOSTR = "Tip"
            'set up for station I
            Call Panel_Setup(I)

            If ErrorFlag Then 'Airfoil Defintion has critical errors, exit
                Foil_Data_Count(I) = 0
                Exit Sub
            End If

            Call Matrix_Setup(I)

            If Lower_LaminarTurbulent_Transition = 1 Then
                Lower_LaminarTurbulent_Transition_Length(I) = 0
            Else
                J = 2
                Do While Air_Foil_Profile_X(J, I) > Chord(I) * (Lower_LaminarTurbulent_Transition - 0.5)
                    J = J + 1
                Loop

                'Interpolate for lower laminar/turbulent bounday layer transition
                Lower_LaminarTurbulent_Transition_Length(I) = Airfoil_Surface(J, I) - _
                    ((Airfoil_Surface(J, I) - Airfoil_Surface(J - 1, I)) * (Air_Foil_Profile_X(J, I) - Chord(I) * _
                    (Lower_LaminarTurbulent_Transition - 0.5)) / (Air_Foil_Profile_X(J, I) - _
                    Air_Foil_Profile_X(J - 1, I)))
            End If
            If Upper_LaminarTurbulent_Transition = 1 Then
                Upper_LaminarTurbulent_Transition_Length(I) = Airfoil_Surface(2 * Foil_Data_Count(I) - 1, I)
            Else
                J = 2 * Foil_Data_Count(I) - 1
                Do While Air_Foil_Profile_X(J, I) > Chord(I) * (Upper_LaminarTurbulent_Transition - 0.5)
                    J = J - 1
                Loop
                'Interpolate for upper laminar/turbulent bounday layer transition
                Upper_LaminarTurbulent_Transition_Length(I) = Airfoil_Surface(J, I) - _
                    ((Airfoil_Surface(J, I) - Airfoil_Surface(J + 1, I)) * (Air_Foil_Profile_X(J, I) - Chord(I) * _
                    (Upper_LaminarTurbulent_Transition - 0.5)) / (Air_Foil_Profile_X(J, I) - _
                    Air_Foil_Profile_X(J + 1, I)))
            End If

            ProgressBarControl.ProgressBar.Value = 0
            For J = 0 To Num_Alpha Step 1
                UpdateProgress(CMOSTR, J + 1, Num_Alpha + 1)

                'Calculate Lift Coefficient
                Call Inviscid(J, I)
                Call Viscous(J, I)

                Critical_Mach_Exceeded = False
                If mnuKarmanTsien.Checked Then
                    Call Calculate_Karman_Tsien_Compressibility(J, I, Critical_Mach_Exceeded)
                End If

                If Critical_Mach_Exceeded Then
                    MsgBox("Critical Mach exceeded." & vbCrLf & _
                        "Compressibility effects are not calculated for" & vbCrLf & _
                        "Airfoil " & Header(I) & vbCrLf & _
                        "at " & FormatNumber(Alpha(J, I) / Degree, 2) & " degree Angle of Attack.")
                    Critical_Mach_Flag(J, I) = True
                End If
            Next

            Call Calculated_Zero_Lift(I)
            Call Aerodynamic_Center(I)

            For J = 0 To Num_Alpha
                Call Lift_Pitch_Correction(J, I)
            Next
        Next

        ' After this loop, MAC and tip alphas equal the root alpha in every row.
        For I = 0 To Num_Alpha
            For J = 1 To 2
                Alpha(I, J) = Alpha(I, 0)
            Next
        Next

        ProgressBarControl.Visible = False
        Refresh()
        ' A_O_A is set to the minimum angle at top speed.
        A_O_A = Alpha(0, 0)
        Exit Sub
NoViscosity:
        MsgBox("It is not possible to complete the wing simulation with" & vbCrLf &
               "this configuration. Calculations will continue using the" & vbCrLf &
               "Reynolds Number of the Root airfoil at the maximum" & vbCrLf &
               "airspeed and no washout.")

        ' The fallback makes all stations copies of the root at top speed with no washout.
        Chord(1) = Chord(0)
        Chord(2) = Chord(0)

        'Initialize Root Reynolds Number and Free Stream Velocity Array
        For I = 0 To Num_Alpha
            For J = 0 To 2
                Reynolds(I, J) = Reynolds(0, 0)
                Free_Stream(I, J) = MaxSpeed
            Next
            Alpha(I, 1) = Alpha(I, 0)
            Alpha(I, 2) = Alpha(I, 0)
        Next
        ' The viscous menu handler is run again with the fallback values.
        Call mnuViscous_Click(mnuViscous, New System.EventArgs)

        Exit Sub

    End Sub

End Class
