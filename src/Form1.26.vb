' Writes the computed surface results of every loaded airfoil to a user-chosen text file as
' fixed-width columns. After the save dialog, each airfoil k gets a title, then one of two header
' layouts depending on mnuViscous. Both layouts put one column group per angle of attack, 0
' through Num_Alpha, followed by one row per surface point. The first write truncates the file and
' every later write appends to it, so the order of calls is the order of the output. Any runtime
' error jumps to Cancel_Save, which reports it; a partly written file is left as it is.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
#Region "Imports"
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Data.OleDb

#End Region

Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	Sub mnuFileSaveSurfaceText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveSurfaceText.Click
		Dim k, m, p As Integer
		Dim Temp_String, Temp_String1 As String
        Dim Temp_String0 As String
		Dim X As Integer
		' Taken from the current culture so the padding loops below look for the same separator
		' that FormatNumber produces, for example "," on a German system.
		Dim DecimalSeparator As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
		
		
        ' Every failure in the handler lands here, including file I/O and Space being called with
        ' a negative count when a formatted value is longer than its field.
        On Error GoTo Cancel_Save
		' A zero point count for the current airfoil skips everything and falls through to
		' Cancel_Save with no error, so nothing is shown.
		If Foil_Data_Count(Airfoil) Then
			
			Big_Picture.Image = My.Computer.Clipboard.GetImage
			Me.Refresh()
			
			Dim Description As String = ""
			' Builds the suggested file name by joining all headers with " & ". For headers "A"
			' and "B" the result is "A & B Surface Results.txt".
			For k = 0 To (Num_Airfoil - 1)
				Description = Description & Header(k)
				If k <> (Num_Airfoil - 1) Then Description = Description & " & "
			Next k
			Description = Description & " Surface Results.txt"
			
			CommonDialog1Save.FileName = Description
			CommonDialog1Save.InitialDirectory = Airfoil_Directory
			CommonDialog1Save.Filter = "Text Files(*.txt)|*.txt| All Files (*.*)|*.*"
			
			CommonDialog1Save.FilterIndex = 1
            CommonDialog1Save.InitialDirectory = Results_Directory
            If Not (CommonDialog1Save.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                Temp_String = CommonDialog1Save.FileName
                ' Records the chosen path for the current airfoil in Data_File.
                Data_File(Airfoil) = Temp_String
                ' Walks back from the last character to the final backslash (92) or "/" (47). For
                ' "C:\Data\a.txt", Results_Directory becomes "C:\Data\" with the trailing
                ' backslash.
                p = Len(Temp_String)
                m = Asc(VB.Mid(Temp_String, p, 1))

                Do Until m = 92 Or m = 47
                    p = p - 1
                    m = Asc(VB.Mid(Temp_String, p, 1))
                Loop

                Results_Directory = VB.Mid(Temp_String, 1, p)

                Temp_String1 = CommonDialog1Save.FileName
                ' Writing a single space with append set to False creates or empties the file, so
                ' the appends that follow never mix with an older file's content.
                My.Computer.FileSystem.WriteAllText(Temp_String1, " ", False)
                For k = 0 To (Num_Airfoil - 1)

                    Temp_String0 = ""
                    ' In wing mode the first airfoil is labelled Root, the second MAC, and every
                    ' later index is labelled Tip.
                    If mnuWing.Checked Then
                        If k = 0 Then
                            Temp_String0 &= "Root: "
                        Else
                            If k = 1 Then
                                Temp_String0 &= "MAC: "
                            Else
                                Temp_String0 &= "Tip: "
                            End If
                        End If
                    End If
                    Temp_String0 = Temp_String0 + Header(k) & vbCrLf
                    My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf & vbCrLf, True)
                    If mnuViscous.Checked Then
                        ' The single-value conditions block is written only when speed is the same
                        ' for every angle. In constant-lift or wing mode, speed, Reynolds and Mach
                        ' vary per angle and are written as rows under the angle header instead.
                        If Not (mnuConstantLift.Checked Or mnuWing.Checked) Then
                            Temp_String = FormatNumber(Free_Stream(0, k), 3)
                            ' Space(8 - Len) right-aligns the value in an 8-character field. A
                            ' value longer than 8 characters makes the count negative, which
                            ' raises an error.
                            Temp_String0 = Space(8) & "Free stream velocity: " & Space(8 - Len(Temp_String)) & Temp_String & " ft/sec"
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            ' Multiplying by 0.3048 converts feet to metres, so 100 ft/sec is
                            ' written as 30.480 m/sec.
                            Temp_String = FormatNumber(0.3048 * Free_Stream(0, k), 3)
                            Temp_String0 = Space(30) & Space(8 - Len(Temp_String)) & Temp_String & " m/sec"
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            Temp_String = FormatNumber(Chord(k), 2)
                            Temp_String0 = Space(23) & "Chord: " & Space(8 - Len(Temp_String)) & Temp_String & " ft"
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            Temp_String = FormatNumber(0.3048 * Chord(k), 2)
                            Temp_String0 = Space(30) & Space(8 - Len(Temp_String)) & Temp_String & " m"
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)

                            ' Writes Reynolds in scientific form; the exponent sign appears only
                            ' when it is negative. For example, 1234567 becomes "1.235e06", which
                            ' exactly fills the 8-character field.
                            Temp_String = Format(Reynolds(0, k), "0.000e-00")

                            Temp_String0 = Space(13) & "Reynolds Number: " & Space(8 - Len(Temp_String)) & Temp_String
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            If mnuKarmanTsien.Checked Then
                                ' Divides speed by a sound speed taken as the square root of
                                ' 2403.0835 times a temperature of 59 minus 0.00356616 per unit of
                                ' MSL plus 459.688. At MSL 0 that root is about 1116.4, so 200
                                ' ft/sec gives 0.179.
                                Temp_String = FormatNumber(Free_Stream(0, k) / ((2403.0835 * ((59 - (0.00356616 * MSL)) + 459.688)) ^ 0.5), 3)
                                Temp_String0 = Space(17) & "Mach Number: " & Space(8 - Len(Temp_String)) & Temp_String
                                My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            End If
                        End If
                        ' The roughness line appears only when the factor is nonzero.
                        If Roughness <> 0 Then
                            Temp_String = FormatNumber(Roughness, 1)
                            Temp_String0 = "    Surface roughness factor: " & Space(8 - Len(Temp_String)) & Temp_String
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        End If
                        ' A transition point is listed only below 1. A value of 1 or more is left
                        ' out of the file.
                        If Lower_LaminarTurbulent_Transition < 1 Then
                            Temp_String = FormatNumber(Lower_LaminarTurbulent_Transition, 3)
                            Temp_String0 = Space(4) & "Lower surface forced transition from laminar to turbulent flow at: " & _
                                Space(8 - Len(Temp_String)) & Temp_String & " x/c"
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        End If
                        If Upper_LaminarTurbulent_Transition < 1 Then
                            Temp_String = FormatNumber(Upper_LaminarTurbulent_Transition, 3)
                            Temp_String0 = Space(4) & "Upper surface forced transition from laminar to turbulent flow at: " & _
                                Space(8 - Len(Temp_String)) & Temp_String & " x/c"
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        End If

                        My.Computer.FileSystem.WriteAllText(Temp_String1, " ", True)
                        Temp_String0 = vbCrLf & Space(31)
                        ' The loop bound is inclusive, so there are Num_Alpha + 1 angle columns.
                        ' Each column is 6 + 8 + 21 = 35 characters wide, the same width as the
                        ' value columns below (8 + 27).
                        For X = 0 To Num_Alpha
                            If mnuWing.Checked Then
                                ' In wing mode the washout of this airfoil is subtracted before
                                ' dividing by Degree, so the file shows the angle net of washout.
                                Temp_String = FormatNumber(((Alpha(X, k) - Washout(k)) / Degree), 2)
                            Else
                                Temp_String = FormatNumber((Alpha(X, k) / Degree), 2)
                            End If
                            Temp_String0 = Temp_String0 & Space(6 - Len(Temp_String)) & Temp_String & " degrees" & Space(21)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        My.Computer.FileSystem.WriteAllText(Temp_String1, " ", True)
                        If mnuConstantLift.Checked Or mnuWing.Checked Then
                            Temp_String0 = Space(7) & "Free stream velocity: "
                            For X = 0 To Num_Alpha
                                Temp_String = FormatNumber(Free_Stream(X, k), 3)
                                Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String & " ft/sec" & Space(20)
                            Next X
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            Temp_String0 = Space(30)
                            For X = 0 To Num_Alpha
                                Temp_String = FormatNumber(0.3048 * Free_Stream(X, k), 3)
                                Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String & " m/sec" & Space(21)
                            Next X
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            Temp_String0 = Space(13) & "Reynolds Number: "
                            For X = 0 To Num_Alpha
                                Temp_String = Format(Reynolds(X, k), "0.000e-00")
                                Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String
                                Temp_String0 = Temp_String0 & Space(27)
                            Next X
                            My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            If mnuKarmanTsien.Checked Then
                                Temp_String0 = Space(17) & "Mach Number: "
                                For X = 0 To Num_Alpha
                                    Temp_String = FormatNumber(Free_Stream(X, k) / ((2403.0835 * ((59 - (0.00356616 * MSL)) + 459.688)) ^ 0.5), 3)
                                    Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String
                                    Temp_String0 = Temp_String0 & Space(27)
                                Next X
                                My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                            End If
                        End If
                        If mnuKarmanTsien.Checked Then
                            ' Scans the angles for any critical-Mach flag. On the first hit X is
                            ' set to Num_Alpha, which ends the While loop, so the marker line is
                            ' written at most once per airfoil. That line marks every flagged
                            ' column and blanks the rest.
                            X = -1
                            While X < Num_Alpha
                                X = X + 1
                                If Critical_Mach_Flag(X, k) Then
                                    X = Num_Alpha
                                    Temp_String0 = Space(11)
                                    For m = 0 To Num_Alpha
                                        If Critical_Mach_Flag(m, k) Then
                                            Temp_String0 = Temp_String0 & "Critical Mach exceeded" & Space(13)
                                        Else
                                            Temp_String0 = Temp_String0 & Space(22) & Space(13)
                                        End If
                                    Next m
                                    My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                                End If
                            End While
                        End If
                        ' The coefficient rows use the same 35-character spacing as the angle
                        ' header, so each value sits under its angle.
                        Temp_String0 = vbCrLf & Space(12) & "Lift Coefficient: "
                        For X = 0 To Num_Alpha
                            Temp_String = FormatNumber(Lift_Coef(X, k), 3)
                            Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String
                            Temp_String0 = Temp_String0 & Space(27)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        Temp_String0 = Space(11) & "Pitch Coefficient: "
                        For X = 0 To Num_Alpha
                            Temp_String = FormatNumber(Pitch_Mom_25(X, k), 3)
                            Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String
                            Temp_String0 = Temp_String0 & Space(27)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        Temp_String0 = Space(12) & "Drag Coefficient: "
                        For X = 0 To Num_Alpha
                            Temp_String = FormatNumber(Drag_Coef(X, k), 4)
                            Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String
                            Temp_String0 = Temp_String0 & Space(27)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        My.Computer.FileSystem.WriteAllText(Temp_String1, " " & vbCrLf, True)
                        ' The viscous column header takes three lines, naming velocity in two
                        ' units, pressure coefficient and boundary-layer thickness in x/c.
                        Temp_String0 = Space(16)
                        For X = 0 To Num_Alpha
                            Temp_String0 = Temp_String0 & Space(4) & "Surface" & Space(9) & "Press" & Space(2) & "Bound" & Space(3)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        Temp_String0 = Space(3) & "X" & Space(7) & "Y" & Space(4)
                        For X = 0 To Num_Alpha
                            Temp_String0 = Temp_String0 & Space(4) & "Velocity" & Space(8) & "Coeff" & Space(2) & "Thick" & Space(3)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        Temp_String0 = Space(1) & "(x/c)" & Space(3) & "(y/c)"
                        For X = 0 To Num_Alpha
                            Temp_String0 = Temp_String0 & Space(2) & "(ft/sec)" & Space(2) & "(m/sec)" & Space(10) & "(x/c)" & Space(1)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                    Else
                        Temp_String0 = Space(23)
                        For X = 0 To Num_Alpha
                            Temp_String = FormatNumber((Alpha(X, k) / Degree), 2)
                            Temp_String0 = Temp_String0 & Space(6 - Len(Temp_String)) & Temp_String & " degrees" & Space(12)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        My.Computer.FileSystem.WriteAllText(Temp_String1, " ", True)
                        Temp_String0 = vbCrLf & Space(15) & "Lift Coefficient: "
                        For X = 0 To Num_Alpha
                            Temp_String = FormatNumber(Lift_Coef(X, k), 3)
                            Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String))
                            Temp_String0 = Temp_String0 & Temp_String & Space(18)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        Temp_String0 = Space(14) & "Pitch Coefficient: "

                        For X = 0 To Num_Alpha
                            Temp_String = FormatNumber(Pitch_Mom_25(X, k), 3)
                            Temp_String0 = Temp_String0 & Space(8 - Len(Temp_String)) & Temp_String
                            Temp_String0 = Temp_String0 & Space(18)

                        Next X

                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        My.Computer.FileSystem.WriteAllText(Temp_String1, " " & vbCrLf, True)
                        Temp_String0 = Space(16)
                        For X = 0 To Num_Alpha
                            Temp_String0 = Temp_String0 & Space(4) & "Surface" & Space(9) & "Press" & Space(1)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        ' The rows written below carry no thickness column in this layout,
                        ' matching the two quantities named in this header.
                        Temp_String0 = Space(3) & "X" & Space(7) & "Y" & Space(3)

                        For X = 0 To Num_Alpha
                            Temp_String0 = Temp_String0 & Space(5) & "Velocity" & Space(8) & "Coeff"
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                        Temp_String0 = Space(1) & "(x/c)" & Space(3) & "(y/c)"
                        For X = 0 To Num_Alpha
                            Temp_String0 &= Space(2) & "(ft/sec)" & Space(2) & "(m/sec)" & Space(7)
                        Next X
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)

                    End If
                    ' Surface points are numbered from 1 to Foil_Data_Count(k). X is divided by
                    ' the chord and shifted by 0.5, so X = -Chord/2 prints 0.0000 and X = +Chord/2
                    ' prints 1.0000.
                    For m = 1 To Foil_Data_Count(k)
                        Temp_String = FormatNumber((Air_Foil_Data_X(m, k) / Chord(k) + 0.5), 4)
                        Temp_String0 = Temp_String & Space(1)
                        Temp_String = FormatNumber((Air_Foil_Data_Y(m, k) / Chord(k)), 4)
                        ' Positive values get a leading space so that signed and unsigned numbers
                        ' take the same width.
                        If Mid(Temp_String, 1, 1) <> "-" Then Temp_String = " " & Temp_String
                        Temp_String0 = Temp_String0 & Temp_String & Space(1)
                        For p = 0 To Num_Alpha
                            ' Surface point m reads the odd index 2*m-1 of Velocity; Press_Coef
                            ' and Boundary_Thickness use the same index.
                            Temp_String = FormatNumber(Velocity(2 * m - 1, p, k), 2)
                            If Mid(Temp_String, 1, 1) <> "-" Then Temp_String = " " & Temp_String
                            ' Pads on the left until the decimal separator sits at character 7.
                            ' For example, " 123.45" has it at 5, gets two spaces and becomes "
                            ' 123.45".
                            Do Until Mid(Temp_String, 7, 1) = DecimalSeparator
                                Temp_String = " " & Temp_String
                            Loop
                            Temp_String0 = Temp_String0 & Temp_String & Space(1)

                            Temp_String = FormatNumber(0.3048 * Velocity(2 * m - 1, p, k), 2)
                            If Mid(Temp_String, 1, 1) <> "-" Then Temp_String = " " & Temp_String
                            ' The metric velocity gets one character less before the separator,
                            ' which is aligned at character 6.
                            Do Until Mid(Temp_String, 6, 1) = DecimalSeparator
                                Temp_String = " " & Temp_String
                            Loop
                            Temp_String0 &= Temp_String
                            Temp_String = FormatNumber(Press_Coef(2 * m - 1, p, k), 3)
                            ' The pressure coefficient gets no sign space; its separator is
                            ' aligned at character 5, so "-1.234" gets two leading spaces.
                            Do Until Mid(Temp_String, 5, 1) = DecimalSeparator
                                Temp_String = " " & Temp_String
                            Loop
                            Temp_String0 &= Temp_String
                            If mnuViscous.Checked Then
                                ' Thickness is written as a fraction of chord with 6 decimals,
                                ' only in the viscous layout, matching its header.
                                Temp_String = FormatNumber(Boundary_Thickness(2 * m - 1, p, k) / Chord(k), 6)
                                Temp_String0 &= Space(1) & Temp_String
                            End If


                        Next p
                        ' Each surface point becomes a single line holding x, y and all angle
                        ' column groups.
                        My.Computer.FileSystem.WriteAllText(Temp_String1, Temp_String0 & vbCrLf, True)
                    Next m
                    ' Three blank lines separate one airfoil's block from the next.
                    My.Computer.FileSystem.WriteAllText(Temp_String1, " " & vbCrLf, True)
                    My.Computer.FileSystem.WriteAllText(Temp_String1, " " & vbCrLf, True)
                    My.Computer.FileSystem.WriteAllText(Temp_String1, " " & vbCrLf, True)
                Next k
            End If
			' Runs whether or not the dialog was cancelled, since it is outside the ShowDialog
			' test. Exit Sub then keeps a successful run from reaching the error report.
			SaveDirectoryInformation()
			Exit Sub
		End If
Cancel_Save:
		' Err.Number is nonzero only when control arrived through On Error. A plain fall-through
		' from the count test shows no message.
		If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
	End Sub
End Class
