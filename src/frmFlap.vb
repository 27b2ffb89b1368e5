' Lets the user add a hinged flap to the current airfoil and see the new outline while choosing
' flap type, hinge position, break point and angle. On load it saves a snapshot for Cancel. The
' first time a flap is made, it copies the unflapped points into the Original arrays. It then fits
' separate spline coefficient sets for the two surfaces aft of x/c 0.2 and converts the stored
' flap settings to chord units measured from mid-chord. Hinge, break-point and type changes run
' Calculate_Hinge_Location and then a Type_n_Hinge builder, which rebuilds Air_Foil_Data from the
' Original points by turning the flap part about the hinge, bridging the breaks and redrawing.
' Angle changes only rebuild. The spline routines work on the shared Spline_X, Spline_Y and
' Spline_Coef buffers, so the matching surface's saved arrays are copied back into them before
' fits.
Partial Friend Class frmFlap
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' The Upstream point of each surface break lies on the fixed surface, and the Downstream point
	''' lies on the unturned flap surface. They are equal when the break is a nearest-to-hinge point
	''' or the type 4 break point. They differ after a Hinge_Break routine has found where the
	''' turned flap meets the fixed surface.
	''' </summary>
	Private Top_Upstream_X As Double
	Private Top_Upstream_Y As Double
	
	Private Top_Downstream_X As Double
	Private Top_Downstream_Y As Double
	
	''' <summary>
	''' The x on the top spline nearest the hinge, left by Top_Surface_Minimum_Radius. The builders
	''' and Top_Surface_Hinge_Break use it as a break position or a starting guess. It is written
	''' only when that search finds a distance smaller than its starting one.
	''' </summary>
	Private Top_X_Minimum_Radius As Double
	
	Private Bottom_Upstream_X As Double
	Private Bottom_Upstream_Y As Double
	
	Private Bottom_Downstream_X As Double
	Private Bottom_Downstream_Y As Double
	
	Private Bottom_X_Minimum_Radius As Double
	
	''' <summary>
	''' The hinge-to-surface distance left by whichever minimum-radius search ran last, top or
	''' bottom. The type 5 and 6 branch of Calculate_Hinge_Location reads it right after
	''' Top_Surface_Minimum_Radius.
	''' </summary>
	Private R_Minimum As Double
	Private X_Minimum As Double
	
	''' <summary>
	''' Saved spline data for the top surface: knot x and y in increasing x plus their coefficients,
	''' for indices 1 to 150. The shared Spline_Coef, Spline_X and Spline_Y buffers are refilled
	''' from these three arrays before a top-surface Form1.Spline_Fit, because other fits overwrite
	''' the buffers.
	''' </summary>
	Private Top_Spline_Coef(150) As Double
	Private Top_X_Temp(150) As Double
	Private Top_Y_Temp(150) As Double
	Private Top_Spline_Count As Integer
	
	''' <summary>
	''' The same data for the surface that begins at data point 1. Load fills it from the first
	''' point at or ahead of x/c 0.2 back to point 1, so its knots also run in increasing x.
	''' </summary>
	Private Bottom_Spline_Coef(150) As Double
	Private Bottom_X_Temp(150) As Double
	Private Bottom_Y_Temp(150) As Double
	Private Bottom_Spline_Count As Integer
	
	''' <summary>
	''' Restored field by field in Cancel_Click. The two point arrays hold points 1 to
	''' Foil_Data_Count_Save.
	''' </summary>
	Private Foil_Data_Count_Save As Integer
	Private Air_Foil_Data_X_Save(250) As Double
	Private Air_Foil_Data_Y_Save(250) As Double
	Private Flap_Creation_Flag_Save As Boolean
	Private Hinge_X_Save As Double
	Private BreakPoint_X_Save As Double
	Private Hinge_Y_Save As Double
	Private Flap_Angle_Save As Double
	Private Flap_Type_Save As Integer
	
	''' <summary>
	''' Puts the clipboard image back into Form1.Big_Picture; Airfoil_Draw last set it to the flap
	''' drawing. It then opens HelpControl.htm through ShellExecute, with the Help folder under
	''' Current_Directory as the working directory.
	''' </summary>
	Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
		
		Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
		ShellExecute(0, vbNullString, "HelpControl.htm", vbNullString, Current_Directory & "Help\", 1)
		
	End Sub


    ''' <summary>
    ''' Runs when the form loads. It snapshots the airfoil, fixes the unflapped base shape, fits the
    ''' two surface splines, converts flap settings to working units, sets the controls for the
    ''' current type and draws the first result. If a spline fit sets ErrorFlag, a message is shown
    ''' and the method returns before any control is set.
    ''' </summary>
    Private Sub frmFlap_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo Err_Renamed

        ' Opens this window 20 pixels right of and below Form1's top-left corner.
        Me.Top = Form1.Top + 20
        Me.Left = Form1.Left + 20

        ' These copies are taken before Hinge_X, BreakPoint_X and Hinge_Y are converted to chord
        ' units below, so Cancel restores them in their stored form. Only 250 points fit in the
        ' save arrays.
        Foil_Data_Count_Save = Foil_Data_Count(Airfoil)
        Flap_Creation_Flag_Save = Flap_Creation_Flag(Airfoil)
        Hinge_X_Save = Hinge_X(Airfoil)
        BreakPoint_X_Save = BreakPoint_X(Airfoil)
        Hinge_Y_Save = Hinge_Y(Airfoil)
        Flap_Angle_Save = Flap_Angle(Airfoil)
        Flap_Type_Save = Flap_Type(Airfoil)
        Dim I As Integer
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X_Save(I) = Air_Foil_Data_X(I, Airfoil)
            Air_Foil_Data_Y_Save(I) = Air_Foil_Data_Y(I, Airfoil)
        Next I

        ' The Original arrays are the unflapped base that every builder reads from. They are
        ' filled only the first time a flap is made for this airfoil. On later openings
        ' Air_Foil_Data already holds a flapped outline, so it is not copied over them.
        If Flap_Creation_Flag(Airfoil) = False Then
            For I = 1 To Foil_Data_Count(Airfoil)
                Original_Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X(I, Airfoil)
                Original_Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y(I, Airfoil)
            Next I
            Original_Foil_Data_Count(Airfoil) = Foil_Data_Count(Airfoil)
            Flap_Creation_Flag(Airfoil) = True
        End If

        ' Cleared here so that the checks after the two fits report only a failure raised during
        ' them.
        ErrorFlag = False

        ' Walks forward from point 1 to the first point at or ahead of x/c 0.2; x is measured from
        ' mid-chord, so x/c = x/Chord + 0.5. With chord 1, a point at x -0.35 gives 0.15 and stops
        ' the walk. The loop has no bound of its own, so the data must contain such a point.
        I = 1
        Do Until Original_Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) + 0.5 <= 0.2
            I = I + 1
        Loop

        Bottom_Spline_Count = 0
        Do Until I <= 0
            Bottom_Spline_Count = Bottom_Spline_Count + 1
            Bottom_X_Temp(Bottom_Spline_Count) = Original_Air_Foil_Data_X(I, Airfoil)
            Spline_X(Bottom_Spline_Count) = Bottom_X_Temp(Bottom_Spline_Count)
            Bottom_Y_Temp(Bottom_Spline_Count) = Original_Air_Foil_Data_Y(I, Airfoil)
            Spline_Y(Bottom_Spline_Count) = Bottom_Y_Temp(Bottom_Spline_Count)
            I = I - 1
        Loop

        ' The fit reads the shared arrays. Its coefficients are copied out at once because the
        ' top-surface fit below overwrites Spline_Coef.
        Form1.Free_End_Spline_Coefficients(Bottom_Spline_Count)

        For I = 1 To Bottom_Spline_Count
            Bottom_Spline_Coef(I) = Spline_Coef(I)
        Next I

        If ErrorFlag = True Then
            MsgBox("There is an error in the calculation of spline coefficients." & vbNewLine & "Execution terminating.")
            Exit Sub
        End If

        I = Original_Foil_Data_Count(Airfoil)

        Do Until Original_Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) + 0.5 <= 0.2
            I = I - 1
        Loop

        Top_Spline_Count = 0
        Do Until I >= Original_Foil_Data_Count(Airfoil) + 1
            Top_Spline_Count = Top_Spline_Count + 1
            Top_X_Temp(Top_Spline_Count) = Original_Air_Foil_Data_X(I, Airfoil)
            Spline_X(Top_Spline_Count) = Top_X_Temp(Top_Spline_Count)
            Top_Y_Temp(Top_Spline_Count) = Original_Air_Foil_Data_Y(I, Airfoil)
            Spline_Y(Top_Spline_Count) = Top_Y_Temp(Top_Spline_Count)
            I = I + 1
        Loop

        Form1.Free_End_Spline_Coefficients(Top_Spline_Count)

        For I = 1 To Top_Spline_Count
            Top_Spline_Coef(I) = Spline_Coef(I)
        Next I

        If ErrorFlag = True Then
            MsgBox("There is an error in the calculation of spline coefficients." & vbNewLine & "Execution terminating.")
            Exit Sub
        End If

        ' Screen mapping used by Airfoil_Draw. A point's x/c measured from mid-chord becomes pixel
        ' x/c × Scale_Factor + Center_X, so one chord spans 95% of Big_Picture's width. The y
        ' value is inverted about a line at 66% of the height.
        Scale_Factor = 0.95 * Form1.Big_Picture.Width
        Center_X = Form1.Big_Picture.Width / 2
        Center_Y = 0.66 * Form1.Big_Picture.Height

        ' Hinge_X is stored as x/c and is converted here to chord units from mid-chord, so x/c =
        ' Hinge_X / Chord + 0.5 and the bar value is x/c × 1000.
        Hinge_X(Airfoil) = (Hinge_X(Airfoil) - 0.5) * Chord(Airfoil)
        Hinge_X_Bar.Value = (Hinge_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000

        Hinge_Xc.Text = "x/c = " & FormatNumber(Hinge_X(Airfoil) / Chord(Airfoil) + 0.5, 3)

        ' A scroll bar reaches at most Maximum - LargeChange + 1. Type 7 therefore gets values 0
        ' to 900, shown as 0 to -90 degrees, the zero or negative angles that Type_7_Click allows.
        ' Other types get 0 to 600, shown as +30 to -30 degrees.
        If Flap_Type(Airfoil) = 7 Then
            Rotation_Angle_Bar.Minimum = 0
            Rotation_Angle_Bar.Maximum = 900 + Rotation_Angle_Bar.LargeChange - 1
        Else
            Rotation_Angle_Bar.Minimum = 0
            Rotation_Angle_Bar.Maximum = 600 + Rotation_Angle_Bar.LargeChange - 1
        End If

        ' The bar runs opposite to the angle, so up on the bar is a larger angle. Example: 12.5
        ' degrees gives 175. Type 7 maps -10 × angle, as its Scroll does, so -45 gives 450.
        If Flap_Type(Airfoil) = 7 Then
            Rotation_Angle_Bar.Value = -Flap_Angle(Airfoil) * 10
        Else
            Rotation_Angle_Bar.Value = (30 - Flap_Angle(Airfoil)) * 10
        End If

        ' The break point and hinge y arrive as chord fractions and become chord units; x is
        ' measured from mid-chord, like Hinge_X above. Example with chord 2: a break point x/c of
        ' 0.7 gives 0.4, and a hinge y/c of -0.05 gives -0.1.
        BreakPoint_X(Airfoil) = (BreakPoint_X(Airfoil) - 0.5) * Chord(Airfoil)
        Hinge_Y(Airfoil) = Hinge_Y(Airfoil) * Chord(Airfoil)

        ' Both optional control pairs start disabled and hidden. Only the type 4 branch shows the
        ' break-point pair, and the type 6 and final Else branches show the hinge-y pair.
        BreakPoint_X_Bar.Enabled = False
        BreakPoint_Xc.Visible = False
        Hinge_Y_Bar.Enabled = False
        Hinge_Yc.Visible = False

        If Flap_Type(Airfoil) = 1 Then
            Type_1.Checked = True
        ElseIf Flap_Type(Airfoil) = 2 Then
            Type_2.Checked = True
        ElseIf Flap_Type(Airfoil) = 3 Then
            Type_3.Checked = True
        ElseIf Flap_Type(Airfoil) = 4 Then
            BreakPoint_X_Bar.Enabled = True
            BreakPoint_Xc.Visible = True
            ' The bar holds break-point x/c × 1000. With chord 2, BreakPoint_X 0.4 gives (0.2 +
            ' 0.5) × 1000 = 700.
            BreakPoint_X_Bar.Value = (BreakPoint_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000
            Type_4.Checked = True
        ElseIf Flap_Type(Airfoil) = 5 Then
            Type_5.Checked = True
        ElseIf Flap_Type(Airfoil) = 6 Then
            Hinge_Y_Bar.Enabled = True
            Hinge_Yc.Visible = True
            ' The bar holds -y/c × 1000, so a hinge below the chord line reads positive. Hinge_Y
            ' -0.1 with chord 2 gives 50.
            Hinge_Y_Bar.Value = -Hinge_Y(Airfoil) / Chord(Airfoil) * 1000
            Type_6.Checked = True
        Else
            Hinge_Y_Bar.Enabled = True
            Hinge_Yc.Visible = True
            Hinge_Y_Bar.Value = -Hinge_Y(Airfoil) / Chord(Airfoil) * 1000
            Type_7.Checked = True
        End If

        ' The hinge location is computed first because the builders that Calculate calls read the
        ' hinge y, nearest points and break points that Calculate_Hinge_Location sets.
        Calculate_Hinge_Location()

        Calculate()

        Exit Sub

Err_Renamed: 

        ' Errors in this routine go to Form1.SaveAllParametersOnError with a routine name string.
        ' The other handlers in this class follow the same pattern.
        Call Form1.SaveAllParametersOnError("frmFlap.Calculate_Hinge_Location")

    End Sub

	''' <summary>
	''' Scroll handler where NewValue is hinge x/c × 1000. Example: 750 with chord 2 gives Hinge_X =
	''' (0.75 - 0.5) × 2 = 0.5. The hinge geometry and outline are then recomputed.
	''' </summary>
	Private Sub Hinge_X_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Hinge_X_Bar.Scroll
		
		On Error GoTo Err_Renamed
		
		Hinge_Xc.Text = "x/c = " & FormatNumber(eventArgs.NewValue / 1000, 3)
		Hinge_X(Airfoil) = (eventArgs.NewValue / 1000 - 0.5) * Chord(Airfoil)
		
		' Type 4 keeps the break point at or ahead of the hinge. A break point left aft of the new
		' hinge is pulled onto it, and its bar and label show the hinge x/c.
		If Flap_Type(Airfoil) = 4 And BreakPoint_X(Airfoil) > Hinge_X(Airfoil) Then
			
			BreakPoint_X(Airfoil) = Hinge_X(Airfoil)
			BreakPoint_X_Bar.Value = (BreakPoint_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000
			BreakPoint_Xc.Text = "front break point location: x/c = " & FormatNumber(eventArgs.NewValue / 1000, 3)
			
		End If
		
		Calculate_Hinge_Location()
		
		Calculate()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Hinge_X_Bar_Change")
		
	End Sub
	
	''' <summary>
	''' Typed entry of the hinge x/c. InputBox returns text that is converted to Double on
	''' assignment, and text that does not convert raises an error that goes to Err_Renamed.
	''' </summary>
	Private Sub Hinge_Xc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Hinge_Xc.Click
		
		On Error GoTo Err_Renamed
		
		Dim Value_X As Double
        Value_X = InputBox("x/c")

        ' Only 0.4 to 0.9 inclusive is accepted. For example, 0.65 sets the bar to 650 and, with
        ' chord 2, Hinge_X to 0.3. The type 4 break-point rule from the scroll handler then
        ' applies.
        If Value_X >= 0.4 And Value_X <= 0.9 Then

            Hinge_X_Bar.Value = Value_X * 1000
            Hinge_X(Airfoil) = (Value_X - 0.5) * Chord(Airfoil)

            Hinge_Xc.Text = "x/c = " & FormatNumber(Value_X, 3)

            If Flap_Type(Airfoil) = 4 And BreakPoint_X(Airfoil) > Hinge_X(Airfoil) Then
                BreakPoint_X(Airfoil) = Hinge_X(Airfoil)
                BreakPoint_X_Bar.Value = (BreakPoint_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000
                BreakPoint_Xc.Text = "front break point location: x/c = " & FormatNumber(Value_X, 3)
            End If

            Calculate_Hinge_Location()

            Calculate()

        Else
            MsgBox("The allowable range is between" & vbNewLine & "0.4 and 0.9.")
        End If

        Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Hinge_Xc_Click")
		
	End Sub
	
	''' <summary>
	''' NewValue is -y/c × 1000 of the hinge, so 40 gives y/c -0.040 and Hinge_Y = -0.04 × Chord.
	''' Calculate_Hinge_Location keeps this value for type 6, may lower it for type 7, and replaces
	''' it from a surface for types 1 to 5.
	''' </summary>
	Private Sub Hinge_Y_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Hinge_Y_Bar.Scroll
		
		On Error GoTo Err_Renamed
		
        Hinge_Yc.Text = "y/c = " & FormatNumber(-eventArgs.NewValue / 1000, 3)
		Hinge_Y(Airfoil) = -eventArgs.NewValue / 1000 * Chord(Airfoil)
		
		Calculate_Hinge_Location()
		
		Calculate()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Hinge_Y_Bar_Change")
		
	End Sub
	
	''' <summary>
	''' Typed hinge y/c. Values from -0.2 to 0 inclusive are accepted, and the bar gets -y/c × 1000,
	''' so -0.05 gives 50. Other values only show the range message.
	''' </summary>
	Private Sub Hinge_Yc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Hinge_Yc.Click
		
		On Error GoTo Err_Renamed
		
		Dim Value_Y As Double

        Value_Y = InputBox("y/c")

        If Value_Y >= -0.2 And Value_Y <= 0 Then

            Hinge_Y_Bar.Value = -Value_Y * 1000
            Hinge_Y(Airfoil) = Value_Y * Chord(Airfoil)

            Hinge_Yc.Text = "y/c = " & FormatNumber(Value_Y, 3)

            Calculate_Hinge_Location()
            Calculate()

        Else
            MsgBox("The allowable range is between" & vbNewLine & "-0.2 and 0.")
        End If

        Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Hinge_Yc_Click")
		
	End Sub
	
	''' <summary>
	''' NewValue is break-point x/c × 1000, converted like the hinge x. This handler applies the
	''' rule in the other direction: a break point moved aft of the hinge drags the hinge aft with
	''' it.
	''' </summary>
	Private Sub BreakPoint_X_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles BreakPoint_X_Bar.Scroll
		
		On Error GoTo Err_Renamed
		
		BreakPoint_X(Airfoil) = (eventArgs.NewValue / 1000 - 0.5) * Chord(Airfoil)
		BreakPoint_Xc.Text = "front break point location: x/c = " & FormatNumber(eventArgs.NewValue / 1000, 3)
		
		If BreakPoint_X(Airfoil) > Hinge_X(Airfoil) Then
			
			Hinge_X(Airfoil) = BreakPoint_X(Airfoil)
			Hinge_X_Bar.Value = (Hinge_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000
			' The hinge label is set from NewValue because the hinge now sits at the break point's
			' x/c.
			Hinge_Xc.Text = "x/c = " & FormatNumber(eventArgs.NewValue / 1000, 3)
			
		End If
		
		Calculate_Hinge_Location()
		
		Calculate()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.BreakPoint_X_Bar_Change")
		
	End Sub
	
	''' <summary>
	''' Typed break-point x/c. Besides the 0.4 to 0.9 range, a value aft of the hinge x/c is also
	''' rejected, with the same message.
	''' </summary>
	Private Sub BreakPoint_Xc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BreakPoint_Xc.Click
		
		On Error GoTo Err_Renamed
		
		Dim Value_X As Double
		
		Value_X = InputBox("x/c")
		
		If Value_X >= 0.4 And Value_X <= 0.9 And Value_X <= Hinge_X(Airfoil) / Chord(Airfoil) + 0.5 Then
			
			BreakPoint_X_Bar.Value = Value_X * 1000
			BreakPoint_Xc.Text = "front break point location: x/c = " & FormatNumber(Value_X, 3)
			BreakPoint_X(Airfoil) = (Value_X - 0.5) * Chord(Airfoil)
			
			If BreakPoint_X(Airfoil) > Hinge_X(Airfoil) Then
				
				Hinge_X(Airfoil) = BreakPoint_X(Airfoil)
				Hinge_X_Bar.Value = (Hinge_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000
				Hinge_Xc.Text = "x/c = " & FormatNumber(Value_X, 3)
				
			End If
			
			Calculate_Hinge_Location()
			
			Calculate()
			
		Else
			
			MsgBox("The allowable range is between" & vbNewLine & "0.4 and 0.9.")
			
		End If
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.BreakPoint_Xc_Click")
		
	End Sub
	
	''' <summary>
	''' Angle changes do not move the hinge or the nearest points, because Calculate_Hinge_Location
	''' never reads Flap_Angle, so only Calculate runs at the end.
	''' </summary>
	Private Sub Rotation_Angle_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Rotation_Angle_Bar.Scroll
		
		Dim Y_Upper_Rotation, X_Upper_Rotation As Double
		Dim Temp_index As Integer
		
		On Error GoTo Err_Renamed
		
		' Type 7 reads the bar as -value/10, so 300 gives -30.0. The other types read (300 -
		' value)/10, so 0 gives +30.0 and 600 gives -30.0.
		If Flap_Type(Airfoil) = 7 Then
			
			Angle.Text = FormatNumber(-eventArgs.NewValue / 10, 1)
			Flap_Angle(Airfoil) = -eventArgs.NewValue / 10
			
		Else
			
			Angle.Text = FormatNumber((300 - eventArgs.NewValue) / 10, 1)
			Flap_Angle(Airfoil) = (300 - eventArgs.NewValue) / 10
			
		End If
		
		' Type 4 with a negative angle. Bottom_Upstream_X/Y is the current fixed break, equal to
		' BreakPoint_X's spline point or to an earlier intersection.
		If Flap_Type(Airfoil) = 4 And Flap_Angle(Airfoil) < 0 Then
			
			' A positive angle argument undoes the flap rotation. The break point is carried back
			' into the flap's unturned frame, and its x is then dropped onto the bottom spline.
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Bottom_Upstream_X, Bottom_Upstream_Y, X_Upper_Rotation, Y_Upper_Rotation, Flap_Angle(Airfoil) * Degree)
			
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Y_Upper_Rotation = Form1.Spline_Fit(Bottom_Spline_Count, X_Upper_Rotation)
			
			' That spline point is turned forward again with the flap. Its y shows where the
			' turned flap surface sits at that position.
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), X_Upper_Rotation, Y_Upper_Rotation, X_Upper_Rotation, Y_Upper_Rotation, -Flap_Angle(Airfoil) * Degree)
			
			' When the turned surface lies below the fixed break, the break is replaced by the
			' intersection from Bottom_Surface_Hinge_Break, which starts from
			' Bottom_Surface_Minimum_Radius's nearest point. BreakPoint_X and its bar then follow
			' it.
			If Y_Upper_Rotation < Bottom_Upstream_Y Then
				
				Call Bottom_Surface_Minimum_Radius()
				
				Call Bottom_Surface_Hinge_Break()
				
				BreakPoint_X(Airfoil) = Bottom_Upstream_X
				BreakPoint_X_Bar.Value = (BreakPoint_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000
				
			End If
			
		End If
		
		Call Calculate()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Rotation_Angle_Bar_Change")
		
	End Sub
	
	
	''' <summary>
	''' Sets Hinge_Y(Airfoil) for the types that put the hinge on a surface, and fills the
	''' break-point fields the builders start from. It reads Hinge_X, BreakPoint_X and, for type 6
	''' and the Else branch, the current Hinge_Y. The minimum-radius searches it calls also depend
	''' on the hinge.
	''' </summary>
	Private Sub Calculate_Hinge_Location()
		
		On Error GoTo Err_Renamed
		
		Dim Y_Next, X_Next As Double
		Dim dY_dX As Double
		Dim Count As Integer
		Dim Temp_index As Integer
		
		' Type 1 puts the hinge on the top surface at Hinge_X. The bottom break is then found from
		' the bottom point nearest that hinge.
		If Flap_Type(Airfoil) = 1 Then
			
			For Temp_index = 1 To Top_Spline_Count
				Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Top_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
			Next Temp_index
			
			Hinge_Y(Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Hinge_X(Airfoil))
			
			Bottom_Surface_Minimum_Radius()
			
		ElseIf Flap_Type(Airfoil) = 2 Then 
			
			' Type 2 mirrors type 1: the hinge lies on the bottom surface and the top break comes
			' from the nearest top point.
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Hinge_Y(Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Hinge_X(Airfoil))
			
			Top_Surface_Minimum_Radius()
			
		ElseIf Flap_Type(Airfoil) = 3 Then 
			
			' The centerline y averages the top-surface and bottom-surface y at the hinge x.
			Top_Upstream_X = Hinge_X(Airfoil)
			Bottom_Upstream_X = Hinge_X(Airfoil)
			
			For Temp_index = 1 To Top_Spline_Count
				Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Top_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
			Next Temp_index
			
			Top_Upstream_Y = Form1.Spline_Fit(Top_Spline_Count, Top_Upstream_X)
			
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Bottom_Upstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Bottom_Upstream_X)
			
			Hinge_Y(Airfoil) = (Top_Upstream_Y + Bottom_Upstream_Y) / 2
			
			' Both nearest points are needed because Type_3_Hinge uses one surface's nearest point
			' or the other's, depending on the sign of the angle.
			Top_Surface_Minimum_Radius()
			
			Bottom_Surface_Minimum_Radius()
			
		ElseIf Flap_Type(Airfoil) = 4 Then 
			
			' Type 4 puts the hinge on the top surface. The bottom break is fixed at BreakPoint_X,
			' with the upstream and downstream points both equal to the bottom spline point there.
			For Temp_index = 1 To Top_Spline_Count
				Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Top_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
			Next Temp_index
			
			Hinge_Y(Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Hinge_X(Airfoil))
			
			Bottom_Upstream_X = BreakPoint_X(Airfoil)
			Bottom_Downstream_X = Bottom_Upstream_X
			
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Bottom_Upstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Bottom_Upstream_X)
			
			Bottom_Downstream_Y = Bottom_Upstream_Y
			
		ElseIf Flap_Type(Airfoil) = 5 Or Flap_Type(Airfoil) = 6 Then 
			
			' Type 5 hinges on the bottom surface, while type 6 keeps the Hinge_Y set from its bar
			' or typed entry. In both types the top break sits at the top point nearest the hinge.
			If Flap_Type(Airfoil) = 5 Then
				
				For Temp_index = 1 To Bottom_Spline_Count
					Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
					Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
					Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
				Next Temp_index
				
				Hinge_Y(Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Hinge_X(Airfoil))
				
			End If
			
			Top_Surface_Minimum_Radius()
			
			Top_Upstream_X = Top_X_Minimum_Radius
			
			For Temp_index = 1 To Top_Spline_Count
				Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Top_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
			Next Temp_index
			
			Top_Upstream_Y = Form1.Spline_Fit(Top_Spline_Count, Top_Upstream_X)
			
			Top_Downstream_X = Top_Upstream_X
			Top_Downstream_Y = Top_Upstream_Y
			
			' The bottom break goes where the bottom surface crosses the circle about the hinge of
			' radius R_Minimum, the top break's distance. The first guess is R_Minimum ahead of
			' the hinge in x, and each pass moves x by the radius error. Example: a distance of
			' 0.09 against R_Minimum 0.1 gives an error of 0.01, so x moves 0.01 further forward.
			X_Next = Hinge_X(Airfoil) - R_Minimum
			
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Y_Next = Form1.Spline_Fit(Bottom_Spline_Count, X_Next)
			
			dY_dX = (Hinge_X(Airfoil) - X_Next) ^ 2 + (Hinge_Y(Airfoil) - Y_Next) ^ 2
			dY_dX = dY_dX ^ 0.5
			dY_dX = R_Minimum - dY_dX
			
			Count = 1
			' Stops when the error is within 1e-11 of the chord or after 50 passes, and the last x
			' is used either way.
			Do Until Math.Abs(dY_dX / Chord(Airfoil)) <= 0.00000000001 Or Count >= 50
				X_Next = X_Next - dY_dX
				Y_Next = Form1.Spline_Fit(Bottom_Spline_Count, X_Next)
				
				dY_dX = (Hinge_X(Airfoil) - X_Next) ^ 2 + (Hinge_Y(Airfoil) - Y_Next) ^ 2
				dY_dX = dY_dX ^ 0.5
				dY_dX = R_Minimum - dY_dX
				Count = Count + 1
			Loop 
			
			Bottom_Upstream_X = X_Next
			
			Bottom_Downstream_X = Bottom_Upstream_X
			
			Bottom_Upstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Bottom_Upstream_X)
			
			Bottom_Downstream_Y = Bottom_Upstream_Y
		Else
			
			' Type 7 and any other value. The hinge y is user-set and kept clear of the bottom
			' surface by the rule below, and both nearest points are then found.
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Dim Hinge_Y_Hold As Double
			
			Hinge_Y_Hold = Form1.Spline_Fit(Bottom_Spline_Count, Hinge_X(Airfoil))
			
			' For the "Simple Flap" type the hinge is held at least 1% chord below the bottom
			' surface at the hinge x. Example: bottom y of -0.03 chord gives a limit of -0.04
			' chord, and the bar is set to 40 (y/c -0.040). For type 7 Hinge_Y(Airfoil) and the
			' Hinge_Yc label follow the bar. Setting Value does not raise Scroll.
			Hinge_Y_Hold = Hinge_Y_Hold - 0.01 * Chord(Airfoil)
			
			' A hinge at or above the limit is moved down to it, and a hinge below the limit keeps
			' its value.
			If Hinge_Y_Hold <= Hinge_Y(Airfoil) Then
				Hinge_Y_Bar.Value = -Hinge_Y_Hold / Chord(Airfoil) * 1000
				If Flap_Type(Airfoil) = 7 Then
					Hinge_Y(Airfoil) = Hinge_Y_Hold
					Hinge_Yc.Text = "y/c = " & FormatNumber(-Hinge_Y_Bar.Value / 1000, 3)
				End If
			End If
			
			' Bottom nearest point, then top. Type_7_Hinge uses both as its break points.
			Bottom_Surface_Minimum_Radius()
			
			Top_Surface_Minimum_Radius()
			
		End If
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Calculate_Hinge_Location")
		
	End Sub
	
	''' <summary>
	''' Finds the top-spline point nearest the hinge with a step search on x. It starts halfway
	''' between data point 1's x and the hinge x, then steps toward the hinge by a tenth of that
	''' offset. Example: point 1 at 0.5 and the hinge at 0.25 give a start of 0.375 and a first step
	''' of -0.0125. The search ends when the step is within 1e-6 of the chord or after 50 passes.
	''' </summary>
	Private Sub Top_Surface_Minimum_Radius()
		
		Dim Temp_index As Integer
		Dim X_New, dX, Y_New, R, dY_dX As Double
		Dim m As Integer
		
		On Error GoTo Err_Renamed
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		X_New = (Original_Air_Foil_Data_X(1, Airfoil) + Hinge_X(Airfoil)) / 2
		Y_New = Form1.Spline_Fit(Top_Spline_Count, X_New)
		
		R = (Hinge_X(Airfoil) - X_New) ^ 2 + (Hinge_Y(Airfoil) - Y_New) ^ 2
		R = R ^ 0.5
		R_Minimum = R
		
		dY_dX = -(X_New - Hinge_X(Airfoil)) / 10
		
		m = 1
		Do Until Math.Abs(dY_dX / Chord(Airfoil)) <= 0.000001 Or m >= 50
			X_New = X_New + dY_dX
			Y_New = Form1.Spline_Fit(Top_Spline_Count, X_New)
			dX = (Hinge_X(Airfoil) - X_New) ^ 2 + (Hinge_Y(Airfoil) - Y_New) ^ 2
			dX = dX ^ 0.5
			
			' R is the previous pass's distance and R_Minimum is the best so far. Only a new best
			' updates Top_X_Minimum_Radius.
			If dX < R Then
				R = dX
				If dX < R_Minimum Then
					R_Minimum = dX
					Top_X_Minimum_Radius = X_New
				End If
			Else
				R = dX
				' When the distance grew, the search returns to the best x and tries the other
				' side with half the step, so the steps shrink around the minimum.
				X_New = Top_X_Minimum_Radius
				dY_dX = -dY_dX / 2
			End If
			
			m = m + 1
		Loop 
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Top_Surface_Minimum_Radius")
		
	End Sub
	
	''' <summary>
	''' The same search on the bottom spline, leaving R_Minimum and Bottom_X_Minimum_Radius.
	''' R_Minimum is shared with the top search, so it reflects whichever of the two ran last.
	''' </summary>
	Private Sub Bottom_Surface_Minimum_Radius()
		
		Dim Temp_index As Integer
		Dim X_New, dX, Y_New, R, dY_dX As Double
		Dim m As Integer
		
		On Error GoTo Err_Renamed
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		X_New = (Original_Air_Foil_Data_X(1, Airfoil) + Hinge_X(Airfoil)) / 2
		Y_New = Form1.Spline_Fit(Bottom_Spline_Count, X_New)
		
		R = (Hinge_X(Airfoil) - X_New) ^ 2 + (Hinge_Y(Airfoil) - Y_New) ^ 2
		R = R ^ 0.5
		R_Minimum = R
		
		dY_dX = -(X_New - Hinge_X(Airfoil)) / 10
		
		m = 1
		Do Until Math.Abs(dY_dX / Chord(Airfoil)) <= 0.000001 Or m >= 50
			X_New = X_New + dY_dX
			Y_New = Form1.Spline_Fit(Bottom_Spline_Count, X_New)
			dX = (Hinge_X(Airfoil) - X_New) ^ 2 + (Hinge_Y(Airfoil) - Y_New) ^ 2
			dX = dX ^ 0.5
			
			If dX < R Then
				R = dX
				If dX < R_Minimum Then
					R_Minimum = dX
					Bottom_X_Minimum_Radius = X_New
				End If
			Else
				R = dX
				X_New = Bottom_X_Minimum_Radius
				dY_dX = -dY_dX / 2
			End If
			
			m = m + 1
		Loop 
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Bottom_Surface_Minimum_Radius")
		
	End Sub
	
	''' <summary>
	''' Finds where the turned flap's top surface meets the fixed top surface. Each pass turns the
	''' unturned flap point at Top_Downstream_X about the hinge and compares its y with the fixed
	''' spline's y at the turned x; the y gap is added to Top_Downstream_X. Afterwards Top_Upstream
	''' holds the last turned point, which lies on the fixed surface.
	''' </summary>
	Private Sub Top_Surface_Hinge_Break()
		
		Dim Temp_index As Integer
		Dim Rotation_X1, Rotation_Y1 As Double
		Dim dX As Double
		Dim m As Integer
		
		On Error GoTo Err_Renamed
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		Top_Downstream_X = Top_X_Minimum_Radius
		
		' Starting at 1 makes the exit test fail for any chord under 1,000,000, so the loop body
		' runs at least once. The loop stops when the gap is within 1e-6 of the chord or after 20
		' passes.
		dX = 1
		
		m = 1
		Do Until Math.Abs(dX / Chord(Airfoil)) <= 0.000001 Or m >= 20
			
			Top_Downstream_Y = Form1.Spline_Fit(Top_Spline_Count, Top_Downstream_X)
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Top_Downstream_X, Top_Downstream_Y, Rotation_X1, Rotation_Y1, -Flap_Angle(Airfoil) * Degree)
			' Top_Upstream_Y holds the fixed surface's y here only as scratch; after the loop it
			' is set to the turned point.
			Top_Upstream_Y = Form1.Spline_Fit(Top_Spline_Count, Rotation_X1)
			dX = Top_Upstream_Y - Rotation_Y1
			Top_Downstream_X = Top_Downstream_X + dX
			
			m = m + 1
			
		Loop 
		
		Top_Upstream_X = Rotation_X1
		Top_Upstream_Y = Rotation_Y1
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Top_Surface_Hinge_Break")
		
	End Sub
	
	''' <summary>
	''' The same iteration on the bottom spline, except that the y gap is subtracted from
	''' Bottom_Downstream_X. Bottom_Downstream_X ends as the unturned flap point, and
	''' Bottom_Upstream_X/Y as its turned image on the fixed surface.
	''' </summary>
	Private Sub Bottom_Surface_Hinge_Break()
		
		Dim Temp_index As Integer
		Dim Rotation_X1, Rotation_Y1 As Double
		Dim dX As Double
		Dim m As Integer
		
		On Error GoTo Err_Renamed
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		Bottom_Downstream_X = Bottom_X_Minimum_Radius
		
		dX = 1
		
		m = 1
		Do Until Math.Abs(dX / Chord(Airfoil)) <= 0.000001 Or m >= 20
			
			Bottom_Downstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Bottom_Downstream_X)
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Bottom_Downstream_X, Bottom_Downstream_Y, Rotation_X1, Rotation_Y1, -Flap_Angle(Airfoil) * Degree)
			Bottom_Upstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Rotation_X1)
			dX = Bottom_Upstream_Y - Rotation_Y1
			Bottom_Downstream_X = Bottom_Downstream_X - dX
			
			m = m + 1
			
		Loop 
		
		Bottom_Upstream_X = Rotation_X1
		Bottom_Upstream_Y = Rotation_Y1
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Bottom_Surface_Hinge_Break")
		
	End Sub
	
	''' <summary>
	''' Chooses the outline builder for Flap_Type(Airfoil). Types 5 and 6, and any value other than
	''' 1 to 4 and 7, go to Type_5and6_Hinge. Each builder rewrites Air_Foil_Data and
	''' Foil_Data_Count and ends by calling Airfoil_Draw.
	''' </summary>
	Private Sub Calculate()
		
		On Error GoTo Err_Renamed
		
		If Flap_Type(Airfoil) = 1 Then
			
			Call Type_1_Hinge()
			
		ElseIf Flap_Type(Airfoil) = 2 Then 
			
			Call Type_2_Hinge()
			
		ElseIf Flap_Type(Airfoil) = 3 Then 
			
			Call Type_3_Hinge()
			
		ElseIf Flap_Type(Airfoil) = 4 Then 
			
			Call Type_4_Hinge()
			
		ElseIf Flap_Type(Airfoil) = 7 Then 
			
			Call Type_7_Hinge()
			
		Else
			
			Call Type_5and6_Hinge()
			
		End If
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Calculate")
		
	End Sub
	
	''' <summary>
	''' Rebuilds the outline for a hinge on the top surface, in the Original point order. It writes
	''' the turned bottom flap, the bottom break, the fixed bottom and top surfaces, a refined hinge
	''' region, and then the turned rest of the top. Index walks the Original points and
	''' Index_Radius_Mod counts the points written. Near each break, Original points within 4 dX are
	''' replaced by spline points spaced dX apart.
	''' </summary>
	Private Sub Type_1_Hinge()
		
		On Error GoTo Err_Renamed
		
		Dim Temp_index As Integer
		Dim Index, Index_Delta, Index_Radius_Mod, Index_Radius_Const As Integer
		Dim dX, R_Next As Double
		Dim m As Integer
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		' For a negative angle the bottom break is the intersection from
		' Bottom_Surface_Hinge_Break. Otherwise it is the nearest bottom point with upstream and
		' downstream equal, and the gap the rotation opens there is bridged further down.
		If Flap_Angle(Airfoil) < 0 Then
			
			Call Bottom_Surface_Hinge_Break()
			
		Else
			
			Bottom_Upstream_X = Bottom_X_Minimum_Radius
			Bottom_Upstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Bottom_Upstream_X)
			
			Bottom_Downstream_X = Bottom_Upstream_X
			Bottom_Downstream_Y = Bottom_Upstream_Y
			
		End If
		
		' dX is a quarter of the Original spacing at the break: the first point at or ahead of
		' Bottom_Upstream_X and the point before it. Neighbours at x 0.30 and 0.26 give dX 0.01.
		Index = 1
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Bottom_Upstream_X
			Index = Index + 1
		Loop 
		
		dX = (Original_Air_Foil_Data_X(Index - 1, Airfoil) - Original_Air_Foil_Data_X(Index, Airfoil)) / 4
		
		' Turns the bottom flap points about the hinge, from the trailing end until 4 dX aft of
		' the downstream break.
		Index = 1
		Index_Radius_Mod = 0
		
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Bottom_Downstream_X + 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(Index, Airfoil), Original_Air_Foil_Data_Y(Index, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			Index = Index + 1
		Loop 
		
		' Adds three spline points at 3, 2 and 1 dX aft of the downstream break. Each is taken on
		' the unturned surface and then turned, giving the flap side of the break even spacing.
		Index_Delta = 3
		Do
			Index_Radius_Mod = Index_Radius_Mod + 1
			
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			Index_Delta = Index_Delta - 1
		Loop Until Index_Delta < 1
		
		' Skips Original points until 4 dX ahead of the upstream break. The fixed points in
		' between are replaced by the three spline points written after the break.
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Bottom_Upstream_X - 4 * dX
			Index = Index + 1
		Loop 
		
		' With an angle of zero or more, the turned downstream point and the fixed upstream point
		' start from the same nearest point and end R_Next apart. A gap over dX gets Index_Delta =
		' 1.5 × R_Next/dX points, rounded to Integer, each the previous point turned back by
		' Flap_Angle/(Index_Delta+1) along the circle about the hinge. Example: R_Next 0.03 and dX
		' 0.01 give 4.5, which rounds to 4 points and 5 equal steps. A gap under dX/3 drops the
		' turned point.
		If Flap_Angle(Airfoil) >= 0 Then
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			R_Next = ((Bottom_Upstream_X - Air_Foil_Data_X(Index_Radius_Mod, Airfoil)) ^ 2 + (Bottom_Upstream_Y - Air_Foil_Data_Y(Index_Radius_Mod, Airfoil)) ^ 2) ^ 0.5
			
			If R_Next > dX Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil)
					Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil)
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
				Next m
				
			ElseIf R_Next < dX / 3 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
		End If
		
		' Writes the fixed upstream break point, then three bottom-spline points 1, 2 and 3 dX
		' ahead of it.
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Bottom_Upstream_Y
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		' Copies the unchanged bottom surface forward until the leading point, where x stops
		' decreasing.
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Original_Air_Foil_Data_X(Index + 1, Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(Index, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(Index, Airfoil)
			Index = Index + 1
			
		Loop 
		
		' Steps both counters back one, so the next copy loop restarts at the last copied point
		' and overwrites its slot. The leading point and the top surface follow without a
		' duplicate.
		Index = Index - 1
		Index_Radius_Mod = Index_Radius_Mod - 1
		' dX is reset to a quarter of the top-surface spacing at the hinge. Index_Radius_Const
		' finds the first top point aft of Hinge_X and pairs it with the next one.
		Index_Radius_Const = Index
		
		Do Until Hinge_X(Airfoil) < Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)
			Index_Radius_Const = Index_Radius_Const + 1
		Loop 
		
		dX = (Original_Air_Foil_Data_X(Index_Radius_Const + 1, Airfoil) - Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)) / 4
		
		' Copies the fixed top surface up to 4 dX ahead of the hinge.
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) >= Hinge_X(Airfoil) - 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(Index, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(Index, Airfoil)
			Index = Index + 1
		Loop 
		
		' Goes back one point, then skips Original points until 4 dX aft of the hinge. The points
		' in between are replaced by the refined hinge region.
		Index = Index - 1
		
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) >= Hinge_X(Airfoil) + 4 * dX
			Index = Index + 1
		Loop 
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		' Reserves seven slots: fixed top-spline points at Hinge_X - 3, 2 and 1 dX, the hinge in
		' the middle, and top-spline points at Hinge_X + 1, 2 and 3 dX turned with the flap. For
		' this type the hinge lies on the top surface, and turning it about itself would change
		' nothing.
		Index_Radius_Mod = Index_Radius_Mod + 4
		
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Hinge_X(Airfoil)
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Hinge_Y(Airfoil)
		
		For Index_Delta = 1 To 3
			
			Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil) = Hinge_X(Airfoil) - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod - Index_Delta, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil))
			
			Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil) = Hinge_X(Airfoil) + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod + Index_Delta, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil))
			
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod + Index_Delta, Airfoil), Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod + Index_Delta, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
		Next Index_Delta
		
		' Index_Radius_Mod now points at the last of the seven slots, and the rest of the top
		' surface is turned to the trailing end.
		Index_Radius_Mod = Index_Radius_Mod + 3
		
		Do Until Index > Original_Foil_Data_Count(Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(Index, Airfoil), Original_Air_Foil_Data_Y(Index, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			Index = Index + 1
			
		Loop 
		
		' The number of written points becomes the new outline size before drawing.
		Foil_Data_Count(Airfoil) = Index_Radius_Mod
		
		Call Airfoil_Draw()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Type_1_Hinge")
		
	End Sub
	
	''' <summary>
	''' Mirror of Type_1_Hinge for a hinge on the bottom surface. The bottom gets the seven-slot
	''' hinge region, and the top carries the break. For a positive angle the top break is
	''' Top_Surface_Hinge_Break's intersection; otherwise it is the nearest top point, and a
	''' negative angle's gap is bridged.
	''' </summary>
	Private Sub Type_2_Hinge()
		
		Dim Y_Upper_Rotation, X_Upper_Rotation As Double
		
		On Error GoTo Err_Renamed
		
		Dim Temp_index As Integer
		Dim I, Index_Delta, Index_Radius_Mod, Index_Radius_Const As Integer
		Dim dX, R_Next As Double
		Dim m As Integer
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		If Flap_Angle(Airfoil) > 0 Then
			
			Call Top_Surface_Hinge_Break()
			
		Else
			
			Top_Upstream_X = Top_X_Minimum_Radius
			Top_Upstream_Y = Form1.Spline_Fit(Top_Spline_Count, Top_Upstream_X)
			
			Top_Downstream_X = Top_Upstream_X
			Top_Downstream_Y = Top_Upstream_Y
			
		End If
		
		' dX is a quarter of the Original bottom spacing at the hinge.
		I = 1
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Hinge_X(Airfoil)
			I = I + 1
		Loop 
		
		dX = (Original_Air_Foil_Data_X(I - 1, Airfoil) - Original_Air_Foil_Data_X(I, Airfoil)) / 4
		
		I = 1
		Index_Radius_Mod = 0
		
		' Turns the bottom flap points to 4 dX aft of the hinge, then goes back one point and
		' skips forward to 4 dX ahead of it.
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Hinge_X(Airfoil) + 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			I = I + 1
		Loop 
		
		I = I - 1
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Hinge_X(Airfoil) - 4 * dX
			I = I + 1
		Loop 
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		' Seven-slot hinge region, written aft to fore. Slots -3 to -1 are bottom-spline points at
		' Hinge_X + 3, 2 and 1 dX turned with the flap; the centre is the hinge; slots +1 to +3
		' are fixed points at Hinge_X - 1, 2 and 3 dX.
		Index_Radius_Mod = Index_Radius_Mod + 4
		
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Hinge_X(Airfoil)
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Hinge_Y(Airfoil)
		
		For Index_Delta = 1 To 3
			
			Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil) = Hinge_X(Airfoil) - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod + Index_Delta, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil))
			
			Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil) = Hinge_X(Airfoil) + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod - Index_Delta, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil))
			
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod - Index_Delta, Airfoil), Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod - Index_Delta, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			
		Next Index_Delta
		
		Index_Radius_Mod = Index_Radius_Mod + 3
		
		' Copies the bottom surface to the leading point, then steps back one as in Type_1_Hinge.
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Original_Air_Foil_Data_X(I + 1, Airfoil)
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
		Loop 
		
		Index_Radius_Mod = Index_Radius_Mod - 1
		I = I - 1
		' dX becomes a quarter of the top spacing at the top break, from the first top point aft
		' of Top_Upstream_X and the point before it.
		Index_Radius_Const = I
		
		Do Until Top_Upstream_X < Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)
			Index_Radius_Const = Index_Radius_Const + 1
		Loop 
		
		dX = (Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil) - Original_Air_Foil_Data_X(Index_Radius_Const - 1, Airfoil)) / 4
		
		' Copies fixed top points to 4 dX ahead of the top break. It then writes three top-spline
		' points leading up to the break and the break point itself.
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= Top_Upstream_X - 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
		Loop 
		
		I = I - 1
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Top_Upstream_Y
		
		' With a negative angle, the top downstream point turned with the flap becomes
		' X/Y_Upper_Rotation. A gap over dX is bridged by Index_Delta points, each the previous
		' point turned a further 1/(Index_Delta+1) of the flap rotation, starting from the
		' unturned break. A gap under dX/3 lets the turned point take the break point's slot.
		If Flap_Angle(Airfoil) < 0 Then
			
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Top_Downstream_X, Top_Downstream_Y, X_Upper_Rotation, Y_Upper_Rotation, -Flap_Angle(Airfoil) * Degree)
			
			R_Next = ((Top_Upstream_X - X_Upper_Rotation) ^ 2 + (Top_Upstream_Y - Y_Upper_Rotation) ^ 2) ^ 0.5
			
			If R_Next > dX Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
					
				Next m
				
			ElseIf R_Next < dX / 3 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = X_Upper_Rotation
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Y_Upper_Rotation
			
		End If
		
		' Three top-spline points at 1, 2 and 3 dX aft of the downstream break, turned with the
		' flap.
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta
		
		' The inverse turn gives the last written point's x on the unflapped surface. Skipping
		' Original points to one dX aft of it keeps the turned points below from overlapping the
		' ones just written.
		Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), X_Upper_Rotation, Y_Upper_Rotation, Flap_Angle(Airfoil) * Degree)
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= X_Upper_Rotation + dX
			I = I + 1
		Loop 
		
		' Turns the rest of the top surface to the trailing end; the count of written points
		' becomes Foil_Data_Count.
		Do Until I > Original_Foil_Data_Count(Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			I = I + 1
			
		Loop 
		
		Foil_Data_Count(Airfoil) = Index_Radius_Mod
		
		Call Airfoil_Draw()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Type_2_Hinge")
		
	End Sub
	
	''' <summary>
	''' Outline for a hinge midway between the surfaces (type 3), with a break on both. A positive
	''' angle uses Top_Surface_Hinge_Break and the nearest bottom point; otherwise
	''' Bottom_Surface_Hinge_Break and the nearest top point are used. The bottom half follows
	''' Type_1_Hinge's break handling, bridged only for a positive angle. The top half follows
	''' Type_2_Hinge's, bridged only for a negative angle, and neither surface gets a seven-slot
	''' hinge region.
	''' </summary>
	Private Sub Type_3_Hinge()
		
		Dim Y_Upper_Rotation, X_Upper_Rotation As Double
		
		On Error GoTo Err_Renamed
		
		Dim Temp_index As Integer
		Dim I, Index_Delta, Index_Radius_Mod, Index_Radius_Const As Integer
		Dim dX, R_Next As Double
		Dim m As Integer
		
		If Flap_Angle(Airfoil) > 0 Then
			
			Call Top_Surface_Hinge_Break()
			
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Bottom_Upstream_X = Bottom_X_Minimum_Radius
			Bottom_Upstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Bottom_Upstream_X)
			
			Bottom_Downstream_X = Bottom_Upstream_X
			Bottom_Downstream_Y = Bottom_Upstream_Y
			
		Else
			
			Call Bottom_Surface_Hinge_Break()
			
			For Temp_index = 1 To Top_Spline_Count
				Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Top_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
			Next Temp_index
			
			Top_Upstream_X = Top_X_Minimum_Radius
			Top_Upstream_Y = Form1.Spline_Fit(Top_Spline_Count, Top_Upstream_X)
			
			Top_Downstream_X = Top_Upstream_X
			Top_Downstream_Y = Top_Upstream_Y
			
		End If
		
		I = 1
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Upstream_X
			I = I + 1
		Loop 
		
		' A quarter of the Original spacing at the bottom break, as in Type_1_Hinge.
		dX = (Original_Air_Foil_Data_X(I - 1, Airfoil) - Original_Air_Foil_Data_X(I, Airfoil)) / 4
		
		I = 1
		Index_Radius_Mod = 0
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Downstream_X + 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			I = I + 1
		Loop 
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Upstream_X - 4 * dX
			I = I + 1
		Loop 
		
		' Only a positive angle bridges the bottom gap. Here the bottom break is the shared
		' nearest point, so the turned downstream point has moved off it by R_Next.
		If Flap_Angle(Airfoil) > 0 Then
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			
			For Temp_index = 1 To Bottom_Spline_Count
				Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
			Next Temp_index
			
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			R_Next = ((Bottom_Upstream_X - Air_Foil_Data_X(Index_Radius_Mod, Airfoil)) ^ 2 + (Bottom_Upstream_Y - Air_Foil_Data_Y(Index_Radius_Mod, Airfoil)) ^ 2) ^ 0.5
			
			If R_Next > dX Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil)
					Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil)
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
				Next m
				
			ElseIf R_Next < dX / 3 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
		End If
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Bottom_Upstream_Y
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Original_Air_Foil_Data_X(I + 1, Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
			
		Loop 
		
		I = I - 1
		Index_Radius_Mod = Index_Radius_Mod - 1
		Index_Radius_Const = I
		
		Do Until Top_Upstream_X < Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)
			Index_Radius_Const = Index_Radius_Const + 1
		Loop 
		
		' dX is reset to a quarter of the top spacing at the top break before the top half is
		' written.
		dX = (Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil) - Original_Air_Foil_Data_X(Index_Radius_Const - 1, Airfoil)) / 4
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= Top_Upstream_X - 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
		Loop 
		
		I = I - 1
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index

		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Top_Upstream_Y
		
		' Only a negative angle bridges the top gap. For positive angles the top break is already
		' an intersection, and upstream and downstream differ.
		If Flap_Angle(Airfoil) < 0 Then
			
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Top_Downstream_X, Top_Downstream_Y, X_Upper_Rotation, Y_Upper_Rotation, -Flap_Angle(Airfoil) * Degree)
			
			R_Next = ((Top_Upstream_X - X_Upper_Rotation) ^ 2 + (Top_Upstream_Y - Y_Upper_Rotation) ^ 2) ^ 0.5
			
			If R_Next > dX Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
					
				Next m
				
			ElseIf R_Next < dX / 3 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = X_Upper_Rotation
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Y_Upper_Rotation
			
		End If
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta
		
		' As in Type_2_Hinge, the inverse turn of the last written point sets where the copied
		' turned points resume.
		Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), X_Upper_Rotation, Y_Upper_Rotation, Flap_Angle(Airfoil) * Degree)
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= X_Upper_Rotation + dX
			I = I + 1
		Loop 
		
		Do Until I > Original_Foil_Data_Count(Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			I = I + 1
			
		Loop 
		
		Foil_Data_Count(Airfoil) = Index_Radius_Mod
		
		Call Airfoil_Draw()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Type_3_Hinge")
		
	End Sub
	
	''' <summary>
	''' Outline for type 4, with the hinge on the top surface and the bottom break fixed at
	''' BreakPoint_X. X_Rotation is the x on the unturned bottom surface whose turned image sits at
	''' the break. For angles of zero or more it stays at BreakPoint_X.
	''' </summary>
	Private Sub Type_4_Hinge()
		
		Dim Y_Rotated, X_Rotated As Double
		
		On Error GoTo Err_Renamed
		
		Dim Temp_index As Integer
		Dim I, Index_Delta, Index_Radius_Mod, Index_Radius_Const As Integer
		Dim dX, R_Next As Double
		Dim m, n As Integer
		Dim dX_initial As Double
		Dim X_Rotation, Y_Rotation As Double
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		X_Rotation = BreakPoint_X(Airfoil)
		
		If Flap_Angle(Airfoil) < 0 Then
			
			' Determine where the corresponding X_Rotation is needed to maintain hinge line
			
			dX_initial = 1
			
			' Turns the spline point at X_Rotation and shifts X_Rotation by the amount the turned
			' x misses BreakPoint_X. It stops within 1e-6 of the chord or after 20 passes.
			' Example: a turned x 0.004 aft of BreakPoint_X moves X_Rotation 0.004 forward.
			n = 1
			Do Until Math.Abs(dX_initial / Chord(Airfoil)) <= 0.000001 Or n >= 20
				
				Y_Rotation = Form1.Spline_Fit(Bottom_Spline_Count, X_Rotation)
				Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), X_Rotation, Y_Rotation, X_Rotated, Y_Rotated, -Flap_Angle(Airfoil) * Degree)
				dX_initial = BreakPoint_X(Airfoil) - X_Rotated
				X_Rotation = X_Rotation + dX_initial
				
				n = n + 1
				
			Loop 
			
		End If
		
		I = 1
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Upstream_X
			I = I + 1
		Loop 
		
		' An eighth, not a quarter, of the Original spacing at Bottom_Upstream_X, which matches
		' BreakPoint_X after Calculate_Hinge_Location or Rotation_Angle_Bar_Change.
		dX = (Original_Air_Foil_Data_X(I - 1, Airfoil) - Original_Air_Foil_Data_X(I, Airfoil)) / 8
		
		I = 1
		Index_Radius_Mod = 0
		
		' Turns the bottom flap points to 4 dX aft of X_Rotation. Three turned spline points at
		' X_Rotation + 3, 2 and 1 dX follow.
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= X_Rotation + 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			I = I + 1
		Loop 
		
		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = X_Rotation + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Upstream_X - 4 * dX
			I = I + 1
		Loop 
		
		' The flap side of the break is the spline point at X_Rotation turned with the flap.
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = X_Rotation
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		
		' Only angles of zero or more bridge the gap to the fixed break, using the arc points of
		' Type_1_Hinge. The thresholds are tighter: over dX/2 adds points, and under dX/8 drops
		' the turned point.
		If Flap_Angle(Airfoil) >= 0 Then
			
			R_Next = ((Bottom_Upstream_X - Air_Foil_Data_X(Index_Radius_Mod, Airfoil)) ^ 2 + (Bottom_Upstream_Y - Air_Foil_Data_Y(Index_Radius_Mod, Airfoil)) ^ 2) ^ 0.5
			
			If R_Next > dX / 2 Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil)
					Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil)
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
				Next m
				
			ElseIf R_Next < dX / 8 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
		End If
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Bottom_Upstream_Y
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Original_Air_Foil_Data_X(I + 1, Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
			
		Loop 
		
		I = I - 1
		Index_Radius_Mod = Index_Radius_Mod - 1
		Index_Radius_Const = I
		
		' Hinge region on the top surface as in Type_1_Hinge, with dX reset to a quarter of the
		' top spacing at the hinge.
		Do Until Hinge_X(Airfoil) < Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)
			Index_Radius_Const = Index_Radius_Const + 1
		Loop 
		
		dX = (Original_Air_Foil_Data_X(Index_Radius_Const + 1, Airfoil) - Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)) / 4
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= Hinge_X(Airfoil) - 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
		Loop 
		
		I = I - 1
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= Hinge_X(Airfoil) + 4 * dX
			I = I + 1
		Loop 
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		Index_Radius_Mod = Index_Radius_Mod + 4
		
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Hinge_X(Airfoil)
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Hinge_Y(Airfoil)
		
		For Index_Delta = 1 To 3
			
			Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil) = Hinge_X(Airfoil) - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod - Index_Delta, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod - Index_Delta, Airfoil))
			
			Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil) = Hinge_X(Airfoil) + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod + Index_Delta, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil))
			
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod + Index_Delta, Airfoil), Air_Foil_Data_X(Index_Radius_Mod + Index_Delta, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod + Index_Delta, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
		Next Index_Delta
		
		Index_Radius_Mod = Index_Radius_Mod + 3
		
		Do Until I > Original_Foil_Data_Count(Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			
			I = I + 1
			
		Loop 
		
		Foil_Data_Count(Airfoil) = Index_Radius_Mod
		
		Call Airfoil_Draw()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Type_4_Hinge")
		
	End Sub
	
	''' <summary>
	''' Outline for types 5 and 6, and for any type Calculate does not name. The bottom break is
	''' Calculate_Hinge_Location's equal-radius point. The top break is Top_Surface_Hinge_Break's
	''' intersection for a positive angle, or the nearest top point otherwise. The bottom half uses
	''' an eighth of the spacing and Type_4_Hinge's bridge thresholds, and the top half matches
	''' Type_2_Hinge.
	''' </summary>
	Private Sub Type_5and6_Hinge()
		
		Dim Y_Upper_Rotation, X_Upper_Rotation As Double
		
		On Error GoTo Err_Renamed
		
		Dim Temp_index As Integer
		Dim Index, Index_Delta, Index_Radius_Mod, Index_Radius_Const As Integer
		Dim dX As Double
		Dim R_Next As Double
		Dim m As Integer
		
		If Flap_Angle(Airfoil) > 0 Then
			
			Call Top_Surface_Hinge_Break()
			
		Else
			
			For Temp_index = 1 To Top_Spline_Count
				Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
				Spline_X(Temp_index) = Top_X_Temp(Temp_index)
				Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
			Next Temp_index
			
			Top_Upstream_X = Top_X_Minimum_Radius
			Top_Upstream_Y = Form1.Spline_Fit(Top_Spline_Count, Top_Upstream_X)
			
			Top_Downstream_X = Top_Upstream_X
			Top_Downstream_Y = Top_Upstream_Y
			
		End If
		
		Index = 1
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Bottom_Upstream_X
			Index = Index + 1
		Loop 
		dX = (Original_Air_Foil_Data_X(Index - 1, Airfoil) - Original_Air_Foil_Data_X(Index, Airfoil)) / 8
		
		Index = 1
		Index_Radius_Mod = 0
		
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Bottom_Downstream_X + 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(Index, Airfoil), Original_Air_Foil_Data_Y(Index, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			Index = Index + 1
		Loop 
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Bottom_Upstream_X - 4 * dX
			Index = Index + 1
		Loop 
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		
		' The turned downstream break. R_Next is its distance from the fixed upstream break, which
		' started at the same point.
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		
		R_Next = ((Bottom_Upstream_X - Air_Foil_Data_X(Index_Radius_Mod, Airfoil)) ^ 2 + (Bottom_Upstream_Y - Air_Foil_Data_Y(Index_Radius_Mod, Airfoil)) ^ 2) ^ 0.5
		
		If Flap_Angle(Airfoil) >= 0 Then
			
			If R_Next > dX / 2 Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil)
					Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil)
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
				Next m
				
			ElseIf R_Next < dX / 8 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
		End If
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Bottom_Upstream_Y
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) <= Original_Air_Foil_Data_X(Index + 1, Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(Index, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(Index, Airfoil)
			Index = Index + 1
			
		Loop 
		
		Index = Index - 1
		Index_Radius_Mod = Index_Radius_Mod - 1
		Index_Radius_Const = Index
		
		Do Until Top_Upstream_X < Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)
			Index_Radius_Const = Index_Radius_Const + 1
		Loop 
		
		' dX returns to a quarter of the top spacing at the top break.
		dX = (Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil) - Original_Air_Foil_Data_X(Index_Radius_Const - 1, Airfoil)) / 4
		
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) >= Top_Upstream_X - 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(Index, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(Index, Airfoil)
			Index = Index + 1
		Loop 
		
		Index = Index - 1
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Top_Upstream_Y
		
		' The negative-angle bridge on the top surface, as in Type_2_Hinge.
		If Flap_Angle(Airfoil) < 0 Then
			
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Top_Downstream_X, Top_Downstream_Y, X_Upper_Rotation, Y_Upper_Rotation, -Flap_Angle(Airfoil) * Degree)
			
			R_Next = ((Top_Upstream_X - X_Upper_Rotation) ^ 2 + (Top_Upstream_Y - Y_Upper_Rotation) ^ 2) ^ 0.5
			
			If R_Next > dX Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
					
				Next m
				
			ElseIf R_Next < dX / 3 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = X_Upper_Rotation
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Y_Upper_Rotation
			
		End If
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta
		
		Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), X_Upper_Rotation, Y_Upper_Rotation, Flap_Angle(Airfoil) * Degree)
		
		Do Until Original_Air_Foil_Data_X(Index, Airfoil) >= X_Upper_Rotation + dX
			Index = Index + 1
		Loop 
		
		Do Until Index > Original_Foil_Data_Count(Airfoil)
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(Index, Airfoil), Original_Air_Foil_Data_Y(Index, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			Index = Index + 1
		Loop 
		
		Foil_Data_Count(Airfoil) = Index_Radius_Mod
		
		Call Airfoil_Draw()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Type_5and6_Hinge")
		
	End Sub
	
	
	''' <summary>
	''' Outline for type 7, whose angle Type_7_Click and the bar keep at zero or below. Both breaks
	''' are the nearest points from Calculate_Hinge_Location, with no intersection search. The
	''' bottom gap is bridged whenever it exceeds dX, and the top gap only for a negative angle,
	''' using the arc points of Type_1_Hinge and Type_2_Hinge.
	''' </summary>
	Private Sub Type_7_Hinge()
		
		Dim Y_Upper_Rotation, X_Upper_Rotation As Double
		
		On Error GoTo Err_Renamed
		
		Dim Temp_index As Integer
		Dim I, Index_Delta, Index_Radius_Mod, Index_Radius_Const As Integer
		Dim dX, R_Next As Double
		Dim m As Integer
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		Top_Upstream_X = Top_X_Minimum_Radius
		
		Top_Upstream_Y = Form1.Spline_Fit(Top_Spline_Count, Top_Upstream_X)
		
		Top_Downstream_X = Top_Upstream_X
		Top_Downstream_Y = Top_Upstream_Y
		
		For Temp_index = 1 To Bottom_Spline_Count
			Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
		Next Temp_index
		
		Bottom_Upstream_X = Bottom_X_Minimum_Radius
		Bottom_Upstream_Y = Form1.Spline_Fit(Bottom_Spline_Count, Bottom_Upstream_X)
		
		Bottom_Downstream_X = Bottom_Upstream_X
		Bottom_Downstream_Y = Bottom_Upstream_Y
		
		I = 1
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Upstream_X
			I = I + 1
		Loop 
		
		dX = (Original_Air_Foil_Data_X(I - 1, Airfoil) - Original_Air_Foil_Data_X(I, Airfoil)) / 4
		
		I = 1
		Index_Radius_Mod = 0
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Downstream_X + 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			I = I + 1
		Loop 
		
		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Bottom_Upstream_X - 4 * dX
			I = I + 1
		Loop 
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Downstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		
		R_Next = ((Bottom_Upstream_X - Air_Foil_Data_X(Index_Radius_Mod, Airfoil)) ^ 2 + (Bottom_Upstream_Y - Air_Foil_Data_Y(Index_Radius_Mod, Airfoil)) ^ 2) ^ 0.5
		
		' There is no angle test here. At angle 0 the turned point equals the upstream point, so
		' R_Next is 0 and the dX/3 rule drops the point.
		If R_Next > dX Then
			
			Index_Delta = R_Next / dX + 0.5 * R_Next / dX
			
			For m = 1 To Index_Delta
				
				Index_Radius_Mod = Index_Radius_Mod + 1
				Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil)
				Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil)
				Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
			Next m
			
		ElseIf R_Next < dX / 3 Then 
			
			Index_Radius_Mod = Index_Radius_Mod - 1
			
		End If
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Bottom_Upstream_Y
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Bottom_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Bottom_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) <= Original_Air_Foil_Data_X(I + 1, Airfoil)
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
		Loop 
		
		I = I - 1
		Index_Radius_Mod = Index_Radius_Mod - 1
		Index_Radius_Const = I
		
		Do Until Top_Upstream_X < Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil)
			Index_Radius_Const = Index_Radius_Const + 1
		Loop 
		
		dX = (Original_Air_Foil_Data_X(Index_Radius_Const, Airfoil) - Original_Air_Foil_Data_X(Index_Radius_Const - 1, Airfoil)) / 4
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= Top_Upstream_X - 4 * dX
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Original_Air_Foil_Data_Y(I, Airfoil)
			I = I + 1
		Loop 
		
		I = I - 1
		
		For Temp_index = 1 To Top_Spline_Count
			Spline_Coef(Temp_index) = Top_Spline_Coef(Temp_index)
			Spline_X(Temp_index) = Top_X_Temp(Temp_index)
			Spline_Y(Temp_index) = Top_Y_Temp(Temp_index)
		Next Temp_index
		
		For Index_Delta = 3 To 1 Step -1
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X - Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
		Next Index_Delta
		
		Index_Radius_Mod = Index_Radius_Mod + 1
		Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Upstream_X
		Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Top_Upstream_Y
		
		' With a negative angle the turned flap leaves a gap at the top nearest point, handled as
		' in Type_2_Hinge.
		If Flap_Angle(Airfoil) < 0 Then
			
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Top_Downstream_X, Top_Downstream_Y, X_Upper_Rotation, Y_Upper_Rotation, -Flap_Angle(Airfoil) * Degree)
			
			R_Next = ((Top_Upstream_X - X_Upper_Rotation) ^ 2 + (Top_Upstream_Y - Y_Upper_Rotation) ^ 2) ^ 0.5
			
			If R_Next > dX Then
				
				Index_Delta = R_Next / dX + 0.5 * R_Next / dX
				
				For m = 1 To Index_Delta
					
					Index_Radius_Mod = Index_Radius_Mod + 1
					Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod - 1, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree / (Index_Delta + 1))
					
				Next m
				
			ElseIf R_Next < dX / 3 Then 
				
				Index_Radius_Mod = Index_Radius_Mod - 1
				
			End If
			
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = X_Upper_Rotation
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Y_Upper_Rotation
			
		End If
		
		For Index_Delta = 1 To 3
			Index_Radius_Mod = Index_Radius_Mod + 1
			Air_Foil_Data_X(Index_Radius_Mod, Airfoil) = Top_Downstream_X + Index_Delta * dX
			Air_Foil_Data_Y(Index_Radius_Mod, Airfoil) = Form1.Spline_Fit(Top_Spline_Count, Air_Foil_Data_X(Index_Radius_Mod, Airfoil))
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
		Next Index_Delta

        Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), X_Upper_Rotation, Y_Upper_Rotation, Flap_Angle(Airfoil) * Degree)
		
		Do Until Original_Air_Foil_Data_X(I, Airfoil) >= X_Upper_Rotation + dX
			I = I + 1
		Loop 
		
		Do Until I > Original_Foil_Data_Count(Airfoil)
			Index_Radius_Mod = Index_Radius_Mod + 1
			Rotation(Hinge_X(Airfoil), Hinge_Y(Airfoil), Original_Air_Foil_Data_X(I, Airfoil), Original_Air_Foil_Data_Y(I, Airfoil), Air_Foil_Data_X(Index_Radius_Mod, Airfoil), Air_Foil_Data_Y(Index_Radius_Mod, Airfoil), -Flap_Angle(Airfoil) * Degree)
			I = I + 1
		Loop 
		
		Foil_Data_Count(Airfoil) = Index_Radius_Mod
		
		Call Airfoil_Draw()
		
		Exit Sub
		
Err_Renamed: 
		
		Call Form1.SaveAllParametersOnError("frmFlap.Type_7_Hinge")
		
	End Sub
	
	''' <summary>
	''' Clears an off-screen buffer to white and hands it to Form1.Airfoil_Draw for the outline. It
	''' adds a small blue dot at the hinge, and for type 4 another at the break point, then shows
	''' the buffer on Big_Picture. It also copies the buffer to the clipboard as a bitmap 10 pixels
	''' smaller each way, which mnuHelp_Click later restores.
	''' </summary>
	Private Sub Airfoil_Draw()

        Dim Index_X, Index_Y As Integer
        Dim X_f, Y_f As Double

        Dim Blank_Brush As New SolidBrush(Color.White)
        Dim Blue_Brush As New SolidBrush(Color.FromArgb(255, 0, 0, 255))

        Dim MyCurrentContext As BufferedGraphicsContext
        Dim MyBuffer As BufferedGraphics
        MyCurrentContext = BufferedGraphicsManager.Current

        Dim Screen_Graphics As Graphics = Form1.Big_Picture.CreateGraphics
        MyBuffer = MyCurrentContext.Allocate(Screen_Graphics, Form1.Big_Picture.DisplayRectangle)

        MyBuffer.Graphics.FillRectangle(Blank_Brush, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))

        On Error GoTo Err_Renamed

        Form1.Airfoil_Draw(0, MyBuffer)

        X_f = Hinge_X(Airfoil) / Chord(Airfoil)
        Y_f = Hinge_Y(Airfoil) / Chord(Airfoil)

        ' Uses the mapping set in Load. Example: a hinge 0.25 chord aft of mid-chord on an
        ' 800-pixel-wide picture lands at 0.25 × 760 + 400 = 590.
        Index_X = X_f * Scale_Factor + Center_X
        Index_Y = -Y_f * Scale_Factor + Center_Y

        ' Subtracting half of Circle_Screen_Small centres the dot on the point.
        MyBuffer.Graphics.FillEllipse(Blue_Brush, New Rectangle(Index_X - Circle_Screen_Small / 2, Index_Y - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))

        If Flap_Type(Airfoil) = 4 Then

            Dim Temp_index As Integer

            For Temp_index = 1 To Bottom_Spline_Count
                Spline_Coef(Temp_index) = Bottom_Spline_Coef(Temp_index)
                Spline_X(Temp_index) = Bottom_X_Temp(Temp_index)
                Spline_Y(Temp_index) = Bottom_Y_Temp(Temp_index)
            Next Temp_index

            ' Type 4's break point is drawn on the unturned bottom spline at BreakPoint_X, so the
            ' bottom buffers are reloaded first.
            X_f = BreakPoint_X(Airfoil)

            Y_f = Form1.Spline_Fit(Bottom_Spline_Count, X_f)

            X_f = X_f / Chord(Airfoil)
            Y_f = Y_f / Chord(Airfoil)

            Index_X = X_f * Scale_Factor + Center_X
            Index_Y = -Y_f * Scale_Factor + Center_Y

            MyBuffer.Graphics.FillEllipse(Blue_Brush, New Rectangle(Index_X - Circle_Screen_Small / 2, Index_Y - Circle_Screen_Small / 2, Circle_Screen_Small, Circle_Screen_Small))

        End If

        MyBuffer.Render(Screen_Graphics)

        ' The bitmap is 10 pixels under Big_Picture in each direction, so the render loses the
        ' buffer's right and bottom edges.
        Dim Save_As_Bitmap As New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
        My.Computer.Clipboard.Clear()
        Using SaveAsBitmap_Graphic As Graphics = Graphics.FromImage(Save_As_Bitmap)
            MyBuffer.Render(SaveAsBitmap_Graphic)
            My.Computer.Clipboard.SetImage(Save_As_Bitmap)
        End Using
        Save_As_Bitmap.Dispose()

        Blue_Brush.Dispose()
        Blank_Brush.Dispose()
        MyBuffer.Dispose()
        Screen_Graphics.Dispose()

        Exit Sub

Err_Renamed: 

    End Sub
	
	''' <summary>
	''' Turns (X_Initial, Y_Initial) about (X_Rotation, Y_Rotation) by Rotation radians, clockwise
	''' for positive values with y up. The builders pass -Flap_Angle × Degree, so a positive flap
	''' angle lifts points aft of the hinge. Example: a point 1 aft of the hinge turned with -π/6
	''' ends 0.866 aft and 0.5 above.
	''' </summary>
	Private Sub Rotation(ByRef X_Rotation As Double, ByRef Y_Rotation As Double, ByRef X_Initial As Double, ByRef Y_Initial As Double, ByRef X_Final As Double, ByRef Y_Final As Double, ByRef Rotation As Double)
		
		Dim dx, dy As Double
		
		On Error GoTo Err_Renamed
		
		' Both offsets are taken before either output is written, so callers may pass the same
		' variables as input and output.
		dx = X_Initial - X_Rotation
		dy = Y_Initial - Y_Rotation
		X_Final = X_Rotation + dy * Math.Sin(Rotation) + dx * Math.Cos(Rotation)
		Y_Final = Y_Rotation + dy * Math.Cos(Rotation) - dx * Math.Sin(Rotation)
		
		Exit Sub
		
Err_Renamed: 
		
	End Sub
	
	''' <summary>
	''' Switches to type 1. An angle below -30, which only type 7's wider range allows, is clamped
	''' to -30 with the bar at 600. Otherwise the bar gets 300 - 10 × angle, so -12 gives 420. The
	''' hinge is then relocated and Type_1_Hinge is called directly instead of through Calculate.
	''' </summary>
	Private Sub Type_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Type_1.Click
		
		On Error GoTo Err_Renamed
		
		Flap_Type(Airfoil) = 1
		
        If Flap_Angle(Airfoil) < -30 Then

            Flap_Angle(Airfoil) = -30
            Angle.Text = "-30.0"
            Rotation_Angle_Bar.Value = 600

        Else

            Angle.Text = FormatNumber(Flap_Angle(Airfoil), 1)
            Rotation_Angle_Bar.Value = 300 - 10 * Flap_Angle(Airfoil)

        End If

        BreakPoint_Xc.Visible = False
        BreakPoint_X_Bar.Enabled = False
        Hinge_Yc.Visible = False
        Hinge_Y_Bar.Enabled = False

        Calculate_Hinge_Location()

        Type_1_Hinge()

        Exit Sub

Err_Renamed: 

        Call Form1.SaveAllParametersOnError("frmFlap.Type_1_Click")

    End Sub

	''' <summary>
	''' The same steps as Type_1_Click, for a hinge on the bottom surface.
	''' </summary>
	Private Sub Type_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Type_2.Click
		
		On Error GoTo Err_Renamed
		
		Flap_Type(Airfoil) = 2

        If Flap_Angle(Airfoil) < -30 Then

            Flap_Angle(Airfoil) = -30
            Angle.Text = "-30.0"
            Rotation_Angle_Bar.Value = 600

        Else

            Angle.Text = FormatNumber(Flap_Angle(Airfoil), 1)
            Rotation_Angle_Bar.Value = 300 - 10 * Flap_Angle(Airfoil)

        End If

        BreakPoint_Xc.Visible = False
        BreakPoint_X_Bar.Enabled = False
        Hinge_Yc.Visible = False
        Hinge_Y_Bar.Enabled = False

        Calculate_Hinge_Location()

        Type_2_Hinge()

        Exit Sub

Err_Renamed: 

        Call Form1.SaveAllParametersOnError("frmFlap.Type_2_Click")

    End Sub
	
	''' <summary>
	''' The same steps as Type_1_Click, with the hinge midway between the surfaces.
	''' </summary>
	Private Sub Type_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Type_3.Click
		
		On Error GoTo Err_Renamed
		
		Flap_Type(Airfoil) = 3

        If Flap_Angle(Airfoil) < -30 Then

            Flap_Angle(Airfoil) = -30
            Angle.Text = "-30.0"
            Rotation_Angle_Bar.Value = 600

        Else

            Angle.Text = FormatNumber(Flap_Angle(Airfoil), 1)
            Rotation_Angle_Bar.Value = 300 - 10 * Flap_Angle(Airfoil)

        End If

        BreakPoint_Xc.Visible = False
        BreakPoint_X_Bar.Enabled = False
        Hinge_Yc.Visible = False
        Hinge_Y_Bar.Enabled = False

        Calculate_Hinge_Location()

        Type_3_Hinge()

        Exit Sub

Err_Renamed: 

        Call Form1.SaveAllParametersOnError("frmFlap.Type_3_Click")

    End Sub
	
	''' <summary>
	''' The same angle clamp, but the break-point controls are shown.
	''' </summary>
	Private Sub Type_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Type_4.Click
		
		On Error GoTo Err_Renamed
		
		Flap_Type(Airfoil) = 4

        If Flap_Angle(Airfoil) < -30 Then

            Flap_Angle(Airfoil) = -30
            Angle.Text = "-30.0"
            Rotation_Angle_Bar.Value = 600

        Else

            Angle.Text = FormatNumber(Flap_Angle(Airfoil), 1)
            Rotation_Angle_Bar.Value = 300 - 10 * Flap_Angle(Airfoil)

        End If

        BreakPoint_Xc.Visible = True
        BreakPoint_X_Bar.Enabled = True

        Hinge_Yc.Visible = False
        Hinge_Y_Bar.Enabled = False

        ' Type 4 keeps the break point at or ahead of the hinge, so a break point at or aft of it
        ' is moved onto the hinge before its bar and label are set.
        If BreakPoint_X(Airfoil) >= Hinge_X(Airfoil) Then
            BreakPoint_X(Airfoil) = Hinge_X(Airfoil)
        End If

        BreakPoint_X_Bar.Value = (BreakPoint_X(Airfoil) / Chord(Airfoil) + 0.5) * 1000

        BreakPoint_Xc.Text = "front break point location: x/c = " & FormatNumber(BreakPoint_X_Bar.Value / 1000, 3)

        Calculate_Hinge_Location()

        Type_4_Hinge()

        Exit Sub

Err_Renamed: 

        Call Form1.SaveAllParametersOnError("frmFlap.Type_4_Click")

    End Sub
	
	''' <summary>
	''' The same steps as Type_1_Click, building through Type_5and6_Hinge.
	''' </summary>
	Private Sub Type_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Type_5.Click
		
		On Error GoTo Err_Renamed
		
		Flap_Type(Airfoil) = 5

        If Flap_Angle(Airfoil) < -30 Then

            Flap_Angle(Airfoil) = -30
            Angle.Text = "-30.0"
            Rotation_Angle_Bar.Value = 600

        Else

            Angle.Text = FormatNumber(Flap_Angle(Airfoil), 1)
            Rotation_Angle_Bar.Value = 300 - 10 * Flap_Angle(Airfoil)

        End If

        BreakPoint_Xc.Visible = False
        BreakPoint_X_Bar.Enabled = False
        Hinge_Yc.Visible = False
        Hinge_Y_Bar.Enabled = False

        Calculate_Hinge_Location()

        Type_5and6_Hinge()

        Exit Sub

Err_Renamed: 

        Call Form1.SaveAllParametersOnError("frmFlap.Type_5_Click")

    End Sub
	
	''' <summary>
	''' Type 6 shows the hinge-y controls and builds through Type_5and6_Hinge.
	''' </summary>
	Private Sub Type_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Type_6.Click
		
		On Error GoTo Err_Renamed
		
		Flap_Type(Airfoil) = 6

        If Flap_Angle(Airfoil) < -30 Then

            Flap_Angle(Airfoil) = -30
            Angle.Text = "-30.0"
            Rotation_Angle_Bar.Value = 600

        Else

            Angle.Text = FormatNumber(Flap_Angle(Airfoil), 1)
            Rotation_Angle_Bar.Value = 300 - 10 * Flap_Angle(Airfoil)

        End If

        BreakPoint_Xc.Visible = False
        BreakPoint_X_Bar.Enabled = False

        Hinge_Yc.Visible = True
        Hinge_Y_Bar.Enabled = True

        ' Takes the hinge height from the y/c bar's current value, so a bar at 40 gives Hinge_Y =
        ' -0.04 × Chord.
        Hinge_Yc.Text = "y/c = " & FormatNumber(-Hinge_Y_Bar.Value / 1000, 3)
        Hinge_Y(Airfoil) = -Hinge_Y_Bar.Value / 1000 * Chord(Airfoil)

        Calculate_Hinge_Location()

        Type_5and6_Hinge()

        Exit Sub

Err_Renamed: 

        Call Form1.SaveAllParametersOnError("frmFlap.Type_6_Click")

    End Sub
	
	Private Sub Type_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Type_7.Click
		
		On Error GoTo Err_Renamed
		
		Flap_Type(Airfoil) = 7

        ' Type 7 allows only zero or negative angles. A positive angle becomes 0 with the bar at
        ' 0; otherwise the bar gets -10 × angle, so -20 gives 200.
        If Flap_Angle(Airfoil) > 0 Then

            Flap_Angle(Airfoil) = 0
            Angle.Text = "0.0"
            Rotation_Angle_Bar.Value = 0

        Else

            Angle.Text = FormatNumber(Flap_Angle(Airfoil), 1)
            Rotation_Angle_Bar.Value = -10 * Flap_Angle(Airfoil)

        End If

        BreakPoint_Xc.Visible = False
        BreakPoint_X_Bar.Enabled = False

        Hinge_Yc.Visible = True
        Hinge_Y_Bar.Enabled = True

        ' As for type 6, the hinge height comes from the bar, and Calculate_Hinge_Location may
        ' then lower it to its limit under the bottom surface.
        Hinge_Yc.Text = "y/c = " & FormatNumber(-Hinge_Y_Bar.Value / 1000, 3)
        Hinge_Y(Airfoil) = -Hinge_Y_Bar.Value / 1000 * Chord(Airfoil)

        Calculate_Hinge_Location()

        Type_7_Hinge()

        Exit Sub

Err_Renamed: 

        Call Form1.SaveAllParametersOnError("frmFlap.Type_7_Click")

    End Sub
    
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click

        ' Accepts the flap. Unlike Cancel_Click, it leaves the edited Air_Foil_Data and flap
        ' settings in place before closing.
        Recalculation_Flag = True

        Close()

    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click

        ' Discards the edits by restoring Load's snapshot, including Flap_Creation_Flag. After a
        ' first-time cancel the airfoil is unflagged again, so the next Load re-copies the
        ' Original arrays from the restored points.
        Recalculation_Flag = False

        Call BlankDisplay()

        Foil_Data_Count(Airfoil) = Foil_Data_Count_Save
        Flap_Creation_Flag(Airfoil) = Flap_Creation_Flag_Save
        Hinge_X(Airfoil) = Hinge_X_Save
        BreakPoint_X(Airfoil) = BreakPoint_X_Save
        Hinge_Y(Airfoil) = Hinge_Y_Save
        Flap_Angle(Airfoil) = Flap_Angle_Save
        Flap_Type(Airfoil) = Flap_Type_Save
        Dim I As Integer
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X_Save(I)
            Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y_Save(I)
        Next I
        Close()

    End Sub
	
End Class
