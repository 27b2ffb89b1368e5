Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Management
Imports System.Drawing.Printing
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    '    Purpose:      A subroutine to perform the inviscid airfoil calculations

    '    Local Declarations

    '    J               An index for angle of attack

    '    Subroutines Called

    '    LUDecomposition
    '    Velocity_Pressure
    '    Inviscid_Lift
    '    Inviscid_Pitch
    '    SaveAllParametersOnError

    Private Sub Inviscid(ByRef J As Integer, ByRef K As Integer)
        ' Fills the right-hand side for angle index J of airfoil K and solves through
        ' LUDecomposition. The resulting Ga values are kept as Gamma before velocity, lift and
        ' quarter-chord moment are derived.
        On Error GoTo ErrorHandler

        Dim I, Error_Check As Integer

        'Find the values of the right hand side of the equation

        For I = 1 To (Foil_Data_Count(K) - 1)
            ' One row per panel, 1 to Foil_Data_Count − 1; the three rows after them are zero.
            RHS(I) = Math.Sin(Theta(I, K) - Alpha(J, K))
        Next I

        'Adjust right hand side for the Kutte condition

        RHS(Foil_Data_Count(K)) = 0.0#
        RHS(Foil_Data_Count(K) + 1) = 0.0#
        RHS(Foil_Data_Count(K) + 2) = 0.0#

        'Solve the equation using the LUDecomposition routine

        LUDecomposition(Foil_Data_Count(K) + 2, Error_Check)

        'Check for an error in the LUDecomposition routine

        If (Error_Check = 1) Then
            MsgBox("There is an error in the LUDecomposition routine." & vbNewLine & "  No solution is possible.")
            ErrorFlag = True
            Foil_Data_Count(K) = 0
        Else
            'Data values

            For I = 1 To Foil_Data_Count(K)
                Gamma(I, J, K) = Ga(I)
            Next I

            'Find the inviscid velocity and pressure distributions

            Call Velocity_Pressure(J, K)

            'Find the inviscid lift and pitching moment

            Lift_Coef(J, K) = Inviscid_Lift(J, K)
            Pitch_Mom_25(J, K) = Inviscid_Pitch(J, K, 0.25, 0.0)
        End If

        Exit Sub

ErrorHandler:
        Call SaveAllParametersOnError("Inviscid")

    End Sub


    '    Purpose:      A subroutine to perform the viscous airfoil calculations

    '    Local Declarations

    '    Alpha_Star        The calculated value of the alpha star point
    '    End_Location      The index of the point where the boundary layer calculation starts
    '    Lower_Wake_Lift   The lift due to separation on the lower surface
    '    Lower_Wake_Pitch  The pitching moment due to separation on the lower surface
    '    N                 A counter variable
    '    Next_Point        The index of the point where the boundary layer calculation ends
    '    Slope1            The spline fit slope at the trailing edge of the upper surface
    '    Slope2            The spline fit slope at the trailing edge of the lower surface
    '    Start_Location    The value of the index of the starting location of the boundary layer thickness
    '    Surface_Drag      The skin drag of one surface of the foil
    '    Upper_Wake_Lift   The lift due to separation on the upper surface
    '    Upper_Wake_Pitch  The pitching moment due to separation on the upper surface
    '    Upper_Y_Start     The transition length returned by the boundary layer calculations
    '    Upper_Y_End       The separation length returned by the boundary layer calculations
    '    X                 The larger x value for the search for a y value of 0.0
    '    X_Location        The x offset of the separation point from the trailing edge
    '    Xl                The smaller x value for the search for a y value of 0.0
    '    X_Mid             The midpoint of X and Xl which is used as the zero y value x coordinate if the change is small
    '    Y_Difference      The distance of the separation point from the trailing edge
    '    Y_Location        The y offset of the separation point from the trailing edge
    '    Y_Mid             The spline fit at X_Mid

    '    Subroutines Called

    '    Clamped_Spline_Coefficients
    '    Spline_Fit
    '    Boundary_Layer_Thickness
    '    SaveAllParametersOnError

    Private Sub Viscous(ByRef K As Integer, ByRef L As Integer)
        ' Fits a clamped spline of velocity over all 2 × Foil_Data_Count − 1 surface points and
        ' finds the zero-velocity point. It then marches the boundary layer from that point to
        ' each trailing end and adds the wake lift and moment for separation. Indices above the
        ' zero point are the upper surface and indices below it the lower. K is the angle index
        ' and L the airfoil.
        On Error GoTo ErrorHandler

        Dim N, Start_Location, End_Location, Next_Point As Integer
        Dim Alpha_Star, Surface_Drag As Double
        Dim Upper_Y_Start, Upper_Y_End, Xl, X, X_Mid, Y_Mid As Double
        Dim Slope1, Slope2, X_Location, Y_Location, Y_Difference As Double
        Dim Upper_Wake_Lift, Lower_Wake_Lift, Upper_Wake_Pitch, Lower_Wake_Pitch As Double

        ' Boundary_Layer_Thickness only ever sets this flag, so it must start clear.
        ErrorFlag = False

        Upper_Wake_Lift = 0.0#
        Lower_Wake_Lift = 0.0#
        Upper_Wake_Pitch = 0.0#
        Lower_Wake_Pitch = 0.0#

        'Calculate the boundary layer thickness if there was no error in
        'the inviscid analysis.

        For N = 1 To (2 * Foil_Data_Count(L) - 1)
            ' Velocity_Pressure left a shorter fit in these arrays. The coefficients from the next
            ' call must stay in place through both boundary-layer calls.
            Spline_Y(N) = Velocity(N, K, L)
            Spline_X(N) = Airfoil_Surface(N, L)
            BL_Thickness(N) = 0.0#
        Next N

        'Get the slope of the spline fit lines at the end points

        Slope1 = (Spline_Y(2) - Spline_Y(1)) / (Spline_X(2) - Spline_X(1))
        Slope2 = (Spline_Y(2 * Foil_Data_Count(L) - 1) - Spline_Y(2 * Foil_Data_Count(L) - 2)) / (Spline_X(2 * Foil_Data_Count(L) - 1) - Spline_X(2 * Foil_Data_Count(L) - 2))

        Clamped_Spline_Coefficients(2 * Foil_Data_Count(L) - 1, Slope1, Slope2)

        'Find the index of the last point that has a negative or zero pressure gradient
        'The approximate value of the minimum pressure coefficient is found for
        'laminar separation on the upper surface
        'The data is searched backwards from the trailing edge to the point
        'where the data is no longer decelerating from the low pressure point

        N = 2 * Foil_Data_Count(L) - 1

        ' Stops at the last point with zero or negative velocity, so Start_Location is the first
        ' of the trailing run of positive velocities.
        Do While (Spline_Y(N) > 0.0#)
            N = N - 1
        Loop

        'Start of boundary layer thickness

        Start_Location = N + 1

        ' The march starts at End_Location, never on the zero point. If the point before
        ' Start_Location is zero, Start_Location moves back onto it and the march begins one point
        ' past it. If Start_Location itself is zero, End_Location moves one past it. Starting on
        ' the zero point would make the starting distance and velocity both zero.
        End_Location = Start_Location

        'Find alpha star

        If (Math.Abs(Spline_Y(Start_Location - 1)) < 0.00000001) Then
            'Method for a large pressure gradient change

            Start_Location = Start_Location - 1
            Spline_Y(Start_Location) = 0.0#
            Alpha_Star = Spline_X(Start_Location)
        ElseIf (Math.Abs(Spline_Y(Start_Location)) < 0.00000001) Then
            Spline_Y(Start_Location) = 0.0#
            Alpha_Star = Spline_X(Start_Location)
            End_Location = Start_Location + 1
        Else
            'Method for a small pressure gradient change

            Xl = Spline_X(Start_Location)
            X = Spline_X(Start_Location - 1)

            'Find the value of x which corresponds to a y value of 0.0

            N = 1

            ' Bisects between the non-positive and positive points. It ends within 1e-8 of zero or
            ' after about 500 halvings, keeping the last midpoint.
            Do
                N = N + 1

                If (N > 500) Then
                    Exit Do
                End If

                X_Mid = (Xl + X) / 2.0#
                Y_Mid = Spline_Fit(2 * Foil_Data_Count(L) - 1, X_Mid)

                If (Y_Mid > 0.00000001) Then
                    Xl = X_Mid
                ElseIf (Y_Mid < -0.00000001) Then
                    X = X_Mid
                Else
                    Exit Do
                End If
            Loop

            Alpha_Star = X_Mid
        End If

        'End of boundary layer thickness

        Next_Point = 2 * Foil_Data_Count(L) - 1

        ' Seeding both lengths with the trailing-end arc length leaves that value when no
        ' transition is found.
        Upper_Y_Start = Spline_X(Next_Point)
        Upper_Y_End = Spline_X(Next_Point)

        'Find the boundary thickness

        Call Boundary_Layer_Thickness(K, L, End_Location, Next_Point, Alpha_Star, Surface_Drag, Upper_Y_Start, Upper_Y_End, Upper_LaminarTurbulent_Transition_Length(L))

        'If there was no error in the boundary thickness calculations,
        'then calculate the lift and pitching moment due to the wake rollup

        If (ErrorFlag = False) Then
            ' Upper drag is stored raw; the lower pass adds its drag and divides by Chord, so the
            ' upper pass must come first.
            Drag_Coef(K, L) = Surface_Drag
            Upper_Separation_Length(K, L) = Upper_Y_End
            Upper_Transition_Length(K, L) = Upper_Y_Start

            'Put the boundary layer thickness values in the table for use later

            For N = Start_Location To (2 * Foil_Data_Count(L) - 1)
                Boundary_Thickness(N, K, L) = BL_Thickness(N)
            Next N

            'Make sure that the boundary layer thickness does not get smaller
            'with larger x values (reverse flow)

            For N = Start_Location + 1 To (2 * Foil_Data_Count(L) - 1)
                ' Thickness is made non-decreasing toward the trailing end: 0.003 followed by
                ' 0.002 becomes 0.003, 0.003.
                If (Boundary_Thickness(N, K, L) < Boundary_Thickness(N - 1, K, L)) Then
                    Boundary_Thickness(N, K, L) = Boundary_Thickness(N - 1, K, L)
                End If
            Next N

            'If there is separation flow on the upper surface close to the trailing edge
            'then calculate the effect of the separation on the lift and pitching moment.
            'This calculation is also used if there is separation flow over the entire length.

            If (Upper_Y_End < Spline_X(2 * Foil_Data_Count(L) - 1)) Then
                N = 2 * Foil_Data_Count(L) - 1

                Do While (Spline_X(N) > Upper_Y_End)
                    N = N - 1
                Loop

                ' The separation point is interpolated linearly in arc length between points N and
                ' N + 1. Its position is taken relative to point 2 × Foil_Data_Count − 1, and
                ' Y_Difference is the straight distance between the two.
                X_Location = Air_Foil_Profile_X(2 * Foil_Data_Count(L) - 1, L) - (Air_Foil_Profile_X(N, L) - ((Air_Foil_Profile_X(N, L) - Air_Foil_Profile_X(N + 1, L)) * (Airfoil_Surface(N, L) - Upper_Y_End) / (Airfoil_Surface(N, L) - Airfoil_Surface(N + 1, L))))
                Y_Location = (Air_Foil_Profile_Y(N, L) - ((Air_Foil_Profile_Y(N, L) - Air_Foil_Profile_Y(N + 1, L)) * (Airfoil_Surface(N, L) - Upper_Y_End) / (Airfoil_Surface(N, L) - Airfoil_Surface(N + 1, L)))) - Air_Foil_Profile_Y(2 * Foil_Data_Count(L) - 1, L)
                Y_Difference = Math.Pow((Math.Pow(X_Location, 2.0#) + Math.Pow(Y_Location, 2.0#)), 0.5)

                'If the three points are collinear and the separation line extended doesn't
                'come to the end point within rounding error, then the value of L will exceed
                'the chord length.  Correct for that error here

                If (Y_Difference > Chord(L)) Then
                    Y_Difference = Chord(L)
                End If

                'Small displacement of the lift from the 0.25 chord point due to the
                'small displacement from the change in the angle of attack caused by the
                'wake "thickness".  The signs are negative because this is an opposing moment.

                Upper_Wake_Lift = -2.0# * Pi * (Alpha(K, L) + Upper_Trailing_Edge_Angle(L)) * Y_Difference / Chord(L)

                ' Upper separation can only lower the lift. Alpha 0.1, trailing edge angle 0.05
                ' and Y_Difference / Chord 0.2 give −2π × 0.15 × 0.2 ≈ −0.188.
                If (Upper_Wake_Lift > 0.0#) Then
                    Upper_Wake_Lift = 0.0#
                End If

                ' The moment change is 0.0275 of the lift change, about −0.0052 for the lift
                ' above.
                Upper_Wake_Pitch = 0.0275 * Upper_Wake_Lift
            End If
        End If

        'Find the index of the first point that has a negative or zero pressure gradient
        'The approximate value of the minimum pressure coefficient is found for
        'laminar separation on the lower surface
        'The data is searched backwards from the leading edge to the point
        'where the data is no longer decelerating from the low pressure point

        'Start of boundary layer thickness

        End_Location = Start_Location - 1

        ' Last − First is not greater than 1 here, so the lower march runs toward point 1 from the
        ' point just below Start_Location.
        Next_Point = 1

        Upper_Y_Start = Spline_X(Next_Point)
        Upper_Y_End = Spline_X(Next_Point)

        'Find the boundary thickness

        Call Boundary_Layer_Thickness(K, L, End_Location, Next_Point, Alpha_Star, Surface_Drag, Upper_Y_Start, Upper_Y_End, Lower_LaminarTurbulent_Transition_Length(L))

        'If there was no error in the boundary thickness calculations,
        'then calculate the lift and pitching moment due to the wake rollup

        If (ErrorFlag = False) Then
            ' Both surface drags are summed and turned into a coefficient here. A flag left set by
            ' the upper pass skips this block.
            Drag_Coef(K, L) = (Surface_Drag + Drag_Coef(K, L)) / Chord(L)
            Lower_Separation_Length(K, L) = Upper_Y_End
            Lower_Transition_Length(K, L) = Upper_Y_Start

            'Put the boundary layer thickness values in the table for use later

            For N = Start_Location - 1 To 1 Step -1
                Boundary_Thickness(N, K, L) = BL_Thickness(N)
            Next N

            'Make sure that the boundary layer thickness does not get smaller
            'with smaller x values (reverse flow)

            For N = Start_Location - 2 To 1 Step -1
                ' Thickness is made non-decreasing toward point 1, the lower trailing end.
                If (Boundary_Thickness(N, K, L) < Boundary_Thickness(N + 1, K, L)) Then
                    Boundary_Thickness(N, K, L) = Boundary_Thickness(N + 1, K, L)
                End If
            Next N

            'If there is separation flow on the lower surface close to the trailing edge
            'then calculate the effect of the separation on the lift and pitching moment.
            'This calculation is also used if there is separation flow over the entire length.

            If (Upper_Y_End > Airfoil_Surface(1, L)) Then
                ' Scans up from point 2 until points N − 1 and N bracket the separation arc
                ' length. The position is measured from point 1.
                N = 2

                Do While (Airfoil_Surface(N, L) < Upper_Y_End)
                    N = N + 1
                Loop

                X_Location = Air_Foil_Profile_X(N, L) - ((Air_Foil_Profile_X(N, L) - Air_Foil_Profile_X(N - 1, L)) * (Airfoil_Surface(N, L) - Upper_Y_End) / (Airfoil_Surface(N, L) - Airfoil_Surface(N - 1, L))) - Air_Foil_Profile_X(1, L)
                Y_Location = Air_Foil_Profile_Y(1, L) - (Air_Foil_Profile_Y(N, L) - ((Air_Foil_Profile_Y(N, L) - Air_Foil_Profile_Y(N - 1, L)) * (Airfoil_Surface(N, L) - Upper_Y_End) / (Airfoil_Surface(N, L) - Airfoil_Surface(N - 1, L))))
                Y_Difference = Math.Pow((Math.Pow(X_Location, 2.0#) + Math.Pow(Y_Location, 2.0#)), 0.5)

                'If the three points are collinear and the separation line extended doesn't
                'come to the end point within rounding error, then the value of L will exceed
                'the chord length.  Correct for that error here

                If (Y_Difference > Chord(L)) Then
                    Y_Difference = Chord(L)
                End If

                'Small displacement of the lift and pitching moment due to the wake rollup

                If (Lower_Trailing_Edge_Angle(L) < Pi) Then
                    ' An angle of π or more is used as angle − 2π.
                    Lower_Wake_Lift = -2.0# * Pi * ((Alpha(K, L) - Lower_Trailing_Edge_Angle(L)) * Y_Difference / Chord(L))
                Else
                    Lower_Wake_Lift = -2.0# * Pi * ((Alpha(K, L) - Lower_Trailing_Edge_Angle(L) + 2.0# * Pi) * Y_Difference / Chord(L))
                End If

                'The lift from separation on the lower surface cannot be negative

                If (Lower_Wake_Lift < 0.0#) Then
                    Lower_Wake_Lift = 0.0#
                End If

                Lower_Wake_Pitch = 0.0275 * Lower_Wake_Lift
            End If

            'Add the viscous lift and pitching moment to the inviscid lift and pitching moment

            Lift_Coef(K, L) = Lift_Coef(K, L) + Upper_Wake_Lift + Lower_Wake_Lift
            ' Corrections are added to the stored values, so running this twice for one angle adds
            ' them twice.
            Pitch_Mom_25(K, L) = Pitch_Mom_25(K, L) + Upper_Wake_Pitch + Lower_Wake_Pitch
        End If

        'If there is an error in the calculations, then set the
        'lift and pitching moment to 0

        If (ErrorFlag = True) Then
            Lift_Coef(K, L) = 0.0#
            Pitch_Mom_25(K, L) = 0.0#

            'Set the boundary layer thickness values in the table to zero

            For N = 1 To (2 * Foil_Data_Count(L) - 1)
                Boundary_Thickness(N, K, L) = 0.0#
            Next N

            ' Cleared so the next angle of attack starts without the flag.
            ErrorFlag = False
        End If

        Exit Sub

ErrorHandler:
        Call SaveAllParametersOnError("Viscous")

    End Sub

    '    Purpose:      A subroutine to find the velocity and pressure values

    '    Local Declarations

    '    Grad1                   The local gradient at the starting point
    '    Grad2                   The local gradient at the ending point
    '    I, J                    Counter variables

    '    Subroutines Called

    '    Clamped_Spline_Coefficients
    '    Spline_Fit
    '    SaveAllParametersOnError

    Public Sub Velocity_Pressure(ByRef K As Integer, ByRef L As Integer)
        ' K is the angle index and L the airfoil. Even indices of Velocity hold control-point
        ' values; odd ones come from a spline over control-point arc length. The spline arrays are
        ' left holding this shorter fit.
        On Error GoTo ErrorHandler

        Dim I, J As Integer
        Dim Grad1, Grad2 As Double

        'Store the values of the inviscid velocity in a temporary matrix, Spline_Y
        'and get the value of the surface length for those x points

        For I = 1 To (Foil_Data_Count(L) - 1)
            Spline_Y(I) = 0.0#

            For J = 1 To Foil_Data_Count(L) - 1
                ' Induced velocity from the Gamma values at both ends of every panel, plus
                ' cos(Theta − Alpha), all scaled by Free_Stream.
                Spline_Y(I) = Spline_Y(I) + (CT1(I, J) * Gamma(J, K, L) + CT2(I, J) * Gamma(J + 1, K, L))
            Next J

            Spline_Y(I) = Spline_Y(I) + Math.Cos(Theta(I, L) - Alpha(K, L))
            Spline_Y(I) = Spline_Y(I) * Free_Stream(K, L)
            Spline_X(I) = Control_Length(I, L)
        Next I

        Grad1 = (Spline_Y(2) - Spline_Y(1)) / (Spline_X(2) - Spline_X(1))
        Grad2 = (Spline_Y(Foil_Data_Count(L) - 1) - Spline_Y(Foil_Data_Count(L) - 2)) / (Spline_X(Foil_Data_Count(L) - 1) - Spline_X(Foil_Data_Count(L) - 2))

        'Calculate the necessary factors for the spline fit over the length of the airfoil

        Clamped_Spline_Coefficients(Foil_Data_Count(L) - 1, Grad1, Grad2)

        'Get the velocity profile to fit with the arc length values

        J = 2

        ' I = 1 fills Velocity 2 and 3, I = 2 fills 4 and 5, and so on up to 2 × Foil_Data_Count −
        ' 1.
        For I = 1 To Foil_Data_Count(L) - 1
            Velocity(J, K, L) = Spline_Y(I)
            J += 1
            Velocity(J, K, L) = Spline_Fit(Foil_Data_Count(L) - 1, Airfoil_Surface(J, L))
            J += 1
        Next I

        ' The two end points come from straight-line extrapolation of the first two and the last
        ' two control points. The next line replaces the spline value the loop wrote at 2 ×
        ' Foil_Data_Count − 1.
        Velocity(1, K, L) = Spline_Y(1) - ((Spline_X(1) - Airfoil_Surface(1, L)) * (Spline_Y(2) - Spline_Y(1)) / (Spline_X(2) - Spline_X(1)))
        Velocity(2 * Foil_Data_Count(L) - 1, K, L) = Spline_Y(Foil_Data_Count(L) - 1) - ((Spline_X(Foil_Data_Count(L) - 1) - Airfoil_Surface(2 * Foil_Data_Count(L) - 1, L)) * (Spline_Y(Foil_Data_Count(L) - 2) - Spline_Y(Foil_Data_Count(L) - 1)) / (Spline_X(Foil_Data_Count(L) - 2) - Spline_X(Foil_Data_Count(L) - 1)))

        'Get the pressure coefficient values

        For I = 1 To (2 * Foil_Data_Count(L) - 1)
            ' Velocity 1.2 × Free_Stream gives −0.44.
            Press_Coef(I, K, L) = 1.0# - Math.Pow((Velocity(I, K, L) / Free_Stream(K, L)), 2.0#)
        Next I

        Exit Sub

ErrorHandler:
        Call SaveAllParametersOnError("Velocity_Pressure")

    End Sub

    '    Purpose:      A function to find the inviscid lift

    '    Local Declarations

    '    I           A counter variable
    '    X_Distance  Temporary x value of the two end points of the airfoil segment
    '    Y_Distance  Temporary y value of the two end points of the airfoil segment
    '    Length      The length of the airfoil segment
    '    N           Used to get the correct value of velocity in the table.

    Private Function Inviscid_Lift(ByRef K As Integer, ByRef L As Integer) As Double
        ' Sums pressure coefficient times each panel's extent along the free-stream direction,
        ' using control-point velocities at even indices.
        On Error GoTo ErrorHandler

        Dim I, N As Integer
        Dim X_Distance, Y_Distance As Double
        Dim Length As Double

        Inviscid_Lift = 0.0#

        'Sum the total lift acting on the airfoil

        N = 2

        For I = 1 To (Foil_Data_Count(L) - 1)
            Dim Vel2 As Double = 1.0# - Math.Pow((Velocity(N, K, L) / Free_Stream(K, L)), 2.0#)

            'Convert the airfoil coordinates to the inertial frame

            X_Distance = (Air_Foil_Data_X(I, L) * Math.Cos(Alpha(K, L))) + (Air_Foil_Data_Y(I, L) * Math.Sin(Alpha(K, L)))
            ' Both values are end-point coordinates rotated by Alpha, so Length is the panel's
            ' extent along the free stream.
            Y_Distance = (Air_Foil_Data_X(I + 1, L) * Math.Cos(Alpha(K, L))) + (Air_Foil_Data_Y(I + 1, L) * Math.Sin(Alpha(K, L)))

            Length = X_Distance - Y_Distance

            Inviscid_Lift = Inviscid_Lift + (Vel2 * Length)
            N += 2
        Next I

        'Reduce the lift to the correct coefficient form

        Inviscid_Lift = Inviscid_Lift / Chord(L)

        Exit Function

ErrorHandler:
        Call SaveAllParametersOnError("Inviscid_Lift")

    End Function

    '    Purpose:      A function to find the inviscid pitching moment

    '    Local Declarations

    '    I           A counter variable
    '    J           Used to get the correct value of velocity in the table.
    '    XPt, YPt    The location of the moment reference point

    Private Function Inviscid_Pitch(ByRef K As Integer, ByRef L As Integer, ByRef X_Point As Double, ByRef Y_Point As Double) As Double
        ' Moment about a point given in chord fractions, from the stored inviscid velocities only,
        ' so wake corrections are excluded.
        On Error GoTo ErrorHandler

        Dim I, J As Integer
        Dim X_Distance, Y_Distance, Vel2 As Double
        Dim XPt, YPt As Double

        ' X_Point 0.25 with Chord 2 gives XPt −0.5, so the quarter-chord point sits at −0.25 Chord
        ' in the airfoil coordinates.
        XPt = (X_Point - 0.5) * Chord(L)
        YPt = Y_Point * Chord(L)

        'Initialize the pitching moment sum

        Inviscid_Pitch = 0.0#

        'J values to correctly sum the pressures
        J = 2

        'Compute and add the pitching moment about the reference point
        'along each little flat bar around the airfoil.
        'Positive moment is nose UP

        For I = 1 To Foil_Data_Count(L) - 1
            'Pressure
            Vel2 = 1.0# - Math.Pow((Velocity(J, K, L) / Free_Stream(K, L)), 2.0#)

            X_Distance = Air_Foil_Data_X(I, L) - Air_Foil_Data_X(I + 1, L)
            Y_Distance = Air_Foil_Data_Y(I, L) - Air_Foil_Data_Y(I + 1, L)

            'Include the pressure moment for this section

            Inviscid_Pitch = Inviscid_Pitch - (Vel2 * ((Control_X(I, L) - XPt) * X_Distance + (Control_Y(I, L) - YPt) * Y_Distance))
            J = J + 2
        Next I

        'Normalize the moment to the standard coefficient form

        Inviscid_Pitch = Inviscid_Pitch / Math.Pow(Chord(L), 2.0#)

        Exit Function

ErrorHandler:
        Call SaveAllParametersOnError("Inviscid_Pitch")

    End Function


    '    Purpose:      A subroutine to find the angle of zero lift

    '    Local Declarations

    '    Index       The value of the data point previous to 0.0 in the table
    '    Pitch_Low   The pitching moment at the angle of attack before the zero lift crossing
    '    Pitch_High  The pitching moment at the angle of attack after the zero lift crossing

    '    Subroutines Called

    '    Inviscid_Pitch
    '    SaveAllParametersOnError

    Private Sub Calculated_Zero_Lift(ByRef L As Integer)
        ' If no stored lift is positive, it warns and leaves Zero_Lift(L) and Pitch_Mom_0(L)
        ' unchanged.
        On Error GoTo ErrorHandler

        Dim Index As Integer
        Dim Pitch_Low, Pitch_High As Double

        'Find the angle of zero lift

        Index = 0

        ' Lift already positive at index 0 uses indices 0 and 1, extrapolating below the table.
        If (Lift_Coef(Index, L) > 0.0#) Then
            Index = 1
        Else
            Do While ((Lift_Coef(Index, L) <= 0.0#) And (Index < Num_Alpha))
                Index = Index + 1

                'If Index is at the end of the table that means that there was no
                'zero lift crossing in the table.  If that is the case, the above
                'statement says L(Index) < 0.0 - and thus the difficulty
                If (Index = Num_Alpha And (Lift_Coef(Index, L) <= 0.0#)) Then
                    MsgBox("There is a error in the calculations." & vbCrLf & "The calculation of angle of zero lift is not possible.")
                    Exit Sub
                End If
            Loop
        End If

        'The angle of zero lift is the angle between the last angle of attack
        'with a negative lift to the first angle of attack with a positive lift

        Zero_Lift(L) = Alpha(Index - 1, L) - (Lift_Coef(Index - 1, L) * (Alpha(Index, L) - Alpha(Index - 1, L)) / (Lift_Coef(Index, L) - Lift_Coef(Index - 1, L)))

        'Get the pitching moment at the angle of zero lift

        Pitch_Low = Inviscid_Pitch(Index - 1, L, 0.25, 0.0)
        ' Moments come from Inviscid_Pitch, not Pitch_Mom_25, so wake corrections are left out.
        Pitch_High = Inviscid_Pitch(Index, L, 0.25, 0.0)
        ' Lift −0.2 at −0.0349 rad and 0.1 at 0 rad put zero lift at −0.0116 rad, two thirds of
        ' the way up. The moment is taken at that same fraction.
        Pitch_Mom_0(L) = Pitch_Low + ((Pitch_High - Pitch_Low) * (Zero_Lift(L) - Alpha(Index - 1, L)) / (Alpha(Index, L) - Alpha(Index - 1, L)))

        'Convert the angle of zero lift to degrees

        Zero_Lift(L) = Zero_Lift(L) / Degree

        Exit Sub

ErrorHandler:
        Call SaveAllParametersOnError("Calculated_Zero_Lift")

    End Sub

    '    Purpose:      A subroutine to find the location of the aerodynamic center

    '    Local Declarations

    '    Correction  The iteration counter
    '    Index       The index of the first angle of attack with a non-negative lift
    '    Error_CM    The error in the moment
    '    Error_CM1   The moment at (Cm0_Y + 0.5)
    '    Error_CM2   The moment at (Cm0_Y - 0.5), and the moment at the current location
    '    Lift_Slope  The lift at the last angle of attack

    '    Subroutines Called

    '    Inviscid_Pitch
    '    Inviscid_Lift

    Private Sub Aerodynamic_Center(ByRef K As Integer)
        ' Searches, from the quarter chord, for the point where the moment at angle Num_Alpha
        ' equals Pitch_Mom_0(K), so Calculated_Zero_Lift must run first. Index only selects the
        ' values used for the compressibility step.
        Dim Index, Correction As Integer
        Dim Error_CM, Error_CM1, Error_CM2 As Double
        Dim Lift_Slope As Double

        'Find the location of the aerodynamic center (Cm_0 in the X direction)
        'Get some initial values

        Index = 1

        'Previously calculated the lift
        Do While ((Lift_Coef(Index, K) < 0.0#) And (Index < Num_Alpha))
            Index = Index + 1
        Loop

        Cm0_Y(K) = 0.0#
        Cm0_X(K) = 0.25
        Lift_Slope = Inviscid_Lift(Num_Alpha, K)
        Error_CM2 = Inviscid_Pitch(Num_Alpha, K, Cm0_X(K), Cm0_Y(K))

        'Locate the aerodynamic center from the pitching moments evaluated at
        'two different vertical locations and interpolate for more accurate values

        'Get the pitching moment close to x_Cm0 but offset in the positive
        'and negative y direction

        If (Lift_Slope > 0.0#) Then
            Correction = 0

            Error_CM = 1.0#
            ' A tolerance of 1e-20 is below double resolution for moments of normal size, so the
            ' loop ends on an exact match, after 200 passes, or by the range check.
            Do While ((Error_CM > 0.00000000000000000001) And (Correction < 200))
                ' Moving the reference by Δx changes the moment by about lift × Δx.
                Cm0_X(K) = Cm0_X(K) + (Pitch_Mom_0(K) - Error_CM2) / Lift_Slope
                Error_CM1 = Inviscid_Pitch(Num_Alpha, K, Cm0_X(K), Cm0_Y(K) + 0.5)
                Error_CM2 = Inviscid_Pitch(Num_Alpha, K, Cm0_X(K), Cm0_Y(K) - 0.5)
                ' Interpolates linearly between the moments at +0.5 and −0.5 chord, a span of one.
                Cm0_Y(K) = Cm0_Y(K) + 0.5 - ((Error_CM1 - Pitch_Mom_0(K)) / (Error_CM1 - Error_CM2))
                Error_CM2 = Inviscid_Pitch(Num_Alpha, K, Cm0_X(K), Cm0_Y(K))
                Error_CM = Math.Abs(Error_CM2 - Pitch_Mom_0(K))
                Correction = Correction + 1

                If ((Cm0_X(K) < 0.1) Or (Cm0_X(K) > 0.8) Or (Cm0_Y(K) < -0.2) Or (Cm0_Y(K) > 0.2)) Then
                    MsgBox("The calculated location of the Aerodynamic Center is suspect" & vbCrLf & "because it is outside of its expected range.  The location" & vbCrLf & "displayed on the header line is not the true Aerodynamic Center.")
                    Cm0_X(K) = 0.25
                    Cm0_Y(K) = 0.0#
                    ' Setting the counter to 200 ends the loop with the quarter-chord point
                    ' restored.
                    Correction = 200
                End If
            Loop
        Else
            MsgBox("Calculation of the Aerodynamic Center has been bypassed." & vbCrLf & "There has to be data both above and below the Angle of" & vbCrLf & "Zero Lift.  The location displayed on the header line is" & vbCrLf & "not the true Aerodynamic Center.")
        End If

        'Making corrections for compressibility effects

        If ((Critical_Mach_Flag(Index, K) = False) And (mnuKarmanTsien.Checked = True) And (mnuViscous.Checked = True)) Then
            ' Speed of sound is the square root of 2403.0835 times the temperature in Rankine. At
            ' MSL 0 that is about 1116, so Free_Stream 500 gives Mach 0.448.
            Mach = Free_Stream(Index, K) / Math.Pow(2403.0835 * (59.0# - 0.00356616 * MSL + 459.688), 0.5)
            ' At Mach 0.448 this divides by 0.894, making the moment about 12% larger.
            Pitch_Mom_0(K) = Pitch_Mom_0(K) / Math.Pow((1.0# - Math.Pow(Mach, 2.0#)), 0.5)
        End If

    End Sub

    '    Purpose:      A subroutine to find the boundary layer thickness

    '    Local Declarations

    '    A                  Boundary layer thickness
    '    Chord_Length       The current location along the surface
    '    Count              The number of times the current step has been halved
    '    Drg                The absolute local velocity at separation
    '    Error_Check        Set when the transition was caused by a low shape factor
    '    H                  Thickness used with A to form the shape factor H1
    '    H1                 Shape factor (H / A)
    '    H1_Shape           Shape factor returned by H12_Shape_Factor
    '    H11, H11_P         Rates of change of A and H returned by Shape_Factors
    '    I                  The direction of travel along the surface (+1 or -1)
    '    Indx               True while the boundary layer is laminar
    '    Interval           The step size along the surface
    '    J                  The current point
    '    L1                 A factor to produce the proper number of data points
    '    Local_Reynolds     The local Reynolds number
    '    Ratio              (BL_Thickness(Last) - BL_Thickness(J - I)) / Abs(Airfoil_Surface(Last) - Airfoil_Surface(J))
    '    Slope              Slope of the spline fit of the velocity profile
    '    Volff_Check        The maximum number of times a step may be halved
    '    Xl                 The local velocity from the spline fit
    '    ..._Old            The values at the start of the current step

    '    Subroutines Called

    '    H12_Shape_Factor
    '    Spline_Fit
    '    Shape_Factors
    '    SaveAllParametersOnError

    Private Sub Boundary_Layer_Thickness(ByRef K As Integer, ByRef L As Integer, ByRef First As Integer, ByRef Last As Integer, ByRef Length As Double, ByRef Surface_Drag As Double, ByRef Transition_Length As Double, ByRef Attached_Length As Double, ByRef LaminarTurbulent_Transition_Length As Double)
        ' Marches the boundary layer from point First to point Last on the spline fitted in
        ' Viscous, so that fit must still be in place. Length is the arc length of the
        ' zero-velocity point. Surface_Drag is returned before division by Chord.
        ' Transition_Length gets the transition arc length and Attached_Length the last attached
        ' arc length. This routine only ever sets ErrorFlag, never clears it.
        On Error GoTo ErrorHandler

        Dim I, J, Count, L1, Volff_Check As Integer
        Dim A, H, H1, Local_Reynolds, Chord_Length, Interval, Xl, Slope As Double
        Dim A_Old, H_Old, H1_Old, Reynolds_Old, Chord_Length_Old, Xl_Old, Slope_Old As Double
        Dim H1_Shape, H11, H11_P, Drg, Ratio As Double
        Dim Indx, Error_Check As Boolean

        L1 = 1

        'Maximum number of step halvings to get started

        Volff_Check = 4

        'Starting values

        If ((Last - First) > 1) Then
            ' The march goes toward higher indices only when Last lies more than one point beyond
            ' First; otherwise it goes toward lower indices.
            I = 1
        Else
            I = -1
        End If

Start_Loop:

        ' Every failure raises L1 and restarts the whole march from First with steps of A / L1.
        ' Once L1 passes 16 this block is skipped and control falls into ErrorHandler with no
        ' runtime error.
        If (L1 <= 16) Then
            ' Volff_Check is not reset on a restart, so a pass that already reached transition
            ' keeps the limit of 8 halvings.
            Indx = True
            Error_Check = False

            ' This is the distance from the zero-velocity point to the first point. With velocity
            ' taken as zero at Length, the starting gradient is Spline_Y(First) / Interval.
            ' Viscous keeps First off that point, so Interval and Xl are not zero.
            Interval = Spline_X(First) - Length

            'Define Boundary layer thickness variables and initialize for first point.

            Chord_Length = Spline_X(First)
            Xl = Spline_Y(First)

            Slope = Spline_Y(First) / Interval

            ' Starting thickness grows with the square root of the distance from the zero point.
            ' Interval 0.01, Xl equal to Free_Stream, Reynolds 1,000,000 and Chord 1 give A =
            ' 0.29004 × 0.0001 ≈ 0.000029.
            J = First

            'Find the initial value of the boundary thickness at the start of the integration

            A = 0.29004 * Chord(L) * Math.Pow((Free_Stream(K, L) * Math.Abs(Interval) / (Reynolds(K, L) * Math.Abs(Xl) * Chord(L))), 0.5)

            ' H1 starts at the laminar value 1.61998, and the tests below compare H1 against fixed
            ' limits.
            H = 1.61998 * A
            H1 = 1.61998

            BL_Thickness(First) = A
            Local_Reynolds = Rho * Math.Abs(Xl) * A / Viscosity

            Do Until J = Last
                J = J + I
                ' The step is the current A divided by L1, signed by the direction of travel.
                Interval = I * (A / L1)
                Count = 0

                'The number of divisions adjusts according to variations in the area of
                'the foil surface.  If a step has to be subdivided, it is halved and
                'repeated.  If the calculation fails, the calculations are redone
                'with more divisions.

                Do While (Math.Abs(Chord_Length - Spline_X(J)) > Math.Abs(Interval))
                    A_Old = A
                    H_Old = H
                    H1_Old = H1
                    Reynolds_Old = Local_Reynolds
                    Xl_Old = Xl
                    Slope_Old = Slope
                    Chord_Length_Old = Chord_Length

                    Do
                        Chord_Length = Chord_Length + Interval
                        Xl = Spline_Fit(2 * Foil_Data_Count(L) - 1, Chord_Length)

                        'Recompute slope at each new point

                        Slope = (Xl - Xl_Old) / Interval

                        'Recompute the shape factor

                        Call H12_Shape_Factor(Indx, A, H, H1, H1_Shape)

                        'If there was no solution to the H12_Shape_Factor subroutine then
                        'increase the number of data points and repeat the loop.

                        If (H1_Shape < 1.0#) Then
                            L1 = L1 + 1

                            GoTo Start_Loop
                        End If

                        'Get the displacement and momentum thicknesses

                        Call Shape_Factors(Indx, A, H, H1_Shape, H1, Local_Reynolds, Xl, Slope, H11, H11_P)
                        A = A + (H11 * Math.Abs(Interval))
                        H = H + (H11_P * Math.Abs(Interval))
                        H1 = H / A
                        Local_Reynolds = Rho * Math.Abs(Xl) * A / Viscosity

                        'If the thickness is negative, increase the number of data
                        'points and start again.

                        If (A < 0.0#) Then
                            L1 = L1 + 1

                            GoTo Start_Loop
                        End If

                        ' While laminar, transition is marked by a low shape factor, by the local
                        ' Reynolds limit, or by passing the given transition arc length. The step
                        ' is halved up to Volff_Check times to narrow the spot, then the flow
                        ' turns turbulent at the last tried position.
                        If (Indx = True) Then
                            ' For H1 1.6 and Roughness 0 the limit is ln(Local_Reynolds) ≥ 7.70,
                            ' that is a local Reynolds number of about 2208.
                            If ((H1 < 1.51509) Or (Math.Log(Local_Reynolds) >= ((18.4 * H1) - 21.74 - (0.36 * Roughness))) Or ((I * (Chord_Length - LaminarTurbulent_Transition_Length)) > 0.0#)) Then
                                If (Count < Volff_Check) Then
                                    Interval = Interval / 2.0#

                                    Count = Count + 1

                                    A = A_Old
                                    H = H_Old
                                    H1 = H1_Old
                                    Local_Reynolds = Reynolds_Old
                                    Xl = Xl_Old
                                    Slope = Slope_Old
                                    Chord_Length = Chord_Length_Old

                                    Continue Do
                                End If

                                ' Steps after transition are sized from the A reached at
                                ' transition.
                                Indx = False

                                Interval = I * (A / L1)
                                Count = 0

                                'The flow transitions from laminar to turbulent here

                                Transition_Length = Chord_Length

                                ' Error_Check marks a transition caused by low H1. In turbulent
                                ' flow a later H1 above 1.58 is then treated as suspect and the
                                ' step is halved.
                                If (H1 < 1.51509) Then
                                    Error_Check = True
                                End If

                                If (L1 < 4) Then
                                    L1 = 4
                                End If

                                'Find the separation point using a maximum of 8 subdivisions
                                'and a minimum of 4 subdivisions

                                Volff_Check = 8
                            End If

                            ' A laminar step that does not trigger transition is accepted without
                            ' further tests.
                            Exit Do
                        End If

                        ' A turbulent step is accepted unless H1 fell below 1.46 or rose above
                        ' 1.58 after a low-H1 transition.
                        If Not (((H1 > 1.58) And Error_Check) Or (H1 < 1.46)) Then
                            Exit Do
                        End If

                        ' Once the halvings run out, a high H1 is accepted and clears Error_Check.
                        ' A low H1 ends the march as separation at the current position.
                        If (Count >= Volff_Check) Then
                            If ((H1 > 1.58) And Error_Check) Then
                                Error_Check = False
                            End If

                            If (H1 < 1.46) Then
                                GoTo Last_Separation
                            End If

                            Exit Do
                        End If

                        Interval = Interval / 2.0#

                        Count = Count + 1

                        A = A_Old
                        H = H_Old
                        H1 = H1_Old
                        Local_Reynolds = Reynolds_Old
                        Xl = Xl_Old
                        Slope = Slope_Old
                        Chord_Length = Chord_Length_Old
                    Loop
                Loop

                'Now do the calculations up to the data point itself.  If the step has to
                'be subdivided, the calculations are redone with the smaller step size.
                'In other words, this code will adjust for a large variance in the
                'pressure gradient by accomodating for that variance

                Do
                    ' The remaining partial step lands exactly on point J. A halved step falls
                    ' short, so this loop repeats with the new remainder, under the same
                    ' transition and separation rules as above.
                    Interval = Spline_X(J) - Chord_Length
                    Count = 0

                    A_Old = A
                    H_Old = H
                    H1_Old = H1
                    Reynolds_Old = Local_Reynolds
                    Xl_Old = Xl
                    Slope_Old = Slope
                    Chord_Length_Old = Chord_Length

                    Do
                        Chord_Length = Chord_Length + Interval
                        Xl = Spline_Fit(2 * Foil_Data_Count(L) - 1, Chord_Length)

                        Slope = (Xl - Xl_Old) / Interval

                        'Recompute the shape factor

                        Call H12_Shape_Factor(Indx, A, H, H1, H1_Shape)

                        'If there was no solution to the H12_Shape_factor subroutine then
                        'increase the number of data points and repeat the loop.

                        If (H1_Shape < 1.0#) Then
                            L1 = L1 + 1

                            GoTo Start_Loop
                        End If

                        'Get the displacement and momentum thicknesses

                        Call Shape_Factors(Indx, A, H, H1_Shape, H1, Local_Reynolds, Xl, Slope, H11, H11_P)
                        A = A + (H11 * Math.Abs(Interval))
                        H = H + (H11_P * Math.Abs(Interval))
                        H1 = H / A
                        Local_Reynolds = Rho * Math.Abs(Xl) * A / Viscosity

                        If (A < 0.0#) Then
                            L1 = L1 + 1

                            GoTo Start_Loop
                        End If

                        If (Indx = True) Then
                            If ((H1 < 1.51509) Or (Math.Log(Local_Reynolds) >= ((18.4 * H1) - 21.74 - (0.36 * Roughness))) Or ((I * (Chord_Length - LaminarTurbulent_Transition_Length)) > 0.0#)) Then
                                If (Count < Volff_Check) Then
                                    Interval = Interval / 2.0#

                                    Count = Count + 1

                                    A = A_Old
                                    H = H_Old
                                    H1 = H1_Old
                                    Local_Reynolds = Reynolds_Old
                                    Xl = Xl_Old
                                    Slope = Slope_Old
                                    Chord_Length = Chord_Length_Old

                                    Continue Do
                                End If

                                Indx = False

                                Interval = I * (A / L1)
                                Count = 0

                                'The flow transitions from laminar to turbulent here

                                Transition_Length = Chord_Length

                                If (H1 < 1.51509) Then
                                    Error_Check = True
                                End If

                                If (L1 < 4) Then
                                    L1 = 4
                                End If

                                'Find the separation point using a maximum of 8 subdivisions
                                'and a minimum of 4 subdivisions

                                Volff_Check = 8
                            End If

                            Exit Do
                        End If

                        If Not (((H1 > 1.58) And Error_Check) Or (H1 < 1.46)) Then
                            Exit Do
                        End If

                        If (Count >= Volff_Check) Then
                            If ((H1 > 1.58) And Error_Check) Then
                                Error_Check = False
                            End If

                            If (H1 < 1.46) Then
                                GoTo Last_Separation
                            End If

                            Exit Do
                        End If

                        Interval = Interval / 2.0#

                        Count = Count + 1

                        A = A_Old
                        H = H_Old
                        H1 = H1_Old
                        Local_Reynolds = Reynolds_Old
                        Xl = Xl_Old
                        Slope = Slope_Old
                        Chord_Length = Chord_Length_Old
                    Loop
                Loop Until (Chord_Length = Spline_X(J))

                'Code to set the boundary layer thickness

                BL_Thickness(J) = A
            Loop

            ' Reaching Last without separation makes the attached length the trailing-end arc
            ' length.
            Attached_Length = Chord_Length

            'Calculate the shape factor using Winkelmann's equation

            Call H12_Shape_Factor(Indx, A, H, H1, H1_Shape)

            'If moving in the same direction as the freestream the H12 shape
            'factor cannot be greater than 2.5 - Cf = 0.0 at H12 = 2.5
            'So anything larger will make the surface friction drag go negative

            If (H1_Shape > 2.5) Then
                H1_Shape = 2.5
            End If

            ' Thickness 0.002, velocity ratio 0.9 and H1_Shape 1.5 give 2 × 0.002 × 0.9^3.25 ≈
            ' 0.00284.
            Surface_Drag = 2.0# * BL_Thickness(Last) * Math.Pow(Math.Abs(Spline_Y(Last)) / Free_Stream(K, L), ((5.0# + H1_Shape) / 2.0#))

            Exit Sub

            'If separation was reached, then use the values where separation occurred.

Last_Separation:
            Attached_Length = Chord_Length

            'Calculations of the displacement, momentum and energy thicknesses

            H1_Shape = 2.803
            ' From here H1 holds A, not a shape factor.
            H1 = A
            Drg = Math.Abs(Xl)
            ' The exponent (5 + 2.803) / 2 = 3.9015 carries the thickness from the separation
            ' velocity Drg to the trailing-edge velocity. A ratio of 1.2 gives about 2.04 × A.
            BL_Thickness(Last) = H1 * Math.Pow(Drg / Math.Abs(Spline_Y(Last)), (5.0# + H1_Shape) / 2.0#)

            'If moving in the same direction as the freestream the H12 shape
            'factor cannot be greater than 2.5 - Cf = 0.0 at H12 = 2.5
            'So anything larger will make the surface friction drag go negative

            H1_Shape = 2.5

            'Calculation of the skin drag coefficient

            Surface_Drag = 2.0# * BL_Thickness(Last) * Math.Pow(Math.Abs(Spline_Y(Last)) / Free_Stream(K, L), ((5.0# + H1_Shape) / 2.0#))

            'The surface drag is modified by the Clauser approximation
            'to adjust for separation.  It is accurate to about 10%

            Surface_Drag = Surface_Drag * Math.Pow((Drg / Math.Abs(Spline_Y(Last))), 0.15#)

            'If the boundary layer thickness at the trailing edge has been
            'found, then stop here.

            If (J = Last) Then
                Exit Sub
            End If

            'Find those points that were not found.  Extend the straight line
            'that connects the last point found with the trailing edge value
            'out to where those points fall on the flow line.

            Ratio = (BL_Thickness(Last) - BL_Thickness(J - I)) / Math.Abs(Airfoil_Surface(Last, L) - Airfoil_Surface(J - I, L))

            Do Until (J = Last)
                BL_Thickness(J) = BL_Thickness(J - I) + (Ratio * Math.Abs(Airfoil_Surface(J, L) - Airfoil_Surface(J - I, L)))
                J = J + I
            Loop

            Exit Sub
        End If

        'If no solution was found or an error occurred in the calculations,
        'the following statements are reached

ErrorHandler:
        ' This is reached both on a runtime error and when L1 passes 16. Only the first case has a
        ' nonzero Err.Number and saves parameters.
        ErrorFlag = True

        'Warn the user about the solution error
        MsgBox("There is an error in the boundary layer calculations for" & vbCrLf & "airfoil " & Header(L) & vbCrLf & " at " & FormatNumber(Alpha(K, L) / Degree, 2) & " degrees angle of attack")

        If (Err.Number <> 0) Then
            Call SaveAllParametersOnError("Boundary_Layer_Thickness")
        End If
    End Sub

End Class
