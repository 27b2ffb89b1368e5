' Draws the pressure-coefficient plot beneath the airfoil into a drawing buffer. Pressure_Draw2
' samples Cp and surface velocity at each profile point through Interpolate_2. It finds the
' stagnation point where velocity changes sign, then draws reference lines and the Cp curve as two
' colored runs split at that point. When the viscous menu option is checked, it also marks
' transition and separation points on the airfoil profile, using lengths from Interpolate_1 and
' positions read back from TransitionGraphics. Pens, brushes, font and format are created here and
' disposed on both the normal and the error exit.
Option Strict Off
Option Explicit On

Imports System.Management

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "Pressure_Draw2"
    ''' <summary>
    ''' drawingBuffer is typed as Object under Option Strict Off, so the Graphics calls on it are
    ''' late-bound and resolved at run time.
    ''' </summary>
    Private Sub Pressure_Draw2(ByRef drawingBuffer As Object)

        Dim i, j As Integer
        Dim Limit_Y As Double
        Dim Count1 As Integer
        Dim Half_Chord_Pressure_Point_Y, Pressure_Base_Line_Y, Neg_1point5_Y, First_Pressure_Point_Y, Next_Pressure_Point_Y As Integer
        Dim Pressure_Base_Line_X, Pressure_Base_Line_X2, Next_Pressure_Point_X, Pressure_Scale_Spacing As Integer
        Dim boundary_layer_transistionX, boundary_layer_transistionY As Double
        Dim Transition_Length_Upper, Transition_Length_Lower, Separation_Length_Upper, Separation_Length_Lower As Double
        ' The arrays are filled from index 1 to 2*Foil_Data_Count-1 to match the profile point
        ' numbering, so element 0 stays unused.
        Dim Isolated_Y(2 * Foil_Data_Count(Airfoil)) As Double
        Dim Surface_Velocity(2 * Foil_Data_Count(Airfoil)) As Double
        Dim Pressure_7 As Integer

        Dim Thin_Blk As New System.Drawing.Pen(Color.FromArgb(255, 0, 0, 0))
        Dim Thin_Red As New System.Drawing.Pen(Color.FromArgb(255, 255, 0, 0))
        Dim Thin_Blu As New System.Drawing.Pen(Color.FromArgb(255, 0, 0, 255))

        Dim GreyBrush As New SolidBrush(Color.DarkGray)
        Dim RedBrush As New SolidBrush(Color.Red)
        Dim BluBrush As New SolidBrush(Color.Blue)
        Dim BlkBrush As New SolidBrush(Color.Black)


        Dim objFont As New System.Drawing.Font("Arial", Screen_Font_Size)
        Dim format As New StringFormat
        Dim rectText As Rectangle
        format.Alignment = StringAlignment.Far

        Thin_Blk.Width = Parameter_Screen_Thin_Width
        Thin_Red.Width = Parameter_Screen_Thin_Width
        Thin_Blu.Width = Parameter_Screen_Thin_Width

        On Error GoTo ErrorHandler

        For Count1 = 1 To 2 * Foil_Data_Count(Airfoil) - 1 Step 1

            Isolated_Y(Count1) = Interpolate_2(Count1, Airfoil, "Press_Coef")
            Surface_Velocity(Count1) = Interpolate_2(Count1, Airfoil, "Velocity")

        Next Count1

        ' Walks backward from the last point and stops at the last point whose velocity is zero or
        ' negative. Adding one gives the first point after it. If no point qualifies, the loop
        ' ends with Count1 = 0, so Count1 becomes 1.
        For Count1 = 2 * Foil_Data_Count(Airfoil) - 1 To 1 Step -1
            If Surface_Velocity(Count1) <= 0 Then Exit For
        Next Count1
        Count1 = Count1 + 1
        ' Equal velocities at the two points would divide by zero, so the current point itself is
        ' taken as the stagnation location.
        If Surface_Velocity(Count1) - Surface_Velocity(Count1 - 1) = 0 Then
            boundary_layer_transistionX = Air_Foil_Profile_X(Count1, Airfoil) / Chord(Airfoil)
            boundary_layer_transistionY = Air_Foil_Profile_Y(Count1, Airfoil) / Chord(Airfoil)
        Else
            ' Interpolates linearly to the zero-velocity crossing with fraction t =
            ' -v(prev)/(v(cur)-v(prev)). For example, v(prev) = -0.2 and v(cur) = 0.3 give t =
            ' 0.4, which is 40 percent of the way along the segment. The result is then divided by
            ' the chord.
            boundary_layer_transistionX = (Air_Foil_Profile_X(Count1 - 1, Airfoil) + (Air_Foil_Profile_X(Count1, Airfoil) - Air_Foil_Profile_X(Count1 - 1, Airfoil)) * (-Surface_Velocity(Count1 - 1) / (Surface_Velocity(Count1) - Surface_Velocity(Count1 - 1)))) / Chord(Airfoil)
            boundary_layer_transistionY = (Air_Foil_Profile_Y(Count1 - 1, Airfoil) + (Air_Foil_Profile_Y(Count1, Airfoil) - Air_Foil_Profile_Y(Count1 - 1, Airfoil)) * (-Surface_Velocity(Count1 - 1) / (Surface_Velocity(Count1) - Surface_Velocity(Count1 - 1)))) / Chord(Airfoil)
        End If
        ' Converts to screen pixels, negating Y because screen Y grows downward. Only i is used
        ' later, as the X of the leading-edge connector.
        i = CInt(boundary_layer_transistionX * Scale_Factor) + Center_X
        j = CInt(-boundary_layer_transistionY * Scale_Factor) + Center_Y
        ' Keeps the index where the curve switches from the red run to the blue run.
        Pressure_7 = Count1

        ' The Cp = 0 baseline sits at 82.5 percent of the picture height, and the spacing is
        ' pixels per unit Cp, so positive Cp plots downward. For example, height 800 and
        ' Press_Scale2 400 give 80 pixels per unit: baseline 660, Cp = 1.0 at 740 and Cp = -1.5 at
        ' 540.
        Half_Chord_Pressure_Point_Y = 0.825 * (Big_Picture.Height)
        Pressure_Scale_Spacing = CInt(Big_Picture.Height * Press_Scale2 / 4000)
        ' The reference lines span chord positions -0.5 to 0.5, using the same scale and center as
        ' the profile.
        Pressure_Base_Line_X = CInt(-0.5 * Scale_Factor) + Center_X
        Pressure_Base_Line_X2 = CInt(0.5 * Scale_Factor) + Center_X
        Pressure_Base_Line_Y = Half_Chord_Pressure_Point_Y
        Call drawingBuffer.Graphics.DrawLine(Thin_Blk, Pressure_Base_Line_X, Pressure_Base_Line_Y, Pressure_Base_Line_X2, Pressure_Base_Line_Y)
        Neg_1point5_Y = (-1.5 * Pressure_Scale_Spacing) + Half_Chord_Pressure_Point_Y
        Call drawingBuffer.Graphics.DrawLine(Thin_Blk, Pressure_Base_Line_X, Neg_1point5_Y, Pressure_Base_Line_X2, Neg_1point5_Y)
        ' The label box is as wide as the line and one font height tall, sitting just above it.
        ' Far alignment puts the text at the line's right end.
        rectText = New Rectangle(Pressure_Base_Line_X, Neg_1point5_Y - objFont.GetHeight, Pressure_Base_Line_X2 - Pressure_Base_Line_X, objFont.GetHeight)
        Call drawingBuffer.Graphics.DrawString("Cp = -1.5", objFont, BlkBrush, rectText, format)

        First_Pressure_Point_Y = (Int(Pressure_Scale_Spacing) + Half_Chord_Pressure_Point_Y)
        Call drawingBuffer.Graphics.DrawLine(Thin_Blk, Pressure_Base_Line_X, First_Pressure_Point_Y, Pressure_Base_Line_X2, First_Pressure_Point_Y)
        ' Reuses the same rectangle and moves only its Y above the Cp = 1.0 line.
        rectText.Y = First_Pressure_Point_Y - objFont.GetHeight
        Call drawingBuffer.Graphics.DrawString("Cp = 1.0", objFont, BlkBrush, rectText, format)

        ' Set offset point for data
        Count1 = 1
        ' The curve starts at the first profile point, with X normalized by chord and Y taken from
        ' Cp. The transition variables are reused here as scratch values.
        boundary_layer_transistionX = Air_Foil_Profile_X(Count1, Airfoil) / Chord(Airfoil)
        boundary_layer_transistionY = Isolated_Y(Count1)

        Pressure_Base_Line_X = CInt(boundary_layer_transistionX * Scale_Factor + Center_X)
        Pressure_Base_Line_Y = CInt(boundary_layer_transistionY * Pressure_Scale_Spacing + Half_Chord_Pressure_Point_Y)

        ' offset next data point
        Count1 = Count1 + 1

        ' Draw the upper surface for the pressure plot
        For Count1 = Count1 To Pressure_7 - 1 Step 1

            ' This run covers point 2 up to the point just before stagnation. Each pass draws from
            ' the previous point and then makes the new point the previous one.
            boundary_layer_transistionX = Air_Foil_Profile_X(Count1, Airfoil) / Chord(Airfoil)
            boundary_layer_transistionY = Isolated_Y(Count1)
            Next_Pressure_Point_X = CInt(boundary_layer_transistionX * Scale_Factor + Center_X)
            Next_Pressure_Point_Y = CInt(boundary_layer_transistionY * Pressure_Scale_Spacing + Half_Chord_Pressure_Point_Y)

            Call drawingBuffer.Graphics.DrawLine(Thin_Red, Pressure_Base_Line_X, Pressure_Base_Line_Y, Next_Pressure_Point_X, Next_Pressure_Point_Y)

            Pressure_Base_Line_X = Next_Pressure_Point_X
            Pressure_Base_Line_Y = Next_Pressure_Point_Y

        Next

        ' Draw the conector on the leading Edge of the BOUNDARY_LAYER.
        Next_Pressure_Point_X = i
        ' The connector ends at the stagnation X with Cp fixed at 1.0, on the lower reference
        ' line, instead of an interpolated Cp value.
        Next_Pressure_Point_Y = 1.0 * Pressure_Scale_Spacing + Half_Chord_Pressure_Point_Y

        Call drawingBuffer.Graphics.DrawLine(Thin_Red, Pressure_Base_Line_X, Pressure_Base_Line_Y, Next_Pressure_Point_X, Next_Pressure_Point_Y)

        Pressure_Base_Line_X = Next_Pressure_Point_X
        Pressure_Base_Line_Y = Next_Pressure_Point_Y

        ' Draw the lower surface for the pressure plot 
        For Count1 = Count1 To (2 * Foil_Data_Count(Airfoil)) - 1 Step 1

            ' Count1 carries on from where the red loop stopped, normally Pressure_7, so the blue
            ' run starts at the first point past the non-positive velocities and continues to the
            ' last point.
            boundary_layer_transistionX = Air_Foil_Profile_X(Count1, Airfoil) / Chord(Airfoil)
            boundary_layer_transistionY = Isolated_Y(Count1)
            Next_Pressure_Point_X = CInt(boundary_layer_transistionX * Scale_Factor + Center_X)
            Next_Pressure_Point_Y = CInt(boundary_layer_transistionY * Pressure_Scale_Spacing + Half_Chord_Pressure_Point_Y)

            Call drawingBuffer.Graphics.DrawLine(Thin_Blu, Pressure_Base_Line_X, Pressure_Base_Line_Y, Next_Pressure_Point_X, Next_Pressure_Point_Y)

            Pressure_Base_Line_X = Next_Pressure_Point_X
            Pressure_Base_Line_Y = Next_Pressure_Point_Y
        Next Count1

        If mnuViscous.Checked = True Then

            ' Each length is compared below either with zero or with the surface length at the
            ' last point, to decide whether its marker is drawn.
            Transition_Length_Upper = Interpolate_1(Airfoil, "Upper_Transition_Length")
            Transition_Length_Lower = Interpolate_1(Airfoil, "Lower_Transition_Length")
            Separation_Length_Upper = Interpolate_1(Airfoil, "Upper_Separation_Length")
            Separation_Length_Lower = Interpolate_1(Airfoil, "Lower_Separation_Length")


            If Separation_Length_Lower > 0 Then

                ' The X and Y values left after TransitionGraphics are divided by chord and mapped
                ' with Center_Y, so the marker lands on the airfoil profile, not on the pressure
                ' plot. Lower-surface markers are red, large for separation.
                TransitionGraphics(Airfoil, Separation_Length_Lower, boundary_layer_transistionX, boundary_layer_transistionY, Limit_Y, Surface_Velocity)

                i = CInt(boundary_layer_transistionX / Chord(Airfoil) * Scale_Factor) + Center_X
                j = CInt(-boundary_layer_transistionY / Chord(Airfoil) * Scale_Factor) + Center_Y
                Call drawingBuffer.Graphics.FillEllipse(RedBrush, New Rectangle(CInt(i - Circle_Screen_Large / 2), CInt(j - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))

            End If

            ' Lower-surface transition gets a medium red circle, drawn only for a positive length.
            If Transition_Length_Lower > 0 Then

                TransitionGraphics(Airfoil, Transition_Length_Lower, boundary_layer_transistionX, boundary_layer_transistionY, Limit_Y, Surface_Velocity)

                i = CInt(boundary_layer_transistionX / Chord(Airfoil) * Scale_Factor) + Center_X
                j = CInt(-boundary_layer_transistionY / Chord(Airfoil) * Scale_Factor) + Center_Y
                Call drawingBuffer.Graphics.FillEllipse(RedBrush, New Rectangle(CInt(i - Circle_Screen_Medium / 2), CInt(j - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))
            End If

            ' An upper-surface point is drawn only when its length is less than the surface length
            ' at the last profile point. Upper markers are blue, medium for transition.
            If Transition_Length_Upper < Airfoil_Surface(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) Then
                TransitionGraphics(Airfoil, Transition_Length_Upper, boundary_layer_transistionX, boundary_layer_transistionY, Limit_Y, Surface_Velocity)

                i = CInt(boundary_layer_transistionX / Chord(Airfoil) * Scale_Factor) + Center_X
                j = CInt(-boundary_layer_transistionY / Chord(Airfoil) * Scale_Factor) + Center_Y
                Call drawingBuffer.Graphics.FillEllipse(BluBrush, New Rectangle(CInt(i - Circle_Screen_Medium / 2), CInt(j - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))
            End If

            ' Upper separation uses the same limit as upper transition and gets a large blue
            ' circle.
            If Separation_Length_Upper < Airfoil_Surface(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) Then

                TransitionGraphics(Airfoil, Separation_Length_Upper, boundary_layer_transistionX, boundary_layer_transistionY, Limit_Y, Surface_Velocity)

                i = CInt(boundary_layer_transistionX / Chord(Airfoil) * Scale_Factor) + Center_X
                j = CInt(-boundary_layer_transistionY / Chord(Airfoil) * Scale_Factor) + Center_Y
                Call drawingBuffer.Graphics.FillEllipse(BluBrush, New Rectangle(CInt(i - Circle_Screen_Large / 2), CInt(j - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))

            End If

        End If

' Reached both by falling through after drawing and by Resume from the handler, so every drawing
' object is disposed exactly once before leaving.
Dispose_Objects:
        Thin_Blk.Dispose()
        Thin_Red.Dispose()
        Thin_Blu.Dispose()
        GreyBrush.Dispose()
        RedBrush.Dispose()
        BluBrush.Dispose()
        BlkBrush.Dispose()
        objFont.Dispose()
        format.Dispose()
        Exit Sub

ErrorHandler:
        ' Any runtime error skips the rest of the plot, reports the error number and releases the drawing objects.
        MsgBox("Error number " & Str(Err.Number) & " has occured in the pressure_Draw2 subroutine." + ControlChars.CrLf + "Please report all errors to support@wingworks.example")
        Resume Dispose_Objects

    End Sub

#End Region

End Class
