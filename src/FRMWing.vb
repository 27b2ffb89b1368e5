' Lets the user set the wing's root and tip chord, incidence, washout, span, gross weight, top
' speed and altitude. Each value has a scroll bar and click-to-type labels in several units, and
' all of them write straight into shared globals. Load saves those globals and divides each
' airfoil's coordinates by its chord. It then fills slots 0 (root), 1 (mean aerodynamic chord) and
' 2 (tip) from one, two or three loaded sections. Every geometry change calls Draw_Airfoils, which
' rebuilds the MAC section through Calculate_MAC before drawing. Update Calcs scales the
' coordinates back to feet; Cancel restores the saved globals.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Friend Class frmWing
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to 1, 2 or 3 in Load; Calculate_MAC uses it to choose how slot 1's coordinates are
    ''' rebuilt. A value of 3 leaves slot 1 as loaded.
    ''' </summary>
    Dim Original_Number_Of_Airfoils As Integer
    ''' <summary>
    ''' Number of spline nodes filled by Calculate_Spline_Coefficients; Calculate_Surface passes the
    ''' same count to Form1.Spline_Fit.
    ''' </summary>
    Dim Spline_Count As Integer
    ''' <summary>
    ''' Tip Y values resampled at the root's X positions by Calculate_Surface, used only on the
    ''' two-airfoil spline path. Filled from index 1, like the airfoil arrays.
    ''' </summary>
    Dim Temp_Airfoil_Y(2 * 125 + 1) As Double
    ''' <summary>
    ''' The *_Save fields hold the globals as they were before Load changed anything, so Cancel can
    ''' put back the original feet-based data.
    ''' </summary>
    Dim Num_Airfoil_Save As Integer
    Dim MSL_Save As Double
    Dim Rho_Save As Double
    Dim Viscosity_Save As Double
    Dim WingSpan_Save As Double
    Dim GrossWeight_Save As Double
    Dim MaxSpeed_Save As Double
    Dim Chord_Save(3) As Double
    Dim Foil_Data_Count_Save(3) As Integer
    Dim Header_Save(3) As String
    Dim Air_Foil_Data_X_Save(2 * 125 + 1, 3) As Double
    Dim Air_Foil_Data_Y_Save(2 * 125 + 1, 3) As Double
    Dim Washout_Save(3) As Double
    ''' <summary>
    ''' Recalculation_Flag as it stood when the form opened; Cancel checks it.
    ''' </summary>
    Dim InitialRecalculation_Flag As Boolean

    ''' <summary>
    ''' Copies the clipboard image, which Draw_Airfoils last set to the current drawing, into
    ''' Form1's picture. It then opens HelpWing.htm with its default handler, using the Help folder
    ''' as the working directory.
    ''' </summary>
    Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Dim Activitystring As String
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage()
        Activitystring = "HelpWing.htm"
        ShellExecute(0, vbNullString, Activitystring, vbNullString, Current_Directory & "Help\", 1)
    End Sub

    ''' <summary>
    ''' The save step must come before any normalisation, because Cancel restores these copies
    ''' directly. Only entries 1..Foil_Data_Count(j) of each slot are copied.
    ''' </summary>
    Private Sub frmWing_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer
        Const Scaling_Factor As Double = 0.95

        ' Any runtime error jumps to ErrorExit and ends Load silently, leaving whatever state had
        ' been reached.
        On Error GoTo ErrorExit
        'save the current configuration

        InitialRecalculation_Flag = Recalculation_Flag
        Num_Airfoil_Save = Num_Airfoil
        MSL_Save = MSL
        Rho_Save = Rho
        Viscosity_Save = Viscosity
        WingSpan_Save = WingSpan
        GrossWeight_Save = GrossWeight
        MaxSpeed_Save = MaxSpeed
        'blank the display
        BlankDisplay()
        ' Slots 0, 1 and 2 are root, MAC and tip, as the message texts below show.
        For j = 0 To 2
            Chord_Save(j) = Chord(j)
            Header_Save(j) = Header(j)
            Washout_Save(j) = Washout(j)
            Foil_Data_Count_Save(j) = Foil_Data_Count(j)
            For i = 1 To Foil_Data_Count(j)
                Air_Foil_Data_X_Save(i, j) = Air_Foil_Data_X(i, j)
                Air_Foil_Data_Y_Save(i, j) = Air_Foil_Data_Y(i, j)
            Next i
        Next j

        Me.Top = Form1.Top + 20
        Me.Left = Form1.Left + 20

        ' The root is drawn with unit chord, so it spans 95% of the picture width. For example, a
        ' 400-pixel-wide picture gives Scale_Factor 380 and Center_X 200. The drawing baseline
        ' sits at 7/8 of the height.
        Scale_Factor = Scaling_Factor * Form1.Big_Picture.Width
        Center_X = Form1.Big_Picture.Width / 2
        Center_Y = 7 * Form1.Big_Picture.Height / 8


        ' The form always works with three slots, whatever was loaded; Cancel restores the old
        ' count.
        Num_Airfoil = 3

        ' An empty slot 1 means only the root section was loaded, so it is copied into the MAC and
        ' tip slots.
        If Foil_Data_Count(1) = 0 Then
            Original_Number_Of_Airfoils = 1
            Dim msgstring As String
            msgstring = "Data is available for only one airfoil" & Chr(13) & Chr(10)
            msgstring = msgstring & Header(0) & " is being used for all."
            MsgBox(msgstring)
            For i = 1 To Foil_Data_Count(0)
                ' X becomes 0.5 + X/Chord and Y becomes Y/Chord. With a 2 ft chord, X = -1 maps to
                ' 0 and X = 1 maps to 1. UpdateCalcs_Click applies the inverse.
                Air_Foil_Data_X(i, 0) = 0.5 + (Air_Foil_Data_X(i, 0) / Chord(0))
                Air_Foil_Data_Y(i, 0) = Air_Foil_Data_Y(i, 0) / Chord(0)
            Next i
            For j = 1 To 2
                Foil_Data_Count(j) = Foil_Data_Count(0)
                Chord(j) = Chord(0)
                Header(j) = Header(0)
                For i = 1 To Foil_Data_Count(0)
                    Air_Foil_Data_X(i, j) = Air_Foil_Data_X(i, 0)
                    Air_Foil_Data_Y(i, j) = Air_Foil_Data_Y(i, 0)
                Next i
            Next j
        Else
            ' With two sections loaded, slot 1 holds the second one, which is moved to the tip
            ' slot. Slot 1 is then rebuilt as the MAC.
            If Foil_Data_Count(2) = 0 Then
                Original_Number_Of_Airfoils = 2
                For j = 0 To 1
                    For i = 1 To Foil_Data_Count(j)
                        Air_Foil_Data_X(i, j) = 0.5 + (Air_Foil_Data_X(i, j) / Chord(j))
                        Air_Foil_Data_Y(i, j) = Air_Foil_Data_Y(i, j) / Chord(j)
                    Next i
                Next j
                ' The move happens after both sections are normalised, so the tip copy is already
                ' in chord units.
                Foil_Data_Count(2) = Foil_Data_Count(1)
                Header(2) = Header(1)
                Chord(2) = Chord(1)
                For i = 1 To Foil_Data_Count(2)
                    Air_Foil_Data_X(i, 2) = Air_Foil_Data_X(i, 1)
                    Air_Foil_Data_Y(i, 2) = Air_Foil_Data_Y(i, 1)
                Next i
                'now I can change the motif on the box
                Header(1) = Header(0) + "&" + Header(2)
                'test for coincidence of data in first halves
                If (Foil_Data_Count(0) = Foil_Data_Count(2)) Then
                    ' This walks forward while the root and tip X values agree. It stops at the
                    ' first mismatch or once i passes the point count.
                    i = 1
                    Do While (Air_Foil_Data_X(i, 0) = Air_Foil_Data_X(i, 2)) And (i < Foil_Data_Count(0) + 1)
                        i = i + 1
                    Loop
                    ' Every X matched, so the points line up one to one. Setting the mode to 1
                    ' makes Calculate_MAC interpolate X and Y point by point with no spline.
                    If i = Foil_Data_Count(0) + 1 Then
                        Dim msgstring As String
                        Foil_Data_Count(1) = Foil_Data_Count(0)
                        Original_Number_Of_Airfoils = 1
                        msgstring = "Data is available for two airfoils" & Chr(13) & Chr(10)
                        msgstring = msgstring + Header(0) & "  is being used for the root and" + Chr(13) + Chr(10)
                        msgstring = msgstring + Header(2) & "  is being used for the tip." & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                        msgstring = msgstring + "The MAC airfoil is a linear interpolation of the root and tip."
                        MsgBox(msgstring)
                        ' Returns here so the spline message and spline setup below are skipped;
                        ' Update_Bars still draws.
                        Update_Bars()
                        Exit Sub
                    End If
                End If

                'perform spline operations to separate data surfaces that are un-uniformely spaced
                Foil_Data_Count(1) = Foil_Data_Count(0)
                ' The order matters here. The coefficients must be fitted to the tip before
                ' Calculate_Surface samples them at the root's X positions into Temp_Airfoil_Y.
                ' Calculate_MAC (mode 2) then reads Temp_Airfoil_Y and Foil_Data_Count(1).
                Calculate_Spline_Coefficients()
                Calculate_Surface()
                Dim msgstring2 As String
                msgstring2 = "Data is available for two airfoils" & Chr(13) & Chr(10)
                msgstring2 = msgstring2 + Header(0) & "  is being used for the root and" + Chr(13) + Chr(10)
                msgstring2 = msgstring2 + Header(2) & "  is being used for the tip." & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                msgstring2 = msgstring2 + "The MAC airfoil is a linear interpolation of the root and tip" & Chr(13) & Chr(10) & "using a spline fit due to differences in the coordinate spacing."
                MsgBox(msgstring2)
            Else
                ' All three sections are present, so each is only normalised. Calculate_MAC later
                ' changes the MAC's chord and washout but not its coordinates.
                Original_Number_Of_Airfoils = 3
                Dim msgstring As String
                msgstring = "Data is available for three airfoils" + Chr(13) + Chr(10)
                msgstring = msgstring + Header(0) & "  is being used for the root," & Chr(13) & Chr(10)
                msgstring = msgstring + Header(1) & "  is being used for the MAC, and" & Chr(13) & Chr(10)
                msgstring = msgstring & Header(2) & "  is being used for the tip."
                MsgBox(msgstring)
                For j = 0 To 2
                    For i = 1 To Foil_Data_Count(j)
                        Air_Foil_Data_X(i, j) = 0.5 + (Air_Foil_Data_X(i, j) / Chord(j))
                        Air_Foil_Data_Y(i, j) = Air_Foil_Data_Y(i, j) / Chord(j)
                    Next i
                Next j
            End If
        End If
        ' Loads every label and bar from the globals and draws the first picture.
        Update_Bars()
        Exit Sub
' Errors end Load with no message.
ErrorExit:
    End Sub

    ''' <summary>
    ''' Pushes each global value into its labels and scroll bar, then draws. If a value lies outside
    ''' a bar's range, the assignment raises an error and control jumps to ErrorExit. The remaining
    ''' labels and the drawing are then skipped.
    ''' </summary>
    Private Sub Update_Bars()
        On Error GoTo ErrorExit

        'these are the general ones that don't need further manipulations if the display is changed
        Gross_Weight.Text = FormatNumber(GrossWeight, 0) + " lb"
        Gross_WeightKG.Text = FormatNumber(0.45359237 * GrossWeight, 0) + " kg"
        ' The weight bar runs inverted: value = 10000 - pounds, so 2000 lb sets 8000. The altitude
        ' bar works the same way with 32000 - feet.
        Gross_Weight_Bar.Value = 10000 - GrossWeight

        Wing_Span.Text = FormatNumber(WingSpan, 2) + " ft"
        Wing_SpanMetre.Text = FormatNumber(0.3048 * WingSpan, 3) + " m"
        ' The span bar counts hundredths of a foot: 12.5 ft becomes 1250.
        Wing_Span_Bar.Value = 100 * WingSpan

        Max_Speed_FPS.Text = FormatNumber(MaxSpeed, 0) + " ft/sec"
        Max_Speed_MPS.Text = FormatNumber(0.3048 * MaxSpeed, 0) + " m/sec"
        Max_Speed_MPH.Text = FormatNumber(MaxSpeed * 3600 / 5280, 0) + " mph"
        ' The speed bar counts tenths of a mile per hour. For example, 88 ft/sec is 60 mph, so the
        ' bar is 600.
        Max_Speed_Bar.Value = 10 * MaxSpeed * 3600 / 5280

        Root_Name.Text = "Root: " + Header(0)
        Tip_Name.Text = "Tip: " + Header(2)

        'altitude bar
        Altitude.Text = FormatNumber(MSL, 0) + " ft"
        AltitudeMetre.Text = FormatNumber(0.3048 * MSL, 0) + " m"
        Altitude_Bar.Value = 32000 - MSL

        'do the airfoils, this reads in the lengths into feet
        Airfoil_Root_Chord.Text = FormatNumber(Chord(0), 2) + " ft"
        Root_Inches.Text = FormatNumber(Chord(0) * 12, 2) + " inches"
        Root_Metre.Text = FormatNumber(Chord(0) * 0.3048, 3) + " m"
        ' The chord bars count hundredths of an inch: 2 ft is 24 inches, so the bar is 2400.
        Root_Chord_Length_Bar.Value = Chord(0) * 1200

        Airfoil_Tip_Chord.Text = FormatNumber(Chord(2), 2) + " ft"
        Tip_Inches.Text = FormatNumber(Chord(2) * 12, 2) + " inches"
        Tip_Metre.Text = FormatNumber(Chord(2) * 0.3048, 3) + " m"
        Tip_Chord_Length_Bar.Value = Chord(2) * 1200

        'washout/ incidence
        Washout_Degrees.Text = FormatNumber((Washout(2) - Washout(0)) / Degree, 2)
        ' Washout is the tip angle minus the root angle. Dividing by Degree gives degrees, and the
        ' bar is 1000 + 100 × degrees, so -3° sets 700.
        Washout_Bar.Value = 1000 + 100 * (Washout(2) - Washout(0)) / Degree
        Incidence_Degrees.Text = FormatNumber(-Washout(0) / Degree, 2)
        ' Incidence is shown as -Washout(0) in degrees, so the bar equals 1000 - 100 × incidence.
        ' An incidence of 2° sets 800, matching Incidence_Bar_Change.
        Incidence_Bar.Value = 1000 + 100 * Washout(0) / Degree

        'draw the airfoils
        Draw_Airfoils()
ErrorExit:
    End Sub

    ''' <summary>
    ''' Rebuilds the MAC slot from the current root and tip, and refreshes the area and aspect ratio
    ''' labels. Draw_Airfoils calls this before every draw.
    ''' </summary>
    Private Sub Calculate_MAC()
        Dim i As Integer
        Dim temp As Double

        On Error GoTo ErrorExit
        ' With root 2 ft and tip 1 ft, Chord(1) = 2 × (3 - 2/3) / 3 ≈ 1.556 ft.
        Chord(1) = 2 * (Chord(0) + Chord(2) - Chord(0) * Chord(2) / (Chord(0) + Chord(2))) / 3
        ' temp is a spanwise distance; temp/(WingSpan/2) = (c0 + 2c2)/(3(c0 + c2)), so span
        ' cancels out. With the numbers above, and span 10, temp ≈ 2.222 and the fraction is
        ' 0.444.
        temp = WingSpan / 2 * (Chord(0) + 2 * Chord(2)) / (3 * (Chord(0) + Chord(2)))
        ' The blend weight is that fraction times Chord(2)/Chord(1), about 0.444 × 0.643 ≈ 0.286
        ' in the example. The MAC washout is the root washout plus that share of the twist.
        Washout(1) = (Washout(2) - Washout(0)) * temp / (WingSpan / 2) * Chord(2) / Chord(1)
        Washout(1) = Washout(1) + Washout(0)
        ' Mode 1: root and tip have matching points, so X and Y are both blended point by point
        ' with the same weight.
        If Original_Number_Of_Airfoils = 1 Then
            For i = 1 To Foil_Data_Count(0)
                Air_Foil_Data_X(i, 1) = Air_Foil_Data_X(i, 0) - (Air_Foil_Data_X(i, 0) - Air_Foil_Data_X(i, 2)) * temp / (WingSpan / 2) * Chord(2) / Chord(1)
                Air_Foil_Data_Y(i, 1) = Air_Foil_Data_Y(i, 0) - (Air_Foil_Data_Y(i, 0) - Air_Foil_Data_Y(i, 2)) * temp / (WingSpan / 2) * Chord(2) / Chord(1)
            Next i
        End If
        ' Mode 2: the MAC keeps the root's X values. Only Y is blended, against the tip Y
        ' resampled onto those X values.
        If Original_Number_Of_Airfoils = 2 Then
            For i = 1 To Foil_Data_Count(1)
                Air_Foil_Data_X(i, 1) = Air_Foil_Data_X(i, 0)
                Air_Foil_Data_Y(i, 1) = Air_Foil_Data_Y(i, 0) - (Air_Foil_Data_Y(i, 0) - Temp_Airfoil_Y(i)) * temp / (WingSpan / 2) * Chord(2) / Chord(1)
            Next i
        End If

        ' The area is span times the average of root and tip chord. Span 10 ft with chords 2 and 1
        ' gives 15.0 ft²; the aspect ratio is 10/1.5, shown as 6.7.
        Area_Label.Text = FormatNumber(WingSpan * (Chord(0) + Chord(2)) / 2, 1) & " ft^2"
        Area_LabelMetre.Text = FormatNumber(0.3048 * WingSpan * 0.3048 * (Chord(0) + Chord(2)) / 2, 1) & " m^2"
        Aspect_Label.Text = "Aspect Ratio: " & FormatNumber(WingSpan / ((Chord(0) + Chord(2)) / 2), 1)
ErrorExit:
    End Sub

    ''' <summary>
    ''' Reads the new altitude from the inverted bar, then updates the density and viscosity globals
    ''' so they always match MSL.
    ''' </summary>
    Private Sub Altitude_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Altitude_Bar.Scroll

        On Error GoTo ErrorExit
        Altitude.Text = FormatNumber(32000 - eventArgs.NewValue, 0) + " ft"
        AltitudeMetre.Text = FormatNumber(0.3048 * (32000 - eventArgs.NewValue), 0) + " m"
        'update to current altitude. Keep altitude available at all times
        MSL = 32000 - eventArgs.NewValue
        ' Rho falls as a power of a term that shrinks linearly with MSL. At 0 ft it is 0.00237689;
        ' at 10000 ft it is about 0.001755.
        Rho = ((1 - (6.875347 * 10 ^ -6) * MSL) ^ 4.2561) * 0.00237689
        Dim Temp As Double
        ' Temp falls linearly with altitude (59 at 0 ft, about 23.3 at 10000 ft), and Viscosity is
        ' computed from Temp alone.
        Temp = 59 - 0.00356616 * MSL
        Viscosity = 3.17 * (10 ^ -8) / 1000 * (Temp + 459.7) ^ 1.5 * 734.7 / (Temp + 675)
ErrorExit:
    End Sub
    ''' <summary>
    ''' Typing altitude in feet updates the bar, both labels, Rho and Viscosity the same way as
    ''' dragging the bar.
    ''' </summary>
    Private Sub Altitude_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Altitude.Click
        Dim temp As Double
        ' A cancelled or non-numeric InputBox reply fails to convert to Double and jumps to
        ' OutOfRange, which leaves everything unchanged.
        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Altitude (feet)")
        ' The 0..32000 ft limit matches the inverted bar scale used in Update_Bars.
        If temp >= 0 And temp <= 32000 Then
            MSL = temp
            Altitude_Bar.Value = 32000 - temp
            Altitude.Text = FormatNumber(MSL, 0) + " ft"
            AltitudeMetre.Text = FormatNumber(0.3048 * temp, 0) + " m"
            Rho = ((1 - (6.875347 * 10 ^ -6) * MSL) ^ 4.2561) * 0.00237689
            Dim Temp2 As Double
            Temp2 = 59 - 0.00356616 * MSL
            Viscosity = 3.17 * (10 ^ -8) / 1000 * (Temp2 + 459.7) ^ 1.5 * 734.7 / (Temp2 + 675)
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "0 and 32000 feet.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Metric entry for altitude; the value is converted to feet with 0.3048 before it is stored in
    ''' MSL.
    ''' </summary>
    Private Sub AltitudeMetre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AltitudeMetre.Click
        Dim temp As Double
        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Altitude (m)")
        ' 9753.6 m is 32000 ft × 0.3048, the same upper limit as the feet entry.
        If temp >= 0 And temp <= 9753.6 Then
            MSL = temp / 0.3048
            Altitude_Bar.Value = 32000 - temp / 0.3048
            Altitude.Text = FormatNumber(temp / 0.3048, 0) + " ft"
            AltitudeMetre.Text = FormatNumber(temp, 0) + " m"
            Rho = ((1 - (6.875347 * 10 ^ -6) * MSL) ^ 4.2561) * 0.00237689
            Dim Temp2 As Double
            Temp2 = 59 - 0.00356616 * MSL
            Viscosity = 3.17 * (10 ^ -8) / 1000 * (Temp2 + 459.7) ^ 1.5 * 734.7 / (Temp2 + 675)
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "0 and 9753 m.")
        End If
OutOfRange:
    End Sub


    ''' <summary>
    ''' Root chord from the bar, in hundredths of an inch. For example, 1800 is 18 inches, or 1.5
    ''' ft.
    ''' </summary>
    Private Sub Root_Chord_Length_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Root_Chord_Length_Bar.Scroll
        On Error GoTo ErrorExit
        'check tip chord for reset

        If eventArgs.NewValue < Tip_Chord_Length_Bar.Value Then
            ' This keeps tip ≤ root: a root dragged below the tip pulls the tip down with it.
            ' Setting Value from code does not raise Scroll, so this handler does not call itself.
            Tip_Chord_Length_Bar.Value = eventArgs.NewValue
            Tip_Inches.Text = FormatNumber(eventArgs.NewValue / 100, 2) + " inches"
            Airfoil_Tip_Chord.Text = FormatNumber(eventArgs.NewValue / 1200, 2) + " ft"
            Tip_Metre.Text = FormatNumber(0.3048 * eventArgs.NewValue / 1200, 3) + " m"
            Chord(2) = eventArgs.NewValue / 1200
        End If

        Root_Inches.Text = FormatNumber(eventArgs.NewValue / 100, 2) + " inches"
        Airfoil_Root_Chord.Text = FormatNumber(eventArgs.NewValue / 1200, 2) + " ft"
        Root_Metre.Text = FormatNumber(0.3048 * eventArgs.NewValue / 1200, 3) + " m"
        ' Chord(0) must be set before Draw_Airfoils, which reads it through Calculate_MAC.
        Chord(0) = eventArgs.NewValue / 1200

        'do the plot
        Draw_Airfoils()
ErrorExit:
    End Sub
    ''' <summary>
    ''' Root chord typed in feet. The same tip ≤ root rule is applied before the root itself is
    ''' stored.
    ''' </summary>
    Private Sub Airfoil_Root_Chord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Root_Chord.Click
        Dim temp As Double

        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Root Chord (feet)")
        ' The limits 2/12 ft and 10 ft are 2 and 120 inches, which is 200..12000 in bar units.
        If temp >= 2 / 12 And temp <= 10 Then
            If temp < Chord(2) Then
                Tip_Chord_Length_Bar.Value = temp * 12 * 100
                Tip_Inches.Text = FormatNumber(temp * 12, 2) + " inches"
                Airfoil_Tip_Chord.Text = FormatNumber(temp, 2) + " ft"
                Tip_Metre.Text = FormatNumber(0.3048 * temp, 3) + " m"
                Chord(2) = temp
            End If
            ' Bar units are hundredths of an inch, so feet × 12 × 100. For example, 1.5 ft sets
            ' 1800.
            Root_Chord_Length_Bar.Value = temp * 12 * 100
            Root_Inches.Text = FormatNumber(temp * 12, 2) + " inches"
            Airfoil_Root_Chord.Text = FormatNumber(temp, 2) + " ft"
            Root_Metre.Text = FormatNumber(0.3048 * temp, 3) + " m"
            Chord(0) = temp
            'do the plot
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" + Chr(13) + Chr(10) + "0.167 feet and 10 feet.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Root chord typed in metres; 0.0508 m is 2 inches and 3.048 m is 10 ft.
    ''' </summary>
    Private Sub Root_Metre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Root_Metre.Click
        Dim temp As Double

        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Root Chord (m)")
        If temp >= 0.0508 And temp <= 3.048 Then
            If temp / 0.3048 < Chord(2) Then
                Tip_Chord_Length_Bar.Value = temp / 0.3048 * 12 * 100
                Tip_Inches.Text = FormatNumber(temp * 12 / 0.3048, 2) + " inches"
                Airfoil_Tip_Chord.Text = FormatNumber(temp / 0.3048, 2) + " ft"
                Tip_Metre.Text = FormatNumber(temp, 3) + " m"
                Chord(2) = temp / 0.3048
            End If
            Root_Chord_Length_Bar.Value = temp / 0.3048 * 12 * 100
            Root_Inches.Text = FormatNumber(temp * 12 / 0.3048, 2) + " inches"
            Airfoil_Root_Chord.Text = FormatNumber(temp / 0.3048, 2) + " ft"
            Root_Metre.Text = FormatNumber(temp, 3) + " m"
            Chord(0) = temp / 0.3048
            'do the plot
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" + Chr(13) + Chr(10) + "0.05 and 3.048 m.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Root chord typed in inches; bar value = inches × 100.
    ''' </summary>
    Private Sub Root_Inches_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Root_Inches.Click
        Dim temp As Double

        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Root Chord (inches)")
        If temp >= 2 And temp <= 120 Then
            If temp < Chord(2) * 12 Then
                Tip_Chord_Length_Bar.Value = temp * 100
                Tip_Inches.Text = FormatNumber(temp, 2) + " inches"
                Airfoil_Tip_Chord.Text = FormatNumber(temp / 12, 2) + " ft"
                Tip_Metre.Text = FormatNumber(0.3048 * temp / 12, 3) + " m"
                Chord(2) = temp / 12
            End If
            Root_Chord_Length_Bar.Value = temp * 100
            Root_Inches.Text = FormatNumber(temp, 2) + " inches"
            Airfoil_Root_Chord.Text = FormatNumber(temp / 12, 2) + " ft"
            Root_Metre.Text = FormatNumber(0.3048 * temp / 12, 3) + " m"
            Chord(0) = temp / 12
            'do the plot
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" + Chr(13) + Chr(10) + " 2 inches and 120 inches.")
        End If
OutOfRange:
    End Sub

    ''' <summary>
    ''' Tip chord from the bar. If it passes the root, the root is raised to match, so root ≥ tip
    ''' still holds.
    ''' </summary>
    Private Sub Tip_Chord_Length_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Tip_Chord_Length_Bar.Scroll
        On Error GoTo ErrorExit
        If eventArgs.NewValue > Root_Chord_Length_Bar.Value Then
            Root_Chord_Length_Bar.Value = eventArgs.NewValue
            Root_Inches.Text = FormatNumber(eventArgs.NewValue / 100, 2) + " inches"
            Airfoil_Root_Chord.Text = FormatNumber(eventArgs.NewValue / 1200, 2) + " ft"
            Root_Metre.Text = FormatNumber(0.3048 * eventArgs.NewValue / 1200, 3) + " m"
            Chord(0) = eventArgs.NewValue / 1200
        End If

        Tip_Inches.Text = FormatNumber(eventArgs.NewValue / 100, 2) + " inches"
        Airfoil_Tip_Chord.Text = FormatNumber(eventArgs.NewValue / 1200, 2) + " ft"
        Tip_Metre.Text = FormatNumber(0.3048 * eventArgs.NewValue / 1200, 3) + " m"
        ' The tip is stored after any root change so Calculate_MAC sees a consistent pair.
        Chord(2) = eventArgs.NewValue / 1200

        Draw_Airfoils()
ErrorExit:
    End Sub

    ''' <summary>
    ''' Tip chord typed in feet; a tip above the current root also sets the root to the same length.
    ''' </summary>
    Private Sub Airfoil_Tip_Chord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Tip_Chord.Click
        Dim temp As Double

        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Tip Chord (feet)")
        If temp >= 2 / 12 And temp <= 10 Then
            ' The comparison is with the stored Chord(0), before the tip changes.
            If temp > Chord(0) Then
                Root_Chord_Length_Bar.Value = temp * 12 * 100
                Root_Inches.Text = FormatNumber(temp * 12, 2) + " inches"
                Airfoil_Root_Chord.Text = FormatNumber(temp, 2) + " ft"
                Root_Metre.Text = FormatNumber(0.3048 * temp, 3) + " m"
                Chord(0) = temp
            End If
            Tip_Chord_Length_Bar.Value = temp * 12 * 100
            Tip_Inches.Text = FormatNumber(temp * 12, 2) + " inches"
            Airfoil_Tip_Chord.Text = FormatNumber(temp, 2) + " ft"
            Tip_Metre.Text = FormatNumber(0.3048 * temp, 3) + " m"
            Chord(2) = temp
            'do the plot
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" + Chr(13) + Chr(10) + "0.167 feet and 10 feet.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Metric tip entry, using the same 0.0508..3.048 m limits as the root.
    ''' </summary>
    Private Sub Tip_Metre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tip_Metre.Click
        Dim temp As Double

        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Tip Chord (m)")
        If temp >= 0.0508 And temp <= 3.048 Then
            If temp / 0.3048 > Chord(0) Then
                Root_Chord_Length_Bar.Value = temp / 0.3048 * 12 * 100
                Root_Inches.Text = FormatNumber(temp * 12 / 0.3048, 2) + " inches"
                Airfoil_Root_Chord.Text = FormatNumber(temp / 0.3048, 2) + " ft"
                Root_Metre.Text = FormatNumber(temp, 3) + " m"
                Chord(0) = temp / 0.3048
            End If
            Tip_Chord_Length_Bar.Value = temp / 0.3048 * 12 * 100
            Tip_Inches.Text = FormatNumber(temp * 12 / 0.3048, 2) + " inches"
            Airfoil_Tip_Chord.Text = FormatNumber(temp / 0.3048, 2) + " ft"
            Tip_Metre.Text = FormatNumber(temp, 3) + " m"
            Chord(2) = temp / 0.3048
            'do the plot
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" + Chr(13) + Chr(10) + "0.05 and 3.048 m.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Inch tip entry; bar value = inches × 100.
    ''' </summary>
    Private Sub Tip_Inches_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tip_Inches.Click
        Dim temp As Double

        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Tip Chord (inches)")
        If temp >= 2 And temp <= 120 Then
            If temp > Chord(0) * 12 Then
                Root_Chord_Length_Bar.Value = temp * 100
                Root_Inches.Text = FormatNumber(temp, 2) + " inches"
                Airfoil_Root_Chord.Text = FormatNumber(temp / 12, 2) + " ft"
                Root_Metre.Text = FormatNumber(0.3048 * temp / 12, 3) + " m"
                Chord(0) = temp / 12
            End If
            Tip_Chord_Length_Bar.Value = temp * 100
            Tip_Inches.Text = FormatNumber(temp, 2) + " inches"
            Airfoil_Tip_Chord.Text = FormatNumber(temp / 12, 2) + " ft"
            Tip_Metre.Text = FormatNumber(0.3048 * temp / 12, 3) + " m"
            Chord(2) = temp / 12
            'do the plot
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & " 2 inches and 120 inches.")
        End If
OutOfRange:
    End Sub

    ''' <summary>
    ''' Draws root, MAC and tip into an off-screen buffer, shows it on Form1.Big_Picture, and copies
    ''' a slightly smaller bitmap of it to the clipboard. Each point is scaled relative to the root
    ''' chord and rotated by its slot's Washout about X = 0.5.
    ''' </summary>
    Private Sub Draw_Airfoils()
        Dim Point_Index As Integer
        Dim i As Integer
        Dim j As Double
        Dim k As Double
        Dim Start_X As Integer
        Dim Start_Y As Integer
        Dim Stop_X As Integer
        Dim Stop_Y As Integer
        Dim Background_C As New System.Drawing.SolidBrush(System.Drawing.Color.White)
        Dim context As BufferedGraphicsContext
        Dim bufferGraphic As BufferedGraphics
        Dim buffer_Airfoil_Point As System.Drawing.Pen

        Dim pictureGraphics As Graphics = Form1.Big_Picture.CreateGraphics
        context = BufferedGraphicsManager.Current
        ' Drawing into a buffer and rendering once avoids showing a half-drawn picture.
        bufferGraphic = context.Allocate(pictureGraphics, Form1.Big_Picture.DisplayRectangle)


        bufferGraphic.Graphics.FillRectangle(Background_C, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))

        ' The pen starts black; its colour is changed per section in the loop below.
        buffer_Airfoil_Point = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)

        On Error GoTo ErrorExit
        'this routine draws the airfoils
        Calculate_MAC()
        ' Each point is moved so mid-chord is the origin (X - 0.5), scaled by Chord(i)/Chord(0),
        ' and rotated by Washout(i). For the root the chord ratio is 1.
        j = (Air_Foil_Data_Y(1, 0) * Chord(0) / Chord(0)) * System.Math.Sin(-Washout(0)) + (Air_Foil_Data_X(1, 0) - 0.5) * Chord(0) / Chord(0) * Math.Cos(-Washout(0))
        k = (Air_Foil_Data_Y(1, 0) * Chord(0) / Chord(0)) * System.Math.Cos(-Washout(0)) - (Air_Foil_Data_X(1, 0) - 0.5) * Chord(0) / Chord(0) * System.Math.Sin(-Washout(0))
        ' Screen Y is flipped. For example, with Scale_Factor 380 and centre (200, 280), a root
        ' point X = 1, Y = 0.05 at zero washout lands at (390, 261).
        Start_X = VB.Int(j * Scale_Factor) + Center_X 'small x positive to the right
        Start_Y = VB.Int(-k * Scale_Factor) + Center_Y 'small y positive UP
        ' Joins the first stored point of root, MAC and tip in that order.
        For i = 1 To 2
            j = (Air_Foil_Data_Y(1, i) * Chord(i) / Chord(0)) * System.Math.Sin(-Washout(i)) + (Air_Foil_Data_X(1, i) - 0.5) * Chord(i) / Chord(0) * System.Math.Cos(-Washout(i))
            k = (Air_Foil_Data_Y(1, i) * Chord(i) / Chord(0)) * System.Math.Cos(-Washout(i)) - (Air_Foil_Data_X(1, i) - 0.5) * Chord(i) / Chord(0) * System.Math.Sin(-Washout(i))
            Stop_X = VB.Int(j * Scale_Factor) + Center_X 'small x positive to the right
            Stop_Y = VB.Int(-k * Scale_Factor) + Center_Y 'small y positive UP
            bufferGraphic.Graphics.DrawLine(buffer_Airfoil_Point, Start_X, Start_Y, Stop_X, Stop_Y)
            Start_X = Stop_X
            Start_Y = Stop_Y
        Next i

        ' Each section is drawn as a polyline through its points in stored order.
        For i = 0 To 2
            buffer_Airfoil_Point.Color = System.Drawing.Color.FromArgb(255, 0, 0, 0)
            If i = 1 Then
                ' The MAC section is drawn grey so it stands apart from the black root and tip.
                buffer_Airfoil_Point.Color = System.Drawing.Color.FromArgb(255, 128, 128, 128)
            End If
            j = (Air_Foil_Data_Y(1, i) * Chord(i) / Chord(0)) * System.Math.Sin(-Washout(i)) + (Air_Foil_Data_X(1, i) - 0.5) * Chord(i) / Chord(0) * System.Math.Cos(-Washout(i))
            k = (Air_Foil_Data_Y(1, i) * Chord(i) / Chord(0)) * System.Math.Cos(-Washout(i)) - (Air_Foil_Data_X(1, i) - 0.5) * Chord(i) / Chord(0) * System.Math.Sin(-Washout(i))
            Start_X = VB.Int(j * Scale_Factor) + Center_X 'small x positive to the right
            Start_Y = VB.Int(-k * Scale_Factor) + Center_Y 'small y positive UP
            For Point_Index = 2 To Foil_Data_Count(i)
                j = (Air_Foil_Data_Y(Point_Index, i) * Chord(i) / Chord(0)) * System.Math.Sin(-Washout(i)) + (Air_Foil_Data_X(Point_Index, i) - 0.5) * Chord(i) / Chord(0) * System.Math.Cos(-Washout(i))
                k = (Air_Foil_Data_Y(Point_Index, i) * Chord(i) / Chord(0)) * System.Math.Cos(-Washout(i)) - (Air_Foil_Data_X(Point_Index, i) - 0.5) * Chord(i) / Chord(0) * System.Math.Sin(-Washout(i))
                Stop_X = VB.Int(j * Scale_Factor) + Center_X 'small x positive to the right
                Stop_Y = VB.Int(-k * Scale_Factor) + Center_Y 'small y positive UP
                bufferGraphic.Graphics.DrawLine(buffer_Airfoil_Point, Start_X, Start_Y, Stop_X, Stop_Y)
                Start_X = Stop_X
                Start_Y = Stop_Y
            Next Point_Index
        Next i
        ' This shows the finished buffer on screen first; the same buffer is then rendered into
        ' the bitmap.
        bufferGraphic.Render(pictureGraphics)

        Dim bm1 As Bitmap
        ' The bitmap is 10 pixels smaller than the picture in each direction, so the buffer is
        ' clipped at its right and bottom edges.
        bm1 = New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
        My.Computer.Clipboard.Clear()

        Using g As Graphics = Graphics.FromImage(bm1)
            bufferGraphic.Render(g)
            ' mnuHelp_Click later reads this image back into Big_Picture.
            My.Computer.Clipboard.SetImage(bm1)
        End Using

ErrorExit:
        ' Cleanup runs on both the normal and the error path; bm1 is checked because an early
        ' error leaves it unset.
        If Not bm1 Is Nothing Then bm1.Dispose()
        buffer_Airfoil_Point.Dispose()
        bufferGraphic.Dispose()
        pictureGraphics.Dispose()
        Background_C.Dispose()
    End Sub
    ''' <summary>
    ''' The washout bar is 1000 + 100 × degrees. Tip angle = root angle + washout, so a bar at 700
    ''' puts the tip 3° below the root setting.
    ''' </summary>
    Private Sub Washout_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Washout_Bar.Scroll
        On Error GoTo ErrorExit
        Washout_Degrees.Text = FormatNumber((eventArgs.NewValue - 1000) / 100, 2)
        Washout(2) = Degree * ((eventArgs.NewValue - 1000) / 100) + Washout(0)
        Draw_Airfoils()
ErrorExit:
    End Sub
    ''' <summary>
    ''' Typed washout in degrees, limited to ±10 to match the bar's 0..2000 range.
    ''' </summary>
    Private Sub Washout_Degrees_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Washout_Degrees.Click
        Dim temp As Double

        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Washout (degrees)")
        If temp <= 10 And temp >= -10 Then
            Washout_Bar.Value = 1000 + 100 * temp
            Washout_Degrees.Text = FormatNumber(temp, 2)
            Washout(2) = Degree * temp + Washout(0)
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "-10 and 10 degrees.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Incidence = (1000 - bar) / 100 degrees and Washout(0) is its negative. For example, a bar at
    ''' 800 gives 2° and Washout(0) = -2 × Degree.
    ''' </summary>
    Private Sub Incidence_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Incidence_Bar.Scroll
        On Error GoTo ErrorExit
        Incidence_Degrees.Text = FormatNumber((1000 - eventArgs.NewValue) / 100, 2)
        Washout(0) = -Degree * (1000 - eventArgs.NewValue) / 100
        ' The tip is re-derived from the washout bar so the root-to-tip twist stays constant while
        ' the incidence moves.
        Washout(2) = Degree * ((Washout_Bar.Value - 1000) / 100) + Washout(0)
        Draw_Airfoils()
ErrorExit:
    End Sub
    ''' <summary>
    ''' Typed incidence; the bar gets 1000 - 100 × degrees, and the tip is recomputed as in the bar
    ''' handler.
    ''' </summary>
    Private Sub Incidence_Degrees_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Incidence_Degrees.Click
        Dim temp As Double
        On Error GoTo OutOfRange
Entry:
        temp = InputBox("Incidence (degrees)")
        If temp <= 10 And temp >= -10 Then
            Incidence_Bar.Value = 1000 - 100 * temp
            Incidence_Degrees.Text = FormatNumber(temp, 2)
            Washout(0) = -Degree * temp
            Washout(2) = Degree * ((Washout_Bar.Value - 1000) / 100) + Washout(0)
            Draw_Airfoils()
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "-10 and 10 degrees.")
        End If
OutOfRange:
    End Sub


    ''' <summary>
    ''' The span bar is in hundredths of a foot. Only the area and aspect ratio labels change: span
    ''' cancels out of Calculate_MAC, so no redraw is needed.
    ''' </summary>
    Private Sub Wing_Span_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Wing_Span_Bar.Scroll
        On Error GoTo ErrorExit
        Wing_Span.Text = FormatNumber(eventArgs.NewValue / 100, 2) + " ft"
        Wing_SpanMetre.Text = FormatNumber(0.3048 * eventArgs.NewValue / 100, 3) + " m"
        WingSpan = eventArgs.NewValue / 100
        Area_Label.Text = FormatNumber(WingSpan * (Chord(0) + Chord(2)) / 2, 1) & " ft^2"
        Area_LabelMetre.Text = FormatNumber(0.3048 * WingSpan * 0.3048 * (Chord(0) + Chord(2)) / 2, 1) & " m^2"
        Aspect_Label.Text = "Aspect Ratio: " & FormatNumber(WingSpan / ((Chord(0) + Chord(2)) / 2), 1)
ErrorExit:
    End Sub
    ''' <summary>
    ''' Typed span in feet (0.05..50), written to the bar as feet × 100.
    ''' </summary>
    Private Sub Wing_Span_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Wing_Span.Click
        Dim Temp As Double

        On Error GoTo OutOfRange
Entry:
        Temp = InputBox("Wing Span (feet)")
        If Temp >= 0.05 And Temp <= 50 Then
            Wing_Span_Bar.Value = Temp * 100
            Wing_Span.Text = FormatNumber(Temp, 2) + " ft"
            Wing_SpanMetre.Text = FormatNumber(0.3048 * Temp, 3) + " m"
            WingSpan = Temp
            Area_Label.Text = FormatNumber(WingSpan * (Chord(0) + Chord(2)) / 2, 1) & " ft^2"
            Area_LabelMetre.Text = FormatNumber(0.3048 * WingSpan * 0.3048 * (Chord(0) + Chord(2)) / 2, 1) & " m^2"
            Aspect_Label.Text = "Aspect Ratio: " & FormatNumber(WingSpan / ((Chord(0) + Chord(2)) / 2), 1)
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "0.05 and 50 feet.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Typed span in metres; 15.24 m is 50 ft, and the value is stored in feet.
    ''' </summary>
    Private Sub Wing_SpanMetre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Wing_SpanMetre.Click
        Dim Temp As Double

        On Error GoTo OutOfRange
Entry:
        Temp = InputBox("Wing Span (m)")
        If Temp >= 0.0152 And Temp <= 15.24 Then
            Wing_Span_Bar.Value = Temp / 0.3048 * 100
            Wing_Span.Text = FormatNumber(Temp / 0.3048, 2) + " ft"
            Wing_SpanMetre.Text = FormatNumber(Temp, 3) + " m"
            WingSpan = Temp / 0.3048
            Area_Label.Text = FormatNumber(WingSpan * (Chord(0) + Chord(2)) / 2, 1) & " ft^2"
            Area_LabelMetre.Text = FormatNumber(0.3048 * WingSpan * 0.3048 * (Chord(0) + Chord(2)) / 2, 1) & " m^2"
            Aspect_Label.Text = "Aspect Ratio: " & FormatNumber(WingSpan / ((Chord(0) + Chord(2)) / 2), 1)
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "0.015 and 15.24 m.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' The weight bar is inverted, so a bar at 8000 means 2000 lb.
    ''' </summary>
    Private Sub Gross_Weight_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Gross_Weight_Bar.Scroll
        On Error GoTo ErrorExit
        Gross_Weight.Text = FormatNumber(10000 - eventArgs.NewValue, 0) + " lb"
        Gross_WeightKG.Text = FormatNumber(0.45359237 * (10000 - eventArgs.NewValue), 0) + " kg"
        GrossWeight = 10000 - eventArgs.NewValue
ErrorExit:
    End Sub

    ''' <summary>
    ''' Typed weight in pounds (5..10000); the bar gets 10000 - pounds.
    ''' </summary>
    Private Sub Gross_Weight_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Gross_Weight.Click
        Dim Temp As Double
        On Error GoTo OutOfRange
Entry:
        Temp = InputBox("Gross weight (pounds)")
        If Temp >= 5 And Temp <= 10000 Then
            Gross_Weight_Bar.Value = 10000 - Temp
            Gross_Weight.Text = FormatNumber(Temp, 0) + " lb"
            Gross_WeightKG.Text = FormatNumber(0.45359237 * (Temp), 0) + " kg"
            GrossWeight = Temp
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "5 and 10000 pounds.")
        End If
OutOfRange:
    End Sub

    ''' <summary>
    ''' The kilogram limits are the pound limits times 0.45359237, about 2.27..4535.9 kg; the value
    ''' is stored in pounds.
    ''' </summary>
    Private Sub Gross_WeightKG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Gross_WeightKG.Click
        Dim Temp As Double
        On Error GoTo OutOfRange
Entry:
        Temp = InputBox("Gross weight (kg)")
        If Temp >= 5 * 0.45359237 And Temp <= 10000 * 0.45359237 Then
            Gross_Weight_Bar.Value = 10000 - Temp / 0.45359237
            Gross_Weight.Text = FormatNumber(Temp / 0.45359237, 0) + " lb"
            Gross_WeightKG.Text = FormatNumber(Temp, 0) + " kg"
            GrossWeight = Temp / 0.45359237
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "2 and 4535 kg.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' The bar is in tenths of a mile per hour; MaxSpeed is stored in ft/sec. For example, 600 is
    ''' 60 mph, which is 88 ft/sec.
    ''' </summary>
    Private Sub Max_Speed_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Max_Speed_Bar.Scroll
        On Error GoTo ErrorExit
        Max_Speed_MPH.Text = FormatNumber(eventArgs.NewValue / 10, 0) + " mph"
        MaxSpeed = eventArgs.NewValue / 10 * 5280 / 3600
        Max_Speed_FPS.Text = FormatNumber(MaxSpeed, 0) + " ft/sec"
        Max_Speed_MPS.Text = FormatNumber(0.3048 * MaxSpeed, 0) + " m/sec"
ErrorExit:
    End Sub

    ''' <summary>
    ''' Typed speed in ft/sec; the bar gets 10 × mph. For example, 88 ft/sec sets 600.
    ''' </summary>
    Private Sub Max_Speed_FPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Max_Speed_FPS.Click
        Dim Temp As Double
        On Error GoTo OutOfRange
Entry:
        Temp = InputBox("Maximum Velocity (ft/sec)")
        If Temp >= 7 And Temp <= 587 Then
            Max_Speed_Bar.Value = 10 * Temp * 3600 / 5280
            Max_Speed_FPS.Text = FormatNumber(Temp, 0) + " ft/sec"
            Max_Speed_MPS.Text = FormatNumber(0.3048 * Temp, 0) + " m/sec"
            MaxSpeed = Temp
            Max_Speed_MPH.Text = FormatNumber(MaxSpeed * 3600 / 5280, 0) + " mph"
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "7 and 587 ft/sec.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Typed speed in m/sec, converted to ft/sec before it is stored.
    ''' </summary>
    Private Sub Max_Speed_MPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Max_Speed_MPS.Click
        Dim Temp As Double
        On Error GoTo OutOfRange
Entry:
        Temp = InputBox("Maximum Velocity (m/sec)")
        If Temp >= 7 * 0.3048 And Temp <= 587 * 0.3048 Then
            Max_Speed_Bar.Value = 10 * (Temp / 0.3048) * 3600 / 5280
            Max_Speed_FPS.Text = FormatNumber(Temp / 0.3048, 0) + " ft/sec"
            Max_Speed_MPS.Text = FormatNumber(Temp, 0) + " m/sec"
            MaxSpeed = Temp / 0.3048
            Max_Speed_MPH.Text = FormatNumber(MaxSpeed * 3600 / 5280, 0) + " mph"
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "2 and 168 m/sec.")
        End If
OutOfRange:
    End Sub
    ''' <summary>
    ''' Typed speed in mph; the bar gets mph × 10 and MaxSpeed gets mph × 5280/3600.
    ''' </summary>
    Private Sub Max_Speed_MPH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Max_Speed_MPH.Click
        Dim Temp As Double
        On Error GoTo OutOfRange
Entry:
        Temp = InputBox("Maximum Velocity (miles per hour)")
        If Temp >= 5 And Temp <= 400 Then
            Max_Speed_Bar.Value = Temp * 10
            Max_Speed_MPH.Text = FormatNumber(Temp, 0) + " mph"
            MaxSpeed = Temp * 5280 / 3600
            Max_Speed_FPS.Text = FormatNumber(MaxSpeed, 0) + " ft/sec"
            Max_Speed_MPS.Text = FormatNumber(0.3048 * MaxSpeed, 0) + " m/sec"
        Else
            MsgBox("The allowable range is between" & Chr(13) & Chr(10) & "5 and 400 miles per hour.")
        End If
OutOfRange:
    End Sub

    ''' <summary>
    ''' Fits a clamped spline to the tip section (slot 2), using an angle rather than X as the
    ''' parameter. This makes both surfaces one continuous, single-valued curve. The nodes go into
    ''' Spline_X/Spline_Y and Spline_Count.
    ''' </summary>
    Private Sub Calculate_Spline_Coefficients()
        Dim i As Integer
        Dim Temp_X As Double
        Dim Beginning_Derivative As Double
        Dim Ending_Derivative As Double

        On Error GoTo ErrorExit
        'set up spline variables for fitting to these unevenly spaced surfaces
        ErrorFlag = False
        ' The first node is the tip's last stored point, placed at angle 0; the points are then
        ' walked in reverse.
        Spline_X(1) = 0
        Spline_Y(1) = Air_Foil_Data_Y(Foil_Data_Count(2), 2)
        Spline_Count = 1

        ' Only points with 0 ≤ X ≤ 1 become nodes, so Spline_Count can be less than the point
        ' count.
        For i = Foil_Data_Count(2) - 1 To 1 Step -1 'the -1 to 1 step -1 do a reverse loop
            Temp_X = Air_Foil_Data_X(i, 2)

            'these defininitions give a 0 to 2*pi spline to spline properly.  If left 0 to 1, it doesn't fit well

            If (Temp_X >= 0) And (Temp_X <= 1) Then
                Spline_Count = Spline_Count + 1
                ' The angle is arccos(2X - 1): X = 1 gives 0, X = 0.5 gives π/2 and X = 0 gives π.
                ' The ±1 cases are handled apart to avoid dividing by zero.
                Temp_X = 2 * Temp_X - 1
                If (Temp_X = 1) Then
                    Spline_X(Spline_Count) = 0
                Else
                    If (Temp_X = -1) Then
                        Spline_X(Spline_Count) = Pi
                    Else
                        Spline_X(Spline_Count) = Math.Atan(-Temp_X / Math.Sqrt(-Temp_X * Temp_X + 1)) + 2 * Math.Atan(1)
                    End If
                End If
                ' When X is smaller than the next point's X in stored order, the point is moved
                ' onto π..2π. For example, X = 0.75 goes from π/3 ≈ 1.047 to 5.236, which keeps
                ' the two surfaces apart.
                If Air_Foil_Data_X(i, 2) < Air_Foil_Data_X(i - 1, 2) Then
                    Spline_X(Spline_Count) = 2 * Pi - Spline_X(Spline_Count)
                End If
                Spline_Y(Spline_Count) = Air_Foil_Data_Y(i, 2)
            End If
        Next i

        ' If the last node's Y differs from the first point's Y, a closing node at 2π is added
        ' with the Y of the point the walk started from.
        If Spline_Y(Spline_Count) <> Air_Foil_Data_Y(1, 2) Then
            Spline_Count = Spline_Count + 1
            Spline_Y(Spline_Count) = Air_Foil_Data_Y(Foil_Data_Count(2), 2)
            Spline_X(Spline_Count) = 2 * Pi
        End If

        ' A final node left at angle 0 is moved to 2π so the angles stay increasing.
        If Spline_X(Spline_Count) = 0 Then
            Spline_X(Spline_Count) = 2 * Pi
        End If

        'set up derivatives of endpoints
        Beginning_Derivative = (Spline_Y(2) - Spline_Y(1)) / (Spline_X(2) - Spline_X(1))
        ' The end slopes are one-sided differences between the first two and the last two nodes.
        Ending_Derivative = (Spline_Y(Spline_Count) - Spline_Y(Spline_Count - 1)) / (Spline_X(Spline_Count) - Spline_X(Spline_Count - 1))
        Form1.Clamped_Spline_Coefficients(Spline_Count, Beginning_Derivative, Ending_Derivative)
        ' ErrorFlag was cleared at the start, so a true value here can only come from the
        ' coefficient call.
        If ErrorFlag Then
            MsgBox("There is an error in the calculation of spline coefficients." & Chr(13) & Chr(10) & "Execution terminating.")
            Exit Sub
        End If
        Exit Sub
ErrorExit:
        ' Runtime errors are handed to Form1's error-save routine with this method's name.
        Form1.SaveAllParametersOnError("frmWing.Calculate_Spline_Coefficients")
    End Sub

    ''' <summary>
    ''' Resamples the tip spline at the root's X positions. It fills slot 1's X with the root's X
    ''' and Temp_Airfoil_Y with the fitted values, using the same coefficients set by
    ''' Calculate_Spline_Coefficients.
    ''' </summary>
    Private Sub Calculate_Surface()
        Dim i As Integer
        Dim Temp_X As Double
        Dim Spline_Angle As Double

        On Error GoTo ErrorExit
        'find the spline data
        Air_Foil_Data_X(1, 1) = Air_Foil_Data_X(1, 0)
        Temp_Airfoil_Y(1) = Air_Foil_Data_Y(1, 0)
        ' The two end points take the root's values directly; only the interior points are fitted.
        Air_Foil_Data_X(Foil_Data_Count(1), 1) = Air_Foil_Data_X(Foil_Data_Count(0), 0)
        Temp_Airfoil_Y(Foil_Data_Count(1)) = Air_Foil_Data_Y(Foil_Data_Count(0), 0)

        For i = 2 To Foil_Data_Count(1) - 1
            Air_Foil_Data_X(i, 1) = Air_Foil_Data_X(i, 0)
            Temp_X = Air_Foil_Data_X(i, 1)
            Temp_X = 2 * Temp_X - 1
            ' X values slightly outside 0..1 are clamped to angle 0 or π, where the arccos formula
            ' would otherwise fail.
            If (Temp_X >= 1) Then
                Spline_Angle = 0
            Else
                If Temp_X <= -1 Then
                    Spline_Angle = Pi
                Else
                    Spline_Angle = Math.Atan(-Temp_X / Math.Sqrt(-Temp_X * Temp_X + 1)) + 2 * Math.Atan(1)
                End If
            End If
            ' Uses the same direction test as the fit, so each root point samples the matching
            ' surface of the tip.
            If Air_Foil_Data_X(i, 1) < Air_Foil_Data_X(i - 1, 1) Then
                Spline_Angle = 2 * Pi - Spline_Angle
            End If
            ' Spline_Fit receives only the node count and an angle, so it relies on the
            ' coefficients left by the last fit.
            Temp_Airfoil_Y(i) = Form1.Spline_Fit(Spline_Count, Spline_Angle)
        Next i
        Exit Sub
ErrorExit:
        Form1.SaveAllParametersOnError("frmWing.Calculate_Surface")
    End Sub

    ''' <summary>
    ''' Marks that a recalculation is needed and converts all three slots back to feet with the
    ''' inverse of Load's scaling. Slot 1 now holds the MAC section.
    ''' </summary>
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
        Dim i, j As Integer

        On Error GoTo ErrorExit
        Recalculation_Flag = True
        'take the airfoil data points and restore them to their original formats, in feet
        For j = 0 To 2 'this is Num_Airfoil - 1
            For i = 1 To Foil_Data_Count(j)
                ' For example, X = 0 with a 2 ft chord returns to -1 ft, and X = 1 returns to 1
                ' ft.
                Air_Foil_Data_X(i, j) = (Air_Foil_Data_X(i, j) - 0.5) * Chord(j)
                Air_Foil_Data_Y(i, j) = Air_Foil_Data_Y(i, j) * Chord(j)
            Next i
        Next j
        Form1.Big_Picture.Refresh()
        Me.Close()
ErrorExit:
    End Sub

    ''' <summary>
    ''' Returns every global to the values saved in Load and closes the form.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Dim i, j As Integer

        On Error GoTo ErrorExit
        'ok, restore things back the way they were
        If InitialRecalculation_Flag = True Then
            ' When the flag was set on entry, UpdateCalcs_Click runs first; the restore below then
            ' overwrites the arrays and sets Recalculation_Flag to False.
            UpdateCalcs_Click(UpdateCalcs, New System.EventArgs())
        End If

        Recalculation_Flag = False
        BlankDisplay()
        Num_Airfoil = Num_Airfoil_Save
        MSL = MSL_Save
        Rho = Rho_Save
        Viscosity = Viscosity_Save
        WingSpan = WingSpan_Save
        GrossWeight = GrossWeight_Save
        MaxSpeed = MaxSpeed_Save
        ' The saved data was copied before normalisation, so this restores the original feet-based
        ' coordinates and point counts.
        For j = 0 To 2
            Chord(j) = Chord_Save(j)
            Header(j) = Header_Save(j)
            Washout(j) = Washout_Save(j)
            Foil_Data_Count(j) = Foil_Data_Count_Save(j)
            For i = 1 To Foil_Data_Count(j)
                Air_Foil_Data_X(i, j) = Air_Foil_Data_X_Save(i, j)
                Air_Foil_Data_Y(i, j) = Air_Foil_Data_Y_Save(i, j)
            Next i
        Next j

        ' This repaints Form1's picture before the form closes.
        Form1.Big_Picture.Refresh()
        Me.Close()
ErrorExit:
    End Sub

End Class
