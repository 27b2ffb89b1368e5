' Menu and option-button handlers on the main form open modal dialogs for loading, creating,
' editing, smoothing or flapping airfoil coordinates, or for setting the angle-of-attack range,
' and then decide whether to rerun the analysis or only redraw. Dialogs report back through shared
' flags. ErrorFlag makes a handler zero the current airfoil's coordinate count. Recalculation_Flag
' leads most editing handlers to reset the flap and modification parameters and call
' Airfoil_Calculation_Option; otherwise Display only redraws. Smoothing spans several handlers:
' mnuSmooth_Click backs up the coordinates and turns six option buttons into a panel, and each
' button's Click handler moves to the next state until Cancel restores the backup or OK keeps the
' result.
Option Strict Off
Option Explicit On

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

''' <summary>
''' Opens the angle-of-attack dialog, then repositions the Alpha_Adjust_Bar scroll bar and reruns
''' whichever calculation mode is checked, but only if the dialog set Recalculation_Flag.
''' </summary>
Public Sub mnuAlpha_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAlpha.Click
        Dim N As Integer
        Dim Index_Airfoil As Integer
        Dim Min_Angle_Index As Integer
        Dim Max_Angle_Index As Integer
        Dim Min_Angle As Double
        Dim Max_Angle As Double

        On Error GoTo ERROR_HANDLER
        ' With no coordinates loaded there are no angles to edit, so the handler returns without a
        ' message.
        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        frmAngleOfAttackAdjustment.Top = Me.Top + 20
        frmAngleOfAttackAdjustment.Left = Me.Left + 20
        frmAngleOfAttackAdjustment.Height = Me.Height - 60
        ' Gives the dialog a letter-page aspect ratio; a form height of 1100 gives a width of 850.
        frmAngleOfAttackAdjustment.Width = 8.5 * Me.Height / 11
        ' Constant-lift and wing modes derive their angle range from every airfoil, so the range
        ' and reset controls are locked.
        If mnuConstantLift.Checked = True Or mnuWing.Checked = True Then
            frmAngleOfAttackAdjustment.Min_Select.Enabled = False
            frmAngleOfAttackAdjustment.Max_Select.Enabled = False
            frmAngleOfAttackAdjustment.Angle_Change_Bar.Enabled = False
            frmAngleOfAttackAdjustment.Reset_All.Enabled = False
        Else
            frmAngleOfAttackAdjustment.Min_Select.Enabled = True
            frmAngleOfAttackAdjustment.Max_Select.Enabled = True
            frmAngleOfAttackAdjustment.Angle_Change_Bar.Enabled = True
            frmAngleOfAttackAdjustment.Reset_All.Enabled = True
        End If
        New_Num_Alpha = Num_Alpha
        If mnuConstantLift.Checked = True Or mnuWing.Checked = True Then
            ' Starts at 20 degrees and searches for the smallest first angle across airfoils. If
            ' no airfoil is below the start, Min_Angle_Index keeps its default of 0.
            Min_Angle = 20 * Degree
            For Index_Airfoil = 0 To Num_Airfoil - 1
                If Min_Angle > Alpha(0, Index_Airfoil) Then
                    Min_Angle = Alpha(0, Index_Airfoil)
                    Min_Angle_Index = Index_Airfoil
                End If
            Next Index_Airfoil
            ' Searches the same way for the largest last angle, starting at -20 degrees.
            Max_Angle = -20 * Degree
            For Index_Airfoil = 0 To Num_Airfoil - 1
                If Max_Angle < Alpha(Num_Alpha, Index_Airfoil) Then
                    Max_Angle = Alpha(Num_Alpha, Index_Airfoil)
                    Max_Angle_Index = Index_Airfoil
                End If
            Next Index_Airfoil
            ' Builds Num_Alpha equal steps in degrees from the lowest first angle to the highest
            ' last angle. For example, -4 and 12 degrees with Num_Alpha 8 give a step of 2, so the
            ' values are -4, -2, …, 12.
            Angle(0) = Alpha(0, Min_Angle_Index) / Degree
            For N = 1 To Num_Alpha
                Angle(N) = Angle(N - 1) + (Alpha(Num_Alpha, Max_Angle_Index) - Alpha(0, Min_Angle_Index)) / Degree / Num_Alpha
            Next N
        Else
            ' In the other modes the table is the first airfoil's own angles, converted to
            ' degrees.
            For N = 0 To Num_Alpha
                Angle(N) = Alpha(N, 0) / Degree
            Next N
        End If
        frmAngleOfAttackAdjustment.Angle_Display.Text = FormatNumber(Angle(0), 2)
        ' The bar is in hundredths of a degree with 800 marking zero, so -4.00 degrees maps to
        ' 400.
        frmAngleOfAttackAdjustment.Angle_Change_Bar.Value = 800 + (100 * Angle(0))
        ' Indices run from 0 to Num_Alpha, so the number of angles shown is one more than
        ' Num_Alpha.
        frmAngleOfAttackAdjustment.Num_Alpha_Display.Text = FormatNumber(Num_Alpha + 1, 0)
        frmAngleOfAttackAdjustment.Number_Change_Bar.Value = Num_Alpha
        ' Cleared so that only the dialog can request a recalculation.
        Recalculation_Flag = False
        mnuAlpha.Checked = True
        frmAngleOfAttackAdjustment.ShowDialog()
		Me.Refresh()

		' Rescale_Flag is held True only while the bar's range and position are rewritten.
		Rescale_Flag = True
		' A WinForms scroll bar can be dragged only up to Maximum - LargeChange + 1, so
		' LargeChange - 1 is added to make the full span reachable. A 16-degree span gives 1600 +
		' LargeChange - 1.
		Alpha_Adjust_Bar.Maximum = CInt((Alpha(Num_Alpha, 0) - Alpha(0, 0)) * 100 / Degree + Alpha_Adjust_Bar.LargeChange - 1)
		' The position is the distance, in hundredths of a degree, down from the last angle to
		' A_O_A, so the top of the bar is the largest angle. With a last angle of 12 and A_O_A of
		' 4 degrees, the value is 800.
		Alpha_Adjust_Bar.Value = Str(100 * Alpha(Num_Alpha, 0) / Degree - A_O_A * 100 / Degree)
		Rescale_Flag = False

		If Recalculation_Flag Then
			' When no calculation mode is checked, Reynolds-number mode is chosen by default.
			If mnuReynoldsNumber.Checked = False And mnuConstantLift.Checked = False And mnuWing.Checked = False Then
				mnuReynoldsNumber.Checked = True
			End If
			If mnuReynoldsNumber.Checked = True Then
				' After Initialize, every angle copies the first angle's Reynolds number. Each
				' free-stream speed is then Re·Viscosity/(Rho·Chord), so the whole sweep runs at
				' one Reynolds number.
				Initialize()
				For N = 1 To Num_Alpha
					Reynolds(N, Airfoil) = Reynolds(N - 1, Airfoil)
					Free_Stream(N, Airfoil) = Reynolds(N, Airfoil) * Viscosity / (Rho * Chord(Airfoil))
				Next N
				' Recalculate_All_Flag is True only for the duration of this Calculate call.
				Recalculate_All_Flag = True
				Calculate()
				Recalculate_All_Flag = False
				Max_Display()
				Display()
				Recalculation_Flag = False
			Else
				' The constant-lift dialog is shown and lift is recomputed for each airfoil, which
				' can change the angles, so the bar is rescaled before drawing.
				If mnuConstantLift.Checked Then
					frmConstantLift.ShowDialog()
					Me.Refresh()
					For Index_Airfoil = 0 To Num_Airfoil - 1
						Calculate_Constant_Lift(Index_Airfoil)
					Next Index_Airfoil
					Rescale_Alpha_Adjust_Bar()
					Max_Display()
					Display()
					Recalculation_Flag = False
				Else
					' Wing mode recomputes with one call for all airfoils rather than one call per
					' airfoil.
					If mnuWing.Checked Then
						frmWing.ShowDialog()
						Me.Refresh()
						Calculate_Wing_Lift()
						Rescale_Alpha_Adjust_Bar()
						Max_Display()
						Display()
						Recalculation_Flag = False
					Else
						Display()
					End If
				End If
			End If
		Else
			Display()
		End If
		Exit Sub
ERROR_HANDLER: 
		' Any runtime error in the handler ends here, and the user sees the numeric error code.
		MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuAlpha_Click subroutine." & vbCrLf & "Please report all errors to support@software.example")
    End Sub

	''' <summary>
	''' Runs the coordinate-spacing dialog and then recalculates, redraws or discards the airfoil
	''' depending on the flags the dialog leaves.
	''' </summary>
	Public Sub mnuCoordinateSpacing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCoordinateSpacing.Click

        On Error GoTo ERROR_HANDLER
        If Foil_Data_Count(Airfoil) = 0 Then
            MsgBox("No airfoil data is available to modify.")
            Exit Sub
        End If
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmCoordinateSpacing.ShowDialog()
        Me.Refresh()
        If ErrorFlag Then
            ' A failure inside the dialog discards the airfoil by zeroing its point count rather
            ' than keeping partial data.
            Foil_Data_Count(Airfoil) = 0
            ErrorFlag = False
        Else
            If Recalculation_Flag Then
                Reset_Flap_Parameters()
                Reset_Modification_Parameters()
                Airfoil_Calculation_Option()
            Else
                Display()
            End If
        End If
        Exit Sub
ERROR_HANDLER: 
		MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuCoordinateSpacing_Click subroutine." & vbCrLf & "Please report all errors to support@software.example")
	End Sub

	''' <summary>
	''' Enters smoothing mode. It backs up the coordinates for Cancel, forces the velocity graph and
	''' locks the graph menu, then relabels the option buttons as the smoothing controls.
	''' </summary>
	Public Sub mnuSmooth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSmooth.Click
		Dim Index As Integer
		Dim N As Integer
		On Error GoTo ERROR_HANDLER

        If Foil_Data_Count(Airfoil) = 0 Then
            MsgBox("No airfoil data is available to modify.")
            Exit Sub
        End If
        Me.Refresh()
        ' mnuSmoothSelected is read by the help handlers to choose the smoothing help pages.
        mnuSmoothSelected = True
        ' Keeps the user's point-display setting so that Cancel and OK can restore it after points
        ' are forced on.
        ShowPoints = mnuShowAirfoilPoints.Checked
        mnuShowAirfoilPoints.Checked = True
        mnuGraphBoundary.Checked = False
        mnuGraphPressure.Checked = False
        mnuGraphPressure2.Checked = False
        mnuGraphVelocity.Checked = True
        mnuGraphGamma.Checked = False
        mnuGraphBoundary.Enabled = False
        mnuGraphPressure.Enabled = False
        mnuGraphPressure2.Enabled = False
        mnuGraphVelocity.Enabled = False
        mnuGraphGamma.Enabled = False
        OptionButton0.Visible = True
        OptionButton1.Visible = True
        OptionButton2.Visible = True
        OptionButton3.Visible = True
        OptionButton4.Visible = True
        OptionButton5.Visible = True
        OptionButton0.Text = "Smooth"
        OptionButton1.Text = "Undo"
        OptionButton2.Text = "Accept"
        OptionButton3.Text = ""
        OptionButton4.Text = "Cancel"
        OptionButton5.Text = "OK"
        ' No range is selected yet, so only Cancel can be pressed; OptionButton3 has an empty
        ' label and stays disabled throughout.
        OptionButton0.Enabled = False
        OptionButton1.Enabled = False
        OptionButton2.Enabled = False
        OptionButton3.Enabled = False
        OptionButton4.Enabled = True
        OptionButton5.Enabled = False
        ' This backup and the count are what Cancel copies back; Undo uses a separate buffer.
        Foil_Data_Count_Save = Foil_Data_Count(Airfoil)
        For Index = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X_Save(Index) = Air_Foil_Data_X(Index, Airfoil)
            Air_Foil_Data_Y_Save(Index) = Air_Foil_Data_Y(Index, Airfoil)
            SmoothSelected(Index) = False
        Next Index
        ' Zero for both ends means no range of points is selected.
        SmoothFirst = 0
        SmoothLast = 0
        For N = 1 To Foil_Data_Count(Airfoil)
            SmoothSelected(N) = False
        Next N
		Display()
		' Sets the drawing scale to 95 percent of the picture width, centered horizontally. A
		' width of 800 gives a scale of 760 and a center of 400, and Center_Y_Velocity is used as
		' a fraction of the height.
		Scale_Factor = CInt(0.95 * Big_Picture.Width)
		Center_X = CInt(Big_Picture.Width / 2)
		Center_Y = CInt(Big_Picture.Height * Center_Y_Velocity)
        Calculate_Smooth()
		Display()
        Exit Sub
ERROR_HANDLER: 
		mnuSmoothSelected = False
		MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuSmooth_Click subroutine." & vbCrLf & "Please report all errors to support@software.example")
	End Sub

	''' <summary>
	''' Smooth button: applies Smooth, then allows Undo and Accept and disables Smooth until Undo is
	''' pressed.
	''' </summary>
	Private Sub OptionButton0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionButton0.Click
		Dim N As Integer
		On Error GoTo ERROR_HANDLER
		Smooth()
		OptionButton0.Enabled = False
		OptionButton1.Enabled = True
		OptionButton2.Enabled = True
		OptionButton3.Enabled = False
		OptionButton4.Enabled = True
		Display()
		' Redraws the highlighted points inside the selected range on top of the fresh display.
		For N = SmoothFirst To SmoothLast
			If SmoothSelected(N) Then
				CoordinateDraw(N)
			End If
		Next N
		SelectedLineDraw()
		Exit Sub
ERROR_HANDLER: 
		' Errors are passed to SaveAllParametersOnError with a tag naming the button.
		SaveAllParametersOnError("Smooth")
	End Sub

	''' <summary>
	''' Undo button: copies Save_X_Data and Save_Y_Data back over the current coordinates and
	''' recomputes the smoothing view.
	''' </summary>
	Private Sub OptionButton1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionButton1.Click
		Dim N As Integer
		On Error GoTo ERROR_HANDLER
		For N = 1 To Foil_Data_Count(Airfoil)
			Air_Foil_Data_X(N, Airfoil) = Save_X_Data(N)
			Air_Foil_Data_Y(N, Airfoil) = Save_Y_Data(N)
		Next N
		Calculate_Smooth()
		' If Calculate_Smooth raised ErrorFlag, the airfoil is discarded and the buttons are left
		' unchanged.
		If ErrorFlag Then
			Foil_Data_Count(Airfoil) = 0
			ErrorFlag = False
			Exit Sub
		Else
			Display()
			For N = SmoothFirst To SmoothLast
				If SmoothSelected(N) Then
					CoordinateDraw(N)
				End If
			Next N
			SelectedLineDraw()
			' Returns to the state before Smooth was pressed: only Smooth and Cancel are
			' available.
			OptionButton0.Enabled = True
			OptionButton1.Enabled = False
			OptionButton2.Enabled = False
			OptionButton3.Enabled = False
			OptionButton4.Enabled = True
			Exit Sub
		End If
ERROR_HANDLER: 
		SaveAllParametersOnError("SmoothUndo")
	End Sub

	''' <summary>
	''' Accept button: marks the data for recalculation, clears the selection and enables OK. Smooth
	''' stays disabled, so a new pass needs Undo first.
	''' </summary>
	Private Sub OptionButton2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionButton2.Click
		Dim N As Integer
		On Error GoTo ERROR_HANDLER
		Recalculation_Flag = True
		For N = 1 To Foil_Data_Count(Airfoil)
			SmoothSelected(N) = False
		Next N
		SmoothFirst = 0
		SmoothLast = 0
		For N = 1 To Foil_Data_Count(Airfoil)
			SmoothSelected(N) = False
		Next N
		Display()
		OptionButton0.Enabled = False
		OptionButton1.Enabled = False
		OptionButton2.Enabled = False
		OptionButton3.Enabled = False
		OptionButton4.Enabled = True
		OptionButton5.Enabled = True
		Exit Sub
ERROR_HANDLER: 
		SaveAllParametersOnError("SmoothAccept")
	End Sub

	''' <summary>
	''' Cancel button: ends smoothing mode, restores the graph menu and point setting, copies the
	''' backup taken at entry back, and reruns the calculation.
	''' </summary>
	Private Sub OptionButton4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionButton4.Click
		Dim N As Integer
		On Error GoTo ERROR_HANDLER
		mnuSmoothSelected = False
		mnuGraphBoundary.Enabled = True
		mnuGraphPressure.Enabled = True
		mnuGraphPressure2.Enabled = True
		mnuGraphVelocity.Enabled = True
		mnuGraphGamma.Enabled = True
		mnuGraphBoundary.Checked = False
		mnuGraphPressure.Checked = False
		mnuGraphPressure2.Checked = False
		mnuGraphVelocity.Checked = True
		mnuGraphGamma.Checked = False
		OptionButton0.Visible = False
		OptionButton1.Visible = False
		OptionButton2.Visible = False
		OptionButton3.Visible = False
		OptionButton4.Visible = False
		OptionButton5.Visible = False
		SmoothFirst = 0
		SmoothLast = 0
		For N = 1 To Foil_Data_Count(Airfoil)
			SmoothSelected(N) = False
		Next N
		' Display runs before the backup is copied back; the restored coordinates are shown by
		' Airfoil_Calculation_Option afterwards.
		Display()
		' The count is restored along with the points, so the backup's length decides how many
		' entries are copied.
		Foil_Data_Count(Airfoil) = Foil_Data_Count_Save
		For N = 1 To Foil_Data_Count(Airfoil)
			Air_Foil_Data_X(N, Airfoil) = Air_Foil_Data_X_Save(N)
			Air_Foil_Data_Y(N, Airfoil) = Air_Foil_Data_Y_Save(N)
		Next N
		mnuShowAirfoilPoints.Checked = ShowPoints
		Reset_Flap_Parameters()
		Reset_Modification_Parameters()
		Airfoil_Calculation_Option()
		Exit Sub
ERROR_HANDLER: 
		SaveAllParametersOnError("SmoothCancel")
	End Sub

	''' <summary>
	''' OK button: ends smoothing mode the same way as Cancel but keeps the current coordinates and
	''' sets Recalculation_Flag before recalculating.
	''' </summary>
	Private Sub OptionButton5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionButton5.Click
		On Error GoTo ERROR_HANDLER
		Recalculation_Flag = True
		mnuSmoothSelected = False
		mnuGraphBoundary.Enabled = True
		mnuGraphPressure.Enabled = True
		mnuGraphPressure2.Enabled = True
		mnuGraphVelocity.Enabled = True
        mnuGraphGamma.Enabled = True
		mnuGraphBoundary.Checked = False
		mnuGraphPressure.Checked = False
		mnuGraphPressure2.Checked = False
		mnuGraphVelocity.Checked = True
		mnuGraphGamma.Checked = False
		OptionButton0.Visible = False
		OptionButton1.Visible = False
		OptionButton2.Visible = False
		OptionButton3.Visible = False
		OptionButton4.Visible = False
		OptionButton5.Visible = False
		mnuShowAirfoilPoints.Checked = ShowPoints
		Reset_Flap_Parameters()
		Reset_Modification_Parameters()
		Airfoil_Calculation_Option()
		Exit Sub
ERROR_HANDLER: 
		SaveAllParametersOnError("SmoothOK")
	End Sub

	''' <summary>
	''' Runs the creation dialog without an error handler. Afterwards it discards, skips,
	''' recalculates or redraws according to ErrorFlag, the point count and Recalculation_Flag.
	''' </summary>
	Public Sub mnuCreate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCreate.Click
		Me.Refresh()
		frmCreate.ShowDialog()
		Me.Refresh()
		If ErrorFlag Then
			Foil_Data_Count(Airfoil) = 0
			ErrorFlag = False
			Exit Sub
		End If
		' The dialog may close with no airfoil created, and in that case there is nothing to draw.
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		If Recalculation_Flag Then
			Reset_Flap_Parameters()
			Reset_Modification_Parameters()
			Airfoil_Calculation_Option()
		Else
			Display()
		End If
	End Sub

    ''' <summary>
    ''' Opens frmInput for editing only when coordinates exist. The menu item stays checked only
    ''' while the dialog is open, the same way the DXF and XYZ open handlers mark their own items.
    ''' </summary>
    Private Sub mnuEditCoordinateData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCoordinateData.Click
        If Foil_Data_Count(Airfoil) = 0 Then
            Big_Picture.Refresh()
            Exit Sub
        End If
        mnuEditCoordinateData.Checked = True
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmInput.ShowDialog()
        Me.Refresh()
        mnuEditCoordinateData.Checked = False
        If ErrorFlag Then
            Foil_Data_Count(Airfoil) = 0
            ErrorFlag = False
            Exit Sub
        End If
        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
        If Recalculation_Flag Then
            Reset_Flap_Parameters()
            Reset_Modification_Parameters()
            Airfoil_Calculation_Option()
        Else
            Display()
        End If
    End Sub

	''' <summary>
	''' Plain file open leaves all three import menu items unchecked while frmInput runs.
	''' </summary>
	Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
		If Foil_Data_Count(Airfoil) = 0 Then
			Big_Picture.Image = My.Computer.Clipboard.GetImage
			Me.Refresh()
		End If
		frmInput.ShowDialog()
		Me.Refresh()
		If ErrorFlag Then
			Foil_Data_Count(Airfoil) = 0
			ErrorFlag = False
			Exit Sub
		End If
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		If Recalculation_Flag Then
			Reset_Flap_Parameters()
			Reset_Modification_Parameters()
			Airfoil_Calculation_Option()
		Else
			Display()
		End If
	End Sub

	''' <summary>
	''' Same flow as mnuFileOpen_Click, but mnuFileOpenDXF stays checked only while the dialog is
	''' open.
	''' </summary>
	Public Sub mnuFileOpenDXF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpenDXF.Click
		If Foil_Data_Count(Airfoil) = 0 Then
			Big_Picture.Image = My.Computer.Clipboard.GetImage
			Me.Refresh()
		End If
		mnuFileOpenDXF.Checked = True
		frmInput.ShowDialog()
		Me.Refresh()
		mnuFileOpenDXF.Checked = False
		If ErrorFlag Then
			Foil_Data_Count(Airfoil) = 0
			ErrorFlag = False
			Exit Sub
		End If
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		If Recalculation_Flag Then
			Reset_Flap_Parameters()
			Reset_Modification_Parameters()
			Airfoil_Calculation_Option()
		Else
			Display()
		End If
	End Sub

	''' <summary>
	''' Same flow as mnuFileOpen_Click, but mnuFileOpenXYZ stays checked only while the dialog is
	''' open.
	''' </summary>
	Public Sub mnuFileOpenXYZ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpenXYZ.Click
		If Foil_Data_Count(Airfoil) = 0 Then
			Big_Picture.Image = My.Computer.Clipboard.GetImage
			Me.Refresh()
		End If
		mnuFileOpenXYZ.Checked = True
		frmInput.ShowDialog()
		Me.Refresh()
		mnuFileOpenXYZ.Checked = False
		If ErrorFlag Then
			Foil_Data_Count(Airfoil) = 0
			ErrorFlag = False
			Exit Sub
		End If
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		If Recalculation_Flag Then
			Reset_Flap_Parameters()
			Reset_Modification_Parameters()
			Airfoil_Calculation_Option()
		Else
			Display()
		End If
	End Sub

	''' <summary>
	''' Opens the list-style help page that matches the current view. The tests run in priority
	''' order: no data, smoothing, velocity, either pressure graph, boundary layer, and the vortex
	''' page as the fallback.
	''' </summary>
	Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        On Error GoTo ERROR_HANDLER
        ' Under Option Strict Off, any nonzero count counts as True.
        If Foil_Data_Count(Airfoil) Then
            Big_Picture.Image = My.Computer.Clipboard.GetImage
        End If
        If Foil_Data_Count(Airfoil) = 0 Then
            ' ShellExecute with a Nothing verb opens the page with its default program, resolved
            ' inside the Help folder under Current_Directory.
            ShellExecute(0, Nothing, "Help.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        ElseIf mnuSmoothSelected Then
            ShellExecute(0, Nothing, "HelpSmoothList.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        ElseIf mnuGraphVelocity.Checked Then
            ShellExecute(0, Nothing, "HelpSurfaceVelocityList.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        ElseIf mnuGraphPressure.Checked Or mnuGraphPressure2.Checked Then
            ShellExecute(0, Nothing, "HelpPressureCoefficientList.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        ElseIf mnuGraphBoundary.Checked Then
            ShellExecute(0, Nothing, "HelpBLThicknessList.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        Else
            ShellExecute(0, Nothing, "HelpVortexList.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        End If
        Exit Sub
ERROR_HANDLER:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuHelp_Click subroutine." + vbCrLf + "Please report all errors to support@software.example")
    End Sub

    ''' <summary>
    ''' Same selection as mnuHelp_Click with the non-list pages, and no separate page when no data
    ''' is loaded.
    ''' </summary>
    Public Sub mnuDisplayHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisplayHelp.Click
        On Error GoTo ERROR_HANDLER
        If Foil_Data_Count(Airfoil) Then
            Big_Picture.Image = My.Computer.Clipboard.GetImage
        End If
        If mnuSmoothSelected Then
            ShellExecute(0, Nothing, "HelpSmooth.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        ElseIf mnuGraphVelocity.Checked Then
            ShellExecute(0, Nothing, "HelpSurfaceVelocity.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        ElseIf mnuGraphPressure.Checked Or mnuGraphPressure2.Checked Then
            ShellExecute(0, Nothing, "HelpPressureCoefficient.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        ElseIf mnuGraphBoundary.Checked Then
            ShellExecute(0, Nothing, "HelpBLThickness.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        Else
            ShellExecute(0, Nothing, "HelpVortex.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)
        End If
        Exit Sub
ERROR_HANDLER:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuDisplayHelp_Click subroutine." + vbCrLf + "Please report all errors to support@software.example")
    End Sub

    ''' <summary>
    ''' Runs the mean-line dialog. When recalculating, only the flap parameters are reset before the
    ''' calculation, and the data file name is then rebuilt from the header.
    ''' </summary>
    Public Sub mnuMeanLineModify_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMeanLineModify.Click
        On Error GoTo ERROR_HANDLER
        If Foil_Data_Count(Airfoil) = 0 Then
            MsgBox("No airfoil data is available to modify.")
            Exit Sub
        End If
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmMeanLineMod.ShowDialog()
        Me.Refresh()
        If ErrorFlag Then
            Foil_Data_Count(Airfoil) = 0
            ErrorFlag = False
            Exit Sub
        End If
        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
        If Recalculation_Flag Then
            Reset_Flap_Parameters()
            Airfoil_Calculation_Option()

            ' The data file name becomes the airfoil's header plus the .dat extension, and is set
            ' only after recalculating.
            Data_File(Airfoil) = Header(Airfoil) & ".dat"

        Else
            Display()
        End If
        Exit Sub
ERROR_HANDLER:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuMeanLineModify_Click subroutine." + vbCrLf + "Please report all errors to support@software.example")
    End Sub

    ''' <summary>
    ''' Runs the flap dialog after checking the point limit, then converts the hinge and break-point
    ''' positions before recalculating.
    ''' </summary>
    Public Sub mnuFlap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFlap.Click
        Dim Index As Integer
        On Error GoTo ERROR_HANDLER
        If Foil_Data_Count(Airfoil) = 0 Then
            MsgBox("No airfoil data is available to modify.")
            Exit Sub
        End If
        ' More than 150 points blocks a new control surface; an airfoil whose Flap_Creation_Flag
        ' is already set skips this limit.
        If (Foil_Data_Count(Airfoil) > 150) And (Flap_Creation_Flag(Airfoil) = False) Then
            MsgBox("It will not be possible to create a control surface." _
                   & vbCrLf _
                   & "There are too many data points to allow the operation." _
                   & vbCrLf _
                   & "The maximum number of coordinate points allowed is 150." _
                   )
            Exit Sub
        End If
        Index = Foil_Data_Count(Airfoil)
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmFlap.ShowDialog()
        Me.Refresh()
        If ErrorFlag Then
            Foil_Data_Count(Airfoil) = 0
            ErrorFlag = False
            Exit Sub
        End If
        If Recalculation_Flag Then
            ' Dividing by chord and adding 0.5 maps x = -Chord/2 to 0 and x = +Chord/2 to 1. With
            ' a chord of 2, a Hinge_X of 0.5 becomes 0.75. Hinge_Y is only divided by chord.
            Hinge_X(Airfoil) = Hinge_X(Airfoil) / Chord(Airfoil) + 0.5
            BreakPoint_X(Airfoil) = BreakPoint_X(Airfoil) / Chord(Airfoil) + 0.5
            Hinge_Y(Airfoil) = Hinge_Y(Airfoil) / Chord(Airfoil)
            ' Only the modification parameters are reset here, so the flap values just converted
            ' are kept.
            Reset_Modification_Parameters()
            Airfoil_Calculation_Option()
        Else
            Display()
        End If
        Exit Sub
ERROR_HANDLER:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuFlap_Click subroutine." + vbCrLf + "Please report all errors to support@software.example")
    End Sub

End Class
