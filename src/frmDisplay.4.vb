' GraphAlpha draws the curves for each airfoil against angle of attack onto a drawing buffer,
' followed by the grid lines and a text table. The curves are pitching moment, then drag when the
' viscous menu item is checked, then lift. Each Plot_VS_Alpha call uses the Upper and Lower values
' set just before it. The grid and label calls that follow reuse the shared LeftSide, RightSide,
' Upper and Lower, so they carry the lift scale. All data comes from shared per-row, per-airfoil
' arrays, with rows 0 to Num_Alpha and airfoil columns 0 to Num_Airfoil - 1.
Option Strict Off
Option Explicit On
Partial Public Class frmDisplay
    Inherits System.Windows.Forms.Form

    Public Sub GraphAlpha(ByRef drawingBuffer As Object)

        Dim airfoilcount As Integer
        Dim XPosition As Double
        Dim mintMinimum As Double
        Dim mintMaximum As Double
        Dim YLine As Double
        Dim RowCount As Integer
        Dim HeaderLine As String
        Dim ColumnWidth As Integer
        Dim TextFont As Font
        Dim TextFormat As StringFormat
        Dim FontColor As SolidBrush
        Dim TextLayout As Rectangle
        Dim color_step As Integer

        TextFont = New Font("Arial", Screen_Font_Size)
        TextFormat = New StringFormat()
        FontColor = New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        ' Each text row is one font height tall, and row n is drawn at (n + 0.2) heights from the
        ' top; the Double arguments are converted to Integer because Option Strict is Off.
        TextLayout = New Rectangle(Picture1.Left, 0.5 * TextFont.GetHeight(), Picture1.Width, TextFont.GetHeight())

        TextFormat.Alignment = StringAlignment.Center

        ' The handler is armed only after the font, brush and format exist, so it can always
        ' dispose them.
        On Error GoTo GraphAlphaError

        ' Each airfoil lowers its colour channel by 80. Airfoil 0 gets 255, airfoil 1 gets 175 and
        ' airfoil 2 gets 95.
        color_step = 255 - 175

        ' Each Alpha is divided by Degree before comparison. Only row 0 and row Num_Alpha are
        ' compared, so those rows are taken as each airfoil's smallest and largest angle.
        mintMinimum = Alpha(0, 0) / Degree
        mintMaximum = Alpha(Num_Alpha, 0) / Degree
        For airfoilcount = 0 To Num_Airfoil - 1
            If mintMinimum > Alpha(0, airfoilcount) / Degree Then mintMinimum = Alpha(0, airfoilcount) / Degree
            If mintMaximum < Alpha(Num_Alpha, airfoilcount) / Degree Then mintMaximum = Alpha(Num_Alpha, airfoilcount) / Degree
        Next airfoilcount

        ' The left bound snaps to -8, -4 or 0. A minimum of -6 gives -8, -3 gives -4, and 2 gives
        ' 0; anything below -8 still gives -8.
        LeftSide = -8
        If mintMinimum >= -4 And mintMinimum < 0 Then
            LeftSide = -4
        ElseIf mintMinimum >= 0 Then
            LeftSide = 0
        End If
        ' The right bound rounds the maximum up to a multiple of 4 between 12 and 32. For example,
        ' 13.5 gives 16, and anything above 28 gives 32.
        RightSide = 12
        If mintMaximum > 12 And mintMaximum <= 16 Then
            RightSide = 16
        ElseIf mintMaximum > 16 And mintMaximum <= 20 Then
            RightSide = 20
        ElseIf mintMaximum > 20 And mintMaximum <= 24 Then
            RightSide = 24
        ElseIf mintMaximum > 24 And mintMaximum <= 28 Then
            RightSide = 28
        ElseIf mintMaximum > 28 Then
            RightSide = 32
        End If

        ' The lowest pitching moment over every row and airfoil picks the first step from -0.1 to
        ' -1 lying at or below it. Upper = -2 * Lower puts zero one third of the way up. For
        ' example, a minimum of -0.15 gives Lower -0.2 and Upper 0.4.
        mintMinimum = Pitch_Mom_25(0, 0)
        For RowCount = 0 To Num_Alpha
            For airfoilcount = 0 To Num_Airfoil - 1
                If Pitch_Mom_25(RowCount, airfoilcount) < mintMinimum Then mintMinimum = Pitch_Mom_25(RowCount, airfoilcount)
            Next airfoilcount
        Next RowCount
        If mintMinimum > -0.1 Then
            Lower = -0.1
        ElseIf mintMinimum > -0.2 Then
            Lower = -0.2
        ElseIf mintMinimum > -0.25 Then
            Lower = -0.25
        ElseIf mintMinimum > -0.4 Then
            Lower = -0.4
        ElseIf mintMinimum > -0.5 Then
            Lower = -0.5
        Else
            Lower = -1
        End If
        Upper = -2 * Lower
        Call Plot_VS_Alpha(drawingBuffer, Upper, Lower, RightSide, LeftSide, 255, 0, 0, color_step, "Pitch_Mom_25")

        ' Six right-labelled lines step from Lower up to zero in fifths of -Lower. With Lower -0.2
        ' they sit at -0.2, -0.16, -0.12, -0.08, -0.04 and 0, at fractions 0 to 1/3 of the height.
        YLine = Lower
        For RowCount = 1 To 6
            XPosition = (YLine - Lower) / (Upper - Lower)
            Call Plot_Horizontal_Grid_Line_Right(drawingBuffer, XPosition, YLine, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
            YLine = YLine - Lower / 5
        Next RowCount

        ' Without drag, ten more unlabelled lines continue in the same step from -Lower/5 to
        ' -2*Lower, which equals Upper, filling the plot to the top.
        If Not Form1.mnuViscous.Checked Then
            YLine = -Lower / 5
            For RowCount = 1 To 10
                XPosition = (YLine - Lower) / (Upper - Lower)
                Call Plot_Horizontal_Grid_Line(drawingBuffer, XPosition, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
                YLine = YLine - Lower / 5
            Next RowCount
        Else
            ' Upper is the first drag step at or above the largest drag coefficient, and Lower =
            ' -Upper/2 puts drag zero at the same third as pitch zero. For example, a maximum of
            ' 0.03 gives Upper 0.04 and Lower -0.02.
            mintMaximum = Drag_Coef(0, 0)
            For RowCount = 0 To Num_Alpha
                For airfoilcount = 0 To Num_Airfoil - 1
                    If Drag_Coef(RowCount, airfoilcount) > mintMaximum Then mintMaximum = Drag_Coef(RowCount, airfoilcount)
                Next airfoilcount
            Next RowCount
            If mintMaximum < 0.02 Then
                Upper = 0.02
            ElseIf mintMaximum < 0.025 Then
                Upper = 0.025
            ElseIf mintMaximum < 0.04 Then
                Upper = 0.04
            ElseIf mintMaximum < 0.05 Then
                Upper = 0.05
            ElseIf mintMaximum < 0.08 Then
                Upper = 0.08
            ElseIf mintMaximum < 0.1 Then
                Upper = 0.1
            Else
                Upper = 0.2
            End If
            Lower = -Upper / 2
            Call Plot_VS_Alpha(drawingBuffer, Upper, Lower, RightSide, LeftSide, 0, 255, 0, color_step, "Drag_Coef")

            ' Eleven right-labelled lines run from 0 to Upper in tenths, covering fractions 1/3 to
            ' 1.
            YLine = 0
            For RowCount = 1 To 11
                XPosition = (YLine - Lower) / (Upper - Lower)
                Call Plot_Horizontal_Grid_Line_Right(drawingBuffer, XPosition, YLine, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
                YLine = YLine + Upper / 10
            Next RowCount
        End If

        mintMinimum = Lift_Coef(0, 0)
        mintMaximum = Lift_Coef(0, 0)
        For RowCount = 0 To Num_Alpha
            For airfoilcount = 0 To Num_Airfoil - 1
                If Lift_Coef(RowCount, airfoilcount) < mintMinimum Then mintMinimum = Lift_Coef(RowCount, airfoilcount)
                If Lift_Coef(RowCount, airfoilcount) > mintMaximum Then mintMaximum = Lift_Coef(RowCount, airfoilcount)
            Next airfoilcount
        Next RowCount
        ' YLine is reused here as the largest lift divided by 10. For example, a maximum of 1.35
        ' gives 0.135, so Upper is 1.5 and Lower is -0.75. Lower is always -Upper/2 in this
        ' ladder.
        YLine = mintMaximum / 10
        If YLine < 0.1 Then
            Upper = 1
            Lower = -0.5
        ElseIf YLine < 0.12 Then
            Upper = 1.2
            Lower = -0.6
        ElseIf YLine < 0.15 Then
            Upper = 1.5
            Lower = -0.75
        ElseIf YLine < 0.2 Then
            Upper = 2
            Lower = -1
        ElseIf YLine < 0.25 Then
            Upper = 2.5
            Lower = -1.25
        ElseIf YLine < 0.3 Then
            Upper = 3
            Lower = -1.5
        ElseIf YLine < 0.35 Then
            Upper = 3.5
            Lower = -1.75
        Else
            Upper = 4
            Lower = -2
        End If
        Call Plot_VS_Alpha(drawingBuffer, Upper, Lower, RightSide, LeftSide, 0, 0, 255, color_step, "Lift_Coef")

        'plot Alpha Interval
        For RowCount = LeftSide To RightSide Step 4
            XPosition = (RowCount - LeftSide) / (RightSide - LeftSide)
            Call Plot_Vertical_Grid_Line(drawingBuffer, XPosition, RowCount, Upper, Lower, RightSide, LeftSide, 0, 0, 0)
        Next RowCount

        'plot Lift Zero Interval
        XPosition = -Lower / (Upper - Lower)
        Call Plot_Horizontal_Grid_Line_Left(drawingBuffer, XPosition, 0, Upper, Lower, RightSide, LeftSide, 0, 0, 0)

        'plot Moment Zero Interval
        XPosition = (Upper / 2 - Lower) / (Upper - Lower)
        Call Plot_Horizontal_Grid_Line_Left(drawingBuffer, XPosition, Upper / 2, Upper, Lower, RightSide, LeftSide, 0, 0, 0)

        'plot drag zero line
        XPosition = 1
        Call Plot_Horizontal_Grid_Line_Left(drawingBuffer, XPosition, Upper, Upper, Lower, RightSide, LeftSide, 0, 0, 0)

        ' The table uses 80% of the picture width, starting at 10%, split evenly into
        ' Integer-truncated columns. RowCount restarts at 0 for each airfoil, so after the loop it
        ' holds the last column's row count, and the full-width rows below continue from it.
        For airfoilcount = 0 To Num_Airfoil - 1
            'draw data table
            ColumnWidth = 0.8 * Picture1.Width / Num_Airfoil
            TextLayout.X = 0.1 * Picture1.Width + airfoilcount * ColumnWidth
            TextLayout.Width = ColumnWidth
            RowCount = 0
            HeaderLine = Header(airfoilcount)
            TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
            drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            RowCount = RowCount + 1
            HeaderLine = "Coefficient of Lift"
            TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
            ' The lift label's blue shade uses the same base channel and color_step that were
            ' passed to Plot_VS_Alpha for the lift curve; the drag and pitch labels do the same
            ' with green and red.
            FontColor.Color = Color.FromArgb(255, 0, 0, 255 - airfoilcount * color_step)
            drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            If Form1.mnuViscous.Checked Then
                RowCount = RowCount + 1
                HeaderLine = "Drag Coefficient"
                TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
                FontColor.Color = Color.FromArgb(255, 0, 255 - airfoilcount * color_step, 0)
                drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            End If
            RowCount = RowCount + 1
            HeaderLine = "Pitch Coefficient"
            TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
            FontColor.Color = Color.FromArgb(255, 255 - airfoilcount * color_step, 0, 0)
            drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            ' Resetting to black here means the Reynolds row and all later rows draw in black.
            FontColor.Color = Color.FromArgb(255, 0, 0, 0)
            If Form1.mnuWing.Checked Then
                RowCount = RowCount + 1
                ' In wing mode each column shows its own Reynolds range, taken from that airfoil's
                ' first and last rows.
                HeaderLine = Format(Reynolds(0, airfoilcount), "0.00e+00") & " - " & Format(Reynolds(Num_Alpha, airfoilcount), "0.00e+00")
                TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
                drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            End If
        Next airfoilcount
        ' The rows below the table are centred across the whole 80% band rather than one column.
        TextLayout.X = 0.1 * Picture1.Width
        TextLayout.Width = 0.8 * Picture1.Width

        If Form1.mnuViscous.Checked Then

            ' Constant-lift mode shows only airfoil 0's first-to-last range. Otherwise, outside
            ' wing mode, a single value is shown from row 0 of the column indexed by the shared
            ' Airfoil variable.
            If Form1.mnuConstantLift.Checked Then
                RowCount = RowCount + 1
                HeaderLine = "Constant Lift Reynolds Number: " & Format(Reynolds(0, 0), "0.00e+00") & " to " & Format(Reynolds(Num_Alpha, 0), "0.00e+00")
                TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
                drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            ElseIf Not Form1.mnuWing.Checked Then
                RowCount = RowCount + 1
                HeaderLine = "Reynolds Number: " & FormatNumber(Reynolds(0, Airfoil), 0)
                TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
                drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            End If

            ' The row appears only when a transition is below 1 or the roughness is nonzero, and
            ' only those parts are appended, each with trailing spacing.
            If Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Or Roughness <> 0 Then
                RowCount = RowCount + 1
                HeaderLine = ""
                If Roughness <> 0 Then HeaderLine = HeaderLine & "Roughness factor: " & FormatNumber(Roughness, 2) & "  "
                If Lower_LaminarTurbulent_Transition < 1 Then HeaderLine = HeaderLine & "Lower transition: " & FormatNumber(Lower_LaminarTurbulent_Transition, 3) & " x/c  "
                If Upper_LaminarTurbulent_Transition < 1 Then HeaderLine = HeaderLine & "Upper transition: " & FormatNumber(Upper_LaminarTurbulent_Transition, 3) & " x/c"
                TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
                drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
            End If
        End If

        If Form1.mnuKarmanTsien.Checked Then
            RowCount = RowCount + 1
            If Form1.mnuReynoldsNumber.Checked Then
                ' The Mach value divides Free_Stream by the square root of 2403.0835 * (59 -
                ' 0.00356616 * MSL + 459.688), a divisor that shrinks as MSL rises.
                ' Reynolds-number mode shows row 0 only; otherwise the range runs from row 0 to
                ' row Num_Alpha.
                HeaderLine = "Mach Number: " & FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * ((59 - 0.00356616 * MSL) + 459.688)) ^ 0.5), 3)
            Else
                HeaderLine = "Mach Number Range: " & FormatNumber(Free_Stream(0, Airfoil) / ((2403.0835 * ((59 - 0.00356616 * MSL) + 459.688)) ^ 0.5), 3) & " to " & FormatNumber(Free_Stream(Num_Alpha, Airfoil) / ((2403.0835 * ((59 - 0.00356616 * MSL) + 459.688)) ^ 0.5), 3)
            End If
            TextLayout.Y = (RowCount + 0.2) * TextFont.GetHeight()
            drawingBuffer.Graphics.DrawString(HeaderLine, TextFont, FontColor, TextLayout, TextFormat)
        End If

        ' Disposal is written twice because Exit Sub skips the handler on a normal run.
        FontColor.Dispose()
        TextFont.Dispose()
        TextFormat.Dispose()

        Exit Sub
GraphAlphaError:

        ' There is no Resume, so drawing stops wherever the error occurred and the buffer keeps
        ' whatever was already drawn.
        Call MsgBox("Error number " & Str(Err.Number) & " has occured in the GraphAlpha subroutine." & vbNewLine & "Please report all errors to support@errors.example")
        FontColor.Dispose()
        TextFont.Dispose()
        TextFormat.Dispose()

    End Sub

End Class
