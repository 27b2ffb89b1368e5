Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region
	Sub mnuFileSaveSurfaceCSV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveSurfaceCSV.Click
		On Error GoTo IO_Error_Handler
		' Only the current airfoil is checked; an empty current airfoil exports nothing even if
		' others have points.
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Call Me.Refresh()
		
		Dim A_Line_Up_S, Default_File_Name, File_Name_And_Path As String
		Dim Comma_Line, File_Name As String
		Dim I, J, K, L As Integer
		
		'UPGRADE_WARNING: Couldn't resolve default property of object Default_File_Name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Default_File_Name = ""
		' Joins all headers with " & ", e.g. "A & B Surface Results.csv" for two airfoils.
		For I = 0 To Num_Airfoil - 1
			'UPGRADE_WARNING: Couldn't resolve default property of object Default_File_Name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Default_File_Name = Default_File_Name & Header(I)
			If I <> Num_Airfoil - 1 Then
				'UPGRADE_WARNING: Couldn't resolve default property of object Default_File_Name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Default_File_Name = Default_File_Name & " & "
			End If
		Next I
		'UPGRADE_WARNING: Couldn't resolve default property of object Default_File_Name. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Default_File_Name = Default_File_Name & " Surface Results.csv"
		
		CommonDialog1Save.FileName = Default_File_Name
		CommonDialog1Save.InitialDirectory = Airfoil_Directory
		CommonDialog1Save.Filter = "CSV Files(*.csv)|*.csv| All Files (*.*)|*.*"
		CommonDialog1Save.FilterIndex = 1
		' This later assignment wins, so the dialog opens in Results_Directory, not
		' Airfoil_Directory.
		CommonDialog1Save.InitialDirectory = Results_Directory
		
		'Find the name of the file you want to save as, if cancel exit sub
		If CommonDialog1Save.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		' Data_File for the current airfoil now holds the CSV path, replacing any coordinate file
		' name.
		Data_File(Airfoil) = CommonDialog1Save.FileName
		A_Line_Up_S = Data_File(Airfoil)
		J = Len(A_Line_Up_S)
		' Scans back from the end of the chosen path to the last backslash (code 92) or "/" (47)
		' and keeps it, so "C:\Data\foil.csv" leaves "C:\Data\" as the results folder.
		K = Asc(Mid(A_Line_Up_S, J, 1))
		Do Until K = 92 Or K = 47
			J = J - 1
			K = Asc(Mid(A_Line_Up_S, J, 1))
		Loop 
		Results_Directory = Mid(A_Line_Up_S, 1, J)
		
		File_Name_And_Path = CommonDialog1Save.FileName
		' Writes a single space without appending, creating or emptying the file, so every later
		' write can append.
		My.Computer.FileSystem.WriteAllText(File_Name_And_Path, " ", False)
		
		For K = 0 To Num_Airfoil - 1
			
			File_Name = ""
			
			' In wing mode the first airfoil is labelled Root, the second MAC and every later one
			' Tip.
			If mnuWing.Checked Then
				If K = 0 Then
					File_Name = "Root: "
				ElseIf K = 1 Then 
					File_Name = "MAC: "
				Else
					File_Name = "Tip: "
				End If
			End If
			
			File_Name = File_Name & Header(K) & VB.vbCrLf
			My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf & vbCrLf, True)
			
			If mnuViscous.Checked Then
				' A single free stream speed and Reynolds number only belong here when they are
				' fixed; under constant lift or wing they vary per angle and are written per
				' column further down.
				If mnuConstantLift.Checked = False And mnuWing.Checked = False Then
					File_Name = ",," & "Free stream velocity:,,,"
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = File_Name & FormatNumber(Free_Stream(0, K), 3, , , ) & ",ft/sec"
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = ",,,,," & FormatNumber(0.3048 * Free_Stream(0, K), 3, , , ) & ",m/sec"
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = ",,,,Chord:," & FormatNumber(Chord(K), 2, , , ) & ",ft"
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = ",,,,," & FormatNumber(0.3048 * Chord(K), 2, , , ) & ",m"
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					File_Name = ",,," & "Reynolds Number:,," & Format(Reynolds(0, K), "0.000e-00")
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					If mnuKarmanTsien.Checked Then
						' Divides by a speed of sound in ft/sec that falls as MSL rises; at MSL =
						' 0 the root is about 1116.4, so 200 ft/sec gives Mach 0.179.
						File_Name = ",,," & "Mach Number:,," & FormatNumber(Free_Stream(0, K) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3, , , )
						My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					End If
				End If
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, vbCrLf, True)
				If Roughness <> 0 Then
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = ",,Surface roughness factor:,,," & FormatNumber(Roughness, 1, , , ) & ""
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				End If
				If Lower_LaminarTurbulent_Transition < 1 Then
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Lower_LaminarTurbulent_Transition, 3, , , )
					File_Name = ",Lower surface forced transition at:,,,," & Comma_Line & ",x/c"
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				End If
				If Upper_LaminarTurbulent_Transition < 1 Then
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Upper_LaminarTurbulent_Transition, 3, , , )
					File_Name = ",Upper surface forced transition at:,,,," & Comma_Line & ",x/c"
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				End If
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, vbCrLf, True)
				File_Name = ",,,"
				' Runs 0 To Num_Alpha inclusive, so there are Num_Alpha + 1 angle columns.
				For I = 0 To Num_Alpha
					If mnuWing.Checked Then
						'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
						Comma_Line = FormatNumber((Alpha(I, K) - Washout(K)) / Degree, 2, , , )
					Else
						'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
						Comma_Line = FormatNumber(Alpha(I, K) / Degree, 2, , , )
					End If
					' Five cells per angle here, matching the data rows; the 21 spaces start the
					' next cell.
					File_Name = File_Name & Comma_Line & ",degrees,,,," & Space(21)
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				If mnuConstantLift.Checked Or mnuWing.Checked Then
					File_Name = ",Free stream velocity:,,"
					For I = 0 To Num_Alpha
						'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
						Comma_Line = FormatNumber(Free_Stream(I, K), 3, , , )
						File_Name = File_Name & Comma_Line & ",ft/sec,,,,"
					Next I
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					File_Name = ",,,"
					For I = 0 To Num_Alpha
						'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
						Comma_Line = FormatNumber(0.3048 * Free_Stream(I, K), 3, , , )
						File_Name = File_Name & Comma_Line & ",m/sec,,,,"
					Next I
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					File_Name = ",Reynolds Number:,,"
					For I = 0 To Num_Alpha
						Comma_Line = Format(Reynolds(I, K), "0.000e-00")
						File_Name = File_Name & Comma_Line & ",,,,,"
					Next I
					My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					If mnuKarmanTsien.Checked Then
						File_Name = ",Mach Number:,,"
						For I = 0 To Num_Alpha
							'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
							Comma_Line = FormatNumber(Free_Stream(I, K) / ((2403.0835 * (59 - (0.00356616 * MSL) + 459.688)) ^ 0.5), 3, , , )
							File_Name = File_Name & Comma_Line & ",,,,,"
						Next I
						My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
					End If
				End If
				If mnuKarmanTsien.Checked Then
					'Identify any transonic mach numbers for the letters
					I = -1
					Do While I < Num_Alpha
						I = I + 1
						If Critical_Mach_Flag(I, K) Then
							I = Num_Alpha
							File_Name = ",,,"
							For J = 0 To Num_Alpha
								If Critical_Mach_Flag(J, K) Then
									File_Name = File_Name & "Critical Mach exceeded,,,,,"
								Else
									File_Name = File_Name & ",,,,,"
								End If
							Next J
							My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
						End If
					Loop 
				End If
				' The leading line break puts a blank line before the coefficients.
				File_Name = vbCrLf & ",Lift Coefficient:,,"
				For I = 0 To Num_Alpha
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Lift_Coef(I, K), 3, , , )
					File_Name = File_Name & Comma_Line & ",,,,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				
				File_Name = ",Pitch Coefficient:,,"
				For I = 0 To Num_Alpha
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Pitch_Mom_25(I, K), 3, , , )
					File_Name = File_Name & Comma_Line & ",,,,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				
				File_Name = ",Drag Coefficient:,,"
				For I = 0 To Num_Alpha
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Drag_Coef(I, K), 4, , , )
					File_Name = File_Name & Comma_Line & ",,,,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, " " & vbCrLf, True)
				File_Name = ",,,,,,"
				For I = 0 To Num_Alpha
					File_Name = File_Name & "Boundary,,,,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				File_Name = "X,Y,,"
				For I = 0 To Num_Alpha
					File_Name = File_Name & "Surface Velocity,,Pressure,Thickness,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				File_Name = "(x/c),(y/c),,"
				For I = 0 To Num_Alpha
					File_Name = File_Name & "(ft/sec),(m/sec),Coefficient,(x/c),,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
			Else
				File_Name = ",,,"
				For I = 0 To Num_Alpha
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Alpha(I, K) / Degree, 2, , , )
					' Four cells per angle in this branch, matching the shorter data rows without
					' thickness.
					File_Name = File_Name & Comma_Line & ",degrees,,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				File_Name = ",Lift Coefficient:,,"
				For I = 0 To Num_Alpha
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Lift_Coef(I, K), 3, , , )
					File_Name = File_Name & Comma_Line & ",,,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				File_Name = ",Pitch Coefficient:,,"
				For I = 0 To Num_Alpha
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					Comma_Line = FormatNumber(Pitch_Mom_25(I, K), 3, , , )
					File_Name = File_Name & Comma_Line & ",,,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, " " & vbCrLf, True)
				File_Name = "X,Y,,"
				For I = 0 To Num_Alpha
					File_Name = File_Name & "Surface Velocity,,Pressure,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
				File_Name = "(x/c),(y/c),,"
				For I = 0 To Num_Alpha
					File_Name = File_Name & "(ft/sec),(m/sec),Coefficient,,"
				Next I
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
			End If
			'Then write the X,Y data for this airfoil and surface speed and pressure coefficients for all values of the angle of attack
			For I = 1 To Foil_Data_Count(K)
				'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
				File_Name = FormatNumber((Air_Foil_Data_X(I, K) / Chord(K)) + 0.5, 4, , , ) & ","
				'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
				File_Name = File_Name & FormatNumber(Air_Foil_Data_Y(I, K) / Chord(K), 4, , , ) & ",,"
				' Each angle takes five cells here (ft/sec, m/sec, pressure, thickness, blank), or
				' four without the viscous column, matching the header rows above; changing one
				' without the others shifts every column.
				For L = 0 To Num_Alpha
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = File_Name & FormatNumber(Velocity(2 * I - 1, L, K), 2, , , ) & ","
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = File_Name & FormatNumber(0.3048 * Velocity(2 * I - 1, L, K), 2, , , ) & ","
					'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
					File_Name = File_Name & FormatNumber(Press_Coef(2 * I - 1, L, K), 3, , , ) & ","
					If mnuViscous.Checked Then
						File_Name = File_Name & FormatNumber(Boundary_Thickness(2 * I - 1, L, K) / Chord(K), 6, , , ) & ","
					End If
					File_Name = File_Name & ","
				Next L
				My.Computer.FileSystem.WriteAllText(File_Name_And_Path, File_Name & vbCrLf, True)
			Next I
			' Three blank lines separate one airfoil's block from the next.
			My.Computer.FileSystem.WriteAllText(File_Name_And_Path, " " & vbCrLf, True)
			My.Computer.FileSystem.WriteAllText(File_Name_And_Path, " " & vbCrLf, True)
			My.Computer.FileSystem.WriteAllText(File_Name_And_Path, " " & vbCrLf, True)
		Next K
		
		'Save in the initialisation file AeroFoil.ini
		
		Call SaveDirectoryInformation()
		
		Exit Sub
		
' Any error ends the export with a message; lines already appended stay in the file.
IO_Error_Handler: 
		MsgBox("The surface results file could not be completed." & VB.vbCrLf & Err.Description)
	End Sub
	''' <summary>
	''' Shows the save dialog for a coordinate file. On success, stores the path in Data_File and
	''' its folder in Airfoil_Directory. Cancel_Button_Set returns True when the user cancels or the dialog fails.
	''' </summary>
	Private Sub Generic_Airfoil_Save(ByRef Cancel_Button_Set As Boolean)
		Dim Default_File_Name, File_Name_And_Path As String
		Dim J, K As Integer
		Dim A_Line_Up_S As String
		
		'Load the command dialog box for saving files with sensible default file name
		
		Cancel_Button_Set = False
		
		' The default name comes from the header, so characters that are not allowed in a file
		' name can raise an error once the dialog is used.
		Default_File_Name = Header(Airfoil) & ".dat"
		CommonDialog1Save.FileName = Default_File_Name
		
		On Error GoTo Error_Msg_Exit
		
		CommonDialog1Save.InitialDirectory = Airfoil_Directory
		CommonDialog1Save.Filter = "(*.dat) |*.dat| (*.cor) |*.cor| All Files (*.*)|*.*"
		CommonDialog1Save.FilterIndex = 1
		
		CommonDialog1Save.InitialDirectory = Airfoil_Directory
		
		If CommonDialog1Save.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
			Cancel_Button_Set = True
		Else
			'Load the returned directive to the array data file for this airfoil
			Data_File(Airfoil) = CommonDialog1Save.FileName
			A_Line_Up_S = Data_File(Airfoil)
			
			'Locate the string from its right termination to the first \  and extract the directory information
			'Save the information
			
			K = Len(A_Line_Up_S)
			J = Asc(Mid(A_Line_Up_S, K, 1))
			' Same backward scan to the last backslash or "/", keeping it in Airfoil_Directory.
			Do Until J = 92 Or J = 47
				K = K - 1
				J = Asc(Mid(A_Line_Up_S, K, 1))
			Loop 
			Airfoil_Directory = Mid(A_Line_Up_S, 1, K)
		End If
		Exit Sub
		
Error_Msg_Exit: 
		
		' Errors 1 to 32000 are reported as a bad header-based name; any other number closes
		' silently. Cancel_Button_Set is set True in both cases.
		Cancel_Button_Set = True
		Select Case Err.Number
			Case 1 To 32000
				MsgBox("The preliminary file name is created using the Airfoil title lines." & VB.vbCrLf & "One or more may contain characters which are invalid in a file name.")
		End Select
	End Sub
	''' <summary>
	''' Writes the points from J to the end, then J back to 1, after a header line holding the count
	''' and J.
	''' </summary>
	Sub mnuAirfoilSaveMixed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAirfoilSaveMixed.Click
		Dim I, J As Integer
		Dim Num_Surface_Segments As Integer
		Dim Cancel_Button_Set As Boolean
		Dim Comma_Line, File_Name As String
		
		On Error GoTo IO_Error_Handler
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Call Me.Refresh()
		
		'Locate the lower part of the surface
		I = 1
		' Walks while X keeps falling; J ends at the first point where X rises again, the smallest
		' X. This relies on X rising again before the data ends.
		Do While Air_Foil_Data_X(I + 1, Airfoil) < Air_Foil_Data_X(I, Airfoil)
			I = I + 1
		Loop 
		J = I
		' Counts points J through the last one, e.g. nine points with the smallest X at 5 gives 5.
		Num_Surface_Segments = Foil_Data_Count(Airfoil) - I + 1
		
		Call Generic_Airfoil_Save(Cancel_Button_Set)
		If Cancel_Button_Set Then Exit Sub
		
		' Output mode replaces any existing file, and file number 1 must not already be open.
		FileOpen(1, Data_File(Airfoil), OpenMode.Output)
		PrintLine(1, Header(Airfoil))
		'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		PrintLine(1, FormatNumber(Num_Surface_Segments, 0, , , ), FormatNumber(J, 0, , , ))
		PrintLine(1)
		For I = J To Foil_Data_Count(Airfoil)
			'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			File_Name = FormatNumber((Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil)) + 0.5, 7, , , )
			' Right-aligns each value in a 12-character field, e.g. "0.0123457" gets 3 leading
			' spaces; a value longer than 12 characters makes Space fail and jumps to the error
			' handler.
			Comma_Line = Space(12 - Len(File_Name)) & File_Name
			'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			File_Name = FormatNumber(Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil), 7, , , )
			Comma_Line = Comma_Line & Space(12 - Len(File_Name)) & File_Name
			PrintLine(1, Comma_Line)
		Next I
		
		PrintLine(1)
		' The first points are written in reverse, so both blocks start at the same point J.
		For I = J To 1 Step -1
			'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			File_Name = FormatNumber((Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil)) + 0.5, 7, , , )
			Comma_Line = Space(12 - Len(File_Name)) & File_Name
			'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			File_Name = FormatNumber(Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil), 7, , , )
			Comma_Line = Comma_Line & Space(12 - Len(File_Name)) & File_Name
			PrintLine(1, Comma_Line)
		Next I
		
		FileClose(1)
		
		Call SaveDirectoryInformation()
		
		Exit Sub
		
' Errors, including a failed open or write, close the file and end the save with a message.
IO_Error_Handler: 
		MsgBox("The airfoil file could not be saved." & VB.vbCrLf & Err.Description)
		FileClose(1)
	End Sub
	''' <summary>
	''' Writes all points in stored order after the header line, with no count line.
	''' </summary>
	Sub mnuAirfoilSaveBottomFirst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAirfoilSaveBottomFirst.Click
		Dim I As Integer
		Dim Cancel_Button_Set As Boolean
		Dim Comma_Line, File_Name As String
		
		On Error GoTo IO_Error_Handler
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub
		
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Call Me.Refresh()
		
		Call Generic_Airfoil_Save(Cancel_Button_Set)
		If Cancel_Button_Set Then Exit Sub
		
		FileOpen(1, Data_File(Airfoil), OpenMode.Output)
		PrintLine(1, Header(Airfoil))
		For I = 1 To Foil_Data_Count(Airfoil)
			'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			File_Name = FormatNumber((Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil)) + 0.5, 7, , , )
			Comma_Line = Space(12 - Len(File_Name)) & File_Name
			'UPGRADE_WARNING: TriState property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
			File_Name = FormatNumber(Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil), 7, , , )
			Comma_Line = Comma_Line & Space(12 - Len(File_Name)) & File_Name
			PrintLine(1, Comma_Line)
		Next I
		FileClose(1)
		
		Call SaveDirectoryInformation()
		
		Exit Sub
		
IO_Error_Handler: 
		FileClose(1)
	End Sub
End Class
