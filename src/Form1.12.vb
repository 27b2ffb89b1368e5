Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any runtime error jumps to Error_Trap, shows the error number, and leaves the remaining
    ''' segments undrawn.
    ''' </summary>
    Private Sub Boundary_Draw(ByRef drawingBuffer)
        'Drawing subroutine.
        'Uses the parametic vector solution from CFD (GridEx.dat file).
        'Saves code by using interpolation subroutine "interpolate_2."

        Dim i As Integer, z, y, zPrime, yPrime, xn, ynPlus1 As Double
        Dim xnPlus1%, yn%
        Dim xn1%
        Dim yn1%
        Dim Xb(2 * Foil_Data_Count(Airfoil) - 1) As Double
        Dim Yb(2 * Foil_Data_Count(Airfoil) - 1) As Double
        Dim Scr_Bounds As Pen = New Pen(Color.FromArgb(255, 0, 0, 0))
        Scr_Bounds.Width = Parameter_Screen_Thin_Width
        'Loop to create each line segment around the airfoil that represents the BL.
        'Gets the scaled theta and finds x and y then does the transformation to
        'the new boundary coordinates.
        On Error GoTo Error_Trap
        ' All thicknesses must be filled before the offset points are built. Index 0 is never
        ' filled or used.
        For i = 1 To (2 * Foil_Data_Count(Airfoil) - 1)
            BL_Thickness(i) = Interpolate_2(i, Airfoil, "Boundary_Thickness")
        Next
        For i = 1 To (2 * Foil_Data_Count(Airfoil) - 1)
            ' Adding Pi / 2 to the surface angle turns the tangent into the normal, so each point
            ' is pushed outward by the scaled boundary thickness.
            Xb(i) = Air_Foil_Profile_X(i, Airfoil) + Math.Cos(Air_Foil_Profile_Theta(i, Airfoil) + Pi / 2) * BL_Thickness(i) * Boundary_Scale
            Yb(i) = Air_Foil_Profile_Y(i, Airfoil) + Math.Sin(Air_Foil_Profile_Theta(i, Airfoil) + Pi / 2) * BL_Thickness(i) * Boundary_Scale
        Next
        z = Interpolate_1(Airfoil, "Upper_Transition_Length")
        zPrime = Interpolate_1(Airfoil, "Lower_Transition_Length")
        y = Interpolate_1(Airfoil, "Upper_Separation_Length")
        yPrime = Interpolate_1(Airfoil, "Lower_Separation_Length")

        ' Surface coordinates are divided by the chord and rotated by the angle of attack. With
        ' A_O_A = 0, Xb = 50 and Chord = 100, xn = 0.5 and the screen x is 0.5 * Scale_Factor +
        ' Center_X.
        xn = (Yb(1) / Chord(Airfoil)) * Math.Sin(A_O_A) + (Xb(1) / Chord(Airfoil)) * Math.Cos(A_O_A)
        ynPlus1 = (Yb(1) / Chord(Airfoil)) * Math.Cos(A_O_A) - (Xb(1) / Chord(Airfoil)) * Math.Sin(A_O_A)
        xn1 = CInt(xn * Scale_Factor) + Center_X
        ' The y value is negated because screen y grows downward. CInt rounds to the nearest
        ' integer, with halves going to even.
        yn1 = CInt(-ynPlus1 * Scale_Factor) + Center_Y
        'Makes sure that the boundary layer is always red at the start.
        Scr_Bounds.Color = Color.Red

        'Loop to draw vectors, color coded
        'draw Lower Surface
        For i = 2 To (2 * Foil_Data_Count(Airfoil) - 1)

            'Makes the separation designator work
            If Airfoil_Surface(i, Airfoil) > yPrime Then
                Scr_Bounds.Color = Color.Blue
            End If
            'Test if the boundary layer is greater that sep distance in air foil profile,
            'the making the color red, to indicate separation
            If y < Airfoil_Surface(i, Airfoil) Then
                ' This test comes after the blue test, so red wins when both hold. The colour
                ' carries over to later segments until a test changes it.
                Scr_Bounds.Color = Color.Red
            End If

            xn = (Yb(i) / Chord(Airfoil)) * Math.Sin(A_O_A) + (Xb(i) / Chord(Airfoil)) * Math.Cos(A_O_A)
            ynPlus1 = (Yb(i) / Chord(Airfoil)) * Math.Cos(A_O_A) - (Xb(i) / Chord(Airfoil)) * Math.Sin(A_O_A)
            xnPlus1 = CInt(xn * Scale_Factor) + Center_X
            yn = CInt(-ynPlus1 * Scale_Factor) + Center_Y
            'draws the segment only outside the transition lengths
            If (Airfoil_Surface(i, Airfoil) > z Or Airfoil_Surface(i, Airfoil) < zPrime) Then
                drawingBuffer.Graphics.DrawLine(Scr_Bounds, xn1, yn1, xnPlus1, yn)
            End If
            xn1 = xnPlus1
            yn1 = yn
        Next
        Scr_Bounds.Dispose()
        Exit Sub
Error_Trap:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Boundary_Draw subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
        Scr_Bounds.Dispose()

    End Sub

    ''' <summary>
    ''' The pressure vectors and their outline run from point 1 around the profile to the last
    ''' point.
    ''' </summary>
    Private Sub Pressure_Draw(ByRef drawingBuffer)
        'Subroutine for drawing the normalized pressure distribution
        'Draws the pressure as vectors drawn out from the surface

        Dim xn As Double
        Dim yn As Double
        Dim xnPlus1%
        Dim ynPlus1%
        Dim xTip%
        Dim yTip%
        Dim i%
        Dim j%
        Dim Press_Coef_Screen(2 * Foil_Data_Count(Airfoil)) As Double
        Dim xn1%
        Dim yn1%
        Dim Scr_Pres As Pen = New Pen(Color.FromArgb(255, 0, 0, 0))
        Dim red As Integer, blue As Integer, green As Integer
        'loop goes through each vector, and sets up the coordinate system for the program.
        'sine and cosine produce the normalment vector, and to makes the vector big enough to be seem
        'using pressure scale is the scale divided by ten to ten to do this.
        On Error GoTo Error_Trap
        For j = 1 To (2 * Foil_Data_Count(Airfoil) - 1)
            Press_Coef_Screen(j) = Interpolate_2(j, Airfoil, "Press_Coef")
        Next
        i = 1
        ' The outline starts at surface point 1, so the first thick line rises from the surface to
        ' the first tip.
        xn = (Air_Foil_Profile_Y(i, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A) + (Air_Foil_Profile_X(i, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A)
        yn = (Air_Foil_Profile_Y(i, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A) - (Air_Foil_Profile_X(i, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A)
        xn1 = CInt(xn * Scale_Factor) + Center_X
        yn1 = CInt(-yn * Scale_Factor) + Center_Y
        RGBColorCode(Press_Coef_Screen(1), Press_Max, 0, Press_Min, red, green, blue)
        'loop is ran from the forward stagnation point around to starboard side.
        For i = 1 To ((2 * Foil_Data_Count(Airfoil)) - 2)
            xn = (Air_Foil_Profile_Y(i, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A) + (Air_Foil_Profile_X(i, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A)
            yn = (Air_Foil_Profile_Y(i, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A) - (Air_Foil_Profile_X(i, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A)
            xnPlus1 = CInt(xn * Scale_Factor) + Center_X
            ynPlus1 = CInt(-yn * Scale_Factor) + Center_Y
            ' The tip lies along the surface normal, rotated by the angle of attack, at a distance
            ' of |Cp| / Press_Scale chord lengths. For example, Cp = -1.2 with Press_Scale = 2
            ' gives 0.6 chord. The sign of the coefficient shows only in the colour and never in
            ' the direction.
            xTip = CInt((xn + Math.Cos(Air_Foil_Profile_Theta(i, Airfoil) - A_O_A + Pi / 2) * Math.Abs(Press_Coef_Screen(i)) / Press_Scale) * Scale_Factor) + Center_X
            yTip = CInt(-(yn + Math.Sin(Air_Foil_Profile_Theta(i, Airfoil) - A_O_A + Pi / 2) * Math.Abs(Press_Coef_Screen(i)) / Press_Scale) * Scale_Factor) + Center_Y
            'Color code it with simple blue negitive pressure red positive
            'Not so simple now that I added color codes, that should not change with screen resolution.
            RGBColorCode(Press_Coef_Screen(i), Press_Max, 0, Press_Min, red, green, blue)
            Scr_Pres.Color = Color.FromArgb(255, red, green, blue)
            Scr_Pres.Width = Parameter_Screen_Thick_Width
            ' The thick line joins the previous tip (or surface point) to this tip and builds the
            ' pressure outline. The thin line is the vector shaft from the surface.
            drawingBuffer.Graphics.DrawLine(Scr_Pres, xn1, yn1, xTip, yTip)
            Scr_Pres.Width = Parameter_Screen_Thin_Width
            drawingBuffer.Graphics.DrawLine(Scr_Pres, xnPlus1, ynPlus1, xTip, yTip)
            xn1 = xTip
            yn1 = yTip
            ' When consecutive coefficients change sign, the outline is brought back to surface
            ' point i+1. The outline then passes through the surface at zero pressure instead of
            ' joining a positive tip straight to a negative one.
            If System.Math.Sign(Press_Coef_Screen(i + 1)) = System.Math.Sign(Press_Coef_Screen(i)) Then
                'skip the connecting line between the first vector that changes signs, thus stopping the
                'line that is all one color from being draw.
            Else
                'Draws a line from the last vector tip back to the next surface point where the sign changes
                xn = (Air_Foil_Profile_Y(i + 1, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A) + (Air_Foil_Profile_X(i + 1, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A)
                yn = (Air_Foil_Profile_Y(i + 1, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A) - (Air_Foil_Profile_X(i + 1, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A)
                xTip = CInt(xn * Scale_Factor) + Center_X
                yTip = CInt(-yn * Scale_Factor) + Center_Y
                Scr_Pres.Width = Parameter_Screen_Thick_Width
                drawingBuffer.Graphics.DrawLine(Scr_Pres, xn1, yn1, xTip, yTip)
                xn1 = xTip
                yn1 = yTip
                RGBColorCode(Press_Coef_Screen(i + 1), Press_Max, 0, Press_Min, red, green, blue)
            End If
        Next

        'Sets the last point positions.
        i = (2 * Foil_Data_Count(Airfoil) - 1)
        ' This repeats the loop body for the final point, without the sign-change check, because
        ' there is no i + 1.
        xn = (Air_Foil_Profile_Y(i, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A) + (Air_Foil_Profile_X(i, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A)
        yn = (Air_Foil_Profile_Y(i, Airfoil) / Chord(Airfoil)) * Math.Cos(A_O_A) - (Air_Foil_Profile_X(i, Airfoil) / Chord(Airfoil)) * Math.Sin(A_O_A)
        xnPlus1 = CInt(xn * Scale_Factor) + Center_X
        ynPlus1 = CInt(-yn * Scale_Factor) + Center_Y
        xTip = CInt((xn + Math.Cos(Air_Foil_Profile_Theta(i, Airfoil) - A_O_A + Pi / 2) * Math.Abs(Press_Coef_Screen(i)) / Press_Scale) * Scale_Factor) + Center_X
        yTip = CInt(-(yn + Math.Sin(Air_Foil_Profile_Theta(i, Airfoil) - A_O_A + Pi / 2) * Math.Abs(Press_Coef_Screen(i)) / Press_Scale) * Scale_Factor) + Center_Y
        RGBColorCode(Press_Coef_Screen(i), Press_Max, 0, Press_Min, red, green, blue)
        Scr_Pres.Color = Color.FromArgb(255, red, green, blue)
        Scr_Pres.Width = Parameter_Screen_Thick_Width
        drawingBuffer.Graphics.DrawLine(Scr_Pres, xn1, yn1, xTip, yTip)
        Scr_Pres.Width = Parameter_Screen_Thin_Width
        drawingBuffer.Graphics.DrawLine(Scr_Pres, xnPlus1, ynPlus1, xTip, yTip)
        xn1 = xTip
        yn1 = yTip

        ' The tip is reset to the last surface point so the closing segment returns the outline to
        ' the surface.
        xTip = CInt(xn * Scale_Factor) + Center_X
        yTip = CInt(-yn * Scale_Factor) + Center_Y

        'Connects the last vector tip back to the surface to keep the vectors and the boundary line connected.
        RGBColorCode(Press_Coef_Screen(i), Press_Max, 0, Press_Min, red, green, blue)
        Scr_Pres.Color = Color.FromArgb(255, red, green, blue)
        Scr_Pres.Width = Parameter_Screen_Thick_Width
        drawingBuffer.Graphics.DrawLine(Scr_Pres, xn1, yn1, xTip, yTip)
        'Releases the pen
        Scr_Pres.Dispose()
        Exit Sub
Error_Trap:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Pressure_Draw subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
        Scr_Pres.Dispose()

    End Sub
End Class
