' Sets up the flow conditions for a constant-lift run: a minimum and a maximum free-stream
' velocity, an altitude and a chord. It shows each value in several units, along with the Reynolds
' and Mach numbers that result. Load saves the shared globals and rescales every airfoil's
' coordinates to unit chord, centred on half chord. The scroll bars and clickable labels then edit
' the globals directly, and each one ends by refreshing the Reynolds and Mach labels. UpdateCalcs
' copies airfoil 0's settings to the other airfoils and scales the coordinates back by the new
' chord. Cancel restores the saved copies.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmConstantLift
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Snapshot of the airfoil coordinates taken in Load before they are normalised; Cancel copies
	''' it back. Point index runs 1..250 and airfoil index 0..2, so a Foil_Data_Count above 250 or
	''' more than three airfoils raises an error inside Load.
	''' </summary>
	Dim Air_Foil_Data_X_Save(250, 2) As Double
	Dim Air_Foil_Data_Y_Save(250, 2) As Double
	Dim MSL_Save As Double
	Dim Rho_Save As Double
	Dim Viscosity_Save As Double
	Dim Mach_Save As Double
	''' <summary>
	''' Saved chord per airfoil; paired with the other *_Save fields so Cancel can return every
	''' global to its state on entry.
	''' </summary>
	Dim Chord_Save(2) As Double
	''' <summary>
	''' Saved Reynolds and Free_Stream rows for angle index 0..30 and airfoil 0..2; Load copies rows
	''' 0..Num_Alpha, so Num_Alpha must not exceed 30.
	''' </summary>
	Dim Reynolds_Save(30, 2) As Double
	Dim Free_Stream_Save(30, 2) As Double
	''' <summary>
	''' Value of Recalculation_Flag on entry; Cancel uses it to decide whether to run the
	''' UpdateCalcs path before restoring.
	''' </summary>
	Dim InitialRecalculation_Flag As Boolean
	''' <summary>
	''' Puts the clipboard image into Form1's picture box, then opens the constant-lift help page
	''' from the Help folder under Current_Directory.
	''' </summary>
	Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage()
        Call ShellExecute(0, vbNullString, "HelpConstantLift.htm", vbNullString, Current_Directory & "Help\", 1)
    End Sub
    ''' <summary>
    ''' Free_Stream(Num_Alpha, 0) holds the minimum velocity and Free_Stream(0, 0) the maximum, so
    ''' "Low" labels use the first and "High" the second. Reynolds = V*Rho*Chord/Viscosity, using
    ''' airfoil 0's chord. Mach divides V by the square root of 2403.0835 times the absolute
    ''' temperature. At MSL 0 the temperature is 518.688, the root is about 1116.4, and 100 ft/sec
    ''' gives Mach 0.090.
    ''' </summary>
    Private Sub CalculateReynoldsAndMach()
        ReynoldsLow.Text = "Reynolds Number:  " & FormatNumber(Free_Stream(Num_Alpha, 0) * Rho * Chord(0) / Viscosity, 0)
        MachNumberLow.Text = "Mach Number: " & FormatNumber(Free_Stream(Num_Alpha, 0) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
        ReynoldsHigh.Text = "Reynolds Number:  " & FormatNumber(Free_Stream(0, 0) * Rho * Chord(0) / Viscosity, 0)
        MachNumberHigh.Text = "Mach Number: " & FormatNumber(Free_Stream(0, 0) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
    End Sub
    ''' <summary>
    ''' Runs before any slider or label edit. All editing below assumes the coordinates are already
    ''' in the normalised form made here, and any error jumps to the empty handler, leaving whatever
    ''' had been assigned so far.
    ''' </summary>
    Private Sub frmConstantLift_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Counter As Integer
        Dim Counter1 As Integer
        Dim OAT_Temp As Double

        On Error GoTo ErrLoadHandler
        ' Captured before anything changes so Cancel can tell whether a recalculation was already
        ' pending when the form opened.
        InitialRecalculation_Flag = Recalculation_Flag
        Me.Top = Form1.Top + 20
        Me.Left = Form1.Left + 20
        'save original settings
        MSL_Save = MSL
        Rho_Save = Rho
        Viscosity_Save = Viscosity

        ' Reynolds and Free_Stream rows are copied from index 0 to Num_Alpha inclusive, and the
        ' airfoil coordinates below from point 1 to Foil_Data_Count.
        For Counter1 = 0 To Num_Airfoil - 1
            Chord_Save(Counter1) = Chord(Counter1)
            For Counter = 0 To Num_Alpha
                Reynolds_Save(Counter, Counter1) = Reynolds(Counter, Counter1)
                Free_Stream_Save(Counter, Counter1) = Free_Stream(Counter, Counter1)
            Next Counter
        Next Counter1
        For Counter1 = 0 To Num_Airfoil - 1
            For Counter = 1 To Foil_Data_Count(Counter1)
                Air_Foil_Data_X_Save(Counter, Counter1) = Air_Foil_Data_X(Counter, Counter1)
                Air_Foil_Data_Y_Save(Counter, Counter1) = Air_Foil_Data_Y(Counter, Counter1)
            Next Counter
        Next Counter1
        For Counter1 = 0 To Num_Airfoil - 1
            'move the axis to 1/2 chord
            For Counter = 1 To Foil_Data_Count(Counter1)
                ' Dividing by chord gives unit-chord coordinates. For example, x = -0.25 ft on a 1
                ' ft chord becomes 0.25, and UpdateCalcs later applies (x - 0.5) * Chord to undo
                ' this with the possibly new chord.
                Air_Foil_Data_X(Counter, Counter1) = 0.5 + Air_Foil_Data_X(Counter, Counter1) / Chord(Counter1)
                Air_Foil_Data_Y(Counter, Counter1) = Air_Foil_Data_Y(Counter, Counter1) / Chord(Counter1)
            Next Counter
        Next Counter1
        ' Velocity bars store ft/sec times 50, so 100 ft/sec sets the bar to 5000; a value outside
        ' the bar's range raises and the handler ends Load.
        MinVelocity_Bar.Value = Free_Stream(Num_Alpha, 0) * 50
        Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
        Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
        Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
        MaxVelocity_Bar.Value = Free_Stream(0, 0) * 50
        Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
        Altitude.Text = FormatNumber(MSL, 0) & " ft"
        AltitudeSI.Text = FormatNumber(MSL * 0.3048, 0) & " m"
        Airfoil_Chord.Text = FormatNumber(Chord(0), 2) & " ft"
        Inches.Text = FormatNumber(Chord(0) * 12, 2) & " inches"
        Metre.Text = FormatNumber(0.3048 * Chord(0), 3) & " m"
        ' Density is recomputed from altitude here, while Viscosity is only displayed as it
        ' stands. At MSL 0 this gives 0.00237689 slugs/ft^3, and the formula is the same one used
        ' by the altitude handlers.
        Rho = (1 - 0.000006875347 * MSL) ^ 4.2561 * 0.00237689
        Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
        DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
        ' Temperature in °F falls linearly with altitude: 59 at MSL 0, and 59 - 0.00356616*10000 =
        ' 23.3 at 10000 ft.
        OAT_Temp = 59 - 0.00356616 * MSL
        OAT.Text = FormatNumber(OAT_Temp, 1) & " F"
        OATSI.Text = FormatNumber((OAT_Temp - 32) * 5 / 9, 1) & " C"
        Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"
        ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"
        ' The altitude bar holds feet directly. The chord bar holds hundredths of an inch, so a 1
        ' ft chord is 12 inches and bar value 1200.
        Altitude_Bar.Value = MSL
        Chord_Length_Bar.Value = Chord(0) * 1200
        CalculateReynoldsAndMach()
        Exit Sub
ErrLoadHandler:
    End Sub
    ''' <summary>
    ''' The bar is capped at 11000, which is 220 ft/sec after dividing by 50. The value is written
    ''' into Free_Stream(Num_Alpha, 0) as the minimum velocity.
    ''' </summary>
    Private Sub MinVelocity_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MinVelocity_Bar.Scroll
        On Error GoTo ErrHandler
        If eventArgs.NewValue > 11000 Then eventArgs.NewValue = 11000
        Free_Stream(Num_Alpha, 0) = eventArgs.NewValue / 50
        Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
        Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
        Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
        ' Keeps the maximum at least 10 ft/sec above the minimum. Moving the minimum to 95 while
        ' the maximum is 100 pushes the maximum to 105 and its bar to 5250.
        If Free_Stream(Num_Alpha, 0) > Free_Stream(0, 0) - 10 Then
            MaxVelocity_Bar.Value = (Free_Stream(Num_Alpha, 0) + 10) * 50
            Free_Stream(0, 0) = Free_Stream(Num_Alpha, 0) + 10
            Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
            Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        End If
        CalculateReynoldsAndMach()
        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Prompts for a minimum speed in ft/sec. A non-numeric entry or Cancel makes CDbl raise, which
    ''' exits silently. Values outside 5..220 only show a message and change nothing.
    ''' </summary>
    Private Sub Minimum_V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Minimum_V.Click
        Dim Temp_Value As Double

        On Error GoTo ErrHandler
        Temp_Value = CDbl(InputBox("Minimum Velocity (ft/sec)"))
        ' The same 5..220 ft/sec band as the bar's 11000 cap, applied to typed input.
        If Temp_Value >= 5 And Temp_Value <= 220 Then
            MinVelocity_Bar.Value = Temp_Value * 50
            Free_Stream(Num_Alpha, 0) = Temp_Value
            Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
            Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
            Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
            If Free_Stream(Num_Alpha, 0) > Free_Stream(0, 0) - 10 Then
                MaxVelocity_Bar.Value = (Free_Stream(Num_Alpha, 0) + 10) * 50
                Free_Stream(0, 0) = Free_Stream(Num_Alpha, 0) + 10
                Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
                Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
                Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            End If
            CalculateReynoldsAndMach()

        Else
            MsgBox("The allowable range is between" & vbCrLf & "5 ft/sec and 220 ft/sec.")
        End If
        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Metric version of the minimum-speed prompt. 1.524..67.056 m/sec is 5..220 ft/sec after
    ''' dividing by 0.3048. The value is stored in ft/sec, so the label is re-rendered from that
    ''' rather than from the typed text.
    ''' </summary>
    Private Sub Minimum_V_MPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Minimum_V_MPS.Click
        Dim Temp_Value As Double

        On Error GoTo ErrHandler
        Temp_Value = CDbl(InputBox("Minimum Velocity (m/sec)"))
        If Temp_Value >= 1.524 And Temp_Value <= 67.056 Then
            MinVelocity_Bar.Value = Temp_Value * 50 / 0.3048
            Free_Stream(Num_Alpha, 0) = Temp_Value / 0.3048
            Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
            Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
            Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
            If Free_Stream(Num_Alpha, 0) > Free_Stream(0, 0) - 10 Then
                MaxVelocity_Bar.Value = (Free_Stream(Num_Alpha, 0) + 10) * 50
                Free_Stream(0, 0) = Free_Stream(Num_Alpha, 0) + 10
                Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
                Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
                Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            End If
            CalculateReynoldsAndMach()

        Else
            MsgBox("The allowable range is between" & vbCrLf & "1.524 m/sec and 67 m/sec.")
        End If
        Exit Sub
ErrHandler:
    End Sub
	''' <summary>
	''' Miles-per-hour version, converting by 5280/3600, so 150 mph is 220 ft/sec. The low limit of
	''' 3.4 mph is about 4.99 ft/sec, or bar 249.3, which is why the bar value is raised to the
	''' bar's own Minimum. The mph label shows the typed value, while the other two labels are
	''' derived from the stored ft/sec.
	''' </summary>
	Private Sub Minimum_MPH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Minimum_MPH.Click
		Dim Temp_Value As Double
		
		On Error GoTo ErrHandler
		Temp_Value = CDbl(InputBox("Minimum Velocity (miles per hour)"))
		If Temp_Value >= 3.4 And Temp_Value <= 150 Then 
            MinVelocity_Bar.Value = Math.Max(MinVelocity_Bar.Minimum, Temp_Value * 50 * 5280 / 3600)
            Minimum_MPH.Text = FormatNumber(Temp_Value, 1) & " miles/hour"
            Free_Stream(Num_Alpha, 0) = Temp_Value * 5280 / 3600
            Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
            Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
            If Free_Stream(Num_Alpha, 0) > Free_Stream(0, 0) - 10 Then
                MaxVelocity_Bar.Value = (Free_Stream(Num_Alpha, 0) + 10) * 50
                Free_Stream(0, 0) = Free_Stream(Num_Alpha, 0) + 10
                Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
                Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
                Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            End If
			CalculateReynoldsAndMach()

		Else 
			MsgBox("The allowable range is between" & vbCrLf & "3.4 miles per hour and 150 miles per hour.")
		End If
		Exit Sub
ErrHandler: 
	End Sub
	''' <summary>
	''' Mirror of the minimum bar. The floor of 2500 is 50 ft/sec, and the value goes into
	''' Free_Stream(0, 0) as the maximum velocity.
	''' </summary>
	Private Sub MaxVelocity_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MaxVelocity_Bar.Scroll
		On Error GoTo ErrHandler
		If eventArgs.NewValue < 2500 Then eventArgs.NewValue = 2500
		Free_Stream(0, 0) = eventArgs.NewValue / 50
        Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
        Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
        Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
        ' Keeps the minimum 10 ft/sec below the maximum, moving both the stored minimum and its
        ' bar. A maximum of 55 with a minimum of 50 drops the minimum to 45.
        If Free_Stream(0, 0) < Free_Stream(Num_Alpha, 0) + 10 Then
            MinVelocity_Bar.Value = (Free_Stream(0, 0) - 10) * 50
            Free_Stream(Num_Alpha, 0) = Free_Stream(0, 0) - 10
            Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
            Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
            Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
        End If
        CalculateReynoldsAndMach()
		Exit Sub
ErrHandler: 
	End Sub

    ''' <summary>
    ''' Typed maximum in ft/sec, limited to 50..500. The same 10 ft/sec separation rule then pulls
    ''' the minimum down when needed.
    ''' </summary>
    Private Sub Maximum_V_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Maximum_V.Click
        Dim Temp_Value As Double

        On Error GoTo ErrHandler
        Temp_Value = CDbl(InputBox("Maximum Velocity (ft/sec)"))
        If Temp_Value >= 50 And Temp_Value <= 500 Then
            MaxVelocity_Bar.Value = Temp_Value * 50
            Free_Stream(0, 0) = Temp_Value
            Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
            Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            If Free_Stream(0, 0) < Free_Stream(Num_Alpha, 0) + 10 Then
                MinVelocity_Bar.Value = (Free_Stream(0, 0) - 10) * 50
                Free_Stream(Num_Alpha, 0) = Free_Stream(0, 0) - 10
                Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
                Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
                Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
            End If
            CalculateReynoldsAndMach()

        Else
            MsgBox("The allowable range is between" & vbCrLf & "50 ft/sec and 500 ft/sec.")
        End If
        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Metric maximum. 15.24..152.4 m/sec is 50..500 ft/sec, and the value is converted to ft/sec
    ''' before it is stored and used for the bar.
    ''' </summary>
    Private Sub Maximum_V_MPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Maximum_V_MPS.Click
        Dim Temp_Value As Double

        On Error GoTo ErrHandler
        Temp_Value = CDbl(InputBox("Maximum Velocity (m/sec)"))
        If Temp_Value >= 15.24 And Temp_Value <= 152.4 Then
            MaxVelocity_Bar.Value = Temp_Value / 0.3048 * 50
            Free_Stream(0, 0) = Temp_Value / 0.3048
            Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
            Maximum_MPH.Text = FormatNumber(Free_Stream(0, 0) * 3600 / 5280, 1) & " miles/hour"
            If Free_Stream(0, 0) < Free_Stream(Num_Alpha, 0) + 10 Then
                MinVelocity_Bar.Value = (Free_Stream(0, 0) - 10) * 50
                Free_Stream(Num_Alpha, 0) = Free_Stream(0, 0) - 10
                Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
                Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
                Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
            End If
            CalculateReynoldsAndMach()

        Else
            MsgBox("The allowable range is between" & vbCrLf & "15.24 m/sec and 152.5 m/sec.")
        End If
        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Maximum in mph. 34.1..340.9 mph is roughly 50..500 ft/sec, since 340.9 * 5280/3600 ≈ 500.
    ''' </summary>
    Private Sub Maximum_MPH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Maximum_MPH.Click
		Dim Temp_Value As Double
		
		On Error GoTo ErrHandler
		Temp_Value = CDbl(InputBox("Maximum Velocity (miles per hour)"))
        If Temp_Value >= 34.1 And Temp_Value <= 340.9 Then
            MaxVelocity_Bar.Value = Temp_Value * 50 * 5280 / 3600
            Maximum_MPH.Text = FormatNumber(Temp_Value, 1) & " miles/hour"
            Free_Stream(0, 0) = Temp_Value * 5280 / 3600
            Maximum_V.Text = FormatNumber(Free_Stream(0, 0), 1) & " ft/sec"
            Maximum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(0, 0), 1) & " m/sec"
            If Free_Stream(0, 0) < Free_Stream(Num_Alpha, 0) + 10 Then
                MinVelocity_Bar.Value = (Free_Stream(0, 0) - 10) * 50
                Free_Stream(Num_Alpha, 0) = Free_Stream(0, 0) - 10
                Minimum_V.Text = FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec"
                Minimum_V_MPS.Text = FormatNumber(0.3048 * Free_Stream(Num_Alpha, 0), 1) & " m/sec"
                Minimum_MPH.Text = FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " miles/hour"
            End If
            CalculateReynoldsAndMach()

        Else
            MsgBox("The allowable range is between" & vbCrLf & "34.1 miles per hour and 340.9 miles per hour.")
        End If
		Exit Sub
ErrHandler: 
	End Sub
	''' <summary>
	''' Altitude drives three globals in order: MSL, then Rho, then Viscosity from the temperature.
	''' All three must be set before CalculateReynoldsAndMach reads them for both the Reynolds and
	''' the Mach labels.
	''' </summary>
	Private Sub Altitude_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Altitude_Bar.Scroll
		Dim OAT_Temp As Double

        On Error GoTo ErrHandler
		MSL = eventArgs.NewValue
        Altitude.Text = FormatNumber(eventArgs.NewValue, 0) & " ft"
        AltitudeSI.Text = FormatNumber(MSL * 0.3048, 0) & " m"
        Rho = (1 - 0.000006875347 * eventArgs.NewValue) ^ 4.2561 * 0.00237689
        Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
        OAT_Temp = 59 - 0.00356616 * eventArgs.NewValue
        OAT.Text = FormatNumber(OAT_Temp, 1) & " F"
		' Viscosity comes from absolute temperature (°F + 459.7) through this formula. At 59 °F it
		' gives about 3.748e-7 lb-sec/ft^2, and lower temperatures at higher altitude give smaller
		' values.
		Viscosity = 3.1700000000000004E-11 * (OAT_Temp + 459.7) ^ 1.5 * 734.7 / (OAT_Temp + 675)
        Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"
        DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
        OATSI.Text = FormatNumber((OAT_Temp - 32) * 5 / 9, 1) & " C"
        ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"
        CalculateReynoldsAndMach()
		Exit Sub
ErrHandler: 
	End Sub
    ''' <summary>
    ''' Typed altitude in feet, limited to 0..32000. MSL is set before the bar, so a bar assignment
    ''' error would still leave the new MSL in place.
    ''' </summary>
    Private Sub Altitude_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Altitude.Click
        Dim Temp_Value As Double
        Dim OAT_Temp As Double

        On Error GoTo ErrHandler
        Temp_Value = CDbl(InputBox("Altitude (feet)"))
        If Temp_Value >= 0 And Temp_Value <= 32000 Then
            MSL = Temp_Value
            Altitude_Bar.Value = Temp_Value
            Altitude.Text = FormatNumber(Temp_Value, 0) & " ft"
            AltitudeSI.Text = FormatNumber(Temp_Value * 0.3048, 0) & " m"
            Rho = (1 - 0.000006875347 * Temp_Value) ^ 4.2561 * 0.00237689
            Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
            OAT_Temp = 59 - 0.00356616 * Temp_Value
            OAT.Text = FormatNumber(OAT_Temp, 1) & " F"
            Viscosity = 3.1700000000000004E-11 * (OAT_Temp + 459.7) ^ 1.5 * 734.7 / (OAT_Temp + 675)
            Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"
            DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
            OATSI.Text = FormatNumber((OAT_Temp - 32) * 5 / 9, 1) & " C"
            ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"
            CalculateReynoldsAndMach()

        Else
            MsgBox("The allowable range is between" & vbCrLf & "0 feet and 32000 feet.")
        End If
        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Metric altitude. Input in metres is converted to feet for MSL and the bar, so 3048 m becomes
    ''' 10000 ft. Every later calculation then runs in feet exactly as in the feet handlers.
    ''' </summary>
    Private Sub AltitudeSI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AltitudeSI.Click
        Dim Temp_Value As Double
        Dim OAT_Temp As Double

        On Error GoTo ErrHandler
        Temp_Value = CDbl(InputBox("Altitude (m)"))
        If Temp_Value >= 0 And Temp_Value <= 9997 Then
            MSL = Temp_Value / 0.3048
            Altitude_Bar.Value = MSL
            Altitude.Text = FormatNumber(MSL, 0) & " ft"
            AltitudeSI.Text = FormatNumber(Temp_Value, 0) & " m"
            Rho = (1 - 0.000006875347 * MSL) ^ 4.2561 * 0.00237689
            Density.Text = FormatNumber(Rho, 7) & " slugs/ft^3"
            OAT_Temp = 59 - 0.00356616 * MSL
            OAT.Text = FormatNumber(OAT_Temp, 1) & " F"
            Viscosity = 3.1700000000000004E-11 * (OAT_Temp + 459.7) ^ 1.5 * 734.7 / (OAT_Temp + 675)
            Visc.Text = FormatNumber(Viscosity, 9) & " lb-sec/ft^2"
            DensitySI.Text = FormatNumber(Rho * 515.3788184, 7) & " kg/m^3"
            OATSI.Text = FormatNumber((OAT_Temp - 32) * 5 / 9, 1) & " C"
            ViscSI.Text = FormatNumber(Viscosity * 47.88026, 9) & " Pa-sec"
            CalculateReynoldsAndMach()
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0 and 9997 m.")
        End If
        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Bar value / 100 gives inches, and dividing by 12 more gives feet for Chord(0). Bar 1800 is
    ''' therefore 18 inches, or a 1.5 ft chord.
    ''' </summary>
    Private Sub Chord_Length_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Chord_Length_Bar.Scroll
        Dim Temp_Chord As Double
        Dim i As Integer

        On Error GoTo ErrHandler
        Temp_Chord = eventArgs.NewValue / 100
        Inches.Text = FormatNumber(Temp_Chord, 2) & " inches"
        Chord(0) = eventArgs.NewValue / 100 / 12
        ' Every other airfoil takes airfoil 0's chord at once, so all airfoils share one chord.
        ' The loop does nothing when Num_Airfoil is 1.
        For i = 1 To Num_Airfoil - 1
            Chord(i) = Chord(0)
        Next i
        Airfoil_Chord.Text = FormatNumber(Temp_Chord / 12, 2) & " ft"
        Metre.Text = FormatNumber(0.3048 * Temp_Chord / 12, 3) & " m"
        CalculateReynoldsAndMach()
        Exit Sub
ErrHandler:
    End Sub

    ''' <summary>
    ''' Typed chord in inches, limited to 2..120 (0.167..10 ft). The bar is set from inches times
    ''' 100 to stay consistent with the scroll handler.
    ''' </summary>
    Private Sub Inches_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Inches.Click
        Dim Temp_Chord As Double
        Dim i As Integer

        On Error GoTo ErrHandler
        Temp_Chord = CDbl(InputBox("Chord (inches)"))
        If Temp_Chord >= 2 And Temp_Chord <= 120 Then
            Chord_Length_Bar.Value = Temp_Chord * 100
            Inches.Text = FormatNumber(Temp_Chord, 2) & " inches"
            Chord(0) = Temp_Chord / 12
            For i = 1 To Num_Airfoil - 1
                Chord(i) = Chord(0)
            Next i
            Airfoil_Chord.Text = FormatNumber(Chord(0), 2) & " ft"
            Metre.Text = FormatNumber(0.3048 * Chord(0), 3) & " m"
            CalculateReynoldsAndMach()
        Else
            MsgBox("The allowable range is between" & vbCrLf & " 2 inches and 120 inches.")
        End If
        Exit Sub
ErrHandler: 
	End Sub
	''' <summary>
	''' Chord in feet, limited to 2/12..10, the same band as the inches prompt. The bar gets feet *
	''' 12 * 100, so 0.5 ft sets 600.
	''' </summary>
	Private Sub Airfoil_Chord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Chord.Click
		Dim Temp_Chord As Double
		Dim i As Integer
		
		On Error GoTo ErrHandler
        Temp_Chord = CDbl(InputBox("Chord (feet)"))
        If Temp_Chord >= 2 / 12 And Temp_Chord <= 10 Then
            Chord_Length_Bar.Value = Temp_Chord * 12 * 100
            Chord(0) = Temp_Chord
            For i = 1 To Num_Airfoil - 1
                Chord(i) = Chord(0)
            Next i
            Inches.Text = FormatNumber(Temp_Chord * 12, 2) & " inches"
            Airfoil_Chord.Text = FormatNumber(Chord(0), 2) & " ft"
            Metre.Text = FormatNumber(0.3048 * Chord(0), 3) & " m"
            CalculateReynoldsAndMach()
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0.167 feet and 10 feet.")
        End If
		Exit Sub
ErrHandler: 
	End Sub
	''' <summary>
	''' Chord in metres. 0.051..3.048 m is about 2..120 inches, and the value is converted to feet
	''' before it is stored.
	''' </summary>
	Private Sub Metre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Metre.Click
        Dim Temp_Chord As Double
        Dim i As Integer

        On Error GoTo ErrHandler
        Temp_Chord = CDbl(InputBox("Chord (m)"))
        If Temp_Chord >= 0.051 And Temp_Chord <= 3.048 Then
            ' Metres to inches times 100 for the bar: 0.3048 m → 1 ft → 12 inches → 1200.
            Chord_Length_Bar.Value = Temp_Chord * 12 * 100 / 0.3048
            Metre.Text = FormatNumber(Temp_Chord, 3) & " m"
            Chord(0) = Temp_Chord / 0.3048
            For i = 1 To Num_Airfoil - 1
                Chord(i) = Chord(0)
            Next i
            Airfoil_Chord.Text = FormatNumber(Chord(0), 2) & " ft"
            Inches.Text = FormatNumber(Chord(0) * 12, 2) & " inches"
            CalculateReynoldsAndMach()
        Else
            MsgBox("The allowable range is between" & vbCrLf & "0.051 and 3.048 m.")
        End If
        Exit Sub
ErrHandler: 
	End Sub
    ''' <summary>
    ''' Accepts the settings. It flags a recalculation, gives every airfoil airfoil 0's minimum and
    ''' maximum velocity and chord, and then undoes Load's normalisation using the new chord before
    ''' closing. Only the minimum (row Num_Alpha) and maximum (row 0) velocity rows are copied; the
    ''' rows between are untouched here.
    ''' </summary>
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
        Dim Counter As Integer
        Dim Counter1 As Integer

        On Error GoTo ErrHandler
        Recalculation_Flag = True
        For Counter1 = 1 To Num_Airfoil - 1
            Free_Stream(Num_Alpha, Counter1) = Free_Stream(Num_Alpha, 0)
            Free_Stream(0, Counter1) = Free_Stream(0, 0)
            Chord(Counter1) = Chord(0)
        Next Counter1
        For Counter1 = 0 To Num_Airfoil - 1
            For Counter = 1 To Foil_Data_Count(Counter1)
                ' Inverse of the Load transform. With a new 2 ft chord, a stored 0.75 becomes
                ' (0.75 - 0.5) * 2 = 0.5 ft.
                Air_Foil_Data_X(Counter, Counter1) = (Air_Foil_Data_X(Counter, Counter1) - 0.5) * Chord(Counter1)
                Air_Foil_Data_Y(Counter, Counter1) = Air_Foil_Data_Y(Counter, Counter1) * Chord(Counter1)
            Next Counter
        Next Counter1
        Me.Close()
        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Discards the edits. If a recalculation was already pending on entry, it first runs the
    ''' UpdateCalcs path and leaves the flag false. It then clears the display and copies every
    ''' saved global back, so the coordinates end up equal to the snapshot whichever path ran.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Dim Counter1 As Integer
        Dim Counter As Integer

        On Error GoTo ErrHandler
        ' UpdateCalcs_Click rescales the coordinates and calls Close. Control then returns here,
        ' and the restore below still runs and overwrites the globals it set.
        If InitialRecalculation_Flag = True Then UpdateCalcs_Click(UpdateCalcs, New System.EventArgs())
        Recalculation_Flag = False
        Call BlankDisplay()
        MSL = MSL_Save
        Rho = Rho_Save
        Viscosity = Viscosity_Save
        For Counter1 = 0 To Num_Airfoil - 1
            Chord(Counter1) = Chord_Save(Counter1)
            For Counter = 0 To Num_Alpha
                Reynolds(Counter, Counter1) = Reynolds_Save(Counter, Counter1)
                Free_Stream(Counter, Counter1) = Free_Stream_Save(Counter, Counter1)
            Next Counter
        Next Counter1

        ' Copying the saved coordinates back is what undoes Load's normalisation when the
        ' UpdateCalcs path was not taken.
        For Counter1 = 0 To Num_Airfoil - 1
            For Counter = 1 To Foil_Data_Count(Counter1)
                Air_Foil_Data_X(Counter, Counter1) = Air_Foil_Data_X_Save(Counter, Counter1)
                Air_Foil_Data_Y(Counter, Counter1) = Air_Foil_Data_Y_Save(Counter, Counter1)
            Next Counter
        Next Counter1
        Me.Close()
        Exit Sub
ErrHandler:

    End Sub
End Class
