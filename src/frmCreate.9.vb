' Computes lift and pitching-moment coefficients for the current airfoil by summing a pressure
' term over each panel between consecutive surface points. It then shows both values,
' sign-flipped, on the Lift and Pitch labels, and any runtime error passes the method name to
' SaveAllCreationParametersOnError.
Option Strict Off
Option Explicit On

Partial Friend Class frmCreate
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region 
	
	Private Sub Inviscid_Lift_Pitch()
        On Error GoTo Err_
        'UPGRADE_NOTE: i was upgraded to i_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        Dim i_Renamed As Integer
		Dim k, l As Double
		Dim x_qc As Double
		Dim y_qc As Double
		Dim a1 As Double
		Dim a2 As Double
		x_qc = 0.25 'Most airfoil designs are referenced to the quarter chord (CLmax etc)
		y_qc = 0#
		Dim dCp As Double
		Dim Cl As Double
		Cl = 0#
		Dim Cm As Double
		Cm = 0#
		Dim Vt1, Vt2 As Double
		' Each pass handles the panel from point i to point i+1, so i runs from 1 to count-1.
		For i_Renamed = 1 To Foil_Data_Count(Airfoil) - 1
			Vt1 = V(i_Renamed) * Math.Abs((Math.Cos(0.5 * Circle_Theta(i_Renamed) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(i_Renamed) - Alpha_Zero(Airfoil))))
			Vt2 = V(i_Renamed + 1) * Math.Abs((Math.Cos(0.5 * Circle_Theta(i_Renamed + 1) - A_O_A - Alpha_Zero(Airfoil)) / Math.Cos(0.5 * Circle_Theta(i_Renamed + 1) - Alpha_Zero(Airfoil))))
			' Panel pressure comes from the mean endpoint speed; speeds 1.2 and 1.0 give 1 - 1.1^2
			' = -0.21.
			dCp = 1 - ((0.5 * (Vt1 + Vt2)) ^ 2)
			' The difference of both endpoints projected on the angle-of-attack direction is the
			' panel width k that weights dCp in Cl.
			a1 = X_Data(i_Renamed) * Math.Cos(A_O_A) + Y_Data(i_Renamed) * Math.Sin(A_O_A)
			a2 = X_Data(i_Renamed + 1) * Math.Cos(A_O_A) + Y_Data(i_Renamed + 1) * Math.Sin(A_O_A)
			k = a1 - a2
			Cl = Cl + (dCp * k)
			k = X_Data(i_Renamed) - X_Data(i_Renamed + 1)
			l = Y_Data(i_Renamed) - Y_Data(i_Renamed + 1)
			' The moment is taken about (x_qc, y_qc), with the panel midpoint as lever arm.
			Cm = Cm - dCp * (((0.5 * (X_Data(i_Renamed) + X_Data(i_Renamed + 1))) - x_qc) * k + ((0.5 * (Y_Data(i_Renamed) + Y_Data(i_Renamed + 1))) - y_qc) * l)
		Next 
		' The Pi*A_O_A*Cm term is added only when the sum is not exactly zero.
		If Cl <> 0 Then
			Cl = Cl + (Pi * A_O_A * Cm)
		End If
		Lift.Text = "Lift Coef" & vbCrLf & FormatNumber(-Cl, 3)
		Pitch.Text = "Pitch Mom" & vbCrLf & FormatNumber(-Cm, 3)
		
		Exit Sub
		
Err_: 
		Call SaveAllCreationParametersOnError("Inviscid_Lift_Pitch")
	End Sub
End Class
