' Plots the selected airfoil's surface speed ratio v/V against chordwise position into a
' caller-supplied drawing buffer. It reads the interpolated surface velocities and locates the
' stagnation point where they change sign. It then draws reference lines, the speed curve on each
' side of that point, and optional transition and separation markers. The shared form state it
' reads includes Airfoil, Scale_Factor, Center_X, Center_Y, Big_Picture and the menu flags. Every
' exit path, including the error handler, passes through the block that disposes the pens,
' brushes, font and string format.
Imports System.Drawing.Font
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Math

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' drawingBuffer is typed Object, so its Graphics property is resolved by late binding at run
    ''' time.
    ''' </summary>
    Private Sub Velocity_Draw(ByRef drawingBuffer As Object)
        ' Slots run from 0 to twice the point count; only 1 to 2n-1 are filled, so slot 0 keeps
        ' its default of zero.
        Dim Foil_Velocity(2 * Foil_Data_Count(Airfoil)) As Double
        Dim Graphic As Double
        Dim Index As Integer
        Dim I, J, K, L, M, N, O, P As Integer
        Dim Center_Line, Velocity_Height As Integer
        Dim X, Y As Double
        Dim Line_Pen As New Pen(Color.FromArgb(255, 0, 0, 0))
        Dim Foil_Pen As New Pen(Color.FromArgb(255, 255, 0, 0))
        Dim Grid_Pen As New Pen(Color.FromArgb(255, 0, 0, 255))
        Dim Control_Brush As New SolidBrush(Color.DarkGreen)
        Dim Vector_Brush As New SolidBrush(Color.Red)
        Dim Line_Brush As New SolidBrush(Color.Blue)
        Dim Surface_Brush As New SolidBrush(Color.Black)
        Dim Grid_Font As New Font("Arial", Screen_Font_Size)
        Dim sf As New StringFormat()
        Dim Size As Rectangle
        Dim Upper_Transition_Length As Double
        Dim Lower_Transition_Length As Double
        Dim Upper_Separation_Length As Double
        Dim Lower_Separation_Length As Double
        sf.Alignment = StringAlignment.Far
        Line_Pen.Width = Parameter_Screen_Thin_Width
        Foil_Pen.Width = Parameter_Screen_Thin_Width
        Grid_Pen.Width = Parameter_Screen_Thin_Width
        ' Any run-time error below jumps to Err_Handler, which still disposes the drawing objects.
        On Error GoTo Err_Handler
        For Index = 1 To 2 * Foil_Data_Count(Airfoil) - 1
            Foil_Velocity(Index) = Interpolate_2(Index, Airfoil, "Velocity")
        Next Index
        Speed = Interpolate_1(Airfoil, "Free_Stream")
        Index = 2 * Foil_Data_Count(Airfoil) - 1
        ' Scans back from the last point while velocity is positive; it stops on the first
        ' non-positive value, and slot 0 (zero) ends the scan if every filled value is positive.
        Do While Foil_Velocity(Index) > 0
            Index = Index - 1
        Loop
        Index = Index + 1
        ' Takes the point itself when the velocities are equal, which avoids a division by zero.
        If Foil_Velocity(Index) - Foil_Velocity(Index - 1) = 0 Then
            X = Air_Foil_Profile_X(Index, Airfoil) / Chord(Airfoil)
            Y = Air_Foil_Profile_Y(Index, Airfoil) / Chord(Airfoil)
        Else
            ' Linear interpolation to the zero crossing: with v(i-1) = -2 and v(i) = 3 the
            ' fraction is 2/5 = 0.4, so x(i-1) = 0.01 and x(i) = 0.02 give 0.014 before dividing
            ' by chord.
            X = (Air_Foil_Profile_X(Index - 1, Airfoil) + (Air_Foil_Profile_X(Index, Airfoil) - Air_Foil_Profile_X(Index - 1, Airfoil)) * -Foil_Velocity(Index - 1) / (Foil_Velocity(Index) - Foil_Velocity(Index - 1))) / Chord(Airfoil)
            Y = (Air_Foil_Profile_Y(Index - 1, Airfoil) + (Air_Foil_Profile_Y(Index, Airfoil) - Air_Foil_Profile_Y(Index - 1, Airfoil)) * -Foil_Velocity(Index - 1) / (Foil_Velocity(Index) - Foil_Velocity(Index - 1))) / Chord(Airfoil)
        End If
        ' N and O are the screen position of the stagnation point on the airfoil drawing, reused
        ' later for the leading-edge vertex and the viewpoint dot.
        N = CInt(X * Scale_Factor) + Center_X
        O = CInt(-Y * Scale_Factor) + Center_Y
        'Find closing index
        P = Index
        'Set the velocity vertical scale
        Center_Line = CInt(Big_Picture.Height / 2)
        ' A picture 800 high with Velocity_Scale 2000 gives Velocity_Height 400, so v/V = 1.5 maps
        ' to -0.5*400 + 400 = 200 pixels.
        Velocity_Height = CInt(Big_Picture.Height * Velocity_Scale / 4000)
        ' Reference lines and labels are drawn only when smoothing is off; they span x from -0.5
        ' to +0.5 in chord-scaled units.
        If mnuSmoothSelected = False Then
            J = CInt(-0.5 * Scale_Factor) + Center_X
            L = CInt(0.5 * Scale_Factor) + Center_X
            'Draw the zero line
            I = Center_Line
            drawingBuffer.Graphics.DrawLine(Line_Pen, J, I, L, I)
            ' The label box sits just above each line and, with Far alignment, puts the text at
            ' its right end.
            Size = New Rectangle(J, I - Grid_Font.GetHeight, L - J, Grid_Font.GetHeight)
            drawingBuffer.Graphics.DrawString("v/V = 1.0", Grid_Font, Surface_Brush, Size, sf)
            'Draw the 1.5 velocity line
            I = CInt(-0.5 * Velocity_Height) + Center_Line
            drawingBuffer.Graphics.DrawLine(Line_Pen, J, I, L, I)
            Size.Y = I - Grid_Font.GetHeight
            drawingBuffer.Graphics.DrawString("v/V = 1.5", Grid_Font, Surface_Brush, Size, sf)
            'Draw the 0.5 velocity line
            I = CInt(0.5 * Velocity_Height) + Center_Line
            drawingBuffer.Graphics.DrawLine(Line_Pen, J, I, L, I)
            Size.Y = I - Grid_Font.GetHeight
            drawingBuffer.Graphics.DrawString("v/V = 0.5", Grid_Font, Surface_Brush, Size, sf)
        End If
        'Starting Index
        Index = 1
        X = Air_Foil_Profile_X(Index, Airfoil) / Chord(Airfoil)
        Y = Foil_Velocity(Index) / Speed
        J = CInt(X * Scale_Factor + Center_X)
        ' Negative velocities are flipped so that both sides plot speed magnitude; any point's
        ' pixel row is -(|v|/V - 1)*Velocity_Height + Center_Line, placing v/V = 1 on the centre
        ' line.
        If Y <= 0 Then Y = -Y
        K = CInt(-(Y - 1) * Velocity_Height + Center_Line)
        'Draw the lower surface
        Index = Index + 1
        ' Joins the points before the stagnation index P in the red pen, carrying the last
        ' endpoint in J and K.
        Do While Index < P
            X = Air_Foil_Profile_X(Index, Airfoil) / Chord(Airfoil)
            Y = Foil_Velocity(Index) / Speed
            L = CInt(X * Scale_Factor + Center_X)
            If Y <= 0 Then Y = -Y
            M = CInt(-(Y - 1) * Velocity_Height + Center_Line)
            drawingBuffer.Graphics.DrawLine(Foil_Pen, J, K, L, M)
            J = L
            K = M
            Index = Index + 1
        Loop
        'Draw the computed leading edge
        L = N
        ' The stagnation point has zero speed, so its vertex is at x = N and one Velocity_Height
        ' below the centre line.
        Y = 0
        M = CInt(-(Y - 1) * Velocity_Height + Center_Line)
        drawingBuffer.Graphics.DrawLine(Foil_Pen, J, K, L, M)
        J = L
        K = M
        'Draw the upper surface
        Do While Index < 2 * Foil_Data_Count(Airfoil)
            ' Continues from P to the last filled point in the blue pen, so the curve passes
            ' through the stagnation point.
            X = Air_Foil_Profile_X(Index, Airfoil) / Chord(Airfoil)
            Y = Foil_Velocity(Index) / Speed
            L = CInt(X * Scale_Factor + Center_X)
            If Y <= 0 Then Y = -Y
            M = CInt(-(Y - 1) * Velocity_Height + Center_Line)
            drawingBuffer.Graphics.DrawLine(Grid_Pen, J, K, L, M)
            J = L
            K = M
            Index = Index + 1
        Loop
        ' With smoothing on, only the curves are drawn and the method skips straight to disposal.
        If mnuSmoothSelected = True Then GoTo Dispose_Objects
        'Draw the viewpoint
        drawingBuffer.Graphics.FillEllipse(Control_Brush, New Rectangle(CInt(N - Circle_Screen_Small / 2), CInt(O - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
        If mnuViscous.Checked = True Then
            'Determine if viscous effects are included
            'Find the transition points
            Upper_Transition_Length = Interpolate_1(Airfoil, "Upper_Transition_Length")
            Lower_Transition_Length = Interpolate_1(Airfoil, "Lower_Transition_Length")
            'Find the separation points
            Upper_Separation_Length = Interpolate_1(Airfoil, "Upper_Separation_Length")
            Lower_Separation_Length = Interpolate_1(Airfoil, "Lower_Separation_Length")
            If Lower_Separation_Length > 0 Then
                ' The X, Y and Graphic values left after the call give the marker's chord
                ' position, profile height and velocity. When Graphic is non-positive, (1 +
                ' Graphic/Speed) equals 1 - |Graphic|/Speed, the same row mapping used for the
                ' flipped curve.
                TransitionGraphics(Airfoil, Lower_Separation_Length, X, Y, Graphic, Foil_Velocity)
                J = CInt(X / Chord(Airfoil) * Scale_Factor + Center_X)
                K = CInt((1 + Graphic / Speed) * Velocity_Height) + Center_Line
                ' L is a second dot on the airfoil outline at the same x, so each marker appears
                ' both on the curve and on the profile.
                L = CInt(-(Y / Chord(Airfoil)) * Scale_Factor + Center_Y)
                drawingBuffer.Graphics.FillEllipse(Vector_Brush, New Rectangle(CInt(J - Circle_Screen_Large / 2), CInt(K - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))
                drawingBuffer.Graphics.FillEllipse(Vector_Brush, New Rectangle(CInt(J - Circle_Screen_Large / 2), CInt(L - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))
            End If
            If Lower_Transition_Length > 0 Then
                TransitionGraphics(Airfoil, Lower_Transition_Length, X, Y, Graphic, Foil_Velocity)
                J = CInt(X / Chord(Airfoil) * Scale_Factor + Center_X)
                K = CInt((1 + Graphic / Speed) * Velocity_Height) + Center_Line
                L = CInt(-(Y / Chord(Airfoil)) * Scale_Factor + Center_Y)
                ' Transition points use medium circles and separation points large ones; points
                ' before stagnation are red and the rest are blue.
                drawingBuffer.Graphics.FillEllipse(Vector_Brush, New Rectangle(CInt(J - Circle_Screen_Medium / 2), CInt(K - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))
                drawingBuffer.Graphics.FillEllipse(Vector_Brush, New Rectangle(CInt(J - Circle_Screen_Medium / 2), CInt(L - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))
            End If
            ' Upper markers are drawn only when the length falls short of the surface distance at
            ' the last point; lower markers need only a positive length.
            If Upper_Transition_Length < Airfoil_Surface(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) Then
                TransitionGraphics(Airfoil, Upper_Transition_Length, X, Y, Graphic, Foil_Velocity)
                J = CInt(X / Chord(Airfoil) * Scale_Factor + Center_X)
                ' For the upper side the velocity keeps its sign, giving the same -(v/V - 1)
                ' mapping as the curve.
                K = CInt((-Graphic / Speed + 1) * Velocity_Height) + Center_Line
                L = CInt(-(Y / Chord(Airfoil)) * Scale_Factor + Center_Y)
                drawingBuffer.Graphics.FillEllipse(Line_Brush, New Rectangle(CInt(J - Circle_Screen_Medium / 2), CInt(K - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))
                drawingBuffer.Graphics.FillEllipse(Line_Brush, New Rectangle(CInt(J - Circle_Screen_Medium / 2), CInt(L - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))
            End If
            If Upper_Separation_Length < Airfoil_Surface(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) Then
                TransitionGraphics(Airfoil, Upper_Separation_Length, X, Y, Graphic, Foil_Velocity)
                J = CInt(X / Chord(Airfoil) * Scale_Factor + Center_X)
                K = CInt((-Graphic / Speed + 1) * Velocity_Height) + Center_Line
                L = CInt(-(Y / Chord(Airfoil)) * Scale_Factor + Center_Y)
                drawingBuffer.Graphics.FillEllipse(Line_Brush, New Rectangle(CInt(J - Circle_Screen_Large / 2), CInt(K - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))
                drawingBuffer.Graphics.FillEllipse(Line_Brush, New Rectangle(CInt(J - Circle_Screen_Large / 2), CInt(L - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))
            End If
        End If

' Reached on normal completion, on the smoothing shortcut and after an error, so GDI objects are
' always released.
Dispose_Objects:
        Line_Pen.Dispose()
        Foil_Pen.Dispose()
        Grid_Pen.Dispose()
        Control_Brush.Dispose()
        Vector_Brush.Dispose()
        Line_Brush.Dispose()
        Surface_Brush.Dispose()
        Grid_Font.Dispose()
        sf.Dispose()
        Exit Sub
Err_Handler:
        ' Reports the error number; a zero Speed, for example, gives an infinite ratio, and CInt
        ' then overflows into this handler.
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Velocity_Draw subroutine." & Chr(13) & Chr(10) & "Please report all errors to bugs@vendor.example")
        Resume Dispose_Objects
    End Sub

End Class
