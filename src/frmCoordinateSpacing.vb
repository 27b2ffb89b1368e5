' Resamples the current airfoil's coordinates into a new point set of a chosen size, previews it
' on Form1's large picture, and writes it back only when the user accepts. On load,
' Calculate_Spline_Coefficients maps each kept point to an angle from 0 to 2π and has Form1 build
' a clamped spline; the knot count is kept in Spline_Count for every later Spline_Fit call. Each
' preset button, or the doubling button, fills the shared Add_New_X and Add_New_Y arrays and
' Add_New_Points, and RedrawEverything shows the result as red dots. UpdateCalcs copies those
' arrays into the airfoil data, while Cancel leaves the data untouched.
Option Strict Off
Option Explicit On
Friend Class frmCoordinateSpacing
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Knot count of the spline built on load; it must be set before any Spline_Fit call, which is
    ''' why Load builds the spline before choosing a preset.
    ''' </summary>
    Dim Spline_Count As Integer
    Dim Save_X_Data(250), Save_Y_Data(250) As Double


    Private Sub frmCoordinateSpacing_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Here and in the other handlers with an empty L0, any runtime error silently ends the
        ' handler.
        On Error GoTo L0

        Top = Form1.Top + 20
        Left = Form1.Left + 20

        NumberOfPoints.Text = "Initial number of coodinate points: " & FormatNumber(Foil_Data_Count(Airfoil), 0)

        Calculate_Spline_Coefficients()

        ' If the spline fails, the airfoil's point count is set to zero and the form closes before
        ' any preset is drawn.
        If ErrorFlag = True Then
            Foil_Data_Count(Airfoil) = 0
            Me.Close()
            Exit Sub
        End If

        ' Picks the smallest preset above the current count: 60 points selects 73, exactly 51 also
        ' selects 73, and 181 or more selects 241. Setting Checked raises no Click, so each
        ' handler is called directly to build and draw the points.
        If Foil_Data_Count(Airfoil) < 51 Then
            FiftyOne.Checked = True
            FiftyOne_Checked(FiftyOne, New System.EventArgs())
        ElseIf Foil_Data_Count(Airfoil) < 73 Then
            SevetyThree.Checked = True
            SevetyThree_Checked(SevetyThree, New System.EventArgs())
        ElseIf Foil_Data_Count(Airfoil) < 91 Then
            NinetyOne.Checked = True
            NinetyOne_Checked(NinetyOne, New System.EventArgs())
        ElseIf Foil_Data_Count(Airfoil) < 121 Then
            OneTwentyOne.Checked = True
            OneTwentyOne_Checked(OneTwentyOne, New System.EventArgs())
        ElseIf Foil_Data_Count(Airfoil) < 181 Then
            OneEightOne.Checked = True
            OneEightOne_Checked(OneEightOne, New System.EventArgs())
        Else
            TwoFourOne.Checked = True
            TwoFourOne_Checked(TwoFourOne, New System.EventArgs())
        End If

        Exit Sub

L0:
    End Sub


    Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
        ShellExecute(0, vbNullString, "HelpSpacing.htm", vbNullString, Current_Directory & "Help\", 1)
    End Sub


	''' <summary>
	''' Each preset handler only sets the target count; Calculate_Surface builds the points.
	''' </summary>
	Private Sub FiftyOne_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FiftyOne.Click
        On Error GoTo L0
        Add_New_Points = 51
        Calculate_Surface()

        RedrawEverything()

        Exit Sub

L0:
    End Sub

	Private Sub SevetyThree_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SevetyThree.Click
        On Error GoTo L0
        Add_New_Points = 73
        Calculate_Surface()

        RedrawEverything()

        Exit Sub

L0:
    End Sub

	Private Sub NinetyOne_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NinetyOne.Click
        On Error GoTo L0
        Add_New_Points = 91
        Calculate_Surface()

        RedrawEverything()

        Exit Sub

L0:
    End Sub

	Private Sub OneTwentyOne_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OneTwentyOne.Click
        On Error GoTo L0
        Add_New_Points = 121
        Calculate_Surface()

        RedrawEverything()

        Exit Sub

L0:
    End Sub

	Private Sub OneEightOne_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OneEightOne.Click
        On Error GoTo L0
        Add_New_Points = 181
        Calculate_Surface()

        RedrawEverything()

        Exit Sub

L0:
    End Sub

	Private Sub TwoFourOne_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TwoFourOne.Click
        On Error GoTo L0
        Add_New_Points = 241
        Calculate_Surface()

        RedrawEverything()

        Exit Sub

L0:
    End Sub

    Private Sub Calculate_Spline_Coefficients()
        On Error GoTo L0
        Dim Y_Function_FirstDer, Y_Function_LastDer As Double

        Dim I As Integer

        ErrorFlag = False

        Spline_Count = 0

        ' Walks the points from last to first. A point is kept if its x lies within the chord once
        ' shifted by half a chord, and either its x gap to the previous point exceeds 0.0025 chord
        ' or it lies on the positive-x half.
        For I = Foil_Data_Count(Airfoil) To 1 Step -1

            Dim Y As Double = 0.5 + Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil)

            If Y >= 0 And Y <= 1 Then
                If Math.Abs((Air_Foil_Data_X(I, Airfoil) - Air_Foil_Data_X(I - 1, Airfoil)) / Chord(Airfoil)) > 0.0025 Or Y > 0.5 Then
                    Spline_Count = Spline_Count + 1
                    ' Y becomes 2x/chord in [-1, 1], and the atan expression equals arccos(Y), so
                    ' x = +chord/2 maps to 0 and -chord/2 maps to π. For example, x = 0.25·chord
                    ' gives Y = 0.5 and an angle of π/3.
                    Y = 2 * Y - 1
                    If Y = 1 Then
                        Spline_X(Spline_Count) = 0
                    ElseIf Y = -1 Then
                        Spline_X(Spline_Count) = Pi
                    Else
                        Spline_X(Spline_Count) = Math.Atan(-Y / Math.Sqrt(-Y * Y + 1)) + 2 * Math.Atan(1)
                    End If

                    ' A point whose x is below its predecessor's is moved to the other half, so
                    ' π/3 becomes 5π/3. This lets both surfaces share one periodic parameter.
                    If Air_Foil_Data_X(I, Airfoil) < Air_Foil_Data_X(I - 1, Airfoil) Then Spline_X(Spline_Count) = 2 * Pi - Spline_X(Spline_Count)

                    Spline_Y(Spline_Count) = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)
                End If
            End If
        Next I

        'The Y coordinate for the first and last points should be the same
        If Spline_Y(Spline_Count) <> Air_Foil_Data_Y(1, Airfoil) / Chord(Airfoil) Then
            ' Adds a closing knot at 2π that carries the first point's y, so the curve ends where
            ' it starts.
            Spline_Count = Spline_Count + 1
            Spline_Y(Spline_Count) = Air_Foil_Data_Y(1, Airfoil) / Chord(Airfoil)
            Spline_X(Spline_Count) = 2 * Pi
        End If

        'Catch wraps for x = 0 to 2 pi
        If Spline_X(Spline_Count) = 0 Then Spline_X(Spline_Count) = 2 * Pi

        ' The clamped end slopes are one-sided differences over the first two and last two knots,
        ' so those pairs need distinct angles.
        Y_Function_FirstDer = (Spline_Y(2) - Spline_Y(1)) / (Spline_X(2) - Spline_X(1))
        Y_Function_LastDer = (Spline_Y(Spline_Count) - Spline_Y(Spline_Count - 1)) / (Spline_X(Spline_Count) - Spline_X(Spline_Count - 1))

        ' Form1 computes the coefficients and reports failure through the shared ErrorFlag, which
        ' is checked below and again in Load.
        Form1.Clamped_Spline_Coefficients(Spline_Count, Y_Function_FirstDer, Y_Function_LastDer)

        'Error Trapping for truly unusual airfoils
        If ErrorFlag = True Then
            MsgBox("There is an error in the calculation of spline coefficients." & vbCrLf & "Execution terminating.")
            Exit Sub
        End If

        Exit Sub
L0:
        Form1.SaveAllParametersOnError("frmCoordinateSpacing.Calculate_Spline_Coefficients")
    End Sub


    ''' <summary>
    ''' The endpoints are copied from the original data, and interior points are placed at equal
    ''' angle steps. Afterwards, the points at or above -0.2 chord on each side are respaced evenly
    ''' in x.
    ''' </summary>
    Private Sub Calculate_Surface()
        On Error GoTo L0

        Dim I As Integer, J As Integer, K As Double, L As Double, M As Double
        Scale_Factor = 0.95 * Form1.Big_Picture.Width
        Center_X = Form1.Big_Picture.Width / 2
        Center_Y = Form1.Big_Picture.Height * Center_Y_Velocity

        Add_New_X(1) = Air_Foil_Data_X(1, Airfoil)
        Add_New_Y(1) = Air_Foil_Data_Y(1, Airfoil)

        Add_New_X(Add_New_Points) = Air_Foil_Data_X(Foil_Data_Count(Airfoil), Airfoil)
        Add_New_Y(Add_New_Points) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil)

        ' M is the angle step. K starts at M for index N-1 and grows as the index falls to 2.
        M = Degree * 360 / (Add_New_Points - 1)
        K = 0
        For I = Add_New_Points - 1 To 2 Step -1
            K = K + M
            ' This gives x = chord·cos(K)/2, so equal angle steps crowd points toward ±chord/2 and
            ' spread them near x = 0.
            Add_New_X(I) = Chord(Airfoil) * (0.5 * (1 + Math.Cos(K)) - 50 / 100)
            Add_New_Y(I) = Form1.Spline_Fit(Spline_Count, K) * Chord(Airfoil)
        Next I


        ' Scans down from the last point to the first one lying left of -0.2 chord, and J becomes
        ' the first index of the tail to respace. This relies on at least one generated point
        ' lying below -0.2 chord.
        I = Add_New_Points
        Do While Add_New_X(I) >= -0.2 * Chord(Airfoil)
            I = I - 1
        Loop
        J = I + 1

        ' Sets an even x step from X(J) to the last point. For example, X(J) = -0.2c, X(N) = 0.5c
        ' and N − J = 10 give a step of 0.07c, so each point sits 0.07c left of its successor.
        M = (Add_New_X(Add_New_Points) - Add_New_X(J)) / (Add_New_Points - J)
        For I = Add_New_Points - 1 To J + 1 Step -1
            Add_New_X(I) = Add_New_X(I + 1) - M

            ' Converts the new x back to an angle with the same arccos mapping, keeping it in 0 to
            ' π. Clamping at ±1 keeps rounding outside arccos's domain from reaching Sqrt.
            L = 0.5 + Add_New_X(I) / Chord(Airfoil)
            L = 2 * L - 1
            If L >= 1 Then
                K = 0
            ElseIf L <= -1 Then
                K = Pi
            Else
                K = Math.Atan(-L / Math.Sqrt(-L * L + 1)) + 2 * Math.Atan(1)
            End If
            Add_New_Y(I) = Form1.Spline_Fit(Spline_Count, K) * Chord(Airfoil)
        Next I


        ' Repeats the respacing from the first point upward. Here angles are mirrored to 2π − K,
        ' so y is read from the other half of the spline.
        I = 1
        Do While Add_New_X(I) >= -0.2 * Chord(Airfoil)
            I = I + 1
        Loop
        J = I - 1

        M = (Add_New_X(1) - Add_New_X(J)) / (J - 1)
        For I = 2 To J - 1
            Add_New_X(I) = Add_New_X(I - 1) - M

            L = 0.5 + Add_New_X(I) / Chord(Airfoil)
            L = 2 * L - 1
            If L >= 1 Then
                K = 0
            ElseIf L <= -1 Then
                K = Pi
            Else
                K = Math.Atan(-L / Math.Sqrt(-L * L + 1)) + 2 * Math.Atan(1)
            End If
            K = 2 * Pi - K

            Add_New_Y(I) = Form1.Spline_Fit(Spline_Count, K) * Chord(Airfoil)
        Next I

        RedrawEverything()

        Exit Sub

L0:
        Form1.SaveAllParametersOnError("frmCoordinateSpacing.Calculate_Surface")
    End Sub


	Private Sub DoubleSurface_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DoubleSurface.Click
        On Error GoTo L0
        'Unlike the other spacing routines, in this one the spacing is not changed
        'The original spacing is maintained, and new points are added at half way between the
        'original points.
        Dim I, J As Integer, L, M As Double
        ' Stops when the doubled count would reach 251. For example, 126 points would give 251 and
        ' exit, while 125 points give 249 and proceed.
        If 2 * Foil_Data_Count(Airfoil) - 1 >= 251 Then Exit Sub

        ' No preset matches a doubled count, so every preset is unchecked.
        FiftyOne.Checked = False
        SevetyThree.Checked = False
        NinetyOne.Checked = False
        OneTwentyOne.Checked = False
        OneEightOne.Checked = False
        TwoFourOne.Checked = False

        Add_New_Points = 2 * Foil_Data_Count(Airfoil) - 1
        J = Add_New_Points - 1

        Add_New_X(1) = Air_Foil_Data_X(1, Airfoil)
        Add_New_Y(1) = Air_Foil_Data_Y(1, Airfoil)

        Add_New_X(Add_New_Points) = Air_Foil_Data_X(Foil_Data_Count(Airfoil), Airfoil)
        Add_New_Y(Add_New_Points) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil)

        For I = Foil_Data_Count(Airfoil) - 1 To 2 Step -1

            Add_New_X(J) = (Air_Foil_Data_X(I, Airfoil) + Air_Foil_Data_X(I + 1, Airfoil)) / 2

            M = 0.5 + Add_New_X(J) / Chord(Airfoil)
            M = 2 * M - 1
            If M >= 1 Then
                L = 0
            ElseIf M <= -1 Then
                L = Pi
            Else
                L = Math.Atan(-M / Math.Sqrt(-M * M + 1)) + 2 * Math.Atan(1)
            End If
            If (Add_New_X(J) > Air_Foil_Data_X(I + 1, Airfoil)) Then L = 2 * Pi - L


            Add_New_Y(J) = Form1.Spline_Fit(Spline_Count, L) * Chord(Airfoil)

            J = J - 1

            Add_New_X(J) = Air_Foil_Data_X(I, Airfoil)
            Add_New_Y(J) = Air_Foil_Data_Y(I, Airfoil)

            J = J - 1
        Next I

        ' The midpoint between the first two originals is handled after the loop and always takes
        ' the mirrored angle.
        Add_New_X(2) = (Air_Foil_Data_X(1, Airfoil) + Air_Foil_Data_X(2, Airfoil)) / 2

        M = 0.5 + Add_New_X(2) / Chord(Airfoil)
        M = 2 * M - 1
        If M >= 1 Then
            L = 0
        ElseIf M <= -1 Then
            L = Pi
        Else
            L = Math.Atan(-M / Math.Sqrt(-M * M + 1)) + 2 * Math.Atan(1)
        End If
        L = 2 * Pi - L

        Add_New_Y(2) = Form1.Spline_Fit(Spline_Count, L) * Chord(Airfoil)

        RedrawEverything()

        Exit Sub

L0:
        Form1.SaveAllParametersOnError("frmCoordinateSpacing.DoubleSurface_Click")
    End Sub


    ''' <summary>
    ''' Draws off-screen: a white fill, then Form1's airfoil outline, then each new point as a red
    ''' dot. The frame is then shown on screen and copied to the clipboard.
    ''' </summary>
    Private Sub RedrawEverything()
        Dim drawingBuffer As BufferedGraphics
        Dim cx As BufferedGraphicsContext
        Dim BlackBrush As SolidBrush = New SolidBrush(Color.White)
        Dim bm As Bitmap
        Dim I As Integer

        cx = BufferedGraphicsManager.Current
        Dim screenGraphics As Graphics = Form1.Big_Picture.CreateGraphics()
        drawingBuffer = cx.Allocate(screenGraphics, Form1.Big_Picture.DisplayRectangle)

        'Erase current display
        drawingBuffer.Graphics.FillRectangle(BlackBrush, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))

        ' Recomputed here so the dots match the picture's current size.
        Scale_Factor = 0.95 * Form1.Big_Picture.Width
        Center_X = Form1.Big_Picture.Width / 2
        Center_Y = Form1.Big_Picture.Height * Center_Y_Velocity

        'Draw the new airfoil surface
        Form1.Airfoil_Draw(0, drawingBuffer)

        For I = 1 To Add_New_Points
            Call CoordinateDraw(Add_New_X(I), Add_New_Y(I), 255, 0, 0, drawingBuffer) 'red
        Next I

        'On the large display
        drawingBuffer.Render(screenGraphics)

        'Place a copy of the graphic into the clipboard
        bm = New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
        My.Computer.Clipboard.Clear()
        Using g As Graphics = Graphics.FromImage(bm)
            drawingBuffer.Render(g)
            My.Computer.Clipboard.SetImage(bm)
        End Using

        ' A new buffer, graphics object, bitmap and brush are created on each call, so all of them
        ' are disposed here.
        drawingBuffer.Dispose()
        screenGraphics.Dispose()
        bm.Dispose()
        BlackBrush.Dispose()

    End Sub


    ''' <summary>
    ''' Maps chord-scaled coordinates to pixels, negating y because screen y grows downward. For
    ''' example, on a 400-pixel-wide picture, x = 0.25·chord gives 0.25·380 + 200 = 295.
    ''' drawingBuffer is an Object and is late-bound under Option Strict Off.
    ''' </summary>
    Private Sub CoordinateDraw(ByRef X_Point As Double, ByRef Y_Point As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer, ByRef drawingBuffer As Object)
        Dim Display_X As Integer
        Dim Display_Y As Integer
        Dim Circle_Draw As SolidBrush = New SolidBrush(Color.FromArgb(255, Red, Green, Blue))
        On Error GoTo L0
        'Set the X and Y coordinate Locations
        Display_X = (X_Point / Chord(Airfoil)) * Scale_Factor + Center_X
        Display_Y = -(Y_Point / Chord(Airfoil)) * Scale_Factor + Center_Y

        'Draw a circle for the HIGHLIGHTED POINT
        drawingBuffer.Graphics.FillEllipse(Circle_Draw, New Rectangle(Display_X - Circle_Screen_Small / 2, Display_Y - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))
        Circle_Draw.Dispose()
        Exit Sub

L0:
    End Sub


    ''' <summary>
    ''' Replaces the airfoil's point count and coordinates with the previewed set, which requires
    ''' the arrays to have been filled by a preset or by doubling.
    ''' </summary>
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
        On Error GoTo L0
        Dim I As Integer

        Foil_Data_Count(Airfoil) = Add_New_Points
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = Add_New_X(I)
            Air_Foil_Data_Y(I, Airfoil) = Add_New_Y(I)
        Next I

        'Enable cascading updates
        Recalculation_Flag = True

        Me.Close()

        Exit Sub

L0:
    End Sub


    ''' <summary>
    ''' Blanks the display and closes without touching the airfoil arrays, so the original points
    ''' remain.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Recalculation_Flag = False
        BlankDisplay()
        Me.Close()
    End Sub
End Class
