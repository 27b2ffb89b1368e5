' Plots lift coefficient against drag coefficient for each loaded airfoil onto the Graphics of the
' passed drawing buffer, then draws grid lines and stacked text labels. It first scans the shared
' Lift_Coef and Drag_Coef arrays to set the axis bounds Lower, Upper, LeftSide and RightSide.
' Those bounds then drive every screen mapping and are passed to Plot_Vertical_Grid_Line and
' Plot_Horizontal_Grid_Line_Left. Text rows below the curves depend on menu check states, with
' line_num counting the rows already used. Any runtime error jumps to a handler that shows a
' message box and disposes the drawing objects.
Option Explicit On

Partial Public Class frmDisplay
    Inherits System.Windows.Forms.Form

    '**************************************************************************
    'GraphPolar
    '   The GraphPolar subroutine plots the X and Y grid lines, draws the
    '   grid labels and graphs the data
    Public Sub GraphPolar(ByRef drawingBuffer As Object)

        'Main variable declarations
        Dim pen_vertical As System.Drawing.Pen
        Dim font As Font
        Dim stringFormat1 As System.Drawing.StringFormat
        Dim brush As System.Drawing.SolidBrush
        Dim rectangle As Rectangle
        Dim string_tmp As String
        Dim line_num As Integer

        ' Slots 0 to Num_Airfoil-1 hold each airfoil's maximum, and slot Num_Airfoil holds the
        ' largest of those, so these four-element arrays fit up to three airfoils.
        Dim max_lift_coef(3) As Double
        Dim max_drag_coef(3) As Double
        Dim X_start, Y_start, X_end, Y_end As Integer
        Dim start_lift_coef, start_drag_coef, end_lift_coef, end_drag_coef As Double
        Dim increment_drag, increment_lift As Double
        Dim pt_new As Integer
        Dim X_line As Integer
        Dim Y_line As Integer
        Dim width_small_circle As Double
        Dim dashes_increment As Integer
        Dim airfoil_index As Integer
        Dim control As Integer

        'Set up variable values
        width_small_circle = 7
        ' Gives each airfoil its own green shade: 1 - index * -85 yields green values of 1, 86 and
        ' 171 for airfoils 0, 1 and 2.
        dashes_increment = -85
        pen_vertical = New System.Drawing.Pen(Color.FromArgb(255, 0, 0, 0))
        font = New Font("Arial", Screen_Font_Size)
        stringFormat1 = New System.Drawing.StringFormat
        brush = New System.Drawing.SolidBrush(Color.FromArgb(255, 0, 0, 0))


        ' Only the height is kept from this initial rectangle; X, Y and Width are reassigned
        ' before each string is drawn.
        rectangle = New Rectangle(Picture1.Left, CInt(font.GetHeight() / 2), Picture1.Width, CInt(font.GetHeight()))

        pen_vertical.Width = Parameter_Screen_Thin_Width
        stringFormat1.Alignment = StringAlignment.Center

        'On an error display an error message
        On Error GoTo ErrorCL
        ' The minimum lift is taken over all airfoils, while the maximum is tracked per airfoil;
        ' each airfoil has Num_Alpha+1 samples, indices 0 to Num_Alpha.
        start_lift_coef = Lift_Coef(0, 0)
        For airfoil_index = 0 To (Num_Airfoil - 1)
            max_lift_coef(airfoil_index) = Lift_Coef(0, airfoil_index)
            For control = 0 To Num_Alpha
                If (Lift_Coef(control, airfoil_index) < start_lift_coef) Then start_lift_coef = Lift_Coef(control, airfoil_index)

                If (Lift_Coef(control, airfoil_index) > max_lift_coef(airfoil_index)) Then max_lift_coef(airfoil_index) = Lift_Coef(control, airfoil_index)
            Next

        Next
        ' The overall maximum starts at 0, so it never falls below zero even if every lift
        ' coefficient is negative.
        max_lift_coef(Num_Airfoil) = 0.0#

        For airfoil_index = 0 To (Num_Airfoil - 1)
            If max_lift_coef(Num_Airfoil) < max_lift_coef(airfoil_index) Then

                max_lift_coef(Num_Airfoil) = max_lift_coef(airfoil_index)

            End If

        Next 'airfoil
        '   finish finding the maximum lift coefficient
        Lower = start_lift_coef

        ' Snaps the lower lift bound down to a multiple of 0.4, no lower than -1.6; for example, a
        ' minimum of -0.55 gives -0.8, any positive minimum gives 0, and anything at or below -1.2
        ' gives -1.6.
        If Lower > 0.0# Then
            Lower = 0.0#
        ElseIf Lower > -0.4 Then
            Lower = -0.4
        ElseIf Lower > -0.8 Then
            Lower = -0.8
        ElseIf Lower > -1.2 Then
            Lower = -1.2
        Else
            Lower = -1.6
        End If

        ' Multiplying and dividing by 10 cancel, so Upper is simply the overall maximum lift plus
        ' 0.1.
        Upper = (max_lift_coef(Num_Airfoil) + 0.1) * 10.0# / 10.0#
        ' Rounds the span up to a whole number of 0.4 steps no smaller than the span, so the 0.4
        ' lift grid starting at Lower lands on Upper; for example, Lower -0.4 and Upper 1.45 give
        ' (1.85+0.399)/0.4 = 5.62, which rounds to 6, so Upper becomes 2.0.
        Upper = Lower + CInt((Upper - Lower + 0.399) / 0.4) * 0.4

        start_drag_coef = Drag_Coef(0, 0)
        For airfoil_index = 0 To (Num_Airfoil - 1)
            max_drag_coef(airfoil_index) = Drag_Coef(0, airfoil_index)
            For control = 1 To Num_Alpha
                If (Drag_Coef(control, airfoil_index) > max_drag_coef(airfoil_index)) Then max_drag_coef(airfoil_index) = Drag_Coef(control, airfoil_index)
                If (Drag_Coef(control, airfoil_index) < start_drag_coef) Then start_drag_coef = Drag_Coef(control, airfoil_index)
                ' Once a sample reaches this airfoil's maximum lift, the loop ends after this
                ' pass, so drag values past the lift peak do not widen the drag axis.
                If Lift_Coef(control, airfoil_index) = max_lift_coef(airfoil_index) Then control = Num_Alpha
            Next

        Next
        max_drag_coef(Num_Airfoil) = 0.0#

        For airfoil_index = 0 To (Num_Airfoil - 1)
            If max_drag_coef(Num_Airfoil) < max_drag_coef(airfoil_index) Then

                max_drag_coef(Num_Airfoil) = max_drag_coef(airfoil_index)

            End If

        Next 'airfoil

        '   finish finding the maximum drag coefficient
        LeftSide = (start_drag_coef - 0.001) * 1000.0# / 1000.0#
        ' As with lift, the x1000 and /1000 cancel; RightSide is then rounded to whole 0.004 steps
        ' from LeftSide. For example, a drag range of 0.006 to 0.019 gives LeftSide 0.005 and a
        ' span of 0.015 that becomes 5 steps, so RightSide is 0.025.
        RightSide = (max_drag_coef(Num_Airfoil) + 0.001) * 1000.0# / 1000.0#
        RightSide = LeftSide + CInt((RightSide - LeftSide + 0.00399) / 0.004) * 0.004

        For airfoil_index = 0 To (Num_Airfoil - 1)

            ' Pen and brush share the per-airfoil green, so curves, markers and header text match
            ' in colour.
            pen_vertical.Color = Color.FromArgb(255, 0, 1 - airfoil_index * dashes_increment, 0)

            brush.Color = Color.FromArgb(255, 0, 1 - airfoil_index * dashes_increment, 0)
            ' Marker half-sizes for the line-drawn symbols: airfoil 1 gets X_line CInt(4.949) = 5
            ' and Y_line CInt(3.5) = 4, and airfoil 2 gets 4 and 4; airfoil 0 uses filled circles
            ' and needs neither.
            If airfoil_index = 1 Then
                X_line = CInt((1.414 * width_small_circle) / 2)
                Y_line = CInt(width_small_circle / 2)
            ElseIf airfoil_index = 2 Then
                X_line = CInt(width_small_circle / 2)
                Y_line = CInt(width_small_circle / 2)
            End If
            ' Skips leading samples whose lift still drops towards the next sample, so the curve
            ' begins where lift starts to rise.
            control = 0

            'Find the first point from which the lift no longer decreases
            Do Until (Lift_Coef(control, airfoil_index) <= Lift_Coef(control + 1, airfoil_index))
                control = control + 1
            Loop

            ' Normalises the point to 0..1 within the axis bounds before mapping it to pixels.
            start_drag_coef = (Drag_Coef(control, airfoil_index) - LeftSide) / (RightSide - LeftSide)
            start_lift_coef = (Lift_Coef(control, airfoil_index) - Lower) / (Upper - Lower)

            ' Fraction 0..1 maps to 10%..90% of the width; the vertical map runs from 95% of the
            ' height at 0 up to 15% at 1, because screen Y grows downward.
            X_start = CInt((0.8 * start_drag_coef + 0.1) * Picture1.Width)
            Y_start = CInt((0.95 - 0.8 * start_lift_coef) * Picture1.Height)
            ' Each pass draws one segment from the previous accepted point to the next sample.
            Do While (control < Num_Alpha)
                control = control + 1
                end_drag_coef = (Drag_Coef(control, airfoil_index) - LeftSide) / (RightSide - LeftSide)
                end_lift_coef = (Lift_Coef(control, airfoil_index) - Lower) / (Upper - Lower)
                X_end = CInt((0.8 * end_drag_coef + 0.1) * Picture1.Width)
                Y_end = CInt((0.95 - 0.8 * end_lift_coef) * Picture1.Height)
                'Plot the desired symbol
                If Not (Drag_Coef(control, airfoil_index) > max_drag_coef(airfoil_index)) Then
                    drawingBuffer.Graphics.DrawLine(pen_vertical, X_start, Y_start, X_end, Y_end)
                    ' With symbols on, both segment ends get a marker: filled circles for airfoil
                    ' 0, a three-line triangle for airfoil 1, and a square outline for later
                    ' airfoils.
                    If mnuSymbolSelected Then

                        If airfoil_index = 0 Then
                            drawingBuffer.Graphics.FillEllipse(brush, New Rectangle(CInt(X_start - width_small_circle / 2.0#), CInt(Y_start - width_small_circle / 2.0#), CInt(width_small_circle), CInt(width_small_circle)))
                            drawingBuffer.Graphics.FillEllipse(brush, New Rectangle(CInt(X_end - width_small_circle / 2.0#), CInt(Y_end - width_small_circle / 2.0#), CInt(width_small_circle), CInt(width_small_circle)))
                        ElseIf airfoil_index = 1 Then
                            'Plot the diamond symbol
                            drawingBuffer.Graphics.DrawLine(pen_vertical, X_start, CInt(Y_start - Y_line), CInt(X_start + X_line), CInt(Y_start + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_start + X_line), CInt(Y_start + Y_line), CInt(X_start - X_line), CInt(Y_start + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_start - X_line), CInt(Y_start + Y_line), X_start, CInt(Y_start - Y_line))
                            X_start = X_end
                            drawingBuffer.Graphics.DrawLine(pen_vertical, X_end, CInt(Y_end - Y_line), CInt(X_end + X_line), CInt(Y_end + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_end + X_line), CInt(Y_end + Y_line), CInt(X_end - X_line), CInt(Y_end + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_end - X_line), CInt(Y_end + Y_line), X_end, CInt(Y_end - Y_line))

                        Else
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_start - X_line), CInt(Y_start - Y_line), CInt(X_start + X_line), CInt(Y_start - Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_start + X_line), CInt(Y_start - Y_line), CInt(X_start + X_line), CInt(Y_start + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_start + X_line), CInt(Y_start + Y_line), CInt(X_start - X_line), CInt(Y_start + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_start - X_line), CInt(Y_start + Y_line), CInt(X_start - X_line), CInt(Y_start - Y_line))
                            X_start = X_end
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_end - X_line), CInt(Y_end - Y_line), CInt(X_end + X_line), CInt(Y_end - Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_end + X_line), CInt(Y_end - Y_line), CInt(X_end + X_line), CInt(Y_end + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_end + X_line), CInt(Y_end + Y_line), CInt(X_end - X_line), CInt(Y_end + Y_line))
                            drawingBuffer.Graphics.DrawLine(pen_vertical, CInt(X_end - X_line), CInt(Y_end + Y_line), CInt(X_end - X_line), CInt(Y_end - Y_line))


                        End If


                    End If
                    ' The end point becomes the start of the next segment.
                    X_start = X_end
                    Y_start = Y_end
                End If

                'Stop once the maximum lift coefficient is reached
                If Lift_Coef(control, airfoil_index) >= max_lift_coef(airfoil_index) Then control = Num_Alpha + 1

            Loop

        Next

        'Plot the drag increments grid
        end_drag_coef = LeftSide
        increment_drag = 0.004
        ' Beyond a drag of 0.1 the grid step doubles to 0.008 to keep the vertical lines from
        ' crowding.
        If (RightSide > 0.1) Then increment_drag = 0.008

        ' The bound includes a quarter increment, so the line at RightSide is still drawn despite
        ' accumulated rounding.
        Do Until (end_drag_coef > RightSide + increment_drag / 4.0#)
            start_drag_coef = (end_drag_coef - LeftSide) / (RightSide - LeftSide)
            ' Passes both the normalised position and the drag value for that line together with
            ' the axis bounds; the helper draws the line at that position.
            Plot_Vertical_Grid_Line(drawingBuffer, start_drag_coef, end_drag_coef, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
            end_drag_coef = end_drag_coef + increment_drag
        Loop


        'Plot the lift increments grid
        end_lift_coef = Lower
        ' Horizontal lines step by 0.4 from Lower, matching the step used to round Upper.
        Do Until (end_lift_coef > Upper)
            increment_lift = (end_lift_coef - Lower) / (Upper - Lower)
            Plot_Horizontal_Grid_Line_Left(drawingBuffer, increment_lift, end_lift_coef, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
            end_lift_coef = end_lift_coef + 0.4
        Loop

        'Label each data set
        For airfoil_index = 0 To (Num_Airfoil - 1)
            'Plot the text on the screen describing the various data sets
            brush.Color = Color.FromArgb(255, 0, 1 - airfoil_index * dashes_increment, 0)

            'Define the rectangle in which to plot the text
            pt_new = CInt(0.8 * Picture1.Width / Num_Airfoil)

            rectangle.X = CInt(0.1 * Picture1.Width + airfoil_index * pt_new)
            rectangle.Width = pt_new
            ' Resetting line_num for each airfoil puts all headers on the same rows; after the
            ' loop it holds the last airfoil's row count, so the lines below stack beneath the
            ' headers.
            line_num = 0

            string_tmp = Header(airfoil_index)
            ' Each text row sits (line_num + 0.2) font heights below the top.
            rectangle.Y = CInt((line_num + 0.2) * font.GetHeight)
            drawingBuffer.Graphics.DrawString(string_tmp, font, brush, rectangle, stringFormat1)
            If Form1.mnuWing.Checked Then
                line_num = line_num + 1
                ' In wing mode a second row shows that airfoil's Reynolds range from its first to
                ' its last sample.
                string_tmp = Format(Reynolds(0, airfoil_index), "0.00e+00") + " - " + Format(Reynolds(Num_Alpha, airfoil_index), "0.00e+00")


                rectangle.Y = CInt((line_num + 0.2) * font.GetHeight)
                drawingBuffer.Graphics.DrawString(string_tmp, font, brush, rectangle, stringFormat1)

            End If

        Next

        ' The remaining rows span the full plotted width in black, centred.
        rectangle.X = CInt(0.1 * Picture1.Width)
        rectangle.Width = CInt(0.8 * Picture1.Width)
        brush.Color = Color.FromArgb(255, 0, 0, 0)

        'Write the Reynolds number
        If Form1.mnuViscous.Checked Then

            ' With constant lift the Reynolds range of airfoil 0 is shown; otherwise a single
            ' Reynolds value is shown, but only when wing mode is off.
            If Form1.mnuConstantLift.Checked Then
                line_num = line_num + 1

                string_tmp = "Constant Lift Reynolds Number: " + Format(Reynolds(0, 0), "0.00e+00") + " to " + Format(Reynolds(Num_Alpha, 0), "0.00e+00")


                rectangle.Y = CInt((line_num + 0.2) * font.GetHeight)
                drawingBuffer.Graphics.DrawString(string_tmp, font, brush, rectangle, stringFormat1)
            Else
                If Not (Form1.mnuWing.Checked) Then
                    line_num = line_num + 1

                    string_tmp = "Reynolds Number: " + FormatNumber(Reynolds(0, Airfoil), 0)


                    rectangle.Y = CInt((line_num + 0.2) * font.GetHeight)
                    drawingBuffer.Graphics.DrawString(string_tmp, font, brush, rectangle, stringFormat1)
                End If
            End If

            ' A transition location below 1.0 or a non-zero roughness adds one combined row; each
            ' part is appended only if its own condition holds, so only roughness 0 and both
            ' transitions at 1.0 suppress the row.
            If (Lower_LaminarTurbulent_Transition < 1.0# Or Upper_LaminarTurbulent_Transition < 1.0# Or Not (Roughness = 0.0#)) Then
                line_num = line_num + 1

                string_tmp = ""
                If Not (Roughness = 0.0#) Then
                    string_tmp = string_tmp + "Roughness factor: " + FormatNumber(Roughness, 2) + "  "
                End If
                If (Lower_LaminarTurbulent_Transition < 1.0#) Then
                    string_tmp = string_tmp + "Lower transition: " + FormatNumber(Lower_LaminarTurbulent_Transition, 3) + " x/c  "
                End If
                If (Upper_LaminarTurbulent_Transition < 1.0#) Then
                    string_tmp = string_tmp + "Upper transition: " + FormatNumber(Upper_LaminarTurbulent_Transition, 3) + " x/c"

                End If

                rectangle.Y = CInt((line_num + 0.2) * font.GetHeight)
                drawingBuffer.Graphics.DrawString(string_tmp, font, brush, rectangle, stringFormat1)
            End If
        End If

        If Form1.mnuKarmanTsien.Checked() Then
            'Find and note the required speed
            line_num = line_num + 1
            If (Form1.mnuReynoldsNumber.Checked()) Then
                ' When the Reynolds-number menu item is checked, only the first sample's Mach
                ' number is shown; otherwise the range from the first to the last sample is shown,
                ' each to three decimals.
                string_tmp = "Mach Number: " + FormatNumber(Free_Stream(0, Airfoil) / (2403.0835 * (59.0# - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
            Else
                string_tmp = "Mach Number Range: " + FormatNumber(Free_Stream(0, Airfoil) / (2403.0835 * (59.0# - 0.00356616 * MSL + 459.688)) ^ 0.5, 3) + " to " + FormatNumber(Free_Stream(Num_Alpha, Airfoil) / (2403.0835 * (59.0# - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
            End If

            rectangle.Y = CInt((line_num + 0.2) * font.GetHeight)
            drawingBuffer.Graphics.DrawString(string_tmp, font, brush, rectangle, stringFormat1)
        End If

        ' The drawing objects are disposed here on the normal path; Exit Sub keeps execution from
        ' falling into the error handler.
        pen_vertical.Dispose()
        brush.Dispose()
        font.Dispose()
        stringFormat1.Dispose()
        Exit Sub


        'Plot the error message when the code fails
ErrorCL:
        ' Reports only the error number; no drawing is retried after the message.
        MsgBox("Error number " + Str(Err.Number) + " has occured in the GraphPolar subroutine." + vbCrLf + "Please report all errors to support@wingsoft.example")
        ' The handler repeats the disposal because the normal-path disposal above is skipped when
        ' an error occurs.
        pen_vertical.Dispose()
        brush.Dispose()
        font.Dispose()
        stringFormat1.Dispose()
    End Sub

End Class
