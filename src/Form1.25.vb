' Writes the analysis results held in the form's shared arrays to a CSV text file that the user
' picks when the save-coefficients menu item is clicked. A save dialog is seeded with a name built
' from the airfoil headers. The handler then records the chosen path and updates
' Results_Directory. It truncates the file and appends every later line with WriteAllText. With
' mnuWing checked it writes aircraft totals followed by root, MAC and tip sections; otherwise it
' writes one block per airfoil. The viscous, Karman-Tsien, constant-lift and Reynolds-number menu
' states decide which header lines and columns appear, and the cancel, success and write-error
' paths all finish at CloseFile.
Option Strict Off
Option Explicit On
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Besides the file, its lasting effects are Data_File(Airfoil), Results_Directory and
    ''' Big_Picture.Image; everything written is read from arrays indexed by alpha row and by
    ''' airfoil or section.
    ''' </summary>
    Public Sub mnuFileSaveCoefficientsCSV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveCoefficientsCSV.Click
        Dim Alpha_Line As String
        Dim CR_Length As Integer
        Dim Counter As Integer
        Dim Convert As String
        Dim Test_Character As Integer
        Dim I As Integer
        Dim Temp As Integer
        ' Holds one printed transition or separation location. A value of 1 is written when a
        ' lower length is zero or an upper length equals the last surface value.
        Dim Cr_Location As Double

        ' Any runtime error is reported to the user, and the handler then continues at
        ' CloseFile, so SaveDirectoryInformation and the menu-removing Refresh still run.
        On Error GoTo WriteError
        ' With no loaded points for the current airfoil there is nothing to write, so the handler
        ' leaves at once and skips even the CloseFile cleanup.
        If Foil_Data_Count(Airfoil) = 0 Then GoTo ExitSub
        ' need bogus assignment to force a paint event to remove menu
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Refresh()

        Dim Default_File As String = ""
        ' Joins every header with " & ", so headers A and B give "A & B Results.csv"; with one
        ' airfoil no separator is added.
        For Counter = 0 To (Num_Airfoil - 1)
            Default_File = Default_File & Header(Counter)
            If Counter <> (Num_Airfoil - 1) Then Default_File = Default_File & " & "
        Next Counter

        'Get a file name to save the data to
        Default_File = Default_File & " Results.csv"
        CommonDialog1Save.FileName = Default_File
        CommonDialog1Save.InitialDirectory = Airfoil_Directory
        CommonDialog1Save.Filter = "Text Files(*.csv)|*.csv| All Files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1
        ' This second assignment replaces the Airfoil_Directory set above, so the dialog opens in
        ' Results_Directory.
        CommonDialog1Save.InitialDirectory = Results_Directory
        Dim result As DialogResult = CommonDialog1Save.ShowDialog()
        ' Cancelling still goes through CloseFile, so directory information is saved and the menu
        ' repaint happens even when nothing is written.
        If result = Windows.Forms.DialogResult.Cancel Then GoTo CloseFile


        'Read the file name then strip out the directory for future use
        Data_File(Airfoil) = CommonDialog1Save.FileName
        Alpha_Line = Data_File(Airfoil)
        CR_Length = Len(Alpha_Line)
        ' This walks back from the end of the path to the last backslash (ASCII 92) or "/" (47).
        ' Results_Directory keeps that trailing separator.
        Test_Character = Asc(Mid(Alpha_Line, CR_Length, 1))
        ' For a chosen path such as C:\Data\run.csv the loop stops at the backslash after Data,
        ' giving C:\Data\. The path must contain a separator, otherwise CR_Length reaches 0, Mid
        ' raises an error and control passes to WriteError.
        Do Until Test_Character = 92 Or Test_Character = 47
            CR_Length = CR_Length - 1
            Test_Character = Asc(Mid(Alpha_Line, CR_Length, 1))
        Loop
        Results_Directory = Mid(Alpha_Line, 1, CR_Length)
        Default_File = CommonDialog1Save.FileName

        ' Overwrites any existing file with a single space. Every later call passes True and
        ' appends, so each save builds on a freshly started file.
        My.Computer.FileSystem.WriteAllText(Default_File, " ", False)
        ' Wing mode always writes exactly three sections, indexed 0, 1 and 2, whatever the value
        ' of Num_Airfoil.
        If mnuWing.Checked = True Then
            ' Weights are printed in pounds and kilograms (times 0.45359237), and spans in feet
            ' and metres (times 0.3048), each rounded for display only.
            Alpha_Line = "Gross Weight: " & FormatNumber(CStr(GrossWeight), 0) & " lbs  " & FormatNumber(CStr(0.45359237 * GrossWeight), 0) & " kg"
            Alpha_Line = Alpha_Line & Chr(13) & Chr(10) & "Wing Span: " & FormatNumber(CStr(WingSpan), 2) & " ft  " & FormatNumber(CStr(0.3048 * WingSpan), 2) & " m"
            ' MaxSpeed is taken as feet per second. For example, 88 ft/sec times 3600/5280 prints
            ' as 60.0 mph, and times 0.3048 as 26.8 m/sec.
            Alpha_Line = Alpha_Line & Chr(13) & Chr(10) & "Max Speed: " & FormatNumber(MaxSpeed * 3600 / 5280, 1) & " mph  " & FormatNumber(MaxSpeed, 1) & " ft/sec " & FormatNumber(MaxSpeed * 0.3048, 1) & " m/sec"
            ' The minimum speed is the last alpha row (Num_Alpha) of column 0 of Free_Stream.
            Alpha_Line = Alpha_Line & Chr(13) & Chr(10) & "Min Speed: " & FormatNumber(Free_Stream(Num_Alpha, 0) * 3600 / 5280, 1) & " mph  " & FormatNumber(Free_Stream(Num_Alpha, 0), 1) & " ft/sec " & FormatNumber(Free_Stream(Num_Alpha, 0) * 0.3048, 1) & " m/sec"

            My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
            Alpha_Line = "(Alpha represents the angle of attack of the fuselage)" & Chr(13) & Chr(10)
            My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
            For I = 0 To 2
                If I = 0 Then
                    ' Section 0 is labelled Root, 1 MAC and 2 Tip, and each label carries that
                    ' section's header.
                    Alpha_Line = "Root: " & Header(I)
                ElseIf I = 1 Then
                    Alpha_Line = "MAC: " & Header(I)
                Else
                    Alpha_Line = "Tip: " & Header(I)
                End If
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                Alpha_Line = FormatNumber(Chord(I), 2) & " ft " & FormatNumber(0.3048 * Chord(I), 2) & " m"
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                If I = 0 Then
                    ' Root incidence is the negated root washout. For other sections the washout
                    ' is printed as the difference from the root and the incidence as the negated
                    ' own washout. If Washout/Degree is -2 at the root and -5 at the tip, the root
                    ' incidence prints 2.00, the tip washout -3.00 and the tip incidence 5.00.
                    Alpha_Line = "Root Incidence: " & FormatNumber(-Washout(I) / Degree, 2) & " Degrees relative to the fuselage"
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                Else
                    If I = 1 Then
                        Alpha_Line = "MAC Washout: "
                    Else
                        Alpha_Line = "Tip Washout: "
                    End If
                    Alpha_Line = Alpha_Line & FormatNumber((Washout(I) - Washout(0)) / Degree, 2) & " Degrees relative to the Root Chord"
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                    Alpha_Line = "Incidence: " & FormatNumber(-Washout(I) / Degree, 2) & " Degrees relative to the fuselage"
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                End If
                My.Computer.FileSystem.WriteAllText(Default_File, Chr(13) & Chr(10), True)
                Alpha_Line = "Angle of Zero Lift: " & FormatNumber(Zero_Lift(I), 3) & " Degrees"
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                Alpha_Line = "Aerodynamic Center: x/c= " & FormatNumber(Cm0_X(I), 4) & "  y/c= " & FormatNumber(Cm0_Y(I), 4)
                Alpha_Line = Alpha_Line & Chr(13) & Chr(10) & "Pitch Coefficient about the Aerodynamic Center: " & FormatNumber(Pitch_Mom_0(I), 3)
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10) & Chr(13) & Chr(10), True)
                ' The roughness and forced-transition block, with its trailing blank line, is
                ' written only when at least one of them is set; a transition value of 1 or more
                ' produces no line.
                If Roughness <> 0 Or Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Then
                    If Roughness <> 0 Then
                        Alpha_Line = "Surface roughness factor " & FormatNumber(Roughness, 1)
                        My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                    End If
                    If Lower_LaminarTurbulent_Transition < 1 Then
                        Alpha_Line = "Lower surface forced transition from laminar to turbulent flow at " & FormatNumber(Lower_LaminarTurbulent_Transition, 2) & " x/c"
                        My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                    End If
                    If Upper_LaminarTurbulent_Transition < 1 Then
                        Alpha_Line = "Upper surface forced transition from laminar to turbulent flow at " & FormatNumber(Upper_LaminarTurbulent_Transition, 2) & " x/c"
                        My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                    End If
                    My.Computer.FileSystem.WriteAllText(Default_File, Chr(13) & Chr(10), True)
                End If
                If mnuKarmanTsien.Checked Then
                    ' Mach is each speed divided by the square root of a term that falls linearly
                    ' with MSL. At MSL 0 that root is about 1116.4, so 111.6 ft/sec prints as
                    ' 0.100. The range runs from row 0 to row Num_Alpha of this section's column.
                    Alpha_Line = "Mach Number Range: " & FormatNumber(Free_Stream(0, I) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3) & " to " & FormatNumber(Free_Stream(Num_Alpha, I) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
                    ' Scans the rows from 0 upward. At the first row with a critical-Mach flag it
                    ' appends the note once and sets Temp to Num_Alpha to end the loop.
                    Temp = -1
                    Do While Temp < Num_Alpha
                        Temp = Temp + 1
                        If Critical_Mach_Flag(Temp, I) = True Then
                            Alpha_Line = Alpha_Line & Chr(13) & Chr(10) & "* Critical Mach exceeded" & Chr(13) & Chr(10)
                            Temp = Num_Alpha
                        End If
                    Loop
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                End If
                ' In wing mode both heading rows are written in full, whatever the viscous and
                ' constant-lift menu states.
                Alpha_Line = ",Reynolds,,,Lift,Pitch,Drag,L/D,Lower Surface,,Upper Surface"
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                Alpha_Line = "Alpha,Number,ft/sec,m/sec,Coef,Coef,Coef,Ratio,Turb,Sep,Turb,Sep"
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                ' Alpha, Reynolds and speed come from column 0, so every section shares the same
                ' row angles and speeds, while the coefficients come from section I.
                For Counter = 0 To Num_Alpha
                    Convert = FormatNumber(Alpha(Counter, 0) / Degree, 2)
                    Alpha_Line = Convert & ","
                    Convert = Format(Reynolds(Counter, 0), "0.00e+00")
                    Alpha_Line = Alpha_Line & Convert & ","
                    Convert = FormatNumber(Free_Stream(Counter, 0), 1)
                    Alpha_Line = Alpha_Line & Convert & ","
                    Convert = FormatNumber(Free_Stream(Counter, 0) * 0.3048, 1)
                    Alpha_Line = Alpha_Line & Convert & ","
                    Convert = FormatNumber(Lift_Coef(Counter, I), 3)
                    Alpha_Line = Alpha_Line & Convert & ","
                    Convert = FormatNumber(Pitch_Mom_25(Counter, I), 3)
                    Alpha_Line = Alpha_Line & Convert & ","
                    If mnuViscous.Checked = True Then
                        Convert = FormatNumber(Drag_Coef(Counter, I), 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        ' L/D is the unrounded lift coefficient divided by the unrounded drag
                        ' coefficient, printed to one decimal.
                        Convert = FormatNumber(Lift_Coef(Counter, I) / Drag_Coef(Counter, I), 1)
                        Alpha_Line = Alpha_Line & Convert & ","
                        ' Lower-surface lengths are searched forward from point 1 until the first
                        ' point whose Airfoil_Surface value is not less than the length. The
                        ' search assumes Airfoil_Surface grows with the index and that the length
                        ' lies within the surface; otherwise the index leaves the array and the
                        ' error goes to WriteError.
                        If Lower_Transition_Length(Counter, I) = 0 Then
                            Cr_Location = 1
                        Else
                            Temp = 1
                            Do While Airfoil_Surface(Temp, I) < Lower_Transition_Length(Counter, I)
                                Temp = Temp + 1
                            Loop
                            ' Interpolates X linearly by surface length between points Temp-1 and
                            ' Temp, divides by Chord and adds 0.5. With X values 0.2 and 0.4,
                            ' surface values 1.0 and 1.2, a length of 1.1 and chord 1, X is 0.3
                            ' and the printed value is 0.8.
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp - 1, I)) * (Airfoil_Surface(Temp, I) - Lower_Transition_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp - 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        ' Lower separation uses the same forward search and interpolation as lower
                        ' transition, with zero again printing 1.
                        If Lower_Separation_Length(Counter, I) = 0 Then
                            Cr_Location = 1
                        Else
                            Temp = 1
                            Do While Airfoil_Surface(Temp, I) < Lower_Separation_Length(Counter, I)
                                Temp = Temp + 1
                            Loop
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp - 1, I)) * (Airfoil_Surface(Temp, I) - Lower_Separation_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp - 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        ' Upper-surface lengths are compared with the last surface value at index
                        ' 2*Foil_Data_Count(I)-1. An equal value prints 1; otherwise the search
                        ' walks backward to the first point not beyond the length.
                        If Upper_Transition_Length(Counter, I) = Airfoil_Surface(2 * Foil_Data_Count(I) - 1, I) Then
                            Cr_Location = 1
                        Else
                            Temp = 2 * Foil_Data_Count(I) - 1
                            Do While Airfoil_Surface(Temp, I) > Upper_Transition_Length(Counter, I)
                                Temp = Temp - 1
                            Loop
                            ' Interpolates between Temp and Temp+1, the neighbour the backward
                            ' search has just passed, using the same X/Chord+0.5 form as the lower
                            ' surface.
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp + 1, I)) * (Airfoil_Surface(Temp, I) - Upper_Transition_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp + 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        If Upper_Separation_Length(Counter, I) = Airfoil_Surface(2 * Foil_Data_Count(I) - 1, I) Then
                            Cr_Location = 1
                        Else
                            Temp = 2 * Foil_Data_Count(I) - 1
                            Do While Airfoil_Surface(Temp, I) > Upper_Separation_Length(Counter, I)
                                Temp = Temp - 1
                            Loop
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp + 1, I)) * (Airfoil_Surface(Temp, I) - Upper_Separation_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp + 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                    End If
                    ' Flagged rows get " *" after their trailing comma, which matches the note
                    ' written under the Mach line.
                    If Critical_Mach_Flag(Counter, I) = True Then Alpha_Line = Alpha_Line & " *"
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                Next Counter
                ' Three blank lines separate the section blocks.
                My.Computer.FileSystem.WriteAllText(Default_File, Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10), True)
            Next I
        Else
            For I = 0 To Num_Airfoil - 1
                ' In constant-lift mode row 0 supplies the maximum speed and row Num_Alpha the
                ' minimum, each shown in mph, ft/sec and m/sec.
                If mnuConstantLift.Checked = True Then
                    Alpha_Line = Header(I) & " Chord: " & FormatNumber(Chord(I), 2) & " ft  " & FormatNumber(0.3048 * Chord(I), 2) & " m" & Chr(13) & Chr(10)
                    Alpha_Line = Alpha_Line & "Max Speed: " & FormatNumber(Free_Stream(0, I) * 3600 / 5280, 1) & " mph  " & FormatNumber(Free_Stream(0, I), 1) & " ft/sec " & FormatNumber(Free_Stream(0, I) * 0.3048, 1) & " m/sec" & Chr(13) & Chr(10)
                    Alpha_Line = Alpha_Line & "Min Speed: " & FormatNumber(Free_Stream(Num_Alpha, I) * 3600 / 5280, 1) & " mph  " & FormatNumber(Free_Stream(Num_Alpha, I), 1) & " ft/sec " & FormatNumber(Free_Stream(Num_Alpha, I) * 0.3048, 1) & " m/sec"
                Else
                    Alpha_Line = Header(I)
                End If
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10) & Chr(13) & Chr(10), True)
                Alpha_Line = "Angle of Zero Lift: " & FormatNumber(Zero_Lift(I), 3) & " Degrees"
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                Alpha_Line = "Aerodynamic Center: x/c= " & FormatNumber(Cm0_X(I), 4) & "  y/c= " & FormatNumber(Cm0_Y(I), 4)
                Alpha_Line = Alpha_Line & Chr(13) & Chr(10) & "Pitch Coefficient about the Aerodynamic Center: " & FormatNumber(Pitch_Mom_0(I), 3) & Chr(13) & Chr(10)
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                If Roughness <> 0 Or Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Then
                    If Roughness <> 0 Then
                        Alpha_Line = "Surface roughness factor " & FormatNumber(Roughness, 1)
                        My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                    End If
                    If Lower_LaminarTurbulent_Transition < 1 Then
                        Alpha_Line = "Lower surface forced transition from laminar to turbulent flow at " & FormatNumber(Lower_LaminarTurbulent_Transition, 2) & " x/c"
                        My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                    End If
                    If Upper_LaminarTurbulent_Transition < 1 Then
                        Alpha_Line = "Upper surface forced transition from laminar to turbulent flow at " & FormatNumber(Upper_LaminarTurbulent_Transition, 2) & " x/c"
                        My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                    End If
                    My.Computer.FileSystem.WriteAllText(Default_File, Chr(13) & Chr(10), True)
                End If
                ' A single Reynolds number from row 0 is printed only when the Reynolds-number and
                ' viscous menus are both checked.
                If mnuReynoldsNumber.Checked = True And mnuViscous.Checked = True Then
                    Alpha_Line = "Reynolds Number: " & Format(Reynolds(0, I), "0.00e+00")
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                End If
                If mnuKarmanTsien.Checked Then
                    ' Only row 0's speed is turned into a Mach number here, using the same
                    ' MSL-dependent divisor as wing mode. The critical-Mach note again appears at
                    ' most once.
                    Alpha_Line = "Mach Number: " & FormatNumber(Free_Stream(0, I) / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5, 3)
                    Temp = -1
                    Do While Temp < Num_Alpha
                        Temp = Temp + 1
                        If Critical_Mach_Flag(Temp, I) = True Then
                            Alpha_Line = Alpha_Line & Chr(13) & Chr(10) & "* Critical Mach exceeded" & Chr(13) & Chr(10)
                            Temp = Num_Alpha
                        End If
                    Loop
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                End If
                ' The heading cells are assembled to match the row cells below. Reynolds and the
                ' two speeds appear only in constant-lift mode, and drag, L/D and the four surface
                ' locations appear only with viscous results.
                If mnuConstantLift.Checked = True Then Alpha_Line = ",Reynolds,,,Lift,Pitch," Else Alpha_Line = ",Lift,Pitch,"
                If mnuViscous.Checked = True Then
                    Alpha_Line = Alpha_Line & "Drag,L/D,Lower Surface,,Upper Surface"
                End If
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                If mnuConstantLift.Checked = True Then Alpha_Line = "Alpha,Number,ft/sec,m/sec,Coef,Coef," Else Alpha_Line = "Alpha,Coef,Coef,"
                If mnuViscous.Checked = True Then
                    Alpha_Line = Alpha_Line & "Coef,Ratio,Turb,Sep,Turb,Sep"
                End If
                My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                For Counter = 0 To Num_Alpha
                    ' Unlike wing mode, the angle comes from this airfoil's column, Alpha(Counter,
                    ' I).
                    Alpha_Line = FormatNumber(Alpha(Counter, I) / Degree, 2) & ","
                    If mnuConstantLift.Checked = True Then
                        Convert = Format(Reynolds(Counter, I), "0.00e+00")
                        Alpha_Line = Alpha_Line & Convert & ","
                        Convert = FormatNumber(Free_Stream(Counter, I), 1)
                        Alpha_Line = Alpha_Line & Convert & ","
                        Convert = FormatNumber(Free_Stream(Counter, I) * 0.3048, 1)
                        Alpha_Line = Alpha_Line & Convert & ","
                    End If
                    Alpha_Line = Alpha_Line & FormatNumber(Lift_Coef(Counter, I), 3) & ","
                    Alpha_Line = Alpha_Line & FormatNumber(Pitch_Mom_25(Counter, I), 3) & ","
                    If mnuViscous.Checked = True Then
                        Convert = FormatNumber(Drag_Coef(Counter, I), 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        Convert = FormatNumber(Lift_Coef(Counter, I) / Drag_Coef(Counter, I), 1)
                        Alpha_Line = Alpha_Line & Convert & ","
                        ' The lower and upper location columns use the same searches,
                        ' interpolation and defaults of 1 as the wing-mode rows.
                        If Lower_Transition_Length(Counter, I) = 0 Then
                            Cr_Location = 1
                        Else
                            Temp = 1
                            Do While Airfoil_Surface(Temp, I) < Lower_Transition_Length(Counter, I)
                                Temp = Temp + 1
                            Loop
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp - 1, I)) * (Airfoil_Surface(Temp, I) - Lower_Transition_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp - 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        If Lower_Separation_Length(Counter, I) = 0 Then
                            Cr_Location = 1
                        Else
                            Temp = 1
                            Do While Airfoil_Surface(Temp, I) < Lower_Separation_Length(Counter, I)
                                Temp = Temp + 1
                            Loop
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp - 1, I)) * (Airfoil_Surface(Temp, I) - Lower_Separation_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp - 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        If Upper_Transition_Length(Counter, I) = Airfoil_Surface(2 * Foil_Data_Count(I) - 1, I) Then
                            Cr_Location = 1
                        Else
                            Temp = 2 * Foil_Data_Count(I) - 1
                            Do While Airfoil_Surface(Temp, I) > Upper_Transition_Length(Counter, I)
                                Temp = Temp - 1
                            Loop
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp + 1, I)) * (Airfoil_Surface(Temp, I) - Upper_Transition_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp + 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                        If Upper_Separation_Length(Counter, I) = Airfoil_Surface(2 * Foil_Data_Count(I) - 1, I) Then
                            Cr_Location = 1
                        Else
                            Temp = 2 * Foil_Data_Count(I) - 1
                            Do While Airfoil_Surface(Temp, I) > Upper_Separation_Length(Counter, I)
                                Temp = Temp - 1
                            Loop
                            Cr_Location = (Air_Foil_Profile_X(Temp, I) - (Air_Foil_Profile_X(Temp, I) - Air_Foil_Profile_X(Temp + 1, I)) * (Airfoil_Surface(Temp, I) - Upper_Separation_Length(Counter, I)) / (Airfoil_Surface(Temp, I) - Airfoil_Surface(Temp + 1, I))) / Chord(I) + 0.5
                        End If
                        Convert = FormatNumber(Cr_Location, 4)
                        Alpha_Line = Alpha_Line & Convert & ","
                    End If
                    If Critical_Mach_Flag(Counter, I) = True Then Alpha_Line = Alpha_Line & " *"
                    My.Computer.FileSystem.WriteAllText(Default_File, Alpha_Line & Chr(13) & Chr(10), True)
                Next Counter
                ' Two blank lines separate airfoil blocks.
                My.Computer.FileSystem.WriteAllText(Default_File, Chr(13) & Chr(10) & Chr(13) & Chr(10), True)
            Next I
        End If
CloseFile:
        ' The handler is rebound before cleanup, so a failure here exits the handler instead of
        ' re-entering WriteError and looping.
        On Error GoTo ExitSub
        FileClose(1)
        ' Reached on cancel, on success and after a reported write error, so Results_Directory is
        ' saved in each of those cases.
        SaveDirectoryInformation()
        'removes menu
        Refresh()
        ' Keeps the normal path from falling through into the WriteError block.
        Return
WriteError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' Resume clears the error and continues with the cleanup. Lines appended before the
        ' failure stay in the file, and the remaining lines are not written.
        Resume CloseFile
ExitSub:
    End Sub
End Class
