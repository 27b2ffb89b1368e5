' Part of the airfoil-creation form: menu handlers that load a built-in parameter set, read or
' write a `.apm` parameter file, or open the help page, plus the numerics that turn the velocity
' distribution into integral checks. Each way of loading parameters ends the same way: it
' snapshots them with `Save_Parameters`, rebuilds the slope bars and the airfoil, and redraws the
' velocity plot. `Restore_Parameters` and `CreateErrorRestore` fall back to that snapshot or to a
' fixed symmetric set when a calculation fails. `Converge_Equation13` runs a secant iteration on
' the active side's pressure-recovery value until the trapezoidal integral of `P_Function` over
' all points vanishes.
Option Compare Text

#Region "Imports"

Imports System.Math

#End Region

Partial Friend Class frmCreate
    Inherits System.Windows.Forms.Form

#Region "Option_Run"

		''' <summary>
		''' Loads a fixed non-symmetric parameter set into the current airfoil slot and makes it the
		''' new restore point before building the airfoil.
		''' </summary>
		Public Sub mnuAirfoilDefault2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAirfoilDefault2.Click
			Dim I As Integer
			
			On Error GoTo ErrorHandler
            
			Header(Airfoil) = "Default Non-symmetric"
			Airfoil_Name.Text = Header(Airfoil)
			
			mnuAirfoilDefault1.Checked = False
			mnuAirfoilDefault2.Checked = True

			ContinuousDisplay_Option = True
            ContinuousSlope_Option = True
            TrailingEdgeAdjust_Option = True
			
            ' Symmetry is cleared here because the top and bottom values below are not mirror
            ' images of each other.
            Symmetric_Create_Option = False
			Option_Flag_Set()
			
            End_V(Airfoil) = 0.7889
            End_Slope_Top(Airfoil) = 0.223
            Top_Pressure_Recovery(Airfoil) = 1.32025799520163
            Top_Pressure_Recovery_Slope(Airfoil) = 0.9369

            End_Slope_Bottom(Airfoil) = -0.091
            Bottom_Pressure_Recovery(Airfoil) = 1.12083328126481
            Bottom_Pressure_Recovery_Slope(Airfoil) = -0.7948

            Alpha_Zero(Airfoil) = 0.0400988316564158

            ' Twelve slope breakpoints follow, each a pair of slope value and point index; entries
            ' 1 to 6 and 7 to 12 are the two groups that the symmetry and continuity checks
            ' elsewhere pair up.
            Slope(1, Airfoil) = 0.0716197251249175
            Theta_Slope(1, Airfoil) = 19
            Slope(2, Airfoil) = 0.0795774723610194
            Theta_Slope(2, Airfoil) = 36
            Slope(3, Airfoil) = 0.0994718404512743
            Theta_Slope(3, Airfoil) = 38
            Slope(4, Airfoil) = 0.111408461305427
            Theta_Slope(4, Airfoil) = 40
            Slope(5, Airfoil) = 0.159154944722039
            Theta_Slope(5, Airfoil) = 42
            Slope(6, Airfoil) = 0.238732417083058
            Theta_Slope(6, Airfoil) = 44
            Slope(7, Airfoil) = -0.635346539330379
            Theta_Slope(7, Airfoil) = 49
            Slope(8, Airfoil) = -0.00397887361805097
            Theta_Slope(8, Airfoil) = 51
            Slope(9, Airfoil) = 0.0198943680902549
            Theta_Slope(9, Airfoil) = 53
            Slope(10, Airfoil) = 0.0318309889444078
            Theta_Slope(10, Airfoil) = 61
            Slope(11, Airfoil) = 0.0318309889444078
            Theta_Slope(11, Airfoil) = 66
            Slope(12, Airfoil) = 0.0318309889444078
            Theta_Slope(12, Airfoil) = 75
			
			Update_Bars()
			' The snapshot is taken before the profile and airfoil are generated, so a later
			' failure can restore exactly this set.
			Save_Parameters()
			Velocity_Profile()
			Generate_Airfoil()
			
			' On a generation error the control and menu state is left as it was and the plot is
			' not redrawn.
			If ErrorFlag Then Exit Sub
			Front_Control = True
			mnuUpper.Checked = True
			First.Checked = True
			Recovery_Control = False
			Velocity_Draw()
            Modified_Airfoil_Flag = False
			Exit Sub
ErrorHandler: 
            MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.mnuAirfoilDefault2_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
		End Sub
		
		''' <summary>
		''' Reads a parameter file in the order `mnuFileSave_Click` writes it, then infers the
		''' symmetry and continuous-slope options from the loaded values.
		''' </summary>
		Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
			Dim I As Integer
            Dim J As Integer
            Dim K As Integer
            Dim S As String
			Dim LineX As String

			On Error GoTo ErrorHandler
			
			CommonDialog1Open.ShowReadOnly = False
            CommonDialog1Open.InitialDirectory = Design_Directory
			CommonDialog1Open.Filter = "Data Files (*.apm) |*.apm| All Files (*.*)|*.*"
			CommonDialog1Open.FilterIndex = 1
			CommonDialog1Open.RestoreDirectory = False
			If CommonDialog1Open.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
				CommonDialog1Open.FileName = ""
				Exit Sub
			End If
			
			Data_File(Airfoil) = CommonDialog1Open.FileName
			
			' Scans backward from the last character to the nearest path separator (character
			' codes 92 and 47). With no separator, `I` reaches 0, `Mid` raises an error and the
			' handler runs.
			S = CommonDialog1Open.FileName
			I = Len(S)
			K = Asc(Mid(S, I, 1))
			Do Until K = 92 Or K = 47
				I = I - 1
				K = Asc(Mid(S, I, 1))
			Loop 
			
            ' The kept directory includes its trailing backslash or "/".
            Design_Directory = Mid(S, 1, I)
			
			If Data_File(Airfoil) = "" Then Exit Sub
			
			' The name is read as a whole line, then eight scalars and twelve slope/index pairs,
			' the same order the save routine prints.
			FileOpen(1, Data_File(Airfoil), OpenMode.Input, OpenAccess.Default, OpenShare.Default)
			Header(Airfoil) = LineInput(1)
			Airfoil_Name.Text = Header(Airfoil)
			Input(1, End_V(Airfoil))
			Input(1, End_Slope_Top(Airfoil))
			Input(1, Top_Pressure_Recovery(Airfoil))
			Input(1, Top_Pressure_Recovery_Slope(Airfoil))
			Input(1, End_Slope_Bottom(Airfoil))
			Input(1, Bottom_Pressure_Recovery(Airfoil))
			Input(1, Bottom_Pressure_Recovery_Slope(Airfoil))
			Input(1, Alpha_Zero(Airfoil))
			For I = 1 To 12
				Input(1, Slope(I, Airfoil))
				Input(1, Theta_Slope(I, Airfoil))
			Next I
			FileClose(1)

			Form1.SaveDirectoryInformation() 
			
			' The snapshot is taken only after a complete read. If the read fails earlier, the
			' handler's `Restore_Parameters` returns to the previous snapshot.
			Save_Parameters()
			
			Symmetric_Create_Option = False
			' The file counts as symmetric only if `Alpha_Zero` is near zero, the recovery values
			' match, and the recovery slopes and end slopes are negatives of each other.
			If Abs(Alpha_Zero(Airfoil)) < 0.000001 And Abs(Bottom_Pressure_Recovery(Airfoil) - Top_Pressure_Recovery(Airfoil)) < 1.0E-10 And Abs(Bottom_Pressure_Recovery_Slope(Airfoil) + Top_Pressure_Recovery_Slope(Airfoil)) < 1.0E-10 And Abs(End_Slope_Bottom(Airfoil) + End_Slope_Top(Airfoil)) < 1.0E-10 Then
				Symmetric_Create_Option = True
				J = 12
				I = 1
                Do While Symmetric_Create_Option And I < 7
                    If Abs(Slope(J, Airfoil) + Slope(I, Airfoil)) > 1.0E-10 Or Foil_Data_Count(Airfoil) - Theta_Slope(J, Airfoil) - Theta_Slope(I, Airfoil) <> -1 Then Symmetric_Create_Option = False
                    J = J - 1
                    I = I + 1
                Loop
			End If

			' Slopes 1 to 6 must not decrease from one entry to the next, and slopes 7 to 12
			' likewise. The step from entry 6 to 7 is not checked.
			ContinuousSlope_Option = True ' Check for Non-Continuous slope inputs
			I = 5
			Do While ContinuousSlope_Option And I > 0
				If Slope(I, Airfoil) > Slope(I + 1, Airfoil) Then ContinuousSlope_Option = False
				I = I - 1
			Loop 
			I = 8
			Do While ContinuousSlope_Option And I < 13
				If Slope(I, Airfoil) < Slope(I - 1, Airfoil) Then ContinuousSlope_Option = False
				I = I + 1
			Loop 

			mnuAirfoilDefault1.Checked = False
			mnuAirfoilDefault2.Checked = False
			
			Option_Flag_Set()
			ContinuousDisplay_Option = True

			Update_Bars() 'Slope data
			Velocity_Profile()
			Generate_Airfoil()
			Front_Control = True
			mnuUpper.Checked = True
			First.Checked = True
			Recovery_Control = False ' Front/Recovery control
			Velocity_Draw()
            Modified_Airfoil_Flag = False

            Exit Sub
' The file is closed first so that a failed read does not leave unit 1 open. Then the last
' snapshot is reapplied.
ErrorHandler: 
            FileClose(1)
            MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.mnuFileOpen_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
            Restore_Parameters()
		End Sub
		
		''' <summary>
		''' Writes the current parameters to a user-chosen file, suggesting the airfoil name plus
		''' `.apm` as the file name. An unnamed airfoil is refused before the dialog opens.
		''' </summary>
		Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
			Dim I As Integer
			Dim S As String
			
			On Error GoTo ErrorHandler
			
			If Header(Airfoil) = "" Then
				MsgBox("The airfoil has not been named." & vbCrLf & "Please name it.")
				Exit Sub
			End If
			
			S = Header(Airfoil) & ".apm"
            CommonDialog1Save.FileName = S
            CommonDialog1Save.InitialDirectory = Design_Directory
            CommonDialog1Save.Filter = "Data Files (*.apm) |*.apm| All Files (*.*)|*.*"
            CommonDialog1Save.FilterIndex = 1
            CommonDialog1Save.RestoreDirectory = False
            If CommonDialog1Save.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            Data_File(Airfoil) = CommonDialog1Save.FileName
            S = Data_File(Airfoil)
            ' Same backward scan as in the open handler, but here the directory goes to
            ' `Airfoil_Directory` rather than `Design_Directory`.
            I = Len(S)
            Dim K As Integer = Asc(Mid(S, I, 1))
            Do Until K = 92 Or K = 47
                I = I - 1
                K = Asc(Mid(S, I, 1))
            Loop

            Airfoil_Directory = Mid(S, 1, I)

            S = CommonDialog1Save.FileName
			If S = "" Then Exit Sub
			' The output order must match the `Input` calls in `mnuFileOpen_Click`. Pairs printed
			' on one line are read back as two consecutive fields.
			FileOpen(1, S, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
			PrintLine(1, Header(Airfoil))
			PrintLine(1, End_V(Airfoil))
			PrintLine(1, End_Slope_Top(Airfoil))
			PrintLine(1, Top_Pressure_Recovery(Airfoil), Top_Pressure_Recovery_Slope(Airfoil))
			PrintLine(1, End_Slope_Bottom(Airfoil))
			PrintLine(1, Bottom_Pressure_Recovery(Airfoil), Bottom_Pressure_Recovery_Slope(Airfoil))
			PrintLine(1, Alpha_Zero(Airfoil))
			For I = 1 To 12
				PrintLine(1, Slope(I, Airfoil), Theta_Slope(I, Airfoil))
			Next I
			FileClose(1)
			
            Form1.SaveDirectoryInformation() 
            ' A successful save clears the modified flag. A failed save leaves it set.
            Modified_Airfoil_Flag = False
			Exit Sub

ErrorHandler: 
            FileClose(1)
            MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.mnuFileSave_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
		End Sub
		
		
		''' <summary>
		''' Opens the help page through the shell using the default action for `.htm` files, after
		''' copying the clipboard image into `Form1`'s picture.
		''' </summary>
		Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
            Dim VBStringNulTerminator As Integer
            Dim VBStringLpFile As String
            Dim VBStringLpOperation As String
            Dim VBStringLpParameters As String
            Dim VBStringLpDirectory As String
            Dim VBLongNShowCmd As Integer

            Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage()
            VBStringNulTerminator = 0
            VBStringLpOperation = vbNullString
            VBStringLpFile = "HelpInverseModel.htm"
            VBStringLpParameters = vbNullString
            ' The help folder is built by appending `Help\` to `Current_Directory`, so that value
            ' needs its own trailing separator.
            VBStringLpDirectory = Current_Directory & "Help\"
            ' A show command of 1 asks the shell to open the window in its normal size.
            VBLongNShowCmd = 1
            ShellExecute(VBStringNulTerminator, VBStringLpOperation, VBStringLpFile, VBStringLpParameters, VBStringLpDirectory, VBLongNShowCmd)
		End Sub


#End Region
		
		''' <summary>
		''' Copies the current airfoil's parameters into the single set of `Save_*` fields. A second
		''' call overwrites the earlier snapshot; `Restore_Parameters` reads it back.
		''' </summary>
		Private Sub Save_Parameters()
			Dim I As Integer

			On Error GoTo ErrorHandler
			
			Save_End_V = End_V(Airfoil)
			Save_End_Slope_Top = End_Slope_Top(Airfoil)
			Save_Top_Pressure_Recovery = Top_Pressure_Recovery(Airfoil)
			Save_Top_Pressure_Recovery_Slope = Top_Pressure_Recovery_Slope(Airfoil)
			Save_End_Slope_Bottom = End_Slope_Bottom(Airfoil)
			Save_Bottom_Pressure_Recovery = Bottom_Pressure_Recovery(Airfoil)
			Save_Bottom_Pressure_Recovery_Slope = Bottom_Pressure_Recovery_Slope(Airfoil)
			Save_Alpha_Zero = Alpha_Zero(Airfoil)
            For I = 1 To 12
                Save_Slope(I) = Slope(I, Airfoil)
                Save_Theta_Slope(I) = Theta_Slope(I, Airfoil)
            Next 
			Exit Sub
ErrorHandler: 
            MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.Save_Parameters subroutine." & vbCrLf & "Please report all errors to support@vendor.example")

		End Sub

#Region " Equation_13 "


		''' <summary>
		''' Runs after a failed calculation. Retry returns to the last snapshot. Cancel loads a
		''' fixed symmetric set, rebuilds it and makes it the new snapshot.
		''' </summary>
		Public Sub CreateErrorRestore()

            Dim I As Integer
            Dim Response As MsgBoxResult

            Response = MsgBox("The results are invalid." & vbCrLf & "Attempt to restore to parameters to the last good airfoil?", MsgBoxStyle.RetryCancel + MsgBoxStyle.Question, Me.Text)
            If Response = MsgBoxResult.Retry Then
                Restore_Parameters()
                Exit Sub
            End If

            ' Clearing `ErrorFlag` before the rebuild lets the replacement set be generated and
            ' drawn.
            ErrorFlag = False

            ' The top and bottom values are mirror images, and each index pair sums to 184,
            ' matching the pairing rule of the symmetry check.
            End_V(Airfoil) = 0.7612
            End_Slope_Top(Airfoil) = 0.443
            Top_Pressure_Recovery(Airfoil) = 1.22581822820098
            Top_Pressure_Recovery_Slope(Airfoil) = 1.5

            End_Slope_Bottom(Airfoil) = -0.443
            Bottom_Pressure_Recovery(Airfoil) = 1.22581822820098
            Bottom_Pressure_Recovery_Slope(Airfoil) = -1.5

            Alpha_Zero(Airfoil) = 1.0E-07
            Slope(1, Airfoil) = 0.0318309889444078
            Theta_Slope(1, Airfoil) = 32
            Slope(2, Airfoil) = 0.0318309889444078
            Theta_Slope(2, Airfoil) = 52
            Slope(3, Airfoil) = 0.0318309889444078
            Theta_Slope(3, Airfoil) = 62
            Slope(4, Airfoil) = 0.0477464834166116
            Theta_Slope(4, Airfoil) = 76
            Slope(5, Airfoil) = 0.0636619778888155
            Theta_Slope(5, Airfoil) = 82
            Slope(6, Airfoil) = 0.0954929668332233
            Theta_Slope(6, Airfoil) = 86
            Slope(7, Airfoil) = -0.0954929668332233
            Theta_Slope(7, Airfoil) = 98
            Slope(8, Airfoil) = -0.0636619778888155
            Theta_Slope(8, Airfoil) = 102
            Slope(9, Airfoil) = -0.0477464834166116
            Theta_Slope(9, Airfoil) = 104
            Slope(10, Airfoil) = -0.0318309889444078
            Theta_Slope(10, Airfoil) = 122
            Slope(11, Airfoil) = -0.0318309889444078
            Theta_Slope(11, Airfoil) = 132
            Slope(12, Airfoil) = -0.0318309889444078
            Theta_Slope(12, Airfoil) = 152

            Update_Bars()
            Create_Airfoil()
            Velocity_Draw()
			' Saving after `Create_Airfoil` makes this set the restore point even if the rebuild
			' reports an error.
			Save_Parameters()

		End Sub

        ''' <summary>
        ''' Writes the snapshot back into the current airfoil and rebuilds the bars, the airfoil and
        ''' the velocity plot from it.
        ''' </summary>
        Public Sub Restore_Parameters()
            Dim I As Integer
            
            On Error GoTo ErrorHandler

            End_V(Airfoil) = Save_End_V
            End_Slope_Top(Airfoil) = Save_End_Slope_Top
            Top_Pressure_Recovery(Airfoil) = Save_Top_Pressure_Recovery
            Top_Pressure_Recovery_Slope(Airfoil) = Save_Top_Pressure_Recovery_Slope
            End_Slope_Bottom(Airfoil) = Save_End_Slope_Bottom
            Bottom_Pressure_Recovery(Airfoil) = Save_Bottom_Pressure_Recovery
            Bottom_Pressure_Recovery_Slope(Airfoil) = Save_Bottom_Pressure_Recovery_Slope
            Alpha_Zero(Airfoil) = Save_Alpha_Zero
            For I = 1 To 12
                Slope(I, Airfoil) = Save_Slope(I)
                Theta_Slope(I, Airfoil) = Save_Theta_Slope(I)
            Next

            Update_Bars()
            ' The error flag is cleared before `Create_Airfoil` so that a flag left by the failed
            ' attempt does not carry into the rebuild.
            frmCreateErrorFlag = False
            Create_Airfoil()
            Velocity_Draw()

            Exit Sub
ErrorHandler:
            MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.Restore_Parameters subroutine." & vbCrLf & "Please report all errors to support@vendor.example")

        End Sub


        ''' <summary>
        ''' Mirrors the side selected in the menu onto the other side, giving opposite slopes,
        ''' recovery slopes and end slopes, and paired indices. Only the plot is redrawn; the
        ''' airfoil is not regenerated here.
        ''' </summary>
        Public Sub Symmetric_Option_Selected()
			Dim I As Integer
			Dim J As Integer

			On Error GoTo ErrorHandler
			' Setting `Alpha_Zero` below 1e-6 lets the file-open check treat the result as
			' symmetric.
			Alpha_Zero(Airfoil) = 1.0E-07
			If mnuUpper.Checked Then
				J = 12
				I = 1
				Do 
					Slope(J, Airfoil) = -Slope(I, Airfoil)
					' An index maps to `Foil_Data_Count` − index + 1; with a count of 183, index
					' 32 becomes 152, mirroring about the middle point.
					Theta_Slope(J, Airfoil) = Foil_Data_Count(Airfoil) - Theta_Slope(I, Airfoil) + 1
					J = J - 1
					I = I + 1
				Loop Until I > 6
                Bottom_Pressure_Recovery(Airfoil) = Top_Pressure_Recovery(Airfoil)
                Bottom_Pressure_Recovery_Slope(Airfoil) = -Top_Pressure_Recovery_Slope(Airfoil)
                End_Slope_Bottom(Airfoil) = -End_Slope_Top(Airfoil)
			Else
				' The bottom side is the source here: entries 7 to 12 are mirrored into entries 6
				' down to 1.
				J = 6
				I = 7
				Do 
					Slope(J, Airfoil) = -Slope(I, Airfoil)
					Theta_Slope(J, Airfoil) = Foil_Data_Count(Airfoil) - Theta_Slope(I, Airfoil) + 1
					J = J - 1
					I = I + 1
				Loop Until I > 12
                Top_Pressure_Recovery(Airfoil) = Bottom_Pressure_Recovery(Airfoil)
                Top_Pressure_Recovery_Slope(Airfoil) = -Bottom_Pressure_Recovery_Slope(Airfoil)
                End_Slope_Top(Airfoil) = -End_Slope_Bottom(Airfoil)
			End If
			Velocity_Draw()

			Exit Sub
ErrorHandler: 
            SaveAllCreationParametersOnError("Symmetric_Option_Selected")

		End Sub
		
		
		Public Function P_Function(ByRef I As Integer) As Double
            Dim Temp As Double
            Dim Temp1 As Double

            On Error GoTo ErrorHandler
            frmCreateErrorFlag = False
            If V(I) < 0 Then GoTo ErrorHandler
            Temp = Abs(Cos(Circle_Theta(I) / 2 - Alpha_Zero(Airfoil)))
            ' Where the cosine vanishes or the velocity is zero, the ratio is taken as 0/0. The
            ' velocity slope, estimated one-sidedly, is used over the sine term instead.
            If (Temp < 1.0E-8) Or (V(I) = 0) Then
                Temp1 = (-25 * V(I) + 48 * V(I - 1) - 36 * V(I - 2) + 16 * V(I - 3) - 3 * V(I - 4)) / (12 * dTheta)
                Temp = Abs(Sin(Alpha_Zero(Airfoil) - Circle_Theta(I) / 2))
                P_Function = -Log(Abs(Temp1) / Temp)
            Else
                P_Function = -Log(V(I) / (2 * Temp))
            End If
            Exit Function
ErrorHandler: 
            frmCreateErrorFlag = True

        End Function

        ''' <summary>
        ''' Trapezoidal integral of `P(1..N)` with step `dTheta`, ignoring `P(0)`. For example, with
        ''' N = 3, P = 1, 2, 3 and dTheta = 0.1: (1 + 3)·0.05 + 2·0.1 = 0.4.
        ''' </summary>
        Public Function Equation_13(ByVal ParamArray P() As Double) As Double
            Dim I As Integer
            ' This is equation 13.

            On Error GoTo ErrorHandler
            Equation_13 = (P(1) + P(Foil_Data_Count(Airfoil))) * dTheta / 2.0#
            For I = 2 To Foil_Data_Count(Airfoil) - 1
                Equation_13 = Equation_13 + P(I) * dTheta
            Next 

            Exit Function
ErrorHandler: 
            SaveAllCreationParametersOnError("Equation_13")

        End Function

        
		''' <summary>
		''' Returns π minus the trapezoidal integral of P·cos θ over the same points and step as
		''' `Equation_13`.
		''' </summary>
		Public Function Equation_14(ByVal ParamArray P() As Double) As Double
            Dim I As Integer
			' This is equation 14.
			
			On Error GoTo ErrorHandler
            Equation_14 = (P(1) * Cos(Circle_Theta(1)) + P(Foil_Data_Count(Airfoil)) * Cos(Circle_Theta(Foil_Data_Count(Airfoil)))) * dTheta / 2.0#
            For I = 2 To Foil_Data_Count(Airfoil) - 1
                Equation_14 = Equation_14 + P(I) * Cos(Circle_Theta(I)) * dTheta
            Next 
            Equation_14 = Pi - Equation_14
			
			Exit Function
ErrorHandler: 
            SaveAllCreationParametersOnError("Equation_14")

		End Function

		''' <summary>
		''' Trapezoidal integral of P·sin θ over the same points and step as `Equation_13`.
		''' </summary>
		Public Function Equation_15(ByVal ParamArray P() As Double) As Double
            Dim I As Integer
            ' This is equation 15.

            On Error GoTo ErrorHandler
            Equation_15 = (P(1) * Sin(Circle_Theta(1)) + P(Foil_Data_Count(Airfoil)) * Sin(Circle_Theta(Foil_Data_Count(Airfoil)))) * dTheta / 2.0#
            For I = 2 To Foil_Data_Count(Airfoil) - 1
                Equation_15 = Equation_15 + P(I) * Sin(Circle_Theta(I)) * dTheta
            Next 

            Exit Function
ErrorHandler: 
            SaveAllCreationParametersOnError("Equation_15")
		End Function

		
		''' <summary>
		''' Drives `Equation_13` to zero by adjusting the recovery value of the side checked in the
		''' menu. It uses the secant method, with at most 19 refinement passes after a first guess.
		''' </summary>
		Public Sub Converge_Equation13()
            Dim I As Integer
            Dim Integration_Counter As Integer
            Dim Error_Temp As Double, Test_Error As Double
            Dim Recovery_Temp As Double, Recovery_Temp_Store As Double
            Dim Delta_Recovery As Double, Delta_Error As Double, Adjustment As Double

            Integration_Counter = 1
            On Error GoTo ErrorHandler

            ' `P` is rebuilt from a fresh velocity profile. A flagged point aborts the run into
            ' `CreateErrorRestore`.
            Velocity_Profile()

            For I = 1 To Foil_Data_Count(Airfoil)
                P(I) = P_Function(I)
                If frmCreateErrorFlag Then GoTo ErrorHandler
            Next

            Error_Temp = Equation_13(P)

            ' The first guess adds the current error to the recovery value. For example, with f(x)
            ' = x − 1 starting at 1.3, the error is 0.3 and the guess is 1.6.
            If mnuUpper.Checked Then
                Recovery_Temp_Store = Top_Pressure_Recovery(Airfoil)
                Top_Pressure_Recovery(Airfoil) = Top_Pressure_Recovery(Airfoil) + Error_Temp
                Recovery_Temp = Top_Pressure_Recovery(Airfoil)
            Else
                Recovery_Temp_Store = Bottom_Pressure_Recovery(Airfoil)
                Bottom_Pressure_Recovery(Airfoil) = Bottom_Pressure_Recovery(Airfoil) + Error_Temp
                Recovery_Temp = Bottom_Pressure_Recovery(Airfoil)
            End If

            Do While Abs(Error_Temp) > 1.0E-12 And Integration_Counter < 20
                Velocity_Profile()

                For I = 1 To Foil_Data_Count(Airfoil)
                    P(I) = P_Function(I)
                    If frmCreateErrorFlag Then GoTo ErrorHandler
                Next

                Test_Error = Equation_13(P)
                Delta_Error = Test_Error - Error_Temp
                If Abs(Delta_Error) > 1.0E-20 Then
                    ' The secant step goes through the previous and current points. Continuing the
                    ' example: f(1.6) = 0.6, the slope factor is 0.3/0.3 = 1, and the new value is
                    ' 1.3 − 1·0.3 = 1.0. When the error barely changes, the value is kept, to
                    ' avoid dividing by nearly zero.
                    Adjustment = (Recovery_Temp - Recovery_Temp_Store) / Delta_Error
                    If mnuUpper.Checked Then
                        Top_Pressure_Recovery(Airfoil) = Recovery_Temp_Store - Adjustment * Error_Temp
                    Else
                        Bottom_Pressure_Recovery(Airfoil) = Recovery_Temp_Store - Adjustment * Error_Temp
                    End If
                End If

                ' The pair of points shifts forward: the current value and error become the
                ' previous ones for the next secant step.
                Recovery_Temp_Store = Recovery_Temp
                Error_Temp = Test_Error

                If mnuUpper.Checked Then
                    Recovery_Temp = Top_Pressure_Recovery(Airfoil)
                Else
                    Recovery_Temp = Bottom_Pressure_Recovery(Airfoil)
                End If

                Integration_Counter = Integration_Counter + 1
            Loop

            Exit Sub
' Any runtime error or invalid velocity ends in the restore prompt rather than leaving a partly
' converged recovery value unnoticed.
ErrorHandler:
            CreateErrorRestore()
        End Sub
		
#End Region

		
	End Class
