' Lets the user shape a NACA four-digit airfoil, or one with a five-digit mean line, using
' sliders, radio buttons and typed values, and previews it live on Form1's picture. Load snapshots
' the current airfoil's header and coordinates into this form's fields, sets the controls from the
' shared NACA_ values, and calls Calculate once. Every later control change updates those shared
' values and calls Calculate again. Calculate overwrites the current airfoil's header, data file
' name and 51 coordinate pairs in the shared arrays, draws the result and copies the picture to
' the clipboard. UpdateCalcs keeps the new shape, while Cancel writes the snapshot back before
' closing.
Option Strict Off
Option Explicit On
Friend Class frmNACAGenerate4
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Snapshot of the current airfoil taken in Load so Cancel can put it back; the arrays are
    ''' filled from index 1 and hold at most 250 points.
    ''' </summary>
    Dim Foil_Data_Count_Save As Integer
    Dim Header_Save As String
    Dim Air_Foil_Data_X_Save(250) As Double
    Dim Air_Foil_Data_Y_Save(250) As Double
    ''' <summary>
    ''' Puts the clipboard picture, which Calculate last filled with the rendered preview, back into
    ''' Form1's picture box, then opens the help page from the Help folder under Current_Directory.
    ''' </summary>
    Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage

        ShellExecute(0, vbNullString, "HelpNaca4.htm", vbNullString, Current_Directory & "Help\", 1)
    End Sub
	
	Public Sub frmNACAGenerate4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        Dim i As Integer

        ' The snapshot must be taken before Calculate runs, because Calculate overwrites these
        ' same shared entries for the current airfoil.
        Header_Save = Header(Airfoil)
        Foil_Data_Count_Save = Foil_Data_Count(Airfoil)
        For i = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X_Save(i) = Air_Foil_Data_X(i, Airfoil)
            Air_Foil_Data_Y_Save(i) = Air_Foil_Data_Y(i, Airfoil)
        Next i

        Me.Top = Form1.Top + 20
        Me.Left = Form1.Left + 20

        Thickness.Text = "Maximum thickness: " & FormatNumber(NACA_Thickness, 1) & " Percent of chord"
        MaxMean.Text = "Maximum displacement: " & FormatNumber(NACA_MaxMean, 2)
        MaxMeanPosition.Text = "Chordwise position of the mean line maximum: " & FormatNumber(NACA_MaxMeanPosition, 1)

        ' Bars hold scaled integers: thickness and chord position in tenths, displacement in
        ' hundredths, so 12 percent thickness sets the bar to 120.
        Thickness_Bar.Value = CInt(NACA_Thickness * 10)
        MaxMean_Bar.Value = CInt(NACA_MaxMean * 100)
        MaxMeanPos_Bar.Value = CInt(NACA_MaxMeanPosition * 10)

        ' NACA_Type picks which radio button starts checked. A five-digit mean line fixes camber
        ' and its position, so those bars are disabled and their labels blanked. Any other value,
        ' including 4, means the four-digit series.
        If NACA_Type = 210 Then
            MeanLine210.Checked = True
            MaxMean_Bar.Enabled = False
            MaxMeanPos_Bar.Enabled = False
            MaxMean.Text = "" : MaxMeanPosition.Text = ""
        ElseIf NACA_Type = 220 Then
            MeanLine220.Checked = True
            MaxMean_Bar.Enabled = False
            MaxMeanPos_Bar.Enabled = False
            MaxMean.Text = "" : MaxMeanPosition.Text = ""
        ElseIf NACA_Type = 230 Then
            MeanLine230.Checked = True
            MaxMean_Bar.Enabled = False
            MaxMeanPos_Bar.Enabled = False
            MaxMean.Text = "" : MaxMeanPosition.Text = ""
        ElseIf NACA_Type = 240 Then
            MeanLine240.Checked = True
            MaxMean_Bar.Enabled = False
            MaxMeanPos_Bar.Enabled = False
            MaxMean.Text = "" : MaxMeanPosition.Text = ""
        ElseIf NACA_Type = 250 Then
            MeanLine250.Checked = True
            MaxMean_Bar.Enabled = False
            MaxMeanPos_Bar.Enabled = False
            MaxMean.Text = "" : MaxMeanPosition.Text = ""
        Else
            FourDigit.Checked = True
            MaxMean_Bar.Enabled = True
            MaxMeanPos_Bar.Enabled = True
        End If

        ' Draws the starting shape; an error anywhere in Load jumps to the empty handler, leaving
        ' the form as far as it got.
        Calculate()
        Exit Sub
ERROR_HANDLER:
    End Sub
	
	''' <summary>
	''' Rebuilds the current airfoil from the shared NACA_ values and the checked radio button. It
	''' names the airfoil, spaces 24 stations along the chord and offsets the half-thickness to both
	''' sides of the mean line at each station. It then rescales the points, stores them scaled by
	''' the chord, and redraws the preview with the mean line over it.
	''' </summary>
	Private Sub Calculate()
        Dim Angle_Change As Double
        Dim Distance As Double
        Dim i As Integer
        Dim I_1 As Integer
        Dim J As Integer
        Dim L As Double
        Dim MC_1 As Integer
        Dim MC_2 As Integer
        Dim NC_1 As Integer
        Dim NC_2 As Integer
        Dim NJ As Integer
        Dim P As Double
        Dim Slope_2 As Double
        Dim T As Double
        Dim XB As Double
        Dim YB As Double
        Dim XC(91) As Double
        Dim YC(91) As Double
        Dim XCP(26, 8) As Double
        Dim XCPP(26) As Double
        Dim YCP(8) As Double
        Dim YU(46) As Double
        Dim YUP(46) As Double
        Dim XMax As Double
        Dim XMin As Double
        Dim Graphics_Output_Buffer As BufferedGraphicsContext
        Dim Output_Buffer As BufferedGraphics
        Dim Target_Graphics As Graphics
        Dim Working_Brush_1 As New System.Drawing.SolidBrush(Color.White)
        Dim Line_Pen_2 = New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)

        ' The preview is composed off-screen on a white background and only reaches the picture
        ' box at Render, so the box shows a finished frame rather than partial drawing.
        Graphics_Output_Buffer = BufferedGraphicsManager.Current
        Target_Graphics = Form1.Big_Picture.CreateGraphics
        Output_Buffer = Graphics_Output_Buffer.Allocate(Target_Graphics, Form1.Big_Picture.DisplayRectangle)
        Output_Buffer.Graphics.FillRectangle(Working_Brush_1, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))

        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        Form1.Big_Picture.Refresh()

        '   Calculate the 4 Digit series
        T = NACA_Thickness / 100 : P = NACA_MaxMean / 100 : XB = NACA_MaxMeanPosition / 100
        ' Shared values are percentages, and dividing by 100 gives chord fractions: thickness 12
        ' gives T = 0.12, and position 40 gives XB = 0.4.
        If FourDigit.Checked Then
            Header(Airfoil) = "NACA "
            ' A whole camber percent is written plain; anything else goes in parentheses with two
            ' decimals. The 0.000001 nudge keeps Int from losing a digit when P*100 lands just
            ' below a whole number. Displacement 2 and position 40 give NACA 24, while 2.5 gives
            ' NACA (2.50)4.
            If P * 100 - Int((P + 0.000001) * 100) > 0.00999 Then Header(Airfoil) = Header(Airfoil) & "(" & FormatNumber(P * 100, 2) & ")" Else Header(Airfoil) = Header(Airfoil) & FormatNumber(P * 100, 0)
            If XB * 10 - Int((XB + 0.000001) * 10) > 0.00999 Then Header(Airfoil) = Header(Airfoil) & "(" & FormatNumber(XB * 10, 2) & ")" Else Header(Airfoil) = Header(Airfoil) & FormatNumber(XB * 10, 0)
        Else

            ' Each five-digit choice fixes P as the point where the cubic part of the mean line
            ' ends and L as its scale factor, replacing the typed camber values.
            If MeanLine210.Checked = True Then
                P = 0.058 : XB = 0.05 : L = 361.4 : Header(Airfoil) = "NACA 210"
            ElseIf MeanLine220.Checked = True Then
                P = 0.126 : XB = 0.1 : L = 51.64 : Header(Airfoil) = "NACA 220"
            ElseIf MeanLine230.Checked = True Then
                P = 0.2025 : XB = 0.15 : L = 15.957 : Header(Airfoil) = "NACA 230"
            ElseIf MeanLine240.Checked = True Then
                P = 0.29 : XB = 0.2 : L = 6.643 : Header(Airfoil) = "NACA 240"
            ElseIf MeanLine250.Checked = True Then
                P = 0.391 : XB = 0.25 : L = 3.23 : Header(Airfoil) = "NACA 250"
            End If
        End If
        ' Thickness is appended the same way: plain when whole, one decimal in parentheses
        ' otherwise. So 12 gives NACA 2412 or NACA 23012, and the data file name follows the
        ' header.
        If Math.Abs(Int((T + 0.0001) * 100) - T * 100) > 0.0001 Then Header(Airfoil) = (Header(Airfoil) & "(" & FormatNumber(T * 100, 1) & ")") Else Header(Airfoil) = (Header(Airfoil) & FormatNumber(T * 100, 0))
        Data_File(Airfoil) = Header(Airfoil) & ".dat"
        Name_Label.Text = Header(Airfoil)
        ' There are always 51 points. Slots 1 and 51 are the trailing edge and 26 is the leading
        ' edge. Slots 2 to 25 follow the lower surface from tail toward nose, and 27 to 50 follow
        ' the upper surface from nose to tail.
        Foil_Data_Count(Airfoil) = 51

        '   Generate the  locations
        XC(1) = 1.0#
        YC(1) = 0.0#
        XC(51) = 1.0#
        YC(51) = 0.0#
        XC(26) = 0.0#
        YC(26) = 0.0#
        ' YU and YUP hold the mean line itself, as chord station and height, starting at the nose;
        ' they are reused for the drawing after the loop.
        YU(1) = 0.0#
        YUP(1) = 0.0#
        Distance = 0.0#
        ' I_1 walks the lower-surface slots downward and J the upper-surface slots upward from the
        ' nose, while NJ indexes the mean-line station and Distance keeps the previous station.
        I_1 = 25
        J = 27
        NJ = 2
        For i = 1 To 24
            ' Cosine spacing packs stations near both edges. The angle runs from 187.2 to 352.8
            ' degrees, so i = 1 gives about 0.0039, i = 12 about 0.469 and i = 24 about 0.996. The
            ' ends, at 180 and 360 degrees, are the nose and tail, which are set directly.
            YU(NJ) = (Math.Cos((180 + i * 7.2) * Pi / 180) + 1) / 2
            YB = Thickness_Profile(YU(NJ), T)
            If FourDigit.Checked Then
                ' The four-digit mean line is two parabolas meeting at XB with height P and zero
                ' slope. For P = 0.02 and XB = 0.4, the forward branch at x = 0.4 gives 0.02*(0.32
                ' - 0.16)/0.16 = 0.02.
                If YU(NJ) < XB Then
                    YUP(NJ) = P * (2 * XB * YU(NJ) - YU(NJ) ^ 2) / (XB ^ 2)
                    Slope_2 = (2 * P * (XB - YU(NJ))) / XB ^ 2
                Else
                    YUP(NJ) = P * (1 - 2 * XB + 2 * XB * YU(NJ) - YU(NJ) ^ 2) / (1 - XB) ^ 2
                    'UPGRADE_WARNING: Couldn't resolve default property of object Slope_2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Slope_2 = 2 * P * (XB - YU(NJ)) / (1 - XB) ^ 2
                End If
            Else
                ' The five-digit mean line is a cubic ahead of P and a straight line behind it.
                ' Both branches give L*P^3*(1 - P)/6 at x = P, about 0.0176 for the 230 constants,
                ' so the line is continuous there.
                If YU(NJ) < P Then
                    YUP(NJ) = L * (YU(NJ) ^ 3 - 3 * P * YU(NJ) ^ 2 + P ^ 2 * (3 - P) * YU(NJ)) / 6
                    Slope_2 = (L * (3 * YU(NJ) ^ 2 - 6 * P * YU(NJ) + P ^ 2 * (3 - P))) / 6
                Else
                    YUP(NJ) = L * P ^ 3 * (1 - YU(NJ)) / 6
                    Slope_2 = -L * P ^ 3 / 6
                End If
            End If
            'UPGRADE_WARNING: Couldn't resolve default property of object Slope_2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Angle_Change = Form1.ATAN3(Slope_2 * (YU(NJ) - Distance), YU(NJ) - Distance)
            XC(J) = YU(NJ) - YB * Math.Sin(Angle_Change)
            XC(I_1) = YU(NJ) + YB * Math.Sin(Angle_Change)
            YC(J) = YUP(NJ) + YB * Math.Cos(Angle_Change)
            YC(I_1) = YUP(NJ) - YB * Math.Cos(Angle_Change)
            Distance = YU(NJ)
            I_1 = I_1 - 1 : J = J + 1 : NJ = NJ + 1
        Next i
        '   Normalize the XC Value
        XMax = XC(1) : XMin = XC(1)
        ' Finds the x extent of all 51 points before any rescaling.
        For i = 2 To Foil_Data_Count(Airfoil)
            If XMax < XC(i) Then XMax = XC(i)
            If XMin > XC(i) Then XMin = XC(i)
        Next i
        ' Rescaling runs only when XMax differs from 1 and XMin differs from 0. It maps XMin to 0
        ' and XMax to 1 and divides y by the same span; for example, XMin = -0.01 and XMax = 1.01
        ' give span 1.02 and x' = (x + 0.01)/1.02.
        If XMax <> 1 And XMin <> 0 Then
            For i = 1 To Foil_Data_Count(Airfoil)
                XC(i) = XC(i) / (XMax - XMin) - XMin / (XMax - XMin)
                YC(i) = YC(i) / (XMax - XMin)
            Next i
        End If
        '   Save the current foil into the data base
        For i = 1 To Foil_Data_Count(Airfoil)
            ' Stored coordinates are centred on mid-chord and scaled by this airfoil's chord, so
            ' for a chord of 2 the nose lands at -1 and the tail at 1.
            Air_Foil_Data_X(i, Airfoil) = (XC(i) - 0.5) * Chord(Airfoil)
            Air_Foil_Data_Y(i, Airfoil) = YC(i) * Chord(Airfoil)
        Next i

        '   DISPLAY THE FOIL
        Scale_Factor = 0.95 * Form1.Big_Picture.Width : Center_X = Form1.Big_Picture.Width / 2 : Center_Y = 3 * Form1.Big_Picture.Height / 4
        Call Form1.Airfoil_Draw(0.0#, Output_Buffer)

        ' Draws the mean line from the nose through station 25, with screen y negated because it
        ' grows downward. With a width of 800, the nose maps to (0 - 0.5)*760 + 400 = 20 pixels.
        MC_1 = CInt((YU(1) - 0.5) * Scale_Factor + Center_X)
        MC_2 = CInt(-YUP(1) * Scale_Factor + Center_Y)
        For J = 2 To 25
            NC_1 = CInt((YU(J) - 0.5) * Scale_Factor + Center_X)
            NC_2 = CInt(-YUP(J) * Scale_Factor + Center_Y)
            'UPGRADE_WARNING: Couldn't resolve default property of object Line_Pen_2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            Output_Buffer.Graphics.DrawLine(Line_Pen_2, MC_1, MC_2, NC_1, NC_2)
            MC_1 = NC_1 : MC_2 = NC_2
        Next J

        ' Shows the frame, then renders it again into a bitmap slightly smaller than the picture
        ' box and puts that on the clipboard, where mnuHelp_Click reads it back.
        Output_Buffer.Render(Target_Graphics)
        Dim tempBM As New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
        My.Computer.Clipboard.Clear()
        Using g1 = Graphics.FromImage(tempBM)
            Call Output_Buffer.Render(g1)
            My.Computer.Clipboard.SetImage(tempBM)
        End Using
        Output_Buffer.Dispose()
        Target_Graphics.Dispose()
        tempBM.Dispose()
        Working_Brush_1.Dispose()
        Line_Pen_2.Dispose()
        Exit Sub

ERROR_HANDLER:
        ' An error after the On Error line, including during drawing, skips the rest of the method
        ' and passes the method name to Form1.SaveAllParametersOnError.
        Form1.SaveAllParametersOnError("frmNACAGenerate4.Calculate")
    End Sub
	
	''' <summary>
	''' This is the well-known NACA four-digit half-thickness polynomial; dividing by 0.2 is the
	''' usual factor of 5t. At X = 0.3 and T = 0.12, the bracket is about 0.1000 and the result
	''' about 0.060, half of the 12 percent total.
	''' </summary>
	Private Function Thickness_Profile(ByRef X As Double, ByRef T As Double) As Double
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        Thickness_Profile = (0.2969 * X ^ 0.5 - 0.126 * X - 0.3516 * X ^ 2 + 0.2843 * X ^ 3 - 0.1034 * X ^ 4) * T / 0.2
        Exit Function

ERROR_HANDLER:
    End Function
	
	''' <summary>
	''' Returns to the four-digit series: re-enables both bars and restores their labels and
	''' positions from NACA_MaxMean and NACA_MaxMeanPosition, which the five-digit choices leave
	''' untouched.
	''' </summary>
	Private Sub FourDigit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FourDigit.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        MaxMean_Bar.Enabled = True
        MaxMeanPos_Bar.Enabled = True
        MaxMean.Text = "Maximum displacement: " & FormatNumber(NACA_MaxMean, 2)
        MaxMeanPosition.Text = "Chordwise position of the mean line maximum: " & FormatNumber(NACA_MaxMeanPosition, 1)
        MaxMean_Bar.Value = CInt(NACA_MaxMean * 100)
        MaxMeanPos_Bar.Value = CInt(NACA_MaxMeanPosition * 10)

        ' Calculate reads the radio buttons to pick the series; NACA_Type is what Load reads to
        ' decide which button to check.
        NACA_Type = 4
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	''' <summary>
	''' Five-digit choices fix camber and position inside Calculate, so the camber bars are disabled
	''' and their labels blanked. The other four mean-line handlers differ only in the NACA_Type
	''' value they store.
	''' </summary>
	Private Sub MeanLine210_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine210.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        MaxMean_Bar.Enabled = False
        MaxMeanPos_Bar.Enabled = False
        MaxMean.Text = ""
        MaxMeanPosition.Text = ""

        NACA_Type = 210
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MeanLine220_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine220.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        MaxMean_Bar.Enabled = False
        MaxMeanPos_Bar.Enabled = False
        MaxMean.Text = ""
        MaxMeanPosition.Text = ""

        NACA_Type = 220
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MeanLine230_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine230.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        MaxMean_Bar.Enabled = False
        MaxMeanPos_Bar.Enabled = False
        MaxMean.Text = ""
        MaxMeanPosition.Text = ""

        NACA_Type = 230
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MeanLine240_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine240.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        MaxMean_Bar.Enabled = False
        MaxMeanPos_Bar.Enabled = False
        MaxMean.Text = ""
        MaxMeanPosition.Text = ""
        NACA_Type = 240
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MeanLine250_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine250.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        MaxMean_Bar.Enabled = False
        MaxMeanPos_Bar.Enabled = False
        MaxMean.Text = ""
        MaxMeanPosition.Text = ""
        NACA_Type = 250
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub Thickness_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Thickness_Bar.Scroll
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        ' The slider value is in tenths of a percent: 125 gives 12.5 percent, which the header
        ' writes as (12.5).
        NACA_Thickness = eventArgs.NewValue / 10
        Thickness.Text = "Maximum thickness: " & FormatNumber(NACA_Thickness, 1) & " Percent of chord"
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub Thickness_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Thickness.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        Dim X As Double

        ' Typed text converts to Double implicitly; text that is not a number raises an error that
        ' exits through the handler without recalculating. An out-of-range value leaves the
        ' thickness unchanged, but Calculate still redraws.
        X = InputBox("Thickness", "", , , )
        If X >= 3 And X <= 25 Then
            NACA_Thickness = X
            Thickness.Text = "Maximum thickness: " & FormatNumber(NACA_Thickness, 1) & " Percent of chord"
            Thickness_Bar.Value = CInt(X * 10)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "3 and 25.")
        End If
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MaxMean_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MaxMean_Bar.Scroll
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        ' The slider is in hundredths, so 250 gives a displacement of 2.5 percent. Any nonzero
        ' camber pulls a position under 10 up to 10, and zero camber resets the position to 0. A
        ' symmetric foil is therefore named NACA 0012 at 12 percent.
        NACA_MaxMean = eventArgs.NewValue / 100
        If eventArgs.NewValue > 0 And NACA_MaxMeanPosition < 10 Then
            NACA_MaxMeanPosition = 10
            MaxMeanPos_Bar.Value = 100
        End If
        If eventArgs.NewValue < 1 And NACA_MaxMeanPosition > 0 Then
            NACA_MaxMeanPosition = 0
            MaxMeanPos_Bar.Value = 0
        End If

        MaxMean.Text = "Maximum displacement: " & FormatNumber(NACA_MaxMean, 2)
        MaxMeanPosition.Text = "Chordwise position of the mean line maximum: " & FormatNumber(NACA_MaxMeanPosition, 1)

        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MaxMean_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaxMean.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        Dim X As Double

        ' Works only in four-digit mode, when the bar is enabled. Accepted values up to 8 get the
        ' same camber and position pairing as the slider.
        If MaxMean_Bar.Enabled Then
            X = InputBox("Displacement", "", , , )
            If X <= 8 Then
                NACA_MaxMean = X
                MaxMean.Text = "Maximum displacement: " & FormatNumber(NACA_MaxMean, 2)
                MaxMean_Bar.Value = CInt(X * 100)
                If NACA_MaxMean > 0 And NACA_MaxMeanPosition < 10 Then
                    NACA_MaxMeanPosition = 10
                    MaxMeanPos_Bar.Value = 100
                End If
                If NACA_MaxMean * 100 < 1 And NACA_MaxMeanPosition > 0 Then
                    NACA_MaxMeanPosition = 0
                    MaxMeanPos_Bar.Value = 0
                End If
                MaxMeanPosition.Text = "Chordwise position of the mean line maximum: " & FormatNumber(NACA_MaxMeanPosition, 1)
                Calculate()
            End If
        End If
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MaxMeanPos_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MaxMeanPos_Bar.Scroll
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        ' The slider is in tenths: 400 gives 40 percent of chord, which appears as the digit 4 in
        ' the name.
        NACA_MaxMeanPosition = eventArgs.NewValue / 10
        MaxMeanPosition.Text = "Chordwise position of the mean line maximum: " & FormatNumber(NACA_MaxMeanPosition, 1)
        Calculate()
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	Private Sub MaxMeanPosition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaxMeanPosition.Click
        'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF3FC-E1B3-475D-B28A-3AF9B97CE1F3"'
        On Error GoTo ERROR_HANDLER
        Dim X As Double

        ' Works only in four-digit mode. Values up to 80 are accepted and mirrored onto the slider
        ' in tenths.
        If MaxMeanPos_Bar.Enabled Then
            X = InputBox("Chord Position", "", , , )
            If X <= 80 Then
                NACA_MaxMeanPosition = X
                MaxMeanPosition.Text = "Chordwise position of the mean line maximum: " & FormatNumber(NACA_MaxMeanPosition, 1)
                MaxMeanPos_Bar.Value = CInt(NACA_MaxMeanPosition * 10)
                Calculate()
            End If
        End If
        Exit Sub

ERROR_HANDLER:
    End Sub
	
	''' <summary>
	''' Keeps the geometry Calculate last wrote and sets Recalculation_Flag True, where Cancel sets
	''' it False; BlankDisplay runs before the form closes.
	''' </summary>
	Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
        Recalculation_Flag = True
        Call BlankDisplay()
        Me.Close()
    End Sub
	
	''' <summary>
	''' Writes back the header, point count and coordinates captured in Load, undoing every
	''' Calculate run made while the form was open.
	''' </summary>
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Dim i As Integer
        Recalculation_Flag = False
        Call BlankDisplay()
        'UPGRADE_WARNING: Couldn't resolve default property of object Header(Airfoil). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Header(Airfoil) = Header_Save
        Foil_Data_Count(Airfoil) = Foil_Data_Count_Save
        For i = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(i, Airfoil) = Air_Foil_Data_X_Save(i)
            Air_Foil_Data_Y(i, Airfoil) = Air_Foil_Data_Y_Save(i)
        Next i
        Me.Close()
    End Sub
End Class
