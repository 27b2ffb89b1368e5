' Draws an airfoil's circulation (gamma) distribution onto a drawing buffer. Gamma_Draw first gets
' a gamma value for every foil point from Interpolate_2. It then turns each point into pixels: it
' divides the point by the chord, rotates it by the angle of attack, scales it and offsets it from
' the screen centre. At each point it draws a thin spike outward from the surface whose length
' follows |gamma|, plus a thick envelope that joins the spike tips. The envelope returns to the
' surface where gamma changes sign and again after the last point. Form state such as Airfoil,
' A_O_A, Scale_Factor, Center_X, Center_Y, Vortex_Scale, Gamma_Max and Gamma_Min must be set
' before the call.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Threading.Thread

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private Sub Gamma_Draw(ByRef drawingBuffer) ' Paint the data to the screen.

        Dim Foil_Ave_X, Foil_Ave_Y As Double
        Dim X1, Y1, X2, Y2 As Integer
        Dim A, B As Integer
        Dim P, V, Q As Integer
        Dim Red, Green, Blue As Integer
        ' The array has one slot more than the point count, so the look-ahead Gamma_End(V + 1)
        ' stays in bounds; index 0 is unused.
        Dim Gamma_End(Foil_Data_Count(Airfoil) + 1) As Double
        Dim Gamma_Pen As New System.Drawing.Pen(Color.FromArgb(255, 0, 0, 0)) 'Set Black Pen color
        Gamma_Pen.Width = Parameter_Screen_Thin_Width

        On Error GoTo Gamma_ErrorTrap

        For P = 1 To Foil_Data_Count(Airfoil)
            Gamma_End(P) = Interpolate_2(P, Airfoil, "Gamma")
        Next P
        V = 1
        ' Each point is rotated by minus the angle of attack: x' = y sin a + x cos a and y' = y
        ' cos a - x sin a. Screen Y is negated below because pixel rows grow downward.
        Foil_Ave_X = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A) + Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A)
        Foil_Ave_Y = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A) - Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A)

        ' The envelope starts on the surface at the first point, so its first segment rises from
        ' the foil.
        X1 = CType(Foil_Ave_X * Scale_Factor, Integer) + Center_X
        Y1 = CType(-Foil_Ave_Y * Scale_Factor, Integer) + Center_Y


        ' Q reads the profile angle table at odd entries only, with Q = 2V - 1, so point 3 uses
        ' angle 5. Q advances by 2 for each point.
        Q = 1

        For V = 1 To Foil_Data_Count(Airfoil) - 1

            ' A point with zero gamma is stepped over by moving V on by one, and Q is moved on by
            ' 2 to keep it paired with V.
            If Gamma_End(V) = 0 Then
                Q = Q + 2
                V = V + 1
            End If

            Foil_Ave_X = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A) + Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A)
            Foil_Ave_Y = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A) - Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A)

            A = CType(Foil_Ave_X * Scale_Factor, Integer) + Center_X
            B = CType(-Foil_Ave_Y * Scale_Factor, Integer) + Center_Y
            ' The spike tip is offset from the surface point along the profile angle minus the
            ' angle of attack plus a quarter turn. Its length is 100 * |gamma| / Vortex_Scale
            ' chords. For example, gamma 0.5 with Vortex_Scale 50 gives 1 chord, which is
            ' Scale_Factor pixels.
            X2 = CType((Foil_Ave_X + ((System.Math.Cos(Air_Foil_Profile_Theta(Q, Airfoil) - A_O_A + Pi / 2) * 100 * Math.Abs(Gamma_End(V)) / Vortex_Scale))) * Scale_Factor, Integer) + Center_X
            Y2 = CType(-(Foil_Ave_Y + ((System.Math.Sin(Air_Foil_Profile_Theta(Q, Airfoil) - A_O_A + Pi / 2) * 100 * Math.Abs(Gamma_End(V)) / Vortex_Scale))) * Scale_Factor, Integer) + Center_Y

            ' RGBColorCode picks the colour from this gamma measured against Gamma_Max, 0 and
            ' Gamma_Min.
            RGBColorCode(Gamma_End(V), Gamma_Max, 0, Gamma_Min, Red, Blue, Green)
            Gamma_Pen.Color = Color.FromArgb(255, Red, Blue, Green)

            Gamma_Pen.Width = Parameter_Screen_Thick_Width

            ' The thick line links the previous tip to this tip to form the envelope, and the thin
            ' line is the spike from the surface to the tip.
            drawingBuffer.Graphics.DrawLine(Gamma_Pen, X1, Y1, X2, Y2)
            Gamma_Pen.Width = Parameter_Screen_Thin_Width
            drawingBuffer.Graphics.DrawLine(Gamma_Pen, A, B, X2, Y2)

            X1 = X2 : Y1 = Y2
            ' When gamma changes sign between this point and the next, the envelope drops back to
            ' the surface here. Positive and negative lobes then each start from the foil.
            If Not (System.Math.Sign(Gamma_End(V + 1)) = System.Math.Sign(Gamma_End(V))) Then
                Foil_Ave_X = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A) + Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A)
                Foil_Ave_Y = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A) - Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A)

                X2 = CType(Foil_Ave_X * Scale_Factor, Integer) + Center_X

                Y2 = CType(-Foil_Ave_Y * Scale_Factor, Integer) + Center_Y

                Gamma_Pen.Width = Parameter_Screen_Thick_Width

                drawingBuffer.Graphics.DrawLine(Gamma_Pen, X1, Y1, X2, Y2)

                X1 = X2 : Y1 = Y2
            End If
            Q = Q + 2
        Next V

        'Do the last point
        V = Foil_Data_Count(Airfoil)

        ' The last point is handled outside the loop because the loop reads gamma at V + 1. Q = 2N
        ' - 1 follows the same odd-index rule.
        Q = Foil_Data_Count(Airfoil) * 2 - 1 'Just to be tidy.  However, we could have used Q from above.

        Foil_Ave_X = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A) + Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A)
        Foil_Ave_Y = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A) - Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A)

        A = CType(Foil_Ave_X * Scale_Factor, Integer) + Center_X
        B = CType(-Foil_Ave_Y * Scale_Factor, Integer) + Center_Y
        X2 = CType((Foil_Ave_X + ((System.Math.Cos(Air_Foil_Profile_Theta(Q, Airfoil) - A_O_A + Pi / 2) * 100 * Math.Abs(Gamma_End(V)) / Vortex_Scale))) * Scale_Factor, Integer) + Center_X
        Y2 = CType(-(Foil_Ave_Y + ((System.Math.Sin(Air_Foil_Profile_Theta(Q, Airfoil) - A_O_A + Pi / 2) * 100 * Math.Abs(Gamma_End(V)) / Vortex_Scale))) * Scale_Factor, Integer) + Center_Y

        RGBColorCode(Gamma_End(V), Gamma_Max, 0, Gamma_Min, Red, Blue, Green)
        Gamma_Pen.Color = Color.FromArgb(255, Red, Blue, Green)

        Gamma_Pen.Width = Parameter_Screen_Thick_Width

        drawingBuffer.Graphics.DrawLine(Gamma_Pen, X1, Y1, X2, Y2)
        Gamma_Pen.Width = Parameter_Screen_Thin_Width
        drawingBuffer.Graphics.DrawLine(Gamma_Pen, A, B, X2, Y2)

        X1 = X2 : Y1 = Y2

        ' This final thick segment brings the envelope from the last tip back down to the surface.
        Foil_Ave_X = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A) + Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A)
        Foil_Ave_Y = Air_Foil_Data_Y(V, Airfoil) / Chord(Airfoil) * System.Math.Cos(A_O_A) - Air_Foil_Data_X(V, Airfoil) / Chord(Airfoil) * System.Math.Sin(A_O_A)

        X2 = CType(Foil_Ave_X * Scale_Factor, Integer) + Center_X
        Y2 = CType(-Foil_Ave_Y * Scale_Factor, Integer) + Center_Y

        Gamma_Pen.Width = Parameter_Screen_Thick_Width
        drawingBuffer.Graphics.DrawLine(Gamma_Pen, X1, Y1, X2, Y2)

        Gamma_Pen.Dispose()
        Exit Sub

' Any runtime error raised after On Error lands here and is shown with its error number instead of
' being passed up.
Gamma_ErrorTrap:
        'Generally do not used a message box but this was rare. So rare it did not happen in testing.  Finds a bug. Report
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Gamma_Draw subroutine." & vbCrLf & "Please report all errors to support@company.example")

    End Sub


#End Region

End Class
