Option Compare Text
Imports System.Math

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "CODE_TWELVE"
#Region "Form1_MAIN_ERROR_HANDLER"
    ''' <summary>
    ''' Only H12 is written. If the handler runs, H12 keeps its incoming value.
    ''' </summary>
    Private Sub H12_Shape_Factor(ByRef Laminar As Boolean, ByRef D2 As Double, ByRef d3 As Double, ByRef H32 As Double, ByRef H12 As Double)
        'CALCULATES THE RATIO OF DISPLACEMENT THICKNESS TO MOMENTUM THICKNESS.

        On Error GoTo ErrorHandler

        ' Turbulent flow and laminar flow with low H32 share one correlation. Example: H32 = 1.6
        ' gives (17.6 + 15) / (76.8 - 59) = 32.6 / 17.8, about 1.83.
        If Laminar = False Or H32 < 1.51509 Then
            H12 = (11 * H32 + 15) / (48 * H32 - 59)
        Else
            ' In this branch H32 - 1.51509 is not negative, so the square root is real. At H32 =
            ' 1.51509, H12 is 4.02922.
            If H32 < 1.57258 Then
                H12 = 4.02922 - (583.60182 - 724.55916 * H32 + 227.1822 * H32 ^ 2) * (H32 - 1.51509) ^ 0.5
            Else
                ' At H32 = 1.57258 both laminar formulas give H12 of about 2.591, so the laminar
                ' curve is continuous at the switch.
                H12 = 79.87084472 - 89.58214201 * H32 + 25.71578574 * H32 ^ 2
            End If
        End If

        Exit Sub

ErrorHandler:
        MsgBox("Error number " + Str(Err.Number) + " has occured in the H12_Shape_Factor subroutine." + vbNewLine + "Please report all errors to support@vendor.example")

    End Sub

    Private Sub Shape_Factors(ByRef Laminar As Boolean, ByRef D2 As Double, ByRef d3 As Double, ByRef H12 As Double, _
                            ByRef H32 As Double, ByRef Rey_d2 As Double, ByRef V As Double, ByRef dV_dS As Double, _
                            ByRef d2_Prime As Double, ByRef d3_Prime As Double)

        'Variables passed involved:
        ' 1) Laminar - Choices between laminar and turbulent flow regimes and uses different equations if laminar or turbulent.
        ' 2) D2 - momentum thickness of the boundary layer.
        ' 3) d3 - kinetic energy thickness of the boundary layer (d3 = Integral[((U(y)/U)^2 - (U(y)/U)^3)dy]) ; U(y) = local boundary layer velocity.
        ' 4) H12 - Ratio of displacement thickness to momentum thickness.
        ' 5) H32 - Ratio of kinetic energy thickness to momentum thickness.
        ' 6) Rey_d2 - Reynolds number based upon the momentum thickness and the local flow velocity (Velocity_Ratio * Free_Stream).
        ' 7) V - 2D velocity magnitude. Can be either (Velocity(1) ^2 + Velocity(2) ^2) ^ 0.5 (inviscid) or sqr(ur ^2 + uphi ^2) (viscous).
        ' 8) dV_dS - Streamwise gradient of the laminar boundary layer velocity.
        ' 9) d2_Prime - Streamwise gradient of D2. d2_Prime = d(D2)/dS
        ' 10) d3_Prime - Streamwise gradient of d3. d3_Prime = d(d3)/dS 

        On Error GoTo ErrorHandler

        Dim Factor As Double

        ' Uses the same regime test as H12_Shape_Factor, so the branch taken matches the
        ' correlation used for H12 there.
        If Laminar = False Or H32 < 1.51509 Then
            ' (H12 - 1) * Rey_d2 must be positive. A negative base to this fractional power gives
            ' NaN and zero gives infinity, and neither raises an error. A zero V behaves the same
            ' way in the divisions.
            Factor = 0.0457168 * ((H12 - 1) * Rey_d2) ^ (-0.232) * Exp(-1.26 * H12)
            d2_Prime = Factor - ((2 + H12) * dV_dS * D2 / Abs(V))

            Factor = 0.01 * ((H12 - 1) * Rey_d2) ^ (-1 / 6)
            d3_Prime = Factor - 3 * dV_dS * d3 / Abs(V)
        Else
            Dim W1 As Double
            ' W1 switches at the same H32 = 1.57258 as the laminar H12 correlation. Below it W1 is
            ' a cubic in H12; above it, a quadratic in H32.
            If H32 < 1.57258 Then
                W1 = 2.512588652 - 1.686094798 * H12 + 0.3915405523 * H12 ^ 2 - 0.03172850655 * H12 ^ 3
            Else
                W1 = 1.372390703 - 4.226252829 * H32 + 2.221687229 * H32 ^ 2
            End If

            Dim W2 As Double = 7.853976 - 10.2605515 * H32 + 3.41889805 * H32 ^ 2

            ' The velocity-gradient terms are the same in both branches; only the leading term
            ' differs, here W1 / Rey_d2 and 2 * W2 / Rey_d2.
            d2_Prime = (W1 / Rey_d2) - ((2 + H12) * dV_dS * D2 / Abs(V))
            d3_Prime = (2 * W2 / Rey_d2) - 3 * dV_dS * d3 / Abs(V)
        End If
        Exit Sub

ErrorHandler:
        MsgBox("Error number " + Str(Err.Number) + " has occured in the Shape_Factors subroutine." + vbNewLine + "Please report all errors to support@vendor.example")

    End Sub

    ''' <summary>
    ''' Needs N &gt;= 2 and strictly increasing Spline_X(1..N); index 0 is not used. Equal
    ''' neighbouring X values divide by zero, which for Double gives infinity or NaN without
    ''' reaching the handler.
    ''' </summary>
    Sub Clamped_Spline_Coefficients(ByRef N As Integer, ByRef Yp1 As Double, ByRef Ypn As Double)
        'Yp1 and YpN are derivatives at ends of the spline
        'Clamped_Spline_Coefficients routine calculates second derivatives at each point
        'Returns an array spline_coef containing the second derivatives at the points in the arrrays spline_X and spline_Y of length N
        'based upon p. 117 of the book Numerical Recipes (Cambridge Press, New York - 1992, 2nd Edition - William H. Press and others).

        Dim Spline_uk(N) As Double
        Dim Factor As Double
        Dim Rp As Double
        Dim Sigma As Double
        Dim I As Integer
        Dim K As Integer

        On Error GoTo ErrorHandler

        ' During the forward pass Spline_Coef also stores the tridiagonal factors. The -0.5 is the
        ' first factor for a clamped start and is overwritten in the back-substitution.
        Spline_Coef(1) = -0.5
        Spline_uk(1) = (3 / (Spline_X(2) - Spline_X(1))) * ((Spline_Y(2) - Spline_Y(1)) / (Spline_X(2) - Spline_X(1)) - Yp1)

        For I = 2 To N - 1
            Sigma = (Spline_X(I) - Spline_X(I - 1)) / (Spline_X(I + 1) - Spline_X(I - 1))
            Rp = Sigma * Spline_Coef(I - 1) + 2
            Spline_Coef(I) = (Sigma - 1) / Rp
            Spline_uk(I) = (6 * (((Spline_Y(I + 1) - Spline_Y(I)) / (Spline_X(I + 1) - Spline_X(I))) _
                        - ((Spline_Y(I) - Spline_Y(I - 1)) / (Spline_X(I) - Spline_X(I - 1)))) / (Spline_X(I + 1) - Spline_X(I - 1)) - _
                        Sigma * Spline_uk(I - 1)) / Rp
        Next I

        Factor = 0.5
        ' Spline_Coef(N) first takes the end term for slope Ypn. The next statement solves it into
        ' the last second derivative, using Factor = 0.5.
        Spline_Coef(N) = (3 / (Spline_X(N) - Spline_X(N - 1))) * (Ypn - (Spline_Y(N) - Spline_Y(N - 1)) / (Spline_X(N) - Spline_X(N - 1)))
        Spline_Coef(N) = (Spline_Coef(N) - Factor * Spline_uk(N - 1)) / (Factor * Spline_Coef(N - 1) + 1)

        For K = N - 1 To 1 Step -1
            ' Back-substitution must run downward. Spline_Coef(K) still holds its forward-pass
            ' factor, while Spline_Coef(K + 1) already holds its final second derivative.
            Spline_Coef(K) = Spline_Coef(K) * Spline_Coef(K + 1) + Spline_uk(K)
        Next K

        Exit Sub


ErrorHandler:
        SaveAllParametersOnError("Clamped_Spline_Coefficients")
    End Sub

    ''' <summary>
    ''' Natural spline: the second derivative is zero at both ends. With N = 2 the loop is skipped
    ''' and both coefficients are zero, so Spline_Fit then gives a straight line.
    ''' </summary>
    Sub Free_End_Spline_Coefficients(ByRef N As Integer)
        'Free_End_Spline_Coefficients returns the second derivatives of the points in the array Spline_Coef.
        'Based upon page 119 of the book Numerical Recipes (Cambridge Press, New York - 1992, 2nd Edition - William H. Press and others).

        On Error GoTo ErrorHandler

        If N < 2 Then
            ErrorFlag = True
            Exit Sub
        End If

        Dim Spline_uk(N) As Double
        Dim U(N) As Double
        Dim H As Double
        Dim D As Double
        Dim Num As Double
        Dim Pivot As Double
        Dim I As Integer
        Dim Row As Integer

        ' Spline_uk and U are shifted by one: index I + 1 holds the factors for row I. These zeros
        ' are the free-end start values read by the pass with I = 2.
        Spline_uk(2) = 0
        U(2) = 0

        For I = 2 To N - 1
            H = Spline_X(I) - Spline_X(I - 1)
            D = Spline_X(I + 1) - Spline_X(I)
            ' Every exit from this loop happens before any Spline_Coef entry is written, so the
            ' previous values stay in place. This routine sets ErrorFlag but never clears it.
            If D = 0 Or H = 0 Then
                ErrorFlag = True
                Exit Sub
            End If
            Pivot = (H / D) * (Spline_uk(I) + 2) + 2
            If Pivot = 0 Then
                ErrorFlag = True
                Exit Sub
            End If
            Spline_uk(I + 1) = -1 / Pivot
            Num = 6 * (((Spline_Y(I + 1) - Spline_Y(I)) / D) - ((Spline_Y(I) - Spline_Y(I - 1)) / H)) / D
            U(I + 1) = (Num - H * U(I) / D) / Pivot
        Next I

        Spline_Coef(1) = 0

        Spline_Coef(N) = 0

        ' Row runs from N - 1 down to 2, and each row uses the already final Spline_Coef(Row + 1),
        ' starting from the zero at N. Spline_Coef(1) keeps its zero.
        For I = 1 To N - 2
            Row = N - I
            Spline_Coef(Row) = Spline_uk(Row + 1) * Spline_Coef(Row + 1) + U(Row + 1)
        Next I

        Exit Sub

ErrorHandler:
        SaveAllParametersOnError("Free_End_Spline_Coefficients")
    End Sub

    Function Spline_Fit(ByRef N As Integer, ByRef X As Double) As Double
        'This Routine returns the spline fit to the point X based upon the data points in Spline_X and Spline_Y.
        'The array Spline_Coef contains the second derivatives of the points in the array Spline_Coef.
        'This subroutine is based upon p. 123 of the book Numerical Recipes (Cambridge Press, New York - 1992, 2nd Edition - William H. Press and others).

        On Error GoTo ErrorHandler

        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim Spline_X_Diff As Double
        Dim Spline_A As Double
        Dim Spline_B As Double

        ' Assumes Spline_X(1..N) ascends. An X outside the data keeps the end interval (J = 1, K =
        ' 2 or J = N - 1, K = N), so the cubic is extrapolated rather than clamped.
        J = 1
        K = N
        Do While K - J > 1
            ' The "/" gives a Double that is rounded half-to-even into the Integer I, so J = 1, K
            ' = 4 gives 2.5 and I = 2. While K - J > 1 the result always lies strictly between J
            ' and K, so the bisection narrows and ends.
            I = (K + J) / 2
            If Spline_X(I) > X Then
                K = I
            Else
                J = I
            End If
        Loop 'Now we have found the interval location for the X-value. Next we need to find the interpolated X value.

        Spline_X_Diff = Spline_X(K) - Spline_X(J)
        Spline_A = (Spline_X(K) - X) / Spline_X_Diff
        Spline_B = (X - Spline_X(J)) / Spline_X_Diff
        ' A + B = 1, so at X = Spline_X(J) the result is exactly Spline_Y(J). At the midpoint A =
        ' B = 0.5 and A^3 - A = -0.375, so the result is the linear value minus (Coef(J) +
        ' Coef(K)) * h^2 / 16.
        Spline_Fit = Spline_A * Spline_Y(J) + Spline_B * Spline_Y(K) + ((Spline_A ^ 3 - Spline_A) * Spline_Coef(J) + (Spline_B ^ 3 - Spline_B) * Spline_Coef(K)) * (Spline_X_Diff ^ 2) / 6

        Exit Function


' After an error the function returns 0, the default of its result, with ErrorFlag set.
ErrorHandler:
        SaveAllParametersOnError("Spline_Fit")
        ErrorFlag = True
        Exit Function
    End Function

    ''' <summary>
    ''' Under Option Compare Text, Parameter is matched without regard to case. A name that matches
    ''' no branch returns 0.
    ''' </summary>
    Function Interpolate_1(ByRef Airfoil As Integer, ByRef Parameter As String) As Double
        'This function interpolates the global array variables at a given angle of attack.
        'This function uses the global array variable "Airfoil" from the catalog.

        On Error GoTo ErrorHandler

        Dim A_O_A_Pt As Integer

        ' Angles outside Alpha(0) to Alpha(Num_Alpha) return that airfoil's end value, with no
        ' extrapolation.
        If A_O_A < Alpha(0, Airfoil) Then
            If Parameter = "Reynolds" Then
                Interpolate_1 = Reynolds(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Free_Stream" Then
                Interpolate_1 = Free_Stream(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Lift_Coef" Then
                Interpolate_1 = Lift_Coef(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Drag_Coef" Then
                Interpolate_1 = Drag_Coef(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Pitch_Mom_25" Then
                Interpolate_1 = Pitch_Mom_25(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Upper_Transition_Length" Then
                Interpolate_1 = Upper_Transition_Length(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Lower_Transition_Length" Then
                Interpolate_1 = Lower_Transition_Length(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Upper_Separation_Length" Then
                Interpolate_1 = Upper_Separation_Length(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Lower_Separation_Length" Then
                Interpolate_1 = Lower_Separation_Length(0, Airfoil)
                Exit Function
            ElseIf Parameter = "Free_Stream" Then
                Interpolate_1 = Free_Stream(0, Airfoil)
                Exit Function
            End If
        ElseIf A_O_A > Alpha(Num_Alpha, Airfoil) Then
            If Parameter = "Reynolds" Then
                Interpolate_1 = Reynolds(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Free_Stream" Then
                Interpolate_1 = Free_Stream(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Lift_Coef" Then
                Interpolate_1 = Lift_Coef(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Drag_Coef" Then
                Interpolate_1 = Drag_Coef(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Pitch_Mom_25" Then
                Interpolate_1 = Pitch_Mom_25(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Upper_Transition_Length" Then
                Interpolate_1 = Upper_Transition_Length(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Lower_Transition_Length" Then
                Interpolate_1 = Lower_Transition_Length(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Upper_Separation_Length" Then
                Interpolate_1 = Upper_Separation_Length(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Lower_Separation_Length" Then
                Interpolate_1 = Lower_Separation_Length(Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Free_Stream" Then
                Interpolate_1 = Free_Stream(Num_Alpha, Airfoil)
                Exit Function
            End If
        Else
            A_O_A_Pt = 0
            ' An A_O_A within 0.00001 * Degree of Alpha(0) takes the first value directly and
            ' skips the search.
            If Not (Abs(A_O_A - Alpha(A_O_A_Pt, Airfoil)) < 0.00001 * Degree) Then
                A_O_A_Pt = 1
                ' Stops at the first Alpha not below A_O_A. Because A_O_A <= Alpha(Num_Alpha)
                ' here, the search cannot pass Num_Alpha, and Alpha(A_O_A_Pt - 1) < A_O_A <=
                ' Alpha(A_O_A_Pt).
                Do While A_O_A > Alpha(A_O_A_Pt, Airfoil)
                    A_O_A_Pt = A_O_A_Pt + 1
                Loop
                If Parameter = "Reynolds" Then
                    ' Linear in angle. Example: values 0.3 and 0.5 at angles 2 and 4 give 0.4 at
                    ' angle 3.
                    Interpolate_1 = Reynolds(A_O_A_Pt - 1, Airfoil) + (Reynolds(A_O_A_Pt, Airfoil) - Reynolds(A_O_A_Pt - 1, Airfoil)) _
                    * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Free_Stream" Then
                    Interpolate_1 = Free_Stream(A_O_A_Pt - 1, Airfoil) + (Free_Stream(A_O_A_Pt, Airfoil) - Free_Stream(A_O_A_Pt - 1, Airfoil)) _
                    * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Lift_Coef" Then
                    Interpolate_1 = Lift_Coef(A_O_A_Pt - 1, Airfoil) + (Lift_Coef(A_O_A_Pt, Airfoil) - Lift_Coef(A_O_A_Pt - 1, Airfoil)) _
                    * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Drag_Coef" Then
                    Interpolate_1 = Drag_Coef(A_O_A_Pt - 1, Airfoil) + (Drag_Coef(A_O_A_Pt, Airfoil) - Drag_Coef(A_O_A_Pt - 1, Airfoil)) _
                    * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Pitch_Mom_25" Then
                    Interpolate_1 = Pitch_Mom_25(A_O_A_Pt - 1, Airfoil) + (Pitch_Mom_25(A_O_A_Pt, Airfoil) - Pitch_Mom_25(A_O_A_Pt - 1, Airfoil)) _
                    * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Upper_Transition_Length" Then
                    Interpolate_1 = Upper_Transition_Length(A_O_A_Pt - 1, Airfoil) + (Upper_Transition_Length(A_O_A_Pt, Airfoil) _
                    - Upper_Transition_Length(A_O_A_Pt - 1, Airfoil)) * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) _
                    / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Lower_Transition_Length" Then
                    Interpolate_1 = Lower_Transition_Length(A_O_A_Pt - 1, Airfoil) + (Lower_Transition_Length(A_O_A_Pt, Airfoil) _
                    - Lower_Transition_Length(A_O_A_Pt - 1, Airfoil)) * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) _
                    / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Upper_Separation_Length" Then
                    Interpolate_1 = Upper_Separation_Length(A_O_A_Pt - 1, Airfoil) + (Upper_Separation_Length(A_O_A_Pt, Airfoil) _
                    - Upper_Separation_Length(A_O_A_Pt - 1, Airfoil)) * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) _
                    / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Lower_Separation_Length" Then
                    Interpolate_1 = Lower_Separation_Length(A_O_A_Pt - 1, Airfoil) + (Lower_Separation_Length(A_O_A_Pt, Airfoil) _
                    - Lower_Separation_Length(A_O_A_Pt - 1, Airfoil)) * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) _
                    / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Free_Stream" Then
                    Interpolate_1 = Free_Stream(A_O_A_Pt - 1, Airfoil) + (Free_Stream(A_O_A_Pt, Airfoil) _
                    - Free_Stream(A_O_A_Pt - 1, Airfoil)) * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) _
                    / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                End If
                Exit Function
            End If

            'CASE WHERE angle is equal to the first datapoint angle.
            If Parameter = "Reynolds" Then
                Interpolate_1 = Reynolds(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Free_Stream" Then
                Interpolate_1 = Free_Stream(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Lift_Coef" Then
                Interpolate_1 = Lift_Coef(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Drag_Coef" Then
                Interpolate_1 = Drag_Coef(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Pitch_Mom_25" Then
                Interpolate_1 = Pitch_Mom_25(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Upper_Transition_Length" Then
                Interpolate_1 = Upper_Transition_Length(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Lower_Transition_Length" Then
                Interpolate_1 = Lower_Transition_Length(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Upper_Separation_Length" Then
                Interpolate_1 = Upper_Separation_Length(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Lower_Separation_Length" Then
                Interpolate_1 = Lower_Separation_Length(A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Free_Stream" Then
                Interpolate_1 = Free_Stream(A_O_A_Pt, Airfoil)
                Exit Function
            End If

        End If

        Exit Function

ErrorHandler:
        SaveAllParametersOnError("Interpolate_1")
    End Function

    Private Function Interpolate_2(ByRef I As Integer, ByRef Airfoil As Integer, ByRef Parameter As String) As Double
        'This function interpolates the global 2-dimensional array variables at a given angle of attack.
        'I describes the DataPt index and Airfoil describes the Airfoil number.

        On Error GoTo ErrorHandler

        Dim A_O_A_Pt As Integer

        If A_O_A < Alpha(0, Airfoil) Then
            If Parameter = "Press_Coef" Then
                Interpolate_2 = Press_Coef(I, 0, Airfoil)
                Exit Function
            ElseIf Parameter = "Velocity" Then
                Interpolate_2 = Velocity(I, 0, Airfoil)
                Exit Function
            ElseIf Parameter = "Gamma" Then
                Interpolate_2 = Gamma(I, 0, Airfoil)
                Exit Function
            ElseIf Parameter = "Boundary_Thickness" Then
                Interpolate_2 = Boundary_Thickness(I, 0, Airfoil)
                Exit Function
            End If
        ElseIf A_O_A > Alpha(Num_Alpha, Airfoil) Then
            If Parameter = "Press_Coef" Then
                Interpolate_2 = Press_Coef(I, Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Velocity" Then
                Interpolate_2 = Velocity(I, Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Gamma" Then
                Interpolate_2 = Gamma(I, Num_Alpha, Airfoil)
                Exit Function
            ElseIf Parameter = "Boundary_Thickness" Then
                Interpolate_2 = Boundary_Thickness(I, Num_Alpha, Airfoil)
                Exit Function
            End If
        Else
            A_O_A_Pt = 0
            If Not (Abs(A_O_A - Alpha(A_O_A_Pt, Airfoil)) < 0.00001 * Degree) Then
                A_O_A_Pt = 1
                Do While A_O_A > Alpha(A_O_A_Pt, Airfoil)
                    A_O_A_Pt = A_O_A_Pt + 1
                Loop
                If Parameter = "Press_Coef" Then
                    Interpolate_2 = Press_Coef(I, A_O_A_Pt - 1, Airfoil) + (Press_Coef(I, A_O_A_Pt, Airfoil) - Press_Coef(I, A_O_A_Pt - 1, Airfoil)) _
                * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Velocity" Then
                    Interpolate_2 = Velocity(I, A_O_A_Pt - 1, Airfoil) + (Velocity(I, A_O_A_Pt, Airfoil) - Velocity(I, A_O_A_Pt - 1, Airfoil)) _
                    * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Gamma" Then
                    Interpolate_2 = Gamma(I, A_O_A_Pt - 1, Airfoil) + (Gamma(I, A_O_A_Pt, Airfoil) - Gamma(I, A_O_A_Pt - 1, Airfoil)) _
                    * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                ElseIf Parameter = "Boundary_Thickness" Then
                    Interpolate_2 = Boundary_Thickness(I, A_O_A_Pt - 1, Airfoil) + (Boundary_Thickness(I, A_O_A_Pt, Airfoil) - Boundary_Thickness(I, A_O_A_Pt - 1, Airfoil)) _
                * (A_O_A - Alpha(A_O_A_Pt - 1, Airfoil)) / (Alpha(A_O_A_Pt, Airfoil) - Alpha(A_O_A_Pt - 1, Airfoil))
                    Exit Function
                End If
                Exit Function
            End If

            'CASE WHERE angle is equal to the first datapoint angle.
            If Parameter = "Press_Coef" Then
                Interpolate_2 = Press_Coef(I, A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Velocity" Then
                Interpolate_2 = Velocity(I, A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Gamma" Then
                Interpolate_2 = Gamma(I, A_O_A_Pt, Airfoil)
                Exit Function
            ElseIf Parameter = "Boundary_Thickness" Then
                Interpolate_2 = Boundary_Thickness(I, A_O_A_Pt, Airfoil)
                Exit Function
            End If

        End If


        Exit Function

ErrorHandler:
        SaveAllParametersOnError("Interpolate_2")
    End Function

    ''' <summary>
    ''' Solves An * x = RHS for N unknowns and leaves An unchanged; the solution is placed in
    ''' Ga(1..N). Ier = 1 means a zero row or a zero final pivot, and Ier = 0 means success. If the
    ''' handler runs, Ier is not set.
    ''' </summary>
    Public Sub LUDecomposition(ByRef N As Integer, ByRef Ier As Integer)

        Dim IM, [In], IK, J, I, L, K, KM, M As Integer
        Dim EN(N) As Integer
        Dim EM(N) As Double
        Dim A(N, N) As Double
        Dim BETA As Double

        On Error GoTo ErrorHandler

        'CONVERTS THE MATRIX REPRESENTATION.
        For [In] = 1 To N
            ' Ga is filled from RHS before any check, so when Ier = 1 it holds the right-hand side
            ' or partly reduced values, not a solution.
            Ga([In]) = RHS([In])
            For IK = 1 To N
                A([In], IK) = An([In], IK)
            Next IK
        Next [In]

        '      GENERATION OF THE DIAGONAL MATRIX RELATING TO ROW
        '	  VECTORS, THE MAXIMUM VALUES ARE STORED IN EQUIVALENT
        '	  VECTOR EM(I). IN THE DIAGONAL MATRIX THE POSITION OF THIS
        '	  MAXIMUM VALUE IS STORED IN EN(I).
        Dim Small_Number As Double = 1.0E-20 'AVOIDS DIVISION BY A VERY SMALL NUMBER OR ZERO.
        Dim Sign As Double = 1
        Dim Sum As Double

        'Determines the maximum number.
        For [In] = 1 To N
            Sum = 0
            For IK = 1 To N
                If Abs(A([In], IK)) > Sum Then Sum = Abs(A([In], IK))
            Next IK

            ' No nonzero largest element.
            If Sum = 0 Then
                Ier = 1
                GoTo ExitProgram

            End If

            ' EM holds the reciprocal of each row's largest magnitude, so a pivot is judged by its
            ' size relative to its own row. Example: a row whose largest entry is 4 gets EM =
            ' 0.25.
            EM([In]) = 1 / Sum
        Next [In]

        ' - - - - - - - - - - - - - - - Loop 17 - - - - - - - - - - - - - - -

        For K = 1 To N
            If K <> 1 Then

                '       CALCULATION OF ELEMENTS BETA(I,J) = A(I,J) _
                '		-SUM(A(I,M) * ALPHA(M,J)). THE SCALAR PRODUCTS _ '
                '		ARE ACCUMULATED USING THE HIGH ACCURACY SCALAR PRODUCT.
                KM = K - 1

                ' Entries above the diagonal in column K become the upper factor, each reduced by
                ' the final entries above it. Row 1 is left unchanged.
                For [In] = 1 To KM
                    Sum = A([In], K)

                    If [In] <> 1 Then
                        IM = [In] - 1

                        For IK = 1 To IM
                            Sum = Sum - A([In], IK) * A(IK, K)
                        Next IK

                        A([In], K) = Sum
                    End If
                Next [In]
            End If

            ' The determination of the largest vector value for iterative
            ' improvement by partial pivoting, the pivot element being
            ' stored in A(N,N).
            Sum = 0

            ' IK represents N in the DO-TO statement below
            IK = N

            For [In] = K To IK
                BETA = A([In], K)

                ' Calculation of the elements of the lower triangular matrix and
                ' the maximum of the pivot elements.
                If K <> 1 Then
                    IM = K - 1

                    For I = 1 To IM
                        BETA = BETA - A([In], I) * A(I, K)
                    Next I

                    A([In], K) = BETA
                End If

                BETA = EM([In]) * Abs(BETA)

                ' Because of ">=", a tie goes to the later row in the scan.
                If BETA >= Sum Then
                    J = [In]
                    Sum = BETA
                End If
            Next [In]

            ' Row interchanges when needed.
            If K <> J Then

                For I = 1 To N
                    BETA = A(J, I)
                    A(J, I) = A(K, I)
                    A(K, I) = BETA
                Next I
                Sign = -Sign

                ' Row K is finished after the swap, so only its scale has to move to row J. EM(K)
                ' is not read again.
                EM(J) = EM(K)
            End If

            ' Index storage
            EN(K) = J

            ' - - - - - - - - - - - - - - - Loop 19 - - - - - - - - - - - - - _
            '                               - - - - - - -
            If K <> N Then

                ' A zero pivot before the last column is replaced by 1E-20 so the division can
                ' proceed. A zero in A(N,N) is not replaced; the back-substitution catches it and
                ' sets Ier = 1.
                If A(K, K) = 0 Then A(K, K) = Small_Number
                Sum = 1 / A(K, K)

                IK = K + 1

                For [In] = IK To N

                    ' Dividing by the pivot gives the lower factor a unit diagonal, so forward
                    ' substitution needs no division.
                    A([In], K) = A([In], K) * Sum
                Next [In]
            End If
        Next K

        ' - - - - - - - - - - - - - - - Loop 22 - - - - - - - - - - - - - - -

        L = 0

        ' ITERATION PROCEDURE START (VECTOR PART).
        For [In] = 1 To N
            ' EN replays the row swaps on Ga in the same order they were made on A.
            J = EN([In])
            BETA = Ga(J)
            Ga(J) = Ga([In])

            'Comment: Solution of the triangular system (first step).

            If L <> 0 Then
                IK = L
                IM = [In] - 1

                For I = IK To IM
                    BETA = BETA - A([In], I) * Ga(I)
                Next I
            Else
                ' A Double converts to Boolean as True when nonzero. L marks the first nonzero
                ' entry, so the forward sums skip the leading zeros, which add nothing.
                If BETA Then L = [In]
            End If

            Ga([In]) = BETA
        Next [In]

        'Comment: Diagonal division (second step).

        ' - - - - - - - - - - - - - - - Loop 25 - - - - - - - - - - - - - - -
        For [In] = N To 1 Step -1
            BETA = Ga([In])
            If [In] < N Then
                IK = [In] + 1
                For I = IK To N
                    BETA = BETA - A([In], I) * Ga(I)
                Next I
            End If
            ' Only A(N,N) can still be zero here, and it is tested first because this loop runs
            ' downward.
            If A([In], [In]) = 0 Then
                Ier = 1
                GoTo ExitProgram
            End If

            Ga([In]) = BETA / A([In], [In])
        Next [In]
        Ier = 0

ExitProgram:

        '#############################################################################
        Exit Sub
ErrorHandler:
        SaveAllParametersOnError("LUDecomposition")
    End Sub

#End Region
#End Region
End Class
