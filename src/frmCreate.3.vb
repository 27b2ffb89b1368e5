' Event handlers for the airfoil creation form let the user edit a segmented design: segment
' boundaries live in Theta_Slope and slopes in Slope, indices 1 to 6 for the upper surface and 7
' to 12 for the lower, in the column chosen by Airfoil. mnuUpper and mnuLower pick the surface,
' and the First to Sixth buttons pick a segment and load its stored values into the chord and
' slope bars. Scrolling either bar writes back into the arrays. It then runs the shared sequence:
' Satisfy_Convergence, set Modified_Airfoil_Flag, Update_Bars, Create_Airfoil only under
' continuous display, then Velocity_Draw. Menu toggles keep each checkmark and its option flag in
' step. Every handler routes runtime errors to a label at its end, so a failure silently skips the
' remaining steps.
Option Strict Off
Option Explicit On
Partial Friend Class frmCreate
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Turns the chord bar position into an index Theta and stores it as the boundary of the
	''' selected segment only if it stays strictly between its neighbours. Otherwise Theta is pulled
	''' to one step inside the neighbour and nothing is stored, so the label shows the nearest
	''' allowed location.
	''' </summary>
	Private Sub Chord_Location_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Chord_Location_Bar.Scroll
		Dim Theta As Integer
		On Error GoTo Chord_Location_Bar_Change_Error
		
		'Define your region of suction here.
		
		'Fore or Upper Segment
		'upper or negative bars
		If mnuUpper.Checked = True Then
			' The upper bar runs reversed: bar 0 gives Theta 47, and Theta falls as the bar value
			' rises. First maps to index 6 and each later button to one index lower, keeping
			' indices 1 to 6 strictly increasing.
			Theta = 47 - eventArgs.NewValue
			'Front Upper Segment
			If First.Checked Then
				' Index 6 has only the neighbour at index 5, so any Theta above Theta_Slope(5) is
				' accepted.
				If Theta > Theta_Slope(5, Airfoil) Then
					'keep bars adjacent
					Theta_Slope(6, Airfoil) = Theta
					'adjacency must be maintained
				Else
					Theta = Theta_Slope(5, Airfoil) + 1
				End If
			Else
				'Theta holds the current capture_theta and Theta_Slope passes the info to
				'the slope array when the capture_theta doesn't change
				If Second.Checked Then
					' Worked case: with Theta_Slope(4)=10 and Theta_Slope(6)=20, Theta 17 is
					' stored in index 5. Theta 22 is clamped to 19 and Theta 8 to 11, and neither
					' is stored.
					If Theta > Theta_Slope(4, Airfoil) And Theta < Theta_Slope(6, Airfoil) Then
						Theta_Slope(5, Airfoil) = Theta
					ElseIf Theta >= Theta_Slope(6, Airfoil) Then 
						Theta = Theta_Slope(6, Airfoil) - 1
					Else
						Theta = Theta_Slope(4, Airfoil) + 1
					End If
				Else
					If Third.Checked Then
						If Theta > Theta_Slope(3, Airfoil) And Theta < Theta_Slope(5, Airfoil) Then
							Theta_Slope(4, Airfoil) = Theta
						ElseIf Theta >= Theta_Slope(5, Airfoil) Then 
							Theta = Theta_Slope(5, Airfoil) - 1
						Else
							Theta = Theta_Slope(3, Airfoil) + 1
						End If
					Else
						If Forth.Checked Then
							If Theta > Theta_Slope(2, Airfoil) And Theta < Theta_Slope(4, Airfoil) Then
								Theta_Slope(3, Airfoil) = Theta
							ElseIf Theta >= Theta_Slope(4, Airfoil) Then 
								Theta = Theta_Slope(4, Airfoil) - 1
							Else
								Theta = Theta_Slope(2, Airfoil) + 1
							End If
						Else
							If Fifth.Checked Then
								If Theta > Theta_Slope(1, Airfoil) And Theta < Theta_Slope(3, Airfoil) Then
									Theta_Slope(2, Airfoil) = Theta
								ElseIf Theta >= Theta_Slope(3, Airfoil) Then 
									Theta = Theta_Slope(3, Airfoil) - 1
								Else
									Theta = Theta_Slope(1, Airfoil) + 1
								End If
							Else
								'Aft Upper Segment
								If Theta < Theta_Slope(2, Airfoil) Then
									' Index 1 has only the neighbour at index 2, so only an upper
									' limit applies.
									Theta_Slope(1, Airfoil) = Theta
								Else
									Theta = Theta_Slope(2, Airfoil) - 1
								End If
							End If
						End If
					End If
				End If
				
			End If
			'Aft Or Lower Segment
			'Thetas Corresponding to upper or negative bars
		Else
			' The lower bar runs forward from 45, so bar 0 gives Theta 45. First maps to index 7
			' and each later button to one index higher, keeping indices 7 to 12 strictly
			' increasing.
			Theta = 45 + eventArgs.NewValue
			'Fore Lower Segment
			If First.Checked Then
				' Index 7 has only the neighbour at index 8, so only an upper limit applies.
				If Theta < Theta_Slope(8, Airfoil) Then
					Theta_Slope(7, Airfoil) = Theta
					'Maintain Adjacency
				Else
					Theta = Theta_Slope(8, Airfoil) - 1
				End If
			Else
				If Second.Checked Then
					If Theta < Theta_Slope(9, Airfoil) And Theta > Theta_Slope(7, Airfoil) Then
						Theta_Slope(8, Airfoil) = Theta
					ElseIf Theta <= Theta_Slope(7, Airfoil) Then 
						Theta = Theta_Slope(7, Airfoil) + 1
					Else
						Theta = Theta_Slope(9, Airfoil) - 1
					End If
				Else
					If Third.Checked Then
						If Theta < Theta_Slope(10, Airfoil) And Theta > Theta_Slope(8, Airfoil) Then
							Theta_Slope(9, Airfoil) = Theta
						ElseIf Theta <= Theta_Slope(8, Airfoil) Then 
							Theta = Theta_Slope(8, Airfoil) + 1
						Else
							Theta = Theta_Slope(10, Airfoil) - 1
						End If
					Else
						If Forth.Checked Then
							If Theta < Theta_Slope(11, Airfoil) And Theta > Theta_Slope(9, Airfoil) Then
								Theta_Slope(10, Airfoil) = Theta
							ElseIf Theta <= Theta_Slope(9, Airfoil) Then 
								Theta = Theta_Slope(9, Airfoil) + 1
							Else
								Theta = Theta_Slope(11, Airfoil) - 1
							End If
						Else
							If Fifth.Checked Then
								If Theta < Theta_Slope(12, Airfoil) And Theta > Theta_Slope(10, Airfoil) Then
									Theta_Slope(11, Airfoil) = Theta
								ElseIf Theta <= Theta_Slope(10, Airfoil) Then 
									Theta = Theta_Slope(10, Airfoil) + 1
								Else
									Theta = Theta_Slope(12, Airfoil) - 1
								End If
							Else
								' Index 12 has only the neighbour at index 11, so any Theta above
								' it is accepted.
								If Theta > Theta_Slope(11, Airfoil) Then
									Theta_Slope(12, Airfoil) = Theta
								Else
									Theta = Theta_Slope(11, Airfoil) + 1
								End If
							End If
						End If
					End If
				End If
			End If
		End If
		
		' The chord fraction is (1 + cos angle)/2 for the angle Circle_Theta gives at Theta: an
		' angle of 0 reads 1.000, pi/2 reads 0.500 and pi reads 0.000. It uses the possibly
		' clamped Theta, so a rejected move shows the boundary it was held to.
		Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		' Same recompute sequence as Slope_Bar_Change and mnuSymmetric_Click, run on the arrays as
		' just edited.
		Satisfy_Convergence()
		Modified_Airfoil_Flag = True
		Update_Bars()
		
		If ContinuousDisplay_Option = True Then
			Create_Airfoil()
		End If
		
		Velocity_Draw()
		
		
		Exit Sub
' Any runtime error above jumps here and ends the handler without a message. Array changes made
' before the failing step stay in place.
Chord_Location_Bar_Change_Error: 
	End Sub
	
	''' <summary>
	''' Switches editing to the lower surface. Front_Control and Recovery_Control are saved before
	''' Update_Bars and written back after it, so whatever Update_Bars does to those two flags is
	''' undone.
	''' </summary>
	Public Sub mnuLower_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLower.Click
		Dim Temporary_Front_Control As Boolean
		Dim Temporary_Recovery_Control As Boolean
		Temporary_Front_Control = Front_Control
		Temporary_Recovery_Control = Recovery_Control
		On Error GoTo mnuLower_Click_Error
		mnuUpper.Checked = False
		mnuLower.Checked = True
		Update_Bars()
		Front_Control = Temporary_Front_Control
		Recovery_Control = Temporary_Recovery_Control
		Velocity_Draw()
		
		Exit Sub
mnuLower_Click_Error: 
	End Sub
	
	''' <summary>
	''' Leading and trailing edge adjust are exclusive menu checks backed by the single
	''' TrailingEdgeAdjust_Option flag, where False means leading edge.
	''' </summary>
	Public Sub mnuLeadingEdgeAdjust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLeadingEdgeAdjust.Click
		On Error GoTo mnuLeadingEdgeAdjust_Click_Error
		mnuTrailingEdgeAdjust.Checked = False
		TrailingEdgeAdjust_Option = False
		mnuLeadingEdgeAdjust.Checked = True
		
		Exit Sub
mnuLeadingEdgeAdjust_Click_Error: 
	End Sub
	
	Public Sub mnuTrailingEdgeAdjust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTrailingEdgeAdjust.Click
		On Error GoTo mnuTrailingEdgeAdjust_Click_Error
		mnuTrailingEdgeAdjust.Checked = True
		TrailingEdgeAdjust_Option = True
		mnuLeadingEdgeAdjust.Checked = False
		
		Exit Sub
mnuTrailingEdgeAdjust_Click_Error: 
	End Sub
	
	''' <summary>
	''' Toggles symmetric creation. Turning it on also checks mnuUpper and calls
	''' Symmetric_Option_Selected before the shared recompute. Turning it off only clears the flag,
	''' yet the recompute still runs.
	''' </summary>
	Public Sub mnuSymmetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSymmetric.Click
		On Error GoTo mnuSymmetric_Click_Error
		If mnuSymmetric.Checked Then
			mnuSymmetric.Checked = False
			Symmetric_Create_Option = False
		Else
			mnuSymmetric.Checked = True
			Symmetric_Create_Option = True
			If mnuUpper.Checked = False Then
				mnuUpper.Checked = True
			End If
			
			Symmetric_Option_Selected()
		End If
		
		Satisfy_Convergence()
		Modified_Airfoil_Flag = True
		Update_Bars()
		
		If ContinuousDisplay_Option = True Then
			Create_Airfoil()
		End If
		
		Velocity_Draw()
		
		Exit Sub
mnuSymmetric_Click_Error: 
	End Sub
	
	''' <summary>
	''' Only flips the flag. Chord_Location_Bar_Change, Slope_Bar_Change and mnuSymmetric_Click read
	''' it to decide whether each edit calls Create_Airfoil.
	''' </summary>
	Public Sub mnuContinuousDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContinuousDisplay.Click
		On Error GoTo mnuContinuousDisplay_Click_Error
		If mnuContinuousDisplay.Checked Then
			mnuContinuousDisplay.Checked = False
			ContinuousDisplay_Option = False
		Else
			mnuContinuousDisplay.Checked = True
			ContinuousDisplay_Option = True
		End If
		
		Exit Sub
mnuContinuousDisplay_Click_Error: 
	End Sub
	
	''' <summary>
	''' Only flips the flag. Slope_Bar_Change reads it to decide whether neighbouring slopes are
	''' pulled into order after an edit.
	''' </summary>
	Public Sub mnuContinuousSlope_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuContinuousSlope.Click
		On Error GoTo mnuContinuousSlope_Click_Error
		If mnuContinuousSlope.Checked Then
			mnuContinuousSlope.Checked = False
			ContinuousSlope_Option = False
		Else
			mnuContinuousSlope.Checked = True
			ContinuousSlope_Option = True
		End If
		
		Exit Sub
mnuContinuousSlope_Click_Error: 
	End Sub
	
	''' <summary>
	''' Mirror of mnuLower_Click for the upper surface, with the same save and restore of the two
	''' control flags around Update_Bars.
	''' </summary>
	Public Sub mnuUpper_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUpper.Click
		Dim Temporary_Front_Control As Boolean
		Dim Temporary_Recovery_Control As Boolean
		Temporary_Front_Control = Front_Control
		Temporary_Recovery_Control = Recovery_Control
		On Error GoTo mnuUpper_Click_Error
		mnuUpper.Checked = True
		mnuLower.Checked = False
		Update_Bars()
		Front_Control = Temporary_Front_Control
		Recovery_Control = Temporary_Recovery_Control
		Velocity_Draw()
		
		Exit Sub
mnuUpper_Click_Error: 
	End Sub
	
	''' <summary>
	''' Reads a design Cl from the slope bar and stores the matching gradient in the selected
	''' segment's Slope entry. It can then reorder neighbouring slopes before the shared recompute.
	''' </summary>
	Private Sub Slope_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Slope_Bar.Scroll
		Dim Counter, Control As Integer
		Dim Gradient As Double
		On Error GoTo Slope_Bar_Change_Error
		
		If mnuUpper.Checked = True Then
			' The gradient scales with Degree: bar 7500 gives Degree*500/109.66227, about
			' 4.559*Degree.
			Gradient = Degree * (8000 - eventArgs.NewValue) / 109.66227
			
			' Degree cancels, so the label is (8000 - bar)/1000: bar 7500 reads 0.500 and bar 8000
			' reads 0.000.
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Gradient / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			' Same segment-to-index map as the chord handler: First is index 6, and the case where
			' none of First to Fifth is checked is treated as Sixth, index 1.
			If First.Checked Then
				Control = 6
			Else
				If Second.Checked Then
					Control = 5
				Else
					If Third.Checked Then
						Control = 4
					Else
						If Forth.Checked Then
							Control = 3
						Else
							If Fifth.Checked Then
								Control = 2
							Else
								Control = 1
							End If
						End If
					End If
				End If
			End If
			Slope(Control, Airfoil) = Gradient
			' Every later segment, Control+1 to 6, is raised to at least the new value. Earlier
			' ones are then walked back from Control-1 to 1, each capped at its successor, so
			' indices 1 to Control end non-decreasing. Example with Control 3 set to 2: Slope(2)=5
			' becomes 2, then Slope(1)=4 becomes 2.
			If ContinuousSlope_Option = True Then
				For Counter = Control + 1 To 6
					If Slope(Counter, Airfoil) < Slope(Control, Airfoil) Then
						Slope(Counter, Airfoil) = Slope(Control, Airfoil)
					End If
				Next Counter
				For Counter = Control - 1 To 1 Step -1
					If Slope(Counter, Airfoil) > Slope(Counter + 1, Airfoil) Then
						Slope(Counter, Airfoil) = Slope(Counter + 1, Airfoil)
					End If
				Next Counter
			End If
		Else
			'Correct symmmetric version is done
			Gradient = Degree * (8000 - eventArgs.NewValue) / 109.66227
			
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Gradient / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			' Lower surface map runs the other way: First is index 7 up to the fallback at 12.
			If First.Checked Then
				Control = 7
			Else
				If Second.Checked Then
					Control = 8
				Else
					If Third.Checked Then
						Control = 9
					Else
						If Forth.Checked Then
							Control = 10
						Else
							If Fifth.Checked Then
								Control = 11
							Else
								Control = 12
							End If
						End If
					End If
				End If
			End If
			Slope(Control, Airfoil) = Gradient
			If ContinuousSlope_Option = True Then
				' Lower mirror: indices 7 to Control-1 are capped at the new value. Control+1 to
				' 12 are then walked forward, each raised to its predecessor, so Control to 12 end
				' non-decreasing.
				For Counter = Control - 1 To 7 Step -1
					If Slope(Counter, Airfoil) > Slope(Control, Airfoil) Then
						Slope(Counter, Airfoil) = Slope(Control, Airfoil)
					End If
				Next Counter
				For Counter = Control + 1 To 12
					If Slope(Counter, Airfoil) < Slope(Counter - 1, Airfoil) Then
						Slope(Counter, Airfoil) = Slope(Counter - 1, Airfoil)
					End If
				Next Counter
			End If
		End If
		
		Satisfy_Convergence()
		Modified_Airfoil_Flag = True
		Update_Bars()
		
		If ContinuousDisplay_Option = True Then
			Create_Airfoil()
		End If
		
		Velocity_Draw()
		
		
		Exit Sub
Slope_Bar_Change_Error: 
	End Sub
	
	''' <summary>
	''' Selects the first segment: it sets Front_Control and clears Recovery_Control. It then loads
	''' the segment's stored boundary and slope into both bars by inverting the formulas of the two
	''' scroll handlers.
	''' </summary>
	Private Sub First_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles First.Click
		On Error GoTo First_Click_Error
		
		Front_Control = True
		Recovery_Control = False
		
		If mnuUpper.Checked Then
			' Inverse of Theta = 47 - bar, so Theta_Slope(6)=30 puts the bar at 17. Setting Value
			' does not raise Scroll, so the chord handler does not run and nothing is clamped or
			' stored here.
			Chord_Location_Bar.Value = 47 - Theta_Slope(6, Airfoil)
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(6, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			' Inverse of the slope handler's gradient formula: a slope of Degree*500/109.66227
			' puts the bar at 7500, which reads Cl 0.500. A value outside the bar's Minimum to
			' Maximum throws and jumps to the error label, so Velocity_Draw is skipped.
			Slope_Bar.Value = 8000 - 109.66227 * Slope(6, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(6, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		Else
			'Correct symmmetric version is done
			Chord_Location_Bar.Value = Theta_Slope(7, Airfoil) - 45
			' The lower bar was set by the inverse of Theta = 45 + bar, so Theta_Slope(7)=50 puts
			' it at 5.
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(7, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = 8000 - 109.66227 * Slope(7, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(7, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		End If
		
		Velocity_Draw()
		
		Exit Sub
First_Click_Error: 
	End Sub
	
	''' <summary>
	''' Same as First_Click for the second segment: index 5 on the upper surface and 8 on the lower.
	''' </summary>
	Private Sub Second_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Second.Click
		On Error GoTo Second_Click_Error
		
		Front_Control = True
		Recovery_Control = False
		
		If mnuUpper.Checked Then
			Chord_Location_Bar.Value = 47 - Theta_Slope(5, Airfoil)
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(5, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = 8000 - 109.66227 * Slope(5, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(5, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		Else
			'Correct symmmetric version is done
			Chord_Location_Bar.Value = Theta_Slope(8, Airfoil) - 45
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(8, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = Str(8000 - 109.66227 * Slope(8, Airfoil) / Degree)
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(8, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		End If
		
		Velocity_Draw()
		
		
		Exit Sub
Second_Click_Error: 
	End Sub
	
	''' <summary>
	''' Same as First_Click for the third segment: index 4 on the upper surface and 9 on the lower.
	''' </summary>
	Private Sub Third_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Third.Click
		On Error GoTo Third_Click_Error
		
		Front_Control = True
		Recovery_Control = False
		
		If mnuUpper.Checked Then
			Chord_Location_Bar.Value = 47 - Theta_Slope(4, Airfoil)
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(4, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = 8000 - 109.66227 * Slope(4, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(4, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		Else
			'Correct symmmetric version is done
			Chord_Location_Bar.Value = Theta_Slope(9, Airfoil) - 45
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(9, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = 8000 - 109.66227 * Slope(9, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(9, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		End If
		
		Velocity_Draw()
		
		
		Exit Sub
Third_Click_Error: 
	End Sub
	
	''' <summary>
	''' Same as First_Click for the fourth segment: index 3 on the upper surface and 10 on the
	''' lower.
	''' </summary>
	Private Sub Forth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Forth.Click
		On Error GoTo Forth_Click_Error
		
		
		Front_Control = True
		Recovery_Control = False
		
		If mnuUpper.Checked Then
			Chord_Location_Bar.Value = 47 - Theta_Slope(3, Airfoil)
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(3, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = Str(8000 - 109.66227 * Slope(3, Airfoil) / Degree)
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(3, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		Else
			'Correct symmmetric version is done
			Chord_Location_Bar.Value = Theta_Slope(10, Airfoil) - 45
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(10, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = Str(8000 - 109.66227 * Slope(10, Airfoil) / Degree)
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(10, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		End If
		
		
		Velocity_Draw()
		
		
		Exit Sub
Forth_Click_Error: 
	End Sub
	
	''' <summary>
	''' Same as First_Click for the fifth segment: index 2 on the upper surface and 11 on the lower.
	''' </summary>
	Private Sub Fifth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Fifth.Click
		On Error GoTo Fifth_Click_Error
		
		Front_Control = True
		Recovery_Control = False
		
		If mnuUpper.Checked Then
			Chord_Location_Bar.Value = 47 - Theta_Slope(2, Airfoil)
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(2, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = 8000 - 109.66227 * Slope(2, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(2, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		Else
			'Correct symmmetric version is done
			Chord_Location_Bar.Value = Theta_Slope(11, Airfoil) - 45
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(11, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = 8000 - 109.66227 * Slope(11, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(11, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		End If
		
		Velocity_Draw()
		
		
		Exit Sub
Fifth_Click_Error: 
	End Sub
	
	''' <summary>
	''' Same as First_Click for the last segment: index 1 on the upper surface and 12 on the lower.
	''' The scroll handlers write to this segment whenever none of First to Fifth is checked.
	''' </summary>
	Private Sub Sixth_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sixth.Click
		On Error GoTo Sixth_Click_Error
		
		Front_Control = True
		Recovery_Control = False
		
		If mnuUpper.Checked Then
			Chord_Location_Bar.Value = 47 - Theta_Slope(1, Airfoil)
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(1, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = Str(8000 - 109.66227 * Slope(1, Airfoil) / Degree)
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(1, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		Else
			'Correct symmmetric version is done
			Chord_Location_Bar.Value = Theta_Slope(12, Airfoil) - 45
			Chord_X.Text = "Chord Location: " & FormatNumber((1 + System.Math.Cos(Circle_Theta(Theta_Slope(12, Airfoil)))) / 2, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
			Slope_Bar.Value = 8000 - 109.66227 * Slope(12, Airfoil) / Degree
			Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(12, Airfoil) / Degree, 3, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
		End If
		
		Velocity_Draw()
		
		Exit Sub
Sixth_Click_Error: 
	End Sub

End Class
