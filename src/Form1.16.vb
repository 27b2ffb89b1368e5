Imports System.Drawing.Drawing2D
Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region "  GraphPolar and GraphVelocity subroutines - displays graphical results on the screen"
    ''' <summary>
    ''' Draws lift against drag for every section, then the drag and lift grids and the header rows.
    ''' It sets the shared Lower, Upper, LeftSide and RightSide scale values, which GraphVelocity
    ''' also overwrites.
    ''' </summary>
    Public Sub GraphPolar(ByRef e As System.Windows.Forms.PaintEventArgs)
        'This sub displays the graphical results of the analysis on the screen.

        Dim pntPlot As Pen
        Dim SolidBrush1 As SolidBrush
        Dim strFont1 As Font
        Dim strFormat1 As StringFormat
        Dim rect1 As Rectangle
        Dim Foil As Integer
        Dim Span As Integer
        Dim Counter_V_Grid As Double
        Dim Increment_V_Grid As Double
        Dim Half_Size_Cross As Integer
        Dim Horizontal_Cross As Integer
        Dim DoublePlotLocation1 As Double
        Dim DoublePlotLocation2 As Double
        Dim I_Screen_X1 As Integer
        Dim I_Screen_Y1 As Integer
        Dim I_Screen_X2 As Integer
        Dim I_Screen_Y2 As Integer
        Dim i As Integer
        Dim wi As Integer
        Dim S As String
        Dim StrLegend As String
        Dim Max_Lift(3) As Double
        Dim Max_Drag(3) As Double
        Dim Adjust_Red As Integer

        pntPlot = New Pen(Color.FromArgb(255, 0, 0, 0))
        strFont1 = New Font("Arial", Screen_Font_Size)
        strFormat1 = New StringFormat
        SolidBrush1 = New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        rect1 = New Rectangle(frmDisplay.Picture1.Left, 0.5 * strFont1.GetHeight(), frmDisplay.Picture1.Width, strFont1.GetHeight())

        pntPlot.Width = Parameter_Screen_Thin_Width
        strFormat1.Alignment = StringAlignment.Center

        'Plot the lift and velocities versus drag coefficients with red line.
        'Calculate and plot remaining red line values if they are not all zero.

        On Error GoTo ErrorHandler
        ' The green channel is 1 - Foil * Adjust_Red, giving 1, 86 and 171 for sections 0, 1 and
        ' 2, while red and blue stay 0. It stays within 0 to 255 only for up to three sections.
        Adjust_Red = -85

        'Find the left and right limites for the slope relationships on plot.
        Dim Min_Lift = Lift_Coef(0, 0)
        For Foil = 0 To Num_Airfoil - 1
            Max_Lift(Foil) = Lift_Coef(0, Foil)
            For Span = 0 To Num_Alpha
                If Lift_Coef(Span, Foil) < Min_Lift Then
                    Min_Lift = Lift_Coef(Span, Foil)
                End If
                If Lift_Coef(Span, Foil) > Max_Lift(Foil) Then
                    Max_Lift(Foil) = Lift_Coef(Span, Foil)
                End If
            Next Span
        Next Foil
        ' Slot 3 holds the highest lift over all sections. Starting it at 0 keeps it from going
        ' below 0.
        Max_Lift(3) = 0
        For Foil = 0 To Num_Airfoil - 1
            If Max_Lift(3) < Max_Lift(Foil) Then
                Max_Lift(3) = Max_Lift(Foil)
            End If
        Next Foil

        ' Snaps the lowest lift down to the next of 0, -0.4, -0.8, -1.2 or -1.6, so the bottom
        ' grid line sits on a 0.4 step. Anything below -1.2 gives -1.6.
        Lower = CSng(Min_Lift)
        If Lower > 0 Then
            Lower = 0
        ElseIf Lower > -0.4 Then
            Lower = -0.4
        ElseIf Lower > -0.8 Then
            Lower = -0.8
        ElseIf Lower > -1.2 Then
            Lower = -1.2
        Else
            Lower = -1.6
        End If

        ' Adds 0.1 of headroom above the highest lift of any section.
        Upper = CSng((Max_Lift(3) + 0.1) * 10 / 10)
        ' Rounds Upper so that Upper - Lower is a whole number of 0.4 steps, the spacing of the
        ' lift grid drawn below. With Lower -0.4 and a top lift of 1.35, Upper = 1.45, then (1.45
        ' + 0.4 + 0.399) / 0.4 = 5.62, CInt gives 6, so Upper = -0.4 + 6 * 0.4 = 2.0.
        Upper = CSng(Lower + CInt((Upper - Lower + 0.399) / 0.4) * 0.4)

        Dim Min_Drag = Drag_Coef(0, 0)
        For Foil = 0 To Num_Airfoil - 1
            Max_Drag(Foil) = Drag_Coef(0, Foil)
            For Span = 1 To Num_Alpha
                If Drag_Coef(Span, Foil) > Max_Drag(Foil) Then Max_Drag(Foil) = Drag_Coef(Span, Foil)
                If Drag_Coef(Span, Foil) < Min_Drag Then Min_Drag = Drag_Coef(Span, Foil)
                If Lift_Coef(Span, Foil) = Max_Lift(Foil) Then
                    ' Setting Span to Num_Alpha ends the For loop after this pass, so drag values
                    ' past the point of highest lift do not widen the drag axis.
                    Span = Num_Alpha
                End If
            Next Span
        Next Foil
        ' Slot 3 holds the highest drag over all sections, never below 0.
        Max_Drag(3) = 0
        For Foil = 0 To Num_Airfoil - 1
            If Max_Drag(3) < Max_Drag(Foil) Then Max_Drag(3) = Max_Drag(Foil)
        Next Foil


        'Find the left and right limites for the slope relationships on plot.
        LeftSide = (Min_Drag - 0.001) * 1000 / 1000
        RightSide = (Max_Drag(3) + 0.001) * 1000 / 1000
        ' Same rounding for drag on 0.004 steps. With LeftSide 0.004 and RightSide 0.021: (0.017 +
        ' 0.00399) / 0.004 = 5.25, CInt gives 5, so RightSide = 0.004 + 5 * 0.004 = 0.024.
        RightSide = LeftSide + CInt((RightSide - LeftSide + 0.00399) / 0.004) * 0.004

        'Plot points for lift and drag for each airfoil.
        For Foil = 0 To Num_Airfoil - 1
            'Set the color for this airfoil.
            pntPlot.Color = Color.FromArgb(255, 0, 1 - Foil * Adjust_Red, 0) 'Channel B (and A) are fixed at 0 and 255 for all airfoils.
            SolidBrush1.Color = Color.FromArgb(255, 0, 1 - Foil * Adjust_Red, 0) 'Channel B (and A) are fixed at 0 and 255 for all airfoils.

            'Set symbol sizes.
            If Foil = 1 Then
                ' The triangle half-width is 1.414 times the vertical half-size. With
                ' Circle_Screen_Small = 8 these become 6 and 4 after conversion to Integer.
                ' Section 0 draws circles and needs neither.
                Half_Size_Cross = 1.414 * Circle_Screen_Small / 2
                Horizontal_Cross = Circle_Screen_Small / 2
            ElseIf Foil = 2 Then
                Half_Size_Cross = Circle_Screen_Small / 2
                Horizontal_Cross = Circle_Screen_Small / 2
            End If

            'Sequentially draw lines between drag coefficients that are on this slope.
            Span = 0
            'Draw from this point until the next drag coefficient equals or exceeds the
            'lower limit of the slope.

            Do While Lift_Coef(Span, Foil) > Lift_Coef(Span + 1, Foil) 'Loop until lift coef on next alpha point is larger that lift coef on this point.
                ' The curve starts at the first point after which lift rises; earlier points with
                ' falling lift are skipped.
                Span = Span + 1 'Increment the span.
            Loop

            'Calculate slope and lift screen coordinates for the beginning point of the line just before it enters the plot.

            DoublePlotLocation1 = (Drag_Coef(Span, Foil) - LeftSide) / (RightSide - LeftSide)
            DoublePlotLocation2 = (Lift_Coef(Span, Foil) - Lower) / (Upper - Lower)
            ' The plot spans 10% to 90% of the width and, for lift, 95% up to 15% of the height. A
            ' drag location of 0.5 in an 800-pixel box gives X = (0.4 + 0.1) * 800 = 400.
            I_Screen_X1 = ((0.8 * DoublePlotLocation1) + 0.1) * frmDisplay.Picture1.Width
            I_Screen_Y1 = (0.95 - (0.8 * DoublePlotLocation2)) * frmDisplay.Picture1.Height

            'Begin loop to sequentially draw lines between drag coefficients that have not yet exceeded the
            'upper limit of the slope.
            Do While Span < Num_Alpha

                Span = Span + 1 'Increment the span.

                'Calculate slope and lift screen coordinates for the end point of current line.
                DoublePlotLocation1 = (Drag_Coef(Span, Foil) - LeftSide) / (RightSide - LeftSide)
                DoublePlotLocation2 = (Lift_Coef(Span, Foil) - Lower) / (Upper - Lower)
                I_Screen_X2 = ((0.8 * DoublePlotLocation1) + 0.1) * frmDisplay.Picture1.Width
                I_Screen_Y2 = (0.95 - (0.8 * DoublePlotLocation2)) * frmDisplay.Picture1.Height

                ' A segment whose end drag is above this section's Max_Drag is not drawn and gets
                ' no symbols, but its end point still becomes the start of the next segment.
                If Drag_Coef(Span, Foil) <= Max_Drag(Foil) Then
                    e.Graphics.DrawLine(pntPlot, I_Screen_X1, I_Screen_Y1, I_Screen_X2, I_Screen_Y2)

                    'Draw symbols.
                    If mnuSymbolSelected Then
                        If Foil = 0 Then 'Circles.
                            e.Graphics.FillEllipse(SolidBrush1, New Rectangle(I_Screen_X1 - Circle_Screen_Small / 2, I_Screen_Y1 - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))
                            e.Graphics.FillEllipse(SolidBrush1, New Rectangle(I_Screen_X2 - Circle_Screen_Small / 2, I_Screen_Y2 - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))
                        ElseIf Foil = 1 Then 'Triangles.
                            e.Graphics.DrawLine(pntPlot, I_Screen_X1, I_Screen_Y1 - Horizontal_Cross, I_Screen_X1 + Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X1 + Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross, I_Screen_X1 - Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X1 - Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross, I_Screen_X1, I_Screen_Y1 - Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X2, I_Screen_Y2 - Horizontal_Cross, I_Screen_X2 + Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X2 + Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross, I_Screen_X2 - Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X2 - Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross, I_Screen_X2, I_Screen_Y2 - Horizontal_Cross)
                        Else 'Squares.
                            e.Graphics.DrawLine(pntPlot, I_Screen_X1 - Half_Size_Cross, I_Screen_Y1 - Horizontal_Cross, I_Screen_X1 + Half_Size_Cross, I_Screen_Y1 - Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X1 + Half_Size_Cross, I_Screen_Y1 - Horizontal_Cross, I_Screen_X1 + Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X1 + Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross, I_Screen_X1 - Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X1 - Half_Size_Cross, I_Screen_Y1 + Horizontal_Cross, I_Screen_X1 - Half_Size_Cross, I_Screen_Y1 - Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X2 - Half_Size_Cross, I_Screen_Y2 - Horizontal_Cross, I_Screen_X2 + Half_Size_Cross, I_Screen_Y2 - Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X2 + Half_Size_Cross, I_Screen_Y2 - Horizontal_Cross, I_Screen_X2 + Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X2 + Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross, I_Screen_X2 - Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross)
                            e.Graphics.DrawLine(pntPlot, I_Screen_X2 - Half_Size_Cross, I_Screen_Y2 + Horizontal_Cross, I_Screen_X2 - Half_Size_Cross, I_Screen_Y2 - Horizontal_Cross)
                        End If
                    End If
                End If

                'Reset screen coordinates to those from the most recent plotted line.
                I_Screen_X1 = I_Screen_X2
                I_Screen_Y1 = I_Screen_Y2

                'Check to establish if the lift coefficient has exceeded the upper limit of the slope.
                'If it has, then is the end point of the current line, so exit the loop before reaching
                'the end of the alpha array.

                If Lift_Coef(Span, Foil) >= Max_Lift(Foil) Then
                    ' Pushing Span past Num_Alpha ends the Do loop, so the point of highest lift
                    ' is the last one drawn and the points after it are left off.
                    Span = Num_Alpha + 1
                End If
            Loop 'Get the next line in the vertical slope.
        Next Foil

        'Draw the vertical grid lines.
        Counter_V_Grid = LeftSide
        Increment_V_Grid = 0.004
        ' Right edges beyond 0.1 get a grid line every 0.008 instead of every 0.004. The loop
        ' bound lets the last line reach RightSide despite rounding in the running sum.
        If RightSide > 0.1 Then Increment_V_Grid = 0.008
        Do While Counter_V_Grid < (RightSide + Increment_V_Grid / 4)
            'Calculate screen coordinate which is proportional to the drag value.
            DoublePlotLocation1 = (Counter_V_Grid - LeftSide) / (RightSide - LeftSide)
            Plot_Vertical_Grid_Line(e, DoublePlotLocation1, Counter_V_Grid, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
            Counter_V_Grid = Counter_V_Grid + Increment_V_Grid
        Loop

        'Draw the horizontal grid lines on the left side of the plot.
        Counter_V_Grid = Lower
        Do While Counter_V_Grid <= Upper
            'Calculate screen coordinate which is proportional to the lift value.
            DoublePlotLocation2 = (Counter_V_Grid - Lower) / (Upper - Lower)
            Plot_Horizontal_Grid_Line_Left(e, DoublePlotLocation2, Counter_V_Grid, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
            Counter_V_Grid = Counter_V_Grid + 0.4
        Loop

        'Write airfoil names to the top of the screen in the color of the curve.

        'Calculate the rectangle for the header.
        For Foil = 0 To Num_Airfoil - 1
            SolidBrush1.Color = Color.FromArgb(255, 0, 1 - Foil * Adjust_Red, 0) 'Channel B (and A) are fixed at 0 and 255 for all airfoils.
            ' Each name gets an equal share of the middle 80% of the width. At 900 pixels and
            ' three sections, wi = 240 and the boxes start at 90, 330 and 570.
            wi = 0.8 * frmDisplay.Picture1.Width / Num_Airfoil
            rect1.X = (0.1 * frmDisplay.Picture1.Width) + (Foil * wi)
            rect1.Width = wi
            ' i restarts for each section, so the rows written after this loop stack below the
            ' last section's name block.
            i = 0
            S = Header(Foil)
            rect1.Y = (i + 0.2) * strFont1.GetHeight()
            e.Graphics.DrawString(S, strFont1, SolidBrush1, rect1, strFormat1)
            If mnuWing.Checked = True Then
                i = i + 1
                S = Format(Reynolds(0, Foil), "0.00e+00") & " - " & Format(Reynolds(Num_Alpha, Foil), "0.00e+00")
                rect1.Y = (i + 0.2) * strFont1.GetHeight()
                e.Graphics.DrawString(S, strFont1, SolidBrush1, rect1, strFormat1)
            End If
        Next Foil

        rect1.X = 0.1 * frmDisplay.Picture1.Width
        rect1.Width = 0.8 * frmDisplay.Picture1.Width
        SolidBrush1.Color = Color.FromArgb(255, 0, 0, 0) 'Channel B (and A) are fixed at 0 and 255 for all airfoils.
        If mnuViscous.Checked = True Then
            If mnuConstantLift.Checked = True Then
                i = i + 1
                S = "Constant Lift Reynolds Number: " & Format(Reynolds(0, 0), "0.00e+00") & " to " & Format(Reynolds(Num_Alpha, 0), "0.00e+00")
                rect1.Y = (i + 0.2) * strFont1.GetHeight()
                e.Graphics.DrawString(S, strFont1, SolidBrush1, rect1, strFormat1)
            ElseIf mnuWing.Checked = False Then
                i = i + 1
                S = "Reynolds Number: " & FormatNumber(Reynolds(0, Airfoil), 0)
                rect1.Y = (i + 0.2) * strFont1.GetHeight()
                e.Graphics.DrawString(S, strFont1, SolidBrush1, rect1, strFormat1)
            End If
            ' This row is shown only when a transition point is set below 1 or roughness is
            ' non-zero.
            If Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Or Roughness <> 0 Then
                i = i + 1
                StrLegend = ""
                If Roughness <> 0 Then StrLegend = StrLegend & "Roughness factor: " & FormatNumber(Roughness, 2) & "  "
                If Lower_LaminarTurbulent_Transition < 1 Then StrLegend = StrLegend & "Lower transition: " & FormatNumber(Lower_LaminarTurbulent_Transition, 3) & " x/c  "
                If Upper_LaminarTurbulent_Transition < 1 Then StrLegend = StrLegend & "Upper transition: " & FormatNumber(Upper_LaminarTurbulent_Transition, 3) & " x/c"
                rect1.Y = (i + 0.2) * strFont1.GetHeight()
                e.Graphics.DrawString(StrLegend, strFont1, SolidBrush1, rect1, strFormat1)
            End If
        End If

        If mnuKarmanTsien.Checked = True Then
            i = i + 1
            If mnuReynoldsNumber.Checked = True Then
                ' The divisor depends only on MSL. With MSL = 0 it is about 1116.4, so a
                ' Free_Stream of 558.2 shows as 0.500.
                S = "Mach Number: " & FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3)
            Else
                S = "Mach Number Range: " & FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3) & " to " & FormatNumber(Free_Stream(Num_Alpha, Airfoil) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3)
            End If
            rect1.Y = (i + 0.2) * strFont1.GetHeight()
            e.Graphics.DrawString(S, strFont1, SolidBrush1, rect1, strFormat1)
        End If

        'Dispose of objects.
        pntPlot.Dispose()
        SolidBrush1.Dispose()
        strFont1.Dispose()
        strFormat1.Dispose()
        Exit Sub

' Any runtime error after On Error jumps here. Drawing stops where it failed and the message box
' shows the error number.
ErrorHandler:   'Error-handling routine.
        MsgBox("Error number " & Str(Err.Number) & " has occured in the GraphPolar subroutine." & vbCrLf & "Please report all errors to support@wingtools.example")
    End Sub

    ''' <summary>
    ''' Draws velocity ratio curves for every second angle of attack of the current Airfoil on fixed
    ''' axes, with grid lines and a legend.
    ''' </summary>
    Public Sub GraphVelocity(ByRef e As System.Windows.Forms.PaintEventArgs)
        'This sub displays the graphical results of the analysis on the screen.

        Dim pntPlot As Pen
        Dim SolidBrush1 As SolidBrush
        Dim strFont1 As Font
        Dim strFormat1 As StringFormat
        Dim rect1 As Rectangle
        Dim Adjust_Blue As Integer
        Dim Span As Integer
        Dim Point1 As Integer
        Dim Counter_V_Grid As Double
        Dim DoublePlotLocation2 As Double
        Dim StrLegend As String

        pntPlot = New Pen(Color.FromArgb(255, 0, 0, 0))
        strFont1 = New Font("Arial", Screen_Font_Size)
        strFormat1 = New StringFormat
        SolidBrush1 = New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        ' The box is four font lines tall to hold the name, title, angle list and Mach row.
        rect1 = New Rectangle(0, 0.2 * strFont1.GetHeight(), frmDisplay.Picture1.Width, 4 * strFont1.GetHeight())

        pntPlot.Width = Parameter_Screen_Thin_Width
        strFormat1.Alignment = StringAlignment.Center

        'Plot the velocity versus chord for each angle of attack, with blue curve.
        'Calculate and plot remaining blue lines if they are not all zero.

        On Error GoTo ErrorHandler
        ' Fixed axes: -0.5 to 0.5 across and a ratio of -3 to 3 up.
        RightSide = 0.5
        LeftSide = -0.5
        Lower = -3
        Upper = 3

        ' Steps by 2. The angle list in the legend below steps the same way, so keep them
        ' matching.
        For Span = 0 To Num_Alpha Step 2
            'Get channel color of this curve.
            Adjust_Blue = 255 - (255 * (Span / Num_Alpha))
            For Point1 = 1 To 2 * Foil_Data_Count(Airfoil) - 1
                'Convert actual velocity into velocity ratio.
                VelPlot(Point1) = Velocity(Point1, Span, Airfoil) / Free_Stream(Span, Airfoil)
            Next Point1
            'Call plot subroutine.
            Plot_VS_Airfoil(e, Span, Upper, Lower, RightSide, LeftSide, Adjust_Blue, VelPlot)
        Next Span
        'Draw the vertical grid lines.
        Counter_V_Grid = 0
        ' Six lines at fractions 0 to 1.0 in steps of 0.2, labelled 0 to 100.
        For Span = 0 To 100 Step 20
            Plot_Vertical_Grid_Line(e, Counter_V_Grid, Span, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
            Counter_V_Grid = Counter_V_Grid + 0.2
        Next

        'Draw the horizontal grid lines on the left side of the plot.
        'Create jet separation horizontal line.
        Plot_Horizontal_Grid_Line_Left(e, 0.5, 0, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        'Draw remaining horizontal lines above stagnation point.
        For Span = 1 To Upper
            ' Span 1 to 3 sits at fractions 4/6, 5/6 and 1 with labels 1, 2 and 3.
            DoublePlotLocation2 = (Span - Lower) / (Upper - Lower)
            Plot_Horizontal_Grid_Line_Left(e, DoublePlotLocation2, Span, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Next
        'Draw remaining horizontal lines above jet line.
        For Span = Lower To -1
            DoublePlotLocation2 = (Span - Lower) / (Upper - Lower)
            ' Span -3 to -1 sits at fractions 0, 1/6 and 2/6 with labels 0, 1 and 2.
            Plot_Horizontal_Grid_Line_Left(e, DoublePlotLocation2, 3 + Span, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Next

        'Print Lower and Upper surface headings.
        rect1.Y = 0.5899999999999999 * frmDisplay.Picture1.Height
        e.Graphics.DrawString("Lower Surface", strFont1, SolidBrush1, rect1, strFormat1)
        rect1.Y = 0.18999999999999995 * frmDisplay.Picture1.Height
        e.Graphics.DrawString("Upper Surface", strFont1, SolidBrush1, rect1, strFormat1)
        'Write airfoil name to the top of the screen in the color of the curve.
        rect1.Y = 0.2 * strFont1.GetHeight()
        StrLegend = Header(Airfoil) & vbCrLf & "v/V vs Angle of Attack" & vbCrLf
        For Span = 0 To Num_Alpha Step 2
            ' Each angle is Alpha divided by Degree, shown with one decimal and a degree sign.
            StrLegend = StrLegend & FormatNumber(Alpha(Span, Airfoil) / Degree, 1) & Chr(176) & " "
        Next
        StrLegend = StrLegend & vbCrLf

        If mnuKarmanTsien.Checked = True Then
            If mnuReynoldsNumber.Checked = True Then
                StrLegend = StrLegend & "Mach Number: " & FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3)
            Else
                StrLegend = StrLegend & "Mach Number Range: " & FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3) & " to " & FormatNumber(Free_Stream(Num_Alpha, Airfoil) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3)
            End If
        End If
        e.Graphics.DrawString(StrLegend, strFont1, SolidBrush1, rect1, strFormat1)

        'Dispose of objects.
        pntPlot.Dispose()
        strFont1.Dispose()
        strFormat1.Dispose()
        SolidBrush1.Dispose()

        Exit Sub

ErrorHandler:   'Error-handling routine.
        MsgBox("Error number " & Str(Err.Number) & " has occured in the GraphVelocity subroutine." & vbCrLf & "Please report all errors to support@wingtools.example")

    End Sub
#End Region

End Class
