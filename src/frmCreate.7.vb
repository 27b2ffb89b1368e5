' Fits and evaluates clamped cubic splines of dX_dTheta or dY_dTheta against Circle_Theta, and
' integrates Q_Temp over Angle_Temp using a spline-corrected trapezoid rule.
' Clamped_Spline_Coefficients_Create must run for a given Variable before Spline_Fit_Create,
' because it stores the second derivatives in dX_Coef or dY_Coef, which the fit then reads. All
' the shared arrays are used from index 1 to N, and Circle_Theta must strictly increase.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmCreate
    Inherits System.Windows.Forms.Form
#Region "Variables"

#Region "Global"

#End Region


#End Region

#Region "Coordinates of scaled profile created from Spline Fit" 'Clamped Spline

    Private Sub Clamped_Spline_Coefficients_Create(ByRef N As Integer, ByRef Yp1 As Double, ByRef Ypn As Double, ByRef Variable As String)

        '..Calculates coefficients by solving for Sigma of the Spline from L to N-1 and inputing these values
        '..in the clamped spline tridiagonal matrix..computes 2nd derivatives of X and Y w.r.t Theta for use 
        '..in the Clamped Spline equation to calculate new X and Y values on either the upper or lower surface 
        '..of the airfoil.


        Dim i As Integer
        Dim k As Integer
        Dim p, qn, un, Sig As Double
        Dim Y2(), U(), Sigma() As Double
        ReDim Y2(N)
        ReDim U(N)
        ReDim Sigma(N)

        On Error GoTo ErrorHandler

        ' Any Variable other than "dX_dTheta" selects dY_dTheta, and under Option Compare Text the
        ' match ignores case.
        If Variable = "dX_dTheta" Then

            For k = 1 To N
                Sigma(k) = dX_dTheta(k)
            Next k

        Else

            For k = 1 To N
                Sigma(k) = dY_dTheta(k)
            Next k
        End If


        ' Y2(1) = -0.5 and U(1) impose the end slope Yp1 at the first node.
        Y2(1) = -0.5
        U(1) = (3 / (Circle_Theta(2) - Circle_Theta(1))) * ((Sigma(2) - Sigma(1)) / (Circle_Theta(2) - Circle_Theta(1)) - Yp1)


        ' This is the forward sweep of the tridiagonal solve. Sig is node k's relative position
        ' between its neighbours, and Y2 temporarily holds the elimination factors. Repeated theta
        ' values divide by zero and fall to the handler.
        For k = 2 To N - 1
            Sig = (Circle_Theta(k) - Circle_Theta(k - 1)) / (Circle_Theta(k + 1) - Circle_Theta(k - 1))
            p = Sig * Y2(k - 1) + 2
            Y2(k) = (Sig - 1) / p
            U(k) = (6 * ((Sigma(k + 1) - Sigma(k)) / (Circle_Theta(k + 1) - Circle_Theta(k)) - (Sigma(k) - Sigma(k - 1)) / (Circle_Theta(k) - Circle_Theta(k - 1))) / (Circle_Theta(k + 1) - Circle_Theta(k - 1)) - Sig * U(k - 1)) / p
        Next k

        ' qn = 0.5 and un impose the end slope Ypn at node N.
        qn = 0.5
        un = (3 / (Circle_Theta(N) - Circle_Theta(N - 1))) * (Ypn - (Sigma(N) - Sigma(N - 1)) / (Circle_Theta(N) - Circle_Theta(N - 1)))
        Y2(N) = (un - qn * U(N - 1)) / (qn * Y2(N - 1) + 1)

        ' Back substitution turns the stored factors into the second derivatives.
        For k = N - 1 To 1 Step -1
            Y2(k) = Y2(k) * Y2(k + 1) + U(k)
        Next k

        If Variable = "dX_dTheta" Then

            For k = 1 To N
                dX_Coef(k) = Y2(k)
            Next k
        Else
            For k = 1 To N
                dY_Coef(k) = Y2(k)
            Next k
        End If



        Exit Sub
ErrorHandler:
        Form1.SaveAllParametersOnError("frmCreate.Clamped_Spline_Coefficients_Create")

    End Sub
    Private Function Spline_Fit_Create(ByRef N As Integer, ByRef X As Double, ByRef Variable As String) As Double

        '..Evaluates the clamped cubic spline of dX/dTheta or dY/dTheta at the angle X.


        Dim i, j, k As Integer
        Dim A, B, H As Double
        ' This local dY_dTheta hides the form field, so the form's values must be read through Me.
        Dim Y2(), dY_dTheta() As Double

        ReDim Y2(N)
        ReDim dY_dTheta(N)

        On Error GoTo ErrorHandler

        If Variable = "dX_dTheta" Then

            For k = 1 To N
                dY_dTheta(k) = dX_dTheta(k)
                Y2(k) = dX_Coef(k)
            Next k
        Else
            For k = 1 To N
                dY_dTheta(k) = Me.dY_dTheta(k)
                Y2(k) = dY_Coef(k)
            Next k
        End If

        j = 1
        i = N

        ' Bisection narrows to neighbouring nodes j and i that bracket X. For N=5 with X between
        ' theta(3) and theta(4): k=3 gives j=3, then k=4 gives i=4. An X outside the range uses an
        ' end interval and extrapolates.
        While i - j > 1
            k = (i + j) / 2
            If Circle_Theta(k) > X Then
                i = k
            Else
                j = k
            End If
        End While


        H = Circle_Theta(i) - Circle_Theta(j)
        A = (Circle_Theta(i) - X) / H
        B = (X - Circle_Theta(j)) / H
        ' A and B are linear weights that sum to 1, and the H^2/6 term adds the curvature from the
        ' stored second derivatives.
        Spline_Fit_Create = A * dY_dTheta(j) + B * dY_dTheta(i) + ((A ^ 3 - A) * Y2(j) + (B ^ 3 - B) * Y2(i)) * H ^ 2 / 6


        Exit Function
ErrorHandler:
        Form1.SaveAllParametersOnError("frmCreate.Spline_Fit_Create")
        ' On error the function returns the default 0, and ErrorFlag lets callers notice this.
        ErrorFlag = True

    End Function

#End Region
#Region "Spline Integration Coarse Theta"

    Private Sub Spline_Integration(ByRef N As Integer, ByRef Sum As Double)

        '..Function to perform spline integration of the first order derivative of Y in respect to X


        Dim i As Integer
        Dim j As Integer
        Dim Y2(N) As Double
        Dim A(N - 1), B(N - 1) As Double
        Dim X_Current As Double
        Dim X_Left As Double
        Dim X_Right As Double
        Dim Y_Current As Double
        Dim Y_Left As Double
        Dim Y_Right As Double
        Dim Hi As Double
        Dim Max_Diff As Double
        Dim Rho As Double
        Dim R As Double


        On Error GoTo ErrorHandler

        ' For each interior node, A(i) is half the left spacing over the span, and R is the
        ' divided second difference that seeds Y2 and the right-hand side B.
        For i = 2 To N - 1
            X_Current = Angle_Temp(i)
            X_Left = Angle_Temp(i - 1)
            X_Right = Angle_Temp(i + 1)
            Y_Current = Q_Temp(i)
            Y_Left = Q_Temp(i - 1)
            Y_Right = Q_Temp(i + 1)

            Hi = X_Current - X_Left
            Rho = X_Right - X_Left
            A(i) = 0.5 * Hi / Rho
            R = ((Y_Right - Y_Current) / (X_Right - X_Current) - (Y_Current - Y_Left) / Hi) / Rho
            Y2(i) = 2 * R
            B(i) = 3 * R

        Next i

        Y2(1) = 0
        Y2(N) = 0
        ' This is the over-relaxation factor, about 1.072.
        Rho = 8 - 4 * System.Math.Sqrt(3)
        j = 0

        ' Over-relaxed Gauss-Seidel sweeps solve for natural-spline second derivatives, with Y2
        ' zero at both ends. It stops when the largest correction falls below 1e-7 or after 21
        ' sweeps.
        Do
            Max_Diff = 0
            j = j + 1
            For i = 2 To N - 1
                Hi = Rho * (-Y2(i) - A(i) * Y2(i - 1) - (0.5 - A(i)) * Y2(i + 1) + B(i))
                R = Math.Abs(Hi)
                If R > Max_Diff Then Max_Diff = R
                Y2(i) = Y2(i) + Hi

            Next i
        Loop Until Max_Diff < 0.0000001 Or j > 20

        Sum = 0

        For i = 1 To N - 1
            Hi = Angle_Temp(i + 1) - Angle_Temp(i)
            ' This is the exact integral of each cubic piece: trapezoid area minus Hi^3/24 times
            ' the end second derivatives. With Hi=0.1, Q=1 at both ends and Y2=0, it adds 0.1.
            Sum = Sum + 0.5 * Hi * (Q_Temp(i) + Q_Temp(i + 1)) - 0.041666666666666664 * Hi ^ 3 * (Y2(i) + Y2(i + 1))
        Next i


        Exit Sub

ErrorHandler:
        SaveAllCreationParametersOnError("Spline_Integration")

    End Sub

#End Region


End Class
