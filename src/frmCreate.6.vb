' Drives an airfoil design toward three target conditions and builds its shape.
' Satisfy_Convergence repeatedly asks Convergence_Loop_Error which of Equation_13, Equation_14 or
' Equation_15 has the largest residual and calls the matching solver. Each solver nudges one
' design parameter (a slope, End_V or a pressure recovery value), rebuilds V through
' Velocity_Profile and P through P_Function, and re-evaluates. All of them share V, P, the
' Spline_X/Spline_Y tables and per-airfoil arrays indexed by Airfoil. Generate_Airfoil turns P and
' V into camber slopes, integrates them into X_Data/Y_Data, normalizes the chord and stores the
' coordinates, with errors routed to CreateErrorRestore, SaveAllCreationParametersOnError or a
' retry prompt.
Option Strict Off
Option Explicit On
Partial Friend Class frmCreate
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed-step correction: each pass rebuilds V and P, evaluates the Equation_14 residual and
    ''' moves one mid-surface slope against it, for at most 49 passes or until the residual is
    ''' within 1e-11. Symmetric designs move Slope(6) by 0.25 times the residual, upper designs move
    ''' Slope(6) by 0.5 times, and lower designs move Slope(7) by 0.5 times with the opposite sign.
    ''' </summary>
    Public Sub Converge_Equation14_Front()

        On Error GoTo EquationError

        'Adjusts the slopes to satisfy Equation_14: trailing edge velocity = 0

        Dim N_Converge As Integer
        Dim SN As Integer
        Dim Equation14, Equation14_Y As Double

        'Retrieve New Slope At Theta = Pi For Top Surface
        N_Converge = 1
        Equation14_Y = 1
        While Math.Abs(Equation14_Y) > 1.0E-11 And N_Converge < 50
            'Satisfy the velocity requirement at the end of the velocity profile
            'in order to compute correct boundary layer behavior
            Call Velocity_Profile()
            ' frmCreateErrorFlag is checked after each point and, when set, jumps to
            ' CreateErrorRestore before Equation_14 is evaluated.
            For SN = 1 To Foil_Data_Count(Airfoil)
                P(SN) = P_Function(SN)
                If frmCreateErrorFlag Then GoTo EquationError
            Next SN
            Equation14_Y = Equation_14(P)

            If Symmetric_Create_Option Then ' for a symmetric airfoil
                'Revise the slope at theta = Pi /2
                'This insures a smooth velocity profile
                Slope(6, Airfoil) = Slope(6, Airfoil) - 0.25 * Equation14_Y
                ' A step that pushes Slope(6) below Slope(5) or above 72.95 times Degree is pulled
                ' back.
                If Slope(6, Airfoil) < Slope(5, Airfoil) Or Slope(6, Airfoil) / Degree > 72.95 Then
                    If Slope(6, Airfoil) < Slope(5, Airfoil) Then ' force lower slopes to be monotonic
                        ' Backs out 0.24 of the 0.25 step, leaving a net move of 0.01 times the
                        ' residual; a residual of 0.02 gives -0.005 then +0.0048, net -0.0002.
                        ' Slopes 5 down to 1 are then capped so none exceeds the one above it,
                        ' keeping Slope(1..6) non-decreasing.
                        Slope(6, Airfoil) = Slope(6, Airfoil) + 0.24 * Equation14_Y
                        For SN = 5 To 1 Step -1
                            If Slope(SN, Airfoil) > Slope(SN + 1, Airfoil) Then
                                Slope(SN, Airfoil) = Slope(SN + 1, Airfoil)
                            End If
                        Next SN
                    Else
                        ' Above the limit, Slope(6) is clamped to exactly 72.95 times Degree.
                        Slope(6, Airfoil) = 72.95 * Degree
                    End If
                End If
                Symmetric_Option_Selected()
            Else
                If mnuUpper.Checked Then
                    'Revise the slope at theta = Pi /2
                    'This insures a smooth velocity profile
                    Slope(6, Airfoil) = Slope(6, Airfoil) - 0.5 * Equation14_Y
                    If Slope(6, Airfoil) < Slope(5, Airfoil) Or Slope(6, Airfoil) / Degree > 72.95 Then
                        If Slope(6, Airfoil) < Slope(5, Airfoil) Then ' force lower slopes to be monotonic
                            ' Same pullback as the symmetric case with a 0.5 step: 0.49 is undone,
                            ' for a net move of 0.01 times the residual, then Slope(1..6) is made
                            ' non-decreasing.
                            Slope(6, Airfoil) = Slope(6, Airfoil) + 0.49 * Equation14_Y
                            For SN = 5 To 1 Step -1
                                If Slope(SN, Airfoil) > Slope(SN + 1, Airfoil) Then
                                    Slope(SN, Airfoil) = Slope(SN + 1, Airfoil)
                                End If
                            Next SN
                        Else
                            Slope(6, Airfoil) = 72.95 * Degree
                        End If
                    End If
                Else
                    'Revise the slope at theta = -Pi /2
                    'This insures a smooth velocity profile
                    'Note: the bottom surface profile is measured in the
                    'direction opposite to the flow in the inside
                    'of the profile
                    Slope(7, Airfoil) = Slope(7, Airfoil) + 0.5 * Equation14_Y
                    ' The lower-surface slope moves with the opposite sign and must stay at or
                    ' below Slope(6) and at or above -72.95 times Degree.
                    If Slope(7, Airfoil) > Slope(6, Airfoil) Or Slope(7, Airfoil) / Degree < -72.95 Then
                        If Slope(7, Airfoil) > Slope(6, Airfoil) Then ' force lower slopes to be monotonic
                            ' Undoes 0.49 of the step, then raises Slopes 8 to 12 where needed so
                            ' Slope(7..12) never decreases with index.
                            Slope(7, Airfoil) = Slope(7, Airfoil) - 0.49 * Equation14_Y
                            For SN = 8 To 12
                                If Slope(SN, Airfoil) < Slope(SN - 1, Airfoil) Then
                                    Slope(SN, Airfoil) = Slope(SN - 1, Airfoil)
                                End If
                            Next SN
                        Else
                            Slope(7, Airfoil) = -72.95 * Degree
                        End If
                    End If
                End If
            End If

            N_Converge = N_Converge + 1
        End While

        Exit Sub

EquationError:
        Call CreateErrorRestore()
    End Sub

    ''' <summary>
    ''' Secant solve of Equation_14 for End_V, the value both end splines of Velocity_Profile start
    ''' from. The first trial subtracts the residual from End_V. Later trials take the root of the
    ''' line through the last two (End_V, residual) pairs, for at most 19 loop passes.
    ''' </summary>
    Public Sub Converge_Equation14_End()

        On Error GoTo EquationError

        'Uses the secant method to satisfy Equation_14: trailing edge velocity = 0

        Dim N_Converge As Integer
        Dim SN As Integer
        Dim V_End, V_End_Old As Double
        Dim Equation14_1, Equation14, d_Equation14 As Double
        Dim V_End_Temp1, V_End_Temp2, dV_End As Double

        N_Converge = 1
        Call Velocity_Profile()
        For SN = 1 To Foil_Data_Count(Airfoil)
            P(SN) = P_Function(SN)
            If frmCreateErrorFlag Then GoTo EquationError
        Next SN
        Equation14 = Equation_14(P)
        ' Temp1 keeps the starting End_V, whose residual is in Equation14; Temp2 holds the first
        ' trial.
        V_End_Temp1 = End_V(Airfoil)
        End_V(Airfoil) = End_V(Airfoil) - Equation14
        V_End_Temp2 = End_V(Airfoil)

        ' The exit test reads the residual of the previous trial, so on exit End_V holds one
        ' further secant step past the point that met 1e-12.
        Do While Math.Abs(Equation14) > 1.0E-12 And N_Converge < 20
            Call Velocity_Profile()
            For SN = 1 To Foil_Data_Count(Airfoil)
                P(SN) = P_Function(SN)
                If frmCreateErrorFlag Then GoTo EquationError
            Next SN
            Equation14_1 = Equation_14(P)
            d_Equation14 = Equation14_1 - Equation14
            ' For example, End_V 1.0 with residual 0.2 gives trial 0.8. If that trial gives 0.05,
            ' the slope is (0.8-1.0)/(0.05-0.2)=1.333 and the new End_V is 1.0-1.333*0.2=0.733. A
            ' residual change of 1e-20 or less leaves End_V as it is.
            If Math.Abs(d_Equation14) > 1.0E-20 Then
                dV_End = (V_End_Temp2 - V_End_Temp1) / d_Equation14
                End_V(Airfoil) = V_End_Temp1 - dV_End * Equation14
            End If
            ' Shifts the pair so the next pass pairs the trial just evaluated with the new End_V.
            V_End_Temp1 = V_End_Temp2
            Equation14 = Equation14_1
            V_End_Temp2 = End_V(Airfoil)
            N_Converge = N_Converge + 1
        Loop

        Exit Sub

EquationError:
        Call CreateErrorRestore()
    End Sub

    ''' <summary>
    ''' Same secant scheme as Converge_Equation14_End, applied to Equation_15. The unknown is
    ''' Top_Pressure_Recovery when mnuUpper is checked and Bottom_Pressure_Recovery otherwise. The
    ''' first trial adds the residual to the top value but subtracts it from the bottom value; later
    ''' steps use the secant root for either surface.
    ''' </summary>
    Public Sub Converge_Equation15()

        On Error GoTo EquationError

        'Uses the secant method to satisfy Equation_15: Top or Bottom Split Streamline = Chord Line

        Dim N_Converge As Integer
        Dim SN As Integer
        Dim Pressure_Recovery_Old As Double
        Dim Pressure_Recovery As Double
        Dim Pressure_Recovery_d As Double
        Dim Equation15, Equation15_1 As Double
        Dim Equation15_Temp1, Equation15_Temp2 As Double
        Dim dPressure_Recovery As Double

        'Begin Secant Convergence Method
        N_Converge = 1
        Call Velocity_Profile()
        For SN = 1 To Foil_Data_Count(Airfoil)
            P(SN) = P_Function(SN)
            If frmCreateErrorFlag Then GoTo EquationError
        Next SN
        Equation15 = Equation_15(P)
        If mnuUpper.Checked Then
            Equation15_Temp1 = Top_Pressure_Recovery(Airfoil)
            Top_Pressure_Recovery(Airfoil) = Top_Pressure_Recovery(Airfoil) + Equation15
            Equation15_Temp2 = Top_Pressure_Recovery(Airfoil)
        Else
            Equation15_Temp1 = Bottom_Pressure_Recovery(Airfoil)
            Bottom_Pressure_Recovery(Airfoil) = Bottom_Pressure_Recovery(Airfoil) - Equation15
            Equation15_Temp2 = Bottom_Pressure_Recovery(Airfoil)
        End If

        'Critical Equation 15 Loop: enforces splitting stream lines along chord for lift coeffifient
        Do While Math.Abs(Equation15) > 1.0E-12 And N_Converge < 20
            Call Velocity_Profile()
            For SN = 1 To Foil_Data_Count(Airfoil)
                P(SN) = P_Function(SN)
                If frmCreateErrorFlag Then GoTo EquationError
            Next SN
            Equation15_1 = Equation_15(P)
            ' Pressure_Recovery here holds the change in residual between the last two trials, the
            ' secant denominator.
            Pressure_Recovery = Equation15_1 - Equation15
            'Retrieve New Pressure_Recovery_d
            If Math.Abs(Pressure_Recovery) > 1.0E-20 Then
                dPressure_Recovery = (Equation15_Temp2 - Equation15_Temp1) / Pressure_Recovery
                If mnuUpper.Checked Then
                    Top_Pressure_Recovery(Airfoil) = Equation15_Temp1 - dPressure_Recovery * Equation15
                Else
                    Bottom_Pressure_Recovery(Airfoil) = Equation15_Temp1 - dPressure_Recovery * Equation15
                End If
            End If
            Equation15_Temp1 = Equation15_Temp2
            Equation15 = Equation15_1
            ' mnuUpper.Checked is read again on each pass, so the surface being adjusted follows
            ' the menu's current state.
            If mnuUpper.Checked Then
                Equation15_Temp2 = Top_Pressure_Recovery(Airfoil)
            Else
                Equation15_Temp2 = Bottom_Pressure_Recovery(Airfoil)
            End If
            N_Converge = N_Converge + 1
        Loop
        Exit Sub

EquationError:
        Call CreateErrorRestore()

    End Sub

    ''' <summary>
    ''' Rebuilds V and P once and reports through its ByRef arguments the largest absolute residual
    ''' of Equation_13, Equation_14 and Equation_15, and which of them (13, 14 or 15) produced it.
    ''' On an error the outputs keep whatever values they held on entry.
    ''' </summary>
    Public Sub Convergence_Loop_Error(ByRef Loop_Error As Double, ByRef Convergence_Loop As Integer)

        On Error GoTo EquationError

        Dim SN As Integer
        Dim Equation13 As Double
        Dim Equation14 As Double
        Dim Equation15 As Double

        Call Velocity_Profile()
        For SN = 1 To Foil_Data_Count(Airfoil)
            P(SN) = P_Function(SN)
            If frmCreateErrorFlag Then GoTo EquationError
        Next SN

        Equation13 = Equation_13(P)
        Equation14 = Equation_14(P)
        Equation15 = Equation_15(P)

        Loop_Error = Math.Abs(Equation13)
        Convergence_Loop = 13
        ' Strict comparisons keep the lower-numbered equation on ties; absolute residuals 1e-6,
        ' 3e-6 and 3e-6 report 3e-6 from equation 14.
        If Math.Abs(Equation14) > Loop_Error Then
            Loop_Error = Math.Abs(Equation14)
            Convergence_Loop = 14
        End If
        If Math.Abs(Equation15) > Loop_Error Then
            Loop_Error = Math.Abs(Equation15)
            Convergence_Loop = 15
        End If

        Exit Sub

EquationError:
        Call CreateErrorRestore()
    End Sub

    ''' <summary>
    ''' Works on the worst residual first: each pass runs the solver for the equation
    ''' Convergence_Loop_Error names, then re-measures. It stops after at most 99 passes or once the
    ''' largest residual is within 1e-12. Equation 14 is solved through the slopes or through End_V
    ''' depending on TrailingEdgeAdjust_Option.
    ''' </summary>
    Public Sub Satisfy_Convergence()

        On Error GoTo EquationError

        'Reduces Error in Equations 13, 14, 15 below limit

        Dim Convergence_Loop As Integer
        Dim Loop_Error As Double
        Dim Convergence_C As Integer

        Convergence_C = 1
        ' Each solver changes parameters that feed all three equations, so the worst residual is
        ' chosen again after every call.
        Call Convergence_Loop_Error(Loop_Error, Convergence_Loop)
        Do While Loop_Error > 1.0E-12 And Convergence_C < 100
            If Convergence_Loop = 13 Then Call Converge_Equation13()
            If Convergence_Loop = 14 Then
                If Not TrailingEdgeAdjust_Option Then
                    Call Converge_Equation14_Front()
                Else
                    Call Converge_Equation14_End()
                End If
            End If
            If Convergence_Loop = 15 Then Call Converge_Equation15()
            Convergence_C = Convergence_C + 1
            Call Convergence_Loop_Error(Loop_Error, Convergence_Loop)
        Loop

        ' After the loop, continuous display rebuilds through Create_Airfoil; otherwise only the
        ' velocity profile is recomputed and drawn.
        If ContinuousDisplay_Option Then
            Call Create_Airfoil()
        Else
            If Symmetric_Create_Option = True Then
                Call Symmetric_Option_Selected()
            End If
            Call Velocity_Profile()
            Call Velocity_Draw()
        End If

        Exit Sub

EquationError:
        Call SaveAllCreationParametersOnError("Satisfy_Convergence")

    End Sub

    ''' <summary>
    ''' V is filled from both ends toward a meeting point: the top pass runs forward from index 1
    ''' and the bottom pass backward from Foil_Data_Count, both starting at End_V. Near each end, a
    ''' two-point clamped spline joins End_V to a pressure recovery value. Between breakpoints
    ''' Theta_Slope(k), each segment follows C*|cos(θ/2-Alpha_Zero)|/|cos(θ/2-Slope(k))|, using
    ''' Slopes 1-6 on the top and 12 down to 7 on the bottom.
    ''' </summary>
    Public Sub Velocity_Profile()

        'Computes the airfoil velocity profile from theta = 0 to 2 pi

        On Error GoTo ProfileError

        Dim [STop], SBottom As Double
        Dim T, K, Theta_Slope_R As Integer

        [STop] = End_Slope_Top(Airfoil)
        Spline_X(1) = Circle_Theta(1)
        Spline_Y(1) = End_V(Airfoil)
        SBottom = Top_Pressure_Recovery_Slope(Airfoil)
        ' The first spline spans index 1 to Theta_Slope(1), with End_Slope_Top and
        ' Top_Pressure_Recovery_Slope as its clamped end slopes.
        Spline_X(2) = Circle_Theta(Theta_Slope(1, Airfoil))
        Spline_Y(2) = Top_Pressure_Recovery(Airfoil)
        Form1.Clamped_Spline_Coefficients(2, [STop], SBottom)

        Theta_Slope_R = Theta_Slope(1, Airfoil)
        For T = 1 To Theta_Slope_R
            V(T) = Form1.Spline_Fit(2, Circle_Theta(T))
        Next T
        For K = 1 To 5
            ' After the For loop, T is one past the last index written. The constant is chosen so
            ' the new segment's formula at T-1 reproduces V(T-1), keeping V continuous; V(T-1)=1.2
            ' with a ratio of 0.8 there gives C=1.5.
            SBottom = V(T - 1) / (Math.Abs(Math.Cos(Circle_Theta(T - 1) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T - 1) / 2 - Slope(K, Airfoil))))
            Theta_Slope_R = Theta_Slope(K + 1, Airfoil)
            Do While T <= Theta_Slope_R
                V(T) = SBottom * (Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Slope(K, Airfoil))))
                T = T + 1
            Loop
        Next K
        SBottom = V(T - 1) / (Math.Abs(Math.Cos(Circle_Theta(T - 1) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T - 1) / 2 - Slope(6, Airfoil))))
        ' The top pass ends where θ/2-Alpha_Zero passes π/2, where |cos(θ/2-Alpha_Zero)| goes to
        ' zero, so V tends to zero at the meeting point.
        Do While Circle_Theta(T) / 2 - Alpha_Zero(Airfoil) <= Pi / 2
            V(T) = SBottom * (Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Slope(6, Airfoil))))
            T = T + 1
        Loop

        [STop] = Bottom_Pressure_Recovery_Slope(Airfoil)
        Spline_X(1) = Circle_Theta(Theta_Slope(12, Airfoil))
        Spline_Y(1) = Bottom_Pressure_Recovery(Airfoil)
        SBottom = End_Slope_Bottom(Airfoil)
        Spline_X(2) = Circle_Theta(Foil_Data_Count(Airfoil))
        Spline_Y(2) = End_V(Airfoil)
        Form1.Clamped_Spline_Coefficients(2, [STop], SBottom)

        ' The bottom pass walks backward, so its spline covers Theta_Slope(12) to the last index
        ' and each segment's constant matches V(T+1).
        T = Foil_Data_Count(Airfoil)
        Theta_Slope_R = Theta_Slope(12, Airfoil)
        Do While T >= Theta_Slope_R
            V(T) = Form1.Spline_Fit(2, Circle_Theta(T))
            T = T - 1
        Loop
        For K = 12 To 8 Step -1
            SBottom = V(T + 1) / (Math.Abs(Math.Cos(Circle_Theta(T + 1) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T + 1) / 2 - Slope(K, Airfoil))))
            Theta_Slope_R = Theta_Slope(K - 1, Airfoil)
            Do While T >= Theta_Slope_R
                V(T) = SBottom * (Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Slope(K, Airfoil))))
                T = T - 1
            Loop
        Next K
        SBottom = V(T + 1) / (Math.Abs(Math.Cos(Circle_Theta(T + 1) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T + 1) / 2 - Slope(7, Airfoil))))
        ' Stops at the same θ/2-Alpha_Zero = π/2 boundary from the other side, so an index lying
        ' exactly on it is written by both passes, the bottom pass last.
        Do While Circle_Theta(T) / 2 - Alpha_Zero(Airfoil) >= Pi / 2
            V(T) = SBottom * (Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Slope(7, Airfoil))))
            T = T - 1
        Loop


        Exit Sub

ProfileError:
        ' On any runtime error, Retry restores the last good parameters and Cancel runs the
        ' file-open handler instead.
        If MsgBox("An error occurred in the generation of a velocity profile." _
            & vbCrLf & "Attempt to restore to parameters to the last good airfoil?", _
            MsgBoxStyle.Question + MsgBoxStyle.RetryCancel, Me.Text) _
            = vbRetry Then
            Call Restore_Parameters()
        Else
            Call mnuFileOpen_Click(mnuFileOpen, New System.EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' Builds airfoil coordinates from P and V. For each index it integrates P against 1/tan of
    ''' half the angle difference to get a turning angle, then forms the camber slope components
    ''' dX_dTheta and dY_dTheta. It splines and integrates them into X_Data/Y_Data, normalizes to
    ''' unit chord, closes the trailing edge, checks for a loop and scales by Chord into
    ''' Air_Foil_Data_X/Y.
    ''' </summary>
    Private Sub Generate_Airfoil()

        On Error GoTo EquationError

        Dim T, K, J As Integer
        Dim Parameter(91), Parameter_Half, X_Index, Y_Index As Double
        Dim Velocity_Integral_Theta As Double
        Dim Veolocity_C As Double
        Dim X_Camber, Camber_Slope, Absolute_Integration_Error As Double
        Dim Cosine_Total, Sine_Total, Slope_Cos, Slope_Sin As Double
        Dim X_Slope_Point, Y_Slope_Point, Start_Slope, Y, U As Double
        Dim X_0, Y_0, d_Theta_Half, X_Theta, Y_Theta, dV_dTheta_X, dV_dTheta_Y As Double

        For T = 1 To Foil_Data_Count(Airfoil) 'Spline the Pressure Data for Integration
            P(T) = P_Function(T)
            If frmCreateErrorFlag Then GoTo CalcError
        Next T
        ' The whole P table is splined with one-sided first-difference end slopes so that P can be
        ' sampled between grid points near the singularity.
        For T = 1 To Foil_Data_Count(Airfoil) 'Spline the Pressure Data for Integration
            Spline_X(T) = Circle_Theta(T)
            Spline_Y(T) = P(T)
        Next T
        Start_Slope = (P(2) - P(1)) / dTheta 'Most Common Case
        U = (P(Foil_Data_Count(Airfoil)) - P(Foil_Data_Count(Airfoil) - 1)) / dTheta
        Form1.Clamped_Spline_Coefficients(Foil_Data_Count(Airfoil), Start_Slope, U)

        'Generate Camber Line
        Parameter_Half = Degree / 10
        ' This While visits only the two end indices: T=1, then T=Foil_Data_Count, after which T
        ' exceeds the count.
        T = 1
        While T < Foil_Data_Count(Airfoil) + 1
            X_Index = Parameter_Half
            K = 1
            ' The integrand P/tan((θ'-θ_T)/2) is singular at θ'=θ_T, so at this end the table uses
            ' 20 spline samples from Degree/10 to 2*Degree in steps of Degree/10 instead of grid
            ' points.
            For J = 1 To 20
                Veolocity_C = Form1.Spline_Fit(Foil_Data_Count(Airfoil), X_Index)
                Absolute_Integration_Error = Math.Tan((X_Index - Circle_Theta(T)) / 2)
                Q_Temp(K) = Veolocity_C / Absolute_Integration_Error
                Angle_Temp(K) = X_Index
                X_Index = X_Index + Parameter_Half
                K = K + 1
            Next J
            ' Grid values P(2) to P(90) fill entries 21 to 109. These are followed by 20 more
            ' spline samples starting at Circle_Theta(90)+2*Degree, giving the 129 entries passed
            ' to Spline_Integration.
            Do While K < 110
                Absolute_Integration_Error = Math.Tan((Circle_Theta(K - 19) - Circle_Theta(T)) / 2)
                Q_Temp(K) = P(K - 19) / Absolute_Integration_Error
                Angle_Temp(K) = Circle_Theta(K - 19)
                K = K + 1
            Loop
            X_Index = Circle_Theta(K - 20) + 2 * Degree
            For J = 1 To 20
                Veolocity_C = Form1.Spline_Fit(Foil_Data_Count(Airfoil), X_Index)
                Absolute_Integration_Error = Math.Tan((X_Index - Circle_Theta(T)) / 2)
                Q_Temp(K) = Veolocity_C / Absolute_Integration_Error
                Angle_Temp(K) = X_Index
                X_Index = X_Index + Parameter_Half
                K = K + 1
            Next J
            Call Spline_Integration(129, Velocity_Integral_Theta)
            ' The integral divided by 2π is added to θ/2 to give the slope direction X_Camber.
            Velocity_Integral_Theta = Velocity_Integral_Theta / (2 * Pi)
            Camber_Slope = -4 * Math.Sin(Circle_Theta(T) / 2) * Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(V(T))
            X_Camber = Circle_Theta(T) / 2 + Velocity_Integral_Theta
            dX_dTheta(T) = Camber_Slope * Math.Cos(X_Camber)
            dY_dTheta(T) = Camber_Slope * Math.Sin(X_Camber)
            T = T + Foil_Data_Count(Airfoil) - 1
        End While
        ' For interior indices, the table holds grid P below T, then 20 spline samples from
        ' θ_T-2*Degree to θ_T-Degree/10, then 20 from θ_T+Degree/10 to θ_T+2*Degree, then P(T+1)
        ' to P(91): 130 entries in all. For T=10 that is entries 1-9 from the grid, 10-49 from the
        ' spline and 50-130 from P(11) to P(91).
        For T = 2 To Foil_Data_Count(Airfoil) - 1
            K = 1
            Do While K < T
                Absolute_Integration_Error = Math.Tan((Circle_Theta(K) - Circle_Theta(T)) / 2)
                Q_Temp(K) = P(K) / Absolute_Integration_Error
                Angle_Temp(K) = Circle_Theta(K)
                K = K + 1
            Loop
            X_Index = Circle_Theta(K) - 2 * Degree
            For J = 1 To 20
                Veolocity_C = Form1.Spline_Fit(Foil_Data_Count(Airfoil), X_Index)
                Absolute_Integration_Error = Math.Tan((X_Index - Circle_Theta(T)) / 2)
                Q_Temp(K) = Veolocity_C / Absolute_Integration_Error
                Angle_Temp(K) = X_Index
                X_Index = X_Index + Parameter_Half
                K = K + 1
            Next J
            ' Steps over θ_T itself, where the tangent is zero.
            X_Index = X_Index + Parameter_Half
            For J = 1 To 20
                Veolocity_C = Form1.Spline_Fit(Foil_Data_Count(Airfoil), X_Index)
                Absolute_Integration_Error = Math.Tan((X_Index - Circle_Theta(T)) / 2)
                Q_Temp(K) = Veolocity_C / Absolute_Integration_Error
                Angle_Temp(K) = X_Index
                X_Index = X_Index + Parameter_Half
                K = K + 1
            Next J
            Do While K < 131
                Absolute_Integration_Error = Math.Tan((Circle_Theta(K - 39) - Circle_Theta(T)) / 2)
                Q_Temp(K) = P(K - 39) / Absolute_Integration_Error
                Angle_Temp(K) = Circle_Theta(K - 39)
                K = K + 1
            Loop
            Call Spline_Integration(130, Velocity_Integral_Theta)
            Velocity_Integral_Theta = Velocity_Integral_Theta / (2 * Pi)
            ' Where |V| is below 1e-6, the division by |V| is avoided. The magnitude instead uses
            ' cos and sin terms of the angles over |dV/dθ|, estimated by the five-point one-sided
            ' difference over V(T) to V(T-4), which needs T of at least 5. The direction is turned
            ' a quarter turn (cos becomes -sin, sin becomes cos).
            If Math.Abs(V(T)) < 0.000001 Then
                K = T - 1
                J = T - 2
                Cosine_Total = (-25 * V(T) + 48 * V(K) - 36 * V(J) + 16 * V(J - 1) - 3 * V(J - 2)) / (12 * dTheta)
                Camber_Slope = -2 * (Math.Cos(Circle_Theta(T) / 2) * Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil))) + Math.Sin(Circle_Theta(T) / 2) * Math.Abs(Math.Sin(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil)))) / Math.Abs(Cosine_Total)
                X_Camber = Circle_Theta(T) / 2 + Velocity_Integral_Theta
                dX_dTheta(T) = -Camber_Slope * Math.Sin(X_Camber)
                dY_dTheta(T) = Camber_Slope * Math.Cos(X_Camber)
            Else
                Camber_Slope = -4 * Math.Sin(Circle_Theta(T) / 2) * Math.Abs(Math.Cos(Circle_Theta(T) / 2 - Alpha_Zero(Airfoil))) / Math.Abs(V(T))
                X_Camber = Circle_Theta(T) / 2 + Velocity_Integral_Theta
                dX_dTheta(T) = Camber_Slope * Math.Cos(X_Camber)
                dY_dTheta(T) = Camber_Slope * Math.Sin(X_Camber)
            End If
        Next T

        'Allow the camber line slope to match the angle of attack at the trailing edge
        Start_Slope = (dX_dTheta(2) - dX_dTheta(1)) / dTheta 'Most Common Case
        U = (dX_dTheta(Foil_Data_Count(Airfoil)) - dX_dTheta(Foil_Data_Count(Airfoil) - 1)) / dTheta
        ' Clamped splines of both slope arrays, with first-difference end slopes, are sampled 20
        ' times per grid step in the integration below.
        Call Clamped_Spline_Coefficients_Create(Foil_Data_Count(Airfoil), Start_Slope, U, "dX_dTheta")
        Start_Slope = (dY_dTheta(2) - dY_dTheta(1)) / dTheta 'Most Common Case
        U = (dY_dTheta(Foil_Data_Count(Airfoil)) - dY_dTheta(Foil_Data_Count(Airfoil) - 1)) / dTheta
        Call Clamped_Spline_Coefficients_Create(Foil_Data_Count(Airfoil), Start_Slope, U, "dY_dTheta")

        'Integrate the Camber Line Slope to Achieve the Camber Line
        X_0 = 0
        Y_0 = 0
        For T = 1 To Foil_Data_Count(Airfoil)
            X_0 = X_0 + dX_dTheta(T)
            Y_0 = Y_0 + dY_dTheta(T)
        Next T
        ' X_0 and Y_0 are the slope sums over all points divided by the count minus one; they are
        ' subtracted inside the cos(Alpha_Zero) terms of each integration step.
        X_0 = X_0 / (Foil_Data_Count(Airfoil) - 1)
        Y_0 = Y_0 / (Foil_Data_Count(Airfoil) - 1)
        X_Slope_Point = 0
        ' Trapezoid steps of dTheta/20 start from parameter 0 at the point (1, 0), each averaging
        ' the previous and current spline slopes.
        d_Theta_Half = dTheta / 20
        X_Data(1) = 1
        Y_Data(1) = 0
        X_Index = X_Data(1)
        Y_Index = Y_Data(1)
        dV_dTheta_X = dX_dTheta(1)
        dV_dTheta_Y = dY_dTheta(1)
        For T = 2 To Foil_Data_Count(Airfoil)
            For K = 1 To 20 'Previous Point on Airfoil
                X_Slope_Point = X_Slope_Point + d_Theta_Half
                X_Theta = Spline_Fit_Create(Foil_Data_Count(Airfoil), X_Slope_Point, "dX_dTheta")
                Y_Theta = Spline_Fit_Create(Foil_Data_Count(Airfoil), X_Slope_Point, "dY_dTheta")
                Slope_Cos = (dV_dTheta_X + X_Theta) / 2
                Slope_Sin = (dV_dTheta_Y + Y_Theta) / 2
                X_Index = X_Index + d_Theta_Half * (Slope_Cos - X_0) * Math.Cos(Alpha_Zero(Airfoil)) - d_Theta_Half * Slope_Sin * Math.Sin(Alpha_Zero(Airfoil))
                Y_Index = Y_Index + d_Theta_Half * (Slope_Sin - Y_0) * Math.Cos(Alpha_Zero(Airfoil)) - d_Theta_Half * Slope_Cos * Math.Sin(Alpha_Zero(Airfoil))
                dV_dTheta_X = X_Theta
                dV_dTheta_Y = Y_Theta
            Next K
            X_Data(T) = X_Index
            Y_Data(T) = Y_Index
        Next T


        'Adjust the airfoil to insure that the leading edge point is at x = 0
        X_0 = X_Data(1)
        X_Slope_Point = X_Data(1)
        ' X_Slope_Point becomes the larger of the two end x values.
        If X_Data(1) < X_Data(Foil_Data_Count(Airfoil)) Then X_Slope_Point = X_Data(Foil_Data_Count(Airfoil))
        T = 2
        ' Walks from index 1 while x decreases, so K ends at the first local minimum of x, taken
        ' as the leading edge.
        Do While X_Data(T - 1) > X_Data(T)
            T = T + 1
        Loop
        X_0 = X_Data(T - 1)
        K = T - 1
        ' Dividing by the distance from the leading edge to the farther end maps the leading edge
        ' to x=0 and that end to x=1. Ends at 1.0 and 1.02 with the leading edge at -0.98 give a
        ' scale of 2.0 and x(1)=0.99. A zero distance prompts to restore instead.
        Slope_Cos = X_Slope_Point - X_0
        If Slope_Cos = 0 Then
            If MsgBox("The results are invalid." _
              & vbCrLf & "Attempt to restore to parameters to the last good airfoil?", _
              MsgBoxStyle.Question + MsgBoxStyle.RetryCancel, Me.Text) _
              = vbRetry Then
                Call Restore_Parameters()
            Else
                ErrorFlag = True
            End If
            Exit Sub
        End If
        For T = 1 To Foil_Data_Count(Airfoil)
            X_Data(T) = (X_Data(T) - X_0) / Slope_Cos
            Y_Data(T) = Y_Data(T) / Slope_Cos
        Next T
        ' If the last point lies above the first, the gap is spread linearly over K+1..N by the
        ' fraction (T-K)/(N-K), so the last point lands exactly on the first. X_Data(N) changes
        ' only at the final step, so every step uses the same gap.
        If Y_Data(Foil_Data_Count(Airfoil)) > Y_Data(1) Then
            For T = K + 1 To Foil_Data_Count(Airfoil)
                X_Data(T) = X_Data(T) - (X_Data(Foil_Data_Count(Airfoil)) - X_Data(1)) * (T - K) / (Foil_Data_Count(Airfoil) - K)
                Y_Data(T) = Y_Data(T) - (Y_Data(Foil_Data_Count(Airfoil)) - Y_Data(1)) * (T - K) / (Foil_Data_Count(Airfoil) - K)
            Next T
        End If
        ' Compares the three nearest pairs on either side of the trailing edge; any point from the
        ' end of the array lying above its partner from the start is reported as a loop.
        If Y_Data(Foil_Data_Count(Airfoil) - 1) > Y_Data(2) Or _
            Y_Data(Foil_Data_Count(Airfoil) - 2) > Y_Data(3) Or _
            Y_Data(Foil_Data_Count(Airfoil) - 3) > Y_Data(4) _
            Then
            If MsgBox("The results are invalid." _
              & vbCrLf & "A loop was created inside the trailing edge." _
              & vbCrLf & "Attempt to restore to parameters to the last good airfoil?", _
              MsgBoxStyle.Question + MsgBoxStyle.RetryCancel, Me.Text) _
              = vbRetry Then
                Call Restore_Parameters()
            Else
                ErrorFlag = True
            End If
            Exit Sub
        End If

        ' Stored in reverse order and shifted by half a unit before scaling, so x runs from
        ' -Chord/2 at the leading edge to +Chord/2 at the farther end.
        T = Foil_Data_Count(Airfoil)
        For K = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(T, Airfoil) = Chord(Airfoil) * (X_Data(K) - 0.5)
            Air_Foil_Data_Y(T, Airfoil) = Chord(Airfoil) * Y_Data(K)
            T = T - 1
        Next K

        Exit Sub
' CalcError is reached from the frmCreateErrorFlag check, EquationError from runtime errors.
CalcError:
        Call CreateErrorRestore()
        Exit Sub
EquationError:
        Call SaveAllCreationParametersOnError("Generate_Airfoil")

    End Sub
End Class
