Partial Public Class frmDisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one curve per even angle index onto drawingBuffer, which is late-bound and must expose
    ''' a Graphics property.
    ''' </summary>
    Sub GraphVelocity(ByRef drawingBuffer As Object)
        'Draws a graph of the v/V vs Chord to the screen or a printer.
        Dim Angle_Font As New System.Drawing.Font("Arial", Screen_Font_Size)

        Dim Point As Integer

        Dim Normalized_Point As Double

        Dim Normalized_Airfoil_Point As Double

        Dim Pen_Color As Integer

        Dim A_Pen As New Pen(Color.FromArgb(&HFF, 0, 0, 0))

        Dim Draw_Format As New StringFormat

        Dim Point_Brush As New SolidBrush(Color.FromArgb(&HFF, 0, 0, 0))

        ' Spans the full picture width so centred text sits mid-chart. It is four font heights
        ' tall to fit the four title lines: header, caption, angles and Mach.
        Dim Cn_Rectangle As New Rectangle(0, 0.2 * Angle_Font.GetHeight, Picture1.Width, 4 * Angle_Font.GetHeight)

        Dim String_To_Print As String

        Dim Count As Integer

        'This makes the Pen the correct width.
        A_Pen.Width = Parameter_Screen_Thin_Width

        Draw_Format.Alignment = StringAlignment.Center

        'An on error goto statement is used for the three dimensional arrays.
        'If any value is not assigned a zero value then when it is used an
        'array out of bound error will occur. This occurs because the
        'Dimension command will not zero when run again. It only zero's on the
        'first instance.
        On Error GoTo ExitGraphVelocity

        'RightSide and LeftSide bound the chord.
        RightSide = 0.5

        LeftSide = -0.5

        'Lower and Upper bound the v/V.
        Lower = -3

        Upper = 3

        ' Only even indices are drawn, so an odd Num_Alpha leaves its last angle unplotted. The
        ' title loop below uses the same step.
        For Point = 0 To Num_Alpha Step 2
            'This determines what pen color to use.
            Pen_Color = 255 - 255 * (Point / Num_Alpha)

            'The Users_Number_of_Surface_Points QB variable is doubled
            'so that both surfaces of the airfoil are plotted.
            For Count = 1 To 2 * Foil_Data_Count(Airfoil) - 1

                'velplot[ ] holds the actual v/V to be plotted.
                VelPlot(Count) = Velocity(Count, Point, Airfoil) / Free_Stream(Point, Airfoil)

            Next

            'Velplot[] holds all of the v/V's to be plotted for the current
            'angle of attack.
            Plot_VS_Airfoil(drawingBuffer, _
            Point, Upper, Lower, RightSide, LeftSide, Pen_Color, VelPlot)
        Next


        'This will plot the vertical grid lines
        Normalized_Airfoil_Point = 0
        ' The percent-chord label (0 to 100 by 20) and the position (0 to 1 by 0.2) advance
        ' together, giving six lines.
        For Point = 0 To 100 Step 20
            Plot_Vertical_Grid_Line(drawingBuffer, _
            Normalized_Airfoil_Point, Point, _
            Upper, Lower, RightSide, LeftSide, 0, 0, 0)

            Normalized_Airfoil_Point = Normalized_Airfoil_Point + 0.2
        Next

        'This line points to the left.
        Plot_Horizontal_Grid_Line_Left(drawingBuffer, _
        0.5, 0, _
        Upper, Lower, RightSide, LeftSide, 0, 0, 0)

        For Point = 1 To Upper
            ' Maps v/V onto 0..1 of the plot height, so 1 gives 4/6, about 0.667, and 3 gives 1.
            Normalized_Point = (Point - Lower) / (Upper - Lower)
            'This line points to the left.
            Plot_Horizontal_Grid_Line_Left(drawingBuffer, _
            Normalized_Point, Point, _
            Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Next

        For Point = Lower To -1
            ' Point -3 gives position 0 with label 0, and Point -1 gives 1/3 with label 2.
            Normalized_Point = (Point - Lower) / (Upper - Lower)
            Plot_Horizontal_Grid_Line_Left(drawingBuffer, _
            Normalized_Point, 3 + Point, _
            Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Next


        Cn_Rectangle.Y = 0.5899999999999999 * Picture1.Height

        drawingBuffer.Graphics.DrawString( _
        "Lower Surface", _
        Angle_Font, _
        Point_Brush, _
        Cn_Rectangle, _
        Draw_Format)

        Cn_Rectangle.Y = 0.18999999999999995 * Picture1.Height

        drawingBuffer.Graphics.DrawString( _
        "Upper Surface", _
        Angle_Font, _
        Point_Brush, _
        Cn_Rectangle, _
        Draw_Format)

        ' Moves the rectangle back to the top for the title.
        Cn_Rectangle.Y = 0.2 * Angle_Font.GetHeight

        String_To_Print = Header(Airfoil) & vbCrLf & _
        "v/V vs Angle of Attack" & vbCrLf

        For Point = 0 To Num_Alpha Step 2
            String_To_Print = String_To_Print & FormatNumber(Alpha(Point, Airfoil) / Degree, 1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & Chr(176) & " "

        Next

        String_To_Print = String_To_Print & vbCrLf

        If Form1.mnuKarmanTsien.Checked Then

            ' Otherwise the range runs from angle index 0 to index Num_Alpha.
            If Form1.mnuReynoldsNumber.Checked = True Then
                ' At MSL = 0 the divisor is the square root of 2403.0835 * 518.688, about 1116.4.
                String_To_Print = String_To_Print & "Mach Number: " & _
                FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5), 3, _
                TriState.UseDefault, _
                TriState.UseDefault, _
                TriState.UseDefault)
            Else
                String_To_Print = String_To_Print & "Mach Number Range: " & _
                FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5), 3, _
                TriState.UseDefault, _
                TriState.UseDefault, _
                TriState.UseDefault) & _
                " to " & _
                FormatNumber(Free_Stream(Num_Alpha, Airfoil) / ((2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5), 3, _
                TriState.UseDefault, _
                TriState.UseDefault, _
                TriState.UseDefault)
            End If
        End If

        drawingBuffer.Graphics.DrawString( _
        String_To_Print, _
        Angle_Font, _
        Point_Brush, _
        Cn_Rectangle, _
        Draw_Format)

        A_Pen.Dispose()
        Angle_Font.Dispose()
        Draw_Format.Dispose()
        Point_Brush.Dispose()
        Exit Sub

' Shows the error number and leaves, keeping whatever was already drawn.
ExitGraphVelocity:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the GraphVelocity subroutine." & vbCrLf & _
        "Please report all errors to support@wingsoftware.example", _
        MsgBoxStyle.OkOnly, Nothing)
        A_Pen.Dispose()
        Angle_Font.Dispose()
        Draw_Format.Dispose()
        Point_Brush.Dispose()


    End Sub
End Class
