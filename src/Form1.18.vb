' Part of Form1 that draws graph grid lines and their numeric labels, links the angle-of-attack
' scroll bar to A_O_A, and handles choosing and deleting one of three airfoil slots. The grid
' routines map a 0-to-1 fraction onto the middle of frmDisplay.Picture1 or
' frmAngleOfAttackAdjustment.Picture1, depending on which graph menu item is checked. The scroll
' bar is first sized by Rescale_Alpha_Adjust_Bar, which raises Rescale_Flag so the Scroll handler
' skips its update while the bar is reset. Airfoil menu items hand off to the matching button's
' Click handler, which sets Airfoil and Num_Airfoil and then redraws. Deleting an airfoil moves
' every later slot's arrays down one index and clears the freed slot.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one vertical grid line at fraction X1 of the plot width, mapped into the 10%-90% band:
    ''' X1 = 0.5 on a 400-pixel-wide picture gives (0.4 + 0.1) * 400 = 200. Number is printed
    ''' centred beneath the line. Any runtime error shows a message box with the error number and
    ''' leaves the routine.
    ''' </summary>
    Public Sub Plot_Vertical_Grid_Line(ByRef e As System.Windows.Forms.PaintEventArgs, ByRef X1 As Double, ByRef Number As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
        Dim Line_Top_Pixel_X1, Line_Top_Pixel_Y1, Line_Bottom_Pixel_X1, Line_Bottom_Pixel_Y1 As Integer
        Dim PrintFont As System.Drawing.Font = New System.Drawing.Font("Arial", Screen_Font_Size)
        Dim SF As New System.Drawing.StringFormat
        Dim Sb As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        SF.Alignment = StringAlignment.Center
        On Error GoTo Err_Handler
        Dim Line_Pen As Pen = New Pen(System.Drawing.Color.FromArgb(255, Red, Green, Blue))
        Dim FixedNumber As String

        ' The three graph menus draw on frmDisplay, whose lines start at 15% of the height. The
        ' alpha view draws on frmAngleOfAttackAdjustment, whose lines start at 5%. Both end at
        ' 95%.
        If mnuGraphVsAlpha.Checked = True Or mnuLiftVsDrag.Checked = True Or mnuGraphVelocityVsAirfoil.Checked = True Then
            Line_Top_Pixel_X1 = CInt((0.8 * X1 + 0.1) * frmDisplay.Picture1.Width)
            Line_Top_Pixel_Y1 = CInt(0.15 * frmDisplay.Picture1.Height)
            Line_Bottom_Pixel_X1 = CInt((0.8 * X1 + 0.1) * frmDisplay.Picture1.Width)
            Line_Bottom_Pixel_Y1 = CInt(0.95 * frmDisplay.Picture1.Height)
        Else
            If mnuAlpha.Checked = True Then
                Line_Top_Pixel_X1 = CInt((0.8 * X1 + 0.1) * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Top_Pixel_Y1 = CInt(0.05 * frmAngleOfAttackAdjustment.Picture1.Height)
                Line_Bottom_Pixel_X1 = CInt((0.8 * X1 + 0.1) * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Bottom_Pixel_Y1 = CInt(0.95 * frmAngleOfAttackAdjustment.Picture1.Height)

            End If
        End If

        e.Graphics.DrawLine(Line_Pen, Line_Top_Pixel_X1, Line_Top_Pixel_Y1, Line_Bottom_Pixel_X1, Line_Bottom_Pixel_Y1)
        ' The label box is three font heights wide and one high, centred on the line's x and set
        ' 0.2 font heights below its bottom end.
        Dim Node_Text_Rect As Rectangle = New Rectangle(Line_Bottom_Pixel_X1 - (3 * PrintFont.GetHeight) / 2, Line_Bottom_Pixel_Y1 + 0.2 * PrintFont.GetHeight, 3 * PrintFont.GetHeight, PrintFont.GetHeight)
        ' Lift-versus-drag values are shown to four decimals; every other graph shows whole
        ' numbers.
        If mnuLiftVsDrag.Checked = True Then
            FixedNumber = FormatNumber(Number, 4)
        Else
            FixedNumber = FormatNumber(Number, 0)
        End If


        e.Graphics.DrawString(FixedNumber, PrintFont, Sb, Node_Text_Rect, SF)

        Line_Pen.Dispose()
        Sb.Dispose()

        PrintFont.Dispose()
        SF.Dispose()

        Exit Sub

Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Vertical_Grid_Line subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
    End Sub

    ''' <summary>
    ''' Draws a horizontal grid line at fraction Y of the plot height, with Number right-aligned
    ''' just left of the plot. Y = 0 lands at 95% of the height. Y = 1 lands at 15% on frmDisplay
    ''' (0.95 - 0.8) and at 5% on the alpha view (0.95 - 0.9), matching the vertical lines' top
    ''' ends.
    ''' </summary>
    Public Sub Plot_Horizontal_Grid_Line_Left(ByRef e As System.Windows.Forms.PaintEventArgs, ByRef Y As Double, ByRef Number As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
        ' e = Paint Event arguments
        ' Number = number to be placed on the left hand side of the image
        Dim Line_Left_Pixel_X1, Line_Left_Pixel_Y1, Line_Right_Pixel_X1, Line_Right_Pixel_Y1 As Integer
        Dim PrintFont As System.Drawing.Font = New System.Drawing.Font("Arial", Screen_Font_Size)
        Dim SF As New System.Drawing.StringFormat
        Dim Sb As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        SF.Alignment = StringAlignment.Far
        On Error GoTo Err_Handler
        Dim Line_Pen As Pen = New Pen(System.Drawing.Color.FromArgb(255, Red, Green, Blue))
        Dim FixedNumber As String = FormatNumber(Number, 2)

        If mnuGraphVsAlpha.Checked = True Or mnuLiftVsDrag.Checked = True Or mnuGraphVelocityVsAirfoil.Checked = True Then
            Line_Left_Pixel_X1 = CInt(0.9 * frmDisplay.Picture1.Width)
            Line_Left_Pixel_Y1 = CInt((0.95 - 0.8 * Y) * frmDisplay.Picture1.Height)
            Line_Right_Pixel_X1 = CInt(0.1 * frmDisplay.Picture1.Width)
            Line_Right_Pixel_Y1 = CInt((0.95 - 0.8 * Y) * frmDisplay.Picture1.Height)
        Else
            If mnuAlpha.Checked = True Then
                Line_Left_Pixel_X1 = CInt(0.9 * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Left_Pixel_Y1 = CInt((0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height)
                Line_Right_Pixel_X1 = CInt(0.1 * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Right_Pixel_Y1 = CInt((0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height)
            End If
        End If

        ' A value within 0.001 of zero is treated as the zero axis and drawn with the thick pen
        ' width; every other line uses the thin width.
        If Math.Abs(Number) < 0.001 Then
            Line_Pen.Width = Parameter_Screen_Thick_Width
        Else
            Line_Pen.Width = Parameter_Screen_Thin_Width
        End If
        'Draw the line
        e.Graphics.DrawLine(Line_Pen, Line_Left_Pixel_X1, Line_Left_Pixel_Y1, Line_Right_Pixel_X1, Line_Right_Pixel_Y1)
        ' Line_Right_Pixel_X1 is the left end at 10% of the width, so the box ends 2 pixels short
        ' of the plot. It is raised 0.6 font heights to sit level with the line.
        Dim Node_Text_Rect As Rectangle = New Rectangle(Line_Right_Pixel_X1 - 3 * PrintFont.GetHeight - 2, Line_Right_Pixel_Y1 - 0.6 * PrintFont.GetHeight, 3 * PrintFont.GetHeight, PrintFont.GetHeight)
        ' The label printed is formatted to three decimals.
        FixedNumber = FormatNumber(Number, 3)
        e.Graphics.DrawString(FixedNumber, PrintFont, Sb, Node_Text_Rect, SF)

        Line_Pen.Dispose()
        Sb.Dispose()

        PrintFont.Dispose()
        SF.Dispose()

        Exit Sub

Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Horizontal_Grid_Line_Left subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
    End Sub

    ''' <summary>
    ''' Same line placement as Plot_Horizontal_Grid_Line_Left, but the label goes at the right end
    ''' of the line and the pen keeps its default width.
    ''' </summary>
    Public Sub Plot_Horizontal_Grid_Line_Right(ByRef e As System.Windows.Forms.PaintEventArgs, ByRef Y As Double, ByRef Number As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
        ' e = Paint Event arguments
        ' Number = number to be placed on the right hand side of the image
        Dim Line_Left_Pixel_X1, Line_Left_Pixel_Y1, Line_Right_Pixel_X1, Line_Right_Pixel_Y1 As Integer
        Dim PrintFont As System.Drawing.Font = New System.Drawing.Font("Arial", Screen_Font_Size)
        Dim SF As New System.Drawing.StringFormat
        Dim Sb As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
        SF.Alignment = StringAlignment.Far
        On Error GoTo Err_Handler
        Dim Line_Pen As Pen = New Pen(System.Drawing.Color.FromArgb(255, Red, Green, Blue))

        If mnuGraphVsAlpha.Checked = True Or mnuLiftVsDrag.Checked = True Or mnuGraphVelocityVsAirfoil.Checked = True Then
            Line_Left_Pixel_X1 = CInt(0.1 * frmDisplay.Picture1.Width)
            Line_Left_Pixel_Y1 = CInt((0.95 - 0.8 * Y) * frmDisplay.Picture1.Height)
            Line_Right_Pixel_X1 = CInt(0.9 * frmDisplay.Picture1.Width)
            Line_Right_Pixel_Y1 = CInt((0.95 - 0.8 * Y) * frmDisplay.Picture1.Height)
        Else
            If mnuAlpha.Checked = True Then
                Line_Left_Pixel_X1 = CInt(0.1 * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Left_Pixel_Y1 = CInt((0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height)
                Line_Right_Pixel_X1 = CInt(0.9 * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Right_Pixel_Y1 = CInt((0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height)
            End If
        End If

        e.Graphics.DrawLine(Line_Pen, Line_Left_Pixel_X1, Line_Left_Pixel_Y1, Line_Right_Pixel_X1, Line_Right_Pixel_Y1)
        ' The box starts at the line's right end (90% of the width) and sits 0.7 font heights up.
        ' Because of the Far alignment, the text is pushed to the box's right edge.
        Dim Node_Text_Rect As Rectangle = New Rectangle(Line_Right_Pixel_X1, Line_Right_Pixel_Y1 - 0.7 * PrintFont.GetHeight, 3 * PrintFont.GetHeight, PrintFont.GetHeight)
        Dim FixedNumber As String = FormatNumber(Number, 3)
        e.Graphics.DrawString(FixedNumber, PrintFont, Sb, Node_Text_Rect, SF)

        Line_Pen.Dispose()
        Sb.Dispose()

        PrintFont.Dispose()
        SF.Dispose()

        Exit Sub

Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Horizontal_Grid_Line_Right subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
    End Sub

    ''' <summary>
    ''' Draws an unlabelled horizontal grid line at fraction Y, using the same mapping as the
    ''' labelled versions. It creates no font or brush, so only the pen is disposed.
    ''' </summary>
    Public Sub Plot_Horizontal_Grid_Line(ByRef e As System.Windows.Forms.PaintEventArgs, ByRef Y As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
        ' e = Paint Event arguments
        Dim Line_Left_Pixel_X1, Line_Left_Pixel_Y1, Line_Right_Pixel_X1, Line_Right_Pixel_Y1 As Integer

        On Error GoTo Err_Handler
        Dim Line_Pen As Pen = New Pen(System.Drawing.Color.FromArgb(255, Red, Green, Blue))


        If mnuGraphVsAlpha.Checked = True Or mnuLiftVsDrag.Checked = True Or mnuGraphVelocityVsAirfoil.Checked = True Then
            Line_Left_Pixel_X1 = CInt(0.1 * frmDisplay.Picture1.Width)
            Line_Left_Pixel_Y1 = CInt((0.95 - 0.8 * Y) * frmDisplay.Picture1.Height)
            Line_Right_Pixel_X1 = CInt(0.9 * frmDisplay.Picture1.Width)
            Line_Right_Pixel_Y1 = CInt((0.95 - 0.8 * Y) * frmDisplay.Picture1.Height)
        Else
            If mnuAlpha.Checked = True Then
                Line_Left_Pixel_X1 = CInt(0.1 * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Left_Pixel_Y1 = CInt((0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height)
                Line_Right_Pixel_X1 = CInt(0.9 * frmAngleOfAttackAdjustment.Picture1.Width)
                Line_Right_Pixel_Y1 = CInt((0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height)
            End If
        End If

        'Draw the line
        e.Graphics.DrawLine(Line_Pen, Line_Left_Pixel_X1, Line_Left_Pixel_Y1, Line_Right_Pixel_X1, Line_Right_Pixel_Y1)
        Line_Pen.Dispose()

        Exit Sub



Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Horizontal_Grid_Line subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
    End Sub

    ''' <summary>
    ''' Turns the scroll bar position into A_O_A and redraws the current airfoil, including any
    ''' smoothing selection.
    ''' </summary>
    Private Sub Alpha_Adjust_Bar_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Alpha_Adjust_Bar.Scroll
        Dim Max_Alpha As Double
        Dim Max_Alpha_Airfoil As Integer
        Dim Temp As Integer
        Dim i As Integer

        Max_Alpha_Airfoil = 0

        On Error GoTo Err_Handler

        ' Finds the airfoil whose last tabulated angle, Alpha(Num_Alpha, i), is largest, starting
        ' from -20 * Degree. If no airfoil exceeds that, Max_Alpha_Airfoil stays 0.
        If Num_Airfoil > 0 Then
            Max_Alpha = -20 * Degree

            For i = 0 To Num_Airfoil - 1
                If Max_Alpha < Alpha(Num_Alpha, i) Then
                    Max_Alpha = Alpha(Num_Alpha, i)
                    Max_Alpha_Airfoil = i
                End If
            Next i
        End If

        If Rescale_Flag = False Then
            ' This reduces to the largest angle minus NewValue * Degree / 100, so each scroll step
            ' is a hundredth of Degree and position 0 is the top angle. If that angle is 10 *
            ' Degree and NewValue is 250, A_O_A becomes 7.5 * Degree.
            A_O_A = Degree * (100 * Alpha(Num_Alpha, Max_Alpha_Airfoil) / Degree - eventArgs.NewValue) / 100
        End If
        ' Nothing is redrawn when the current slot holds no data or a rescale is in progress.
        If Foil_Data_Count(Airfoil) = 0 Or Rescale_Flag = True Then
        Else
            Display()
            If mnuSmoothSelected = True Then
                ' The two smoothing bounds are swapped into ascending order so the loop below runs
                ' even when the selection was made backwards.
                If SmoothFirst > SmoothLast Then
                    Temp = SmoothFirst
                    SmoothFirst = SmoothLast
                    SmoothLast = Temp
                End If
                For i = SmoothFirst To SmoothLast
                    If SmoothSelected(i) = True Then
                        CoordinateDraw(i)
                    End If
                Next i
                SelectedLineDraw()
            End If
        End If
        Exit Sub


Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Alpha_Adjust_Bar_Change subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")

    End Sub

    ''' <summary>
    ''' Sizes the scroll bar to cover the range from the smallest first angle, Alpha(0, j), to the
    ''' largest last angle, Alpha(Num_Alpha, j), across all loaded airfoils. It then puts the thumb
    ''' at the lowest angle.
    ''' </summary>
    Private Sub Rescale_Alpha_Adjust_Bar()
        Dim j As Integer, Min_Alpha, Max_Alpha As Double
        Dim Min_Alpha_Airfoil, Max_Alpha_Airfoil As Integer

        On Error GoTo Err_Handler

        Min_Alpha = 20 * Degree
        Max_Alpha = -20 * Degree
        ' The search starts at +20 and -20 Degree. An index stays 0 when no airfoil passes its
        ' starting bound.
        For j = 0 To Num_Airfoil - 1
            If Min_Alpha > Alpha(0, j) Then
                Min_Alpha = Alpha(0, j)
                Min_Alpha_Airfoil = j
            End If
            If Max_Alpha < Alpha(Num_Alpha, j) Then
                Max_Alpha = Alpha(Num_Alpha, j)
                Max_Alpha_Airfoil = j
            End If
        Next j

        Rescale_Flag = True

        ' A user can only drag a scroll bar to Maximum - LargeChange + 1, so LargeChange - 1 is
        ' added to make the reachable range equal the angle span in hundredths of Degree. With a
        ' span of 25 * Degree and LargeChange 10, Maximum = 2500 + 9 = 2509 and the reachable top
        ' is 2500.
        Alpha_Adjust_Bar.Maximum = CInt((Alpha(Num_Alpha, Max_Alpha_Airfoil) - Alpha(0, Min_Alpha_Airfoil)) * 100 / Degree + Alpha_Adjust_Bar.LargeChange - 1)
        Alpha_Adjust_Bar.Value = Alpha_Adjust_Bar.Maximum - Alpha_Adjust_Bar.LargeChange + 1

        ' This mirrors the Scroll handler's formula at the new Value: with a 25 * Degree span,
        ' A_O_A = top angle - 2500 * Degree / 100, which is the lowest angle.
        A_O_A = Alpha(Num_Alpha, Max_Alpha_Airfoil) - (Alpha_Adjust_Bar.Maximum - Alpha_Adjust_Bar.LargeChange + 1) * Degree / 100

        Rescale_Flag = False

        Exit Sub


Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Rescale_Alpha_Adjust_Bar subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")

    End Sub
    ''' <summary>
    ''' Passes the work to btnAirfoil1's Click handler, so the menu and the button take the same
    ''' path.
    ''' </summary>
    Public Sub mnuAirfoil_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAirfoil_1.Click
        btnAirfoil1.Select()
        btnAirfoil1.PerformClick()
    End Sub

    Private Sub Airfoil1_Select_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAirfoil1.Click
        Dim i As Integer

        mnuAirfoil_1.Checked = True
        mnuAirfoil_2.Checked = False
        mnuAirfoil_3.Checked = False
        Airfoil = 0


        ' Num_Airfoil counts the selected slot plus each other slot whose Foil_Data_Count is
        ' nonzero, because a nonzero count converts to True.
        Num_Airfoil = 1


        For i = 1 To 2
            If Foil_Data_Count(i) Then
                Num_Airfoil = Num_Airfoil + 1
            End If
        Next i

        ' The form and Big_Picture are cleared before the selected slot is drawn or blanked.
        Refresh()
        Big_Picture.Refresh()

        If Foil_Data_Count(0) Then
            Display()
        Else
            BlankDisplay()
        End If

    End Sub

    ''' <summary>
    ''' If slot 0 has no data, selection falls back to airfoil 1 and buttons 2 and 3 are disabled.
    ''' The button is enabled first because PerformClick raises Click only on a control that can be
    ''' selected.
    ''' </summary>
    Public Sub mnuAirfoil_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAirfoil_2.Click
        btnAirfoil2.Enabled = True

        If Foil_Data_Count(0) = 0 Then
            mnuAirfoil_1.Checked = True
            mnuAirfoil_2.Checked = False
            mnuAirfoil_3.Checked = False
            btnAirfoil2.Enabled = False
            btnAirfoil3.Enabled = False
            btnAirfoil1.Select()
            btnAirfoil1.PerformClick()
            Exit Sub
        End If

        btnAirfoil2.Select()
        btnAirfoil2.PerformClick()
        Exit Sub

    End Sub

    Private Sub Airfoil2_Select_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAirfoil2.Click
        Dim i As Integer

        mnuAirfoil_1.Checked = False
        mnuAirfoil_2.Checked = True
        mnuAirfoil_3.Checked = False

        Airfoil = 1


        Num_Airfoil = 1
        ' Step 2 visits only slots 0 and 2, the ones other than the selected slot 1.
        For i = 0 To 2 Step 2
            If Foil_Data_Count(i) Then
                Num_Airfoil = Num_Airfoil + 1
            End If
        Next i

        Refresh()
        Big_Picture.Refresh()


        If Foil_Data_Count(1) Then
            Display()
        Else
            BlankDisplay()

        End If

    End Sub

    ''' <summary>
    ''' Falls back in order. An empty slot 0 selects airfoil 1, an empty slot 1 selects airfoil 2,
    ''' and only when both hold data does airfoil 3 get selected.
    ''' </summary>
    Public Sub mnuAirfoil_3_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuAirfoil_3.Click
        btnAirfoil3.Enabled = True

        If Foil_Data_Count(0) = 0 Then
            mnuAirfoil_1.Checked = True
            mnuAirfoil_2.Checked = False
            mnuAirfoil_3.Checked = False
            btnAirfoil2.Enabled = False
            btnAirfoil3.Enabled = False
            btnAirfoil1.Select()
            btnAirfoil1.PerformClick()
        Else
            If Foil_Data_Count(1) = 0 Then
                mnuAirfoil_1.Checked = False
                mnuAirfoil_2.Checked = True
                mnuAirfoil_3.Checked = False
                btnAirfoil3.Enabled = False
                btnAirfoil2.Enabled = True
                btnAirfoil2.Select()
                btnAirfoil2.PerformClick()


            Else


                btnAirfoil3.Select()
                btnAirfoil3.PerformClick()
            End If

        End If
    End Sub

    Private Sub Airfoil3_Select_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAirfoil3.Click
        mnuAirfoil_1.Checked = False


        mnuAirfoil_2.Checked = False
        mnuAirfoil_3.Checked = True
        Airfoil = 2

        ' Slot 3 can only be reached with both earlier slots loaded, so the count is set to 3
        ' directly.
        Num_Airfoil = 3
        Refresh()
        Big_Picture.Refresh()

        If Foil_Data_Count(2) Then
            Display()
        Else
            BlankDisplay()
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the current airfoil by either dropping the last slot or
    ''' moving later slots down over it, and finally reselects an airfoil to rebuild the display.
    ''' </summary>
    Public Sub mnuDeleteAirfoil_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeleteAirfoil.Click
        On Error GoTo Err_Handler
        Dim Prompt, Message As String
        Dim DeleteAirfoil As Integer
        Dim i, j, k As Integer


        Message = "Do you want delete " & Header(Airfoil) & "?"
        Prompt = Me.Text

        DeleteAirfoil = MsgBox(Message, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Prompt)

        If DeleteAirfoil = MsgBoxResult.Yes Then
            Refresh()
            Big_Picture.Refresh()


            ' The button of the highest loaded slot is disabled, since that slot is the one that
            ' becomes empty.
            If 1 < Num_Airfoil Then
                If Num_Airfoil = 2 Then
                    btnAirfoil2.Enabled = False
                Else
                    btnAirfoil3.Enabled = False
                End If
            End If
            ' Deleting the last slot needs no data moves: its count is zeroed, its menu caption is
            ' reset, and the new last slot is selected. With 3 loaded and Airfoil = 2, Num_Airfoil
            ' becomes 2 and airfoil 2 is selected.
            If Airfoil = Num_Airfoil - 1 Then
                Foil_Data_Count(Airfoil) = 0
                Num_Airfoil = Num_Airfoil - 1
                If Num_Airfoil = 2 Then
                    mnuAirfoil_3.Text = "Airfoil 3"
                    mnuAirfoil_2_Click(mnuAirfoil_2, New System.EventArgs())
                Else
                    If Num_Airfoil = 1 Then
                        mnuAirfoil_2.Text = "Airfoil 2"
                        mnuAirfoil_1_Click(mnuAirfoil_1, New System.EventArgs())
                    Else
                        mnuAirfoil_1.Text = "Airfoil 1"
                        mnuAirfoil_1_Click(mnuAirfoil_1, New System.EventArgs())
                    End If
                End If


            Else

                ' Each slot above the deleted one is copied down one index across every
                ' per-airfoil array, including the per-angle tables for indices 0 to Num_Alpha.
                ' With three loaded and Airfoil = 0, slot 1 goes to 0 and slot 2 goes to 1.
                For j = Airfoil + 1 To Num_Airfoil - 1
                    Foil_Data_Count(j - 1) = Foil_Data_Count(j)
                    Chord(j - 1) = Chord(j)
                    Lower_LaminarTurbulent_Transition_Length(j - 1) = Lower_LaminarTurbulent_Transition_Length(j)
                    Upper_LaminarTurbulent_Transition_Length(j - 1) = Upper_LaminarTurbulent_Transition_Length(j)
                    Upper_Trailing_Edge_Angle(j - 1) = Upper_Trailing_Edge_Angle(j)
                    Lower_Trailing_Edge_Angle(j - 1) = Lower_Trailing_Edge_Angle(j)
                    Data_File(j - 1) = Data_File(j)
                    Header(j - 1) = Header(j)
                    Zero_Lift(j - 1) = Zero_Lift(j)
                    Pitch_Mom_0(j - 1) = Pitch_Mom_0(j)
                    Cm0_X(j - 1) = Cm0_X(j)
                    Cm0_Y(j - 1) = Cm0_Y(j)

                    For i = 0 To Num_Alpha
                        Reynolds(i, j - 1) = Reynolds(i, j)
                        Alpha(i, j - 1) = Alpha(i, j)
                        Free_Stream(i, j - 1) = Free_Stream(i, j)
                        Lift_Coef(i, j - 1) = Lift_Coef(i, j)
                        Pitch_Mom_25(i, j - 1) = Pitch_Mom_25(i, j)
                        Drag_Coef(i, j - 1) = Drag_Coef(i, j)
                        Upper_Separation_Length(i, j - 1) = Upper_Separation_Length(i, j)
                        Lower_Separation_Length(i, j - 1) = Lower_Separation_Length(i, j)
                        Upper_Transition_Length(i, j - 1) = Upper_Transition_Length(i, j)
                        Lower_Transition_Length(i, j - 1) = Lower_Transition_Length(i, j)
                        For k = 1 To 251
                            Gamma(k, i, j - 1) = Gamma(k, i, j)
                        Next k
                        For k = 1 To 501
                            Velocity(k, i, j - 1) = Velocity(k, i, j)
                            Press_Coef(k, i, j - 1) = Press_Coef(k, i, j)
                            Boundary_Thickness(k, i, j - 1) = Boundary_Thickness(k, i, j)
                        Next k
                    Next i

                    For k = 1 To 250
                        Air_Foil_Data_X(k, j - 1) = Air_Foil_Data_X(k, j)
                        Air_Foil_Data_Y(k, j - 1) = Air_Foil_Data_Y(k, j)
                        Pan_Length(k, j - 1) = Pan_Length(k, j)
                        Control_Length(k, j - 1) = Control_Length(k, j)
                        Control_X(k, j - 1) = Control_X(k, j)
                        Control_Y(k, j - 1) = Control_Y(k, j)
                        Theta(k, j - 1) = Theta(k, j)
                    Next k
                    For k = 1 To 501
                        Air_Foil_Profile_X(k, j - 1) = Air_Foil_Profile_X(k, j)
                        Air_Foil_Profile_Y(k, j - 1) = Air_Foil_Profile_Y(k, j)
                        Airfoil_Surface(k, j - 1) = Airfoil_Surface(k, j)
                        Air_Foil_Profile_Theta(k, j - 1) = Air_Foil_Profile_Theta(k, j)
                    Next k

                Next j
                ' The slot left empty at the top is cleared while Num_Airfoil still holds the old
                ' count. Only then is the count reduced.
                Foil_Data_Count(Num_Airfoil - 1) = 0
                Header(Num_Airfoil - 1) = ""
                If Num_Airfoil > 1 Then
                    Num_Airfoil = Num_Airfoil - 1
                End If
                ' Menu captions are rebuilt from the shifted headers. Slot 2 is always empty at
                ' this point, so its caption is plain.
                mnuAirfoil_1.Text = "Airfoil 1 - " & Header(0)
                If Header(1) = "" Then
                    mnuAirfoil_2.Text = "Airfoil 2"
                Else
                    mnuAirfoil_2.Text = "Airfoil 2 - " & Header(1)
                End If
                mnuAirfoil_3.Text = "Airfoil 3"

                ' The deleted slot was not the last, so Airfoil is 0 or 1 here. The same index now
                ' holds the airfoil that followed it.
                If Airfoil = 0 Then
                    mnuAirfoil_1_Click(mnuAirfoil_1, New System.EventArgs())
                Else
                    mnuAirfoil_2_Click(mnuAirfoil_2, New System.EventArgs())
                End If


            End If


        End If

        Exit Sub


Err_Handler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuDeleteAirfoil subroutine." & vbCrLf & "Please report all errors to support@wingworks.example")
    End Sub

    ''' <summary>
    ''' While an airfoil is loaded, Big_Picture shows the clipboard image while frmAbout's
    ''' tech-support handler runs. The airfoil is then drawn again with Display.
    ''' </summary>
    Public Sub mnuTechSupport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTechSupport.Click
        If Foil_Data_Count(Airfoil) Then
            Big_Picture.Image = My.Computer.Clipboard.GetImage
            Refresh()
        End If

        frmAbout.TechSupportEMail_Click(Nothing, New System.EventArgs())

        If Foil_Data_Count(Airfoil) Then
            Display()
            Refresh()

        End If
    End Sub

End Class
