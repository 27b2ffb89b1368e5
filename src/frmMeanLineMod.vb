' Lets the user add up to three designed mean lines to the current airfoil section and preview the
' result before committing it. On load the section is saved for Cancel. It is resampled to 91
' points if it is too dense. On the first opening for that section, Prepare_Airfoil splits it into
' camber stations Xc_Mod, camber heights Yc_Mod and half-thickness Yt_Mod on a 0-to-1 chord. Every
' scroll, typed entry or mode change calls Calculate, which adds either two-parabola (four-digit)
' or log-form (six-digit) lines to the camber, rebuilds both surfaces around it, reports
' integrated lift, moment and zero-lift angle, and draws into Form1.Big_Picture. OK writes the
' rebuilt points and settings back into the shared per-section arrays; Cancel and TerminateOnError
' restore the saved copy.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmMeanLineMod
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Base name that Calculate rebuilds the header from on every pass, so the mean-line suffixes
    ''' replace each other instead of piling up.
    ''' </summary>
    Private Original_Header As String
    ''' <summary>
    ''' Rebuilt section in chord units. Index 1 is the lower trailing edge, the middle index
    ''' (Trailing_Edge_Index after Prepare_Airfoil) is the leading edge, and index Foil_Data_Count
    ''' is the upper trailing edge.
    ''' </summary>
    Private New_Foil_X(250) As Double
    Private New_Foil_Y(250) As Double
    ''' <summary>
    ''' Normalized height of the forward-most input point. It is set only in Prepare_Airfoil.
    ''' </summary>
    Private LeadingEdgeDisplacement_Y As Double
    ''' <summary>
    ''' Input to Prepare_Airfoil, normalized as x = 0.5 + x/chord and y = y/chord, so a section
    ''' stored from -chord/2 to +chord/2 lies on 0 to 1.
    ''' </summary>
    Private X_Data(250) As Double
    Private Y_Data(250) As Double
    Private Design_Cl(3) As Double
    Private MeanLine(3) As Double
    Private MaxMean(3) As Double
    Private MaxMeanPosition(3) As Double
    Private CosAngle As Double
    Private SinAngle As Double
    ''' <summary>
    ''' Menu state at load, put back by OK, Cancel and TerminateOnError because load unchecks the
    ''' menu while this form is open.
    ''' </summary>
    Private ShowPoints As Boolean
    ''' <summary>
    ''' Snapshot of count, header and coordinates taken in load before any resampling; Cancel and
    ''' TerminateOnError copy it back.
    ''' </summary>
    Private Foil_Data_Count_Save As Integer
    Private Header_Save As String
    Private Air_Foil_Data_X_Save(250) As Double
    Private Air_Foil_Data_Y_Save(250) As Double
    ''' <summary>
    ''' Number of knots built by Calculate_Spline_Coefficients; Calculate_Surface passes it to
    ''' Form1.Spline_Fit.
    ''' </summary>
    Private Spline_Count As Integer


    ''' <summary>
    ''' Moves the clipboard image, which Calculate leaves there after each preview, into Big_Picture
    ''' so the last drawing stays visible, then opens the help page from the Help folder.
    ''' </summary>
    Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
        ShellExecute(0, vbNullString, "HelpMeanLine.htm", vbNullString, Current_Directory & "Help\", 1)
    End Sub

    ''' <summary>
    ''' Saves the section, thins dense input, decomposes it once per section, loads the working
    ''' values for the active mode into the controls and draws the first preview.
    ''' </summary>
    Private Sub frmMeanLineMod_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Dim iPt As Integer, X As Double, dX As Double
        Dim I As Integer, MinDistance As Double

        Top = Form1.Top + 20
        Left = Form1.Left + 20

        ' Starts far above any real gap so the first neighbour spacing replaces it.
        MinDistance = 99.0#
        ShowPoints = Form1.mnuShowAirfoilPoints.Checked ' Save whether the airfoil points were displayed
        Form1.mnuShowAirfoilPoints.Checked = False

        ' This backup, the name too, is what Cancel and TerminateOnError restore, including the
        ' count if resampling changes it.
        Foil_Data_Count_Save = Foil_Data_Count(Airfoil)
        Header_Save = Header(Airfoil)
        For I = 1 To Foil_Data_Count(Airfoil) ' Save airfoil data in case we cancel the modification function
            Air_Foil_Data_X_Save(I) = Air_Foil_Data_X(I, Airfoil)
            Air_Foil_Data_Y_Save(I) = Air_Foil_Data_Y(I, Airfoil)
        Next

        For iPt = 2 To Foil_Data_Count(Airfoil)
            ' The 0.5 offsets cancel, so dX is the x-gap between neighbours as a fraction of
            ' chord; e.g. chord 2 with x = -1.000 and -0.998 gives 0.001, below the 0.001217
            ' limit.
            dX = Math.Abs((0.5 + Air_Foil_Data_X(iPt, Airfoil) / Chord(Airfoil)) - (0.5 + Air_Foil_Data_X(iPt - 1, Airfoil) / Chord(Airfoil)))
            If dX < MinDistance Then MinDistance = dX
        Next iPt

        ' Either too many points or any pair closer than 0.001217 chord triggers resampling to 91
        ' points.
        If Foil_Data_Count(Airfoil) > 91 Or MinDistance < 0.001217 Then
            MsgBox("This data file contains a large number of coordinate points or they are" & vbCrLf & "too closely spaced. It will be reduced to facilitate the calculations.")
            ' The spline must be built from the current points before Calculate_Surface samples
            ' it. The count is set to 91 only afterwards, because Calculate_Surface still reads
            ' the old count to copy the last endpoint.
            Call Calculate_Spline_Coefficients()
            Add_New_Points = 91
            Call Calculate_Surface()
            Foil_Data_Count(Airfoil) = 91
        End If

        ' When the flag is already set, Prepare_Airfoil is skipped and the Xc_Mod, Yc_Mod, Yt_Mod
        ' and name from the earlier opening are reused, so new settings act on that decomposition
        ' rather than on the previously modified points.
        If Not Mod_Creation_Flag(Airfoil) Then
            Original_Name_Mod(Airfoil) = Header(Airfoil) ' This outside if acts to 'stack' the modifications.
            'This inside statement perserves the original airfoil
            For iPt = 1 To Foil_Data_Count(Airfoil)
                Original_Air_Foil_Data_X(iPt, Airfoil) = Air_Foil_Data_X(iPt, Airfoil)
                Original_Air_Foil_Data_Y(iPt, Airfoil) = Air_Foil_Data_Y(iPt, Airfoil)
            Next iPt
            Original_Foil_Data_Count(Airfoil) = Foil_Data_Count(Airfoil)
            For I = 1 To Foil_Data_Count(Airfoil)
                ' Same normalization as X_Data's field note; e.g. chord 2 and x = -0.5 gives 0.25.
                X_Data(I) = (0.5 + Original_Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil))
                Y_Data(I) = Original_Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)
            Next

            Call Prepare_Airfoil()

            ' On failure the form stays open with OK disabled, and Mod_Creation_Flag stays false,
            ' so the next opening retries the decomposition.
            If ErrorFlag Then
                ErrorFlag = False
                UpdateCalcs.Enabled = False
                Exit Sub
            End If
            Mod_Creation_Flag(Airfoil) = True
        End If

        Original_Header = Original_Name_Mod(Airfoil)

        ' Both modes' working values come from this section's store, so OK writes back its own.
        For I = 1 To 3
            Design_Cl(I) = Design_Cl_Mod(I, Airfoil)
            MeanLine(I) = MeanLine_Mod(I, Airfoil)
            MaxMean(I) = MaxMean_Mod(I, Airfoil)
            MaxMeanPosition(I) = MaxMeanPosition_Mod(I, Airfoil)
        Next

        ' The mode picks which store feeds the six controls. Four-digit bars hold 100*value+1000,
        ' so -10..10 maps to 0..2000; six-digit lift bars hold 1000*Cl+1000, so Cl 0.4 gives 1400.
        ' Position bars hold the percent directly, while designation bars hold 100*a.
        If Not Six_Digit_Mod(Airfoil) Then
            FourDigit.Checked = True
            Frame5.Text = "Maximum Displacement"
            Frame6.Text = "Chordwide Postion Of Maximum"
            Design_Lift1_Bar.Value = CInt(100.0# * MaxMean_Mod(1, Airfoil) + 1000.0#)
            Design_Lift1.Text = FormatNumber(MaxMean_Mod(1, Airfoil), 2)
            MaxMean(1) = MaxMean_Mod(1, Airfoil)
            Design_Lift2_Bar.Value = CInt(100.0# * MaxMean_Mod(2, Airfoil) + 1000.0#)
            Design_Lift2.Text = FormatNumber(MaxMean_Mod(2, Airfoil), 2)
            MaxMean(2) = MaxMean_Mod(2, Airfoil)
            Design_Lift3_Bar.Value = CInt(100.0# * MaxMean_Mod(3, Airfoil) + 1000.0#)
            Design_Lift3.Text = FormatNumber(MaxMean_Mod(3, Airfoil), 2)
            MaxMean(3) = MaxMean_Mod(3, Airfoil)
            MeanLine1_Bar.Value = CInt(MaxMeanPosition_Mod(1, Airfoil))
            MeanLine1.Text = FormatNumber(MaxMeanPosition_Mod(1, Airfoil), 0)
            MaxMeanPosition(1) = MaxMeanPosition_Mod(1, Airfoil)
            MeanLine2_Bar.Value = CInt(MaxMeanPosition_Mod(2, Airfoil))
            MeanLine2.Text = FormatNumber(MaxMeanPosition_Mod(2, Airfoil), 0)
            MaxMeanPosition(2) = MaxMeanPosition_Mod(2, Airfoil)
            MeanLine3_Bar.Value = CInt(MaxMeanPosition_Mod(3, Airfoil))
            MeanLine3.Text = FormatNumber(MaxMeanPosition_Mod(3, Airfoil), 0)
            MaxMeanPosition(3) = MaxMeanPosition_Mod(3, Airfoil)
        Else
            SixDigit.Checked = True
            Frame5.Text = "Design Lift Coefficient"
            Frame6.Text = "Mean Line Designation"
            Design_Lift1_Bar.Value = CInt(1000.0# * Design_Cl_Mod(1, Airfoil) + 1000.0#)
            Design_Lift1.Text = FormatNumber(Design_Cl_Mod(1, Airfoil), 3)
            Design_Cl(1) = Design_Cl_Mod(1, Airfoil)
            Design_Lift2_Bar.Value = CInt(1000.0# * Design_Cl_Mod(2, Airfoil) + 1000.0#)
            Design_Lift2.Text = FormatNumber(Design_Cl_Mod(2, Airfoil), 3)
            Design_Cl(2) = Design_Cl_Mod(2, Airfoil)
            Design_Lift3_Bar.Value = CInt(1000.0# * Design_Cl_Mod(3, Airfoil) + 1000.0#)
            Design_Lift3.Text = FormatNumber(Design_Cl_Mod(3, Airfoil), 3)
            Design_Cl(3) = Design_Cl_Mod(3, Airfoil)
            MeanLine1_Bar.Value = CInt(100.0# * MeanLine_Mod(1, Airfoil))
            MeanLine1.Text = FormatNumber(MeanLine_Mod(1, Airfoil), 2)
            MeanLine(1) = MeanLine_Mod(1, Airfoil)
            MeanLine2_Bar.Value = CInt(100.0# * MeanLine_Mod(2, Airfoil))
            MeanLine2.Text = FormatNumber(MeanLine_Mod(2, Airfoil), 2)
            MeanLine(2) = MeanLine_Mod(2, Airfoil)
            MeanLine3_Bar.Value = CInt(100.0# * MeanLine_Mod(3, Airfoil))
            MeanLine3.Text = FormatNumber(MeanLine_Mod(3, Airfoil), 2)
            MeanLine(3) = MeanLine_Mod(3, Airfoil)
        End If

        ' A failing first calculation restores the saved section and closes the form.
        Call Calculate()

        If ErrorFlag Then
            TerminateOnError()
            Exit Sub
        End If

        Exit Sub

ErrorHandler:
        ' Any run-time error in load is handed to Form1's error saver under this routine's label.
        Call Form1.SaveAllParametersOnError("frmMeanLineMod_Load")
    End Sub

    ''' <summary>
    ''' Splits the normalized section into camber line and thickness with one camber station per
    ''' upper-surface point. The lower surface is resampled at matching x through a spline, then
    ''' those stations are moved iteratively until thickness is measured along the camber normal.
    ''' </summary>
    Private Sub Prepare_Airfoil()
        On Error GoTo ErrorHandler

        Dim I As Integer, nP As Integer, Top_Index As Integer, Leading_Edge_Index As Integer, Trailing_Edge_Index As Integer, Nc2 As Integer
        Dim Ztc As Double, TeDiff As Double, lDiff As Double

        ErrorFlag = False

        ' Walks from point 1 while x keeps falling and stops at the forward-most point; e.g. x =
        ' 1.0, 0.8, 0.3, 0.0, 0.4 stops at index 4. Despite its name, Trailing_Edge_Index holds
        ' that forward point here.
        I = 1
        Do While (X_Data(I + 1) < X_Data(I))
            I = I + 1
        Loop
        Trailing_Edge_Index = I

        ' The whole shape is shifted so the point found above sits at y = 0. OK adds the shift
        ' back.
        LeadingEdgeDisplacement_Y = Y_Data(Trailing_Edge_Index)
        If Y_Data(Trailing_Edge_Index) <> 0.0# Then
            For I = 1 To Foil_Data_Count(Airfoil)
                Y_Data(I) = Y_Data(I) - LeadingEdgeDisplacement_Y
            Next I
        End If

        nP = 0
        ' Knots are loaded in reverse, so the spline parameter rises along the outline. Points
        ' after the forward-most point (upper) map to 0..π through X2Theta, and the rest (lower)
        ' map to π..2π. For example, x = 0.25 gives about 2.094 on the upper surface and 4.189 on
        ' the lower.
        For I = Foil_Data_Count(Airfoil) To 1 Step -1
            nP = nP + 1
            If I > Trailing_Edge_Index Then Spline_X(nP) = X2Theta(X_Data(I), "Top") Else Spline_X(nP) = X2Theta(X_Data(I), "Bottom")
            Spline_Y(nP) = Y_Data(I)
        Next I

        ' All later Form1.Spline_Fit calls in this routine read lower-surface heights from this
        ' fit at a theta given by X2Theta.
        Call Form1.Free_End_Spline_Coefficients(Foil_Data_Count(Airfoil))

        If ErrorFlag Then
            MsgBox("There is an error in the calculation of spline coefficients." & vbCrLf & "Execution terminating.")
            Exit Sub
        End If

        ' The old index becomes the input position of the leading edge, and Trailing_Edge_Index
        ' becomes the count of points from it to the end. The rebuilt section mirrors that count
        ' on both sides: 91 points with the front at 46 gives 46 and 2*46-1 = 91, while the front
        ' at 40 gives 52 and 103.
        Leading_Edge_Index = Trailing_Edge_Index
        Trailing_Edge_Index = Foil_Data_Count(Airfoil) - Trailing_Edge_Index + 1

        I = 1
        nP = Trailing_Edge_Index
        Foil_Data_Count(Airfoil) = 2 * Trailing_Edge_Index - 1
        ' The middle slot holds the leading edge, which is also camber station 1 with zero
        ' thickness.
        New_Foil_X(Trailing_Edge_Index) = X_Data(Leading_Edge_Index)
        New_Foil_Y(Trailing_Edge_Index) = Y_Data(Leading_Edge_Index)
        Xc_Mod(I, Airfoil) = New_Foil_X(Trailing_Edge_Index)
        Yc_Mod(I, Airfoil) = New_Foil_Y(Trailing_Edge_Index)

        'Perform an initial distribution of camber, thickness and points
        Yt_Mod(I, Airfoil) = 0.0#
        ' Upper points keep their input coordinates and fill from the middle upward. Their lower
        ' partners fill from the middle downward at the same x. Camber is the mean of the pair and
        ' Yt_Mod is half the vertical gap.
        For Top_Index = Trailing_Edge_Index + 1 To Foil_Data_Count(Airfoil) - 1 'working loop
            I = I + 1
            Leading_Edge_Index = Leading_Edge_Index + 1
            nP = nP - 1
            New_Foil_X(Top_Index) = X_Data(Leading_Edge_Index)
            New_Foil_Y(Top_Index) = Y_Data(Leading_Edge_Index)
            New_Foil_X(nP) = X_Data(Leading_Edge_Index)
            New_Foil_Y(nP) = Form1.Spline_Fit(Foil_Data_Count(Airfoil), X2Theta(New_Foil_X(nP), "Bottom"))
            If ErrorFlag Then
                MsgBox("This error is generally received when there are too many" & vbCrLf & "coordinate points or they are too closely spaced.")
                Exit Sub
            End If
            Xc_Mod(I, Airfoil) = New_Foil_X(Top_Index)
            Yc_Mod(I, Airfoil) = (New_Foil_Y(Top_Index) + New_Foil_Y(nP)) / 2.0#
            Yt_Mod(I, Airfoil) = 0.5 * (New_Foil_Y(Top_Index) - New_Foil_Y(nP))
        Next Top_Index
        ' The last pair is the two input trailing-edge points, with the lower one taken directly
        ' from point 1 instead of the spline. Its midpoint and half gap give the last camber
        ' station and the trailing-edge thickness.
        I = I + 1
        Leading_Edge_Index = Leading_Edge_Index + 1
        nP = nP - 1
        New_Foil_X(Top_Index) = X_Data(Leading_Edge_Index)
        New_Foil_Y(Top_Index) = Y_Data(Leading_Edge_Index)
        New_Foil_X(nP) = X_Data(1)
        New_Foil_Y(nP) = Y_Data(1)
        Xc_Mod(I, Airfoil) = (New_Foil_X(Top_Index) + New_Foil_X(nP)) / 2.0#
        Yt_Mod(I, Airfoil) = (New_Foil_Y(Top_Index) - New_Foil_Y(nP)) / 2.0#
        Yc_Mod(I, Airfoil) = (New_Foil_Y(Top_Index) + New_Foil_Y(nP)) / 2.0#
        TeDiff = 1.0#

        'Iterate for distribution of points
        Nc2 = 0
        ' Each pass sweeps stations from the aft end forward and stops when the largest camber
        ' change per unit x is at most 1e-20 or after 1000 passes. The tolerance is so small that
        ' in effect a pass must leave the heights unchanged.
        Do While (TeDiff > 1.0E-20 And Nc2 < 1000)
            Nc2 = Nc2 + 1
            I = Trailing_Edge_Index
            nP = 1
            TeDiff = 0.0#
            For Top_Index = Foil_Data_Count(Airfoil) - 1 To Trailing_Edge_Index + 1 Step -1
                I = I - 1
                nP = nP + 1

                Ztc = Yc_Mod(I, Airfoil)
                ' Sine of the local camber slope from the chord between the neighbouring stations
                ' I-1 and I+1.
                SinAngle = (Yc_Mod(I + 1, Airfoil) - Yc_Mod(I - 1, Airfoil)) / ((Xc_Mod(I + 1, Airfoil) - Xc_Mod(I - 1, Airfoil)) ^ 2.0# + (Yc_Mod(I + 1, Airfoil) - Yc_Mod(I - 1, Airfoil)) ^ 2.0#) ^ 0.5
                ' Moves the lower point along the camber normal by the current half-thickness and
                ' reads its height from the spline. The upper point stays fixed, so only the lower
                ' stations and the camber move.
                New_Foil_X(nP) = Xc_Mod(I, Airfoil) + Yt_Mod(I, Airfoil) * SinAngle
                New_Foil_Y(nP) = Form1.Spline_Fit(Foil_Data_Count(Airfoil), X2Theta(New_Foil_X(nP), "Bottom"))
                If ErrorFlag Then
                    MsgBox("This error is generally received when there are too many" & vbCrLf & "coordinate points or they are too closely spaced.")
                    Exit Sub
                End If
                Ztc = Yc_Mod(I, Airfoil)
                Xc_Mod(I, Airfoil) = (New_Foil_X(Top_Index) + New_Foil_X(nP)) / 2.0#
                Yc_Mod(I, Airfoil) = (New_Foil_Y(Top_Index) + New_Foil_Y(nP)) / 2.0#
                ' Half-thickness becomes half the straight distance between the pair, no longer
                ' just the vertical gap.
                Yt_Mod(I, Airfoil) = 0.5 * ((New_Foil_X(Top_Index) - New_Foil_X(nP)) ^ 2.0# + (New_Foil_Y(Top_Index) - New_Foil_Y(nP)) ^ 2.0#) ^ 0.5
                ' Change of this station's height divided by its x-distance to the forward
                ' neighbour; the largest over the pass decides convergence.
                lDiff = Math.Abs(Ztc - Yc_Mod(I, Airfoil)) / Math.Abs(Xc_Mod(I, Airfoil) - Xc_Mod(I - 1, Airfoil))
                If lDiff > TeDiff Then TeDiff = lDiff
            Next Top_Index
        Loop

        'Zero the first point
        For I = 2 To Trailing_Edge_Index - 1
            ' Calculate takes Log(x) and (x(1-x))^0.5 at these stations, so a station forward of
            ' zero is pulled to just above it.
            If Xc_Mod(I, Airfoil) < 0.0# Then
                Xc_Mod(I, Airfoil) = 0.0000000001
                MsgBox("A calculated point on the camber line was" & vbCrLf & "in front of the leading edge of the airfoil." & vbCrLf & "That point is being set to zero." & vbCrLf & "A small error will occur.")
            End If
        Next

        Exit Sub

ErrorHandler:
        Call Form1.SaveAllParametersOnError("frmMeanLineMod.Prepare_Airfoil")
    End Sub

    ''' <summary>
    ''' Builds the preview from the stored decomposition: adds the designed lines to the camber,
    ''' puts Yt_Mod back on along the new camber normals into New_Foil_X/Y, integrates the camber
    ''' for the three figures in Theodorsen, and draws outline and camber off-screen before showing
    ''' them and copying them to the clipboard.
    ''' </summary>
    Private Sub Calculate()
        Dim Xt_Bar(4), Yt_Bar(4) As Double
        Dim I, Bottom_Index, Top_Index, X_Bar_Index, nP As Integer
        Dim Xt As Double
        Dim Cl_Local(4), A_Local(4) As Double
        Dim X1_Bar(4), X2_Bar(4) As Double
        Dim Ztc, Xcp1, Xcp2, Xcp3, Pitch_M, dZt_dZc_Top As Double
        Dim Xc4(127), Yc4(127) As Double
        Dim Bottom_M, Top_M As Double
        Dim X0tW, X0bW, Y0tW, Y0bW As Integer, TempY As Double, TempX As Double

        Dim myRectangle As Rectangle
        Dim myBrush As SolidBrush
        Dim myPen As Pen
        Dim myBufferedGraphicsContext As BufferedGraphicsContext
        Dim myBufferedGraphics As BufferedGraphics

        'Create BufferedGraphicsContext for current AppDomain
        myBufferedGraphicsContext = BufferedGraphicsManager.Current

        'Create Graphics Object - ofScreen Buffer, add two primative drawing shapes

        Dim Screen_Graphics As Graphics = Form1.Big_Picture.CreateGraphics()
        ' All drawing goes to this off-screen buffer, which is blanked white first and reaches the
        ' screen only at the render step.
        myBufferedGraphics = myBufferedGraphicsContext.Allocate(Screen_Graphics, Form1.Big_Picture.DisplayRectangle)
        myRectangle = New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height)
        myBrush = New SolidBrush(System.Drawing.Color.White)
        myBufferedGraphics.Graphics.FillRectangle(myBrush, myRectangle)

        myPen = New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)

        On Error GoTo ErrorHandler

        ' The four-digit values are scaled to fractions of chord. In this code Xt_Bar holds the
        ' line's height and Yt_Bar its chordwise position.
        If FourDigit.Checked Then
            Xt_Bar(1) = MaxMean(1) / 100.0#
            Xt_Bar(2) = MaxMean(2) / 100.0#
            Xt_Bar(3) = MaxMean(3) / 100.0#
            Yt_Bar(1) = MaxMeanPosition(1) / 100.0#
            Yt_Bar(2) = MaxMeanPosition(2) / 100.0#
            Yt_Bar(3) = MaxMeanPosition(3) / 100.0#
        Else
            Cl_Local(1) = Design_Cl(1)
            Cl_Local(2) = Design_Cl(2)
            Cl_Local(3) = Design_Cl(3)
            A_Local(1) = MeanLine(1)
            A_Local(2) = MeanLine(2)
            A_Local(3) = MeanLine(3)
        End If

        ' The header is rebuilt from the base name plus one code per non-zero line.
        Header(Airfoil) = Original_Header & " "

        If FourDigit.Checked Then
            I = 1
            Do
                If Xt_Bar(I) <> 0.0# Then
                    ' The height and position appear as whole numbers when they have no fractional
                    ' part; otherwise they appear in parentheses with two decimals. Height 2 at
                    ' position 40 appends "24", and height 2.5 appends "(2.50)". The 1e-6 nudge
                    ' keeps values such as 0.02*100 from flooring to 1.
                    If Xt_Bar(I) * 100.0# - Int((Xt_Bar(I) + 0.000001#) * 100.0#) > 0.00999 Then
                        Header(Airfoil) = Header(Airfoil) & "(" & FormatNumber(Xt_Bar(I) * 100.0#, 2) & ")"
                    Else
                        Header(Airfoil) = Header(Airfoil) & FormatNumber(Xt_Bar(I) * 100.0#, 0)
                    End If
                    If Yt_Bar(I) * 10.0# - Int((Yt_Bar(I) + 0.000001#) * 10.0#) > 0.00999 Then
                        Header(Airfoil) = Header(Airfoil) & "(" & FormatNumber(Yt_Bar(I) * 10.0#, 2) & ")"
                    Else
                        Header(Airfoil) = Header(Airfoil) & FormatNumber(Yt_Bar(I) * 10.0#, 0)
                    End If
                End If
                I = I + 1
            Loop Until I > 3
        Else
            I = 1
            Do
                If Cl_Local(I) <> 0.0# Then
                    ' Whole tenths print as Cl*10 and other or negative values print with three
                    ' decimals; e.g. Cl 0.4 with a 1 gives "(Cl=4 a=1.00)", and Cl 0.45 gives
                    ' "(Cl=0.450 a=...)".
                    If Cl_Local(I) * 10.0# - Int((Cl_Local(I) + 0.0001) * 10.0#) > 0.00999 Or Cl_Local(I) < 0.0# Then
                        Header(Airfoil) = Header(Airfoil) & "(Cl=" & FormatNumber(Cl_Local(I), 3)
                    Else
                        Header(Airfoil) = Header(Airfoil) & "(Cl=" & FormatNumber(Cl_Local(I) * 10.0#, 0)
                    End If
                    Header(Airfoil) = Header(Airfoil) & " a=" & FormatNumber(A_Local(I), 2) & ")"
                End If
                I = I + 1
            Loop Until I > 3
            I = 1
            Do
                ' Nudges a away from 0 and 1 because the formulas below take Log(a) and Log(1-a)
                ' and divide by 1-a.
                If A_Local(I) = 0.0# Then A_Local(I) = 0.000000000001
                If A_Local(I) = 1.0# Then A_Local(I) = 0.999999999999
                I = I + 1
            Loop Until I > 3
            I = 1
            Do
                ' X1_Bar and X2_Bar are the constant and linear terms that make each six-digit
                ' line zero at both x = 0 and x = 1. Substituting either end into the sum below
                ' cancels to zero, which keeps the leading and trailing edges in place.
                X1_Bar(I) = -(A_Local(I) ^ 2.0# * (0.5 * Math.Log(A_Local(I)) - 0.25) + 0.25) / (1.0# - A_Local(I))
                X2_Bar(I) = (0.5 * (1.0# - A_Local(I)) ^ 2.0# * Math.Log(1.0# - A_Local(I)) - 0.25 * (1.0# - A_Local(I)) ^ 2.0#) / (1.0# - A_Local(I)) + X1_Bar(I)
                I = I + 1
            Loop Until I > 3
        End If

        ' Covers camber stations 2 to Trailing_Edge_Index-1. Station 1 of Xc4/Yc4 is never
        ' assigned and stays at (0, 0), while the last station keeps the section's own camber
        ' height.
        Bottom_Index = Int((Foil_Data_Count(Airfoil) - 1) / 2.0#)
        Top_Index = 2
        For nP = CInt(2.0# + (Foil_Data_Count(Airfoil) - 1) / 2.0#) To Foil_Data_Count(Airfoil) - 1
            Xt = Xc_Mod(Top_Index, Airfoil)
            Xc4(Top_Index) = Xc_Mod(Top_Index, Airfoil)
            ' Checked keeps the section's camber and adds the lines to it; unchecked replaces it
            ' with the lines alone (header prefixed "Profile"). Thickness is applied in both
            ' cases.
            If Airfoil_Thickness.Checked Then
                Yc4(Top_Index) = Yc_Mod(Top_Index, Airfoil)
            Else : Yc4(Top_Index) = 0.0#
            End If
            If FourDigit.Checked Then
                For I = 1 To 3
                    ' Two parabolas meeting at the position with zero slope and peak equal to the
                    ' height. For a height of 0.02 at position 0.4, x = 0.4 gives
                    ' 0.02*(0.32-0.16)/0.16 = 0.02, and x = 1 gives 0.
                    If Xc_Mod(Top_Index, Airfoil) < Yt_Bar(I) Then
                        Yc4(Top_Index) = Yc4(Top_Index) + Xt_Bar(I) * (2.0# * Yt_Bar(I) * Xc_Mod(Top_Index, Airfoil) - Xc_Mod(Top_Index, Airfoil) ^ 2.0#) / Yt_Bar(I) ^ 2.0#
                    Else : Yc4(Top_Index) = Yc4(Top_Index) + Xt_Bar(I) * (1.0# - 2.0# * Yt_Bar(I) + 2.0# * Yt_Bar(I) * Xc_Mod(Top_Index, Airfoil) - Xc_Mod(Top_Index, Airfoil) ^ 2.0#) / (1.0# - Yt_Bar(I)) ^ 2.0#
                    End If
                Next I
            Else
                For I = 1 To 3
                    ' Clamped so Log does not see zero when a station sits exactly at x = a.
                    Ztc = Math.Abs(A_Local(I) - Xt)
                    If Ztc < 0.0000001 Then Ztc = 0.0000001
                    Yc4(Top_Index) = Yc4(Top_Index) + Cl_Local(I) * ((0.5 * (A_Local(I) - Xt) ^ 2.0# * Math.Log(Ztc) - 0.5 * (1.0# - Xt) ^ 2.0# * Math.Log(1.0# - Xt) + 0.25 * (1.0# - Xt) ^ 2.0# - 0.25 * (A_Local(I) - Xt) ^ 2.0#) / (1.0# - A_Local(I)) - Xt * Math.Log(Xt) + X1_Bar(I) - X2_Bar(I) * Xt) / (2.0# * Pi * (A_Local(I) + 1.0#))
                Next I
            End If
            Bottom_Index = Bottom_Index - 1
            Top_Index = Top_Index + 1
        Next nP
        Yc4(Top_Index) = Yc_Mod(Top_Index, Airfoil) : Xc4(Top_Index) = Xc_Mod(Top_Index, Airfoil)

        Bottom_Index = CInt((Foil_Data_Count(Airfoil) - 1) / 2.0#) : Top_Index = 2
        ' Rebuilds upper point nP and lower point Bottom_Index from the same camber station,
        ' offset by ±Yt_Mod along the normal. Indexes 1, the middle and the last are not
        ' rewritten, so both trailing-edge points and the leading edge keep the positions set by
        ' Prepare_Airfoil.
        For nP = CInt(2.0# + (Foil_Data_Count(Airfoil) - 1) / 2.0#) To Foil_Data_Count(Airfoil) - 1
            ' The result is used as the camber angle, taken from a central difference of the new
            ' camber over the neighbouring stations.
            dZt_dZc_Top = Form1.ATAN3(Yc4(Top_Index + 1) - Yc4(Top_Index - 1), Xc_Mod(Top_Index + 1, Airfoil) - Xc_Mod(Top_Index - 1, Airfoil))
            If ErrorFlag Then Exit Sub
            New_Foil_X(nP) = Xc_Mod(Top_Index, Airfoil) - Yt_Mod(Top_Index, Airfoil) * Math.Sin(dZt_dZc_Top)
            New_Foil_X(Bottom_Index) = Xc_Mod(Top_Index, Airfoil) + Yt_Mod(Top_Index, Airfoil) * Math.Sin(dZt_dZc_Top)
            New_Foil_Y(nP) = Yc4(Top_Index) + Yt_Mod(Top_Index, Airfoil) * Math.Cos(dZt_dZc_Top)
            New_Foil_Y(Bottom_Index) = Yc4(Top_Index) - Yt_Mod(Top_Index, Airfoil) * Math.Cos(dZt_dZc_Top)
            Bottom_Index = Bottom_Index - 1
            Top_Index = Top_Index + 1
        Next nP

        ' The starts use the last interval's height and slope with fixed weights. The loop then
        ' adds each station's height times a kernel times its x-width (a rectangle rule) over
        ' stations 2 to Trailing_Edge_Index-1.
        Bottom_Index = CInt((Foil_Data_Count(Airfoil) - 1) / 2.0#)
        X_Bar_Index = Bottom_Index + 1
        Bottom_M = -0.467 * Yc4(Bottom_Index) + 0.0472 * (Yc4(X_Bar_Index) - Yc4(Bottom_Index)) / (Xc_Mod(X_Bar_Index, Airfoil) - Xc_Mod(Bottom_Index, Airfoil))
        Top_M = 0.964 * Yc4(Bottom_Index) - 0.0954 * (Yc4(X_Bar_Index) - Yc4(Bottom_Index)) / (Xc_Mod(X_Bar_Index, Airfoil) - Xc_Mod(Bottom_Index, Airfoil))
        Pitch_M = 0.0#
        For Top_Index = 2 To Bottom_Index
            Xcp1 = 1.0# / (Pi * (1.0# - Xc_Mod(Top_Index, Airfoil)) * ((Xc_Mod(Top_Index, Airfoil)) * (1.0# - Xc_Mod(Top_Index, Airfoil))) ^ 0.5)
            Xcp2 = (1.0# - 2.0# * Xc_Mod(Top_Index, Airfoil)) / ((Xc_Mod(Top_Index, Airfoil)) * (1.0# - Xc_Mod(Top_Index, Airfoil))) ^ 0.5
            Xcp3 = (1.0# - 2.0# * Xc_Mod(Top_Index, Airfoil)) / (2.0# * Pi * ((Xc_Mod(Top_Index, Airfoil)) * (1.0# - Xc_Mod(Top_Index, Airfoil))) ^ 1.5)
            Top_M = Top_M + Yc4(Top_Index) * Xcp1 * (Xc_Mod(Top_Index, Airfoil) - Xc_Mod(Top_Index - 1, Airfoil))
            Pitch_M = Pitch_M + Yc4(Top_Index) * Xcp2 * (Xc_Mod(Top_Index, Airfoil) - Xc_Mod(Top_Index - 1, Airfoil))
            Bottom_M = Bottom_M + Yc4(Top_Index) * Xcp3 * (Xc_Mod(Top_Index, Airfoil) - Xc_Mod(Top_Index - 1, Airfoil))
        Next Top_Index

        ' Lift is 2π(Bottom_M + Top_M), moment is 2*Pitch_M - π*Top_M/2, and the zero-lift angle
        ' is -Top_M converted from radians to degrees.
        Theodorsen.Text = "'Ideal' Lift Coefficient: " & FormatNumber(2.0# * Pi * (Bottom_M + Top_M), 3) & "      'Ideal' Pitch Moment: " & FormatNumber(2.0# * Pitch_M - Pi * Top_M / 2.0#, 3) & "      Angle of Zero Lift: " & FormatNumber(-Top_M * 180.0# / Pi, 3)

        If Not Airfoil_Thickness.Checked Then Header(Airfoil) = "Profile " & Header(Airfoil)
        Name_Label.Text = Header(Airfoil)
        ' Airfoil_Draw must run before the camber line is drawn because it sets Scale_Factor,
        ' Center_X and Center_Y used below.
        Call Airfoil_Draw(myBufferedGraphics)

        TempX = Xc4(1) - 0.5
        TempY = Yc4(1)
        X0bW = CInt((TempX * Scale_Factor) + Center_X)
        Y0bW = -(CInt((TempY * Scale_Factor) - Center_Y))
        ' Draws the new camber line from station 1 to the last station, Trailing_Edge_Index.
        For nP = 2 To 1 + (Foil_Data_Count(Airfoil) - 1) / 2.0#
            TempX = Xc4(nP) - 0.5
            TempY = Yc4(nP)
            X0tW = CInt((TempX * Scale_Factor) + Center_X)
            Y0tW = -(CInt((TempY * Scale_Factor) - Center_Y))
            myBufferedGraphics.Graphics.DrawLine(myPen, X0bW, Y0bW, X0tW, Y0tW)
            X0bW = X0tW
            Y0bW = Y0tW
        Next nP

        'RENDER
        myBufferedGraphics.Render(Screen_Graphics)

        Dim myBitmap As Bitmap

        ' The bitmap copy sent to the clipboard is what mnuHelp_Click restores into Big_Picture.
        myBitmap = New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
        My.Computer.Clipboard.Clear()
        Using thegraphics As Graphics = Graphics.FromImage(myBitmap)
            myBufferedGraphics.Render(thegraphics)
            My.Computer.Clipboard.SetImage(myBitmap)
        End Using
        myBitmap.Dispose()


        myPen.Dispose()
        myBrush.Dispose()
        myBufferedGraphics.Dispose()
        Screen_Graphics.Dispose()

        Exit Sub

ErrorHandler:
        Call Form1.SaveAllParametersOnError("frmMeanMod.Calculate")
    End Sub

    ''' <summary>
    ''' Draws the rebuilt outline and a line joining each lower point to its paired upper point. The
    ''' buffer is reached late-bound through its Graphics property.
    ''' </summary>
    Private Sub Airfoil_Draw(ByRef drawingBuffer As Object)
        Dim TempX, TempY As Double
        Dim X0, X1, Y0, Y1, nP, nP_Back As Integer
        Dim myPen As Pen = New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)

        On Error GoTo Error_Handler

        ' Maps chord units to pixels: x' = (x-0.5)*Scale + Center_X and y' = Center_Y - y*Scale,
        ' with y flipped so up is positive. For a 800x400 picture, (0.5, 0.05) lands at (400,
        ' 262).
        Scale_Factor = CInt(Form1.Big_Picture.Width * 0.95#)
        Center_X = CInt(Form1.Big_Picture.Width / 2.0#)
        Center_Y = CInt(3.0# * Form1.Big_Picture.Height / 4.0#)
        TempX = New_Foil_X(1) - 0.5
        TempY = New_Foil_Y(1)
        X0 = CInt((TempX * Scale_Factor) + Center_X)
        Y0 = -(CInt((TempY * Scale_Factor) - Center_Y))
        For nP = 2 To Foil_Data_Count(Airfoil)
            TempX = New_Foil_X(nP) - 0.5
            TempY = New_Foil_Y(nP)
            X1 = CInt((TempX * Scale_Factor) + Center_X)
            Y1 = -(CInt((TempY * Scale_Factor) - Center_Y))
            drawingBuffer.Graphics.DrawLine(myPen, X0, Y0, X1, Y1)
            X0 = X1
            Y0 = Y1
        Next nP

        ' The pairs are lower point nP (2 onward) with upper point Foil_Data_Count+1-nP, matching
        ' the mirror layout of New_Foil_X/Y.
        nP_Back = Foil_Data_Count(Airfoil) - 1
        For nP = 2 To CInt((Foil_Data_Count(Airfoil) - 1) / 2.0#)
            TempX = New_Foil_X(nP_Back) - 0.5
            TempY = New_Foil_Y(nP_Back)
            X0 = CInt((TempX * Scale_Factor) + Center_X)
            Y0 = -(CInt((TempY * Scale_Factor) - Center_Y))
            TempX = New_Foil_X(nP) - 0.5
            TempY = New_Foil_Y(nP)
            X1 = CInt((TempX * Scale_Factor) + Center_X)
            Y1 = -(CInt((TempY * Scale_Factor) - Center_Y))
            drawingBuffer.Graphics.DrawLine(myPen, X0, Y0, X1, Y1)
            nP_Back = nP_Back - 1
        Next nP

        myPen.Dispose()

Error_Handler:

    End Sub

    ''' <summary>
    ''' Converts a 0..1 chord position to the spline parameter, arccos(2x-1) for the upper surface
    ''' and 2π minus that for the lower. For example, x = 1 gives 0 and x = 0 gives π. On an error
    ''' the result stays 0.
    ''' </summary>
    Private Function X2Theta(ByVal X As Double, ByVal Surface As String) As Double
        On Error GoTo ErrorHandler

        X = 2.0# * X - 1.0#
        ' Both ends are handled separately because the general formula divides by a square root
        ' that is zero there.
        If X = 1.0# Then
            X2Theta = 0.0#
        Else
            If X = -1.0# Then X2Theta = Pi Else X2Theta = Math.Atan(-X / Math.Sqrt(-X * X + 1.0#)) + 2.0# * Math.Atan(1.0#)
        End If
        If Surface = "Bottom" Then
            X2Theta = 2.0# * Pi - X2Theta
        End If

ErrorHandler:
    End Function

    ''' <summary>
    ''' Bar value v maps to (v-1000)/100 for a four-digit height or (v-1000)/1000 for six-digit Cl;
    ''' e.g. 1250 gives 2.50 or 0.250. The preview is then redrawn.
    ''' </summary>
    Private Sub Design_Lift1_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Design_Lift1_Bar.Scroll
        On Error GoTo ErrorHandler

        If FourDigit.Checked Then
            Design_Lift1.Text = FormatNumber((eventArgs.NewValue - 1000) / 100, 2)
            MaxMean(1) = (eventArgs.NewValue - 1000) / 100
        Else
            Design_Lift1.Text = FormatNumber((eventArgs.NewValue - 1000) / 1000, 3)
            Design_Cl(1) = (eventArgs.NewValue - 1000) / 1000
        End If
        Call Calculate()

ErrorHandler:

    End Sub

    ''' <summary>
    ''' A blank or non-numeric entry (including Cancel) fails the Double conversion and jumps to the
    ''' label, leaving everything unchanged. The accepted ranges map the bar to 0..2000; the stored
    ''' value keeps full precision, while the bar is rounded by CInt.
    ''' </summary>
    Private Sub Design_Lift1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Design_Lift1.Click
        On Error GoTo ErrorHandler
        Dim X As Double
        If FourDigit.Checked Then
            X = InputBox("Maximum Displacement")
            If (X >= -10) And (X <= 10) Then
                Design_Lift1_Bar.Value = CInt(X * 100 + 1000)
                Design_Lift1.Text = FormatNumber(X, 2)
                MaxMean(1) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "-10 and 10.")
            End If
        Else
            X = InputBox("Design Lift Coefficient")
            If (X >= -1) And (X <= 1) Then
                Design_Lift1_Bar.Value = CInt(X * 1000 + 1000)
                Design_Lift1.Text = FormatNumber(X, 3)
                Design_Cl(1) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "-1 and 1.")
            End If
        End If

ErrorHandler:

    End Sub

    Private Sub Design_Lift2_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Design_Lift2_Bar.Scroll
        On Error GoTo ErrorHandler
        If FourDigit.Checked Then
            Design_Lift2.Text = FormatNumber((eventArgs.NewValue - 1000) / 100, 2)
            MaxMean(2) = (eventArgs.NewValue - 1000) / 100
        Else
            Design_Lift2.Text = FormatNumber((eventArgs.NewValue - 1000) / 1000, 3)
            Design_Cl(2) = (eventArgs.NewValue - 1000) / 1000
        End If

        Call Calculate()

ErrorHandler:

    End Sub

    Private Sub Design_Lift2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Design_Lift2.Click
        On Error GoTo ErrorHandler
        Dim X As Double

        If FourDigit.Checked Then
            X = InputBox("Maximum Displacement")
            If (X >= -10) And (X <= 10) Then
                Design_Lift2_Bar.Value = CInt(X * 100 + 1000)
                Design_Lift2.Text = FormatNumber(X, 2)
                MaxMean(2) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "-10 and 10.")
            End If
        Else
            X = InputBox("Design Lift Coefficient")
            If (X >= -1) And (X <= 1) Then
                Design_Lift2_Bar.Value = CInt(X * 1000 + 1000)
                Design_Lift2.Text = FormatNumber(X, 3)
                Design_Cl(2) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "-1 and 1.")
            End If
        End If

ErrorHandler:

    End Sub

    Private Sub Design_Lift3_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Design_Lift3_Bar.Scroll
        On Error GoTo ErrorHandler
        If FourDigit.Checked Then
            Design_Lift3.Text = FormatNumber((eventArgs.NewValue - 1000) / 100, 2)
            MaxMean(3) = (eventArgs.NewValue - 1000) / 100
        Else
            Design_Lift3.Text = FormatNumber((eventArgs.NewValue - 1000) / 1000, 3)
            Design_Cl(3) = (eventArgs.NewValue - 1000) / 1000
        End If
        Call Calculate()
ErrorHandler:

    End Sub

    Private Sub Design_Lift3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Design_Lift3.Click
        On Error GoTo ErrorHandler
        Dim X As Double
        If FourDigit.Checked Then
            X = InputBox("Maximum Displacement")
            If (X >= -10) And (X <= 10) Then
                Design_Lift3_Bar.Value = CInt(X * 100 + 1000)
                Design_Lift3.Text = FormatNumber(X, 2)
                MaxMean(3) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "-10 and 10.")
            End If
        Else
            X = InputBox("Design Lift Coefficient")
            If (X >= -1) And (X <= 1) Then
                Design_Lift3_Bar.Value = CInt(X * 1000 + 1000)
                Design_Lift3.Text = FormatNumber(X, 3)
                Design_Cl(3) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "-1 and 1.")
            End If
        End If

ErrorHandler:

    End Sub

    ''' <summary>
    ''' Four-digit bars give the position in percent directly; six-digit bars give a as v/100, e.g.
    ''' 80 gives 0.80.
    ''' </summary>
    Private Sub MeanLine1_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MeanLine1_Bar.Scroll
        On Error GoTo ErrorHandler
        If FourDigit.Checked Then
            MeanLine1.Text = FormatNumber(CStr(eventArgs.NewValue), 0)
            MaxMeanPosition(1) = eventArgs.NewValue
        Else
            MeanLine1.Text = FormatNumber(CStr(eventArgs.NewValue / 100), 2)
            MeanLine(1) = eventArgs.NewValue / 100
        End If
        Call Calculate()

ErrorHandler:

    End Sub

    ''' <summary>
    ''' Four-digit accepts 0..100 and six-digit accepts 0..1; a bad entry ends silently at the
    ''' label. The label shows a rounded value, but the exact value is used; e.g. 37.6 shows "38".
    ''' </summary>
    Private Sub MeanLine1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine1.Click
        On Error GoTo ErrorHandler

        Dim X As Double
        If FourDigit.Checked Then
            X = InputBox("Chordwide Postion Of Maximum")
            If (X >= 0) And (X <= 100) Then
                MeanLine1.Text = FormatNumber(CStr(X), 0)
                MeanLine1_Bar.Value = CInt(X)
                MaxMeanPosition(1) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "0 and 100.")
            End If
        Else
            X = InputBox("Mean Line Designation")
            If (X >= 0) And (X <= 1) Then
                MeanLine1.Text = FormatNumber(CStr(X), 2)
                MeanLine1_Bar.Value = CInt(X * 100)
                MeanLine(1) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "0 and 1.")
            End If
        End If

ErrorHandler:

    End Sub

    Private Sub MeanLine2_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MeanLine2_Bar.Scroll
        On Error GoTo ErrorHandler
        If FourDigit.Checked Then
            MeanLine2.Text = FormatNumber(CStr(eventArgs.NewValue), 0)
            MaxMeanPosition(2) = eventArgs.NewValue
        Else
            MeanLine2.Text = FormatNumber(CStr(eventArgs.NewValue / 100), 2)
            MeanLine(2) = eventArgs.NewValue / 100
        End If
        Call Calculate()

ErrorHandler:

    End Sub

    Private Sub MeanLine2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine2.Click
        On Error GoTo ErrorHandler
        Dim X As Double

        If FourDigit.Checked Then
            X = InputBox("Chordwide Postion Of Maximum")
            If (X >= 0) And (X <= 100) Then
                MeanLine2.Text = FormatNumber(CStr(X), 0)
                MeanLine2_Bar.Value = CInt(X)
                MaxMeanPosition(2) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "0 and 100.")
            End If
        Else
            X = InputBox("Mean Line Designation")
            If (X >= 0) And (X <= 1) Then
                MeanLine2.Text = FormatNumber(CStr(X), 2)
                MeanLine2_Bar.Value = CInt(X * 100)
                MeanLine(2) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "0 and 1.")
            End If
        End If

ErrorHandler:

    End Sub

    Private Sub MeanLine3_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MeanLine3_Bar.Scroll
        On Error GoTo ErrorHandler
        If FourDigit.Checked Then
            MeanLine3.Text = FormatNumber(CStr(eventArgs.NewValue), 0)
            MaxMeanPosition(3) = eventArgs.NewValue
        Else
            MeanLine3.Text = FormatNumber(CStr(eventArgs.NewValue / 100), 2)
            MeanLine(3) = eventArgs.NewValue / 100
        End If
        Call Calculate()
ErrorHandler:

    End Sub

    Private Sub MeanLine3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine3.Click
        On Error GoTo ErrorHandler
        Dim X As Double

        If FourDigit.Checked Then
            X = InputBox("Chordwide Postion Of Maximum")
            If (X >= 0) And (X <= 100) Then
                MeanLine3.Text = FormatNumber(CStr(X), 0)
                MeanLine3_Bar.Value = CInt(X)
                MaxMeanPosition(3) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "0 and 100.")
            End If
        Else
            X = InputBox("Mean Line Designation")
            If (X >= 0) And (X <= 1) Then
                MeanLine3.Text = FormatNumber(CStr(X), 2)
                MeanLine3_Bar.Value = CInt(X * 100)
                MeanLine(3) = X
                Call Calculate()
            Else
                MsgBox("The allowable range is between" & vbCrLf & "0 and 1.")
            End If
        End If

ErrorHandler:

    End Sub

    ''' <summary>
    ''' Loads the six-digit values from the store and parks the current four-digit values there, so
    ''' switching back restores them. Only the active mode's values shape the preview.
    ''' </summary>
    Private Sub SixDigit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SixDigit.Click
        On Error GoTo ErrorHandler
        Dim I As Integer
        Six_Digit_Mod(Airfoil) = True
        Frame5.Text = "Design Lift Coefficient"
        Frame6.Text = "Mean Line Designation"
        I = 1
        Do
            Design_Cl(I) = Design_Cl_Mod(I, Airfoil)
            MeanLine(I) = MeanLine_Mod(I, Airfoil)
            MaxMean_Mod(I, Airfoil) = MaxMean(I)
            MaxMeanPosition_Mod(I, Airfoil) = MaxMeanPosition(I)
            I = I + 1
        Loop Until I > 3
        Design_Lift1_Bar.Value = CInt(Design_Cl(1) * 1000.0# + 1000.0#)
        Design_Lift2_Bar.Value = CInt(Design_Cl(2) * 1000.0# + 1000.0#)
        Design_Lift3_Bar.Value = CInt(Design_Cl(3) * 1000.0# + 1000.0#)
        Design_Lift1.Text = FormatNumber(Design_Cl_Mod(1, Airfoil), 3)
        Design_Lift2.Text = FormatNumber(Design_Cl_Mod(2, Airfoil), 3)
        Design_Lift3.Text = FormatNumber(Design_Cl_Mod(3, Airfoil), 3)
        MeanLine1_Bar.Value = CInt(MeanLine(1) * 100.0#)
        MeanLine2_Bar.Value = CInt(MeanLine(2) * 100.0#)
        MeanLine3_Bar.Value = CInt(MeanLine(3) * 100.0#)
        MeanLine1.Text = FormatNumber(MeanLine_Mod(1, Airfoil), 2)
        MeanLine2.Text = FormatNumber(MeanLine_Mod(2, Airfoil), 2)
        MeanLine3.Text = FormatNumber(MeanLine_Mod(3, Airfoil), 2)
        Call Calculate()
        If ErrorFlag Then
            TerminateOnError()
            Exit Sub
        End If

ErrorHandler:
    End Sub

    ''' <summary>
    ''' Mirror of SixDigit_Click: parks the six-digit values and loads the stored four-digit ones
    ''' before redrawing.
    ''' </summary>
    Private Sub FourDigit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FourDigit.Click
        On Error GoTo ErrorHandler

        Dim I As Integer
        Six_Digit_Mod(Airfoil) = False
        Frame5.Text = "Maximum Displacement"
        Frame6.Text = "Chordwide Postion Of Maximum"
        For I = 1 To 3
            Design_Cl_Mod(I, Airfoil) = Design_Cl(I)
            MeanLine_Mod(I, Airfoil) = MeanLine(I)
            MaxMean(I) = MaxMean_Mod(I, Airfoil)
            MaxMeanPosition(I) = MaxMeanPosition_Mod(I, Airfoil)
        Next
        Design_Lift1_Bar.Value = CInt(MaxMean(1) * 100.0# + 1000.0#)
        Design_Lift2_Bar.Value = CInt(MaxMean(2) * 100.0# + 1000.0#)
        Design_Lift3_Bar.Value = CInt(MaxMean(3) * 100.0# + 1000.0#)
        Design_Lift1.Text = FormatNumber(MaxMean_Mod(1, Airfoil), 2)
        Design_Lift2.Text = FormatNumber(MaxMean_Mod(2, Airfoil), 2)
        Design_Lift3.Text = FormatNumber(MaxMean_Mod(3, Airfoil), 2)
        MeanLine1_Bar.Value = CInt(MaxMeanPosition(1))
        MeanLine2_Bar.Value = CInt(MaxMeanPosition(2))
        MeanLine3_Bar.Value = CInt(MaxMeanPosition(3))
        MeanLine1.Text = FormatNumber(MaxMeanPosition_Mod(1, Airfoil), 0)
        MeanLine2.Text = FormatNumber(MaxMeanPosition_Mod(2, Airfoil), 0)
        MeanLine3.Text = FormatNumber(MaxMeanPosition_Mod(3, Airfoil), 0)
        Call Calculate()
        If ErrorFlag Then
            TerminateOnError()
            Exit Sub
        End If

ErrorHandler:
    End Sub

    ''' <summary>
    ''' Only redraws; Calculate reads no value from this control.
    ''' </summary>
    Private Sub Thickness_Distribution_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Thickness_Distribution.Click
        Call Calculate()
    End Sub

    Private Sub Airfoil_Thickness_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Thickness.Click
        Call Calculate()
    End Sub

    ''' <summary>
    ''' OK stores both modes' working values. It converts the preview back to section units with x =
    ''' (x-0.5)*chord and y = (y + shift)*chord, e.g. 0.75 with chord 2 gives 0.5. Mod_Creation_Flag
    ''' stays set, so the next opening reuses this decomposition.
    ''' </summary>
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click

        Dim I As Integer

        Recalculation_Flag = True
        For I = 1 To 3
            Design_Cl_Mod(I, Airfoil) = Design_Cl(I)
            MeanLine_Mod(I, Airfoil) = MeanLine(I)
            MaxMean_Mod(I, Airfoil) = MaxMean(I)
            MaxMeanPosition_Mod(I, Airfoil) = MaxMeanPosition(I)
        Next
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = (New_Foil_X(I) - 0.5) * Chord(Airfoil)
            Air_Foil_Data_Y(I, Airfoil) = (New_Foil_Y(I) + LeadingEdgeDisplacement_Y) * Chord(Airfoil)
        Next I

        Form1.mnuShowAirfoilPoints.Checked = ShowPoints
        Close()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Dim I As Integer

        ' Clearing Mod_Creation_Flag makes the next opening decompose the restored section afresh.
        Recalculation_Flag = False
        Mod_Creation_Flag(Airfoil) = False

        Form1.mnuShowAirfoilPoints.Checked = ShowPoints
        Call BlankDisplay()
        ' The count is restored before the copy loop so the loop copies exactly the saved points,
        ' even if load resampled to 91.
        Foil_Data_Count(Airfoil) = Foil_Data_Count_Save
        Header(Airfoil) = Header_Save
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X_Save(I)
            Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y_Save(I)
        Next I

        Close()
    End Sub

    ''' <summary>
    ''' Same restore as Cancel, plus a message and clearing ErrorFlag so later routines do not see a
    ''' stale failure; BlankDisplay is not called here.
    ''' </summary>
    Private Sub TerminateOnError()
        MsgBox("This error is generally received when there are too many" & vbCrLf & "coordinate points or they are too closely spaced.")
        ErrorFlag = False
        Recalculation_Flag = False
        Mod_Creation_Flag(Airfoil) = False
        Form1.mnuShowAirfoilPoints.Checked = ShowPoints

        Dim I As Integer
        Foil_Data_Count(Airfoil) = Foil_Data_Count_Save
        Header(Airfoil) = Header_Save
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X_Save(I)
            Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y_Save(I)
        Next I

        Close()
    End Sub

    ''' <summary>
    ''' Builds a clamped spline through the section in section units, parameterized 0..π along the
    ''' upper surface and π..2π along the lower. Calculate_Surface samples it.
    ''' </summary>
    Private Sub Calculate_Spline_Coefficients()
        On Error GoTo ErrorHandler

        Dim I As Integer, dX As Double, Theta As Double, M1 As Double, MN As Double

        ErrorFlag = False
        Spline_Count = 0
        ' Walks from the last point to the first so the knot parameter rises, matching the order
        ' used in Prepare_Airfoil.
        For I = Foil_Data_Count(Airfoil) To 1 Step -1 'Note: In the original data X is between 0 -> 1 while Y points
            'go from the trailing edge to the leading then to the trailing edge, opposite direction for X use
            'the frame traling edge is (0,0) with the top positive and the bottom surface negative
            Theta = 0.5 + Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) 'Remove the chord scaling and shift the airfoil
            ' Points outside 0..1 of chord are skipped.
            If Theta >= 0.0# And Theta <= 1.0# Then
                dX = (Air_Foil_Data_X(I, Airfoil) - Air_Foil_Data_X(I - 1, Airfoil)) / Chord(Airfoil)
                ' On the front half, a point closer than 0.0025 chord in x to its previous
                ' neighbour is dropped, thinning crowded leading-edge points; aft points are
                ' always kept.
                If Math.Abs(dX) > 0.0025 Or Theta > 0.5 Then
                    Spline_Count = Spline_Count + 1
                    Theta = 2.0# * Theta - 1.0# 'Put Theta into the domain of -1 -> 1 as required for the
                    '  X = rotation around a chord rotation to Theta transform
                    If Theta = 1.0# Then Spline_X(Spline_Count) = 0.0#
                    If Theta = -1.0# Then Spline_X(Spline_Count) = Pi
                    If (Theta <> -1.0#) And (Theta <> 1.0#) Then Spline_X(Spline_Count) = Math.Atan(-Theta / Math.Sqrt(-Theta * Theta + 1.0#)) + 2.0# * Math.Atan(1.0#)
                    ' A point whose x is below its predecessor's lies on the part of the data
                    ' running toward the front, and is moved to π..2π.
                    If Air_Foil_Data_X(I, Airfoil) < Air_Foil_Data_X(I - 1, Airfoil) Then
                        Spline_X(Spline_Count) = 2.0# * Pi - Spline_X(Spline_Count)
                    End If
                    Spline_Y(Spline_Count) = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)
                End If
            End If
        Next I 'Last point has not been taken into cosideration yet
        ' Point 1 is appended at 2π unless the walk already ended on its height. A last knot left
        ' at 0 is moved to 2π so the parameter keeps rising.
        If Spline_Y(Spline_Count) <> Air_Foil_Data_Y(1, Airfoil) / Chord(Airfoil) Then
            Spline_Count = Spline_Count + 1
            Spline_Y(Spline_Count) = Air_Foil_Data_Y(1, Airfoil) / Chord(Airfoil)
            Spline_X(Spline_Count) = 2.0# * Pi
        End If
        If Spline_X(Spline_Count) = 0.0# Then Spline_X(Spline_Count) = 2.0# * Pi
        ' End slopes are one-sided differences of the first two and last two knots, passed to
        ' Form1's clamped fit.
        M1 = (Spline_Y(2) - Spline_Y(1)) / (Spline_X(2) - Spline_X(1)) 'Calculate end slopes
        MN = (Spline_Y(Spline_Count) - Spline_Y(Spline_Count - 1)) / (Spline_X(Spline_Count) - Spline_X(Spline_Count - 1))
        Form1.Clamped_Spline_Coefficients(Spline_Count, M1, MN)

        If ErrorFlag = True Then
            MsgBox("There is an error in the calculation of spline coefficients." _
            & vbCrLf & "Execution terminating.")
            Exit Sub
        End If

        Exit Sub

ErrorHandler:
        Call Form1.SaveAllParametersOnError("frmCoordinateSpacing.Calculate_Spline_Coefficients")
    End Sub

    ''' <summary>
    ''' Replaces the section with Add_New_Points points. Cosine spacing is used where x &lt;
    ''' -0.2*chord (normalized x below 0.3); equal x spacing is used from there to each trailing
    ''' edge. Heights come from the spline.
    ''' </summary>
    Private Sub Calculate_Surface()
        On Error GoTo ErrorHandler

        Dim Spacing As Double, Theta As Double, I As Integer, X_Theta As Double, Begin_Open_Vent_Index As Integer

        ' Both trailing-edge endpoints are copied unchanged from the current data.
        Add_New_X(1) = Air_Foil_Data_X(1, Airfoil)
        Add_New_Y(1) = Air_Foil_Data_Y(1, Airfoil)
        Add_New_X(Add_New_Points) = Air_Foil_Data_X(Foil_Data_Count(Airfoil), Airfoil)
        Add_New_Y(Add_New_Points) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil)

        ' Fills indexes Add_New_Points-1 down to 2 at equal steps in the parameter. x =
        ' chord*cos(θ)/2 bunches points near both ends of the chord.
        Spacing = Degree * 360.0# / (Add_New_Points - 1)
        Theta = 0.0#
        For I = Add_New_Points - 1 To 2 Step -1
            Theta = Theta + Spacing
            Add_New_X(I) = Chord(Airfoil) * (0.5 * (1.0# + Math.Cos(Theta)) - 0.5)
            'Interpolate the y coordinate between the two nearest original data points so that lift will remain more constant
            Add_New_Y(I) = Form1.Spline_Fit(Spline_Count, Theta) * Chord(Airfoil)
        Next I

        ' Finds, from the upper trailing edge inward, the first index forward of -0.2*chord. The
        ' points between it and the trailing edge are then respaced evenly in x.
        I = Add_New_Points
        Do While Add_New_X(I) >= -0.2 * Chord(Airfoil) 'Find the beginning of the open vents
            I = I - 1
        Loop

        Begin_Open_Vent_Index = I + 1
        Spacing = (Add_New_X(Add_New_Points) - Add_New_X(Begin_Open_Vent_Index)) / (Add_New_Points - Begin_Open_Vent_Index)
        'The open vent xc coordinates will be spaced equally based on the trailing edge, begin_open_vent_index points
        'and the number of new points being requested.
        For I = Add_New_Points - 1 To Begin_Open_Vent_Index + 1 Step -1
            ' Each respaced x has its parameter recomputed with the upper-surface arccos, so its
            ' height comes from the matching part of the spline.
            Add_New_X(I) = Add_New_X(I + 1) - Spacing
            X_Theta = 0.5 + Add_New_X(I) / Chord(Airfoil)
            X_Theta = 2.0# * X_Theta - 1.0# 'Re-scale for the calculation
            If X_Theta >= 1.0# Then
                Theta = 0.0#
            ElseIf X_Theta <= -1.0# Then
                Theta = Pi
            Else
                Theta = Math.Atan(-X_Theta / Math.Sqrt(-X_Theta * X_Theta + 1.0#)) + 2.0# * Math.Atan(1.0#)
            End If
            'Interpolate the y coordinate between the two nearest original data points so that lift will remain more constant
            Add_New_Y(I) = Form1.Spline_Fit(Spline_Count, Theta) * Chord(Airfoil)
        Next I

        ' Same respacing for the lower side, working forward from index 1 to the last index still
        ' aft of -0.2*chord.
        I = 1
        Do While Add_New_X(I) >= -0.2 * Chord(Airfoil) 'Find the beginning of the open vents
            I = I + 1
        Loop
        Begin_Open_Vent_Index = I - 1 'The open vent xc coordinates will be spaced Equally based on the leading edge (0,0),
        'beginning_open_ vent_index points
        'and the number of new points being requested.
        Spacing = (Add_New_X(1) - Add_New_X(Begin_Open_Vent_Index)) / (Begin_Open_Vent_Index - 1)
        For I = 2 To Begin_Open_Vent_Index - 1
            Add_New_X(I) = Add_New_X(I - 1) - Spacing

            X_Theta = 0.5 + Add_New_X(I) / Chord(Airfoil)
            X_Theta = 2.0# * X_Theta - 1.0# 'Re-scale for the calculation

            If X_Theta >= 1.0# Then
                Theta = 0.0#
            ElseIf X_Theta <= -1.0# Then
                Theta = Pi
            Else
                Theta = Math.Atan(-X_Theta / Math.Sqrt(-X_Theta * X_Theta + 1.0#)) + 2.0# * Math.Atan(1.0#)
            End If
            ' Lower-surface points use 2π minus the arccos value, matching the parameter range the
            ' spline was built on.
            Theta = 2.0# * Pi - Theta  'Lower surface coordinates are 0 < theta < -180
            'Interpolate the y coordinate between the two nearest original data points so that lift will remain more constant
            Add_New_Y(I) = Form1.Spline_Fit(Spline_Count, Theta) * Chord(Airfoil)
        Next I
        ' Overwrites the section's coordinate arrays; load sets the count to the new point total
        ' afterward.
        For I = 1 To Add_New_Points
            Air_Foil_Data_X(I, Airfoil) = Add_New_X(I)
            Air_Foil_Data_Y(I, Airfoil) = Add_New_Y(I)
        Next I

        Exit Sub

ErrorHandler:
        Call Form1.SaveAllParametersOnError("frmCoordinateSpacing.Calculate_Surface")
    End Sub
End Class
