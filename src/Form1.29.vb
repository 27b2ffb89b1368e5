' Smooths and displays airfoil surface data held in shared per-airfoil arrays. Smooth first copies
' the current points into Save_X_Data and Save_Y_Data. It then fits a spline through the points
' against their circle angle from X2Theta, dropping deselected points between SmoothFirst and
' SmoothLast, and overwrites the interior Y values with the fitted curve. SmoothUndoLast copies
' the saved arrays back, so it only restores meaningful data after Smooth has run.
' SelectedLineDraw plots the velocity-to-free-stream ratio across the selected range onto
' Big_Picture.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub SelectedLineDraw()
        Dim I, SLs, SLx As Integer
        Dim Smooth_X, Velocity_Value, Free_Stream_Value As Double
        Dim X0, X1, Y0, Y1 As Integer
        Dim XC, YC As Integer
        Dim Line_Pen As System.Drawing.Pen

        Line_Pen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 0, 0, 0), Parameter_Screen_Thin_Width + 1)
        Dim Line_Graphics As System.Drawing.Graphics
        Line_Graphics = Big_Picture.CreateGraphics

        On Error GoTo ErrorHandler
        'convert SmoothLast and SmoothFirst to SLs and SLx
        If SmoothFirst > SmoothLast Then
            SLx = SmoothFirst
            SLs = SmoothLast
        Else
            SLs = SmoothFirst
            SLx = SmoothLast
        End If
        'since we are comparing to the upper surface take out the lower surface points
        YC = CInt(Big_Picture.Height / 2)
        ' XC is pixels per unit of ratio; Height 400 with Velocity_Scale 1000 gives 100.
        XC = CInt(Big_Picture.Height * Velocity_Scale / 4000)

        ' Data index SLs maps to profile index 2*SLs-1, e.g. 3 gives 5; the loop continues to
        ' 2*SLx-1.
        I = 2 * SLs - 1
        Smooth_X = Air_Foil_Profile_X(I, Airfoil) / Chord(Airfoil)
        Velocity_Value = -Interpolate_2(I, Airfoil, "Velocity")
        Free_Stream_Value = Interpolate_1(Airfoil, "Free_Stream")
        Velocity_Value = Velocity_Value / Free_Stream_Value
        ' Only the magnitude of the ratio is plotted.
        If Velocity_Value < 0 Then Velocity_Value = -Velocity_Value
        X0 = CInt(Smooth_X * Scale_Factor + Center_X)
        ' A ratio of 1 sits at the vertical centre YC; a ratio of 1.5 with XC 100 lands 50 pixels
        ' above it. Y is then clamped to 1..Height-1.
        Y0 = CInt(-(Velocity_Value - 1) * XC + YC)
        If Y0 >= Big_Picture.Height - 1 Then Y0 = Big_Picture.Height - 1
        If Y0 <= 0 Then Y0 = 1
        For I = I + 1 To 2 * SLx - 1
            Smooth_X = Air_Foil_Profile_X(I, Airfoil) / Chord(Airfoil)
            Velocity_Value = -Interpolate_2(I, Airfoil, "Velocity")
            Free_Stream_Value = Interpolate_1(Airfoil, "Free_Stream")
            Velocity_Value = Velocity_Value / Free_Stream_Value
            If Velocity_Value < 0 Then Velocity_Value = -Velocity_Value
            X1 = CInt(Smooth_X * Scale_Factor + Center_X)
            Y1 = CInt(-(Velocity_Value - 1) * XC + YC)
            If Y1 >= Big_Picture.Height - 1 Then Y1 = Big_Picture.Height - 1
            If Y1 <= 0 Then Y1 = 1
            Line_Graphics.DrawLine(Line_Pen, X0, Y0, X1, Y1)
            X0 = X1
            Y0 = Y1
        Next I
' Reached both by falling through after the loop and on error, so the pen and graphics are
' disposed either way.
ErrorHandler:  'if we dont have any data just forget about it...
        Line_Pen.Dispose()
        Line_Graphics.Dispose()
    End Sub


    Private Sub SmoothUndoLast()
        Dim I, Klow As Integer

        On Error GoTo ErrorHandler

        ' Restores Foil_Data_Count points, the same count Smooth saved if the count has not
        ' changed since.
        Klow = Foil_Data_Count(Airfoil)
        For I = 1 To Klow
            Air_Foil_Data_X(I, Airfoil) = Save_X_Data(I)
            Air_Foil_Data_Y(I, Airfoil) = Save_Y_Data(I)
        Next I

        Calculate_Smooth()

        ' When Calculate_Smooth reports failure, the point count is zeroed instead of displaying.
        If ErrorFlag = True Then
            Foil_Data_Count(Airfoil) = 0
        Else
            Display()
        End If
        Exit Sub
ErrorHandler:
        SaveAllParametersOnError("SmoothUndoLast")

    End Sub


    Private Sub Smooth()
        Dim I, N, J1 As Integer

        On Error GoTo ErrorHandler

        N = Foil_Data_Count(Airfoil)

        For I = 1 To N
            Save_X_Data(I) = Air_Foil_Data_X(I, Airfoil)
            Save_Y_Data(I) = Air_Foil_Data_Y(I, Airfoil)
        Next I

        ' Cleared here so the flag reflects only this run.
        ErrorFlag = False

        'Replace the Y values with Smoothed values.

        'calculate the spline coefficients.
        I = Foil_Data_Count(Airfoil) + 1
        J1 = 0
        ' Points are gathered from the highest index down; with count 10, SmoothLast 7 and
        ' SmoothFirst 3, indices 10 to 7 always go in, 6 to 3 only if selected, and 2 to 1 always.
        Do While I > SmoothLast
            I = I - 1
            J1 = J1 + 1
            Spline_X(J1) = X2Theta(I)
            Spline_Y(J1) = Air_Foil_Data_Y(I, Airfoil)
        Loop

        Do While I > SmoothFirst
            I = I - 1
            If SmoothSelected(I) Then
                'add this point to the spline fit only if smooth(i) is true.
                J1 = J1 + 1
                Spline_X(J1) = X2Theta(I)
                Spline_Y(J1) = Air_Foil_Data_Y(I, Airfoil)
            End If
        Loop

        Do While I > 1
            I = I - 1
            J1 = J1 + 1
            Spline_X(J1) = X2Theta(I)
            Spline_Y(J1) = Air_Foil_Data_Y(I, Airfoil)
        Loop

        Call Free_End_Spline_Coefficients(J1)

        ' Indices 1 and Foil_Data_Count keep their original Y values.
        For I = 2 To Foil_Data_Count(Airfoil) - 1
            Air_Foil_Data_Y(I, Airfoil) = Spline_Fit(J1, (X2Theta(I)))
        Next I

        Call Calculate_Smooth()
        Display()
        Exit Sub
ErrorHandler:
        SaveAllParametersOnError("Smooth")
    End Sub

    Public Function X2Theta(ByRef I As Integer) As Double
        'Returns the angle in the circle surounding the Air Foil.
        'Points on the circle start from the the right and go counter clock wise.

        Dim Temp As Double

        On Error GoTo ErrorHandler


        Temp = 0.5 + Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil)  'x scaled from 0 to 1
        Temp = 2 * Temp - 1                               'x scaled from -1 to +1

        If Temp = 1 Then
            X2Theta = 0
        ElseIf Temp = -1 Then
            X2Theta = Pi
        Else    'all other values of temp.
            ' This equals arccos(Temp), so Temp 0 gives pi/2; Temp of exactly plus or minus 1 is
            ' handled above to avoid dividing by zero.
            X2Theta = Math.Atan(-Temp / Math.Sqrt(-Temp * Temp + 1)) + 2 * Math.Atan(1)
        End If

        ' A point whose x decreases from the previous point is mirrored to 2*pi minus the angle,
        ' placing it on the other half of the circle.
        If Air_Foil_Data_X(I, Airfoil) < Air_Foil_Data_X(I - 1, Airfoil) Then
            X2Theta = 2 * Pi - X2Theta
        End If
ErrorHandler:
    End Function

End Class
