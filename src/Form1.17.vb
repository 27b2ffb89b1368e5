' Draws the angle-of-attack chart for every airfoil section, overlaying lift, pitching-moment and,
' when the viscous option is on, drag coefficient curves on one picture box. GraphAlpha chooses
' each axis range from the global result arrays, storing it in the form-level Upper, Lower,
' LeftSide and RightSide values. It passes those ranges to Plot_VS_Alpha once per coefficient,
' draws grid lines around the curves, and writes a text header above them. Each curve must be
' plotted before its grid, because the next coefficient's ranges overwrite the shared values.
' Plot_VS_Airfoil separately draws one value per profile point against chord position.
Option Compare Text

Imports System.Math
Imports System.Environment
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on a paint event and works in three passes: pitch, then drag or a positive pitch grid,
    ''' then lift. Each pass picks a range, plots curves and draws a grid before the next pass
    ''' changes Upper and Lower. The lift range is left in the shared fields when it returns. Each
    ''' airfoil J is shaded by subtracting J*DeltaColor from its base color, so the curves and
    ''' header text for one airfoil match.
    ''' </summary>
    Public Sub GraphAlpha(ByRef e As PaintEventArgs)
        '
        'Purpose:   To graph only the Lift Coefficient, Drag Coefficient,
        '           and Pitch Coefficient variation versus Angle of Attack.
        '
        Dim DisplayCount As Integer
        Dim I As Integer, J As Integer
        Dim X_Scalar As Double, Y_Scalar As Double, Y As Double, Y_Max As Double, Min_Value As Double, Max_Value As Double
        Dim StringDisplay As String
        Dim DeltaColor As Integer
        Dim ScreenFont As New Font("Arial", Screen_Font_Size)
        Dim FontStringFormat As New StringFormat
        Dim FontBrush As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        ' The box starts with the picture box's left edge and width, but the header loop moves and
        ' resizes it for each airfoil column.
        Dim RectangleBox As New Rectangle((frmDisplay.Picture1.Left), 0.5 * ScreenFont.GetHeight, frmDisplay.Picture1.Width, ScreenFont.GetHeight)
        FontStringFormat.Alignment = StringAlignment.Center
        ' Any run-time error jumps to Err_Handler, which disposes the font, brush and format
        ' before showing the error number.
        On Error GoTo Err_Handler
        '
        DeltaColor = 80
        '
        ' Set the right and left sides of the alpha graph range.
        '
        Min_Value = Alpha(0, 0) / Degree
        ' Index 0 and Num_Alpha are taken as each airfoil's smallest and largest angle, so rows
        ' are assumed to be in increasing alpha order; the values are converted from radians by
        ' Degree.
        Max_Value = Alpha(Num_Alpha, 0) / Degree
        '
        Dim X_Pixel_Size As Integer
        For I = 0 To Num_Airfoil - 1
            If Min_Value > Alpha(0, I) / Degree Then Min_Value = Alpha(0, I) / Degree
            If Max_Value < Alpha(Num_Alpha, I) / Degree Then Max_Value = Alpha(Num_Alpha, I) / Degree
        Next I
        ' The left edge snaps to -8, -4 or 0 degrees; for example a minimum of -3 degrees gives
        ' -4, and anything below -4 stays at -8.
        LeftSide = -8
        If Min_Value >= -4 And Min_Value < 0 Then
            LeftSide = -4
        ElseIf Min_Value >= 0 Then
            LeftSide = 0
        End If
        ' The right edge snaps up in 4-degree steps from 12 to a cap of 32; a maximum of 14
        ' degrees gives 16. Both edges are multiples of 4, so the vertical grid loop lands exactly
        ' on RightSide.
        RightSide = 12
        If Max_Value > 12 And Max_Value <= 16 Then
            RightSide = 16
        ElseIf Max_Value > 16 And Max_Value <= 20 Then
            RightSide = 20
        ElseIf Max_Value > 20 And Max_Value <= 24 Then
            RightSide = 24
        ElseIf Max_Value > 24 And Max_Value <= 28 Then
            RightSide = 28
        ElseIf Max_Value > 28 Then
            RightSide = 32
        End If
        '
        'Set the range of the pitching moment graph.
        '
        Min_Value = Pitch_Mom_25(0, 0)
        ' Only the minimum is needed because the pitch scale is fixed by Lower, with Upper derived
        ' from it.
        For I = 0 To Num_Alpha
            For J = 0 To Num_Airfoil - 1
                If Pitch_Mom_25(I, J) < Min_Value Then Min_Value = Pitch_Mom_25(I, J)
            Next J
        Next I
        ' Lower is the first listed step at or below the most negative moment; a minimum of -0.15
        ' fails the -0.1 test and gives Lower = -0.2.
        If Min_Value > -0.1 Then
            Lower = -0.1
        ElseIf Min_Value > -0.2 Then
            Lower = -0.2
        ElseIf Min_Value > -0.25 Then
            Lower = -0.25
        ElseIf Min_Value > -0.4 Then
            Lower = -0.4
        ElseIf Min_Value > -0.5 Then
            Lower = -0.5
        Else
            Lower = -1
        End If
        ' With Upper = -2*Lower, zero sits one third of the way up the plot, since (0 - L)/(-2L -
        ' L) = 1/3. The drag and lift ranges below also set Lower = -Upper/2, so all three curves
        ' share that zero line.
        Upper = -2 * Lower
        Call Plot_VS_Alpha(e, Upper, Lower, RightSide, LeftSide, 255, 0, 0, DeltaColor, "Pitch_Mom_25")
        '
        'Draw negative horizontal grid lines for the pitching moment.
        '
        Y = Lower
        ' Six lines walk from Lower up to zero in steps of -Lower/5; with Lower = -0.2 they fall
        ' at -0.2, -0.16, ..., 0.0 and are labelled on the right.
        For I = 1 To 6
            Y_Scalar = (Y - Lower) / (Upper - Lower)
            Call Plot_Horizontal_Grid_Line_Right(e, Y_Scalar, Y, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
            Y = Y - Lower / 5
        Next I
        ' Without the viscous option, the upper two thirds of the pitch scale get unlabelled grid
        ' lines. With it, that space is given to the drag scale instead.
        If Not mnuViscous.Checked Then
            '
            'Draw positive horizontal grid lines.
            '
            Y = -Lower / 5
            ' Ten more steps of -Lower/5 from -Lower/5 end exactly at Upper; with Lower = -0.2
            ' they run 0.04, 0.08, ..., 0.4.
            For I = 1 To 10
                Y_Scalar = (Y - Lower) / (Upper - Lower)
                Call Plot_Horizontal_Grid_Line(e, Y_Scalar, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
                Y = Y - Lower / 5
            Next I
        Else
            '
            'Set the range of the graph of the drag coefficient and draw positive horizontal grid lines for the drag coefficient.
            '
            Max_Value = Drag_Coef(0, 0)
            For I = 0 To Num_Alpha
                For J = 0 To Num_Airfoil - 1
                    If Drag_Coef(I, J) > Max_Value Then Max_Value = Drag_Coef(I, J)
                Next J
            Next I
            ' Upper is the first listed step above the largest drag value, so a maximum of 0.03
            ' gives Upper = 0.04; values of 0.1 or more fall to the 0.2 cap.
            If Max_Value < 0.02 Then
                Upper = 0.02
            ElseIf Max_Value < 0.025 Then
                Upper = 0.025
            ElseIf Max_Value < 0.04 Then
                Upper = 0.04
            ElseIf Max_Value < 0.05 Then
                Upper = 0.05
            ElseIf Max_Value < 0.08 Then
                Upper = 0.08
            ElseIf Max_Value < 0.1 Then
                Upper = 0.1
            Else
                Upper = 0.2
            End If
            ' A negative half-range keeps the drag zero on the same one-third line as the pitch
            ' zero, though only the positive half is gridded.
            Lower = -Upper / 2
            Call Plot_VS_Alpha(e, Upper, Lower, RightSide, LeftSide, 0, 255, 0, DeltaColor, "Drag_Coef")
            ' Eleven right-hand labels run from 0 to Upper in tenths; with Upper = 0.04 they are
            ' 0, 0.004, ..., 0.04.
            Y = 0
            For I = 1 To 11
                Y_Scalar = (Y - Lower) / (Upper - Lower)
                Call Plot_Horizontal_Grid_Line_Right(e, Y_Scalar, Y, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
                Y = Y + Upper / 10
            Next I
        End If
        '
        'Set the range of the graph of the lift coefficient.
        '
        Min_Value = Lift_Coef(0, 0)
        Max_Value = Lift_Coef(0, 0)
        For I = 0 To Num_Alpha
            For J = 0 To Num_Airfoil - 1
                If Lift_Coef(I, J) < Min_Value Then Min_Value = Lift_Coef(I, J)
                If Lift_Coef(I, J) > Max_Value Then Max_Value = Lift_Coef(I, J)
            Next J
        Next I
        ' The largest lift is scaled by a tenth to choose a band, so a maximum of 1.4 gives 0.14,
        ' which falls under 0.15 and sets Upper = 1.5 and Lower = -0.75. Lift values of 3.5 or
        ' more use the 4 and -2 cap.
        Y_Max = Max_Value / 10
        If Y_Max < 0.1 Then
            Upper = 1
            Lower = -0.5
        ElseIf Y_Max < 0.12 Then
            Upper = 1.2
            Lower = -0.6
        ElseIf Y_Max < 0.15 Then
            Upper = 1.5
            Lower = -0.75
        ElseIf Y_Max < 0.2 Then
            Upper = 2
            Lower = -1
        ElseIf Y_Max < 0.25 Then
            Upper = 2.5
            Lower = -1.25
        ElseIf Y_Max < 0.3 Then
            Upper = 3
            Lower = -1.5
        ElseIf Y_Max < 0.35 Then
            Upper = 3.5
            Lower = -1.75
        Else
            Upper = 4
            Lower = -2
        End If
        '
        'Plot lift coefficient vs angle of attack.
        '
        Call Plot_VS_Alpha(e, Upper, Lower, RightSide, LeftSide, 0, 0, 255, DeltaColor, "Lift_Coef")
        '
        'Draw vertical grid lines for Alpha.
        '
        For I = CInt(LeftSide) To CInt(RightSide) Step 4
            ' X_Scalar runs from 0 at LeftSide to 1 at RightSide; with -4 to 16 the line at 4
            ' degrees sits at 8/20 = 0.4.
            X_Scalar = (I - LeftSide) / (RightSide - LeftSide)
            Call Plot_Vertical_Grid_Line(e, X_Scalar, I, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Next I
        ' The three left-hand labels mark lift zero (the shared one-third line), half of Upper,
        ' and Upper at the top of the plot.
        Y_Scalar = -Lower / (Upper - Lower)
        Call Plot_Horizontal_Grid_Line_Left(e, Y_Scalar, 0, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Y_Scalar = (Upper / 2 - Lower) / (Upper - Lower)
        Call Plot_Horizontal_Grid_Line_Left(e, Y_Scalar, Upper / 2, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Y_Scalar = 1
        Call Plot_Horizontal_Grid_Line_Left(e, Y_Scalar, Upper, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        '
        'Display the header, the coefficient names and the Reynolds number range for each airfoil section.
        '
        For J = 0 To Num_Airfoil - 1
            ' Eighty percent of the picture width is split into equal columns, one per airfoil,
            ' starting at ten percent from the left.
            X_Pixel_Size = 0.8 * frmDisplay.Picture1.Width / Num_Airfoil
            RectangleBox.X = 0.1 * frmDisplay.Picture1.Width + J * X_Pixel_Size
            RectangleBox.Width = X_Pixel_Size
            ' The line counter restarts for each column, so every column stacks its own lines from
            ' the top. After the loop it holds the last column's count, so the lines that follow
            ' are placed below it.
            DisplayCount = 0
            StringDisplay = Header(J)
            RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
            e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
            DisplayCount = DisplayCount + 1
            StringDisplay = "Coefficient of Lift"
            RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
            ' The text color is built the same way as the curve colors in Plot_VS_Alpha, 255 less
            ' J*DeltaColor in one channel, so each label matches its curve.
            FontBrush.Color = Color.FromArgb(255, 0, 0, 255 - J * DeltaColor)
            e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
            If mnuViscous.Checked Then
                DisplayCount = DisplayCount + 1
                StringDisplay = "Drag Coefficient"
                RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
                FontBrush.Color = Color.FromArgb(255, 0, 255 - J * DeltaColor, 0)
                e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
            End If
            DisplayCount = DisplayCount + 1
            StringDisplay = "Pitch Coefficient"
            RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
            FontBrush.Color = Color.FromArgb(255, 255 - J * DeltaColor, 0, 0)
            e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
            FontBrush.Color = Color.FromArgb(255, 0, 0, 0)
            If mnuWing.Checked Then
                DisplayCount = DisplayCount + 1
                ' In wing mode each column also shows its Reynolds numbers at the first and last
                ' angle of attack, in scientific notation.
                StringDisplay = Format(Reynolds(0, J), "0.00e+00") & " - " & Format(Reynolds(Num_Alpha, J), "0.00e+00")
                RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
                e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
            End If
        Next J
        ' Later summary lines span the full eighty-percent width instead of one airfoil column.
        RectangleBox.X = 0.1 * frmDisplay.Picture1.Width
        RectangleBox.Width = 0.8 * frmDisplay.Picture1.Width
        '
        'Display the Reynolds number used for constant viscosity calculations at the top of the display.
        '
        If mnuViscous.Checked Then
            ' With constant lift the Reynolds number varies with alpha, so the range comes from
            ' airfoil 0's first and last rows.
            If mnuConstantLift.Checked Then
                DisplayCount = DisplayCount + 1
                StringDisplay = "Constant Lift Reynolds Number: " & Format(Reynolds(0, 0), "0.00e+00") & " to " & Format(Reynolds(Num_Alpha, 0), "0.00e+00")
                RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
                e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
            Else
                If Not mnuWing.Checked Then
                    DisplayCount = DisplayCount + 1
                    ' Otherwise one value is shown, taken from the first alpha row of the current
                    ' Airfoil index.
                    StringDisplay = "Reynolds Number: " & FormatNumber(Reynolds(0, Airfoil), 0)
                    RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
                    e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
                End If
            End If
            ' Transition positions are fractions of chord, and a value of 1 or more, with zero
            ' roughness, means there is nothing to report. Any of the three settings adds one
            ' combined line.
            If Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Or Roughness <> 0 Then
                DisplayCount = DisplayCount + 1
                StringDisplay = ""
                If Roughness <> 0 Then StringDisplay = StringDisplay & "Roughness factor: " & FormatNumber(Roughness, 2) & "  "
                If Lower_LaminarTurbulent_Transition < 1 Then StringDisplay = StringDisplay & "Lower transition: " & FormatNumber(Lower_LaminarTurbulent_Transition, 3) & " x/c  "
                If Upper_LaminarTurbulent_Transition < 1 Then StringDisplay = StringDisplay & "Upper transition: " & FormatNumber(Upper_LaminarTurbulent_Transition, 3) & " x/c"
                RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
                e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
            End If
        End If
        '
        'Display the resulting Mach numbers if the compressibility options was selected.
        '
        If mnuKarmanTsien.Checked Then
            DisplayCount = DisplayCount + 1
            If mnuReynoldsNumber.Checked Then
                ' The free-stream value is divided by the square root of an expression that
                ' depends only on MSL, so the first and last alpha rows share the same divisor.
                StringDisplay = "Mach Number: " & FormatNumber(Free_Stream(0, Airfoil) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
            Else
                ' Without the Reynolds number option, the first and last alpha rows of the current
                ' airfoil give the shown range.
                StringDisplay = "Mach Number Range: " & FormatNumber(Free_Stream(0, Airfoil) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3) & " to " & FormatNumber(Free_Stream(Num_Alpha, Airfoil) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
            End If
            RectangleBox.Y = (DisplayCount + 0.2) * ScreenFont.GetHeight
            e.Graphics.DrawString(StringDisplay, ScreenFont, FontBrush, RectangleBox, FontStringFormat)
        End If
        '
        'Clean house.
        '
        FontBrush.Dispose()
        ' Once the header and curves are drawn, the graphics objects are no longer needed and are
        ' released here.
        ScreenFont.Dispose()
        FontStringFormat.Dispose()
        '
        Exit Sub
Err_Handler:
        ' The handler releases the same three objects as the normal exit before reporting the
        ' error number in a message box.
        FontBrush.Dispose()
        ScreenFont.Dispose()
        FontStringFormat.Dispose()
        MsgBox("Error number " & Str(Err.Number) & " has occured in the GraphAlpha subroutine." & vbCrLf & "Please report all errors to support@wingtools.example")
    End Sub
    ''' <summary>
    ''' Draws one polyline per airfoil for the named coefficient, mapping alpha into
    ''' LeftSide..RightSide and the value into Lower..Upper. A segment is drawn only when both of
    ''' its ends are inside both ranges, so points outside the box break the curve instead of being
    ''' clipped. The range arguments are only read here, even though they are passed ByRef.
    ''' </summary>
    Public Sub Plot_VS_Alpha(ByRef e As PaintEventArgs, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double,
                             ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer,
                             ByRef DeltaColor As Integer, ByRef Variable As String)
        '
        'Purpose:   To plot a curve to some variable versus the angle of attack.
        '
        Dim NewX As Integer, LastX As Integer, NewY As Integer, LastY As Integer, NewRed As Integer, NewGreen As Integer, NewBlue As Integer, Radius As Integer, Circle_Width As Integer
        On Error GoTo Err_Handler
        Dim Y_Scalar As Double, X_Scalar As Double
        Dim Alpha_Count As Integer, Air_Foil_Count As Integer
        ' One row of the chosen coefficient is copied per airfoil so the drawing loop does not
        ' depend on which array is named.
        Dim Variable2(Num_Alpha + 1) As Double
        Dim RedPen As New Pen(System.Drawing.Color.FromArgb(255, 0, 0, 0))
        Dim FontBrush As New SolidBrush(System.Drawing.Color.FromArgb(255, 0, 0, 0))
        RedPen.Width = Parameter_Screen_Thin_Width
        '
        For Air_Foil_Count = 0 To Num_Airfoil - 1
            For Alpha_Count = 0 To Num_Alpha
                ' Option Compare Text makes these name tests case-insensitive. A name that matches
                ' none of them leaves Variable2 unchanged, all zeros on the first airfoil.
                If Variable = "Pitch_Mom_25" Then
                    Variable2(Alpha_Count) = Pitch_Mom_25(Alpha_Count, Air_Foil_Count)
                ElseIf Variable = "Lift_Coef" Then
                    Variable2(Alpha_Count) = Lift_Coef(Alpha_Count, Air_Foil_Count)
                ElseIf Variable = "Drag_Coef" Then
                    Variable2(Alpha_Count) = Drag_Coef(Alpha_Count, Air_Foil_Count)
                End If
            Next Alpha_Count
            '
            'Colors:    red, green, and blue in 16M colors.
            If Red <> 0 Then NewRed = Red - DeltaColor * Air_Foil_Count
            ' A zero base channel is never assigned, so it keeps its default of 0. With Red = 255
            ' and DeltaColor = 80, airfoils 0, 1 and 2 get red levels of 255, 175 and 95.
            If Green <> 0 Then NewGreen = Green - DeltaColor * Air_Foil_Count
            If Blue <> 0 Then NewBlue = Blue - DeltaColor * Air_Foil_Count
            RedPen.Color = Color.FromArgb(255, NewRed, NewGreen, NewBlue)
            FontBrush.Color = Color.FromArgb(255, NewRed, NewGreen, NewBlue)
            '
            If Air_Foil_Count = 1 Then
                ' Sizes for the triangle (airfoil 1) and square (airfoil 2) markers are rounded to
                ' whole pixels. Airfoils after the third keep the square's sizes.
                Radius = 1.414 * Circle_Screen_Small / 2
                Circle_Width = Circle_Screen_Small / 2
            ElseIf Air_Foil_Count = 2 Then
                Radius = Circle_Screen_Small / 2
                Circle_Width = Circle_Screen_Small / 2
            End If
            ' The first point only seeds LastX and LastY; the loop below draws from the previous
            ' point to each new one.
            X_Scalar = (Alpha(0, Air_Foil_Count) / Degree - LeftSide) / (RightSide - LeftSide)
            Y_Scalar = (Variable2(0) - Lower) / (Upper - Lower)
            If mnuGraphVsAlpha.Checked = True Then
                ' On the display form, x spans ten to ninety percent of the width and y runs from
                ' 95 percent down at the lower bound to 15 percent at the upper bound. The top 15
                ' percent is left for the header text.
                LastX = (0.8 * X_Scalar + 0.1) * frmDisplay.Picture1.Width
                LastY = (0.95 - 0.8 * Y_Scalar) * frmDisplay.Picture1.Height
            ElseIf mnuAlpha.Checked = True Then
                LastX = (0.8 * X_Scalar + 0.1) * frmAngleOfAttackAdjustment.Picture1.Width
                ' On the angle-of-attack form, the vertical factor 0.9 lets the curve reach 5
                ' percent from the top.
                LastY = (0.95 - 0.9 * Y_Scalar) * frmAngleOfAttackAdjustment.Picture1.Height
            Else
                MsgBox("More forms")
            End If
            '
            For Alpha_Count = 1 To Num_Alpha
                '
                'Calculate the X and Y pixels.
                '
                X_Scalar = (Alpha(Alpha_Count, Air_Foil_Count) / Degree - LeftSide) / (RightSide - LeftSide)
                Y_Scalar = (Variable2(Alpha_Count) - Lower) / (Upper - Lower)
                If mnuGraphVsAlpha.Checked = True Then
                    NewX = (0.8 * X_Scalar + 0.1) * frmDisplay.Picture1.Width
                    NewY = (0.95 - 0.8 * Y_Scalar) * frmDisplay.Picture1.Height
                ElseIf mnuAlpha.Checked = True Then
                    NewX = (0.8 * X_Scalar + 0.1) * frmAngleOfAttackAdjustment.Picture1.Width
                    NewY = (0.95 - 0.9 * Y_Scalar) * frmAngleOfAttackAdjustment.Picture1.Height
                Else
                    MsgBox("More forms")
                End If
                '
                'If both values and both angles of attack are between the limits then draw a line between the two points.
                If Variable2(Alpha_Count - 1) <= Upper And Variable2(Alpha_Count - 1) >= Lower And Variable2(Alpha_Count) <= Upper And Variable2(Alpha_Count) >= Lower And
                    Alpha(Alpha_Count - 1, Air_Foil_Count) / Degree >= LeftSide And Alpha(Alpha_Count - 1, Air_Foil_Count) / Degree <= RightSide And
                    Alpha(Alpha_Count, Air_Foil_Count) / Degree >= LeftSide And Alpha(Alpha_Count, Air_Foil_Count) / Degree <= RightSide Then
                    ' All four bounds are checked on both ends; for example, with Upper 0.04, a
                    ' drag point of 0.05 removes the segments to and from that point.
                    e.Graphics.DrawLine(RedPen, LastX, LastY, NewX, NewY)
                    '
                    If mnuSymbolSelected = True Then
                        ' Markers are drawn only on plotted segments. Interior points are marked
                        ' twice, once as the new end and once as the last end, which draws the
                        ' same shape again.
                        If Air_Foil_Count = 0 Then
                            e.Graphics.FillEllipse(FontBrush, New Rectangle(LastX - Circle_Screen_Small / 2, LastY - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))
                            e.Graphics.FillEllipse(FontBrush, New Rectangle(NewX - Circle_Screen_Small / 2, NewY - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))
                        ElseIf Air_Foil_Count = 1 Then
                            ' The triangle has its apex Circle_Width above the point and its base
                            ' Circle_Width below, Radius to each side.
                            e.Graphics.DrawLine(RedPen, LastX, LastY - Circle_Width, LastX + Radius, LastY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, LastX + Radius, LastY + Circle_Width, LastX - Radius, LastY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, LastX - Radius, LastY + Circle_Width, LastX, LastY - Circle_Width)

                            e.Graphics.DrawLine(RedPen, NewX, NewY - Circle_Width, NewX + Radius, NewY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, NewX + Radius, NewY + Circle_Width, NewX - Radius, NewY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, NewX - Radius, NewY + Circle_Width, NewX, NewY - Circle_Width)
                        Else
                            ' The square is drawn as four pen lines around the point, Radius wide
                            ' on each side and Circle_Width tall.
                            e.Graphics.DrawLine(RedPen, LastX - Radius, LastY - Circle_Width, LastX + Radius, LastY - Circle_Width)
                            e.Graphics.DrawLine(RedPen, LastX + Radius, LastY - Circle_Width, LastX + Radius, LastY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, LastX + Radius, LastY + Circle_Width, LastX - Radius, LastY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, LastX - Radius, LastY + Circle_Width, LastX - Radius, LastY - Circle_Width)

                            e.Graphics.DrawLine(RedPen, NewX - Radius, NewY - Circle_Width, NewX + Radius, NewY - Circle_Width)
                            e.Graphics.DrawLine(RedPen, NewX + Radius, NewY - Circle_Width, NewX + Radius, NewY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, NewX + Radius, NewY + Circle_Width, NewX - Radius, NewY + Circle_Width)
                            e.Graphics.DrawLine(RedPen, NewX - Radius, NewY + Circle_Width, NewX - Radius, NewY - Circle_Width)
                        End If
                    End If
                End If
                '
                'Reset the old X and Y coordinates.
                '
                LastX = NewX
                ' LastX and LastY advance even when the segment was skipped, so drawing resumes at
                ' the next in-range pair.
                LastY = NewY
            Next Alpha_Count
        Next Air_Foil_Count
        '
        'Clean house.
        '
        RedPen.Dispose()
        FontBrush.Dispose()
        Exit Sub
Err_Handler:
        ' The pen and brush are disposed only if they were created, because the error may have
        ' been raised before either New ran.
        If RedPen IsNot Nothing Then RedPen.Dispose()
        If FontBrush IsNot Nothing Then FontBrush.Dispose()
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_VS_Alpha subroutine." & vbCrLf & "Please report all errors to support@wingtools.example")
    End Sub
    ''' <summary>
    ''' Draws one curve of the Variable values against the current Airfoil's profile x coordinates
    ''' divided by chord, starting at index 1. Color_Code goes into the blue channel and its
    ''' complement into the red channel.
    ''' </summary>
    Private Sub Plot_VS_Airfoil(ByRef e As PaintEventArgs, ByRef J As Integer, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Color_Code As Integer, ParamArray Variable() As Double)
        '
        'Purpose:   To plot a curve to some variable versus the airfoil profile.
        '
        Dim Y_Scalar As Double, X_Scalar As Double
        Dim I As Integer, NewX As Integer, LastX As Integer, NewY As Integer, LastY As Integer, NewRed As Integer, NewBlue As Integer
        On Error GoTo Err_Handler
        Dim RedPen As New Pen(System.Drawing.Color.FromArgb(255, 0, 0, 0))
        RedPen.Width = Parameter_Screen_Thin_Width
        '
        X_Scalar = (Air_Foil_Profile_X(1, Airfoil) / Chord(Airfoil) - LeftSide) / (RightSide - LeftSide)
        ' The first point plots the value's size measured up from the bottom of the box, without
        ' an offset by Lower.
        Y_Scalar = Abs(Variable(1)) / (Upper - Lower)
        LastX = (0.8 * X_Scalar + 0.1) * frmDisplay.Picture1.Width
        LastY = (0.95 - 0.8 * Y_Scalar) * frmDisplay.Picture1.Height
        For I = 2 To 2 * Foil_Data_Count(Airfoil) - 1
            X_Scalar = (Air_Foil_Profile_X(I, Airfoil) / Chord(Airfoil) - LeftSide) / (RightSide - LeftSide)
            ' Points whose x grows from the previous one plot the signed value offset by Lower.
            ' Points where x does not grow plot the absolute value from the bottom of the box,
            ' like the first point.
            If Air_Foil_Profile_X(I - 1, Airfoil) / Chord(Airfoil) < Air_Foil_Profile_X(I, Airfoil) / Chord(Airfoil) Then
                Y_Scalar = (Variable(I) - Lower) / (Upper - Lower)
            Else
                Y_Scalar = Abs(Variable(I)) / (Upper - Lower)
            End If
            NewRed = Color_Code
            NewBlue = 255 - Color_Code
            NewX = (0.8 * X_Scalar + 0.1) * frmDisplay.Picture1.Width
            '
            NewY = (0.95 - 0.8 * Y_Scalar) * frmDisplay.Picture1.Height
            ' The arguments to FromArgb are in order alpha, red, green, blue, so NewBlue supplies
            ' red and NewRed supplies blue.
            RedPen.Color = Color.FromArgb(255, NewBlue, 0, NewRed)
            ' A segment is skipped when its new end lands in the top fifth of the box, where the
            ' header text is drawn; the last point still advances.
            If NewY > 0.2 * frmDisplay.Picture1.Height Then e.Graphics.DrawLine(RedPen, LastX, LastY, NewX, NewY)
            '
            LastX = NewX
            LastY = NewY
        Next I
        '
        RedPen.Dispose()
        Exit Sub
Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_VS_Airfoil subroutine." & vbCrLf & "Please report all errors to support@wingtools.example")
    End Sub

End Class
