' Draws the airfoil selected by Airfoil into a caller-supplied drawing buffer, scaling each
' chord-normalised data point to the pixel space of Form1.Big_Picture. It first traces an
' approximate mean line by pairing points at equal index distance on either side of the minimum-x
' point, and writes the largest pair separation found to Thickness_Label as a percentage of chord.
' It then draws the outline in one of five ways, chosen by Front_Control, Recovery_Control and
' mnuUpper. Four of them draw a gray outline with one span marked in black, using the Theta_Slope
' columns and the Second to Sixth menu items; the fifth draws a plain black outline. The pen and
' brush are disposed on the early-exit path, the normal path and the error path.
Partial Friend Class frmCreate
    Inherits System.Windows.Forms.Form

#Region "Subroutine New_Airfoil_Draw"
    ''' <summary>
    ''' drawingBuffer is typed Object, so its Graphics member is resolved at run time; any object
    ''' passed in must expose a Graphics property whose value supports DrawLine and FillEllipse.
    ''' </summary>
    Public Sub New_Airfoil_Draw(ByRef drawingBuffer As Object)

        Dim L, K, X, Y, I, J, X_Value, Y_Value, Foil_Data_MAX As Integer
        Dim Slope_Y As Double
        ' The pen colour is reassigned between sections, and several loops draw with whatever
        ' colour was last set, so moving or removing a colour assignment changes the colour of
        ' later segments as well.
        Dim Circle_Pen As New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)
        Dim Circle_Brush As New SolidBrush(Color.FromArgb(255, 128, 128, 128))

        ' Any runtime error, such as an index outside the data arrays or a late-bound call failing
        ' on drawingBuffer, jumps to Err_Handler.
        On Error GoTo Err_Handler

        ' ErrorFlag is cleared here and is not set anywhere else in this routine.
        ErrorFlag = False

        ' The screen mapping is x_screen = x/Chord*Scale_Factor + Center_X and y_screen =
        ' -y/Chord*Scale_Factor + Center_Y; y is negated because screen y grows downward. Example:
        ' a picture 800 by 400 gives Scale_Factor 760, Center_X 400 and Center_Y 350, so the point
        ' (0.5, 0.05) with chord 1 lands at (780, 312).
        Scale_Factor = CInt(0.95 * Form1.Big_Picture.Width)
        Center_X = CInt(Form1.Big_Picture.Width / 2)
        Center_Y = CInt(7 * Form1.Big_Picture.Height / 8)

        ' A first point at exactly (0, 0) is treated as no airfoil loaded: nothing is drawn and
        ' the thickness label is left unchanged.
        If Air_Foil_Data_X(1, Airfoil) = 0 And Air_Foil_Data_Y(1, Airfoil) = 0 Then
            Circle_Pen.Dispose()
            Circle_Brush.Dispose()
            Exit Sub
        End If

        ' The scan starts at index 5 and advances while x keeps decreasing, stopping at the first
        ' point whose x is not below its predecessor; L is then the local minimum-x point.
        ' Example: x = 1.0, 0.8, 0.5, 0.2, 0.05, 0.0, 0.04 at indices 1 to 7 stops the scan at I =
        ' 7, giving L = 6.
        I = 5
        Do While Air_Foil_Data_X(I, Airfoil) < Air_Foil_Data_X(I - 1, Airfoil)
            I = I + 1
        Loop
        L = I - 1
        J = L + 1
        I = L - 1

        ' Slope_Y holds the vertical gap between the current pair. When the first gap is zero, the
        ' whole mean-line and thickness block is skipped.
        Slope_Y = Air_Foil_Data_Y(J, Airfoil) - Air_Foil_Data_Y(I, Airfoil)
        If Slope_Y <> 0 Then
            X = CInt(Air_Foil_Data_X(L, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
            Y = CInt((-1) * Air_Foil_Data_Y(L, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
            ' The walk steps outward only while the next pair's gap is larger than the current
            ' one, so Slope_Y ends at the first local maximum of the gap, which is reported as
            ' thickness. Each step draws in light gray to the x of point J at the average y of
            ' points J and I.
            Do While Air_Foil_Data_Y(J + 1, Airfoil) - Air_Foil_Data_Y(I - 1, Airfoil) > Slope_Y
                J = J + 1
                I = I - 1
                Slope_Y = Air_Foil_Data_Y(J, Airfoil) - Air_Foil_Data_Y(I, Airfoil)
                K = CInt(Air_Foil_Data_X(J, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y_Value = CInt((-0.5) * (Air_Foil_Data_Y(J, Airfoil) + Air_Foil_Data_Y(I, Airfoil)) / Chord(Airfoil) * Scale_Factor + Center_Y)
                Circle_Pen.Color = Color.FromArgb(255, 204, 204, 204)
                drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, K, Y_Value)
                X = K
                Y = Y_Value
            Loop
            X = CInt(Air_Foil_Data_X(Foil_Data_Count(Airfoil), Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
            Y = CInt((-0.5) * (Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil) + Air_Foil_Data_Y(1, Airfoil)) / Chord(Airfoil) * Scale_Factor + Center_Y)
            I = Foil_Data_Count(Airfoil)
            L = 1
            Do While I > J
                I = I - 1
                L = L + 1
                K = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y_Value = CInt((-0.5) * (Air_Foil_Data_Y(I, Airfoil) + Air_Foil_Data_Y(L, Airfoil)) / Chord(Airfoil) * Scale_Factor + Center_Y)
                drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, K, Y_Value)
                X = K
                Y = Y_Value
            Loop

            ' Thickness is the peak gap as a percentage of chord, rounded to one decimal; for
            ' example, Slope_Y = 0.12 with Chord = 1 shows "12.0 %".
            Thickness_Label.Text = "Approximate" & vbCrLf & "thickness: " & vbCrLf & _
                FormatNumber(100 * Slope_Y / (Chord(Airfoil)), 1) & " %"
        End If

        ' Front_Control takes priority over Recovery_Control; when neither is set, only the plain
        ' black outline is drawn.
        If Front_Control = True Then

            If mnuUpper.Checked = True Then

                ' The checked menu item selects Theta_Slope column J from 1 to 6, with Sixth
                ' giving 1 and Second giving 5. With none of Second to Sixth checked, J is 6.
                If Sixth.Checked = True Then
                    J = 1
                ElseIf Fifth.Checked = True Then
                    J = 2
                ElseIf Forth.Checked = True Then
                    J = 3
                ElseIf Third.Checked = True Then
                    J = 4
                ElseIf Second.Checked = True Then
                    J = 5
                Else : J = 6
                End If

                ' The first pass starts at point 1 and moves forward, drawing gray while
                ' Circle_Theta(K + 1) - 2*Alpha_Zero stays at or above Pi.
                X = CInt(Air_Foil_Data_X(1, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y = CInt((-1) * Air_Foil_Data_Y(1, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)

                I = 2
                K = Foil_Data_Count(Airfoil) - 1
                Do While Circle_Theta(K + 1) - (2 * Alpha_Zero(Airfoil)) >= Pi
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    Circle_Pen.Color = Color.FromArgb(255, 153, 153, 153)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I + 1
                    K = K - 1
                Loop
                ' The second pass restarts from the last point and walks backward with K counting
                ' up from 2; it first draws up to column 1 and then on to column J, using the
                ' pen's current colour.
                I = Foil_Data_Count(Airfoil)
                X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)

                I = Foil_Data_Count(Airfoil) - 1
                K = 2
                Do While K < Theta_Slope(1, Airfoil)
                    X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X_Value, Y_Value, X, Y)
                    X_Value = X
                    Y_Value = Y
                    I = I - 1
                    K = K + 1
                Loop
                Do While K <= Theta_Slope(J, Airfoil)
                    X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X_Value, Y_Value, X, Y)
                    X_Value = X
                    Y_Value = Y
                    I = I - 1
                    K = K + 1
                Loop

                ' For J below 6, the span from Theta_Slope(J) to Theta_Slope(J + 1) is drawn black
                ' with a dot on each point, and one extra black segment closes it. Gray then
                ' resumes until Circle_Theta(K) - 2*Alpha_Zero exceeds Pi.
                If J < 6 Then
                    Do While K < Theta_Slope(J + 1, Airfoil)
                        X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                        Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                        Circle_Brush.Color = Color.FromArgb(255, 0, 0, 0)
                        drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X - Circle_Screen_Small / 2), CInt(Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        Circle_Pen.Color = Color.FromArgb(255, 0, 0, 0)
                        drawingBuffer.Graphics.DrawLine(Circle_Pen, X_Value, Y_Value, X, Y)
                        X_Value = X
                        Y_Value = Y
                        I = I - 1
                        K = K + 1

                    Loop
                    X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X_Value, Y_Value, X, Y)
                    X_Value = X
                    Y_Value = Y
                    I = I - 1
                    K = K + 1

                    Do While Circle_Theta(K) - 2 * Alpha_Zero(Airfoil) <= Pi
                        X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                        Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                        Circle_Pen.Color = Color.FromArgb(255, 153, 153, 153)
                        drawingBuffer.Graphics.DrawLine(Circle_Pen, X_Value, Y_Value, X, Y)
                        X_Value = X
                        Y_Value = Y
                        I = I - 1
                        K = K + 1
                    Loop
                Else

                    ' With J = 6 there is no next column, so black with dots continues all the way
                    ' to the point where the Circle_Theta test exceeds Pi.
                    Do While Circle_Theta(K) - 2 * Alpha_Zero(Airfoil) <= Pi
                        X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                        Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                        Circle_Brush.Color = Color.FromArgb(255, 0, 0, 0)
                        drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X - Circle_Screen_Small / 2), CInt(Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        Circle_Pen.Color = Color.FromArgb(255, 0, 0, 0)
                        drawingBuffer.Graphics.DrawLine(Circle_Pen, X_Value, Y_Value, X, Y)
                        X_Value = X
                        Y_Value = Y
                        I = I - 1
                        K = K + 1
                    Loop
                End If

                ' Gray dots are drawn last, at all six column positions, so they sit on top of the
                ' lines. Each K index is converted back to a point index with I = Foil_Data_Count
                ' + 1 - Theta_Slope(K); for example, a count of 101 and a slope index of 40 give
                ' point 62.
                Circle_Brush.Color = Color.FromArgb(255, 153, 153, 153)
                For K = 1 To 6
                    I = Foil_Data_Count(Airfoil) + 1 - Theta_Slope(K, Airfoil)
                    X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X - Circle_Screen_Small / 2), CInt(Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                Next

            Else
                ' This branch uses columns 7 to 12, with Sixth giving 12 and the default giving 7.
                If Sixth.Checked = True Then
                    J = 12
                ElseIf Fifth.Checked = True Then
                    J = 11
                ElseIf Forth.Checked = True Then
                    J = 10
                ElseIf Third.Checked = True Then
                    J = 9
                ElseIf Second.Checked = True Then
                    J = 8
                Else : J = 7
                End If

                ' The first pass runs from the last point backward, drawing gray while
                ' Circle_Theta(K - 1) - 2*Alpha_Zero is at most Pi.
                I = Foil_Data_Count(Airfoil)
                X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)

                I = I - 1
                K = 2
                Circle_Pen.Color = Color.FromArgb(255, 153, 153, 153)
                Do While Circle_Theta(K - 1) - 2 * Alpha_Zero(Airfoil) <= Pi
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I - 1
                    K = K + 1
                Loop

                ' The second pass runs forward from point 1 while K falls from Foil_Data_Count -
                ' 1, so the columns are reached in the order 12 down to 7. It draws gray to column
                ' 12 and then on to column J.
                I = 1
                X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                I = 2
                K = Foil_Data_Count(Airfoil) - 1
                Do While K > Theta_Slope(12, Airfoil)
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I + 1
                    K = K - 1
                Loop
                Do While K >= Theta_Slope(J, Airfoil)
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I + 1
                    K = K - 1
                Loop

                ' For J above 7, the span down to Theta_Slope(J - 1) is drawn black with dots,
                ' plus one closing segment, and gray then continues while the Circle_Theta test
                ' stays above Pi. For J = 7, black with dots runs to the end of that test.
                If J > 7 Then
                    Circle_Brush.Color = Color.FromArgb(255, 0, 0, 0)
                    Circle_Pen.Color = Color.FromArgb(255, 0, 0, 0)
                    Do While K > Theta_Slope(J - 1, Airfoil)
                        X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                        Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                        drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X_Value - Circle_Screen_Small / 2), CInt(Y_Value - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                        X = X_Value
                        Y = Y_Value
                        I = I + 1
                        K = K - 1
                    Loop
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I + 1
                    K = K - 1

                    Circle_Pen.Color = Color.FromArgb(255, 153, 153, 153)
                    Do While Circle_Theta(K) - 2 * Alpha_Zero(Airfoil) > Pi
                        X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                        Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                        drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                        X = X_Value
                        Y = Y_Value
                        I = I + 1
                        K = K - 1
                    Loop
                Else
                    Circle_Brush.Color = Color.FromArgb(255, 0, 0, 0)
                    Circle_Pen.Color = Color.FromArgb(255, 0, 0, 0)
                    Do While Circle_Theta(K) - 2 * Alpha_Zero(Airfoil) > Pi
                        X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                        Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                        drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X_Value - Circle_Screen_Small / 2), CInt(Y_Value - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                        X = X_Value
                        Y = Y_Value
                        I = I + 1
                        K = K - 1
                    Loop

                End If

                ' Gray dots are drawn at the six positions of columns 12 to 7, using the same
                ' conversion from K index to point index.
                Circle_Brush.Color = Color.FromArgb(255, 153, 153, 153)
                For K = 12 To 7 Step -1
                    I = Foil_Data_Count(Airfoil) + 1 - Theta_Slope(K, Airfoil)
                    X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X - Circle_Screen_Small / 2), CInt(Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                Next
            End If

        ElseIf Recovery_Control = True Then
            ' This branch walks forward from point 1 with K = Foil_Data_Count - I. It draws gray
            ' until K drops below Theta_Slope(1) - 1, then places one black dot there.
            If mnuUpper.Checked = True Then
                I = 1
                X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)

                K = Foil_Data_Count(Airfoil) - 1
                Circle_Pen.Color = Color.FromArgb(255, 153, 153, 153)
                Do While K >= Theta_Slope(1, Airfoil) - 1
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I + 1
                    K = K - 1
                Loop
                Circle_Brush.Color = Color.FromArgb(255, 0, 0, 0)
                drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X - Circle_Screen_Small / 2), CInt(Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))

                Circle_Pen.Color = Color.FromArgb(255, 153, 153, 153)
                ' Each remaining point, down to K = 1, gets a black dot joined by a gray line,
                ' which marks the rest of the surface from the column 1 position.
                Do While K >= 1
                    X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X - Circle_Screen_Small / 2), CInt(Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X_Value, Y_Value, X, Y)
                    X_Value = X
                    Y_Value = Y
                    I = I + 1
                    K = K - 1
                Loop
            Else
                ' This branch walks backward from the last point, drawing gray until K passes
                ' Theta_Slope(12), then places a black dot.
                I = Foil_Data_Count(Airfoil)
                X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)

                I = I - 1
                K = 2
                Circle_Pen.Color = Color.FromArgb(255, 153, 153, 153)
                Do While K <= Theta_Slope(12, Airfoil)
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I - 1
                    K = K + 1
                Loop
                Circle_Brush.Color = Color.FromArgb(255, 0, 0, 0)
                drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X - Circle_Screen_Small / 2), CInt(Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))

                ' The walk continues to K = Foil_Data_Count, which is point 1, dotting every point
                ' in black. The lines stay gray because the pen was last set to gray before the
                ' first loop.
                Do While K <= Foil_Data_Count(Airfoil)
                    X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                    Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                    drawingBuffer.Graphics.FillEllipse(Circle_Brush, New Rectangle(CInt(X_Value - Circle_Screen_Small / 2), CInt(Y_Value - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                    drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                    X = X_Value
                    Y = Y_Value
                    I = I - 1
                    K = K + 1

                Loop
            End If

        Else
            ' With neither control mode set, a single black polyline is drawn from the last point
            ' back to point 1, with no dots.
            I = Foil_Data_Count(Airfoil)
            X = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
            Y = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
            Circle_Pen.Color = Color.FromArgb(255, 0, 0, 0)
            Foil_Data_MAX = Foil_Data_Count(Airfoil) - 1
            For I = Foil_Data_MAX To 1 Step -1
                X_Value = CInt(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_X)
                Y_Value = CInt((-1) * Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil) * Scale_Factor + Center_Y)
                drawingBuffer.Graphics.DrawLine(Circle_Pen, X, Y, X_Value, Y_Value)
                X = X_Value
                Y = Y_Value
            Next

        End If

        ' Disposing here, on the early exit and in the handler means all three ways out of the
        ' routine release the pen and brush.
        Circle_Pen.Dispose()
        Circle_Brush.Dispose()

        Exit Sub
' On error, the routine name is passed to SaveAllCreationParametersOnError and the sub then ends;
' anything already drawn stays in the buffer, and the error is not raised again to the caller.
Err_Handler:
        SaveAllCreationParametersOnError("New_Airfoil_Draw")
        Circle_Pen.Dispose()
        Circle_Brush.Dispose()
    End Sub

#End Region

End Class
