' Runs an airfoil-creation dialog. On load it snapshots the current airfoil's header and
' coordinates, resets the shared arrays to a 91-point cosine grid, and copies the angle of attack
' and slider range from Form1 before building and drawing the new shape. UpdateCalcs either loads
' a fixed symmetric default parameter set when ErrorFlag is set, or closes the form after an
' optional unsaved-changes prompt. Cancel copies the load-time snapshot back before closing, so
' that snapshot is state shared between Load and Cancel. A separate routine dumps the creation
' parameters to a text file for error reporting.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Friend Class frmCreate
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declared WithEvents so handlers can bind with Handles clauses; Load enables or checks
    ''' several of these items to match the flags it sets.
    ''' </summary>
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSampleAirfoils As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAirfoilDefault1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAirfoilDefault2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUpper As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLower As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuTrailingEdgeAdjust As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLeadingEdgeAdjust As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuContinuousDisplay As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSymmetric As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuContinuousSlope As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip

    Private Sub frmCreate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any runtime error jumps straight to the message box, skipping the rest of setup and
        ' leaving the form partly initialised.
        On Error GoTo ErrorHandler
        frmCreateErrorFlag = False

        Dim n As Integer
        Dim Theta_Save As Double
        Dim Count As Integer

        ' Places the dialog 20 pixels below Form1's top, with its right edge 40 pixels inside
        ' Form1's right edge.
        Top = Form1.Top + 20
        Left = Form1.Left + Form1.Width - Width - 40

        ' The snapshot must be taken before the loop below zeroes the coordinates, because
        ' Cancel_Click restores from these save arrays.
        Header_Save = Header(Airfoil)
        Foil_Data_Count_Save = Foil_Data_Count(Airfoil)

        For n = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X_Save(n) = Air_Foil_Data_X(n, Airfoil)
            Air_Foil_Data_Y_Save(n) = Air_Foil_Data_Y(n, Airfoil)
        Next

        If (FullRegistrationFlag Or StudentRegistrationFlag) Then
            mnuFileSave.Enabled = True
        End If


        If Expired_Flag Then
            mnuFileOpen.Enabled = False
        End If

        Option_Flag_Set()

        ' Same 4-degree step as the grid angles built below.
        dTheta = 4 * Degree  'SET INITIAL VALUE

        'Set X Values
        Foil_Data_Count(Airfoil) = 91
        ' Cos works in radians, so Degree is applied as the degree-to-radian factor. n=1 gives
        ' theta 0 and X=1, n=46 gives 180 degrees and X=0, and n=91 gives 360 degrees and X=1
        ' again. X therefore runs from 1 to 0 and back, with points clustered near both ends.
        For n = 1 To Foil_Data_Count(Airfoil)
            Circle_Theta(n) = (n - 1) * 4 * Degree
            X_Data(n) = (1 + Cos(Circle_Theta(n))) / 2
            ' The coordinates are zeroed here, so the shape must be rebuilt by the creation calls
            ' further down.
            Air_Foil_Data_X(n, Airfoil) = 0
            Air_Foil_Data_Y(n, Airfoil) = 0
        Next


        'Set Default Chord
        If Airfoil <> 0 Then Chord(Airfoil) = Chord(0)

        'Set Alpha to value of last airfoil
        Alpha_Adjust_Bar.Maximum = Form1.Alpha_Adjust_Bar.Maximum
        Alpha_Adjust_Bar.Minimum = Form1.Alpha_Adjust_Bar.Minimum

        Alpha_Adjust_Bar.Value = Form1.Alpha_Adjust_Bar.Value

        ' Chooses, among the other airfoils, the one with the highest Alpha at index Num_Alpha
        ' above -20 degrees. Example: alphas 2, 5 and 3 degrees with Airfoil=1 gives n=2, because
        ' index 1 is skipped. If Num_Airfoil is 0 or nothing exceeds -20 degrees, n stays 0.
        n = 0
        If Num_Airfoil > 0 Then
            Theta_Save = -20 * Degree
            For Count = 0 To Num_Airfoil - 1
                If Theta_Save < Alpha(Num_Alpha, Count) And Count <> Airfoil Then
                    Theta_Save = Alpha(Num_Alpha, Count)
                    n = Count
                End If
            Next
        End If
        Alpha(Num_Alpha, Airfoil) = Alpha(Num_Alpha, n)

        'Display Angle of Attack
        A_O_A_Display.Text = "AoA" & vbCrLf & FormatNumber(A_O_A / Degree, 2)

        Airfoil_Name.Text = Design_Name(Airfoil)

        ' Called only after the grid, chord and alpha above are set, so these routines work on the
        ' new shared arrays rather than the saved coordinates.
        Satisfy_Convergence()

        Update_Bars()
        Create_Airfoil()
        Save_Parameters()

        ' Default editing state is the upper surface with trailing-edge adjustment. The menu
        ' checks are set alongside Front_Control and Recovery_Control so they agree.
        Front_Control = True
        mnuUpper.Checked = True
        mnuLower.Checked = False
        First.Checked = True

        Recovery_Control = False
        mnuTrailingEdgeAdjust.Checked = True
        mnuLeadingEdgeAdjust.Checked = False

        Velocity_Draw()

        ' Cleared last so the setup calls above do not count as a user modification.
        Modified_Airfoil_Flag = False


        Exit Sub
ErrorHandler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.Form_Load subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
    End Sub
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
        ' Set before either branch, so it is True even when the user answers No and the form stays
        ' open. Cancel_Click sets it False.
        Recalculation_Flag = True
        ' In the error case the form is not closed. The airfoil's parameters are instead
        ' overwritten with a fixed default set.
        If ErrorFlag Then
            Design_Name(Airfoil) = "Default Symmetric"
            Airfoil_Name.Text = Design_Name(Airfoil)

            Symmetric_Create_Option = True
            ContinuousSlope_Option = True
            TrailingEdgeAdjust_Option = True
            ContinuousDisplay_Option = True

            ' Top and bottom values mirror each other in sign (0.443/-0.443, 1.5/-1.5), matching
            ' the symmetric option turned on above.
            End_V(Airfoil) = 0.7612
            End_Slope_Top(Airfoil) = 0.443
            Top_Pressure_Recovery(Airfoil) = 1.22581822820098
            Top_Pressure_Recovery_Slope(Airfoil) = 1.5
            End_Slope_Bottom(Airfoil) = -0.443
            Bottom_Pressure_Recovery(Airfoil) = 1.22581822820098
            Bottom_Pressure_Recovery_Slope(Airfoil) = -1.5
            Alpha_Zero(Airfoil) = 0.0000001

            ' Twelve slope points with Theta_Slope ascending from 16 to 76. Slopes 7 to 12 repeat
            ' slopes 6 down to 1 with opposite sign.
            Slope(1, Airfoil) = 0.0318309889444078
            Theta_Slope(1, Airfoil) = 16
            Slope(2, Airfoil) = 0.0318309889444078
            Theta_Slope(2, Airfoil) = 26
            Slope(3, Airfoil) = 0.0318309889444078
            Theta_Slope(3, Airfoil) = 31
            Slope(4, Airfoil) = 0.0477464834166116
            Theta_Slope(4, Airfoil) = 38
            Slope(5, Airfoil) = 0.0636619778888155
            Theta_Slope(5, Airfoil) = 41
            Slope(6, Airfoil) = 0.0954929668332233
            Theta_Slope(6, Airfoil) = 43
            Slope(7, Airfoil) = -0.0954929668332233
            Theta_Slope(7, Airfoil) = 49
            Slope(8, Airfoil) = -0.0636619778888155
            Theta_Slope(8, Airfoil) = 51
            Slope(9, Airfoil) = -0.0477464834166116
            Theta_Slope(9, Airfoil) = 54
            Slope(10, Airfoil) = -0.0318309889444078
            Theta_Slope(10, Airfoil) = 61
            Slope(11, Airfoil) = -0.0318309889444078
            Theta_Slope(11, Airfoil) = 66
            Slope(12, Airfoil) = -0.0318309889444078
            Theta_Slope(12, Airfoil) = 76

        Else
            ' The prompt appears only if the shape was modified and saving is enabled; answering
            ' No returns without closing.
            If Modified_Airfoil_Flag And mnuFileSave.Enabled Then
                Dim Message As String
                Dim Answer As Integer
                Message = "The airfoil has not been saved." & vbCrLf & "Do you really want to end?"
                Answer = MsgBox(Message, vbQuestion + vbYesNo, Text)
                If Answer = vbNo Then Exit Sub
            End If
            BlankDisplay()

            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Load zeroed the shared coordinates, so closing without this restore would leave the airfoil
    ''' with no shape. Only the header, point count and X/Y points are restored; Alpha and Chord
    ''' keep the values Load gave them.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Dim n As Integer

        Recalculation_Flag = False

        BlankDisplay()

        Header(Airfoil) = Header_Save
        Foil_Data_Count(Airfoil) = Foil_Data_Count_Save

        ' Uses the restored count so that exactly the saved points are copied back.
        For n = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(n, Airfoil) = Air_Foil_Data_X_Save(n)
            Air_Foil_Data_Y(n, Airfoil) = Air_Foil_Data_Y_Save(n)
        Next

        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the current airfoil's creation parameters to CreationErrors.txt in Current_Directory,
    ''' then tells the user where the file is. ErrorLocation is only read.
    ''' </summary>
    Private Sub SaveAllCreationParametersOnError(ByRef ErrorLocation As String)
        On Error GoTo ErrorHandler
        Dim n As Integer

        ' File number 1 is hard-coded, and Output mode overwrites any previous report.
        FileOpen(1, Current_Directory & "CreationErrors.txt", OpenMode.Output)
        PrintLine(1, "Error in subroutine " & ErrorLocation)
        PrintLine(1, "Error Number: " & Str(Err.Number))
        PrintLine(1)
        PrintLine(1, "Num_Airfoil = " & Str(Num_Airfoil))
        PrintLine(1, "Airfoil = " & Str(Airfoil))
        PrintLine(1)
        If Symmetric_Create_Option Then
            PrintLine(1, "Symmetric_Create_Option = True")
        Else
            PrintLine(1, "Symmetric_Create_Option = False")
        End If
        If ContinuousSlope_Option Then
            PrintLine(1, "ContinuousSlope_Option = True")
        Else
            PrintLine(1, "ContinuousSlope_Option = False")
        End If
        If TrailingEdgeAdjust_Option Then
            PrintLine(1, "TrailingEdgeAdjust_Option = True")
        Else
            PrintLine(1, "TrailingEdgeAdjust_Option = False")
        End If
        If ContinuousDisplay_Option Then
            PrintLine(1, "ContinuousDisplay_Option = True")
        Else
            PrintLine(1, "ContinuousDisplay_Option = False")
        End If
        PrintLine(1)
        PrintLine(1, "End_V =" & Str(End_V(Airfoil)))
        PrintLine(1, "End_Slope_Top = " & Str(End_Slope_Top(Airfoil)))
        PrintLine(1, "Top_Pressure_Recovery = " & Str(Top_Pressure_Recovery(Airfoil)))
        PrintLine(1, "Top_Pressure_Recovery_Slope =" & Str(Top_Pressure_Recovery_Slope(Airfoil)))
        PrintLine(1, "End_Slope_Bottom =" & Str(End_Slope_Bottom(Airfoil)))
        PrintLine(1, "Bottom_Pressure_Recovery=" & Str(Bottom_Pressure_Recovery(Airfoil)))
        PrintLine(1, "Bottom_Pressure_Recovery_Slope =" & Str(Bottom_Pressure_Recovery_Slope(Airfoil)))
        PrintLine(1, "Alpha_Zero =" & Str(Alpha_Zero(Airfoil)))

        ' The fixed bound of 12 matches the twelve slope points set in UpdateCalcs_Click.
        For n = 1 To 12
            PrintLine(1, "Slope " & Str(n) & " =" & Str(Slope(n, Airfoil)))
            PrintLine(1, "Theta_Slope " & Str(n) & " =" & Str(Theta_Slope(n, Airfoil)))
        Next

        FileClose(1)

        MsgBox("An unexpected error occured in the " & ErrorLocation & " subroutine." & vbCrLf & "A file containing all of the applicable data and setting" & vbCrLf & "has been create.  It is:" & vbCrLf & Current_Directory & "CreationErrors" & vbCrLf & vbCrLf & "Please contact vendor.example by E-mail," & vbCrLf & vbCrLf & "describing what calculations were in progress, and" & vbCrLf & "include the Error.txt file as an attachment to the E-mail." & vbCrLf & "If the error is reproducible and caused by AeroFoil, you will" & vbCrLf & "receive a free upgrade.")
        Exit Sub

        'If error saving file
ErrorHandler:
        ' Closes the file even after a partial write, so whatever lines were already printed
        ' remain in the file.
        FileClose(1)
        MsgBox("An unexpected error occured in the " & ErrorLocation & " subroutine." & vbCrLf & "but an additional error occured while attempting to save data" & vbCrLf & "for error evaluation.  It was not possible to save all data." & vbCrLf & "A file containing all of the saved data and settings" & vbCrLf & "has been create.  It is:" & vbCrLf & Current_Directory & "CreationErrors" & vbCrLf & vbCrLf & "Please contact vendor.example by E-mail," & vbCrLf & vbCrLf & "describing what calculations were in progress, and" & vbCrLf & "include the Error.txt file as an attachment to the E-mail." & vbCrLf & "If the error is reproducible and caused by AeroFoil, you will" & vbCrLf & "receive a free upgrade.")

        Exit Sub

    End Sub
End Class
