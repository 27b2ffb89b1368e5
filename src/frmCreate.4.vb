' Edits the shape parameters of the current airfoil (index Airfoil) through scroll bars and keeps
' the bars and labels in step with the stored arrays. Each scroll handler turns the new bar
' position into a parameter value. Some handlers then re-solve equations 13, 14 and 15 by
' adjusting other parameters. Each handler calls Satisfy_Convergence, sets Modified_Airfoil_Flag
' and redraws, and most of them call Update_Bars so that every bar reflects the solved values. The
' mnuUpper check chooses whether the top or the bottom surface is edited, and the First..Fifth
' checks choose which of the six slope segments on that surface is shown. A menu preset loads a
' symmetric default airfoil and syncs the option menu checks.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Friend Class frmCreate
    Inherits System.Windows.Forms.Form
    
    ''' <summary>
    ''' Every bar formula here is the inverse of its scroll handler's conversion, so calling this
    ''' after a solve moves the bars to the converged values. Temp4 is the slope segment index: the
    ''' upper surface maps First..Fifth to 6..2 and falls back to 1, and the lower surface maps them
    ''' to 7..11 and falls back to 12. First therefore always selects the pair 6 and 7, where the
    ''' two surfaces meet.
    ''' </summary>
    Public Sub Update_Bars()
      ' Any runtime error, such as a value outside a scroll bar's range, jumps to the empty label
      ' at the end, so the remaining bars and labels keep their old contents and no message
      ' appears.
      On Error GoTo Err_Renamed
        Dim Temp4 As Integer
        Dim Temp2 As Double
        
        If mnuUpper.Checked = True Then
            
            If First.Checked = True Then
                Temp4 = 6
            Else
                If Second.Checked = True Then
                    Temp4 = 5
                Else
                    If Third.Checked = True Then
                        Temp4 = 4
                    Else
                        If Forth.Checked = True Then
                            Temp4 = 3
                        Else
                            If Fifth.Checked = True Then
                                Temp4 = 2
                            Else
                                Temp4 = 1
                            End If
                        End If
                    End If
                End If
            End If
            
            '+++++++++++++++++ CHORD LOCATION +++++++++++++++++
        
            '+++++++++++++++++ SLOPE BAR (Camber Slope or Chamber) +++++++++++++++++
            
            'Update Front Bars
            
            '+++++++++++++++++ Ending Bars +++++++++++++++++
            '+++++++++++++++++ Pressure Recovery Bars +++++++++++++++++
            Chord_Location_Bar.Value = 47 - Theta_Slope(Temp4, Airfoil)
            ' The bar above runs opposite to Theta_Slope (47 minus the index). The default
            ' Theta_Slope(1)=16 gives 31, the same position the lower formula gives
            ' Theta_Slope(12)=76 (76-45), so mirrored segments line up. (1+cos θ)/2 maps the
            ' circle angle to a chord fraction in [0,1]: θ=0 gives 1 and θ=π gives 0.
            Chord_X.Text = "Chord Location: " & FormatNumber(((1 + Cos(Circle_Theta(Theta_Slope(Temp4, Airfoil)))) / 2), 3)
            ' The bar equals 8000 minus 1000 times the Cl shown in the next label, since both use
            ' the same factor scaled by 1000. For example, Slope/Degree = 10 gives Cl 1.097 and a
            ' bar value of about 6903.
            Slope_Bar.Value = 8000 - 109.66227 * Slope(Temp4, Airfoil) / Degree
            Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * (Slope(Temp4, Airfoil) / Degree), 3)
            ' Stored as one minus the fraction of 10000, so End_V 0.7612 shows at 2388.
            ' End_V_Bar_Change applies the inverse.
            End_V_Bar.Value = 10000 - End_V(Airfoil) * 10000
            ' A top end slope of 0.443 shows at 557, and End_Slope_Bar_Change inverts this.
            End_Slope_Bar.Value = 1000 - End_Slope_Top(Airfoil) * 1000
            ' The top recovery slope is the bar value divided by 10000, so 1.5 sits at 15000.
            Pressure_Recovery_Slope_Bar.Value = Top_Pressure_Recovery_Slope(Airfoil) * 10000
            ' Temp2 is the chord-fraction step between circle indices Theta_Slope(1)-1 and
            ' Theta_Slope(1). Dividing the per-step slope times dTheta by it reports the entry
            ' slope per unit of chord.
            Temp2 = (1 + Cos(Circle_Theta(Theta_Slope(1, Airfoil)))) / 2 - (1 + Cos(Circle_Theta(Theta_Slope(1, Airfoil) - 1))) / 2
            Entry_Slope.Text = FormatNumber((Top_Pressure_Recovery_Slope(Airfoil) * dTheta) / Temp2, 3)
            ' The top trailing edge is measured between circle indices 1 and 2, the first two data
            ' points.
            Temp2 = (1 + Cos(Circle_Theta(2))) / 2 - (1 + Cos(Circle_Theta(1))) / 2
            Trailing_Edge_Slope.Text = FormatNumber((End_Slope_Top(Airfoil) * dTheta) / Temp2, 3)
            
            '+++++++++++++++++ END MAGNITUDE +++++++++++++++++
            Pressure_Recovery_Magnitude_Bar.Value = 30000 - 20000 * (Top_Pressure_Recovery(Airfoil) - 0.5)
            ' The magnitude bar above uses 30000 - 20000*(PR - 0.5): PR 0.5 gives 30000, 1.5 gives
            ' 10000, and the default 1.2258 gives about 15484.
            Pressure_Recovery_Magnitude.Text = FormatNumber(Top_Pressure_Recovery(Airfoil), 3)
            '+++++++++++++++++++++++++++++++++++++++++++++
            '+++++++++++++++++++++++++++++++++++++++++++++
            '++++++++++++              ++++++++++++++++++++
            '++++++++++++ BOTTOM SIDE ++++++++++++++++++++++
            '++++++++++++              ++++++++++++++++++++
            '+++++++++++++++++++++++++++++++++++++++++++++
            '+++++++++++++++++++++++++++++++++++++++++++++
        
        Else
            
            ' On the lower surface the index runs the other way, from 7 next to the top's 6 out to
            ' 12.
            If First.Checked = True Then
                Temp4 = 7
            Else
                If Second.Checked = True Then
                    Temp4 = 8
                Else
                    If Third.Checked = True Then
                        Temp4 = 9
                    Else
                        If Forth.Checked = True Then
                            Temp4 = 10
                        Else
                            If Fifth.Checked = True Then
                                Temp4 = 11
                            Else
                                Temp4 = 12
                            End If
                        End If
                    End If
                End If
            End If
            
            '+++++++++++++++++ CHORD LOCATION +++++++++++++++++
        
            '+++++++++++++++++ SLOPE BAR (Camber Slope or Chamber) +++++++++++++++++
            
            'Update Front Bars
            
            '+++++++++++++++++ Ending Bars +++++++++++++++++
            '+++++++++++++++++ Pressure Recovery Bars +++++++++++++++++
            Chord_Location_Bar.Value = Theta_Slope(Temp4, Airfoil) - 45
            Chord_X.Text = "Chord Location: " & FormatNumber(((1 + Cos(Circle_Theta(Theta_Slope(Temp4, Airfoil)))) / 2), 3)
            Slope_Bar.Value = 8000 - 109.66227 * (Slope(Temp4, Airfoil) / Degree)
            Slope_Degree.Text = "Design Cl: " & FormatNumber(0.10966227 * Slope(Temp4, Airfoil) / Degree, 3)
            End_V_Bar.Value = 10000 - End_V(Airfoil) * 10000
            ' The bottom end slope enters with the opposite sign, so the default -0.443 also shows
            ' at 557, matching the top.
            End_Slope_Bar.Value = 1000 + End_Slope_Bottom(Airfoil) * 1000
            ' The bottom recovery slope is negated, so the default -1.5 also sits at 15000.
            Pressure_Recovery_Slope_Bar.Value = -Bottom_Pressure_Recovery_Slope(Airfoil) * 10000
            ' The bottom entry step is measured from Theta_Slope(12) to the next circle index,
            ' mirroring the top's step before Theta_Slope(1).
            Temp2 = (1 + Cos(Circle_Theta(Theta_Slope(12, Airfoil) + 1))) / 2 - (1 + Cos(Circle_Theta(Theta_Slope(12, Airfoil)))) / 2
            Entry_Slope.Text = FormatNumber((Bottom_Pressure_Recovery_Slope(Airfoil) * dTheta) / Temp2, 3)
            ' The bottom trailing edge is measured between the last two data points,
            ' Foil_Data_Count-1 and Foil_Data_Count.
            Temp2 = (1 + Cos(Circle_Theta(Foil_Data_Count(Airfoil)))) / 2 - (1 + Cos(Circle_Theta(Foil_Data_Count(Airfoil) - 1))) / 2
            Trailing_Edge_Slope.Text = FormatNumber((End_Slope_Bottom(Airfoil) * dTheta) / Temp2, 3)
            '+++++++++++++++++ END MAGNITUDE +++++++++++++++++
            Pressure_Recovery_Magnitude_Bar.Value = Str(30000 - 20000 * (Bottom_Pressure_Recovery(Airfoil) - 0.5))
            ' The bar above uses the same magnitude mapping as the top surface.
            Pressure_Recovery_Magnitude.Text = FormatNumber(Bottom_Pressure_Recovery(Airfoil), 3)
        
        End If
    
        ' End_V is shared by both surfaces, so its label is set after either branch.
        End_Magnitude.Text = FormatNumber(End_V(Airfoil), 3)
        Exit Sub
Err_Renamed:
        
    End Sub
    
    ''' <summary>
    ''' Converts the bar position back to an end slope and refreshes the trailing edge label. Only
    ''' Satisfy_Convergence runs afterwards, with no equation solve and no Update_Bars.
    ''' Front_Control=False with Recovery_Control=True marks the edit as belonging to the recovery
    ''' side.
    ''' </summary>
    Private Sub End_Slope_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles End_Slope_Bar.Scroll
      On Error GoTo Err_Renamed
        Dim Temp As Double
        
        Front_Control = False
        Recovery_Control = True
        
        If mnuUpper.Checked = True Then
            
            ' Inverse of Update_Bars: 557 gives 0.443.
            End_Slope_Top(Airfoil) = (1000 - eventArgs.NewValue) / 1000
            Temp = (1 + Cos(Circle_Theta(2))) / 2 - (1 + Cos(Circle_Theta(1))) / 2
            Trailing_Edge_Slope.Text = FormatNumber((End_Slope_Top(Airfoil) * dTheta) / Temp, 3)
        Else
            ' The bottom slope uses the opposite sign: 557 gives -0.443.
            End_Slope_Bottom(Airfoil) = (eventArgs.NewValue - 1000) / 1000
            Temp = (1 + Cos(Circle_Theta(Foil_Data_Count(Airfoil)))) / 2 - (1 + Cos(Circle_Theta(Foil_Data_Count(Airfoil) - 1))) / 2
            Trailing_Edge_Slope.Text = FormatNumber((End_Slope_Bottom(Airfoil) * dTheta) / Temp, 3)
        End If
        
        Satisfy_Convergence()
        Modified_Airfoil_Flag = True
        
        If ContinuousDisplay_Option = True Then
            Create_Airfoil()
        End If
        
        ' Create_Airfoil runs on every move here, before Velocity_Draw, whatever
        ' ContinuousDisplay_Option is.
        Create_Airfoil()
        Velocity_Draw()
        Exit Sub
Err_Renamed:
        
    End Sub
    
    ''' <summary>
    ''' Sets End_V from the bar, then re-solves whichever of equations 13, 14 and 15 the convergence
    ''' check reports, by adjusting the recovery magnitudes, the end slopes or the innermost camber
    ''' slopes.
    ''' </summary>
    Private Sub End_V_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles End_V_Bar.Scroll
      On Error GoTo Err_Renamed
        Dim i As Integer
        Dim k As Integer
        Dim Iteration_Control As Double
        Dim Convergence_Count As Integer
        Dim Iterations As Integer
        Dim Temp As Double
        
        Front_Control = False
        Recovery_Control = True
        ' Inverse of Update_Bars: 2388 gives 0.7612.
        End_V(Airfoil) = (10000 - Val(CStr(eventArgs.NewValue))) / 10000
        
        '+++++++++++++++ Second Layer Convergence Loop +++++++++++++++++++
        Iterations = 1
        ' The outer loop relies on this call to refresh Iteration_Control, which is tested against
        ' 1e-10, and Convergence_Count, which selects equation 13, 14 or 15.
        Convergence_Loop_Error(Iteration_Control, Convergence_Count)
        ' Iterations starts at 1, so there are at most 19 outer passes.
        Do While Iteration_Control > 10 ^ -10 And Iterations < 20 'Do main loop 20 times, unless convergence is achieved
            
            '+++++++++++++++++++++++++++++ Equation 13 +++++++++++++++++++++++++++++++++
            If Convergence_Count = 13 Then
            
                k = 1
                Temp = 1
                ' There are up to 49 inner passes. Each one rebuilds the velocity profile and then
                ' P, because Equation_13 reads P and would otherwise see stale values.
                Do While Math.Abs(Temp) > 10 ^ -6 And k < 50
                    
                    Velocity_Profile()
                        
                    For i = 1 To Foil_Data_Count(Airfoil)
                        P(i) = P_Function(i)
                    Next i
                
                    Temp = Equation_13(P)
                    
                    ' Both recovery magnitudes move by a quarter of the residual in the same
                    ' direction.
                    Top_Pressure_Recovery(Airfoil) = Top_Pressure_Recovery(Airfoil) + Temp / 4
                    Bottom_Pressure_Recovery(Airfoil) = Bottom_Pressure_Recovery(Airfoil) + Temp / 4
                    k = k + 1
                Loop
            End If
            
            '++++++++++++++++++++++++++++ Equation 14 ++++++++++++++++++++++++++++++++++++
            If Convergence_Count = 14 Then
            
                If TrailingEdgeAdjust_Option = False Then
                    Converge_Equation14_Front()
                Else
                    k = 1
                    Temp = 1
                    ' In trailing edge mode the end slopes are adjusted first.
                    Do While Math.Abs(Temp) > 10 ^ -11 And k < 50
                    
                        Velocity_Profile()
                            
                        For i = 1 To Foil_Data_Count(Airfoil)
                            P(i) = P_Function(i)
                        Next i
                    
                        Temp = Equation_14(P)
                        
                        ' The top and bottom slopes move 3.5 times the residual in opposite
                        ' directions and are clamped to [-1,1]. For example, Temp=0.01 takes 0.443
                        ' to 0.408 and -0.443 to -0.408.
                        End_Slope_Top(Airfoil) = End_Slope_Top(Airfoil) - Temp * 3.5
                        If End_Slope_Top(Airfoil) < -1 Then
                            End_Slope_Top(Airfoil) = -1
                        End If
                        
                        If End_Slope_Top(Airfoil) > 1 Then
                            End_Slope_Top(Airfoil) = 1
                        End If
                            
                        End_Slope_Bottom(Airfoil) = End_Slope_Bottom(Airfoil) + Temp * 3.5
                        If End_Slope_Bottom(Airfoil) > 1 Then
                            End_Slope_Bottom(Airfoil) = 1
                        End If
                        
                        If End_Slope_Bottom(Airfoil) < -1 Then
                            End_Slope_Bottom(Airfoil) = -1
                        End If
                        
                        k = k + 1
                        
                    Loop
                    
                    
                    '------------ Is Trailing Edge Continued -------------------
                    If Math.Abs(Temp) > 10 ^ -11 Then
                        
                        k = 1
                        Temp = 1
                        
                        Do While Math.Abs(Temp) > 10 ^ -11 And k < 50
                            
                            Velocity_Profile()
                                
                            For i = 1 To Foil_Data_Count(Airfoil)
                                    
                                P(i) = P_Function(i)
                            Next i
                        
                            Temp = Equation_14(P)
                            
                            If Symmetric_Create_Option = True Then 'Using Magnitude of Top Slope Only
                                ' In symmetric mode only Slope(6) is stepped, and
                                ' Symmetric_Option_Selected is called afterwards on every pass.
                                Slope(6, Airfoil) = Slope(6, Airfoil) - Temp / 4
                                
                                ' Slope(6) must stay at or above Slope(5) and at or below 72.95
                                ' degrees.
                                If Slope(6, Airfoil) < Slope(5, Airfoil) Or Slope(6, Airfoil) / Degree > 72.95 Then
                                    
                                    If Slope(6, Airfoil) < Slope(5, Airfoil) Then
                                        ' This partially undoes the step, for a net change of
                                        ' -Temp/4 + 0.24*Temp = -0.01*Temp.
                                        Slope(6, Airfoil) = Slope(6, Airfoil) + Temp * 0.24
                                        ' Restores Slope(1) ≤ ... ≤ Slope(6) by lowering the
                                        ' earlier slopes. It runs from 5 downwards, so each slope
                                        ' is compared with a neighbour that has already been
                                        ' fixed.
                                        For i = 5 To 1 Step -1
                                            If Slope(i, Airfoil) > Slope(i + 1, Airfoil) Then
                                                Slope(i, Airfoil) = Slope(i + 1, Airfoil)
                                            End If
                                        Next i
                                    Else
                                        Slope(6, Airfoil) = 72.95 * Degree
                                    End If
                                    
                                    
                                    
                                End If
                                
                                Symmetric_Option_Selected()
                                
                            Else
                                
                                ' In asymmetric mode Slope(6) and Slope(7) each move by half the
                                ' residual, in opposite directions.
                                Slope(6, Airfoil) = Slope(6, Airfoil) - Temp / 2
                                If Slope(6, Airfoil) < Slope(5, Airfoil) Or Slope(6, Airfoil) / Degree > 72.95 Then
                                    
                                    If Slope(6, Airfoil) < Slope(5, Airfoil) Then
                                            
                                        ' The net change is again a small step: -Temp/2 +
                                        ' 0.49*Temp = -0.01*Temp.
                                        Slope(6, Airfoil) = Slope(6, Airfoil) + Temp * 0.49
                                        
                                        For i = 5 To 1 Step -1
                                            If Slope(i, Airfoil) > Slope(i + 1, Airfoil) Then
                                                Slope(i, Airfoil) = Slope(i + 1, Airfoil)
                                            End If
                                        Next i
                                    Else
                                        Slope(6, Airfoil) = 72.95 * Degree
                                    End If
                                End If
                                
                                Slope(7, Airfoil) = Slope(7, Airfoil) + Temp / 2
                                ' Slope(7) must stay at or below Slope(6) and at or above -72.95
                                ' degrees.
                                If Slope(7, Airfoil) > Slope(6, Airfoil) Or Slope(7, Airfoil) / Degree < (-72.95) Then
                                    
                                    If Slope(7, Airfoil) > Slope(6, Airfoil) Then
                                        
                                        Slope(7, Airfoil) = Slope(7, Airfoil) - Temp * 0.49
                                        
                                        ' Keeps Slope(7) ≤ Slope(8) ≤ ... ≤ Slope(12) by raising
                                        ' the later slopes, as in the default airfoil where the
                                        ' bottom slopes climb from -0.095 toward -0.032.
                                        For i = 8 To 12
                                            If Slope(i, Airfoil) < Slope(i - 1, Airfoil) Then
                                                Slope(i, Airfoil) = Slope(i - 1, Airfoil)
                                            End If
                                        Next i
                                    Else
                                        Slope(7, Airfoil) = (-72.95) * Degree
                                    End If
                                End If
                                
                            End If
                            
                            k = k + 1
                        Loop
                        
                    End If
                    
                End If
                
            End If
                    
            '++++++++++++++++++++++++++++ Equation 15 +++++++++++++++++++++++++++++++++++++
            If Convergence_Count = 15 And Symmetric_Create_Option = False Then
                    
                ' Equation 15 is solved only for asymmetric airfoils. Unlike equation 13, it moves
                ' the two recovery magnitudes in opposite directions.
                k = 1
                Temp = 1
                
                k = 1
                Do While Math.Abs(Temp) > 10 ^ -11 And k < 50
                    
                    Velocity_Profile()
                        
                    For i = 1 To Foil_Data_Count(Airfoil)
                        P(i) = P_Function(i)
                    Next i
                    
                    Temp = Equation_15(P)
                        
                    Top_Pressure_Recovery(Airfoil) = Top_Pressure_Recovery(Airfoil) + Temp / 4
                    Bottom_Pressure_Recovery(Airfoil) = Bottom_Pressure_Recovery(Airfoil) - Temp / 4
                    k = k + 1
                        
                Loop
            End If
            
            Iterations = Iterations + 1
            Convergence_Loop_Error(Iteration_Control, Convergence_Count)
        
        Loop
        
        ' Update_Bars follows so that the end slope, magnitude and slope bars show whatever the
        ' solve changed.
        Satisfy_Convergence()
        Modified_Airfoil_Flag = True
        Update_Bars()
        
        If ContinuousDisplay_Option = True Then
            Create_Airfoil()
        End If
        
        Velocity_Draw()
        Exit Sub
Err_Renamed:
        
    End Sub
    
    ''' <summary>
    ''' Sets the selected surface's recovery magnitude, then solves equations 13 and 15 on the other
    ''' recovery magnitude with a secant method. There are up to 199 outer passes.
    ''' </summary>
    Private Sub Pressure_Recovery_Magnitude_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Pressure_Recovery_Magnitude_Bar.Scroll
      On Error GoTo Err_Renamed
        Dim i As Integer
        Dim k As Integer
        Dim Iteration_Control As Double
        Dim Convergence_Count As Integer
        Dim Iterations As Integer
        Dim Temp As Double
        Dim Temp2 As Double
        Dim Temp3 As Double
        Dim Temp4 As Double
        Dim Temp_m As Double
        Dim Pressure_Exponent As Double
        
        Front_Control = False
        Recovery_Control = True

        If mnuUpper.Checked = True Then
            
            ' Inverse of Update_Bars: 30000 gives 0.5, and 10000 gives 1.5.
            Top_Pressure_Recovery(Airfoil) = 0.5 + (30000 - eventArgs.NewValue) / 20000
        
        Else
            
            Bottom_Pressure_Recovery(Airfoil) = 0.5 + (30000 - eventArgs.NewValue) / 20000
        
        End If

        '+++++++++++++++ Second Layer Convergence Loop +++++++++++++++++++
        Iterations = 1
        Convergence_Loop_Error(Iteration_Control, Convergence_Count)
        Do While Iteration_Control > 10 ^ -10 And Iterations < 200 'Do main loop 200 times, unless convergence is achieved
            
            '+++++++++++++++++++++++++++++ Equation 13 +++++++++++++++++++++++++++++++++
            If Convergence_Count = 13 Then
            
                k = 1
                ' One evaluation and a full-residual step give the two starting points (Temp3,
                ' Temp) and (Temp4, next residual) that the secant loop needs.
                Velocity_Profile()
                    
                For i = 1 To Foil_Data_Count(Airfoil)
                    P(i) = P_Function(i)
                Next i
            
                Temp = Equation_13(P)
                
                ' With mnuLower checked the top magnitude is solved; otherwise the bottom one is.
                ' This leaves the value just set from the bar untouched when the surfaces are
                ' chosen through mnuUpper and mnuLower.
                If mnuLower.Checked = True Then
                    Temp3 = Top_Pressure_Recovery(Airfoil)
                    Top_Pressure_Recovery(Airfoil) = Top_Pressure_Recovery(Airfoil) + Temp
                    Temp4 = Top_Pressure_Recovery(Airfoil)
                Else
                    Temp3 = Bottom_Pressure_Recovery(Airfoil)
                    Bottom_Pressure_Recovery(Airfoil) = Bottom_Pressure_Recovery(Airfoil) + Temp
                    Temp4 = Bottom_Pressure_Recovery(Airfoil)
                End If
                
                Do While Math.Abs(Temp) > 10 ^ -12 And k < 50
                     
                    Velocity_Profile()
                        
                    For i = 1 To Foil_Data_Count(Airfoil)
                        P(i) = P_Function(i)
                    Next i
                
                    Temp2 = Equation_13(P)
                    Pressure_Exponent = (Temp2 - Temp)
                    ' If two residuals are equal the slope is undefined, so the value is left
                    ' where it is for that pass.
                    If System.Math.Abs(Pressure_Exponent) > 10 ^ -20 Then
                        ' Temp_m is the inverse slope through (Temp3, Temp) and (Temp4, Temp2),
                        ' and Temp3 - Temp_m*Temp is where that line crosses zero. For example,
                        ' with 1.0→0.2 and 1.2→0.1, Temp_m=-2 and the new value is 1.4.
                        Temp_m = (Temp4 - Temp3) / Pressure_Exponent
                        If mnuLower.Checked = True Then
                            Top_Pressure_Recovery(Airfoil) = Temp3 - Temp_m * Temp
                        Else
                            Bottom_Pressure_Recovery(Airfoil) = Temp3 - Temp_m * Temp
                        End If
                    End If
                    ' Shifts the newest point into the older slot so the next pass uses the two
                    ' latest estimates.
                    Temp3 = Temp4
                    Temp = Temp2
                    If mnuLower.Checked = True Then
                        Temp4 = Top_Pressure_Recovery(Airfoil)
                    Else
                        Temp4 = Bottom_Pressure_Recovery(Airfoil)
                    End If

                    k = k + 1
                Loop

            End If
    
            '++++++++++++++++++++++++++++ Equation 14 ++++++++++++++++++++++++++++++++++++
            If Convergence_Count = 14 Then
            
                If TrailingEdgeAdjust_Option = False Then
                    Converge_Equation14_Front()
                Else
                    ' Unlike End_V_Bar_Change, the trailing edge case is delegated entirely to
                    ' Converge_Equation14_End.
                    Converge_Equation14_End()
                End If
                
            End If
                    
            '++++++++++++++++++++++++++++ Equation 15 +++++++++++++++++++++++++++++++++++++
            If Convergence_Count = 15 Then
            
                k = 1
                Velocity_Profile()
                    
                For i = 1 To Foil_Data_Count(Airfoil)
                    P(i) = P_Function(i)
                Next i
            
                Temp = Equation_15(P)
                
                If mnuLower.Checked = True Then
                    Temp3 = Top_Pressure_Recovery(Airfoil)
                    Top_Pressure_Recovery(Airfoil) = Top_Pressure_Recovery(Airfoil) + Temp
                    Temp4 = Top_Pressure_Recovery(Airfoil)
                Else
                    Temp3 = Bottom_Pressure_Recovery(Airfoil)
                    ' For equation 15 the bottom's first step subtracts the residual. The secant
                    ' steps that follow take their direction from the data.
                    Bottom_Pressure_Recovery(Airfoil) = Bottom_Pressure_Recovery(Airfoil) - Temp
                    Temp4 = Bottom_Pressure_Recovery(Airfoil)
                End If
                
                Do While Math.Abs(Temp) > 10 ^ -12 And k < 50
                     
                    Velocity_Profile()
                        
                    For i = 1 To Foil_Data_Count(Airfoil)
                        P(i) = P_Function(i)
                    Next i
                
                    Temp2 = Equation_15(P)
                    Pressure_Exponent = (Temp2 - Temp)
                    If System.Math.Abs(Pressure_Exponent) > 10 ^ -20 Then
                        Temp_m = (Temp4 - Temp3) / Pressure_Exponent
                        If mnuLower.Checked = True Then
                            Top_Pressure_Recovery(Airfoil) = Temp3 - Temp_m * Temp
                        Else
                            Bottom_Pressure_Recovery(Airfoil) = Temp3 - Temp_m * Temp
                        End If
                    End If
                    Temp3 = Temp4
                    Temp = Temp2
                    If mnuLower.Checked = True Then
                        Temp4 = Top_Pressure_Recovery(Airfoil)
                    Else
                        Temp4 = Bottom_Pressure_Recovery(Airfoil)
                    End If

                    k = k + 1
                Loop

            End If
            
            
            Iterations = Iterations + 1
            Convergence_Loop_Error(Iteration_Control, Convergence_Count)
        
        Loop
        
        Satisfy_Convergence()
        Modified_Airfoil_Flag = True
        Update_Bars()
        
        If ContinuousDisplay_Option = True Then
            Create_Airfoil()
        End If
        
        Velocity_Draw()
        Exit Sub
Err_Renamed:
        
    End Sub
    
    ''' <summary>
    ''' Sets the selected surface's recovery entry slope from the bar and refreshes its label. No
    ''' equation solve runs here, only Satisfy_Convergence.
    ''' </summary>
    Private Sub Pressure_Recovery_Slope_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Pressure_Recovery_Slope_Bar.Scroll
      On Error GoTo Err_Renamed
        Dim Temp As Double
        
        Front_Control = False
        Recovery_Control = True

        If mnuUpper.Checked = True Then
            
            ' The top slope is bar/10000, so 15000 gives 1.5.
            Top_Pressure_Recovery_Slope(Airfoil) = eventArgs.NewValue / 10000
            Temp = (1 + Cos(Circle_Theta(Theta_Slope(1, Airfoil)))) / 2 - (1 + Cos(Circle_Theta(Theta_Slope(1, Airfoil) - 1))) / 2
            Entry_Slope.Text = FormatNumber((Top_Pressure_Recovery_Slope(Airfoil) * dTheta) / Temp, 3)
        
        Else
            
            ' The bottom slope is negated, so the same 15000 gives -1.5.
            Bottom_Pressure_Recovery_Slope(Airfoil) = (0 - eventArgs.NewValue) / 10000
            Temp = (1 + Cos(Circle_Theta(Theta_Slope(12, Airfoil) + 1))) / 2 - (1 + Cos(Circle_Theta(Theta_Slope(12, Airfoil)))) / 2
            Entry_Slope.Text = FormatNumber((Bottom_Pressure_Recovery_Slope(Airfoil) * dTheta) / Temp, 3)
        
        End If
        
        Satisfy_Convergence()
        Modified_Airfoil_Flag = True
        Update_Bars()
        
        If ContinuousDisplay_Option = True Then
            Create_Airfoil()
        End If
        
        Velocity_Draw()
        Exit Sub
Err_Renamed:
        
    End Sub
    
    ''' <summary>
    ''' Copies the option globals onto the menu checks. The leading edge and trailing edge items
    ''' always end up with exactly one of the two checked.
    ''' </summary>
    Private Sub Option_Flag_Set()
      On Error GoTo Err_Renamed
        
        If TrailingEdgeAdjust_Option = True Then
            mnuTrailingEdgeAdjust.Checked = True
            mnuLeadingEdgeAdjust.Checked = False
        Else
            mnuTrailingEdgeAdjust.Checked = False
            mnuLeadingEdgeAdjust.Checked = True
        End If
        
        mnuContinuousDisplay.Checked = ContinuousDisplay_Option
        mnuSymmetric.Checked = Symmetric_Create_Option
        mnuContinuousSlope.Checked = ContinuousSlope_Option
        Exit Sub
Err_Renamed:
        ' Any error is reported with its number in a message box.
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Option_Flag_Set subroutine." & vbCrLf & "Please report all errors to support@wingdesign.example")
        
    End Sub
    
    Private Sub Airfoil_Name_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Name.TextChanged
        ' Every edit of the name box, including a programmatic one, updates both Header and
        ' Design_Name.
        Header(Airfoil) = Airfoil_Name.Text
        Design_Name(Airfoil) = Airfoil_Name.Text
    End Sub
    ''' <summary>
    ''' Loads a built-in symmetric airfoil into the current slot, regenerates it and shows the upper
    ''' surface's first segment.
    ''' </summary>
    Public Sub mnuAirfoilDefault1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAirfoilDefault1.Click
      On Error GoTo Err_Renamed
        
        Header(Airfoil) = "Default Symmetric"
        ' Setting Text raises Airfoil_Name_TextChanged when the text changes, which also copies
        ' the name into Design_Name.
        Airfoil_Name.Text = Header(Airfoil)
        
        mnuAirfoilDefault1.Checked = True
        mnuAirfoilDefault2.Checked = False
        
        ' The options are set before Option_Flag_Set so that the menu checks match them.
        ContinuousDisplay_Option = True
        TrailingEdgeAdjust_Option = True
        Symmetric_Create_Option = True
        Option_Flag_Set()
        
        End_V(Airfoil) = 0.7612
    
        End_Slope_Top(Airfoil) = 0.443
        Top_Pressure_Recovery(Airfoil) = 1.22581822820098
        Top_Pressure_Recovery_Slope(Airfoil) = 1.5
        
        ' Every bottom value is the negative of its top counterpart, which makes the default
        ' airfoil symmetric.
        End_Slope_Bottom(Airfoil) = -0.443
        Bottom_Pressure_Recovery(Airfoil) = 1.22581822820098
        Bottom_Pressure_Recovery_Slope(Airfoil) = -1.5
        
        Alpha_Zero(Airfoil) = 0.0000001
        ' The slopes mirror each other as Slope(13-i) = -Slope(i), and each Theta_Slope pair sums
        ' to 92 (16+76, 43+49). The slopes rise from index 1 to 6 and from index 7 to 12, the
        ' ordering that the equation 14 solve maintains.
        Slope(1, Airfoil) = 0.0318309889444078 * 1
        Theta_Slope(1, Airfoil) = 16
        Slope(2, Airfoil) = 0.0318309889444078 * 1
        Theta_Slope(2, Airfoil) = 26
        Slope(3, Airfoil) = 0.0318309889444078 * 1
        Theta_Slope(3, Airfoil) = 31
        Slope(4, Airfoil) = 0.0477464834166116 * 1
        Theta_Slope(4, Airfoil) = 38
        Slope(5, Airfoil) = 0.0636619778888155 * 1
        Theta_Slope(5, Airfoil) = 41
        Slope(6, Airfoil) = 0.0954929668332233 * 1
        Theta_Slope(6, Airfoil) = 43
        Slope(7, Airfoil) = 0 - 0.0954929668332233 * 1
        Theta_Slope(7, Airfoil) = 49
        Slope(8, Airfoil) = 0 - 0.0636619778888155 * 1
        Theta_Slope(8, Airfoil) = 51
        Slope(9, Airfoil) = 0 - 0.0477464834166116 * 1
        Theta_Slope(9, Airfoil) = 54
        Slope(10, Airfoil) = 0 - 0.0318309889444078 * 1
        Theta_Slope(10, Airfoil) = 61
        Slope(11, Airfoil) = 0 - 0.0318309889444078 * 1
        Theta_Slope(11, Airfoil) = 66
        Slope(12, Airfoil) = 0 - 0.0318309889444078 * 1
        Theta_Slope(12, Airfoil) = 76
        
        ' The preset is saved before any display or generation step runs.
        Save_Parameters()
        
        ' The bars reflect whichever surface and segment checks were active before this preset.
        ' The upper surface's first segment is only selected further down.
        Update_Bars()
        
        Velocity_Profile()
        Generate_Airfoil()
        
        ' If generation sets ErrorFlag, the method stops before selecting the upper first segment
        ' and before drawing.
        If ErrorFlag = True Then Exit Sub
        
        Front_Control = True
        mnuUpper.Checked = True
        First.Checked = True
        Recovery_Control = False
        
        Velocity_Draw()
        
        ' The freshly loaded preset counts as unmodified, unlike any later bar edit.
        Modified_Airfoil_Flag = False
        Exit Sub
Err_Renamed:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the frmCreate.mnuAirfoilDefault1_Click subroutine." & vbCrLf & "Please report all errors to support@wingdesign.example")
        
    End Sub
End Class
