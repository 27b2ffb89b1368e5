''' <summary>
''' Lets the user set the range and number of angles of attack to compute, and shows them over plots
''' of the current results. Min_Select and Max_Select decide whether Angle_Change_Bar and
''' Angle_Display edit the lower endpoint Angle(0) or the upper endpoint Angle(New_Num_Alpha). Every
''' edit keeps both endpoints and refills the points between them at even spacing. Edits touch only
''' Angle, the working last index New_Num_Alpha and, when the count changes, the Reynolds and
''' Free_Stream rows; Num_Alpha and Alpha change only when UpdateCalcs commits them and closes the
''' form. Each change calls Me.Refresh, so the Picture1 paint handler re-syncs the slider and
''' redraws through GraphAlpha.
''' </summary>
Friend Class frmAngleOfAttackAdjustment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the clipboard image into Form1.Big_Picture, then passes HelpAoARange.htm in the Help
    ''' folder under Current_Directory to ShellExecute. strNull is never assigned, so Nothing goes
    ''' in as both the operation and the parameters.
    ''' </summary>
    Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click

        ' Show HTML help file.

        Dim strNull As String

        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage()

        ' Show the help file.
        ShellExecute(0, strNull, "HelpAoARange.htm", strNull, Current_Directory & "Help\", 1)

    End Sub

    ''' <summary>
    ''' Despite its name this runs on every paint of Picture1, so each Me.Refresh after an edit
    ''' lands here. It moves the slider to whichever endpoint is selected before GraphAlpha redraws
    ''' the plot.
    ''' </summary>
    Private Sub frmAngleOfAttackAdjustment_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint

        Dim e As System.Windows.Forms.PaintEventArgs = eventArgs

        If Min_Select.Checked Then
            ' The slider works in hundredths of a degree offset by 800: an angle of -8 gives 0, 22
            ' gives 3000 and 2.5 gives 1050.
            Angle_Change_Bar.Value = 800 + 100 * Angle(0)
            Angle_Display.Text = FormatNumber(Angle(0), 2)
        Else
            Angle_Change_Bar.Value = 800 + 100 * Angle(New_Num_Alpha)
            Angle_Display.Text = FormatNumber(Angle(New_Num_Alpha), 2)
        End If

        GraphAlpha(e)
    End Sub

    Private Sub Max_Select_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Max_Select.CheckedChanged
        ' Any error jumps to the label at the end and is dropped, leaving the slider and label as
        ' they were; the success path falls through to the same label.
        On Error GoTo ErrHandler

        ' CheckedChanged fires when this button is unchecked as well as when it is checked, and
        ' either way it shows the upper endpoint.
        Angle_Change_Bar.Value = 800 + 100 * Angle(New_Num_Alpha)
        Angle_Display.Text = FormatNumber(Angle(New_Num_Alpha), 2)

ErrHandler:

    End Sub

    Private Sub Min_Select_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Min_Select.CheckedChanged
        On Error GoTo ErrHandler

        Angle_Change_Bar.Value = 800 + 100 * Angle(0)
        Angle_Display.Text = FormatNumber(Angle(0), 2)

ErrHandler:

    End Sub

    ''' <summary>
    ''' The bar value is the last index New_Num_Alpha, so the count shown is one more than the
    ''' value.
    ''' </summary>
    Private Sub Number_Change_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Number_Change_Bar.Scroll

        On Error GoTo ErrHandler

        Dim alpha, i_Renamed, j_Renamed As Integer
        Dim alpha_Upper, alpha_Lower, Reynolds_Upper, Reynolds_Lower, M_Upper, M_Lower As Double



        ' Load new upper and lower values.
        ' This allows new angles to be scaled
        ' from the new previous values to
        ' the new bounds.

        alpha_Upper = Angle(New_Num_Alpha)
        alpha_Lower = Angle(0)
        Reynolds_Upper = Reynolds(New_Num_Alpha, 0)
        Reynolds_Lower = Reynolds(0, 0)
        M_Upper = Free_Stream(New_Num_Alpha, 0)
        M_Lower = Free_Stream(0, 0)

        ' The endpoints were read above while New_Num_Alpha still pointed at the old upper slot.
        ' Reading them after this line would take the upper values from whatever the new last
        ' index held.
        New_Num_Alpha = eventArgs.NewValue

        Num_Alpha_Display.Text = FormatNumber(New_Num_Alpha + 1, 0)

        ' Adjust the parameter array values

        For alpha = 1 To New_Num_Alpha - 1
            ' Refills the interior at even steps, each built from the entry before it. Example:
            ' lower -8, upper 22 and New_Num_Alpha 10 give a step of 3, so -8, -5, ..., 19, and 22
            ' is written into index 10 below.
            Angle(alpha) = Angle(alpha - 1) + ((alpha_Upper - alpha_Lower) / New_Num_Alpha)
            For j_Renamed = 0 To 2
                ' All three columns of a row get the same value, built from column 0 of the row
                ' before, so the columns end up equal.
                Reynolds(alpha, j_Renamed) = Reynolds(alpha - 1, 0) + ((Reynolds_Upper - Reynolds_Lower) / New_Num_Alpha)
                Free_Stream(alpha, j_Renamed) = Free_Stream(alpha - 1, 0) + ((M_Upper - M_Lower) / New_Num_Alpha)
            Next j_Renamed
        Next alpha

        ' Endpoints are written back last. Angle(0) is already unchanged, but index New_Num_Alpha
        ' is now a different slot that must receive the saved upper values.
        Angle(0) = alpha_Lower
        Angle(New_Num_Alpha) = alpha_Upper

        ' Both endpoint rows are written for every column.
        For j_Renamed = 0 To 2
            Reynolds(New_Num_Alpha, j_Renamed) = Reynolds_Upper
            Reynolds(0, j_Renamed) = Reynolds_Lower
            Free_Stream(New_Num_Alpha, j_Renamed) = M_Upper
            Free_Stream(0, j_Renamed) = M_Lower
        Next j_Renamed

        Recalculation_Flag = True

        Me.Refresh()

ErrHandler:

    End Sub

    ''' <summary>
    ''' Typed alternative to Number_Change_Bar. The InputBox text is converted to Integer on
    ''' assignment, so Cancel (an empty reply) or non-numeric text raises an error. The handler then
    ''' leaves through ErrHandler before any shared value changes.
    ''' </summary>
    Private Sub Num_Alpha_Display_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Num_Alpha_Display.Click

        Dim NewWndSize As Integer
        On Error GoTo ErrHandler

        Dim alpha, i_Renamed, j_Renamed As Integer
        Dim alpha_Upper, alpha_Lower, Reynolds_Upper, Reynolds_Lower, M_Upper, M_Lower As Double

        ' Load new upper and lower values.
        ' This allows new angles to be scaled
        ' from the new previous values to
        ' the new bounds.

        alpha_Upper = Angle(New_Num_Alpha)
        alpha_Lower = Angle(0)
        Reynolds_Upper = Reynolds(New_Num_Alpha, 0)
        Reynolds_Lower = Reynolds(0, 0)
        M_Upper = Free_Stream(New_Num_Alpha, 0)
        M_Lower = Free_Stream(0, 0)

        NewWndSize = InputBox("Number of Calculations")

        ' Counts 9 to 31 are accepted, that is last index 8 to 30. The bar value is set to count
        ' minus one to match how the scroll handler reads it. Setting Value in code does not raise
        ' Scroll, so the refill below repeats the scroll handler's work.
        If NewWndSize >= 9 And NewWndSize <= 31 Then
            Number_Change_Bar.Value = NewWndSize - 1
            Num_Alpha_Display.Text = FormatNumber(NewWndSize, 0)
            New_Num_Alpha = NewWndSize - 1
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "9 and 31.")
            Exit Sub
        End If

        ' Adjust the parameter array values

        For alpha = 1 To New_Num_Alpha - 1
            ' The same even refill as the scroll handler: a count of 13 over -8 to 22 gives 12
            ' steps of 2.5.
            Angle(alpha) = Angle(alpha - 1) + ((alpha_Upper - alpha_Lower) / New_Num_Alpha)
            For j_Renamed = 0 To 2
                Reynolds(alpha, j_Renamed) = Reynolds(alpha - 1, 0) + ((Reynolds_Upper - Reynolds_Lower) / New_Num_Alpha)
                Free_Stream(alpha, j_Renamed) = Free_Stream(alpha - 1, 0) + ((M_Upper - M_Lower) / New_Num_Alpha)
            Next j_Renamed
        Next alpha

        Angle(0) = alpha_Lower
        Angle(New_Num_Alpha) = alpha_Upper

        For j_Renamed = 0 To 2
            Reynolds(New_Num_Alpha, j_Renamed) = Reynolds_Upper
            Reynolds(0, j_Renamed) = Reynolds_Lower
            Free_Stream(New_Num_Alpha, j_Renamed) = M_Upper
            Free_Stream(0, j_Renamed) = M_Lower
        Next j_Renamed

        Recalculation_Flag = True

        ' Repaints the bar so its thumb reflects the value set above.
        Number_Change_Bar.Refresh()

        Me.Refresh()

ErrHandler:

    End Sub

    ''' <summary>
    ''' Restores the default range of -8 to 22 at the current count. Only Angle is reset; Reynolds
    ''' and Free_Stream keep their values. CheckedChanged also fires when the box is cleared, so
    ''' unchecking it resets the range too.
    ''' </summary>
    Private Sub Reset_All_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Reset_All.CheckedChanged
        On Error GoTo ErrHandler

        Dim alpha As Integer

        Angle(0) = -8
        Angle(New_Num_Alpha) = 22

        For alpha = 1 To New_Num_Alpha - 1
            ' Interior points are rebuilt from the new endpoints: 10 intervals give a 3-degree
            ' step.
            Angle(alpha) = Angle(alpha - 1) + ((Angle(New_Num_Alpha) - Angle(0)) / New_Num_Alpha)
        Next alpha

        Recalculation_Flag = True

        ' Selecting Min makes the slider and label show the new lower endpoint. This happens
        ' through Min_Select_CheckedChanged if the selection changes, and through the repaint
        ' otherwise.
        Min_Select.Checked = True

        Me.Refresh()

ErrHandler:

    End Sub

    ''' <summary>
    ''' Dragging edits the selected endpoint. The value is turned back into degrees as (NewValue -
    ''' 800) / 100, so 1000 gives 2.
    ''' </summary>
    Private Sub Angle_Change_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Angle_Change_Bar.Scroll
        On Error GoTo ErrHandler

        Dim alpha As Integer

        If Min_Select.Checked Then
            Angle(0) = (eventArgs.NewValue - 800) / 100
            ' Keeps the range at least 4 degrees wide. With the maximum at 10, dragging the
            ' minimum to 7 stops it at 6, and writing NewValue = 1400 holds the thumb there.
            If Angle(0) > (Angle(New_Num_Alpha) - 4) Then
                Angle(0) = Angle(New_Num_Alpha) - 4
                eventArgs.NewValue = 800 + 100 * Angle(0)
            End If
            Angle_Display.Text = FormatNumber(Angle(0), 2)
        Else
            Angle(New_Num_Alpha) = (eventArgs.NewValue - 800) / 100
            ' The mirror rule for the maximum: it cannot drop below the minimum plus 4.
            If Angle(New_Num_Alpha) < (Angle(0) + 4) Then
                Angle(New_Num_Alpha) = Angle(0) + 4
                eventArgs.NewValue = 800 + 100 * Angle(New_Num_Alpha)
            End If
            Angle_Display.Text = FormatNumber(Angle(New_Num_Alpha), 2)
        End If

        ' Interior angles follow the moved endpoint at even spacing.
        For alpha = 1 To New_Num_Alpha - 1
            Angle(alpha) = Angle(alpha - 1) + ((Angle(New_Num_Alpha) - Angle(0)) / New_Num_Alpha)
        Next alpha

        Recalculation_Flag = True

        Me.Refresh()

ErrHandler:

    End Sub

    ''' <summary>
    ''' Typed entry for the selected endpoint. The reply is converted to Double on assignment, so
    ''' Cancel or non-numeric text raises an error and goes to ErrHandler with nothing changed.
    ''' </summary>
    Private Sub Angle_Display_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Angle_Display.Click
        On Error GoTo ErrHandler

        Dim Change_Bar_Pos, Current_Angle As Double
        Dim alpha As Integer

        If Min_Select.Checked Then
            Current_Angle = InputBox("Minimum Angle of Attack")
            ' Typed values are checked only against fixed bounds, -8 to 18 for the minimum and -4
            ' to 32 for the maximum, and not against the 4-degree gap the slider keeps.
            If Current_Angle >= -8 And Current_Angle <= 18 Then
                Angle_Change_Bar.Value = 800 + 100 * Current_Angle
                Angle(0) = Current_Angle
                Angle_Display.Text = FormatNumber(Angle(0), 2)
            Else
                MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "-8 and 18.")
                Exit Sub
            End If
        Else
            Current_Angle = InputBox("Maximum Angle of Attack")
            If Current_Angle >= -4 And Current_Angle <= 32 Then
                Angle_Change_Bar.Value = 800 + 100 * Current_Angle
                Angle(New_Num_Alpha) = Current_Angle
                Angle_Display.Text = FormatNumber(Angle(New_Num_Alpha), 2)
            Else
                MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "-4 and 32.")
                Exit Sub
            End If
        End If

        ' Forces the bar to repaint now so the thumb shows the typed value.
        Angle_Change_Bar.Update()

        For alpha = 1 To New_Num_Alpha - 1
            Angle(alpha) = Angle(alpha - 1) + ((Angle(New_Num_Alpha) - Angle(0)) / New_Num_Alpha)
        Next alpha

        Recalculation_Flag = True

        Me.Refresh()

ErrHandler:

    End Sub

    ''' <summary>
    ''' Draws on the Picture1 paint surface through Form1's plotting helpers. The x range is picked
    ''' from the angle endpoints and each curve gets its own y scale. Grid lines and one grey marker
    ''' per pending angle are then added.
    ''' </summary>
    Private Sub GraphAlpha(ByRef e As System.Windows.Forms.PaintEventArgs)

        Dim alpha, a, B As Integer
        Dim Up, GridX, Loading_Fraction_Repaint, Grid_Fraction_Repaint, BreakPoint_Fraction, Circulation_Terms, OutputLoop, Min_Value, Max_Value, Upper_Limit, Lower_Limit, Right_Side, Left_Side, Magnitude, k_Renamed, Grid_Interval As Double
        Dim alpha1, alpha2 As Double
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(CType(255, Integer), CType(0, Integer), CType(0, Integer), CType(0, Integer)))
        Dim Num_Interval, i_Renamed, j_Renamed As Integer

        On Error GoTo ErrHandler

        Num_Interval = 51

        ' Pitching Moment
        Min_Value = Angle(0)
        Max_Value = Angle(New_Num_Alpha)
        ' The left edge snaps to -8, -4 or 0 and the right edge to a multiple of 4 from 12 to 32,
        ' so the 4-degree vertical grid lands on whole labels. For example, -2 to 17 gives an axis
        ' of -4 to 20.
        Left_Side = -8
        If Min_Value >= -4 And Min_Value < 0 Then Left_Side = -4
        If Min_Value >= 0 Then Left_Side = 0
        Right_Side = 12
        If Max_Value > 12 And Max_Value <= 16 Then Right_Side = 16
        If Max_Value > 16 And Max_Value <= 20 Then Right_Side = 20
        If Max_Value > 20 And Max_Value <= 24 Then Right_Side = 24
        If Max_Value > 24 And Max_Value <= 28 Then Right_Side = 28
        If Max_Value > 28 Then Right_Side = 32

        ' Finds the lowest pitching moment by scanning rows 1 to Num_Alpha of each airfoil column,
        ' with row 0 of column 0 as the seed.
        Min_Value = Pitch_Mom_25(0, 0)

        For j_Renamed = 0 To Num_Airfoil - 1
            For alpha = 1 To Num_Alpha
                If Pitch_Mom_25(alpha, j_Renamed) < Min_Value Then Min_Value = Pitch_Mom_25(alpha, j_Renamed)
            Next alpha
        Next j_Renamed

        ' The minimum is rounded down to a listed step, and the top is set to twice that size
        ' above zero, which puts zero one third of the way up. For example, a minimum of -0.15
        ' gives -0.2 to 0.4.
        If Min_Value > -0.1 Then
            Lower_Limit = -0.1
        ElseIf Min_Value > -0.2 Then
            Lower_Limit = -0.2
        ElseIf Min_Value > -0.25 Then
            Lower_Limit = -0.25
        ElseIf Min_Value > -0.4 Then
            Lower_Limit = -0.4
        ElseIf Min_Value > -0.5 Then
            Lower_Limit = -0.5
        Else
            Lower_Limit = -1
        End If

        Upper_Limit = -2 * Lower_Limit

        Form1.Plot_VS_Alpha(e, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 255, 0, 0, Num_Interval, "Pitch_Mom_25")

        Magnitude = Lower_Limit
        ' Magnitude - Lower_Limit / 5 climbs because Lower_Limit is negative, giving six lines
        ' from the bottom up to zero, for example -0.2, -0.16, ..., 0.
        For i_Renamed = 1 To 6

            Up = (Magnitude - Lower_Limit) / (Upper_Limit - Lower_Limit)

            Form1.Plot_Horizontal_Grid_Line(e, Up, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)

            Magnitude = Magnitude - (Lower_Limit / 5)

        Next i_Renamed

        ' Without the viscous option, ten more lines continue from one step above zero up to the
        ' top, for example 0.04 to 0.4, so 15 equal bands cover the plot.
        If Form1.mnuViscous.Checked = False Then

            Magnitude = -Lower_Limit / 5
            For i_Renamed = 1 To 10

                Up = (Magnitude - Lower_Limit) / (Upper_Limit - Lower_Limit)

                Form1.Plot_Horizontal_Grid_Line(e, Up, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)

                Magnitude = Magnitude - (Lower_Limit / 5)

            Next i_Renamed

        Else

            ' Drag Coefficient
            Max_Value = Drag_Coef(i_Renamed, 0)

            For j_Renamed = 0 To Num_Airfoil - 1
                For i_Renamed = 0 To Num_Alpha
                    If Drag_Coef(i_Renamed, j_Renamed) > Max_Value Then Max_Value = Drag_Coef(i_Renamed, j_Renamed)
                Next i_Renamed
            Next j_Renamed

            ' On the drag axis the top is the first listed value above the largest drag
            ' coefficient, and the bottom is half of it below zero, so zero again sits one third
            ' of the way up. For example, 0.03 gives -0.02 to 0.04.
            If Max_Value < 0.02 Then
                Upper_Limit = 0.02
            ElseIf Max_Value < 0.025 Then
                Upper_Limit = 0.025
            ElseIf Max_Value < 0.04 Then
                Upper_Limit = 0.04
            ElseIf Max_Value < 0.05 Then
                Upper_Limit = 0.05
            ElseIf Max_Value < 0.08 Then
                Upper_Limit = 0.08
            ElseIf Max_Value < 0.1 Then
                Upper_Limit = 0.1
            Else
                Upper_Limit = 0.2
            End If

            Lower_Limit = -Upper_Limit / 2

            Form1.Plot_VS_Alpha(e, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 255, 0, Num_Interval, "Drag_Coef")

            Magnitude = 0

            ' Eleven lines from zero to the top in tenths, for example 0, 0.004, ..., 0.04.
            For i_Renamed = 1 To 11

                Up = (Magnitude - Lower_Limit) / (Upper_Limit - Lower_Limit)

                Form1.Plot_Horizontal_Grid_Line(e, Up, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)

                Magnitude = Magnitude + (Upper_Limit / 10)

            Next i_Renamed

        End If

        ' Lift Coefficient
        Min_Value = Lift_Coef(i_Renamed, 0)
        Max_Value = Lift_Coef(i_Renamed, 0)

        For j_Renamed = 0 To Num_Airfoil - 1
            For i_Renamed = 0 To Num_Alpha
                If Lift_Coef(i_Renamed, j_Renamed) < Min_Value Then Min_Value = Lift_Coef(i_Renamed, j_Renamed)
                If Lift_Coef(i_Renamed, j_Renamed) > Max_Value Then Max_Value = Lift_Coef(i_Renamed, j_Renamed)
            Next i_Renamed
        Next j_Renamed

        ' The lift scale follows a tenth of the largest lift coefficient. A maximum of 1.3 gives
        ' an interval of 0.13, hence -0.75 to 1.5, again with zero one third of the way up.
        Grid_Interval = Max_Value / 10

        If Grid_Interval < 0.1 Then
            Upper_Limit = 1
            Lower_Limit = -0.5
        ElseIf Grid_Interval < 0.12 Then
            Upper_Limit = 1.2
            Lower_Limit = -0.6
        ElseIf Grid_Interval < 0.15 Then
            Upper_Limit = 1.5
            Lower_Limit = -0.75
        ElseIf Grid_Interval < 0.2 Then
            Upper_Limit = 2
            Lower_Limit = -1
        ElseIf Grid_Interval < 0.25 Then
            Upper_Limit = 2.5
            Lower_Limit = -1.25
        ElseIf Grid_Interval < 0.3 Then
            Upper_Limit = 3
            Lower_Limit = -1.5
        ElseIf Grid_Interval < 0.35 Then
            Upper_Limit = 3.5
            Lower_Limit = -1.75
        Else
            Upper_Limit = 4
            Lower_Limit = -2
        End If

        Form1.Plot_VS_Alpha(e, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 255, Num_Interval, "Lift_Coef")

        ' Vertical Grid Lines
        For i_Renamed = Left_Side To Right_Side Step 4

            ' Gives each 4-degree line's fraction across the plot; 4 on a -4 to 20 axis gives 8/24
            ' = 1/3.
            k_Renamed = (i_Renamed - Left_Side) / (Right_Side - Left_Side)

            Form1.Plot_Vertical_Grid_Line(e, k_Renamed, CDbl(i_Renamed), Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)

        Next

        ' Horizontal Grid Lines - Left Side
        Form1.Plot_Horizontal_Grid_Line_Left(e, 0, Lower_Limit, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)
        ' Labels go at the bottom (0), the top (1), zero and half the top. Since Lower_Limit =
        ' -Upper_Limit / 2, the last two fall at fractions 1/3 and 2/3.
        Form1.Plot_Horizontal_Grid_Line_Left(e, 1, Upper_Limit, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)

        Magnitude = -Lower_Limit / (Upper_Limit - Lower_Limit)
        Form1.Plot_Horizontal_Grid_Line_Left(e, Magnitude, 0, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)

        Magnitude = (Upper_Limit / 2 - Lower_Limit) / (Upper_Limit - Lower_Limit)
        Form1.Plot_Horizontal_Grid_Line_Left(e, Magnitude, Upper_Limit / 2, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 0, 0, 0)

        alpha1 = -Lower_Limit / (Upper_Limit - Lower_Limit)
        alpha2 = (-Lower_Limit - 8 * Lower_Limit / 5) / (Upper_Limit - Lower_Limit)

        ' Draws one light grey line per entry in Angle(0 to New_Num_Alpha), at the same x fraction
        ' as the grid, so the markers show the pending angles rather than the committed Num_Alpha.
        For alpha = 0 To New_Num_Alpha
            GridX = (Angle(alpha) - Left_Side) / (Right_Side - Left_Side)
            Plot_Vertical_Angle_Line(e, GridX, alpha1, alpha2, Upper_Limit, Lower_Limit, Right_Side, Left_Side, 204, 204, 204)
        Next alpha

        myBrush.Dispose()

ErrHandler:

    End Sub

    ''' <summary>
    ''' Maps the x fraction into the middle 80% of Picture1's width and draws from 10% to 90% of its
    ''' height. For example, X1 = 0.5 on a 500-pixel picture gives x = 250.
    ''' </summary>
    Private Sub Plot_Vertical_Angle_Line(ByRef e As System.Windows.Forms.PaintEventArgs, ByRef X1 As Double, ByRef Y1 As Double, ByRef Y2 As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)

        On Error GoTo ErrHandler

        Dim myPen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(CType(255, Integer), CType(Red, Integer), CType(Green, Integer), CType(Blue, Integer)))
        Dim x_pos, y1_pos, y2_pos As Integer

        x_pos = Int((0.8 * X1 + 0.1) * Picture1.Width)
        y1_pos = Int(0.1 * Picture1.Height)
        y2_pos = Int((1 - 0.1) * Picture1.Height)

        e.Graphics.DrawLine(myPen, x_pos, y1_pos, x_pos, y2_pos)

        myPen.Dispose()

ErrHandler:

    End Sub

    ''' <summary>
    ''' Commits the pending count and angles. Num_Alpha takes New_Num_Alpha, the progress bar is
    ''' sized for Num_Alpha + 1 points, and every column of Alpha gets the matching Angle scaled by
    ''' Degree.
    ''' </summary>
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click

        ' Update variables

        Num_Alpha = New_Num_Alpha

        ProgressBarControl.ProgressBar.Maximum = Num_Alpha + 1

        Dim i_Renamed, j_Renamed As Integer

        For i_Renamed = 0 To Num_Alpha
            For j_Renamed = 0 To 2
                Alpha(i_Renamed, j_Renamed) = Angle(i_Renamed) * Degree
            Next j_Renamed
        Next i_Renamed

        ' Keeps A_O_A between the first and last committed angles, so it still lies inside the new
        ' range.
        If A_O_A < Alpha(0, 0) Then A_O_A = Alpha(0, 0)
        If A_O_A > Alpha(Num_Alpha, 0) Then A_O_A = Alpha(Num_Alpha, 0)

        Form1.mnuAlpha.Checked = False

        Me.Close()

    End Sub
End Class
