' Computes, for the airfoil in column J, lift, drag and surface results over a range of angles of
' attack while holding constant lift, by letting free-stream speed vary with angle. Panel_Setup
' must run first: it turns the input points into panels, control points and a profile of
' 2*Foil_Data_Count-1 points, and Matrix_Setup then reads those arrays to build the influence
' matrix An and the trailing-edge geometry. Calculate_Constant_Lift finds the maximum-lift angle
' and fixes L_C = Cl*V^2 there, finds the minimum angle that gives the same L_C at Free_Stream(0),
' then fills the angles in between. All state is in shared arrays indexed (angle, airfoil) or
' (point, airfoil).
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Calculate_Constant_Lift(ByRef J As Integer)
        Dim h As Integer, i As Integer, k As Integer, Delta_Alpha As Double, Delta_Lift As Double
        Dim L_C As Double, Delta_L_C As Double, Angle_Max As Double, Angle_Min As Double, Slope As Double
        Dim CriticalMachFlag As Boolean, Test As Double

        ' Any runtime error jumps to CalculateError, which gives all three airfoils Chord(0),
        ' Reynolds(0,J) and MaxSpeed, then reruns the analysis through mnuViscous_Click.
        On Error GoTo CalculateError

        ProgressBarControl.ProgressBar.Value = 0
        ProgressBarControl.Visible = True

        ' Clears every stored result for airfoil J. Press_Coef and Velocity hold up to 501 surface
        ' points, matching the profile size Panel_Setup clears.
        UpdateProgress("Finding Minimum Angle of Attack:", 1, Num_Alpha + 1)
        For h = 0 To Num_Alpha
            Lift_Coef(h, J) = 0
            Drag_Coef(h, J) = 0
            Upper_Separation_Length(h, J) = 0
            Lower_Separation_Length(h, J) = 0
            Upper_Transition_Length(h, J) = 0
            Lower_Transition_Length(h, J) = 0
            Critical_Mach_Flag(h, J) = False
            For i = 1 To 501
                Press_Coef(i, h, J) = 0
                Velocity(i, h, J) = 0
            Next i
        Next h

        Panel_Setup(J)
        ' Panel_Setup resets ErrorFlag on entry, so True here means ATAN3 failed while panels were
        ' built; zeroing Foil_Data_Count drops this airfoil and the calculation is skipped.
        If ErrorFlag = True Then
            Foil_Data_Count(J) = 0
            GoTo CleanExit
        End If
        ' Must follow Panel_Setup, since it reads Control_X, Theta, Pan_Length and the profile
        ' arrays that Panel_Setup fills.
        Matrix_Setup(J)

        ' Profile x runs from -0.5*Chord to +0.5*Chord and arc length starts at the lower trailing
        ' edge (point 1), so a setting of 1 puts lower transition at arc length 0.
        If Lower_LaminarTurbulent_Transition = 1 Then
            Lower_LaminarTurbulent_Transition_Length(J) = 0
        Else
            'Find where the lower transition will take place

            h = 2
            ' Walks from the trailing edge along the lower surface to the first point at or ahead
            ' of the target x, then interpolates arc length linearly in x. Example: Chord 1,
            ' setting 0.3, target -0.2; X(h-1)=-0.15, X(h)=-0.25, S(h-1)=0.6, S(h)=0.7 gives
            ' 0.7-0.1*0.5=0.65.
            Do While Air_Foil_Profile_X(h, J) > Chord(J) * (Lower_LaminarTurbulent_Transition - 0.5)
                h = h + 1
            Loop
            Lower_LaminarTurbulent_Transition_Length(J) = Airfoil_Surface(h, J) - _
             (Airfoil_Surface(h, J) - Airfoil_Surface(h - 1, J)) * (Air_Foil_Profile_X(h, J) - _
             Chord(J) * (Lower_LaminarTurbulent_Transition - 0.5)) / _
             (Air_Foil_Profile_X(h, J) - Air_Foil_Profile_X(h - 1, J))

        End If

        If Upper_LaminarTurbulent_Transition = 1 Then
            ' A setting of 1 puts upper transition at the upper trailing edge, the full surface
            ' length.
            Upper_LaminarTurbulent_Transition_Length(J) = Airfoil_Surface(2 * Foil_Data_Count(J) - 1, J)
        Else
            'Find where the upper transition will take place
            h = 2 * Foil_Data_Count(J) - 1
            ' Same interpolation as the lower surface, walking backward from the upper trailing
            ' edge.
            Do While Air_Foil_Profile_X(h, J) > Chord(J) * (Upper_LaminarTurbulent_Transition - 0.5)
                h = h - 1
            Loop

            Upper_LaminarTurbulent_Transition_Length(J) = Airfoil_Surface(h, J) - _
             (Airfoil_Surface(h, J) - Airfoil_Surface(h + 1, J)) * (Air_Foil_Profile_X(h, J) - _
             Chord(J) * (Upper_LaminarTurbulent_Transition - 0.5)) / _
             (Air_Foil_Profile_X(h, J) - Air_Foil_Profile_X(h + 1, J))

        End If


        'Select the minimum lift coefficient

        For h = 0 To Num_Alpha
            ' Preliminary sweep from -8 to 22 degrees in equal steps, e.g. 3-degree steps when
            ' Num_Alpha is 10; Degree converts degree counts into the units Alpha is stored in.
            Alpha(h, J) = -8 * Degree + h * 30 * Degree / Num_Alpha
            Inviscid(h, J)
        Next h

        'Calculated Zero lift drag 

        Calculated_Zero_Lift(J)


        ' Calculate aerodynamic center assuming a constant Cm throughout the range
        Aerodynamic_Center(J)

        For h = 0 To Num_Alpha
            ' Applies the correction to every preliminary angle, after Aerodynamic_Center has run.
            Lift_Pitch_Correction(h, J)
        Next h

        'Calculate and plot maximum lift coefficient

        Slope = (Lift_Coef(Num_Alpha, J) - Lift_Coef(0, J)) / (Alpha(Num_Alpha, J) - Alpha(0, J))


        UpdateProgress("Finding Max AoA:", 2, Num_Alpha + 1)

        Reynolds(0, J) = Free_Stream(0, J) * Rho * Chord(J) / Viscosity
        Reynolds(Num_Alpha, J) = Free_Stream(Num_Alpha, J) * Rho * Chord(J) / Viscosity

        ' Maximum-lift search. Starting at the zero-lift angle, Alpha steps up by 4 degrees. When
        ' Cl falls below the best so far, it returns to Angle_Max and the step flips sign and
        ' shrinks by 4 (4, -1, 0.25, ...). It stops below 0.005 degrees or after 30 tries.
        Delta_Alpha = 4 * Degree
        Angle_Max = Zero_Lift(J) * Degree
        Alpha(Num_Alpha, J) = Zero_Lift(J) * Degree
        ' Lift_Coef(Num_Alpha-1) is used as scratch for the best Cl found so far; it is
        ' overwritten when the intermediate angles are computed.
        Lift_Coef(Num_Alpha - 1, J) = 0
        k = 0
        Do While Math.Abs(Delta_Alpha) > 0.005 * Degree And k < 30
            Alpha(Num_Alpha, J) = Alpha(Num_Alpha, J) + Delta_Alpha
            Inviscid(Num_Alpha, J)
            Viscous(Num_Alpha, J)
            CriticalMachFlag = False

            If mnuKarmanTsien.Checked = True Then
                Calculate_Karman_Tsien_Compressibility(Num_Alpha, J, CriticalMachFlag)
            End If
            Lift_Pitch_Correction(Num_Alpha, J)
            If Lift_Coef(Num_Alpha, J) < Lift_Coef(Num_Alpha - 1, J) Then
                Alpha(Num_Alpha, J) = Angle_Max
                Delta_Alpha = -Delta_Alpha / 4
            Else
                Lift_Coef(Num_Alpha - 1, J) = Lift_Coef(Num_Alpha, J)
                Angle_Max = Alpha(Num_Alpha, J)
            End If
            k = k + 1

        Loop

        ' CriticalMachFlag holds only the result of the last try in the loop.
        If CriticalMachFlag = True Then
            MsgBox("Critical Mach exceeded at the maximum Angle of Attack." + vbCrLf + _
                "Compressibility effects are not calculated for" + vbCrLf + _
                "Airfoil " & Header(J) + vbCrLf + _
                "at " & FormatNumber(Alpha(Num_Alpha, J) / Degree, 2) & " degree Angle of Attack.")
            Critical_Mach_Flag(Num_Alpha, J) = True
        End If

        ' Puts the best Cl and its angle back into the last slot, since the final try may have
        ' been a worse one.
        Lift_Coef(Num_Alpha, J) = Lift_Coef(Num_Alpha - 1, J)
        Alpha(Num_Alpha, J) = Angle_Max

        ' L_C is the quantity held fixed at every angle: Cl times free-stream speed squared at
        ' maximum lift.
        L_C = Lift_Coef(Num_Alpha, J) * Free_Stream(Num_Alpha, J) ^ 2

        ' Target Cl at the minimum angle. Example: Cl_max 1.5 at speed 20 gives L_C 600; with
        ' Free_Stream(0)=40 the target is 600/1600=0.375.
        Delta_L_C = L_C / Free_Stream(0, J) ^ 2

        Angle_Min = Zero_Lift(J) * Degree
        Lift_Coef(0, J) = 0
        Delta_Lift = 0

        k = 0
        ' Secant search on angle. It starts from the zero-lift angle with Cl taken as 0, and each
        ' pass updates Slope from the last two points. It stops within 0.00005 of the target or
        ' after 10 passes.
        Do While Math.Abs(Lift_Coef(0, J) - Delta_L_C) > 0.00005 And k < 10
            Alpha(0, J) = Angle_Min + (Delta_L_C - Delta_Lift) / Slope
            Inviscid(0, J)
            Viscous(0, J)
            CriticalMachFlag = False

            If mnuKarmanTsien.Checked = True Then Calculate_Karman_Tsien_Compressibility(0, J, CriticalMachFlag)

            Lift_Pitch_Correction(0, J)
            Slope = (Lift_Coef(0, J) - Delta_Lift) / (Alpha(0, J) - Angle_Min)
            Delta_Lift = Lift_Coef(0, J)
            Angle_Min = Alpha(0, J)

            k = k + 1
        Loop

        If CriticalMachFlag = True Then
            MsgBox("Critical Mach exceeded at the minimum Angle of Attack." + vbCrLf + _
                "Compressibility effects are not calculated for" + vbCrLf + _
                "Airfoil " & Header(J) + vbCrLf + _
                "at " & FormatNumber(Alpha(0, J) / Degree, 2) & " degree Angle of Attack.")
            Critical_Mach_Flag(0, J) = True
        End If

        'Calculate the remaining values
        UpdateProgress("Finding Max AoA:", 1, Num_Alpha + 1)
        ' Interior angles are evenly spaced between the converged minimum and maximum angles.
        Delta_Alpha = (Alpha(Num_Alpha, J) - Alpha(0, J)) / Num_Alpha
        Slope = (Lift_Coef(Num_Alpha, J) - Lift_Coef(0, J)) / (Alpha(Num_Alpha, J) - Alpha(0, J))

        For h = 1 To Num_Alpha - 1
            UpdateProgress("Finding Remainder:", h + 2, Num_Alpha + 1)

            ' Repaints the form so the progress bar updates during the long loop.
            Me.Refresh()
            Alpha(h, J) = Alpha(h - 1, J) + Delta_Alpha
            Test = 1
            k = 0
            ' Predicts Cl by extending the previous point along the current slope; this guess sets
            ' the first speed tried.
            Lift_Coef(h, J) = Lift_Coef(h - 1, J) + Slope * Delta_Alpha
            ' Fixed-point loop: speed = sqrt(L_C/Cl), then Cl is recomputed at that speed and
            ' Reynolds number. Example: L_C 600 with guess Cl 1.0 gives speed about 24.5. It stops
            ' when |L_C - V^2*Cl| is at most 0.0005 or after 10 passes.
            Do While Math.Abs(Test) > 0.0005 And k < 10
                Free_Stream(h, J) = (L_C / Lift_Coef(h, J)) ^ 0.5
                Reynolds(h, J) = Free_Stream(h, J) * Rho * Chord(J) / Viscosity
                Inviscid(h, J)
                Viscous(h, J)
                CriticalMachFlag = False
                If mnuKarmanTsien.Checked = True Then Calculate_Karman_Tsien_Compressibility(h, J, CriticalMachFlag)
                If Lift_Coef(h, J) > 0 Then Lift_Pitch_Correction(h, J)
                Test = L_C - Free_Stream(h, J) ^ 2 * Lift_Coef(h, J)
                k = k + 1
            Loop
            If CriticalMachFlag = True Then
                MsgBox("Critical Mach exceeded." + vbCrLf + _
                "Compressibility effects are not calculated for" + vbCrLf + _
                "Airfoil " & Header(J) + vbCrLf + _
                "at " & FormatNumber(Alpha(h, J) / Degree, 2) & " degree Angle of Attack.")
                Critical_Mach_Flag(h, J) = True
            End If

            ' Local slope from the last two converged points feeds the next angle's prediction.
            Slope = (Lift_Coef(h, J) - Lift_Coef(h - 1, J)) / Delta_Alpha


        Next h


        ProgressBarControl.Visible = False
        Me.Refresh()
        Exit Sub

CalculateError:
        MsgBox("It is not possible to complete the calculation for Airfoil " & FormatNumber(J + 1, 0) & vbCrLf + _
            "Calculations will restart using a constant Reynolds number.")
        ' Gives all three airfoils the same chord, the same Reynolds number and angles, and
        ' MaxSpeed, so the rerun uses a constant Reynolds number.
        Chord(1) = Chord(0)
        Chord(2) = Chord(0)
        For h = 0 To Num_Alpha
            For i = 0 To 2
                Reynolds(h, i) = Reynolds(0, J)
                Alpha(h, i) = Alpha(h, J)
                Free_Stream(h, i) = MaxSpeed
            Next i
        Next h
        mnuViscous_Click(mnuViscous, New EventArgs())
        Exit Sub


CleanExit:
    End Sub
    ''' <summary>
    ''' Clears stored results for every angle and all three airfoil columns (0 to 2); the first
    ''' index is angle and the second is airfoil.
    ''' </summary>
    Public Sub Initialize()
        Dim h As Integer, j As Integer, i As Integer

        For j = 0 To Num_Alpha
            For i = 0 To 2
                Lift_Coef(j, i) = 0
                Drag_Coef(j, i) = 0
                Upper_Separation_Length(j, i) = 0
                Lower_Separation_Length(j, i) = 0
                Upper_Transition_Length(j, i) = 0
                Lower_Transition_Length(j, i) = 0
                Critical_Mach_Flag(j, i) = False
                For h = 1 To 501
                    Press_Coef(h, j, i) = 0
                    Velocity(h, j, i) = 0
                Next h
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Turns Foil_Data_Count input points into Foil_Data_Count-1 straight panels, each with length,
    ''' midpoint control point and inclination Theta, plus arc lengths and an interleaved profile of
    ''' nodes and control points. The clearing bounds allow at most 250 panels and 501 profile
    ''' points. ATAN3 sets ErrorFlag on failure, and callers check it.
    ''' </summary>
    Public Sub Panel_Setup(ByRef K As Integer)

        'Sets up the geometry for many intermediate variables

        On Error GoTo PanelSetupError

        Dim h As Integer, i As Integer, dum1 As Double, dum2 As Double, dum3 As Double, dum4 As Double, dum5 As Double, dum6 As Double


        ErrorFlag = False

        For h = 1 To 250
            Pan_Length(h, K) = 0
            Control_X(h, K) = 0
            Control_Y(h, K) = 0
            Theta(h, K) = 0
            Control_Length(h, K) = 0
        Next h

        For h = 1 To 501
            Airfoil_Surface(h, K) = 0
            Air_Foil_Profile_X(h, K) = 0
            Air_Foil_Profile_Y(h, K) = 0
            Air_Foil_Profile_Theta(h, K) = 0
        Next h

        'Calculate some intermediary parameters

        For h = 1 To Foil_Data_Count(K) - 1
            dum1 = Air_Foil_Data_X(h + 1, K) - Air_Foil_Data_X(h, K)
            dum2 = Air_Foil_Data_Y(h + 1, K) - Air_Foil_Data_Y(h, K)
            Pan_Length(h, K) = (dum1 ^ 2 + dum2 ^ 2) ^ 0.5
            Control_X(h, K) = 0.5 * (Air_Foil_Data_X(h, K) + Air_Foil_Data_X(h + 1, K))
            Control_Y(h, K) = 0.5 * (Air_Foil_Data_Y(h, K) + Air_Foil_Data_Y(h + 1, K))
            ' Panel inclination in [0, 2*Pi) from ATAN3, taking (dy, dx).
            Theta(h, K) = ATAN3(dum2, dum1)
        Next h

        'Special Case: First Panel First Control Point
        dum3 = Control_X(1, K) - Air_Foil_Data_X(1, K)
        dum4 = Control_Y(1, K) - Air_Foil_Data_Y(1, K)
        ' Arc length from the first node to the first control point, i.e. half the first panel.
        Control_Length(1, K) = (dum3 ^ 2 + dum4 ^ 2) ^ 0.5

        For h = 2 To Foil_Data_Count(K) - 1
            dum3 = Air_Foil_Data_X(h, K) - Control_X(h - 1, K)
            dum4 = Air_Foil_Data_Y(h, K) - Control_Y(h - 1, K)
            dum5 = Control_X(h, K) - Air_Foil_Data_X(h, K)
            dum6 = Control_Y(h, K) - Air_Foil_Data_Y(h, K)
            ' Adds half of panel h-1 and half of panel h, so Control_Length(h) is all full panels
            ' before h plus half of panel h.
            Control_Length(h, K) = Control_Length(h - 1, K) + (dum3 ^ 2 + dum4 ^ 2) ^ 0.5 + (dum5 ^ 2 + dum6 ^ 2) ^ 0.5
        Next h

        ' Odd indices hold node arc lengths and even indices hold control-point arc lengths, so
        ' Airfoil_Surface(h) lines up with profile point h.
        Airfoil_Surface(1, K) = 0
        h = 2

        For i = 1 To Foil_Data_Count(K) - 1
            Airfoil_Surface(h, K) = Control_Length(i, K)
            h = h + 1

            dum3 = Air_Foil_Data_X(i + 1, K) - Control_X(i, K)
            dum4 = Air_Foil_Data_Y(i + 1, K) - Control_Y(i, K)
            Airfoil_Surface(h, K) = Airfoil_Surface(h - 1, K) + (dum3 ^ 2 + dum4 ^ 2) ^ 0.5
            h = h + 1
        Next i

        'Coordinates for visualization and numerical integration

        h = 1
        i = 1

        Air_Foil_Profile_X(h, K) = Air_Foil_Data_X(i, K)
        Air_Foil_Profile_Y(h, K) = Air_Foil_Data_Y(i, K)
        Air_Foil_Profile_Theta(h, K) = Theta(i, K)
        h = h + 1

        Air_Foil_Profile_X(h, K) = Control_X(i, K)
        Air_Foil_Profile_Y(h, K) = Control_Y(i, K)
        Air_Foil_Profile_Theta(h, K) = Theta(i, K)
        h = h + 1

        For i = 2 To Foil_Data_Count(K) - 1
            Air_Foil_Profile_X(h, K) = Air_Foil_Data_X(i, K)
            Air_Foil_Profile_Y(h, K) = Air_Foil_Data_Y(i, K)
            ' At an interior node the angle is the mean of the two adjacent panel angles. When
            ' they straddle the 0/2*Pi wrap, adding Pi gives the bisecting direction: panels at
            ' 0.1 and 2*Pi-0.1 average to Pi, and adding Pi gives 2*Pi, which is the same as 0.
            Air_Foil_Profile_Theta(h, K) = (Theta(i, K) + Theta(i - 1, K)) / 2
            If Math.Abs(Theta(i, K) - Theta(i - 1, K)) > Pi Then Air_Foil_Profile_Theta(h, K) = _
                 Air_Foil_Profile_Theta(h, K) + Pi
            h = h + 1
            Air_Foil_Profile_X(h, K) = Control_X(i, K)
            Air_Foil_Profile_Y(h, K) = Control_Y(i, K)
            Air_Foil_Profile_Theta(h, K) = Theta(i, K)
            h = h + 1
        Next i

        ' The last node takes the last panel's angle, completing 2*Foil_Data_Count-1 profile
        ' points.
        Air_Foil_Profile_X(2 * Foil_Data_Count(K) - 1, K) = Air_Foil_Data_X(Foil_Data_Count(K), K)
        Air_Foil_Profile_Y(2 * Foil_Data_Count(K) - 1, K) = Air_Foil_Data_Y(Foil_Data_Count(K), K)
        Air_Foil_Profile_Theta(2 * Foil_Data_Count(K) - 1, K) = Theta(Foil_Data_Count(K) - 1, K)

        Exit Sub

PanelSetupError:
        Call SaveAllParametersOnError("Panel_Setup")
    End Sub

    ''' <summary>
    ''' Returns the direction of vector (B, A), with A as dy and B as dx, in [0, 2*Pi). For example,
    ''' (1,1) gives Pi/4, (-1,1) gives 3*Pi/4, (-1,-1) gives 5*Pi/4 and (1,-1) gives 7*Pi/4. A zero
    ''' vector gives Pi/2.
    ''' </summary>
    Public Function ATAN3(ByRef A As Double, ByRef B As Double) As Double
        On Error GoTo ATAN3Error

        If (Math.Abs(A) = 0) Then
            ATAN3 = (1 - Math.Sign(B)) * Pi / 2
        Else
            ' The static value keeps its storage between calls but is reassigned on every call
            ' before use.
            Static Atan3val As Double

            Atan3val = (2 - Math.Sign(A)) * Pi / 2
            If (Math.Abs(B) = 0) Then
                ATAN3 = Atan3val
            Else
                ATAN3 = Atan3val + Math.Sign(A) * Math.Sign(B) * _
                ((Math.Abs(Math.Atan(A / B)) - Pi / 2))
            End If
        End If
        Exit Function

ATAN3Error:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Atan3 subroutine." + vbCrLf + vbCrLf + _
               "Please report all errors to support@calc-tools.example")
        ' Sets ErrorFlag so the caller can abandon the airfoil.
        ErrorFlag = True
        Exit Function

    End Function


    ''' <summary>
    ''' Builds the coefficient matrix An for airfoil K from the panel geometry. Rows 1 to N-1 are
    ''' control points and columns 1 to N are nodes, where N is Foil_Data_Count; rows N to N+2 hold
    ''' extra conditions. It also sets trailing-edge angles and Chord_Extension.
    ''' </summary>
    Public Sub Matrix_Setup(ByRef K As Integer)
        On Error GoTo MatrixSetupError


        Dim DX As Double, DY As Double, DS As Double, SX As Double, _
             D As Double, SNTH As Double, CSTH As Double, DYN As Double, _
             DXN As Double, P1 As Double, P2 As Double, P3 As Double, P4 As Double, _
             A As Integer, B As Integer, Xmx As Integer, Xmn As Integer, _
             Temp_Upper_Trailing_Edge_Angle As Double, _
             Temp_Lower_Trailing_Edge_Angle As Double, Temp_Chord_Extension As Double

        For A = 1 To Foil_Data_Count(K) + 3
            For B = 1 To Foil_Data_Count(K) + 3
                An(A, B) = 0
            Next B
        Next A

        For A = 1 To Foil_Data_Count(K) - 1
            For B = 1 To Foil_Data_Count(K) - 1

                ' A control point on its own panel gets fixed coefficients; other pairs use the
                ' log term P1 and angle term P2 from the control point's position relative to
                ' panel B's start node.
                If A = B Then
                    CN1(A, B) = -1
                    CN2(A, B) = 1
                    CT1(A, B) = Pi / 2
                    CT2(A, B) = Pi / 2
                Else
                    DXN = -(Control_X(A, K) - Air_Foil_Data_X(B, K)) * Math.Cos(Theta(B, K)) - _
                          (Control_Y(A, K) - Air_Foil_Data_Y(B, K)) * Math.Sin(Theta(B, K))
                    D = (Control_X(A, K) - Air_Foil_Data_X(B, K)) ^ 2 + (Control_Y(A, K) - _
                        Air_Foil_Data_Y(B, K)) ^ 2
                    SNTH = Math.Sin(Theta(A, K) - Theta(B, K))
                    CSTH = Math.Cos(Theta(A, K) - Theta(B, K))
                    DYN = (Control_X(A, K) - Air_Foil_Data_X(B, K)) * Math.Sin(Theta(B, K)) - _
                           (Control_Y(A, K) - Air_Foil_Data_Y(B, K)) * Math.Cos(Theta(B, K))
                    P1 = Math.Log(1 + (Pan_Length(B, K) ^ 2 + 2 * DXN * Pan_Length(B, K)) / D)
                    P2 = Math.Atan(DYN * Pan_Length(B, K) / (D + DXN * Pan_Length(B, K)))
                    ' Moves P2 into the correct quadrant when the atan denominator is negative,
                    ' then keeps it at most Pi.
                    If D + DXN * Pan_Length(B, K) < 0 Then P2 = P2 + Pi
                    If P2 > Pi Then P2 = P2 - 2 * Pi
                    P3 = (Control_X(A, K) - Air_Foil_Data_X(B, K)) * Math.Sin(Theta(A, K) - _
                        2 * Theta(B, K)) + (Control_Y(A, K) - Air_Foil_Data_Y(B, K)) * _
                        Math.Cos(Theta(A, K) - 2 * Theta(B, K))
                    P4 = (Control_X(A, K) - Air_Foil_Data_X(B, K)) * Math.Cos(Theta(A, K) - _
                        2 * Theta(B, K)) - (Control_Y(A, K) - Air_Foil_Data_Y(B, K)) * _
                        Math.Sin(Theta(A, K) - 2 * Theta(B, K))

                    CN2(A, B) = CSTH + 0.5 * P4 * P1 / Pan_Length(B, K) - (DXN * SNTH + CSTH * _
                        DYN) * P2 / Pan_Length(B, K)
                    ' CN1/CT1 belong to panel B's start node and CN2/CT2 to its end node, for
                    ' normal and tangential influence at control point A.
                    CN1(A, B) = 0.5 * CSTH * P1 + SNTH * P2 - CN2(A, B)
                    CT2(A, B) = SNTH + 0.5 * P3 * P1 / Pan_Length(B, K) + (DXN * CSTH - SNTH * _
                        DYN) * P2 / Pan_Length(B, K)
                    CT1(A, B) = 0.5 * SNTH * P1 - CSTH * P2 - CT2(A, B)
                End If
            Next B
        Next A


        For A = 1 To Foil_Data_Count(K) - 1

            An(A, 1) = CN1(A, 1)

            For B = 2 To Foil_Data_Count(K) - 1

                ' Each interior node is the end of panel B-1 and the start of panel B, so both
                ' contributions add into one column.
                An(A, B) = CN1(A, B) + CN2(A, B - 1)

            Next B

            An(A, Foil_Data_Count(K)) = CN2(A, Foil_Data_Count(K) - 1)
        Next A

        For A = Foil_Data_Count(K) To Foil_Data_Count(K) + 2
            For B = 1 To Foil_Data_Count(K) + 2
                An(A, B) = 0
            Next B
        Next A

        For A = 1 To Foil_Data_Count(K) - 1
            B = Foil_Data_Count(K)

            An(A, B + 1) = 0
            ' Every control-point row gets 1 in column N+2 and 0 in column N+1.
            An(A, B + 2) = 1
        Next A

        ' Row N weights the first and last nodes equally.
        An(Foil_Data_Count(K), 1) = 1
        An(Foil_Data_Count(K), Foil_Data_Count(K)) = 1

        A = 2

        ' Row N+1 combines the first three nodes with weights from the first two panel lengths;
        ' the weights always sum to zero. Example: lengths 1 and 2 give about -0.417, 0.5 and
        ' -0.083.
        DX = Pan_Length(A - 1, K) + Pan_Length(A, K)
        SX = Pan_Length(A - 1, K)
        D = (SX * SX) / 2
        DS = Pan_Length(A - 1, K) * Pan_Length(A, K)

        An(Foil_Data_Count(K) + 1, A - 1) = (-1 + SX / DX + D / DS)
        An(Foil_Data_Count(K) + 1, A) = (1 - 2 * D / DS)
        An(Foil_Data_Count(K) + 1, A + 1) = (-SX / DX + D / DS)

        ' With equal first panels all three weights are zero (e.g. lengths L,L give -1+0.5+0.5,
        ' 1-1 and -0.5+0.5), so a plain difference of nodes 1 and 2 is used instead.
        If An(Foil_Data_Count(K) + 1, A - 1) = 0 And An(Foil_Data_Count(K) + 1, A) = 0 And _
            An(Foil_Data_Count(K) + 1, A + 1) = 0 Then

            An(Foil_Data_Count(K) + 1, A - 1) = -1
            An(Foil_Data_Count(K) + 1, A) = 1
        End If
        An(Foil_Data_Count(K) + 2, Foil_Data_Count(K) + 1) = 1

        A = 2 * Foil_Data_Count(K) - 2
        ' Walks back from the upper trailing edge to the first upper point at or forward of 0.48
        ' chord, i.e. within 2% of the trailing edge.
        Do While Air_Foil_Profile_X(A, K) / Chord(K) > 0.48
            A = A - 1
        Loop
        Xmx = A


        DX = Air_Foil_Profile_X(2 * Foil_Data_Count(K) - 1, K) - Air_Foil_Profile_X(Xmx, K)
        DY = Air_Foil_Profile_Y(Xmx, K) - Air_Foil_Profile_Y(2 * Foil_Data_Count(K) - 1, K)

        Upper_Trailing_Edge_Angle(K) = ATAN3(DY, DX)
        ' Slope of the upper trailing-edge line, (Y_te - Y_mx)/(X_te - X_mx), used to find where
        ' the lines meet.
        Temp_Upper_Trailing_Edge_Angle = -DY / DX

        ' Upper angle is forced to 0 when that point lies below the trailing edge.
        If DY < 0 Then Upper_Trailing_Edge_Angle(K) = 0

        A = 2
        Do While Air_Foil_Profile_X(A, K) / Chord(K) > 0.48
            A = A + 1
        Loop
        Xmn = A

        DX = Air_Foil_Profile_X(1, K) - Air_Foil_Profile_X(Xmn, K)
        DY = Air_Foil_Profile_Y(1, K) - Air_Foil_Profile_Y(Xmn, K)

        Lower_Trailing_Edge_Angle(K) = ATAN3(DY, DX)
        ' Slope of the lower trailing-edge line through Xmn and point 1.
        Temp_Lower_Trailing_Edge_Angle = DY / DX

        Chord_Extension(K) = 0
        ' Only when the lower trailing edge sits below the upper one does it intersect the two
        ' lines. The x where they meet, if aft of point 1, gives Chord_Extension as the extra
        ' length over Chord.
        If Air_Foil_Profile_Y(1, K) < Air_Foil_Profile_Y(2 * Foil_Data_Count(K) - 1, K) Then

            Temp_Chord_Extension = (Air_Foil_Profile_Y(Xmn, K) - Air_Foil_Profile_Y(Xmx, K) + _
                    Air_Foil_Profile_X(Xmx, K) * Temp_Upper_Trailing_Edge_Angle - _
                    Air_Foil_Profile_X(Xmn, K) * Temp_Lower_Trailing_Edge_Angle) / _
                    (Temp_Upper_Trailing_Edge_Angle - Temp_Lower_Trailing_Edge_Angle)

            If Temp_Chord_Extension > Air_Foil_Profile_X(1, K) Then Chord_Extension(K) = _
                        (Temp_Chord_Extension - Air_Foil_Profile_X(1, K)) / Chord(K)

        End If

        Exit Sub

MatrixSetupError:
        Call SaveAllParametersOnError("Matrix_Setup")
    End Sub
End Class
