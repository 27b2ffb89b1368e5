' Handles the registration-dependent menu state, resetting the program to defaults, resetting one
' airfoil slot's flap or modification settings, dumping all settings to an error file, and the
' About, Register and Reset All menu clicks. These routines share form-level arrays indexed by
' airfoil slot 0 to 2, with the selected slot held in Airfoil, and some arrays also indexed by
' angle of attack 0 to Num_Alpha. Reset All runs ResetEverything and then BlankDisplay. The About
' and Register handlers redraw only when the selected slot has data, so they rely on
' ResetEverything zeroing Foil_Data_Count to mark a slot empty.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the registration states in priority order: expired, then full or student, then
    ''' limited, then none set. The first match sets the menus and exits, so an expired flag
    ''' overrides every registration flag. The print menus on frmDisplay and frmResults are switched
    ''' together with this form's own menus.
    ''' </summary>
    Public Sub SetRegistrationFlags()
        ' Any failure shows a message naming this routine and stops, so menus set before the
        ' failure keep their new state.
        On Error GoTo ErrorSection

        If Expired_Flag = True Then
            mnuSaveMidLevel.Enabled = False
            mnuPrint.Enabled = False
            frmDisplay.mnuPrint.Enabled = False
            frmResults.mnuPrint.Enabled = False

            mnuFileOpen.Enabled = False
            mnuImportMidLevel.Enabled = False
            mnuCreate.Enabled = True
            Exit Sub
        End If

        ' Full and student registration enable the same menus; the only difference is that full
        ' registration also hides the Register menu.
        If FullRegistrationFlag Or StudentRegistrationFlag Then
            mnuSaveMidLevel.Enabled = True
            mnuPrint.Enabled = True
            frmDisplay.mnuPrint.Enabled = True
            frmResults.mnuPrint.Enabled = True

            mnuFileOpen.Enabled = True
            mnuImportMidLevel.Enabled = True
            mnuCreate.Enabled = True

            If FullRegistrationFlag Then
                mnuRegister.Visible = False
            End If

            Exit Sub
        End If

        ' Limited registration is the only branch that enables mnuAirfoilSave, and the only one
        ' that disables Create.
        If LimitedRegistrationFlag Then
            mnuAirfoilSave.Enabled = True
            mnuSaveMidLevel.Enabled = True
            mnuPrint.Enabled = True
            frmDisplay.mnuPrint.Enabled = True
            frmResults.mnuPrint.Enabled = True

            mnuFileOpen.Enabled = True
            mnuImportMidLevel.Enabled = True
            mnuCreate.Enabled = False
            Exit Sub
        End If

        ' None of the flags is set: open, import and create stay available, but saving and
        ' printing are off.
        mnuSaveMidLevel.Enabled = False
        mnuPrint.Enabled = False
        frmDisplay.mnuPrint.Enabled = False
        frmResults.mnuPrint.Enabled = False

        mnuFileOpen.Enabled = True
        mnuImportMidLevel.Enabled = True
        mnuCreate.Enabled = True

        Exit Sub

ErrorSection:

        MsgBox("Error number " & Str(Err.Number) &
            " has occured in the SetRegistrationFlags subroutine." & vbCrLf &
            "Please report all errors to support@vendor.example")

        Exit Sub

    End Sub

    ''' <summary>
    ''' Restores every shared setting for all three airfoil slots to its default. Degree must be
    ''' computed before Alpha_Change and the angle table. Reynolds and Chord must be filled before
    ''' Free_Stream, and Free_Stream before Mach. Errors show a message and leave the reset partly
    ''' done.
    ''' </summary>
    Private Sub ResetEverything()

        On Error GoTo ErrorSection

        Dim ii, i, j As Integer
        Dim Alpha_Change As Double

        '---------------------------------------------------------------
        '  Turn off recalculate flag....Necessary):
        '
        Recalculation_Flag = True
        Rescale_Flag = False
        '
        ErrorFlag = False
        Recalculate_All_Flag = False


        mnuInviscid.Checked = False
        mnuViscous.Checked = True
        mnuReynoldsNumber.Checked = True
        mnuConstantLift.Checked = False
        mnuWing.Checked = False
        mnuKarmanTsien.Checked = False

        mnuShowAirfoilPoints.Checked = False
        mnuSymbolSelected = True

        btnAirfoil1.Enabled = True
        btnAirfoil2.Enabled = False
        btnAirfoil3.Enabled = False

        mnuAirfoil_1.Checked = True
        mnuAirfoil_2.Checked = False
        mnuAirfoil_3.Checked = False

        mnuAirfoil_1.Text = "Airfoil 1"
        mnuAirfoil_2.Text = "Airfoil 2"
        mnuAirfoil_3.Text = "Airfoil 3"

        Airfoil_Screen_Width = 1.0!
        Parameter_Screen_Thin_Width = 1.0!
        Parameter_Screen_Thick_Width = 2.0!
        Circle_Screen_Small = 4.0!
        Circle_Screen_Medium = 6.0!
        Circle_Screen_Large = 8.0!
        Screen_Font_Size = 8.0!

        Center_Y_Boundary = 0.66!
        Center_Y_PressureGamma = 0.75!
        Center_Y_Velocity = 0.825!

        Num_Airfoil = 1
        Airfoil = 0
        ' Atan(1) is pi/4, so Pi is pi and Degree is pi/180, the number of radians in one degree.
        Pi = 4 * Atan(1)
        Degree = Atan(1) / 45
        Num_Alpha = 30
        ' With Num_Alpha = 30 this is 30 degrees spread over 30 steps, one degree per step, stored
        ' in radians.
        Alpha_Change = 30 * Degree / Num_Alpha

        '
        '  Set Mininum, Maximum, and increment values for the
        '  progress bar......
        '
        ProgressBarControl.ProgressBar.Minimum = 0
        ' Num_Alpha + 1 = 31 steps, one more than the 30 angle intervals.
        ProgressBarControl.ProgressBar.Maximum = Num_Alpha + 1
        ProgressBarControl.ProgressBar.Step = 1
        Rho = 0.0023769
        MSL = 0
        Viscosity = 0.000000375

        For i = 0 To 2
            ' Every slot starts with chord 4 and no washout; the Free_Stream formula below depends
            ' on Chord(0) being set here first.
            Chord(i) = 4.0#
            Washout(i) = 0.0#
        Next i

        For ii = 0 To Num_Alpha
            For i = 0 To 2
                Reynolds(ii, i) = 3000000
                ' Uses Reynolds(ii, 0) and Chord(0) for every slot, so all three slots get the
                ' slot-0 speed: 3000000 * 0.000000375 / (0.0023769 * 4) = 1.125 / 0.0095076, about
                ' 118.33.
                Free_Stream(ii, i) = Reynolds(ii, 0) * Viscosity /
                                    (Rho * Chord(0))
                ' The angles start at -8 degrees and rise one degree per index, so index 30 is 22
                ' degrees.
                Alpha(ii, i) = -8.0# * Degree + ii * Alpha_Change
            Next
        Next

        ' With the default values this is about 118.33 / 1116.4455, a Mach number of roughly
        ' 0.106.
        Mach = Free_Stream(0, 0) / 1116.4455089470332

        A_O_A = 0.0#

        ' Rescale_Flag is held True only while the scroll bar's Maximum and Value change, and is
        ' cleared right after.
        Rescale_Flag = True
        ' The range is in hundredths of a degree: (22 - (-8)) * 100 = 3000. LargeChange - 1 is
        ' added because a WinForms scroll bar's highest reachable Value is Maximum - LargeChange +
        ' 1, so the reachable top is exactly 3000.
        Alpha_Adjust_Bar.Maximum = (Alpha(Num_Alpha, 0) - Alpha(0, 0)) * 100 / Degree + Alpha_Adjust_Bar.LargeChange - 1
        ' The bar runs inverted: Value = 2200 - 100 * A_O_A in degrees. An angle of 0 gives 2200,
        ' -8 degrees gives 3000 and 22 degrees gives 0. The Str text is turned back into a number
        ' through Option Strict Off conversion.
        Alpha_Adjust_Bar.Value = VB.Str(100 * Alpha(Num_Alpha, 0) / Degree - ((A_O_A * 100) / Degree))

        Rescale_Flag = False
        Velocity_Scale = 1000
        '
        '  Copied from frmNACA.cmdOK_Click():
        '
        Initialize()

        ' A zero Foil_Data_Count marks a slot as having no airfoil; the About and Register
        ' handlers test this to skip redrawing.
        For i = 0 To 2
            Foil_Data_Count(i) = 0
            Data_File(i) = ""
            Header(i) = ""
        Next i

        Lower_LaminarTurbulent_Transition = 1.0#
        Upper_LaminarTurbulent_Transition = 1.0#

        Roughness = 0.0#

        ' Applies the same flap defaults as Reset_Flap_Parameters, but to all three slots instead
        ' of only the selected one.
        For i = 0 To 2
            Original_Foil_Data_Count(i) = 0
            Flap_Creation_Flag(i) = False
            Hinge_X(i) = 0.7
            BreakPoint_X(i) = 0.7
            Hinge_Y(i) = 0.0#
            Flap_Angle(i) = 0.0#
            Flap_Type(i) = 1   'Plain Flap
        Next i

        Osh_Xc = -0.065
        Osh_Yc = 0.0#
        Osh_Xt = 1.054
        Osh_Yt = 0.0#
        Osh_Angle = 0.0#
        Osh_D = 0.26

        NACA_Thickness = 12.0#
        NACA_Type = 4
        NACA_MaxMean = 0
        NACA_MaxMeanPosition = 0

        ' Together with the loop below, indices 0 through 3 of NACA_Design_Cl and NACA_MeanLine
        ' end at 0 and 1.
        For j = 1 To 3
            NACA_Design_Cl(j) = 0
            NACA_MeanLine(j) = 1
        Next j

        For i = 0 To 2
            NACA_Design_Cl(i) = 0.0#
            NACA_MeanLine(i) = 1.0#
            Mod_Creation_Flag(i) = False
            Original_Name_Mod(i) = ""
            Six_Digit_Mod(i) = True
            For j = 1 To 3
                Design_Cl_Mod(j, i) = 0
                MeanLine_Mod(j, i) = 1
                MaxMean_Mod(j, i) = 0
                MaxMeanPosition_Mod(j, i) = 0
            Next j
        Next i

        Symmetric_Create_Option = True
        ContinuousSlope_Option = True
        TrailingEdgeAdjust_Option = True
        ContinuousDisplay_Option = True

        ' All three slots get the same default design. Upper and lower nose values mirror each
        ' other with opposite signs.
        For i = 0 To 2
            Design_Name(i) = "Default Symmetric"
            '
            '   Define Upper Nose Camber Line.....
            '
            End_V(i) = 0.7612
            End_Slope_Top(i) = 0.443
            Top_Pressure_Recovery(i) = 1.22581822820098
            Top_Pressure_Recovery_Slope(i) = 1.5
        '
        '   Define Lower Nose Camber Line.....
        '
            End_Slope_Bottom(i) = -0.443
            Bottom_Pressure_Recovery(i) = 1.22581822820098
            Bottom_Pressure_Recovery_Slope(i) = -1.5
            Alpha_Zero(i) = 0.0000001
            '
            Slope(1, i) = 0.0318309889444078
            Theta_Slope(1, i) = 16

            Slope(2, i) = 0.0318309889444078
            Theta_Slope(2, i) = 26

            Slope(3, i) = 0.0318309889444078
            Theta_Slope(3, i) = 31

            Slope(4, i) = 0.0477464834166116
            Theta_Slope(4, i) = 38

            Slope(5, i) = 0.0636619778888155
            Theta_Slope(5, i) = 41

            Slope(6, i) = 0.0954929668332233
            Theta_Slope(6, i) = 43

            Slope(7, i) = -0.0954929668332233
            Theta_Slope(7, i) = 49

            Slope(8, i) = -0.0636619778888155
            Theta_Slope(8, i) = 51

            Slope(9, i) = -0.0477464834166116
            Theta_Slope(9, i) = 54

            Slope(10, i) = -0.0318309889444078
            Theta_Slope(10, i) = 61

            Slope(11, i) = -0.0318309889444078
            Theta_Slope(11, i) = 66

            Slope(12, i) = -0.0318309889444078
            Theta_Slope(12, i) = 76
        Next i

        GrossWeight = 1500
        MaxSpeed = 293.33333333333333#
        WingSpan = 26


        Exit Sub

ErrorSection:

        MsgBox("Error number " & Str(Err.Number) &
            " has occured in the Reset subroutine." & vbCrLf &
            "Please report all errors to support@vendor.example")

        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears flap settings for the selected slot only, using the same defaults as ResetEverything.
    ''' Any error is ignored silently.
    ''' </summary>
    Private Sub Reset_Flap_Parameters()
        On Error GoTo ErrorSection


        Original_Foil_Data_Count(Airfoil) = 0
        Flap_Creation_Flag(Airfoil) = False
        Hinge_X(Airfoil) = 0.7
        BreakPoint_X(Airfoil) = 0.7
        Hinge_Y(Airfoil) = 0.0#
        Flap_Angle(Airfoil) = 0.0#
        Flap_Type(Airfoil) = 1   'Plain Flap

        Exit Sub

ErrorSection:

        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears the modification settings for the selected slot only, so the other slots keep theirs.
    ''' Any error is ignored silently.
    ''' </summary>
    Private Sub Reset_Modification_Parameters()
        On Error GoTo ErrorSection

        Mod_Creation_Flag(Airfoil) = False
        Original_Name_Mod(Airfoil) = ""
        Six_Digit_Mod(Airfoil) = True
        For j = 1 To 3
            Design_Cl_Mod(j, Airfoil) = 0
            MeanLine_Mod(j, Airfoil) = 1
            MaxMean_Mod(j, Airfoil) = 0
            MaxMeanPosition_Mod(j, Airfoil) = 0
        Next j
        Exit Sub

ErrorSection:

        Exit Sub
    End Sub
    ''' <summary>
    ''' Writes a plain-text dump of every slot's geometry, results and settings to Errors.txt in
    ''' Current_Directory, then tells the user where it is. The caller passes in its own routine
    ''' name. File number 1 is used throughout, so it must not already be open.
    ''' </summary>
    Public Sub SaveAllParametersOnError(ByRef ErrorLocation As String)

        '  Save to a file, all data and settings for debugging purposes.

        Dim CallerErrorNumber As Integer = Err.Number
        ' Err.Number was read just above, before this handler was installed, so the number written
        ' is the caller's error and not one raised while writing.
        On Error GoTo NoData

        Dim i, j As Integer

        ' OpenMode.Output replaces any earlier Errors.txt, so only the latest error dump is kept.
        FileOpen(1, Current_Directory & "Errors.txt", OpenMode.Output)

        PrintLine(1, "Error in subroutine " & ErrorLocation)
        PrintLine(1, "Error number: " & Str(CallerErrorNumber))
        PrintLine(1)

        PrintLine(1, "Num_Airfoil = " & Str(Num_Airfoil))
        PrintLine(1, "Airfoil = " & Str(Airfoil))
        PrintLine(1, "AoA(0) = " & FormatNumber(Alpha(0, Airfoil) / Degree, 2))
        PrintLine(1, "AoA(Num_Alpha) = " & FormatNumber(Alpha(Num_Alpha, Airfoil) / Degree, 2))

        '---------------------------------------------------------------
        '  Step 3.
        '               Redefine and print the scaled data which determines
        '               the airfoil shape.


        PrintLine(1)
        ' Covers only the Num_Airfoil slots in use. Each gets a count and file line, its header,
        ' its coordinates, its results table and its flap values.
        For i = 0 To Num_Airfoil - 1

            PrintLine(1, "Foil_Data_Count = " & Str(Foil_Data_Count(i)), "Data_File = " & Data_File(i))
            PrintLine(1)

            PrintLine(1, Header(i))
            For j = 1 To Foil_Data_Count(i)

                ' The coordinates are scaled by chord and shifted by 0.5, so a stored x of -2 with
                ' chord 4 prints as 0 and x = 2 prints as 1.
                PrintLine(1,
                Air_Foil_Data_X(j, i) / Chord(i) + 0.5,
                Air_Foil_Data_Y(j, i) / Chord(i))
            Next j

            PrintLine(1)
            PrintLine(1, "Lift_Coef", "Drag_Coef",
            "Reynolds", "Up_Sep_Len", "Low_Sep_Len",
            "Up_Tran_Len", "Low_Tran_Len")

            ' One row per angle index, Num_Alpha + 1 rows in all.
            For j = 0 To Num_Alpha
                PrintLine(1,
                FormatNumber(Lift_Coef(j, i), 3),
                FormatNumber(Drag_Coef(j, i), 3),
                FormatNumber(Reynolds(j, i), 0),
                FormatNumber(Upper_Separation_Length(j, i), 3),
                FormatNumber(Lower_Separation_Length(j, i), 3),
                FormatNumber(Upper_Transition_Length(j, i), 3),
                FormatNumber(Lower_Transition_Length(j, i), 3))
            Next

            PrintLine(1)
            PrintLine(1, "Hinge_X =" & Str(Hinge_X(i)))
            PrintLine(1, "BreakPoint_X =" & Str(BreakPoint_X(i)))
            PrintLine(1, "Hinge_Y =" & Str(Hinge_Y(i)))
            PrintLine(1, "Flap_Angle =" & Str(Flap_Angle(i)))
            PrintLine(1, "Flap_Type =" & Str(Flap_Type(i)))
            PrintLine(1)
        Next i
        PrintLine(1)

        If mnuInviscid.Checked = True Then
            PrintLine(1, "mnuInviscid.Checked = True")
            PrintLine(1, "mnuViscous.Checked = False")
        Else
            PrintLine(1, "mnuInviscid.Checked = False")
            PrintLine(1, "mnuViscous.Checked = True")
        End If

        If mnuReynoldsNumber.Checked = True Then
            PrintLine(1, "mnuReynoldsNumber.Checked = True")
        Else
            PrintLine(1, "mnuReynoldsNumber.Checked = False")
        End If

        If Not mnuConstantLift.Checked = True Then
            PrintLine(1, "mnuConstantLift.Checked = False")
        Else
            PrintLine(1, "mnuConstantLift.Checked = True")
        End If

        If Not mnuWing.Checked = True Then
            PrintLine(1, "mnuWing.Checked = False")
        Else
            PrintLine(1, "mnuWing.Checked = True")
        End If

        If Not mnuKarmanTsien.Checked = True Then
            PrintLine(1, "mnuKarmanTsien.Checked = False")
        Else
            PrintLine(1, "mnuKarmanTsien.Checked = True")
        End If

        PrintLine(1)

        If mnuAirfoil_1.Checked = True Then
            PrintLine(1, "mnuAirfoil_1.Checked = True")
        ElseIf mnuAirfoil_2.Checked = True Then
            PrintLine(1, "mnuAirfoil_2.Checked = True")
        ElseIf mnuAirfoil_3.Checked = True Then
            PrintLine(1, "mnuAirfoil_3.Checked = True")
        End If

        PrintLine(1)

        For ii = 0 To Num_Airfoil - 1
            PrintLine(1, "Chord = " & Str(Chord(ii)),
            "Washout = " & Str(Washout(ii)))
        Next

        ' This recomputes and stores the shared Mach from the slot-0 speed, using the same formula
        ' as ResetEverything, before printing it.
        Mach = Free_Stream(0, 0) / 1116.4455089470332
        PrintLine(1, "Mach = " & Str(Mach))
        PrintLine(1)

        PrintLine(1, "Lower_LaminarTurbulent_Transition =" &
            Str(Lower_LaminarTurbulent_Transition))
        PrintLine(1, "Upper_LaminarTurbulent_Transition =" &
            Str(Upper_LaminarTurbulent_Transition))

        PrintLine(1, "Roughness =" & Str(Roughness))
        PrintLine(1)

        '--------------------------------------------------------------------
        '           Data Block C5
        '--------------------------------------------------------------------
        PrintLine(1, "Osh_Xc =" & Str(Osh_Xc))
        PrintLine(1, "Osh_Yc =" & Str(Osh_Yc))
        PrintLine(1, "Osh_Xt =" & Str(Osh_Xt))
        PrintLine(1, "Osh_Yt =" & Str(Osh_Yt))
        PrintLine(1, "Osh_Angle =" & Str(Osh_Angle))
        PrintLine(1, "Osh_D =" & Str(Osh_D))
        PrintLine(1)

        '--------------------------------------------------------------------
        '          Data Block C6--C8
        '--------------------------------------------------------------------
        PrintLine(1, "NACA_Thickness =" & Str(NACA_Thickness))
        PrintLine(1, "NACA_Type =" & Str(NACA_Type))
        PrintLine(1, "NACA_MaxMean =" & Str(NACA_MaxMean))
        PrintLine(1, "NACA_MaxMeanPosition =" & Str(NACA_MaxMeanPosition))

        ' Prints indices 1 to 3 of the NACA arrays; index 0 is not written.
        For j = 1 To 3
            PrintLine(1, "NACA_Design_Cl =" & Str(NACA_Design_Cl(j)))
            PrintLine(1, "NACA_MeanLine =" & Str(NACA_MeanLine(j)))

        Next j
        PrintLine(1)

        PrintLine(1, "GrossWeight =" & Str(GrossWeight))
        PrintLine(1, "MaxSpeed =" & Str(MaxSpeed))
        PrintLine(1, "WingSpan =" & Str(WingSpan))

        ' The file is closed before the message box, so it is complete while the user reads the
        ' path.
        FileClose(1)

        MsgBox("An unexpected error occured in the " & ErrorLocation &
               " subroutine." & vbCrLf &
            "A file containing all of the applicable data and setting" & vbCrLf &
            "has been create.  It is:" & vbCrLf &
            Current_Directory & "Errors.txt" & vbCrLf & vbCrLf &
            "Please contact vendor.example by E-mail," & vbCrLf & vbCrLf &
            "describing what calculations were in progress, and" & vbCrLf &
            "include the Error.txt file as an attachment to the E-mail." & vbCrLf &
            "If the error is reproducible and caused by AeroFoil, you will" & vbCrLf &
            "receive a free upgrade.")

        Exit Sub

' Reached on any failure after the handler was installed. Everything printed before the failure
' remains in the file, which is why the message says only part of the data was saved.
NoData:
        FileClose(1)
        MsgBox("An unexpected error occured in the " & ErrorLocation &
           " subroutine." & vbCrLf &
           "but an additional error occured while attempting to save data" & vbCrLf &
           "for error evaluation.  It was not possible to save all data." & vbCrLf &
            "A file containing all of the saved data and settings" & vbCrLf &
            "has been create.  It is:" & vbCrLf &
            Current_Directory & "Errors.txt" & vbCrLf & vbCrLf &
            "Please contact vendor.example by E-mail," & vbCrLf & vbCrLf &
            "describing what calculations were in progress, and" & vbCrLf &
            "include the Error.txt file as an attachment to the E-mail." & vbCrLf &
            "If the error is reproducible and caused by AeroFoil, you will" & vbCrLf &
            "receive a free upgrade.")

    End Sub

    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click

        '  Paste whatever is currently in the clipboard to the
        '  Big_Picture screen while loading the form.
        '
        '  But this clipboard image may be removed by the
        '  frmAbout form, so reload it before exit to
        '  leave things the way they were before launching.

        Big_Picture.Image = My.Computer.Clipboard.GetImage()
        Me.Refresh()
        frmAbout.ShowDialog()
        Me.Refresh()

        ' A slot with no airfoil points is not redrawn, so the pasted clipboard image is left on
        ' screen.
        If Foil_Data_Count(Airfoil) = 0 Then
            Exit Sub
        End If

        Call Display()

    End Sub

    ''' <summary>
    ''' Pastes the clipboard image only when the selected slot has an airfoil, shows the Register
    ''' dialog, and then redraws that airfoil if it exists.
    ''' </summary>
    Public Sub mnuRegister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRegister.Click


        '---------------------------------------------------------------------
        '  If an airfoil has been created, then paste the clipboard image
        '  into the Big Picture display.
        '
        If Not Foil_Data_Count(Airfoil) = 0 Then
            Big_Picture.Image = My.Computer.Clipboard.GetImage()
            Me.Refresh()
        End If


        frmRegister.ShowDialog()
        Me.Refresh()
        If Foil_Data_Count(Airfoil) = 0 Then
            Exit Sub
        End If

        Call Display()

    End Sub

    ''' <summary>
    ''' Asks for Yes/No confirmation first; answering No leaves every setting unchanged. Otherwise
    ''' ResetEverything runs and then BlankDisplay clears the screen.
    ''' </summary>
    Public Sub mnuResetAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuResetAll.Click

        Dim msg As String

        msg = "Do you really want to reset everything?"

        If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then
            Exit Sub
        End If
        '---------------------------------------------------------------
        '  Reset program to original default values
        '
        Call ResetEverything()

        '----------------------------------------------------------------
        '  Blank out the display....
        '
        BlankDisplay()

    End Sub

End Class
