' Lets the user set the flow conditions for the airfoil analysis (Reynolds number, free-stream
' velocity, altitude and chord) and keeps them consistent through Re = V·ρ·c/μ, with each value
' shown in both feet-based and SI units. Load snapshots the shared globals, including the airfoil
' coordinates, and rescales those coordinates to chord-relative form. Each slider, option and
' clickable label edits only the (0,0) entries of Reynolds and Free_Stream, recomputes the
' dependent values and refreshes every label. UpdateCalcs copies those values to every alpha row
' and airfoil and scales the coordinates back by the new chord. Cancel restores the snapshot
' instead. Every handler uses On Error GoTo to jump to an empty label at its end, so a failed
' conversion or an out-of-range slider value ends the handler silently.
Option Strict Off
Option Explicit On

''' <summary>
''' Works on shared globals (MSL, Mach, Rho, Viscosity, Chord, Reynolds, Free_Stream,
''' Air_Foil_Data_X/Y, Num_Airfoil, Num_Alpha, Foil_Data_Count). The form's own fields hold only the
''' snapshot used by Cancel and the current temperature.
''' </summary>
Friend Class frmReynoldsNumberCalculator
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Snapshot of the airfoil coordinates taken in Load, indexed (point, airfoil), so Cancel can
    ''' undo the chord-relative rescaling. Room for points 0..250 and airfoils 0..2.
    ''' </summary>
    Private Air_Foil_Data_X_Save(250, 2) As Double
    Private Air_Foil_Data_Y_Save(250, 2) As Double
	Private MSL_Save As Double
	Private Mach_Save As Double
	Private Chord_Save(2) As Double
    ''' <summary>
    ''' Snapshot of Reynolds and Free_Stream indexed (alpha row, airfoil). The loops that fill it
    ''' run alpha rows 0..Num_Alpha and airfoils 0..Num_Airfoil-1.
    ''' </summary>
    Private Reynolds_Save(30, 2) As Double
	Private Free_Stream_Save(30, 2) As Double
	''' <summary>
	''' Outside air temperature in °F at the current altitude, set in Load and the altitude
	''' handlers. Every Mach calculation on this form reads it, so Load must run before any other
	''' handler.
	''' </summary>
	Private Temperature As Double
	Private Rho_Save As Double
	Private Viscosity_Save As Double
    Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        ' Copies whatever image is on the clipboard into Form1's Big_Picture before the help page
        ' opens.
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage

        ' Opens HelpReynolds.htm from the Help folder under Current_Directory with the shell's
        ' default handler for the file.
        ShellExecute(0, vbNullString, "HelpReynolds.htm", vbNullString, Current_Directory & "Help\", vbNormalFocus)

    End Sub
	
	''' <summary>
	''' Runs before any control handler. It saves the globals, converts the airfoil coordinates to
	''' chord-relative form, computes density and temperature from MSL, then fills the labels and
	''' positions the three sliders.
	''' </summary>
	Private Sub frmReynoldsNumberCalculator_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
		Dim k As Integer
		Dim j As Integer
        ' An error anywhere below skips the rest of the set-up, so later labels or sliders may
        ' keep their designer values.
        On Error GoTo [Continue]
        ' The snapshot must be taken before the density line below overwrites Rho, so that Cancel
        ' gets back the caller's values.
        MSL_Save = MSL
        Mach_Save = Mach
        Rho_Save = Rho
        Viscosity_Save = Viscosity
        ' Only airfoil columns 0..Num_Airfoil-1 and alpha rows 0..Num_Alpha are saved, and Cancel
        ' restores exactly these ranges.
        For j = 0 To Num_Airfoil - 1
            Chord_Save(j) = Chord(j)
            For i = 0 To Num_Alpha
                Reynolds_Save(i, j) = Reynolds(i, j)
                Free_Stream_Save(i, j) = Free_Stream(i, j)
            Next i
        Next j
        ' Coordinates start at index 1 and run to Foil_Data_Count(j). Index 0 is neither saved nor
        ' rescaled.
        For j = 0 To Num_Airfoil - 1
            For i = 1 To Foil_Data_Count(j)
                Air_Foil_Data_X_Save(i, j) = Air_Foil_Data_X(i, j)
                Air_Foil_Data_Y_Save(i, j) = Air_Foil_Data_Y(i, j)
            Next i
        Next j

        ' Note - some noncentral airfoils were implemented centered on the quarter-chord so we
        ' must change the coordinates relative to the quarter-chord to coordinates relative to
        ' the leading edge for purposes of this program's viscous modules.

        For j = 0 To Num_Airfoil - 1
            For i = 1 To Foil_Data_Count(j)
                ' Divides by the current chord and shifts by half a chord, so a point at x = -0.25
                ' ft on a 1 ft chord becomes 0.25. UpdateCalcs_Click reverses this with whatever
                ' chord is set when the form closes.
                Air_Foil_Data_X(i, j) = 0.5 + Air_Foil_Data_X(i, j) / Chord(j)
                Air_Foil_Data_Y(i, j) = Air_Foil_Data_Y(i, j) / Chord(j)
            Next i
        Next j

        ' The labels show only entry (0,0) of Reynolds, Free_Stream and Chord. The other rows and
        ' airfoils are overwritten from these in UpdateCalcs_Click.
        Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
        Altitude.Text = FormatNumber(MSL, 0) & " ft"
        AltitudeSI.Text = FormatNumber(MSL * 0.3048, 0) & " m"
        Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        ' Converts ft/sec to miles per hour by multiplying by 3600 s/h and dividing by 5280
        ' ft/mile. For example, 100 ft/sec gives 68.2 mph.
        MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
        Airfoil_Chord.Text = FormatNumber(Chord(0), 2) & " ft"
        Inches.Text = FormatNumber(Chord(0) * 12, 2) & " inches"
        Metre.Text = FormatNumber(0.3048 * Chord(0), 3) & " m"

        'barometer is 29.92 in of mercury 59 Deg F, 0.02320866 slugs per cubic foot

        Rho = (1 - 0.000006875347 * MSL) ^ 4.2561 * 0.00237689
        ' Rho was just recomputed from MSL with the standard-troposphere power law. At sea level
        ' it is 0.00237689 slugs/ft³, and at 10,000 ft it is (0.93125)^4.2561 × 0.00237689 ≈
        ' 0.001755.
        Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
        DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
        ' use the 1976 standard atmoshere temperature model

        Temperature = 59 - 0.00356616 * MSL
        ' Temperature falls by 0.00356616 °F per foot from 59 °F at sea level. For example, 10,000
        ' ft gives about 23.3 °F.
        OAT.Text = FormatNumber(Temperature, 1) & " F"
        OATSI.Text = FormatNumber((Temperature - 32) * 5 / 9, 1) & " C"

        ' Load displays the incoming Viscosity as it stands and does not recompute it from the
        ' temperature. Only the altitude handlers apply Sutherland's formula.
        Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"
        ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"

        ' see NACA TR-1135 for properties of the atmosphere.
        MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        ' Number_Bar uses one of two scales. In Reynolds mode it stores Re/2000, so 1,000,000
        ' becomes 500. In velocity mode it stores V×20, so 100 ft/sec becomes 2000.
        If Reynolds_Number_Calculation.Checked Then
            Number_Bar.Value = Reynolds(0, 0) / 2000
        Else
            Number_Bar.Value = Free_Stream(0, 0) * 20
        End If
        ' The altitude slider works in whole feet.
        Altitude_Bar.Value = MSL
        ' The chord slider works in hundredths of an inch, so a 1 ft chord becomes 1200.
        Chord_Length_Bar.Value = Chord(0) * 1200
        Number_Bar.Refresh()
        Altitude_Bar.Refresh()
        Chord_Length_Bar.Refresh()
        ' Return leaves the handler before the error label. Only an error reaches [Continue].
        Return
[Continue]:
	End Sub
	

    ''' <summary>
    ''' When the option changes, this keeps the current Reynolds number and solves for the velocity
    ''' that produces it at the present density, chord and viscosity.
    ''' </summary>
    Private Sub Reynolds_Number_Calculation_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Reynolds_Number_Calculation.CheckedChanged
        On Error GoTo [Continue]
        ' Moves the bar onto the Reynolds scale whether the option is being checked or unchecked.
        Number_Bar.Value = Reynolds(0, 0) / 2000
        Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
        ' Inverts Re = V·ρ·c/μ. For example, Re = 500,000 at sea level with a 1 ft chord and μ ≈
        ' 3.748e-7 gives V ≈ 78.9 ft/sec.
        Free_Stream(0, 0) = Reynolds(0, 0) * Viscosity / (Rho * Chord(0))
        Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
        MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Return

[Continue]:
    End Sub
	
    ''' <summary>
    ''' The counterpart of the Reynolds option handler. It keeps the current velocity and recomputes
    ''' the Reynolds number from it.
    ''' </summary>
    Private Sub Velocity_Calculation_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Velocity_Calculation.CheckedChanged
        On Error GoTo [Continue]
        Number_Bar.Value = Free_Stream(0, 0) * 20
        Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
        MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        ' At sea level with a 1 ft chord, 100 ft/sec gives 100 × 0.00237689 × 1 / 3.748e-7 ≈
        ' 634,000.
        Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
        Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
        Return
[Continue]:
    End Sub
	
	
    ''' <summary>
    ''' Reads the new slider value on the scale of whichever option is checked and derives the other
    ''' quantity from it. If neither option is checked, both values stay as they were and only the
    ''' labels are rewritten.
    ''' </summary>
    Private Sub Number_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Number_Bar.Scroll
        On Error GoTo [Continue]
        If Reynolds_Number_Calculation.Checked Then
            ' A slider value of 250 means Re = 500,000.
            Reynolds(0, 0) = eventArgs.NewValue * 2000
            Free_Stream(0, 0) = Reynolds(0, 0) * Viscosity / (Rho * Chord(0))
        End If
        If Velocity_Calculation.Checked Then
            ' A slider value of 2000 means 100 ft/sec.
            Free_Stream(0, 0) = eventArgs.NewValue / 20
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
        End If
        Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
        Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
        MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Return
[Continue]:
	End Sub
	
    ''' <summary>
    ''' Accepts a typed Reynolds number and derives the velocity from it. Atmosphere and chord are
    ''' unchanged.
    ''' </summary>
    Private Sub Reynold_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Reynold.Click
        On Error GoTo [Continue]
        Dim Reynold_For_Input As Double
        ' InputBox returns text, and Option Strict Off converts it to Double implicitly.
        ' Non-numeric text fails the conversion, and the handler ends at [Continue] with nothing
        ' changed.
        Reynold_For_Input = InputBox("Reynolds Number")
        ' The lower bound of 20,000 matches the lowest Reynolds number in the warning text shown
        ' by UpdateCalcs_Click.
        If Reynold_For_Input >= 20000 And Reynold_For_Input <= 20000000 Then
            Reynolds(0, 0) = Reynold_For_Input
            ' Labels are filled before the bar is moved, so they stay correct even if the bar
            ' assignment below raises.
            Free_Stream(0, 0) = Reynolds(0, 0) * Viscosity / (Rho * Chord(0))
            Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            MachNumber.Text = FormatNumber(Free_Stream(0, 0) / ((2403.0835) * (Temperature + 459.688)) ^ 0.5, 3)
            ' The labels already show the stored values. A speed above the velocity bar's 500
            ' ft/sec makes the assignment below raise, and the bar keeps its old place.
            If Reynolds_Number_Calculation.Checked Then
                Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
        Else
            MsgBox("The allowable range is between" & vbCrLf & " 20000 and 20000000.")
        End If
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Accepts a velocity in ft/sec and derives the Reynolds number from it.
    ''' </summary>
    Private Sub Free_Stream_Velocity_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Free_Stream_Velocity.Click
        On Error GoTo [Continue]
        Dim Velocity_For_Input As Double
        Velocity_For_Input = InputBox("Free Stream Velocity (ft/sec)")
        ' 500 ft/sec is the top of the accepted speed range. The m/sec and mph inputs use the same
        ' limit converted to their units.
        If Velocity_For_Input >= 0.1 And Velocity_For_Input <= 500.0# Then
            Free_Stream(0, 0) = Velocity_For_Input
            ' In this handler and the two that follow, the bar is set before the labels. An
            ' out-of-range bar value therefore leaves all labels showing the old values, even
            ' though the globals have already changed.
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            MachNumber.Text = FormatNumber(Free_Stream(0, 0) / ((2403.0835) * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0.1 and 500 ft/sec.")
        End If
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Accepts a velocity in m/sec, converts it to ft/sec and derives the Reynolds number.
    ''' </summary>
    Private Sub MPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MPS.Click
        On Error GoTo [Continue]
        Dim Velocity_For_Input As Double
        Velocity_For_Input = InputBox("Free Stream Velocity (m/sec)")
        ' 152 m/sec ÷ 0.3048 ≈ 498.7 ft/sec, just under the 500 ft/sec limit of the ft/sec input.
        If Velocity_For_Input >= 0.1 And Velocity_For_Input <= 152 Then
            Free_Stream(0, 0) = Velocity_For_Input / 0.3048
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            MachNumber.Text = FormatNumber(Free_Stream(0, 0) / ((2403.0835) * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0.1 and 152 m/sec.")
        End If
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Accepts a velocity in miles per hour, converts it to ft/sec and derives the Reynolds number.
    ''' </summary>
    Private Sub MPH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MPH.Click
        On Error GoTo [Continue]
        Dim Velocity_For_Input As Double
        Velocity_For_Input = InputBox("Free Stream Velocity (miles per hour)")
        ' 340.9 mph × 5280 / 3600 ≈ 500 ft/sec, the same limit as the ft/sec input.
        If Velocity_For_Input >= 0.1 And Velocity_For_Input <= 340.9 Then
            Free_Stream(0, 0) = Velocity_For_Input * 5280 / 3600
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            MachNumber.Text = FormatNumber(Free_Stream(0, 0) / ((2403.0835) * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0.1 and 340.9 miles per hour.")
        End If
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Recomputes the atmosphere for the new altitude and then the Reynolds number. The velocity is
    ''' held fixed, so only Re changes.
    ''' </summary>
    Private Sub Altitude_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Altitude_Bar.Scroll
        On Error GoTo [Continue]
        ' The slider's NewValue is used directly as feet for MSL, density and temperature.
        MSL = eventArgs.NewValue
        Altitude.Text = FormatNumber(eventArgs.NewValue, 0) & " ft"
        AltitudeSI.Text = FormatNumber(MSL * 0.3048, 0) & " m"
        Rho = (1 - 0.000006875347 * eventArgs.NewValue) ^ 4.2561 * 0.00237689
        Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
        ' define temperature using 1976 standard atmosphere
        Temperature = 59 - 0.00356616 * eventArgs.NewValue
        OAT.Text = FormatNumber(Temperature, 1) & " F"

        ' and Sutherlands Viscosity formula with c=198.72 and T=518.688    
        Viscosity = 3.1700000000000004E-11 * (Temperature + 459.7) ^ 1.5 * 734.7 / (Temperature + 675)
        Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"

        DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
        OATSI.Text = FormatNumber((Temperature - 32) * 5 / 9, 1) & " C"
        ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"

        ' Viscosity must be updated before this line. Reynolds depends on both ρ and μ at the new
        ' altitude, and Mach depends on the new temperature.
        Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
        If Reynolds_Number_Calculation.Checked Then
            Number_Bar.Value = Reynolds(0, 0) / 2000
        Else
            Number_Bar.Value = Free_Stream(0, 0) * 20
        End If
        Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
        Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
        MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Typed altitude in feet. After setting the slider it follows the same
    ''' atmosphere-then-Reynolds sequence as the altitude slider handler.
    ''' </summary>
    Private Sub Altitude_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Altitude.Click
        On Error GoTo [Continue]
        Dim Altitude_For_Input As Double
        Altitude_For_Input = InputBox("Altitude (feet)")
        ' 0 to 32,000 ft keeps the density base 1 - 6.875e-6·h positive (about 0.78 at the upper
        ' limit).
        If Altitude_For_Input >= 0 And Altitude_For_Input <= 32000 Then
            MSL = Altitude_For_Input
            ' The slider is set before any label changes, so a value the slider rejects leaves MSL
            ' updated but the labels and density unchanged.
            Altitude_Bar.Value = Altitude_For_Input
            Altitude.Text = FormatNumber(Altitude_For_Input, 0) & " ft"
            AltitudeSI.Text = FormatNumber(MSL * 0.3048, 0) & " m"
            Rho = (1 - 0.000006875347 * Altitude_For_Input) ^ 4.2561 * 0.00237689
            Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
            ' define temperature using 1976 standard atmosphere
            Temperature = 59 - 0.00356616 * Altitude_For_Input
            OAT.Text = FormatNumber(Temperature, 1) & " F"

            ' And sutherlands viscosity formula with c=198.72 and T=518.688
            Viscosity = 3.1700000000000004E-11 * (Temperature + 459.7) ^ 1.5 * 734.7 / (Temperature + 675)
            Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"
            DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
            OATSI.Text = FormatNumber((Temperature - 32) * 5 / 9, 1) & " C"
            ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"
            ' The velocity is kept, and the Reynolds number follows the new ρ and μ.
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0 feet and 32000 feet.")
        End If
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Typed altitude in metres. It is converted to feet first, because MSL and every formula here
    ''' work in feet.
    ''' </summary>
    Private Sub AltitudeSI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AltitudeSI.Click
        On Error GoTo [Continue]
        Dim Altitude_For_Input As Double
        Altitude_For_Input = InputBox("Altitude (m)")
        ' The upper bound is checked in metres, before conversion to feet.
        If Altitude_For_Input >= 0 And Altitude_For_Input <= 9997 Then
            ' MSL keeps the fractional feet, and the slider assignment below rounds it to a whole
            ' number.
            MSL = Altitude_For_Input / 0.3048
            Altitude_Bar.Value = MSL
            Altitude.Text = FormatNumber(MSL, 0) & " ft"
            AltitudeSI.Text = FormatNumber(Altitude_For_Input, 0) & " m"
            Rho = (1 - 0.000006875347 * MSL) ^ 4.2561 * 0.00237689
            Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
            Temperature = 59 - 0.00356616 * MSL
            OAT.Text = FormatNumber(Temperature, 1) & " F"
            Viscosity = 3.1700000000000004E-11 * (Temperature + 459.7) ^ 1.5 * 734.7 / (Temperature + 675)
            Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"
            DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
            OATSI.Text = FormatNumber((Temperature - 32) * 5 / 9, 1) & " C"
            ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0 and 9997 m.")
        End If
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Changes the chord from the slider, which works in hundredths of an inch, sets all airfoils
    ''' to that chord and recomputes Reynolds with the velocity held fixed.
    ''' </summary>
    Private Sub Chord_Length_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Chord_Length_Bar.Scroll
        On Error GoTo [Continue]
        Dim X As Double
        Dim I As Integer
        ' A slider value of 1200 gives X = 12 inches, which is a 1 ft chord.
        X = eventArgs.NewValue / 100
        Inches.Text = FormatNumber(X, 2) & " inches"
        Airfoil_Chord.Text = FormatNumber(X / 12, 2) & " ft"
        Metre.Text = FormatNumber(0.3048 * X / 12, 3) & " m"
        For I = 0 To Num_Airfoil - 1
            ' The chord is read back from the formatted feet label with Val, which stops at " ft".
            ' The stored chord is therefore rounded to two decimals: 7 inches shows "0.58 ft" and
            ' Chord becomes 0.58, not 0.5833.
            Chord(I) = Val(Airfoil_Chord.Text)
        Next I
        ' Uses only Chord(0). All chords were just set to the same value.
        Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
        If Reynolds_Number_Calculation.Checked Then
            Number_Bar.Value = Reynolds(0, 0) / 2000
        Else
            Number_Bar.Value = Free_Stream(0, 0) * 20
        End If
        Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
        Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
        MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Return
[Continue]:
    End Sub

	
    ''' <summary>
    ''' Typed chord in inches. It moves the slider (hundredths of an inch) and then repeats the
    ''' slider handler's update.
    ''' </summary>
    Private Sub Inches_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Inches.Click
        On Error GoTo [Continue]
        Dim Chord_For_Input As Double
        Dim I As Integer
        Chord_For_Input = InputBox("Chord (inches)")
        If Chord_For_Input >= 2 And Chord_For_Input <= 120 Then
            ' 2 to 120 inches gives slider values from 200 to 12,000.
            Chord_Length_Bar.Value = Chord_For_Input * 100
            Inches.Text = FormatNumber(Chord_For_Input, 2) & " inches"
            Airfoil_Chord.Text = FormatNumber(Chord_For_Input / 12, 2) & " ft"
            Metre.Text = FormatNumber(0.3048 * Chord_For_Input / 12, 3) & " m"
            For I = 0 To Num_Airfoil - 1
                ' As in the slider handler, the chord comes from the two-decimal feet label, so
                ' the value used is rounded to 0.01 ft.
                Chord(I) = Val(Airfoil_Chord.Text)
            Next I
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & " 2 and 120 inches.")
        End If
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Typed chord in feet. It converts to inches for the slider and label, then updates the chord,
    ''' Reynolds and labels.
    ''' </summary>
    Private Sub Airfoil_Chord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Chord.Click
        On Error GoTo [Continue]
        Dim Chord_For_Input As Double
        Dim I As Integer
        Chord_For_Input = InputBox("Chord (feet)")
        ' 2/12 ft to 10 ft is the same 2 to 120 inch range as the inch input.
        If Chord_For_Input >= 2 / 12 And Chord_For_Input <= 10 Then
            ' Feet × 12 × 100 gives hundredths of an inch. For example, 1.5 ft becomes 1800.
            Me.Chord_Length_Bar.Value = Chord_For_Input * 12 * 100
            Me.Inches.Text = FormatNumber(Chord_For_Input * 12, 2) & " inches"
            Me.Metre.Text = FormatNumber(0.3048 * Chord_For_Input, 3) & " m"
            Me.Airfoil_Chord.Text = FormatNumber(Chord_For_Input, 2) & " ft"
            For I = 0 To Num_Airfoil - 1
                Chord(I) = Val(Me.Airfoil_Chord.Text)
            Next I
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Me.Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Me.Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Me.Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Me.Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            Me.MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            Me.MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            Me.MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0.167 and 10 feet.")
        End If
        Me.Number_Bar.Refresh()
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Typed chord in metres. It is converted to feet (÷ 0.3048) and to hundredths of an inch for
    ''' the slider.
    ''' </summary>
    Private Sub Metre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Metre.Click
        On Error GoTo [Continue]
        Dim Chord_For_Input As Double
        Dim I As Integer
        Chord_For_Input = InputBox("Chord (m)")
        ' 0.051 m ≈ 2.0 inches and 3.048 m = 120 inches, so this is the same range as the inch
        ' input.
        If Chord_For_Input >= 0.051 And Chord_For_Input <= 3.048 Then
            ' For example, 0.3048 m × 12 × 100 / 0.3048 = 1200, which is a 1 ft chord.
            Me.Chord_Length_Bar.Value = Chord_For_Input * 12 * 100 / 0.3048
            Me.Inches.Text = FormatNumber(Chord_For_Input * 12 / 0.3048, 2) & " inches"
            Me.Metre.Text = FormatNumber(Chord_For_Input, 3) & " m"
            Me.Airfoil_Chord.Text = FormatNumber(Chord_For_Input / 0.3048, 2) & " ft"
            For I = 0 To Num_Airfoil - 1
                Chord(I) = Val(Me.Airfoil_Chord.Text)
            Next I
            Reynolds(0, 0) = Free_Stream(0, 0) * Rho * Chord(0) / Viscosity
            If Reynolds_Number_Calculation.Checked Then
                Me.Number_Bar.Value = Reynolds(0, 0) / 2000
            Else
                Me.Number_Bar.Value = Free_Stream(0, 0) * 20
            End If
            Me.Reynold.Text = FormatNumber(Reynolds(0, 0), 0)
            Me.Free_Stream_Velocity.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            Me.MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            Me.MPS.Text = FormatNumber(Free_Stream(0, 0) * 0.3048, 1) & " m/sec"
            Me.MachNumber.Text = FormatNumber(Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5, 3)
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0.051 and 3.048 m.")
        End If
        Me.Number_Bar.Refresh()
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Commits the edited conditions. It copies entry (0,0) to every alpha row and airfoil, sets
    ''' Mach, restores dimensional airfoil coordinates with the new chord, and closes the form.
    ''' </summary>
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
        On Error GoTo [Continue]
        Dim I As Integer
        Dim J As Integer
        Dim Reynolds_Warning As String
        ' The flag is raised before the low-Reynolds prompt. If the user declines, Cancel's
        ' handler lowers it again.
        Recalculation_Flag = True
        ' Any Reynolds number below 200,000 asks for confirmation. Answering No runs Cancel, which
        ' restores every saved value and closes the form.
        If Reynolds(0, 0) < 200000 Then
            Reynolds_Warning = "AeroFoil is based on calculations developed by Richard Eppler" & vbCrLf & "in NASA Technical Report NASA-TM-80210 which states that the" & vbCrLf & "results should be valid with a Reynolds Number as low as 20,000." & vbCrLf & "You have a Reynolds Number sufficiently low that is should be " & vbCrLf & "considered suspect until verified by some alternate means." & vbCrLf & vbCrLf & "Do you really want to continue?"
            Select Case MsgBox(Reynolds_Warning, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text)
                Case MsgBoxResult.No
                    Cancel.PerformClick()
                    Exit Sub
            End Select
        End If
        ' Mach is stored from the current velocity and the form's temperature, using the same
        ' formula the labels use.
        Mach = Free_Stream(0, 0) / (2403.0835 * (Temperature + 459.688)) ^ 0.5
        ' Every airfoil takes the chord of airfoil 0, and every alpha row of every airfoil takes
        ' the single Reynolds number and velocity set here.
        For J = 0 To Num_Airfoil - 1
            Chord(J) = Chord(0)
            For I = 0 To Num_Alpha
                Reynolds(I, J) = Reynolds(0, 0)
                Free_Stream(I, J) = Free_Stream(0, 0)
            Next I
        Next J
        ' This must run after the chord loop. Coordinates made chord-relative in Load are scaled
        ' by the new chord, so changing the chord resizes the airfoil geometry. For example, 0.25
        ' with a 2 ft chord becomes -0.5 ft.
        For J = 0 To Num_Airfoil - 1
            For I = 1 To Foil_Data_Count(J)
                Air_Foil_Data_X(I, J) = (Air_Foil_Data_X(I, J) - 0.5) * Chord(J)
                Air_Foil_Data_Y(I, J) = Air_Foil_Data_Y(I, J) * Chord(J)
            Next I
        Next J
        ' Closing is the last step, after all globals hold their committed values.
        Me.Close()
        Return
[Continue]:
    End Sub
	
    ''' <summary>
    ''' Discards all edits. It restores every global saved in Load, including the original airfoil
    ''' coordinates, and closes the form.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        On Error GoTo [Continue]
        Dim I As Integer
        Dim J As Integer
        ' Tells the caller that no recalculation is wanted. UpdateCalcs_Click uses this path too
        ' when its low-Reynolds prompt is declined.
        Recalculation_Flag = False
        ' Calls BlankDisplay before the saved values are restored.
        Call BlankDisplay()
        ' Temperature is not restored, because it is a field of this form rather than a shared
        ' global.
        MSL = MSL_Save
        Mach = Mach_Save
        Rho = Rho_Save
        Viscosity = Viscosity_Save
        For J = 0 To Num_Airfoil - 1
            Chord(J) = Chord_Save(J)
            For I = 0 To Num_Alpha
                Reynolds(I, J) = Reynolds_Save(I, J)
                Free_Stream(I, J) = Free_Stream_Save(I, J)
            Next I
        Next J
        ' Puts back the exact saved coordinates instead of reversing the scaling, so any rounding
        ' from the chord-relative conversion is discarded too.
        For J = 0 To Num_Airfoil - 1
            For I = 1 To Foil_Data_Count(J)
                Air_Foil_Data_X(I, J) = Air_Foil_Data_X_Save(I, J)
                Air_Foil_Data_Y(I, J) = Air_Foil_Data_Y_Save(I, J)
            Next I
        Next J
        Me.Close()
        Return
[Continue]:
    End Sub
End Class
