Imports System.Math
Imports Project1.My.Resources
Imports System.Threading
Imports System.Management
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " Display Subroutine "

    Sub Display()
        On Error GoTo Err_Handler

        Dim MyBrush As New SolidBrush(Color.White)
        Dim myBufferedGraphicsContext As BufferedGraphicsContext
        Dim myBufferedGraphics As BufferedGraphics

        Dim Screen_Graphics As Graphics = Big_Picture.CreateGraphics
        myBufferedGraphicsContext = BufferedGraphicsManager.Current
        myBufferedGraphics = myBufferedGraphicsContext.Allocate(Screen_Graphics, Big_Picture.DisplayRectangle)
        myBufferedGraphics.Graphics.FillRectangle(MyBrush, New Rectangle(0, 0, Big_Picture.Width, Big_Picture.Height))

        ' Display the header text as well as the user defined data on the plot
        Display_Header(myBufferedGraphics)

        ' Display the boundary first so it appears on the bottom layer
        If mnuGraphBoundary.Checked Then
            ' Convert the boundary scale to the nearest percentage
            Scale_Adjust_Bar.Value = Val(Str(1 + (Boundary_Scale - 1) * 999.5 / (2 - 1)))

            ' A chord of 1 spans 19/20 of the picture width, measured from Center_X.
            Scale_Factor = Big_Picture.Width * 19 / 20
            Center_X = Big_Picture.Width / 2
            Center_Y = Center_Y_Boundary * Big_Picture.Height

            ' Display the boundary layer first
            Boundary_Draw(myBufferedGraphics)

            ' Now display the airfoil shape on top of the boundary layer for clarity
            Airfoil_Draw(A_O_A, myBufferedGraphics)
        End If

        ' Displays the Coefficient of Pressure
        If mnuGraphPressure.Checked Then
            ' Convert the Press_Scale to the nearest percentage
            Scale_Adjust_Bar.Value = Val(Str(2001 - ((Press_Scale - 5) * 1000 / (175 - 5) * 2)))

            Scale_Factor = Big_Picture.Width * 7 / 10
            Center_X = Big_Picture.Width * 0.6
            Center_Y = Center_Y_PressureGamma * Big_Picture.Height * 1

            ' Display the pressures first so they always appear on the bottom layer
            Pressure_Draw(myBufferedGraphics)

            ' Now display the airfoil shape on top of the pressure distribution for clarity
            Airfoil_Draw(A_O_A, myBufferedGraphics)
        End If

        ' Displays the Pressure
        If mnuGraphPressure2.Checked Then
            ' Convert the Press_Scale2 to the nearest percentage
            Scale_Adjust_Bar.Value = Val(Str((Press_Scale2 - 150) * 4))

            Scale_Factor = Big_Picture.Width * 19 / 20
            Center_X = Big_Picture.Width / 2
            Center_Y = Center_Y_Velocity * Big_Picture.Height

            ' Display the pressures first so they always appear on the bottom layer
            Pressure_Draw2(myBufferedGraphics)

            ' Now display the airfoil shape on top of the pressure distribution for clarity
            Airfoil_Draw(0, myBufferedGraphics)
        End If

        If mnuGraphVelocity.Checked Then
            ' Convert the Velocity scale to the nearest percentage
            Scale_Adjust_Bar.Value = Val(Str((Velocity_Scale - 500) / 3 * 4))

            Scale_Factor = Big_Picture.Width * 19 / 20
            Center_X = Big_Picture.Width / 2
            Center_Y = Center_Y_Velocity * Big_Picture.Height

            ' Display the velocity first so they always appear on the bottom layer
            Velocity_Draw(myBufferedGraphics)

            ' Now display the airfoil shape on top of the velocity distribution for clarity
            Airfoil_Draw(0, myBufferedGraphics)
        End If

        If mnuGraphGamma.Checked Then
            ' Convert the Vortex_Scale to the nearest percentage
            Scale_Adjust_Bar.Value = Val(Str(2000 - Vortex_Scale))

            Scale_Factor = Big_Picture.Width * 7 / 10
            Center_X = Big_Picture.Width * 0.6
            Center_Y = Center_Y_PressureGamma * Big_Picture.Height

            ' Display the vortex distribution first so they always appear on the bottom layer
            Gamma_Draw(myBufferedGraphics)

            ' Now display the airfoil shape on top of the vortex plot for clarity
            Airfoil_Draw(A_O_A, myBufferedGraphics)
        End If

        If DisplaySurfaceVelocityResults Then
            SurfaceVelocityResultsDisplay(myBufferedGraphics)
        End If

        ' The plot is rendered twice, once to the screen and once to a bitmap. Both renders must
        ' happen before the buffer is disposed.
        myBufferedGraphics.Render(Screen_Graphics)
        ' The bitmap is 10 pixels smaller each way, so the copy loses the right and bottom edges.
        ' Every redraw replaces whatever was on the clipboard. It is also Big_Picture's Image, so
        ' a repaint that comes after this draw shows this plot, not an older one.
        Dim bitmap As New Bitmap(Big_Picture.Width - 10, Big_Picture.Height - 10)
        My.Computer.Clipboard.Clear()
        Using g As Graphics = Graphics.FromImage(bitmap)
            myBufferedGraphics.Render(g)
            My.Computer.Clipboard.SetImage(bitmap)
        End Using
        Big_Picture.Image = bitmap

        myBufferedGraphics.Dispose()
        Screen_Graphics.Dispose()
        MyBrush.Dispose()
        Exit Sub

Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Display subroutine." & _
                Chr(13) & Chr(10) & "Please report all errors to bugs@wingtools.example")

    End Sub

#End Region

#Region " Display Header "

    Sub Display_Header(ByRef drawingBuffer)

        Dim Head As String

        Dim TitleFont As Font = New Font("Arial", Screen_Font_Size)
        Dim MyTitleBrush As New SolidBrush(Color.Black)

        Dim TitleRect As New Rectangle(0, 0.2 * TitleFont.GetHeight, Big_Picture.Width, 10 * TitleFont.GetHeight)

        'Set format of string.
        Dim drawFormat As New StringFormat()
        drawFormat.Alignment = StringAlignment.Center

        On Error GoTo Err_Handler

        Dim I As Double

        'If we are smoothing airfoils then no header is required
        If mnuSmoothSelected Then Exit Sub

        ' Always display the airfoil name
        Head = Header(Airfoil)

        ' Airfoil 0 is labelled root, 1 is MAC, and any other index is tip.
        If mnuWing.Checked Then
            If Airfoil = 0 Then
                Head = "Root: " & Head
            ElseIf Airfoil = 1 Then
                Head = "MAC: " & Head
            Else
                Head = "Tip: " & Head
            End If
        End If

        ' Only display additional information as window size permits
        If mnuViscous.Checked Or mnuKarmanTsien.Checked Then
            Head &= vbCrLf

            If mnuViscous.Checked Then
                ' Display the reynolds Number
                I = Interpolate_1(Airfoil, "Reynolds")

                Head = Head & "Reynolds Number: " & FormatNumber(I, 0)

            End If

            If mnuWing.Checked Or mnuConstantLift.Checked Or mnuKarmanTsien.Checked Then

                ' Display the free stream velocity
                I = Interpolate_1(Airfoil, "Free_Stream")

                If mnuKarmanTsien.Checked Then
                    ' Speed of sound from a = Sqrt(gamma * R * T), with T in Rankine from the
                    ' standard lapse rate and MSL in feet. At MSL = 0, T = 518.688 and a ≈ 1116
                    ' ft/sec, so 1116 ft/sec shows as Mach 1.00.
                    Mach = I / Sqrt(2403.0835 * (59 - 0.00356616 * MSL + 459.688))

                    Head = Head & "   Mach Number: " & FormatNumber(Mach, 2)
                Else
                    Head = Head & "   Velocity: " & FormatNumber(I * 3600 / 5280, 1) & " mph " & _
                    FormatNumber(I, 1) & " ft/sec " & FormatNumber(0.3048 * I, 1) & " m/sec "
                End If

            End If

        End If

        If mnuViscous.Checked Then

            If Not Roughness = 0.0 Then Head = Head & vbCrLf _
            & "Surface roughness factor: " & FormatNumber(Roughness, 2)

            ' Display the laminar Turbulent Transition if necessary
            If Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Then

                Head &= vbCrLf

                If Lower_LaminarTurbulent_Transition < 1 Then Head = Head & "Lower surface transition at " _
                    & FormatNumber(Lower_LaminarTurbulent_Transition, 3) & " x/c  "

                If Upper_LaminarTurbulent_Transition < 1 Then Head = Head & "Upper surface transition at " _
                    & FormatNumber(Upper_LaminarTurbulent_Transition, 3) & " x/c"

            End If

        End If

        If mnuWing.Checked Then
            Head = Head & vbCrLf & "Fuselage Angle of Attack: " & FormatNumber(A_O_A / Degree, 2) & " Degrees"

            If Airfoil = 0 Then
                Head &= "   Root"
            ElseIf Airfoil = 1 Then
                Head &= "   MAC"
            Else
                Head &= "   Tip"
            End If
            ' The section angle is the fuselage angle minus that section's washout. Both are
            ' divided by Degree for display.
            Head = Head & " Angle of Attack: " & FormatNumber((A_O_A - Washout(Airfoil)) / Degree, 2) & " Degrees"

        Else
            Head = Head & vbCrLf & "Angle of Attack: " & FormatNumber(A_O_A / Degree, 2) & " Degrees"

        End If

        ' Display the Lift Coefficients
        I = Interpolate_1(Airfoil, "Lift_Coef")
        Head = Head & vbCrLf & "Lift Coefficient: " & FormatNumber(I, 3)
        If mnuViscous.Checked = True Then

            ' Display the Drag Coefficients
            I = Interpolate_1(Airfoil, "Drag_Coef")
            Head = Head & "   Drag Coefficient: " & FormatNumber(I, 4)

        End If

        ' Display the Moment Coefficients
        I = Interpolate_1(Airfoil, "Pitch_Mom_25")
        Head = Head & "   Pitch Coefficient: " & FormatNumber(I, 3)

        ' Display information about the angle of zero lift, and ac position for constant lift solution

        Head = Head & vbCrLf & "Angle of Zero Lift: " & FormatNumber(Zero_Lift(Airfoil), 3)


        Head = Head & vbCrLf & "Aerodynamic Center: x/c= " & FormatNumber(Cm0_X(Airfoil), 4) & "  y/c= " & FormatNumber(Cm0_Y(Airfoil), 4)
        Head = Head & "   Pitch Coefficient: " & FormatNumber(Pitch_Mom_0(Airfoil), 3)

        drawingBuffer.Graphics.DrawString(Head, TitleFont, MyTitleBrush, TitleRect, drawFormat)
        TitleFont.Dispose()
        drawFormat.Dispose()
        MyTitleBrush.Dispose()
        Exit Sub

Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Display_Header subroutine." & _
                Chr(13) & Chr(10) & "Please report all errors to bugs@wingtools.example")

    End Sub

#End Region

#Region " Airfoil Draw "

    Sub Airfoil_Draw(ByRef Angle As Double, ByRef drawingBuffer As Object)
        Dim I As Integer
        Dim X As Double, Y As Double
        Dim X1 As Integer, Y1 As Integer, X2 As Integer, Y2 As Integer

        Dim foilPen As New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)
        Dim SmallCircleBrush As New SolidBrush(Color.FromArgb(255, 128, 128, 128))

        On Error GoTo Err_Handler

        ' Calculate screen coordinates for the first point on the airfoil
        I = 1
        ' Coordinates are scaled by chord and rotated clockwise by Angle. At Angle = 0.1 the point
        ' (1, 0) becomes (0.995, -0.0998), so the trailing edge drops.
        X = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Sin(Angle) + Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Cos(Angle)
        Y = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Cos(Angle) - Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Sin(Angle)

        X1 = X * Scale_Factor + Center_X
        ' Y is negated because screen y grows downward. The Integer assignment rounds to the
        ' nearest pixel.
        Y1 = -Y * Scale_Factor + Center_Y

        'draw the small circles on top of each point to emphasize their location
        If mnuShowAirfoilPoints.Checked Then
            drawingBuffer.Graphics.FillEllipse(SmallCircleBrush, New Rectangle((X1 - Circle_Screen_Small / 2), (Y1 - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
        End If

        ' Draw line from one airfoil point to the next till we are done
        For I = 2 To Foil_Data_Count(Airfoil)

            X = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Sin(Angle) + Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Cos(Angle)
            Y = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Cos(Angle) - Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Sin(Angle)

            X2 = X * Scale_Factor + Center_X
            Y2 = -Y * Scale_Factor + Center_Y

            'draw the small circles on top of each point to emphasize their location
            If mnuShowAirfoilPoints.Checked Then
                drawingBuffer.Graphics.FillEllipse(SmallCircleBrush, New Rectangle((X2 - Circle_Screen_Small / 2), (Y2 - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
            End If

            ' Draw line connecting the two points on the airfoil
            drawingBuffer.Graphics.DrawLine(foilPen, X1, Y1, X2, Y2)

            ' Now make the end of this line the start of the next
            X1 = X2
            Y1 = Y2
        Next I

        foilPen.Dispose()
        SmallCircleBrush.Dispose()
        Exit Sub

Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Airfoil_Draw subroutine." & _
                Chr(13) & Chr(10) & "Please report all errors to bugs@wingtools.example")
    End Sub

#End Region

#Region " Coordinate Draw "

    Private Sub CoordinateDraw(ByRef I As Integer)
        Dim X1 As Integer, Y1 As Integer
        Dim Velocity As Double, FreeStreamVelocity As Double
        Dim X2 As Integer, Y2 As Integer, V1 As Integer
        Dim HistoryBrush As New SolidBrush(Color.FromArgb(255, 0, 0, 255))

        Dim gInProgress As Graphics

        'capture the current monitor being used, in case the form is being displayed on multiple monitors
        gInProgress = Big_Picture.CreateGraphics()

        On Error GoTo Err_Handler

        X1 = CInt((Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil)) * Scale_Factor + Center_X)
        Y1 = CInt(-(Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)) * Scale_Factor + Center_Y)

        gInProgress.FillEllipse(HistoryBrush, New Rectangle((X1 - Circle_Screen_Large / 2), CInt(Y1 - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))

        ' If we are plotting velocity on the surface of the airfoil draw a computation point on the velocity
        ' graph.
        If (I = SmoothFirst Or I = SmoothLast) Then
            ' The velocity marker is drawn only at SmoothFirst and SmoothLast.
            V1 = Big_Picture.Height / 2
            'scale velocity plot
            X2 = Big_Picture.Height * Velocity_Scale / 4000
            ' Profile and velocity arrays use index 2 * I - 1 for airfoil point I.
            Velocity = Interpolate_2(2 * I - 1, Airfoil, "Velocity")
            FreeStreamVelocity = Interpolate_1(Airfoil, "Free_Stream")
            'normalize the velocity to the free stream value
            Velocity = Velocity / FreeStreamVelocity
            'if for some reason velocity is negative then invert it so it can be displayed on the screen
            If Velocity < 0 Then Velocity = -Velocity
            'set screen coordinates
            X1 = CInt(Air_Foil_Profile_X(2 * I - 1, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
            Y1 = CInt(-(Velocity - 1) * X2 + V1)
            'make sure that velocity points whose value is severe don't crash the display algorithm
            If Y1 >= Big_Picture.Height Then Y1 = Big_Picture.Height - 1

            If Y1 <= 0 Then Y1 = 1

            gInProgress.FillEllipse(HistoryBrush, New Rectangle((X1 - Circle_Screen_Large / 2), CInt(Y1 - Circle_Screen_Large / 2), CInt(Circle_Screen_Large), CInt(Circle_Screen_Large)))
        End If

        HistoryBrush.Dispose()
        gInProgress.Dispose()

        Exit Sub

Err_Handler:

    End Sub

#End Region

#Region " Max Display "

    Private Sub Max_Display()
        Dim I As Integer, M As Integer
        On Error GoTo Err_Handler

        ' These sentinels assume every coefficient lies within ±9999.
        Press_Max = -9999
        Press_Min = 9999

        'find the maximum and minimum values of the pressure coefficient
        For I = 1 To 2 * Foil_Data_Count(Airfoil) - 1
            ' M runs over every stored angle, 0 through Num_Alpha inclusive.
            For M = 0 To Num_Alpha
                If Press_Max < Press_Coef(I, M, Airfoil) Then Press_Max = Press_Coef(I, M, Airfoil)
                If Press_Min > Press_Coef(I, M, Airfoil) Then Press_Min = Press_Coef(I, M, Airfoil)
            Next M
        Next I

        Gamma_Max = -9999
        Gamma_Min = 9999

        'find the maximum and minimum values for the vortex distribution
        For I = 1 To Foil_Data_Count(Airfoil)
            For M = 0 To Num_Alpha
                If Gamma_Max < Gamma(I, M, Airfoil) Then Gamma_Max = Gamma(I, M, Airfoil)
                If Gamma_Min > Gamma(I, M, Airfoil) Then Gamma_Min = Gamma(I, M, Airfoil)
            Next
        Next I

        ' Finding the extremes also resets every plot scale to its default.
        Press_Scale = 10
        Vortex_Scale = 1000
        Velocity_Scale = 1000
        Boundary_Scale = 1
        Press_Scale2 = 650
        Exit Sub

Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Max_Display subroutine." & _
                Chr(13) & Chr(10) & "Please report all errors to bugs@wingtools.example")


    End Sub

#End Region

#Region " RGB Color Code "

    Private Sub RGBColorCode(ByRef Value As Double, ByRef Max As Double, ByRef Median As Double, ByRef Min As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)

        Dim valuePositive As Double
        Dim maxRedScale As Double, maxBlueScale As Double, percent As Double

        On Error GoTo Err_Handler

        'this subroutine is used to calculate an RGB color code that correcpondes to the displayed value
        'since the pressure distribution will either have values that swing either side of zero, the color code
        'will be such that the pressure is blue if the pressure is negative, and red is the pressure is positive
        'since I don't want min to be very large and value to be small, I will set it positive
        Green = 255
        Red = 0
        Blue = 0

        maxRedScale = System.Math.Abs(Max)
        maxBlueScale = System.Math.Abs(Min)
        valuePositive = System.Math.Abs(Value)

        If Value > Median Then
            Red = 255
            ' Green fades as |Value| nears |Max|. For example, Max = 2 and Value = 1 give percent
            ' 0.5 and Green 128. A Max or Min of zero makes the ratio non-finite, and the Integer
            ' assignment raises.
            percent = (maxRedScale - valuePositive) / maxRedScale
            Green = 255 * percent
            ' Values beyond the extreme would give a negative green, so green is held at 0.
            If Green < 0 Then Green = 0
        End If

        If Value < Median Then
            Blue = 255
            percent = (maxBlueScale - valuePositive) / maxBlueScale
            Green = 255 * percent
            If Green < 0 Then Green = 0
        End If


        Exit Sub
Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the RGBColorCode subroutine." & _
                Chr(13) & Chr(10) & "Please report all errors to bugs@wingtools.example")


    End Sub

#End Region

End Class
