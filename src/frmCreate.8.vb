' Plots a velocity-perturbation curve for the current airfoil into an off-screen buffer, shows it
' on Form1.Big_Picture and copies the same image to the clipboard. Each data point is turned into
' screen coordinates by one formula, repeated at every point, that combines X_Data, V,
' Circle_Theta, A_O_A and Alpha_Zero. Consecutive points are joined by segments. Colours and
' circle markers depend on whether Front_Control, Recovery_Control or neither is set, on mnuUpper
' and on the Sixth to Second menu checks. Theta_Slope supplies the point indices where colours
' change and markers start or stop. A successful draw ends by calling Inviscid_Lift_Pitch, while a
' failure writes the creation parameters to file instead.
Option Strict Off
Option Explicit On

Partial Friend Class frmCreate
	Inherits System.Windows.Forms.Form

#Region "Velocity Draw"
	''' <summary>
	''' Each call redraws the whole frame in a fixed order: white background, three reference lines,
	''' one of five curve layouts, an optional airfoil overlay, then the screen and clipboard. Every
	''' loop reads X_Data, V and Circle_Theta by point index from 1 up to Foil_Data_Count(Airfoil),
	''' and reads Theta_Slope columns 1 to 12 for the current Airfoil.
	''' </summary>
	Public Sub Velocity_Draw()
		Dim Temp_Integer As Integer
		Dim Index As Integer
		' Every drawing loop draws a segment from the Past point to the Current point and then
		' moves Current into Past, so Past must be seeded before each loop starts.
		Dim Past_X As Integer, Past_Y As Integer
		Dim Current_X As Integer, Current_Y As Integer
		' Holds the Theta_Slope column picked from the menu checks: 1 to 6 when mnuUpper is
		' checked, 7 to 12 otherwise. The marker For loops reuse it as their counter, so the menu
		' value is lost once those run.
		Dim Upper_Index As Integer

        Dim White_Brush As New SolidBrush(Color.White)
        ' The names say black, but this brush and Black_Pen are recoloured many times below. A
        ' colour carries over from one section to the next, so each section sets its own colour
        ' before drawing.
        Dim Black_Brush As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        Dim Black_Pen As New Pen(Color.FromArgb(255, 0, 0, 0))
        Dim Font_Small As New Font("Arial", Screen_Font_Size)
        ' Far alignment right-aligns each label inside its rectangle, so the label text ends at
        ' Temp_Right.
        Dim Format_Only_Option As New StringFormat

        Format_Only_Option.Alignment = StringAlignment.Far

        Black_Pen.Width = Parameter_Screen_Thin_Width

        'create a bitmap graphic so we can draw a background image underneath the standard drawing
        Dim bmpThatWeDrawOnto As Bitmap

        Dim oBuffer As BufferedGraphicsContext
        Dim oGraphic, oPicture As BufferedGraphics

        ' Get a reference to the current BufferedGraphicsContext.
        oBuffer = BufferedGraphicsManager.Current
        Dim Target_Graphics As Graphics = Form1.Big_Picture.CreateGraphics
        ' All drawing goes into this buffer, which is sized to the picture box. Nothing reaches
        ' the screen until Render, so a partly drawn frame is never shown.
        oPicture = oBuffer.Allocate(Target_Graphics, Form1.Big_Picture.DisplayRectangle)
        oPicture.Graphics.FillRectangle(White_Brush, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))

        'determine the scale factor
        On Error GoTo Error_Section 'just get it and try again, it will work
        ' The error handler is installed only after oPicture and Target_Graphics exist, so
        ' Error_Section can dispose them without a Nothing check. Scale_Factor is a shared
        ' variable that keeps its value after this method: 95% of the width, so 800 px gives 760
        ' px per unit of X_Data.
        Scale_Factor = CInt(0.95 * Form1.Big_Picture.Width)


        '* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        '   ZEROTH STEP     '     Draw base line and scale lines
        '   Draw the line through the box in the center of the area

        Center_X = CInt(Form1.Big_Picture.Width / 2)
        ' Reference lines and the curve are measured from the vertical centre of the picture box.
        Dim Temp_Center_Y As Integer = CInt(Form1.Big_Picture.Height / 2)
        Dim Vel_Control_Hold As Integer = CInt(Form1.Big_Picture.Height * Velocity_Scale / 4000)
        ' X_Data 0 maps to Temp_Left and X_Data 1 maps to Temp_Right. With a width of 800,
        ' Center_X is 400 and Scale_Factor is 760, so these come to 20 and 780.
        Dim Temp_Left As Integer = CInt(-0.5 * Scale_Factor + Center_X)
        Dim Temp_Right As Integer = CInt(0.5 * Scale_Factor + Center_X)

        Dim Temp_Y As Integer 'initialize the local variables

        Temp_Y = Temp_Center_Y
        oPicture.Graphics.DrawLine(Black_Pen, Temp_Left, Temp_Y, Temp_Right, Temp_Y)

        ' The label box is one font height tall and sits directly on top of its line, spanning the
        ' full drawing width.
        Dim TextRectangle As New Rectangle(Temp_Left, CInt(Temp_Y - Font_Small.GetHeight), Temp_Right - Temp_Left, CInt(Font_Small.GetHeight))

        oPicture.Graphics.DrawString("v/V = 1.0", Font_Small, Black_Brush, TextRectangle, Format_Only_Option)

        'draw the next lines up
        Temp_Y = CInt(-0.5 * Vel_Control_Hold + Temp_Center_Y)
        ' Screen y grows downward, so subtracting from the centre puts the 1.5 line above the 1.0
        ' line, and adding puts the 0.5 line below it.
        oPicture.Graphics.DrawLine(Black_Pen, Temp_Left, Temp_Y, Temp_Right, Temp_Y)
        TextRectangle.Y = CInt(Temp_Y - Font_Small.GetHeight)
        oPicture.Graphics.DrawString("v/V = 1.5", Font_Small, Black_Brush, TextRectangle, Format_Only_Option)

        Temp_Y = CInt(0.5 * Vel_Control_Hold + Temp_Center_Y)
        oPicture.Graphics.DrawLine(Black_Pen, Temp_Left, Temp_Y, Temp_Right, Temp_Y)
        TextRectangle.Y = CInt(Temp_Y - Font_Small.GetHeight)
        oPicture.Graphics.DrawString("v/V = 0.5", Font_Small, Black_Brush, TextRectangle, Format_Only_Option)


        '* * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * * *
        '   FIRST STEP              '   Draw the Streamwise Velocity Perturbation
        If Front_Control Then   'Draw the input velocity profile
            ' The checks are tested from Sixth downward and the first checked item wins, so Sixth
            ' gives 1 and Second gives 5. If none of them is checked, the value falls back to 6.
            If mnuUpper.Checked Then
                If Sixth.Checked Then
                    Upper_Index = 1
                Else
                    If Fifth.Checked Then
                        Upper_Index = 2
                    Else
                        If Forth.Checked Then
                            Upper_Index = 3
                        Else
                            If Third.Checked Then
                                Upper_Index = 4
                            Else
                                If Second.Checked Then
                                    Upper_Index = 5
                                Else
                                    Upper_Index = 6
                                End If
                            End If
                        End If
                    End If
                End If

                'step one resides on the lower surface
                Index = 1
                ' The scan stops at the first point whose Circle_Theta minus twice Alpha_Zero
                ' exceeds Pi. After the decrement below, Index is the last point at or below Pi.
                Do While Circle_Theta(Index) - 2 * Alpha_Zero(Airfoil) <= Pi
                    Index += 1
                Loop
                'point Index now represents the end of the lower surface

                'now find the first nonzero point on the circle
                Index -= 1 'back up into region containing data
                ' X_Data is mapped onto the chord line. For example, X_Data 0.25 with Scale_Factor
                ' 760 and Center_X 400 gives (0.25 − 0.5)·760 + 400 = 210.
                Past_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)

                ' Y is the centre minus V·|cos(½θ − A_O_A − α0) / cos(½θ − α0) −
                ' 1|·Vel_Control_Hold. For example, V = 1 with a cosine ratio of 1.25, Hold 200
                ' and centre 200 gives 200 − 0.25·200 = 150. If the denominator cosine is zero,
                ' the quotient is infinite, CInt throws, and control jumps to Error_Section.
                Past_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                'now step backwards and plot straight lines
                Index += 1
                ' Pale red is used for the part beyond the Pi crossing. It is drawn forward from
                ' the last point at or below Pi, so it joins the pale blue part drawn next.
                Black_Pen.Color = Color.FromArgb(255, 255, 166, 166)
                ' The loop runs through the last stored point, Foil_Data_Count(Airfoil) inclusive.
                Do While Index <= Foil_Data_Count(Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)
                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index += 1
                Loop

                'step two is through to the end of the data set
                Index = 1
                ' The second pass restarts at point 1 and walks the part at or below Pi.
                Past_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)

                Past_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                Index = 2
                Black_Pen.Color = Color.FromArgb(255, 166, 166, 255)
                'step through data to first baton point and draw lines
                Do While Index < Theta_Slope(1, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)
                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index += 1
                Loop

                Black_Pen.Color = Color.FromArgb(255, 166, 166, 255)
                'step through data to Upper_Index and draw lines
                Do While Index <= Theta_Slope(Upper_Index, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)
                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index += 1
                Loop

                'now draw circles as necessary
                If Upper_Index < 6 Then
                    'draw the circle at the first baton point
                    Black_Brush.Color = Color.FromArgb(255, 0, 0, 255)
                    ' Strong blue with a small filled circle marks every point after
                    ' Theta_Slope(Upper_Index) and before Theta_Slope(Upper_Index + 1). For
                    ' example, Third gives Upper_Index 4, so the markers cover the points between
                    ' Theta_Slope(4) and Theta_Slope(5).
                    Black_Pen.Color = Color.FromArgb(255, 0, 0, 255)

                    ' The loop stops before the next Theta_Slope point and then joins that point
                    ' separately below.
                    Do While Index < Theta_Slope(Upper_Index + 1, Airfoil)
                        Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                        Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                        oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Small / 2), CInt(Current_Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                        Past_X = Current_X
                        Past_Y = Current_Y
                        Index += 1
                    Loop

                    'Draw last point in range
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    ' The point at Theta_Slope(Upper_Index + 1) closes the strong blue stretch
                    ' with a segment but no small circle here. The marker loop at the end places a
                    ' circle on it.
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index += 1

                    'now draw all the way to the trailing edge
                    Black_Pen.Color = Color.FromArgb(255, 166, 166, 255)
                    ' Pale blue continues to the last point at or below Pi, the same point where
                    ' the pale red first pass began, so the two parts meet.
                    Do While Circle_Theta(Index) - 2 * Alpha_Zero(Airfoil) <= Pi
                        Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                        Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                        oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                        Past_X = Current_X
                        Past_Y = Current_Y
                        Index += 1
                    Loop
                Else
                    Black_Brush.Color = Color.FromArgb(255, 0, 0, 255)
                    ' With Upper_Index 6 there is no later upper boundary, so markers run on every
                    ' remaining point up to the Pi crossing.
                    Black_Pen.Color = Color.FromArgb(255, 0, 0, 255)

                    Do While Circle_Theta(Index) - 2 * Alpha_Zero(Airfoil) <= Pi
                        Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                        Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                        oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Small / 2), CInt(Current_Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                        Past_X = Current_X
                        Past_Y = Current_Y
                        Index += 1
                    Loop
                End If

                'Draw the blue circles at the jump
                Black_Brush.Color = Color.FromArgb(255, 128, 128, 255)
                ' Light blue small circles go on all six upper Theta_Slope points whatever the
                ' menu selection is, so the segment boundaries always stay visible.
                For Upper_Index = 1 To 6
                    Index = Theta_Slope(Upper_Index, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Small / 2), CInt(Current_Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                Next Upper_Index

            Else   'you have a lower surface selected
                ' The lower side uses the mirror mapping: Sixth gives 12, and with none of the
                ' five checked the value is 7.
                If Sixth.Checked Then
                    Upper_Index = 12
                Else
                    If Fifth.Checked Then
                        Upper_Index = 11
                    Else
                        If Forth.Checked Then
                            Upper_Index = 10
                        Else
                            If Third.Checked Then
                                Upper_Index = 9
                            Else
                                If Second.Checked Then
                                    Upper_Index = 8
                                Else
                                    Upper_Index = 7
                                End If
                            End If
                        End If
                    End If
                End If

                'step one resides on the lower surface
                Index = Foil_Data_Count(Airfoil)
                ' The scan runs backward from the last point while the shifted angle is at or
                ' above Pi. The increment below then moves Index to the first point at or above
                ' Pi.
                Do While Circle_Theta(Index) - 2 * Alpha_Zero(Airfoil) >= Pi
                    Index -= 1
                Loop
                'point Index now represents the end of the upper surface

                'now find the first nonzero point on the circle
                Index += 1 'forward back into region containing data
                Past_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)

                Past_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                'now step backwards and plot straight lines
                Index -= 1
                ' Pale blue runs backward from that crossing point down to point 1, mirroring the
                ' pale red first pass on the upper side.
                Black_Pen.Color = Color.FromArgb(255, 166, 166, 255)
                Do While Index >= 1
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)
                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index -= 1
                Loop

                'step two is through to the end of the data set
                Index = Foil_Data_Count(Airfoil)
                Past_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)

                Past_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                Index = Foil_Data_Count(Airfoil) - 1
                ' Pale red starts at the last point and walks backward. The first loop stops just
                ' above Theta_Slope(12), and the next loop continues inclusively down to
                ' Theta_Slope(Upper_Index).
                Black_Pen.Color = Color.FromArgb(255, 255, 166, 166)
                'step through to last baton point and draw lines
                Do While Index > Theta_Slope(12, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)
                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index -= 1
                Loop

                'step through data to Select_Surface and draw lines
                Black_Pen.Color = Color.FromArgb(255, 255, 166, 166)
                ' After this loop, Index is one below Theta_Slope(Upper_Index), so the boundary
                ' point itself gets a pale red segment and no marker.
                Do While Index >= Theta_Slope(Upper_Index, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)
                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index -= 1
                Loop

                ' For 8 to 12, red markers cover the points between Theta_Slope(Upper_Index) and
                ' Theta_Slope(Upper_Index − 1). For example, Fifth gives 11, so the markers sit
                ' between Theta_Slope(11) and Theta_Slope(10).
                If Upper_Index > 7 Then
                    'draw the red circles
                    Black_Brush.Color = Color.FromArgb(255, 255, 0, 0)
                    Black_Pen.Color = Color.FromArgb(255, 255, 0, 0)

                    Do While Index > Theta_Slope(Upper_Index - 1, Airfoil)
                        Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                        Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                        oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Small / 2), CInt(Current_Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                        Past_X = Current_X
                        Past_Y = Current_Y
                        Index -= 1
                    Loop

                    ' The point at Theta_Slope(Upper_Index − 1) is joined with a red segment and
                    ' no circle. The medium markers at the end cover it.
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    Black_Pen.Color = Color.FromArgb(255, 255, 0, 0)
                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index -= 1
                    'draw lines to the trailing edge
                    Black_Pen.Color = Color.FromArgb(255, 255, 166, 166)
                    ' The test looks at Index + 1, so the loop also draws the first point below Pi
                    ' and links up with the pale blue curve drawn earlier.
                    Do While Circle_Theta(Index + 1) - 2 * Alpha_Zero(Airfoil) > Pi
                        Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                        Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                        oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                        Past_X = Current_X
                        Past_Y = Current_Y
                        Index -= 1
                    Loop
                Else
                    ' With Upper_Index 7 there is no lower boundary below it, so red markers run
                    ' down to the Pi crossing, using the same Index + 1 test.
                    Black_Brush.Color = Color.FromArgb(255, 255, 0, 0)
                    Black_Pen.Color = Color.FromArgb(255, 255, 0, 0)

                    Do While Circle_Theta(Index + 1) - 2 * Alpha_Zero(Airfoil) >= Pi
                        Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                        Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                        oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Small / 2), CInt(Current_Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                        oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                        Past_X = Current_X
                        Past_Y = Current_Y
                        Index -= 1
                    Loop
                End If

                'Draw the red circles at the jump
                Black_Brush.Color = Color.FromArgb(255, 255, 128, 128)
                ' Light red circles go on all six lower Theta_Slope points. They use the medium
                ' size, while the upper side uses the small size.
                For Upper_Index = 12 To 7 Step -1
                    Index = Theta_Slope(Upper_Index, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Medium / 2), CInt(Current_Y - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))
                Next Upper_Index
            End If
        ElseIf Recovery_Control Then   'Draw velocity disappearing into foil
            If mnuUpper.Checked Then
                ' In the recovery layout the walk runs backward from the last point. Unlike the
                ' front layout, the first loop compares Circle_Theta to Pi with no Alpha_Zero
                ' shift.
                Index = Foil_Data_Count(Airfoil)
                Past_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)

                Past_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                'step back and plot straight lines
                Index = Foil_Data_Count(Airfoil) - 1
                Black_Pen.Color = Color.FromArgb(255, 255, 166, 166)
                Do While Circle_Theta(Index) >= Pi
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)
                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index -= 1
                Loop

                Black_Pen.Color = Color.FromArgb(255, 166, 166, 255)
                ' Pale blue continues down to Theta_Slope(1) inclusive. Past is left on the last
                ' point drawn, which is where the medium circle goes.
                Do While Index >= Theta_Slope(1, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)
                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index -= 1
                Loop

                'Draw the blue circle at the fade
                Black_Brush.Color = Color.FromArgb(255, 128, 128, 255)
                ' The circle is centred on Past, the last point the two loops above reached.
                oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Past_X - Circle_Screen_Medium / 2), CInt(Past_Y - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))

                'draw the culmination circles
                Black_Brush.Color = Color.FromArgb(255, 0, 0, 255)
                Black_Pen.Color = Color.FromArgb(255, 0, 0, 255)

                ' Every remaining point below Theta_Slope(1), down to point 1, gets a strong blue
                ' segment and a small circle.
                Do While Index >= 1
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Small / 2), CInt(Current_Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index -= 1
                Loop
            Else
                ' This mirrors the upper recovery layout, walking forward from point 1. Pale blue
                ' runs while Circle_Theta is at or below Pi, then pale red runs through
                ' Theta_Slope(12).
                Index = 1
                Past_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)

                Past_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                Index += 1
                'step back and plot straight lines
                Black_Pen.Color = Color.FromArgb(255, 166, 166, 255)
                Do While Circle_Theta(Index) <= Pi
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)
                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index += 1
                Loop

                Black_Pen.Color = Color.FromArgb(255, 255, 166, 166)
                Do While Index <= Theta_Slope(12, Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)
                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index += 1
                Loop

                'Draw the red circles at the fade
                Black_Brush.Color = Color.FromArgb(255, 255, 128, 128)
                ' The medium light red circle marks Past, the last point reached at or before
                ' Theta_Slope(12).
                oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Past_X - Circle_Screen_Medium / 2), CInt(Past_Y - Circle_Screen_Medium / 2), CInt(Circle_Screen_Medium), CInt(Circle_Screen_Medium)))

                'draw the culmination circles
                Black_Brush.Color = Color.FromArgb(255, 255, 0, 0)
                Black_Pen.Color = Color.FromArgb(255, 255, 0, 0)

                ' Red segments with small circles run from after Theta_Slope(12) through the last
                ' stored point.
                Do While Index <= Foil_Data_Count(Airfoil)
                    Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                    Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                    oPicture.Graphics.FillEllipse(Black_Brush, New Rectangle(CInt(Current_X - Circle_Screen_Small / 2), CInt(Current_Y - Circle_Screen_Small / 2), CInt(Circle_Screen_Small), CInt(Circle_Screen_Small)))
                    oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

                    Past_X = Current_X
                    Past_Y = Current_Y
                    Index += 1

                Loop

            End If
        Else 'Draw non sweep independent velocity arrows
            ' The plain layout seeds Current at the last point; each pass of the loop below moves
            ' it into Past before computing the next point.
            Index = Foil_Data_Count(Airfoil)
            Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
            Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

            For Index = Foil_Data_Count(Airfoil) - 1 To 1 Step -1
                ' Each segment takes its colour from its higher-index end: blue when that point's
                ' shifted angle is at or below Pi, red otherwise.
                If Circle_Theta(Index + 1) - 2 * Alpha_Zero(Airfoil) <= Pi Then
                    Black_Pen.Color = Color.FromArgb(255, 0, 0, 255)
                Else
                    Black_Pen.Color = Color.FromArgb(255, 255, 0, 0)
                End If

                Past_X = Current_X
                Past_Y = Current_Y

                Current_X = CInt((X_Data(Index) - 0.5) * Scale_Factor + Center_X)
                Current_Y = CInt(-V(Index) * Math.Abs(Math.Cos(0.5 * Circle_Theta(Index) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(Index) - Alpha_Zero(Airfoil)) - 1) * Vel_Control_Hold + Temp_Center_Y)

                'New 3.1 fixed for pt at 0.5 foil
                If Current_Y >= (oPicture.Graphics.VisibleClipBounds.Height - 1) Then
                    ' Only this layout clamps y, to one pixel inside the buffer's height. The
                    ' Single bound is narrowed to Integer implicitly because Option Strict is Off.
                    ' The seed point is not clamped.
                    Current_Y = (oPicture.Graphics.VisibleClipBounds.Height - 1)
                End If

                If Current_Y <= 0 Then
                    ' Zero or negative y is lifted to 1, keeping the segment inside the top edge.
                    Current_Y = 1
                End If

                oPicture.Graphics.DrawLine(Black_Pen, Past_X, Past_Y, Current_X, Current_Y)

            Next Index
            ' The airfoil outline goes into the same buffer after the curve, so it is drawn on top
            ' of it.
            Call New_Airfoil_Draw(oPicture)

        End If

        If ContinuousDisplay_Option Then
            ' This overlay runs after whichever layout was drawn, including the plain one, which
            ' has already called New_Airfoil_Draw itself.
            Call New_Airfoil_Draw(oPicture)
        End If

        ' Rendering copies the finished buffer onto the picture box.
        oPicture.Render(Target_Graphics)
        'Render to the screen

        'Send picture to the clipboard
        bmpThatWeDrawOnto = New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
        ' The clipboard bitmap is 10 px narrower and shorter than the control, so anything the
        ' buffer renders beyond those bounds is dropped from the copy.
        My.Computer.Clipboard.Clear()

        Using g As Graphics = Graphics.FromImage(bmpThatWeDrawOnto)
            ' The same buffer is rendered into the bitmap, so the clipboard image matches what is
            ' on screen apart from that trimmed edge.
            oPicture.Render(g)
            My.Computer.Clipboard.SetImage(bmpThatWeDrawOnto)
        End Using
        bmpThatWeDrawOnto.Dispose()

        ' Release the off screen buffer bitmap.
        oPicture.Dispose()
        Target_Graphics.Dispose()


        White_Brush.Dispose()
        Black_Pen.Dispose()
        Black_Brush.Dispose()
        Font_Small.Dispose()
        Format_Only_Option.Dispose()
        ' Inviscid_Lift_Pitch is reached only on the success path. Error_Section falls through to
        ' End Sub without calling it.
        Call Inviscid_Lift_Pitch()


        ' Exit Sub keeps the success path out of Error_Section. Otherwise the error file would be
        ' written and every object disposed a second time.
        Exit Sub

Error_Section: 'An Error has occured, save all parameters to file
        Dim File_Name As String
        File_Name = "Velocity_Draw"
        ' The method name is passed as the file name, so the saved parameters show which drawing
        ' routine failed.
        SaveAllCreationParametersOnError(File_Name)
        ' The bitmap is created only at the clipboard stage, so it can still be Nothing here. The
        ' buffer and target graphics always exist, because the handler was installed after them.
        If bmpThatWeDrawOnto IsNot Nothing Then bmpThatWeDrawOnto.Dispose()
        oPicture.Dispose()
        Target_Graphics.Dispose()
        White_Brush.Dispose()
        Black_Pen.Dispose()
        Black_Brush.Dispose()
        Font_Small.Dispose()
        Format_Only_Option.Dispose()
        'No Exit Sub here, run down and display error in window if necessary

    End Sub
#End Region

End Class
