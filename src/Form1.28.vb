' Writes the current airfoil's coordinates to a text file, opens the DXF save dialog, saves the
' three working directories to FileNames.txt on exit, and turns mouse actions on Big_Picture into
' on-screen read-outs. A smoothing segment is built across the three mouse handlers: MouseDown
' starts it or toggles interior points, MouseMove extends it while the button is held, and MouseUp
' checks its length and enables the option buttons. In the gamma, pressure and boundary views,
' AirfoilCoordinateSelected maps the mouse back into chord units and finds the nearest point, and
' AirfoilCoordinateSelectedDraw marks it and labels it. SurfaceVelocityResultsDisplay labels the
' chord-wise velocity or Cp curves at the mouse x. The handlers share MouseX/MouseY,
' SmoothFirst/SmoothLast/SmoothSelected and DisplaySurfaceVelocityResults, and the file routines
' all use VB file number 1, so only one of them may hold it open at a time.
Imports System.IO
Imports Microsoft.VisualBasic

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' .x and .Y components of Mouse Cursor screen position

    'Smooth selection

    'Graph Velocity and Pressure2


#Region "AirfoilSave"


    ''' <summary>
    ''' Writes one coordinate pair per line: x shifted by 0.5 so the stored range starts at 0, y
    ''' divided by chord, each right-aligned in a 12-character field with seven decimals.
    ''' </summary>
    Public Sub mnuAirfoilSaveTopFirst_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuAirfoilSaveTopFirst.Click
        Dim Cancel As Boolean

        ' Any failure below jumps to Err, which closes file 1 without showing a message.
        On Error GoTo Err

        ' An empty airfoil writes nothing and does not ask for a file name.
        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
        'Saves airfoil_data for Airfoil
        Big_Picture.Image = My.Computer.Clipboard.GetImage()
        ' The repaint happens before the save dialog so the picture is current while the dialog is
        ' open.
        Refresh()
        ' Cancel is passed by reference; if it comes back True, the file is never opened.
        Generic_Airfoil_Save(Cancel)
        If Cancel = True Then Exit Sub

        'Opens the file for output.
        FileOpen(1, Data_File(Airfoil), OpenMode.Output)
        'Store header information for airfoil
        PrintLine(1, Header(Airfoil))

        Dim I As Integer
        Dim X, line As String

        'Stores the top most coordinates and then progresses down
        'to the bottom most coordinates.

        For I = Foil_Data_Count(Airfoil) To 1 Step -1
            ' Example: with chord 2 and a stored x of -1, the written value is -1/2 + 0.5 = 0,
            ' then formatted to seven decimals.
            X = FormatNumber(Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) + 0.5, 7)
            ' Space pads on the left so the number ends at column 12; a formatted value longer
            ' than 12 characters makes the count negative, and Space raises an error for that.
            line = Space(12 - Len(X)) & X
            X = FormatNumber(Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil), 7)
            line = line & Space(12 - Len(X)) & X
            PrintLine(1, line)
        Next


        ' File 1 must be closed before SaveDirectoryInformation runs, because that routine opens
        ' the same file number.
        FileClose(1)
        SaveDirectoryInformation()

        Exit Sub
' Reached only on error; closing here releases file number 1 so later saves can open it again.
Err:
        FileClose(1)
    End Sub

  
    ''' <summary>
    ''' Nothing happens for an empty airfoil; otherwise the picture is refreshed around the modal
    ''' frmDXFSave dialog, so it is repainted after the dialog closes.
    ''' </summary>
    Public Sub mnuAirfoilSaveDXF_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuAirfoilSaveDXF.Click

        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
        ' Clipboard.GetImage returns Nothing when the clipboard holds no image, which clears the
        ' picture before the repaint.
        Big_Picture.Image = My.Computer.Clipboard.GetImage()
        Refresh()
        frmDXFSave.ShowDialog()
        Refresh()

    End Sub


      ''' <summary>
      ''' Overwrites FileNames.txt in Current_Directory with exactly three lines in this order:
      ''' design, results, airfoil directory.
      ''' </summary>
      Public Sub SaveDirectoryInformation()

        ' OpenMode.Output truncates any existing file, so only the latest three directories are
        ' kept.
        FileOpen(1, Current_Directory & "FileNames.txt", OpenMode.Output)
        PrintLine(1, Design_Directory)
        PrintLine(1, Results_Directory)
        PrintLine(1, Airfoil_Directory)
        FileClose(1)

    End Sub
#End Region
    ''' <summary>
    ''' The directories are written before End, because End stops the program at once and
    ''' FormClosing does not run.
    ''' </summary>
    Public Sub mnuFileEnd_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileEnd.Click

        'Closes all data files and ends program.
        SaveDirectoryInformation()
        End

    End Sub

    ''' <summary>
    ''' Asks for confirmation; on Yes it writes the same three directory lines as
    ''' SaveDirectoryInformation and ends the program, and on No it cancels the close.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is copied so the branch below can set it, and it is written back to eventArgs
        ' at the end.
        Dim eventArgsCancel As Boolean = eventArgs.Cancel
        Dim eventArgsCloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim Message As String

        ' User closes form by clicking the close button on the form        
        ' or by selecting Close from the form's control menu.
        If eventArgsCloseReason > 0 Then
            ' CloseReason.None is 0, so every known close reason takes this message.
            Message = "Do you really want to exit the application?"
        Else
            Message = "Do you really want to close the form?"
        End If

        ' Display the message to the user and act on the response.
        If MsgBox(Message, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) = MsgBoxResult.No Then
            ' A No answer keeps the form open; nothing is written.
            eventArgsCancel = True
        Else
            'Closes all data files and ends program.
            FileOpen(1, Current_Directory & "FileNames.txt", OpenMode.Output)
            PrintLine(1, Design_Directory)
            PrintLine(1, Results_Directory)
            PrintLine(1, Airfoil_Directory)
            FileClose(1)
            End
        End If
        ' Reached only after a No, because the Yes branch ends the program with End.
        eventArgs.Cancel = eventArgsCancel
    End Sub

#Region "MouseControl"

    ''' <summary>
    ''' With smoothing on, a left press starts a new segment at the nearest point and a right press
    ''' toggles an interior point; otherwise a press shows the read-out for the active graph.
    ''' </summary>
    Private Sub Big_Picture_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Big_Picture.MouseDown
        ' Integer division turns MouseButtons flags into small codes: Left &H100000 gives 1, Right
        ' &H200000 gives 2, Middle gives 4 and no button gives 0.
        Dim Button As Integer = eventArgs.Button \ &H100000
        Dim Shift As Integer = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim I As Integer

        ' Every mouse handler clears this flag first, so it is True only when the current event
        ' sets it below.
        DisplaySurfaceVelocityResults = False

        ' A move without a button, or an airfoil with no points, does nothing.
        If Button = 0 Or Foil_Data_Count(Airfoil) = 0 Then Exit Sub

        'Smoothing a right click has no effect
        If Button = 2 And mnuSmoothSelected = False Then Exit Sub

        ' Errors inside the handler end it silently at Err.
        On Error GoTo Err

        MouseX = eventArgs.X
        MouseY = eventArgs.Y

        Dim First As Integer
        Dim Last As Integer
        Dim TrailingEdgeIndex As Integer

        'Smooth Section which follows
        If mnuSmoothSelected = True Then
            ' MouseMove sets the Cross cursor only when the pointer is within 5 pixels of a point,
            ' so a press away from any point is ignored.
            If Me.Cursor <> System.Windows.Forms.Cursors.Cross Then Exit Sub

            If Button = 2 Then 'The right mouse button was pressed
                ' The segment may have been dragged backwards; the swap, with First as the
                ' temporary, keeps SmoothFirst <= SmoothLast for the range checks and loops below.
                If SmoothFirst > SmoothLast Then
                    First = SmoothFirst
                    SmoothFirst = SmoothLast
                    SmoothLast = First
                End If

                AirfoilCoordinateSelected(MouseX, MouseY, I)

                ' Only points strictly inside the segment can be toggled, so both end points stay
                ' selected.
                If I <= SmoothFirst Or I >= SmoothLast Then Exit Sub

                'Trailing Edge is not selectable for smoothing
                TrailingEdgeIndex = 2
                ' Walks from index 2 while x keeps falling, stopping at the first index whose x is
                ' not smaller than the one before it. Example: x = 0.5, 0.3, 0.1, -0.5, -0.2 stops
                ' at 5, and one is subtracted to give 4.
                Do While Air_Foil_Data_X(TrailingEdgeIndex, Airfoil) < Air_Foil_Data_X(TrailingEdgeIndex - 1, Airfoil)
                    TrailingEdgeIndex = TrailingEdgeIndex + 1
                Loop
                ' The result is the last index of the opening run of falling x, the point with the
                ' smallest x in that run.
                TrailingEdgeIndex = TrailingEdgeIndex - 1
                If I = TrailingEdgeIndex Then Exit Sub

                ' Toggles the point, so a second right press on the same point removes it.
                If SmoothSelected(I) = False Then
                    SmoothSelected(I) = True
                Else
                    SmoothSelected(I) = False
                End If

                ' The redraw comes first, then the selected markers and the line are drawn on top
                ' of it.
                Display() 'Clean previous lines

                First = SmoothFirst
                Last = SmoothLast
                ' Only the SmoothFirst..SmoothLast range is scanned, so selections outside it are
                ' not drawn.
                For I = First To Last

                    ' Draws the others previously selected coordinates
                    If SmoothSelected(I) = True Then CoordinateDraw(I)
                Next

                SelectedLineDraw() 'Draws line through selected coordinates

                Exit Sub
            End If
            ' If the left mouse button is pressed, the first coordinate is selected.
            For I = 1 To Foil_Data_Count(Airfoil)
                ' A left press discards the previous segment entirely before a new start point is
                ' chosen.
                SmoothSelected(I) = False
            Next

            SmoothFirst = 0
            SmoothLast = 0

            Display()

            AirfoilCoordinateSelected(MouseX, MouseY, I) ' find the first selected coordinate & draws it

            SmoothFirst = I
            CoordinateDraw(I)
            SmoothSelected(I) = True

            Exit Sub
        End If

        If mnuGraphVelocity.Checked = True Or mnuGraphPressure2.Checked = True Then

            ' The hot zone is the plot band, 2.5%–97.5% of the width and 5%–97.5% of the height.
            ' Example: a width of 800 gives x from 20 to 780.
            X1Mouse = 2.5 / 100 * Big_Picture.Width
            X2Mouse = 97.5 / 100 * Big_Picture.Width
            Y1Mouse = 5.0 / 100 * Big_Picture.Height
            Y2Mouse = 97.5 / 100 * Big_Picture.Height
            If MouseX < X1Mouse Or MouseX > X2Mouse Or MouseY < Y1Mouse Or MouseY > Y2Mouse Then Exit Sub

            ' The flag is set just before Display(), so it is True during that redraw only for
            ' presses inside the band.
            DisplaySurfaceVelocityResults = True

            Display()

        End If

        ' These views use the rotated, nearest-point read-out; the redraw removes the previous
        ' marker before the new one is drawn.
        If mnuGraphGamma.Checked = True Or mnuGraphPressure.Checked = True Or mnuGraphBoundary.Checked = True Then
            'Cleans previous lines and circles.
            Display()

            AirfoilCoordinateSelected(MouseX, MouseY, I)

            ' Draws circles on selected coordinates.

            AirfoilCoordinateSelectedDraw(I)
        End If
        Exit Sub
Err:
    End Sub

    ''' <summary>
    ''' With no button held in smoothing mode, this switches the cursor over points; a left drag
    ''' extends the segment; with a button held in the other modes, it repeats the MouseDown
    ''' read-out so the marker follows the drag.
    ''' </summary>
    Private Sub Big_Picture_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Big_Picture.MouseMove
        Dim Button As Integer = eventArgs.Button \ &H100000
        Dim Shift As Integer = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim I As Integer
        Dim X0 As Double
        Dim Y0 As Double

        ' Cleared on every move, so the velocity read-out disappears unless the pointer is still
        ' in the band.
        DisplaySurfaceVelocityResults = False

        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub

        On Error GoTo Err

        MouseX = eventArgs.X
        MouseY = eventArgs.Y

        ' Hover test in smoothing mode; it uses the unrotated mapping from chord units to screen
        ' (screen y grows downward, hence the minus sign).
        If mnuSmoothSelected = True And Button = 0 Then

            For I = 1 To Foil_Data_Count(Airfoil)
                X0 = Center_X + Air_Foil_Data_X(I, Airfoil) * Scale_Factor / Chord(Airfoil)
                Y0 = Center_Y - Air_Foil_Data_Y(I, Airfoil) * Scale_Factor / Chord(Airfoil)

                ' A point counts as hit when the pointer is within 5 pixels of it both
                ' horizontally and vertically, a square rather than a circle.
                If Math.Abs(MouseX - X0) < 5 And Math.Abs(MouseY - Y0) < 5 Then
                    Me.Cursor = System.Windows.Forms.Cursors.Cross
                    Exit Sub
                End If
                ' The cursor is reset after each missed point, so it ends as Default when no point
                ' is near.
                Me.Cursor = System.Windows.Forms.Cursors.Default

            Next
        End If


        ' The drag is followed only after a left press has set SmoothFirst and the press landed on
        ' a point (Cross cursor).
        If Button = 1 And mnuSmoothSelected = True And SmoothFirst <> 0 And Me.Cursor = System.Windows.Forms.Cursors.Cross Then

            ' SmoothLast takes the lowest-index point within 5 pixels.
            For I = 1 To Foil_Data_Count(Airfoil)
                X0 = Center_X + Air_Foil_Data_X(I, Airfoil) * Scale_Factor / Chord(Airfoil)
                Y0 = Center_Y - Air_Foil_Data_Y(I, Airfoil) * Scale_Factor / Chord(Airfoil)

                If Math.Abs(MouseX - X0) < 5 And Math.Abs(MouseY - Y0) < 5 Then
                    SmoothLast = I
                    Exit For
                End If

            Next

            If I = Foil_Data_Count(Airfoil) + 1 Then Exit Sub

            Display()

            CoordinateDraw(SmoothFirst)
            SelectedLineDraw()

        End If

        ' The rest runs only while a button is held and smoothing is off.
        If Button = 0 Or mnuSmoothSelected = True Then Exit Sub

        If mnuGraphVelocity.Checked = True Or mnuGraphPressure2.Checked = True Then

            X1Mouse = 2.5 / 100 * Big_Picture.Width
            X2Mouse = 97.5 / 100 * Big_Picture.Width
            Y1Mouse = 5.0 / 100 * Big_Picture.Height
            Y2Mouse = 97.5 / 100 * Big_Picture.Height
            If MouseX < X1Mouse Or MouseX > X2Mouse Or MouseY < Y1Mouse Or MouseY > Y2Mouse Then Exit Sub

            DisplaySurfaceVelocityResults = True

            Display()
        End If

        If mnuGraphGamma.Checked = True Or mnuGraphPressure.Checked = True Or mnuGraphBoundary.Checked = True Then

            'Cleans previous lines and circles.
            Display()

            AirfoilCoordinateSelected(MouseX, MouseY, I)

            'Draws circles on selected coordinates.

            AirfoilCoordinateSelectedDraw(I)
        End If

        Exit Sub
Err:
    End Sub

    ''' <summary>
    ''' Only a left release does anything; in smoothing mode it finishes the segment, otherwise it
    ''' clears the read-out with a redraw.
    ''' </summary>
    Private Sub Big_Picture_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Big_Picture.MouseUp
        Dim Button As Integer = eventArgs.Button \ &H100000
        Dim Shift As Integer = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim I As Integer


        DisplaySurfaceVelocityResults = False


        ' Checking Button before Foil_Data_Count also makes right and middle releases skip the
        ' read-out clearing below.
        If Button <> 1 Or Foil_Data_Count(Airfoil) = 0 Then Exit Sub

        On Error GoTo Err

        MouseX = eventArgs.X
        MouseY = eventArgs.Y

        Dim Temp As Integer
        Dim First As Integer
        Dim Last As Integer

        'Smooth Section
        If mnuSmoothSelected = True And Button = 1 Then

            ' A release away from every point leaves the segment as MouseMove left it.
            If Me.Cursor <> System.Windows.Forms.Cursors.Cross Then Exit Sub

            AirfoilCoordinateSelected(MouseX, MouseY, I)

            SmoothLast = I

            ' A segment needs at least three points. Example: first 5 and last 6 differ by 1 and
            ' are rejected; 5 and 7 cover 5, 6 and 7 and are accepted.
            If Math.Abs(SmoothFirst - SmoothLast) < 2 Then
                MsgBox("The selected segment is too short." & Chr(13) & Chr(10) & _
                                "It must contain at least three sets of coordinates.")

                For I = 1 To Foil_Data_Count(Airfoil)
                    SmoothSelected(I) = False
                Next

                SmoothFirst = 0
                SmoothLast = 0

                Display()
                Exit Sub
            End If


            ' The swap puts the lower index first, so the For loop below runs upward.
            If SmoothFirst > SmoothLast Then
                Temp = SmoothFirst
                SmoothFirst = SmoothLast
                SmoothLast = Temp
            End If

            CoordinateDraw(I) ' Draws the last selected coordinate 
            SmoothSelected(I) = True


            'Trailing Edge is not selectable for smoothing
            Dim TrailingEdgeInd As Integer = 2
            ' Same search as in MouseDown for the last index of the opening run of falling x.
            Do While Air_Foil_Data_X(TrailingEdgeInd, Airfoil) < Air_Foil_Data_X(TrailingEdgeInd - 1, Airfoil)
                TrailingEdgeInd = TrailingEdgeInd + 1
            Loop
            Dim TrailingEdge As Integer = TrailingEdgeInd - 1

            ' When the segment spans that point, it is forced into the selection, and MouseDown
            ' later refuses to toggle it off.
            If SmoothFirst < TrailingEdge And SmoothLast > TrailingEdge Then
                SmoothSelected(TrailingEdge) = True
            End If

            First = SmoothFirst
            Last = SmoothLast
            For I = First To Last

                ' Draws the others previously selected coordinates
                If SmoothSelected(I) = True Then CoordinateDraw(I)
            Next

            SelectedLineDraw()

            ' A finished segment enables options 0, 3, 4 and 5 and disables 1 and 2.
            OptionButton0.Enabled = True
            OptionButton1.Enabled = False
            OptionButton2.Enabled = False
            OptionButton3.Enabled = True
            OptionButton4.Enabled = True
            OptionButton5.Enabled = True

            Exit Sub
        End If


        'Cleans the previous line and circles

        Display()
        ' Outside smoothing, the release only redraws, which removes the read-out marker drawn
        ' during press or drag.
        Exit Sub
Err:
    End Sub

#End Region

#Region "Maths"

    Private Sub AirfoilCoordinateSelected(ByRef X As Integer, ByRef Y As Integer, ByRef I As Integer)
        'FUNCTION: AirfoilCoordinateSelected
        'PURPOSE: Determine index of closest airfoil point to X and Y mouse location

        On Error GoTo Err

        Dim YC As Double
        Dim XC As Double
        Dim YA As Double ' The graph Y coordinate closer to the airfoil surface coordinates
        Dim XA As Double ' The graph X coordinate closer to the airfoil surface coordinates
        Dim Distance As Double
        Dim SmallerDistance As Double
        Dim J As Integer
        ' Records whether the end points were nudged below, so they can be put back before
        ' leaving.
        Dim Cambiado As Boolean = False 'To know if there were repetead points

        'In order to use the mouse coordinates they are
        ' converted to airfoil data which are rotated around the .5
        XC = (X - Center_X) * Chord(Airfoil) / Scale_Factor
        YC = (-Y + Center_Y) * Chord(Airfoil) / Scale_Factor

        If mnuGraphGamma.Checked = True Or mnuGraphPressure.Checked = True Or mnuGraphBoundary.Checked = True Then
            ' In these views the plot is rotated by A_O_A, so the point is rotated back by -A_O_A.
            ' YA becomes the unrotated x and XA the unrotated y, which is why YA is compared with
            ' the X arrays below.
            YA = YC * Math.Sin(-A_O_A) + XC * Math.Cos(-A_O_A)
            XA = YC * Math.Cos(-A_O_A) - XC * Math.Sin(-A_O_A)
        Else
            ' Other views are drawn without rotation, so only the names are crossed to fit the
            ' comparisons below.
            YA = XC
            XA = YC
        End If


        If mnuGraphPressure.Checked = True Or mnuGraphBoundary.Checked = True Then
            'Finds Air_Foil_Profile coordinate (X, Y) closer to the selected location
            'Removes the repeated points and inserts others

            If Air_Foil_Profile_Y(1, Airfoil) = Air_Foil_Profile_Y(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) Then
                ' When the two ends share a y, point 1 is moved down and the last point up by
                ' 1e-10. A press below then picks point 1 and a press above picks the last point,
                ' instead of the tie rule deciding.
                Air_Foil_Profile_Y(1, Airfoil) = Air_Foil_Profile_Y(1, Airfoil) - 0.0000000001
                Air_Foil_Profile_Y(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) = Air_Foil_Profile_Y(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) + 0.0000000001
                Cambiado = True
            End If

            ' The profile has 2 * count - 1 points; the search starts at the last one and runs
            ' down to 1.
            I = 2 * Foil_Data_Count(Airfoil) - 1
            'distance from point in question
            Distance = ((Air_Foil_Profile_X(I, Airfoil) - YA) ^ 2 + (Air_Foil_Profile_Y(I, Airfoil) - XA) ^ 2) ^ 0.5
            'Stores the initial minimum distance
            SmallerDistance = Distance
            ' J holds the best index so far.
            J = I
            'Searches for the minimum distance
            Do While I > 1
                I = I - 1
                'distance from point in question
                Distance = ((Air_Foil_Profile_X(I, Airfoil) - YA) ^ 2 + (Air_Foil_Profile_Y(I, Airfoil) - XA) ^ 2) ^ 0.5
                ' The strict less-than keeps the higher index when two distances are equal.
                If Distance < SmallerDistance Then
                    SmallerDistance = Distance
                    J = I
                End If
            Loop

            I = J

            ' Undoes the nudge so the shared profile data is left as it was found.
            If Cambiado = True Then
                'Back to the original values
                Air_Foil_Profile_Y(1, Airfoil) = Air_Foil_Profile_Y(1, Airfoil) + 0.0000000001
                Air_Foil_Profile_Y(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) = Air_Foil_Profile_Y(2 * Foil_Data_Count(Airfoil) - 1, Airfoil) - 0.0000000001
            End If
            Exit Sub


        Else
            'Finds Air_Foil_Data coordinate (X, Y) closer than the selected location
            'Removes the repeated points and inserts others
            If Air_Foil_Data_Y(1, Airfoil) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil) Then
                ' Same end-point nudge as above, applied to the data points.
                Air_Foil_Data_Y(1, Airfoil) = Air_Foil_Data_Y(1, Airfoil) - 0.0000000001
                Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil) + 0.0000000001
                Cambiado = True
            End If

            ' Same downward nearest-point search over the Foil_Data_Count data points.
            I = Foil_Data_Count(Airfoil)
            'distance from point in question
            Distance = ((Air_Foil_Data_X(I, Airfoil) - YA) ^ 2 + (Air_Foil_Data_Y(I, Airfoil) - XA) ^ 2) ^ 0.5
            'Stores the initial minimum distance
            SmallerDistance = Distance
            J = I

            Do While I > 1
                I = I - 1
                'distance from point in question
                Distance = ((Air_Foil_Data_X(I, Airfoil) - YA) ^ 2 + (Air_Foil_Data_Y(I, Airfoil) - XA) ^ 2) ^ 0.5
                If Distance < SmallerDistance Then
                    SmallerDistance = Distance
                    J = I
                End If
            Loop

            I = J

            If Cambiado = True Then
                'Back to the original values
                Air_Foil_Data_Y(1, Airfoil) = Air_Foil_Data_Y(1, Airfoil) + 0.0000000001
                Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil) = Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil) - 0.0000000001
            End If
        End If


        Exit Sub
Err:
    End Sub
    Private Sub AirfoilCoordinateSelectedDraw(ByRef I As Integer)
        'SUBROUTINE: AirfoilCoordinateSelectedDraw
        'PURPOSE: Draw the data on the current airfoil

        Dim X As Double
        Dim Y As Double
        Dim XB As Double
        Dim YB As Double
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim XC, YC As Integer ' Circle Center
        Dim A As String

        ' Solid Brush used to fill circles
        Dim DBrush As Drawing.SolidBrush = New Drawing.SolidBrush(Drawing.Color.FromArgb(255, 0, 0, 255))
        'Drawing font and string format
        Dim DFont As Drawing.Font = New Drawing.Font("Arial", 8)
        Dim SFormat As Drawing.StringFormat = New Drawing.StringFormat
        SFormat.Alignment = Drawing.StringAlignment.Center

        Dim G As Drawing.Graphics

        ' CreateGraphics draws on the control's surface directly; the drawing is not kept when the
        ' control repaints.
        G = Big_Picture.CreateGraphics()


        On Error GoTo Err
        A = ""
        If mnuGraphPressure.Checked = True Or mnuGraphBoundary.Checked = True Then
            X = Air_Foil_Profile_X(I, Airfoil) / Chord(Airfoil)
            Y = Air_Foil_Profile_Y(I, Airfoil) / Chord(Airfoil)
        Else
            X = Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil)
            Y = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)
        End If
        ' Rotates the chord-normalised point by A_O_A; AirfoilCoordinateSelected applies the
        ' inverse rotation.
        XB = Y * Math.Sin(A_O_A) + X * Math.Cos(A_O_A)
        YB = Y * Math.Cos(A_O_A) - X * Math.Sin(A_O_A)

        ' Screen position of the surface point; Y2 is also the reference for placing the label.
        X2 = XB * Scale_Factor + Center_X
        Y2 = -YB * Scale_Factor + Center_Y

        ' The gamma marker sits off the surface along the normal (angle Theta - A_O_A + pi/2), at
        ' a distance of 100 * |gamma| / Vortex_Scale chords.
        If mnuGraphGamma.Checked = True Then
            G.FillEllipse(DBrush, New Rectangle(X2 - Circle_Screen_Large / 2, Y2 - Circle_Screen_Large / 2, Circle_Screen_Large, Circle_Screen_Large))

            GammaPlot(I) = Interpolate_2(I, Airfoil, "Gamma")

            XC = CInt((XB + Math.Cos(Air_Foil_Profile_Theta(2 * I - 1, Airfoil) - A_O_A + Pi / 2) _
                  * 100 * Math.Abs(GammaPlot(I)) / Vortex_Scale) * Scale_Factor) + Center_X
            YC = CInt((-(YB + Math.Sin(Air_Foil_Profile_Theta(2 * I - 1, Airfoil) - A_O_A + Pi / 2) _
                  * 100 * Math.Abs(GammaPlot(I)) / Vortex_Scale)) * Scale_Factor) + Center_Y

            G.FillEllipse(DBrush, New Rectangle(XC - Circle_Screen_Large / 2, YC - Circle_Screen_Large / 2, Circle_Screen_Large, Circle_Screen_Large))

            ' The label's x/c adds 0.5 to the unrotated x to measure from the leading end, as the
            ' file save does.
            A = "x/c: " & FormatNumber(X + 0.5, 3) & Chr(13) & Chr(10) & "y/c: " & FormatNumber(Y, 3) & Chr(13) & Chr(10) & FormatNumber(GammaPlot(I), 5)

        End If

        If mnuGraphPressure.Checked = True Then
            G.FillEllipse(DBrush, New Rectangle(X2 - Circle_Screen_Large / 2, Y2 - Circle_Screen_Large / 2, Circle_Screen_Large, Circle_Screen_Large))

            PressPlot(I) = Interpolate_2(I, Airfoil, "Press_Coef")

            ' The offset along the normal is |Cp| / Press_Scale chords, so positive and negative
            ' Cp point the same way.
            XC = (XB + Math.Cos(Air_Foil_Profile_Theta(I, Airfoil) - A_O_A + Pi / 2) _
            * Math.Abs(PressPlot(I)) / Press_Scale) * Scale_Factor + Center_X
            YC = (-(YB + Math.Sin(Air_Foil_Profile_Theta(I, Airfoil) - A_O_A + Pi / 2) _
               * Math.Abs(PressPlot(I)) / Press_Scale)) * Scale_Factor + Center_Y

            G.FillEllipse(DBrush, New Rectangle(XC - Circle_Screen_Large / 2, YC - Circle_Screen_Large / 2, Circle_Screen_Large, Circle_Screen_Large))

            A = "x/c: " & FormatNumber(X + 0.5, 3) & Chr(13) & Chr(10) & "y/c: " & FormatNumber(Y, 3) & Chr(13) & Chr(10) & FormatNumber(PressPlot(I), 5)

        End If

        If mnuGraphBoundary.Checked = True Then
            ' The boundary marker is offset before rotation: the surface point is moved along
            ' Theta + pi/2 by thickness * Boundary_Scale, normalised by chord, then rotated by
            ' A_O_A.
            BL_Thickness(I) = Interpolate_2(I, Airfoil, "Boundary_Thickness")
            X = (Air_Foil_Profile_Y(I, Airfoil) + Math.Sin(Air_Foil_Profile_Theta(I, Airfoil) + Pi / 2) * BL_Thickness(I) * Boundary_Scale) / Chord(Airfoil) * Math.Sin(A_O_A) _
                + (Air_Foil_Profile_X(I, Airfoil) + Math.Cos(Air_Foil_Profile_Theta(I, Airfoil) + Pi / 2) * BL_Thickness(I) * Boundary_Scale) / Chord(Airfoil) * Math.Cos(A_O_A)


            Y = (Air_Foil_Profile_Y(I, Airfoil) + Math.Sin(Air_Foil_Profile_Theta(I, Airfoil) + Pi / 2) * BL_Thickness(I) * Boundary_Scale) / Chord(Airfoil) * Math.Cos(A_O_A) _
                - (Air_Foil_Profile_X(I, Airfoil) + Math.Cos(Air_Foil_Profile_Theta(I, Airfoil) + Pi / 2) * BL_Thickness(I) * Boundary_Scale) / Chord(Airfoil) * Math.Sin(A_O_A)


            ' X and Y here are the rotated marker position, so the label below shows rotated
            ' coordinates in this view.
            XC = X * Scale_Factor + Center_X
            YC = -Y * Scale_Factor + Center_Y
            G.FillEllipse(DBrush, New Rectangle(XC - Circle_Screen_Large / 2, YC - Circle_Screen_Large / 2, Circle_Screen_Large, Circle_Screen_Large))

            A = "x/c: " & FormatNumber(X + 0.5, 3) & Chr(13) & Chr(10) & "y/c: " & FormatNumber(Y, 3) & Chr(13) & Chr(10) _
            & FormatNumber(BL_Thickness(I) / Chord(Airfoil), 7)
        End If
        'Prepare Brush and Draw string near selected point

        DBrush.Color = Drawing.Color.FromArgb(255, 0, 0, 0)
        ' A is empty when none of the three views is checked, and XC and YC are still 0.
        Dim RectF As Rectangle = New Rectangle(XC - 40, YC, 80, 3 * DFont.GetHeight)
        ' The label goes above the marker when the marker is above the surface point, otherwise
        ' below it, so it stays clear of the airfoil.
        If YC < Y2 Then
            RectF.Y = YC - CInt(3.5 * DFont.GetHeight)
        Else
            RectF.Y = YC + CInt(0.5 * DFont.GetHeight)
        End If

        G.DrawString(A, DFont, DBrush, RectF, SFormat)

        ' The graphics object, brush, font and format are released here on the normal path.
        G.Dispose()
        DBrush.Dispose()
        DFont.Dispose()
        SFormat.Dispose()

        Exit Sub
Err:
    End Sub

    ''' <summary>
    ''' Draws the read-out of the Surface Velocity or Cp vs chord view at the mouse's x: a marker
    ''' on each surface's curve and a label with x/c and the upper- and lower-surface v/V or Cp,
    ''' interpolated at the current A_O_A as Velocity_Draw and Pressure_Draw2 do.
    ''' </summary>
    Private Sub SurfaceVelocityResultsDisplay(ByRef drawingBuffer As Object)
        Dim I, N As Integer
        Dim X, X1, X2, V, Upper, Lower As Double
        Dim Upper_Found, Lower_Found As Boolean
        Dim XC, YU, YL, Base_Y As Integer
        Dim Unit_Height As Double
        Dim A, Name As String

        ' The brush is blue for the markers and is changed to black for the label later.
        Dim DBrush As Drawing.SolidBrush = New Drawing.SolidBrush(Drawing.Color.FromArgb(255, 0, 0, 255))
        Dim DFont As Drawing.Font = New Drawing.Font("Arial", 8)
        Dim SFormat As Drawing.StringFormat = New Drawing.StringFormat
        SFormat.Alignment = Drawing.StringAlignment.Center

        On Error GoTo Err
        ' Works over all 2 * count - 1 profile points; the arrays are dimensioned 0..N and index 0
        ' is not used.
        N = 2 * Foil_Data_Count(Airfoil) - 1
        Dim Velocity(N), Value(N) As Double
        ' The free-stream speed is stored in Speed (not a local) and divides every velocity to
        ' give v/V.
        Speed = Interpolate_1(Airfoil, "Free_Stream")
        For I = 1 To N
            Velocity(I) = Interpolate_2(I, Airfoil, "Velocity")
            If mnuGraphPressure2.Checked = True Then
                Value(I) = Interpolate_2(I, Airfoil, "Press_Coef")
            Else
                ' v/V is taken as a magnitude, while the sign of Velocity still tells the two
                ' surfaces apart below.
                Value(I) = Math.Abs(Velocity(I) / Speed)
            End If
        Next I

        ' Chord fraction about mid-chord, as the views plot Air_Foil_Profile_X / Chord.
        X = (MouseX - Center_X) / Scale_Factor
        ' Each panel that spans X gives a linear value; lower-surface velocities are negative.
        For I = 1 To N - 1
            X1 = Air_Foil_Profile_X(I, Airfoil) / Chord(Airfoil)
            X2 = Air_Foil_Profile_X(I + 1, Airfoil) / Chord(Airfoil)
            ' The product is <= 0 exactly when X lies between X1 and X2 inclusive; equal ends are
            ' skipped to avoid dividing by zero.
            If (X - X1) * (X - X2) <= 0 And X1 <> X2 Then
                ' Linear interpolation. Example: X1 = 0.1, X2 = 0.2, values 1.2 and 1.4, X = 0.15
                ' gives 1.3.
                V = Value(I) + (Value(I + 1) - Value(I)) * (X - X1) / (X2 - X1)
                ' A positive velocity sum assigns the panel to the upper surface; a later spanning
                ' panel overwrites an earlier one on the same surface.
                If Velocity(I) + Velocity(I + 1) > 0 Then
                    Upper = V
                    Upper_Found = True
                Else
                    Lower = V
                    Lower_Found = True
                End If
            End If
        Next I
        ' Without a value on both surfaces nothing is drawn; the jump only skips to the disposal.
        If Not (Upper_Found And Lower_Found) Then GoTo Err

        ' The same vertical scales as Velocity_Draw and Pressure_Draw2.
        If mnuGraphPressure2.Checked = True Then
            Name = "Cp"
            ' Cp is drawn downward from a baseline at 82.5% of the height. Example: height 400 and
            ' Press_Scale2 1000 give 100 px per unit and a baseline of 330, so Cp = -1 lands at y
            ' 230.
            Unit_Height = CInt(Big_Picture.Height * Press_Scale2 / 4000)
            Base_Y = 0.825 * Big_Picture.Height
            YU = CInt(Upper * Unit_Height) + Base_Y
            YL = CInt(Lower * Unit_Height) + Base_Y
        Else
            Name = "v/V"
            ' v/V = 1 sits at mid-height and larger values go up. Example: height 400 and
            ' Velocity_Scale 1000 give 100 px per unit, so 1.5 lands at 200 - 50 = 150.
            Unit_Height = CInt(Big_Picture.Height * Velocity_Scale / 4000)
            Base_Y = CInt(Big_Picture.Height / 2)
            YU = CInt(-(Upper - 1) * Unit_Height) + Base_Y
            YL = CInt(-(Lower - 1) * Unit_Height) + Base_Y
        End If
        ' Both markers share the mouse's screen x.
        XC = MouseX

        drawingBuffer.Graphics.FillEllipse(DBrush, New Rectangle(XC - Circle_Screen_Large / 2, YU - Circle_Screen_Large / 2, Circle_Screen_Large, Circle_Screen_Large))
        drawingBuffer.Graphics.FillEllipse(DBrush, New Rectangle(XC - Circle_Screen_Large / 2, YL - Circle_Screen_Large / 2, Circle_Screen_Large, Circle_Screen_Large))

        A = "x/c: " & FormatNumber(X + 0.5, 3) & Chr(13) & Chr(10) & "Upper " & Name & ": " & FormatNumber(Upper, 3) _
            & Chr(13) & Chr(10) & "Lower " & Name & ": " & FormatNumber(Lower, 3)

        ' The label sits above the higher of the two markers.
        DBrush.Color = Drawing.Color.FromArgb(255, 0, 0, 0)
        ' The smaller screen y is the higher marker; the label box is 3 font lines tall and ends
        ' half a line above it.
        Dim RectF As Rectangle = New Rectangle(XC - 60, Math.Min(YU, YL) - CInt(3.5 * DFont.GetHeight), 120, 3 * DFont.GetHeight)
        drawingBuffer.Graphics.DrawString(A, DFont, DBrush, RectF, SFormat)

' Err is also the normal exit: both the finished drawing and the early jump fall through here, so
' the brush, font and format are always released.
Err:
        DBrush.Dispose()
        DFont.Dispose()
        SFormat.Dispose()
    End Sub

#End Region


End Class
