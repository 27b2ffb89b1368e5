' Turns the pointer position on the graph in Picture1 into readouts of tabulated airfoil data, and
' prints the graph. The label routines map pixel coordinates to an angle of attack or a lift
' coefficient using the plot bounds, draw a marker line, build a header row with NameLine, then
' add one row per quantity with one 14-character column per airfoil, filled by Interpolate or
' InterpolateVsLift. Those two walk one airfoil's Alpha or Lift_Coef table outward from its middle
' row and interpolate linearly inside the bracketing interval. Printing re-renders the graph with
' mnuPrint checked and reads the result from the clipboard, so Redraw must leave the bitmap there
' while that flag is set. Most routines use On Error GoTo with an empty handler, so a runtime
' error just ends the routine and leaves its ByRef outputs as they were.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmDisplay
	Inherits System.Windows.Forms.Form

#Region "Label Code"
    ''' <summary>
    ''' Fills frmResultsSpecific's label for the angle-of-attack graph and returns the height the
    ''' results window needs through FormHeight; X and Y are pixel coordinates in Picture1.
    ''' </summary>
    Private Sub mnuGraphVsAlphaLabel(ByRef X As Integer, ByRef Y As Integer, ByRef FormHeight As Integer)

        On Error GoTo ErrorHandler
        Dim Label As String
        Dim I As Integer
        Dim Angle As Double
        Dim LabelValue As String
        Dim LineCount As Integer

        DrawSelectedLine(X, Y)

        'Determing the layer angle from form position
        Angle = LeftSide + (RightSide - LeftSide) * (X - X1Mouse) / (X2Mouse - X1Mouse)
        ' Angle is X mapped linearly from the X1Mouse..X2Mouse span onto LeftSide..RightSide; for
        ' example LeftSide -10, RightSide 20, X1Mouse 50, X2Mouse 350 and X 200 give -10 +
        ' 30*150/300 = 5, shown as " Angle of Attack: 5.0°".
        Label = " Angle of Attack: " & FormatNumber(Angle, 1) & Chr(176) & vbCrLf
        LineCount = 1
        NameLine(Label)
        LineCount = LineCount + 1

        I = 0
        ' The angle is multiplied by Degree before lookup, so the Alpha table is searched in those
        ' scaled units; column 0 is written separately because it follows the row caption.
        LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Lift_Coef"), 4)
        ' Each value is right-aligned in 7 characters and followed by 7 spaces, giving
        ' 14-character columns; "0.5234" gets one leading space. A value longer than 7 characters
        ' makes the Space argument negative, which raises an error and leaves the label and
        ' FormHeight unchanged.
        Label = Label & "Lift Coefficient: " & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        For I = 1 To Num_Airfoil - 1
            LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Lift_Coef"), 4)
            Label = Label & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        Next I
        Label = Label & vbCrLf
        LineCount = LineCount + 1

        ' The drag row appears only when the viscous option is checked on Form1.
        If Form1.mnuViscous.Checked Then
            I = 0
            LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Drag_Coef"), 4)
            Label = Label & "Drag Coefficient: " & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
            For I = 1 To Num_Airfoil - 1
                LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Drag_Coef"), 4)
                Label = Label & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
            Next I
            Label = Label & vbCrLf
            LineCount = LineCount + 1
        End If

        I = 0
        LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Pitch_Mom_25"), 4)
        Label = Label & "    Pitch Moment: " & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        For I = 1 To Num_Airfoil - 1
            LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Pitch_Mom_25"), 4)
            Label = Label & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        Next I
        Label = Label & vbCrLf
        LineCount = LineCount + 1

        ' Reynolds numbers have no decimals and are left-aligned in 14 characters, and the row
        ' appears only in wing or constant-lift mode.
        If Form1.mnuWing.Checked Or Form1.mnuConstantLift.Checked Then
            I = 0
            LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Reynolds"), 0)
            Label = Label & " Reynolds Number: " & LabelValue & Space(14 - Len(LabelValue))
            For I = 1 To Num_Airfoil - 1
                LabelValue = FormatNumber(Interpolate(I, Angle * Degree, "Reynolds"), 0)
                Label = Label & LabelValue & Space(14 - Len(LabelValue))
            Next I
            Label = Label & vbCrLf
            LineCount = LineCount + 1
        End If

        'Output Label
        frmResultsSpecific.lblResults.Text = Label
        ' LineCount is 4 with only the lift and pitch rows and up to 6 with drag and Reynolds;
        ' with a 10-point font, 4 lines give (4+4)*15 = 120, converted to Integer.
        FormHeight = (LineCount + 4) * (frmResultsSpecific.lblResults.Font.Size + 5)
        Exit Sub
ErrorHandler:
    End Sub

    ''' <summary>
    ''' Same output as the angle-of-attack label, but the pointer's Y picks a lift coefficient and
    ''' every other quantity is looked up against lift.
    ''' </summary>
    Private Sub mnuLiftVsDragLabel(ByRef X As Integer, ByRef Y As Integer, ByRef FormHeight As Integer)

        On Error GoTo ErrorHandler
        Dim Label As String
        Dim Lift As Double
        Dim LabelValue As String
        Dim I As Integer
        Dim LineCount As Integer

        DrawSelectedLine(X, Y)

        'Determing the layer angle from form position
        Lift = Upper - (Y - Y1Mouse) * (Upper - Lower) / (Y2Mouse - Y1Mouse)
        ' Pixel Y grows downward, so Y1Mouse maps to Upper and Y2Mouse to Lower; Upper 1.5, Lower
        ' -0.5, Y1Mouse 20, Y2Mouse 220 and Y 120 give 1.5 - 100*2/200 = 0.5.
        Label = "Coefficient of Lift " & FormatNumber(Lift, 3) & vbCrLf
        LineCount = 1
        NameLine(Label)
        LineCount = LineCount + 1
        I = 0
        ' There is no lift row because lift is the input here, and the drag row is shown whatever
        ' the viscous setting.
        LabelValue = FormatNumber(InterpolateVsLift(Lift, I, "Drag_Coef"), 4)
        Label = Label & "Drag Coefficient: " & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        For I = 1 To Num_Airfoil - 1
            LabelValue = FormatNumber(InterpolateVsLift(Lift, I, "Drag_Coef"), 4)
            Label = Label & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        Next I
        Label = Label & vbCrLf
        LineCount = LineCount + 1
        I = 0
        LabelValue = FormatNumber(InterpolateVsLift(Lift, I, "Pitch_Mom_25"), 4)
        Label = Label & "    Pitch Moment: " & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        For I = 1 To Num_Airfoil - 1
            LabelValue = FormatNumber(InterpolateVsLift(Lift, I, "Pitch_Mom_25"), 4)
            Label = Label & Space(7 - Len(LabelValue)) & LabelValue & Space(7)
        Next I
        Label = Label & vbCrLf
        LineCount = LineCount + 1
        If Form1.mnuWing.Checked Or Form1.mnuConstantLift.Checked Then
            I = 0
            LabelValue = FormatNumber(InterpolateVsLift(Lift, I, "Reynolds"), 0)
            Label = Label & " Reynolds Number: " & LabelValue & Space(14 - Len(LabelValue))
            For I = 1 To Num_Airfoil - 1
                LabelValue = FormatNumber(InterpolateVsLift(Lift, I, "Reynolds"), 0)
                Label = Label & LabelValue & Space(14 - Len(LabelValue))
            Next I
            Label = Label & vbCrLf
            LineCount = LineCount + 1
        End If

        'Output Label
        frmResultsSpecific.lblResults.Text = Label
        FormHeight = (LineCount + 4) * (frmResultsSpecific.lblResults.Font.Size + 5)
        Exit Sub
ErrorHandler:
    End Sub

    ''' <summary>
    ''' Draws a dark red marker straight onto Picture1's screen surface; it is not part of any
    ''' stored image, so a later repaint can remove it.
    ''' </summary>
    Private Sub DrawSelectedLine(ByRef X As Integer, ByRef Y As Integer)
        Dim Rectangle As Graphics
        Dim Pen As System.Drawing.Pen

        Pen = New System.Drawing.Pen(Color.FromArgb(255, 128, 0, 0))

        On Error GoTo ErrorHandler
        Pen.Width = Parameter_Screen_Thin_Width
        Rectangle = Picture1.CreateGraphics

        ' The alpha graph gets a full-height vertical line at X, and graphs not matched below get
        ' a full-width horizontal line at Y.
        If Form1.mnuGraphVsAlpha.Checked Then
            Rectangle.DrawLine(Pen, X, Y1Mouse, X, Y2Mouse)
        ElseIf Form1.mnuGraphVelocityVsAirfoil.Checked Then
            ' The velocity graph is split at the vertical midpoint, and the line covers only the
            ' half holding the pointer; with Y1Mouse 20 and Y2Mouse 220 the split is at 120, so Y
            ' 150 draws from 120 to 220.
            If Y > (Y1Mouse + Y2Mouse) / 2 Then
                Rectangle.DrawLine(Pen, X, CInt((Y1Mouse + Y2Mouse) / 2), X, Y2Mouse)
            Else
                Rectangle.DrawLine(Pen, X, Y1Mouse, X, CInt((Y1Mouse + Y2Mouse) / 2))
            End If
        Else
            Rectangle.DrawLine(Pen, X1Mouse, Y, X2Mouse, Y)
        End If
        Rectangle.Dispose()
        Pen.Dispose()
ErrorHandler:
    End Sub

    'Determine the word to be in the top row of the label
    Private Sub NameLine(ByRef Label As String)
        Dim J As Integer

        On Error GoTo ErrorHandler
        If Form1.mnuGraphVelocityVsAirfoil.Checked Then
            If Len(Header(Airfoil)) > 20 Then
                ' Mid starting at Len-20 keeps the last 21 characters of a name longer than 20.
                Label = Label & Mid(Header(Airfoil), Len(Header(Airfoil)) - 20, Len(Header(Airfoil)))
            Else
                Label = Label & Header(Airfoil)
            End If
        Else
            Dim StringOfHeader As String
            If Len(Header(0)) > 10 Then
                ' Names over 10 characters keep their last 11, and the symbol is appended after a
                ' space; column 1 gets "▵" and later columns "□".
                StringOfHeader = Mid(Header(0), Len(Header(0)) - 10, Len(Header(0))) & " " & "●"
            Else
                StringOfHeader = Header(0) & " " & "●"
            End If
            Dim I As Integer
            ' J is the left padding that centres the text in 14 characters, and assigning the half
            ' to an Integer rounds to even: a 9-character header gives 2.5, so J is 2 with 3
            ' trailing spaces. Space(15) moves the first column past the row captions.
            J = (14 - Len(StringOfHeader)) / 2
            Label = Label & Space(15) & Space(J) & StringOfHeader & Space(14 - Len(StringOfHeader) - J)
            For I = 1 To Num_Airfoil - 1
                If Len(Header(I)) > 10 Then
                    StringOfHeader = Mid(Header(I), Len(Header(I)) - 10, Len(Header(I)))
                Else
                    StringOfHeader = Header(I)
                End If
                If I = 1 Then
                    StringOfHeader = StringOfHeader & " " & "▵"
                Else
                    StringOfHeader = StringOfHeader & " " & "□"
                End If
                J = (14 - Len(StringOfHeader)) / 2
                Label = Label & Space(J) & StringOfHeader & Space(14 - Len(StringOfHeader) - J)
            Next I
        End If
        Label = Label & vbCrLf
ErrorHandler:
    End Sub
#End Region


#Region "Interpolation Code"
    ''' <summary>
    ''' Bisects the profile point indices from F toward Last (index 1 for the lower surface,
    ''' 2*Foil_Data_Count-1 otherwise) until First and Last are adjacent around the station for C
    ''' percent of chord. Both results are returned ByRef for VelocityVsAlpha.
    ''' </summary>
    Private Sub ChordLocation(ByRef C As Double, ByRef F As Integer, ByRef BotInter As Boolean, ByRef First As Integer, ByRef Last As Integer)
        Dim Middle As Integer

        On Error GoTo ErrorHandler
        First = F

        'Interpolates for the lower surface velocity
        If BotInter Then
            Last = 1
        Else
            Last = (2 * Foil_Data_Count(Airfoil) - 1)
        End If

        'Interpolating the nearest point on the foil for the thickness
        While Math.Abs(First - Last) > 1
            Middle = (First + Last) / 2
            ' C is converted to the profile's X coordinate as (C/100 - 0.5)*Chord, so C 0 maps to
            ' -Chord/2 and C 25 with Chord 1 maps to -0.25; First always moves to the side whose X
            ' is below the station.
            If Air_Foil_Profile_X(Middle, Airfoil) < (C / 100 - 0.5) * Chord(Airfoil) Then
                First = Middle
            Else
                Last = Middle
            End If
        End While
        Exit Sub
ErrorHandler:
    End Sub

    ''' <summary>
    ''' Linearly interpolates Velocity at the station between points First and Last (as found by
    ''' ChordLocation) for flow case J, then divides by that case's free-stream value and takes the
    ''' magnitude.
    ''' </summary>
    Private Function VelocityVsAlpha(ByRef C As Double, ByRef J As Integer, ByRef First As Integer, ByRef Last As Integer) As Double
        Dim V As Double
        Dim StationX As Double

        On Error GoTo ErrorHandler
        StationX = (C / 100 - 0.5) * Chord(Airfoil)
        ' With X -0.3 and -0.2 at First and Last, station -0.25 and velocities 1.2 and 1.4, V is
        ' 1.3; a free stream of 1 returns 1.3.
        V = Velocity(First, J, Airfoil) + (Velocity(Last, J, Airfoil) - Velocity(First, J, Airfoil)) * (StationX - Air_Foil_Profile_X(First, Airfoil)) / (Air_Foil_Profile_X(Last, Airfoil) - Air_Foil_Profile_X(First, Airfoil))


        VelocityVsAlpha = Math.Abs(V / Free_Stream(J, Airfoil))
        Exit Function
ErrorHandler:
        ' An error raised after V is set returns V without the free-stream division; an earlier
        ' one returns 0.
        VelocityVsAlpha = V
    End Function

    'Used in determining the coefficent of lift
    'Get the between both sides
    Private Function InterpolateVsLift(ByRef Cl As Double, ByRef K As Integer, ByRef Variable As String) As Double

        Dim I As Integer

        On Error GoTo ErrorHandler
        ' The walk starts at the middle row; Num_Alpha/2 is rounded to even when assigned, so 7
        ' gives row 4.
        I = (Num_Alpha / 2)

        'Interpolate between the value of alpha with the interval it falls in

        If Cl > Lift_Coef(I, K) Then        'Cl is above X Cl
            Do While Cl > Lift_Coef(I, K)

                ' A table value within 1e-5 of Cl is returned directly, with no interpolation.
                If Math.Abs(Cl - Lift_Coef(I, K)) < 0.00001 Then  'Cl is the only point that matters at this time. Angle is not important
                    If Variable = "Drag_Coef" Then
                        InterpolateVsLift = Drag_Coef(I, K)
                    ElseIf Variable = "Pitch_Mom_25" Then
                        InterpolateVsLift = Pitch_Mom_25(I, K)
                    Else
                        InterpolateVsLift = Reynolds(I, K)
                    End If
                    Exit Function
                End If

                I = I + 1
                ' Walking past row Num_Alpha leaves the table and returns the default 0.
                If I > Num_Alpha Then Exit Function
            Loop        'Cl is within this interval

            If Variable = "Drag_Coef" Then
                InterpolateVsLift = Drag_Coef(I - 1, K) + (Drag_Coef(I, K) - Drag_Coef(I - 1, K)) * (Cl - Lift_Coef(I - 1, K)) / (Lift_Coef(I, K) - Lift_Coef(I - 1, K))
            ElseIf Variable = "Pitch_Mom_25" Then
                InterpolateVsLift = Pitch_Mom_25(I - 1, K) + (Pitch_Mom_25(I, K) - Pitch_Mom_25(I - 1, K)) * (Cl - Lift_Coef(I - 1, K)) / (Lift_Coef(I, K) - Lift_Coef(I - 1, K))
            Else
                InterpolateVsLift = Reynolds(I - 1, K) + (Reynolds(I, K) - Reynolds(I - 1, K)) * (Cl - Lift_Coef(I - 1, K)) / (Lift_Coef(I, K) - Lift_Coef(I - 1, K))
            End If
        Else
            Do While Cl < Lift_Coef(I, K)
                If Math.Abs(Cl - Lift_Coef(I, K)) < 0.00001 Then  'Cl is the only point that matters at this time. Angle is not important
                    If Variable = "Drag_Coef" Then
                        InterpolateVsLift = Drag_Coef(I, K)
                    ElseIf Variable = "Pitch_Mom_25" Then
                        InterpolateVsLift = Pitch_Mom_25(I, K)
                    Else
                        InterpolateVsLift = Reynolds(I, K)
                    End If
                    Exit Function
                End If

                I = I - 1
                If I < -1 Then Exit Function
            Loop
            I = I + 1
            If Variable = "Drag_Coef" Then
                InterpolateVsLift = Drag_Coef(I - 1, K) + (Drag_Coef(I, K) - Drag_Coef(I - 1, K)) * (Cl - Lift_Coef(I - 1, K)) / (Lift_Coef(I, K) - Lift_Coef(I - 1, K))
            ElseIf Variable = "Pitch_Mom_25" Then
                InterpolateVsLift = Pitch_Mom_25(I - 1, K) + (Pitch_Mom_25(I, K) - Pitch_Mom_25(I - 1, K)) * (Cl - Lift_Coef(I - 1, K)) / (Lift_Coef(I, K) - Lift_Coef(I - 1, K))
            Else 'Reynolds Number
                InterpolateVsLift = Reynolds(I - 1, K) + (Reynolds(I, K) - Reynolds(I - 1, K)) * (Cl - Lift_Coef(I - 1, K)) / (Lift_Coef(I, K) - Lift_Coef(I - 1, K))
            End If
        End If
        Exit Function

ErrorHandler:
    End Function

    'Cl is between both sides
    Private Function Interpolate(ByRef K As Integer, ByRef Angle As Double, ByRef Variable As String) As Double

        Dim I As Integer

        On Error GoTo ErrorHandler
        I = (Num_Alpha / 2)

        'Interpolate between the value of alpha with the interval it falls in

        If Angle > Alpha(I, K) Then        'Angle is above X Angle
            Do While Angle > Alpha(I, K)

                ' Angles within 1e-5 of a tabulated Alpha return that row's value unchanged.
                If Math.Abs(Angle - Alpha(I, K)) < 0.00001 Then
                    If Variable = "Lift_Coef" Then
                        Interpolate = Lift_Coef(I, K)
                    ElseIf Variable = "Drag_Coef" Then
                        Interpolate = Drag_Coef(I, K)
                    ElseIf Variable = "Pitch_Mom_25" Then
                        Interpolate = Pitch_Mom_25(I, K)
                    Else
                        Interpolate = Reynolds(I, K)
                    End If
                    Exit Function
                End If

                I = I + 1
                If I > Num_Alpha Then Exit Function
            Loop        'Angle is within this interval
            If Variable = "Lift_Coef" Then
                ' With Alpha 0.0 and 0.1 holding lift 0.2 and 0.9, an Angle of 0.05 gives 0.2 +
                ' 0.7*0.5 = 0.55.
                Interpolate = Lift_Coef(I - 1, K) + (Lift_Coef(I, K) - Lift_Coef(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            ElseIf Variable = "Drag_Coef" Then
                Interpolate = Drag_Coef(I - 1, K) + (Drag_Coef(I, K) - Drag_Coef(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            ElseIf Variable = "Pitch_Mom_25" Then
                Interpolate = Pitch_Mom_25(I - 1, K) + (Pitch_Mom_25(I, K) - Pitch_Mom_25(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            Else 'Reynolds Number
                Interpolate = Reynolds(I - 1, K) + (Reynolds(I, K) - Reynolds(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            End If
        Else
            Do While Angle < Alpha(I, K)
                If Math.Abs(Angle - Alpha(I, K)) < 0.00001 Then
                    If Variable = "Lift_Coef" Then
                        Interpolate = Lift_Coef(I, K)
                    ElseIf Variable = "Drag_Coef" Then
                        Interpolate = Drag_Coef(I, K)
                    ElseIf Variable = "Pitch_Mom_25" Then
                        Interpolate = Pitch_Mom_25(I, K)
                    Else
                        Interpolate = Reynolds(I, K)
                    End If
                    Exit Function
                End If

                I = I - 1
                If I < -1 Then Exit Function
            Loop
            I = I + 1
            If Variable = "Lift_Coef" Then
                Interpolate = Lift_Coef(I - 1, K) + (Lift_Coef(I, K) - Lift_Coef(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            ElseIf Variable = "Drag_Coef" Then
                Interpolate = Drag_Coef(I - 1, K) + (Drag_Coef(I, K) - Drag_Coef(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            ElseIf Variable = "Pitch_Mom_25" Then
                Interpolate = Pitch_Mom_25(I - 1, K) + (Pitch_Mom_25(I, K) - Pitch_Mom_25(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            Else 'Reynolds Number
                Interpolate = Reynolds(I - 1, K) + (Reynolds(I, K) - Reynolds(I - 1, K)) * (Angle - Alpha(I - 1, K)) / (Alpha(I, K) - Alpha(I - 1, K))
            End If
        End If
        Exit Function

ErrorHandler:
    End Function
#End Region

#Region "Printing"
    ''' <summary>
    ''' Prints one page holding the graph: the size comes from Picture1 and the screen resolution,
    ''' and the image itself is rendered anew by Redraw.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim tmpBitmap As System.Drawing.Bitmap 'local temp bitmap variable which we'll fill with our clipboard bitmap
        Dim pageRectangle As System.Drawing.Rectangle 'local variable holding the rectangle used for the print processing
        Dim pageSize As System.Drawing.SizeF 'local variable holding the values of the referenced printing rectangle
        Dim hRes As Single, vRes As Single 'Page horizontal and vertical resolution values
        Dim ScaleFactor As Double 'local variable holding calculated scale factor for print out
        ' This bitmap supplies only the size for scaling. The printed image is read from the
        ' clipboard after Redraw.
        tmpBitmap = New Bitmap(Picture1.Width - 10, Picture1.Height - 10)
        'we need a page bounds rectangle
        pageRectangle = e.PageBounds
        ' The screen's resolution, which Windows also gives a new Bitmap (libgdiplus gives it 0).
        Using ScreenGraphics As Graphics = Picture1.CreateGraphics
            ' The screen resolution turns the bitmap's pixel size into inches for the page size.
            hRes = ScreenGraphics.DpiX
            vRes = ScreenGraphics.DpiY
        End Using

        'the image is drawn to 95% of the printer page width
        ScaleFactor = (0.95 * pageRectangle.Width / tmpBitmap.Width)

        'determine the size of our printing rectangle
        pageSize = New SizeF(CSng(ScaleFactor * tmpBitmap.Width / hRes), CSng(ScaleFactor * tmpBitmap.Height / vRes))
        ' With Picture1 600x400 (bitmap 590x390), a page 850 hundredths of an inch wide and 96
        ' DPI, the image is 0.95*850/96 ≈ 8.41 by 8.41*390/590 ≈ 5.56 inches; equal DpiX and DpiY
        ' keep the aspect ratio.
        tmpBitmap.Dispose()

        'set the print graphics InterpolationMode to high quality bicubic interpolation mode
        'for better scaled print output
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        'and the print graphics UI to inch, as system.namespace.Graphics wants it specified
        'manually if not a graphic UI to inch
        e.Graphics.PageUnit = System.Drawing.GraphicsUnit.Inch

        'Redraw displayhold
        My.Computer.Clipboard.Clear()
        ' Clearing the clipboard first keeps an older image from being printed, and mnuPrint stays
        ' checked only during Redraw so that only this render is sent to the clipboard.
        mnuPrint.Checked = True
        Redraw()
        mnuPrint.Checked = False

        'Get the bitmap from the clipboard
        tmpBitmap = My.Computer.Clipboard.GetImage
        ' The clipboard is cleared again so the print image does not stay there after printing.
        My.Computer.Clipboard.Clear()

        'and draw the temp graphics to the figure graphics rectangle
        e.Graphics.DrawImage(tmpBitmap, pageRectangle.Left, pageRectangle.Top, pageSize.Width, pageSize.Height)
        tmpBitmap.Dispose()

        'we wish to print only one page
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Builds a portrait print document with margins of 100 hundredths of an inch on each side and
    ''' prints it only if the print dialog returns OK.
    ''' </summary>
    Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        Try
            Dim PrintDocument As New System.Drawing.Printing.PrintDocument

            'set up the print document for printing
            AddHandler PrintDocument.PrintPage, AddressOf PrintDocument_PrintPage
            PrintDocument.DefaultPageSettings.Landscape = False
            Dim PageMargins As Printing.Margins
            PageMargins = New Printing.Margins(100, 100, 100, 100)
            PrintDocument.DefaultPageSettings.Margins = PageMargins
            PrintDialog1.Document = PrintDocument

            'print the document
            Dim resp As DialogResult
            resp = PrintDialog1.ShowDialog()
            If resp = System.Windows.Forms.DialogResult.OK Then
                PrintDocument.Print()
            End If

        Catch ex As System.Exception
            ' Any exception while setting up or printing is shown in a message box with Err.Number
            ' instead of being passed on.
            MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuPrint_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
        End Try
    End Sub
#End Region

End Class
