' Writes a plain-text report of computed airfoil or wing coefficients to a file the user picks. It
' builds a default name from the headers and shows the save dialog. It keeps the chosen folder in
' Results_Directory and writes through file number 1. If mnuWing is checked, it writes three wing
' sections (root, MAC and tip). Otherwise it writes one block per airfoil. Each block has a table
' of rows 0 to Num_Alpha whose columns are right-aligned to fixed widths, and with mnuViscous
' checked the table adds drag, L/D and transition and separation positions interpolated along the
' surface. On success it closes the file and calls SaveDirectoryInformation; any runtime error
' goes to UIError instead.
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    Public Sub mnuFileSaveCoefficientsText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveCoefficientsText.Click

' Any runtime error jumps to UIError, which closes the file and shows the error message.
On Error GoTo UIError

    Dim Num_Char, I, J, K As Integer
	Dim Big_String, String_A, Message As String
	Dim Temp As Double

	' Returns before any dialog or file work when the current airfoil, indexed by Airfoil, has no
	' data points.
	If Foil_Data_Count(Airfoil) = 0 Then Exit Sub

	' Shows the clipboard image in Big_Picture and repaints the form before the dialog opens.
	Big_Picture.Image = My.Computer.Clipboard.GetImage()
	Refresh()
	Message = ""
	' The default name joins every header with " & ", so headers "A" and "B" give "A & B
	' Results.txt".
	For I = 0 To Num_Airfoil - 1
		Message = Message & Header(I)
		If I <> Num_Airfoil - 1 Then Message = Message & " & "
	Next I
	Message = Message & " Results.txt"
	With CommonDialog1Save
		.FileName = Message
		.InitialDirectory = Airfoil_Directory
		.Filter = "Text Files(*.txt)|*.txt| All Files (*.*)|*.*"
		.FilterIndex = 1
		' This second InitialDirectory assignment replaces the one above, so the dialog opens in
		' Results_Directory.
		.InitialDirectory = Results_Directory
	End With
    ' Cancel returns before Data_File, Results_Directory or any file is touched.
    If CommonDialog1Save.ShowDialog() = DialogResult.Cancel Then Exit Sub
    Data_File(Airfoil) = CommonDialog1Save.FileName
    Big_String = Data_File(Airfoil)
    Num_Char = Len(Big_String)
    ' Walks back from the end of the path to the last backslash (code 92) or "/" (code 47). The
    ' directory kept includes that separator.
    K = Asc(Mid$(Big_String, Num_Char, 1))
    Do While K <> 92 And K <> 47
        Num_Char = Num_Char - 1
        K = Asc(Mid$(Big_String, Num_Char, 1))
    Loop
    ' For "C:\R\a.txt" the scan stops on the second backslash, giving "C:\R\". The next Save
    ' dialog starts in that folder.
    Results_Directory = Mid$(Big_String, 1, Num_Char)
    Message = CommonDialog1Save.FileName
    ' OpenMode.Output creates the file or overwrites an existing one. File number 1 is closed at
    ' the end or in UIError.
    FileOpen(1, Message, OpenMode.Output)
	If mnuWing.Checked Then
    ' Uses 0.45359237 kg per lb and 0.3048 m per ft, and multiplies ft/sec by 3600/5280 to get
    ' mph, so 88 ft/sec prints as 60.0 mph. Max speed comes from MaxSpeed and min speed from the
    ' last alpha row of column 0.
    Big_String = "Gross Weight: " & FormatNumber(CStr(GrossWeight), 0) & " lbs  " & FormatNumber(CStr(0.45359237 * GrossWeight), 0) & " kg" & vbCrLf & "Wing Span: " & FormatNumber(CStr(WingSpan), 2) & " ft  " & FormatNumber(CStr(0.3048 * WingSpan), 2) & " m" & vbCrLf & "Max Speed: " & FormatNumber(MaxSpeed * 3600 / 5280, 1) & " mph  " & FormatNumber(MaxSpeed, 1) & " ft/sec " & FormatNumber(MaxSpeed * 0.3048, 1) & " m/sec" & vbCrLf & "Min Speed: " & FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " mph  " & FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec " & FormatNumber(Free_Stream(Num_Alpha, 0) * 0.3048, 1) & " m/sec"
    PrintLine(1, Big_String)
    Big_String = "(Alpha represents the angle of attack of the fuselage)" & vbCrLf
    PrintLine(1, Big_String)
    PrintLine(1)
    ' The wing report always has three sections: J = 0 is labelled Root, 1 is MAC and 2 is Tip,
    ' each with its own Header entry.
    For J = 0 To 2
        If J = 0 Then
            Big_String = "Root: " & Header(J)
        ElseIf J = 1 Then
            Big_String = "MAC: " & Header(J)
        Else
            Big_String = "Tip: " & Header(J)
        End If
        PrintLine(1, Big_String)
        PrintLine(1)
        Big_String = FormatNumber(Chord(J), 2) & " ft " & FormatNumber(0.3048 * Chord(J), 2) & " m"
        PrintLine(1, Big_String)
        If J = 0 Then
            ' Washout values are divided by Degree for printing. If Washout(0) is -2·Degree and
            ' Washout(2) is -5·Degree, the root incidence prints 2.00, the tip washout -3.00 and
            ' the tip incidence 5.00.
            Big_String = "Root Incidence: " & FormatNumber(-Washout(J) / Degree, 2) & " Degrees relative to the fuselage"
            PrintLine(1, Big_String)
        Else
            If J = 1 Then
                Big_String = "MAC Washout: "
            Else
                Big_String = "Tip Washout: "
            End If
            Big_String = Big_String & FormatNumber((Washout(J) - Washout(0)) / Degree, 2) & " Degrees relative to the Root Chord"
            PrintLine(1, Big_String)
            Big_String = "Incidence: " & FormatNumber(-Washout(J) / Degree, 2) & " Degrees relative to the fuselage"
            PrintLine(1, Big_String)
        End If
        PrintLine(1)
        Big_String = "Angle of Zero Lift: " & FormatNumber(Zero_Lift(J), 3) & " Degrees"
        PrintLine(1, Big_String)
        Big_String = "Aerodynamic Center: x/c= " & FormatNumber(Cm0_X(J), 4) & "  y/c= " & FormatNumber(Cm0_Y(J), 4) & vbCrLf & "Pitch Coefficient about the Aerodynamic Center: " & FormatNumber(Pitch_Mom_0(J), 3)
        PrintLine(1, Big_String)
        PrintLine(1)
        ' The conditions block appears only when a roughness is set or a forced transition lies
        ' before 1 x/c. Otherwise no extra blank line is written.
        If Roughness <> 0 Or Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Then
            If Roughness <> 0 Then
                Big_String = "Surface roughness factor " & FormatNumber(Roughness, 1)
                PrintLine(1, Big_String)
            End If
            If Lower_LaminarTurbulent_Transition < 1 Then
                Big_String = "Lower surface forced transition from laminar to turbulent flow at " & FormatNumber(Lower_LaminarTurbulent_Transition, 2) & " x/c"
                PrintLine(1, Big_String)
            End If
            If Upper_LaminarTurbulent_Transition < 1 Then
                Big_String = "Upper surface forced transition from laminar to turbulent flow at " & FormatNumber(Upper_LaminarTurbulent_Transition, 2) & " x/c"
                PrintLine(1, Big_String)
            End If
            PrintLine(1)
        End If
        If mnuKarmanTsien.Checked Then
            ' Divides a speed by the square root of 2403.0835 × (59 − 0.00356616·MSL + 459.688),
            ' so the printed Mach range depends on MSL. The range runs from the row 0 speed to the
            ' row Num_Alpha speed of section J.
            Big_String = "Mach Number Range: " & FormatNumber(Free_Stream(0, J) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3) & " to " & FormatNumber(Free_Stream(Num_Alpha, J) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
            I = -1
            Do While I < Num_Alpha
                I = I + 1
                If Critical_Mach_Flag(I, J) Then
                    Big_String = Big_String & vbCrLf & "* Critical Mach exceeded" & vbCrLf
                    I = Num_Alpha
                End If
            Loop
            PrintLine(1, Big_String)
        End If
        ' The header spacing lines up with the column widths used for the rows below.
        Big_String = Space(8) & "Reynolds" & Space(17) & "Lift" & Space(5) & "Pitch" & Space(4) & "Drag" & Space(4) & "L/D" & Space(4) & "Lower Surface" & Space(5) & "Upper Surface"
        PrintLine(1, Big_String)
        Big_String = "Alpha" & Space(4) & "Number" & Space(1) & "ft/sec" & Space(2) & "m/sec" & Space(4) & "Coef" & Space(5) & "Coef" & Space(5) & "Coef" & Space(3) & "Ratio" & Space(4) & "Turb" & Space(4) & "Sep" & Space(7) & "Turb" & Space(4) & "Sep"
        PrintLine(1, Big_String)
        ' Each field is padded with Space(width − Len), so "0.512" in a 9-wide column gets 4
        ' leading spaces. In the wing report, Alpha, Reynolds and Free_Stream are read from column
        ' 0 for every section, while the coefficients use column J.
        For I = 0 To Num_Alpha
            String_A = FormatNumber(Alpha(I, 0) / Degree, 2)
            Big_String = String_A.PadLeft(5)
            String_A = Format(Reynolds(I, 0), "0.00e+00")
            Big_String = Big_String & Space(10 - Len(String_A)) & String_A
            String_A = FormatNumber(Free_Stream(I, 0), 1)
            Big_String = Big_String & Space(7 - Len(String_A)) & String_A
            String_A = FormatNumber(Free_Stream(I, 0) * 0.3048, 1)
            Big_String = Big_String & Space(7 - Len(String_A)) & String_A
            String_A = FormatNumber(Lift_Coef(I, J), 3)
            Big_String = Big_String & Space(9 - Len(String_A)) & String_A
            String_A = FormatNumber(Pitch_Mom_25(I, J), 3)
            Big_String = Big_String & Space(9 - Len(String_A)) & String_A
            If mnuViscous.Checked Then
                String_A = FormatNumber(Drag_Coef(I, J), 4)
                Big_String = Big_String & Space(9 - Len(String_A)) & String_A
                ' L/D is formatted from the raw quotient of the lift and drag coefficients for the
                ' row.
                String_A = FormatNumber(Lift_Coef(I, J) / Drag_Coef(I, J), 1)
                Big_String = Big_String & Space(7 - Len(String_A)) & String_A
                ' A zero lower transition length prints 1. Otherwise K advances from 1 until the
                ' cumulative surface length reaches the target. X is then linearly interpolated
                ' between points K−1 and K, divided by Chord(J) and shifted by 0.5. Example: X
                ' values −0.1 and 0.1 at surface lengths 2.0 and 2.2, with a target of 2.1 and
                ' Chord 1, give 0 + 0.5 = 0.5.
                If Lower_Transition_Length(I, J) = 0 Then
                    Temp = 1
                Else
                    K = 1
                    Do While Airfoil_Surface(K, J) < Lower_Transition_Length(I, J)
                        K = K + 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K - 1, J)) * (Airfoil_Surface(K, J) - Lower_Transition_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K - 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(9 - Len(String_A)) & String_A
                ' Lower separation uses the same forward search and interpolation as the lower
                ' transition above.
                If Lower_Separation_Length(I, J) = 0 Then
                    Temp = 1
                Else
                    K = 1
                    Do While Airfoil_Surface(K, J) < Lower_Separation_Length(I, J)
                        K = K + 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K - 1, J)) * (Airfoil_Surface(K, J) - Lower_Separation_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K - 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(8 - Len(String_A)) & String_A
                ' Upper positions are measured from the last point, index 2·Foil_Data_Count(J) −
                ' 1. A length equal to that point's surface length prints 1. Otherwise K steps
                ' down until the surface length is no greater than the target, and X is
                ' interpolated between K and K+1 with the same chord scaling and 0.5 shift.
                If Upper_Transition_Length(I, J) = Airfoil_Surface(2 * Foil_Data_Count(J) - 1, J) Then
                    Temp = 1
                Else
                    K = 2 * Foil_Data_Count(J) - 1
                    Do While Airfoil_Surface(K, J) > Upper_Transition_Length(I, J)
                        K = K - 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K + 1, J)) * (Airfoil_Surface(K, J) - Upper_Transition_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K + 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(10 - Len(String_A)) & String_A
                ' Upper separation repeats the backward search used for the upper transition.
                If Upper_Separation_Length(I, J) = Airfoil_Surface(2 * Foil_Data_Count(J) - 1, J) Then
                    Temp = 1
                Else
                    K = 2 * Foil_Data_Count(J) - 1
                    Do While Airfoil_Surface(K, J) > Upper_Separation_Length(I, J)
                        K = K - 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K + 1, J)) * (Airfoil_Surface(K, J) - Upper_Separation_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K + 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(8 - Len(String_A)) & String_A
            End If
            ' Rows with the critical-Mach flag get a trailing " *", matching the note printed
            ' above the table.
            If Critical_Mach_Flag(I, J) Then Big_String = Big_String & " *"
            PrintLine(1, Big_String)
        Next I
        PrintLine(1)
        PrintLine(1)
        PrintLine(1)
    Next J
    Else
    ' The airfoil report writes Num_Airfoil blocks, and here every column, Alpha included, is read
    ' with index J.
    For J = 0 To Num_Airfoil - 1
        ' With constant lift, the block adds the chord and a speed range: max speed from row 0 and
        ' min speed from row Num_Alpha of this airfoil.
        If mnuConstantLift.Checked Then
            Big_String = Header(J) & " Chord: " & FormatNumber(Chord(J), 2) & " ft  " & FormatNumber(0.3048 * Chord(J), 2) & " m" & vbCrLf
            Big_String = Big_String & "Max Speed: " & FormatNumber(Free_Stream(0, J) * 3600 / 5280, 1) & " mph  " & FormatNumber(Free_Stream(0, J), 1) & " ft/sec " & FormatNumber(Free_Stream(0, J) * 0.3048, 1) & " m/sec" & vbCrLf & "Min Speed: " & FormatNumber(Free_Stream(Num_Alpha, J) * 3600 / 5280, 1) & " mph  " & FormatNumber(Free_Stream(Num_Alpha, J), 1) & " ft/sec " & FormatNumber(Free_Stream(Num_Alpha, J) * 0.3048, 1) & " m/sec"
        Else
            Big_String = Header(J)
        End If
        PrintLine(1, Big_String)
        ' The leading vbCrLf plus PrintLine's own line end leaves a blank line after the header.
        Big_String = vbCrLf & "Angle of Zero Lift: " & FormatNumber(Zero_Lift(J), 3) & " Degrees"
        PrintLine(1, Big_String)
        Big_String = "Aerodynamic Center: x/c= " & FormatNumber(Cm0_X(J), 4) & "  y/c= " & FormatNumber(Cm0_Y(J), 4) & vbCrLf & "Pitch Coefficient about the Aerodynamic Center: " & FormatNumber(Pitch_Mom_0(J), 3) & vbCrLf
        PrintLine(1, Big_String)
        If Roughness <> 0 Or Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Then
            If Roughness <> 0 Then
                Big_String = "Surface roughness factor " & FormatNumber(Roughness, 1)
                PrintLine(1, Big_String)
            End If
            If Lower_LaminarTurbulent_Transition < 1 Then
                Big_String = "Lower surface forced transition from laminar to turbulent flow at " & FormatNumber(Lower_LaminarTurbulent_Transition, 2) & " x/c"
                PrintLine(1, Big_String)
            End If
            If Upper_LaminarTurbulent_Transition < 1 Then
                Big_String = "Upper surface forced transition from laminar to turbulent flow at " & FormatNumber(Upper_LaminarTurbulent_Transition, 2) & " x/c"
                PrintLine(1, Big_String)
            End If
            PrintLine(1)
        End If
        ' A single Reynolds number, from row 0, is printed only when both the Reynolds-number and
        ' viscous options are checked.
        If mnuReynoldsNumber.Checked And mnuViscous.Checked Then
            Big_String = "Reynolds Number: " & FormatNumber(Reynolds(0, J), 0) & vbCrLf
            PrintLine(1, Big_String)
        End If
        If mnuKarmanTsien.Checked Then
            ' Only the row 0 speed is converted, using the same divisor as the wing range.
            Big_String = "Mach Number: " & FormatNumber(Free_Stream(0, J) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
            I = -1
            Do While I < Num_Alpha
                I = I + 1
                If Critical_Mach_Flag(I, J) Then
                    Big_String = Big_String & vbCrLf & "* Critical Mach exceeded" & vbCrLf
                    I = Num_Alpha
                End If
            Loop
            PrintLine(1, Big_String)
        End If
        ' The Reynolds and speed columns appear only with constant lift, so the header is built in
        ' two variants to match the rows.
        If mnuConstantLift.Checked Then
            Big_String = Space(8) & "Reynolds" & Space(17) & "Lift" & Space(5) & "Pitch"
        Else
            Big_String = Space(9) & "Lift" & Space(5) & "Pitch"
        End If
        ' The viscous headers are appended after either variant, matching the extra row columns
        ' added below.
        If mnuViscous.Checked Then Big_String = Big_String & Space(4) & "Drag" & Space(4) & "L/D" & Space(4) & "Lower Surface" & Space(5) & "Upper Surface"
        PrintLine(1, Big_String)
        If mnuConstantLift.Checked Then
            Big_String = "Alpha" & Space(4) & "Number" & Space(1) & "ft/sec" & Space(2) & "m/sec" & Space(4) & "Coef" & Space(5) & "Coef"
        Else
            Big_String = "Alpha" & Space(4) & "Coef" & Space(5) & "Coef"
        End If
        If mnuViscous.Checked Then Big_String = Big_String & Space(5) & "Coef" & Space(3) & "Ratio" & Space(4) & "Turb" & Space(4) & "Sep" & Space(7) & "Turb" & Space(4) & "Sep"
        PrintLine(1, Big_String)
        For I = 0 To Num_Alpha
            String_A = FormatNumber(Alpha(I, J) / Degree, 2)
            Big_String = String_A.PadLeft(5)
            ' These three columns are added only with constant lift, keeping each row aligned with
            ' the header chosen above.
            If mnuConstantLift.Checked Then
                String_A = Format(Reynolds(I, J), "0.00e+00")
                Big_String = Big_String & Space(10 - Len(String_A)) & String_A
                String_A = FormatNumber(Free_Stream(I, J), 1)
                Big_String = Big_String & Space(7 - Len(String_A)) & String_A
                String_A = FormatNumber(Free_Stream(I, J) * 0.3048, 1)
                Big_String = Big_String & Space(7 - Len(String_A)) & String_A
            End If
            String_A = FormatNumber(Lift_Coef(I, J), 3)
            Big_String = Big_String & Space(9 - Len(String_A)) & String_A
            String_A = FormatNumber(Pitch_Mom_25(I, J), 3)
            Big_String = Big_String & Space(9 - Len(String_A)) & String_A
            If mnuViscous.Checked Then
                String_A = FormatNumber(Drag_Coef(I, J), 4)
                Big_String = Big_String & Space(9 - Len(String_A)) & String_A
                String_A = FormatNumber(Lift_Coef(I, J) / Drag_Coef(I, J), 1)
                Big_String = Big_String & Space(7 - Len(String_A)) & String_A
                ' The lower and upper positions use the same searches and interpolation as in the
                ' wing report, applied to airfoil J.
                If Lower_Transition_Length(I, J) = 0 Then
                    Temp = 1
                Else
                    K = 1
                    Do While Airfoil_Surface(K, J) < Lower_Transition_Length(I, J)
                        K = K + 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K - 1, J)) * (Airfoil_Surface(K, J) - Lower_Transition_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K - 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(9 - Len(String_A)) & String_A
                If Lower_Separation_Length(I, J) = 0 Then
                    Temp = 1
                Else
                    K = 1
                    Do While Airfoil_Surface(K, J) < Lower_Separation_Length(I, J)
                        K = K + 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K - 1, J)) * (Airfoil_Surface(K, J) - Lower_Separation_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K - 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(8 - Len(String_A)) & String_A
                If Upper_Transition_Length(I, J) = Airfoil_Surface(2 * Foil_Data_Count(J) - 1, J) Then
                    Temp = 1
                Else
                    K = 2 * Foil_Data_Count(J) - 1
                    Do While Airfoil_Surface(K, J) > Upper_Transition_Length(I, J)
                        K = K - 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K + 1, J)) * (Airfoil_Surface(K, J) - Upper_Transition_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K + 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(10 - Len(String_A)) & String_A
                If Upper_Separation_Length(I, J) = Airfoil_Surface(2 * Foil_Data_Count(J) - 1, J) Then
                    Temp = 1
                Else
                    K = 2 * Foil_Data_Count(J) - 1
                    Do While Airfoil_Surface(K, J) > Upper_Separation_Length(I, J)
                        K = K - 1
                    Loop
                    Temp = (Air_Foil_Profile_X(K, J) - (Air_Foil_Profile_X(K, J) - Air_Foil_Profile_X(K + 1, J)) * (Airfoil_Surface(K, J) - Upper_Separation_Length(I, J)) / (Airfoil_Surface(K, J) - Airfoil_Surface(K + 1, J))) / Chord(J) + 0.5
                End If
                String_A = FormatNumber(Temp, 4)
                Big_String = Big_String & Space(8 - Len(String_A)) & String_A
            End If
            If Critical_Mach_Flag(I, J) Then Big_String = Big_String & " *"
            PrintLine(1, Big_String)
        Next I
        ' Two blank lines separate the airfoil blocks, while the wing sections use three.
        PrintLine(1)
        PrintLine(1)
    Next J
    End If
	' The file is closed before SaveDirectoryInformation runs, and that call is reached only when
	' every write succeeded.
	FileClose(1)
    SaveDirectoryInformation()
    Refresh()

' Returns here so the normal path does not fall into the error handler.
Exit Sub

UIError: 
    ' Closes any partly written file and shows the error text. The handler then ends without
    ' calling SaveDirectoryInformation, although Results_Directory and Data_File were already
    ' updated.
    FileClose(1)
    MsgBox(Err.Description, MsgBoxStyle.Exclamation)

End Sub

End Class
