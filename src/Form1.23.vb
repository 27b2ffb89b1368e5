' Builds a plain-text report of the selected airfoil's surface data versus chord, shows it in the
' results dialog, then restores the main window. The handler samples velocity, pressure
' coefficient and, in viscous mode, boundary-layer thickness through Interpolate_2, and builds a
' header from Interpolate_1 values and shared per-airfoil arrays indexed by Airfoil. The text
' passes through the clipboard into frmResults.Text1, and the dialog is shown modally. Display is
' called afterwards and the clipboard is cleared. Option Compare Text makes the sign and
' decimal-separator checks below compare characters case-insensitively.
Option Compare Text

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form


#Region "Subroutines"


    Public Sub mnuViewvsChord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewvsChord.Click


        Dim Header As String
        Dim Header2 As String
        Dim Header3 As String
        Dim X As Integer
        Dim i As Integer
        Dim j As Integer


        ' Each array holds 2N slots for N data points, but index 0 is never filled, and the table
        ' reads only odd slots: data point i uses slot 2i-1, so point 3 reads slot 5.
        Dim Pressure_Coef((2 * Foil_Data_Count(Airfoil)) - 1) As Double
        Dim Velocity((2 * Foil_Data_Count(Airfoil)) - 1) As Double
        Dim Boundary_Thickness((2 * Foil_Data_Count(Airfoil)) - 1) As Double


        On Error GoTo ErrorHandler
        ' Printing from the results dialog is enabled only when one of the three registration
        ' flags is set.
        If FullRegistrationFlag Or StudentRegistrationFlag Or LimitedRegistrationFlag Then
            frmResults.mnuPrint.Enabled = True
        Else
            frmResults.mnuPrint.Enabled = False
        End If

        'Display the graph
        If Foil_Data_Count(Airfoil) = 0 Then GoTo SkipOut

        ' Whatever image is on the clipboard at this moment becomes the big picture, before the
        ' clipboard is cleared below.
        Big_Picture.Image = My.Computer.Clipboard.GetImage

        Me.Refresh()

        For X = 1 To (2 * Foil_Data_Count(Airfoil)) - 1
            Pressure_Coef(X) = Interpolate_2(X, Airfoil, "Press_Coef")
        Next X

        For X = 1 To (2 * Foil_Data_Count(Airfoil)) - 1
            Velocity(X) = Interpolate_2(X, Airfoil, "Velocity")
        Next X
        If mnuViscous.Checked Then
            For X = 1 To (2 * Foil_Data_Count(Airfoil)) - 1
                Boundary_Thickness(X) = Interpolate_2(X, Airfoil, "Boundary_Thickness")
            Next X
        End If

        'frmResults Size is 8.5"W * 11"H
        frmResults.Top = Me.Top + 20
        frmResults.Left = Me.Left + 20
        frmResults.Height = Me.Height - 60
        ' The dialog keeps a letter-page aspect from the main form's height: a 1100-pixel-high
        ' form gives a width of 850 and a height of 1040.
        frmResults.Width = CInt(8.5 * Me.Height / 11)


        'Clear the clipboard
        My.Computer.Clipboard.Clear()

        'Build the basic text string
        Header3 = ""
        ' Header is scratch space for one line at a time, and Header2 accumulates the whole
        ' report.
        Header = vbCrLf & Space(2) & Module1.Header(Airfoil) & vbCrLf
        Header = Header & Space(2) & "Chord: " & FormatNumber((Chord(Airfoil)), 2) & " ft  " & FormatNumber(Chord(Airfoil) * 0.3048, 2) & " m" & vbCrLf

        Dim Velocity1 As Double
        Velocity1 = Interpolate_1(Airfoil, "Free_Stream")
        Header = Header & Space(2) & "Free stream velocity: " & FormatNumber(Velocity1, 3) & " ft/sec  " & FormatNumber(Velocity1 * 0.3048, 3) & " m/sec" & vbCrLf

        'Don't be confused by the variable names.  The don't have the same meanings here
        'as everywhere else.
        If mnuWing.Checked Then
            ' Airfoil 0 reports its own incidence, and 1 and higher report washout relative to
            ' Washout(0). For example, Washout values of 0 and -2 Degree give a tip washout of
            ' -2.00 and an incidence of 2.00.
            If Airfoil = 0 Then
                Header = Header & Space(2) & "Root Incidence: " & FormatNumber(-Washout(Airfoil) / Degree, 2) & " Degrees relative to the fuselage"
            Else
                If Airfoil = 1 Then
                    Header = Header & Space(2) & "MAC Washout: "
                Else
                    Header = Header & Space(2) & "Tip Washout: "
                End If
                Header = Header & FormatNumber((Washout(Airfoil) - Washout(0)) / Degree, 2) & " Degrees relative to the Root Chord"
                Header = Header & vbCrLf & Space(2) & "Incidence: " & FormatNumber(-Washout(Airfoil) / Degree, 2) & " Degrees relative to the fuselage"
            End If
            Header = Header & vbCrLf & Space(2) & "(Alpha represents the angle of attack of the fuselage)" & vbCrLf
        End If

        Header2 = Header & vbCrLf
        'Add reynolds and Mach numbers
        If mnuViscous.Checked Or mnuKarmanTsien.Checked Then
            Header = Space(2)
            If mnuViscous.Checked Then
                Velocity1 = Interpolate_1(Airfoil, "Reynolds")
                Header = Header & "Reynolds Number: " & FormatNumber(Velocity1, 0) & Space(3)
            End If
            If mnuKarmanTsien.Checked Then
                Velocity1 = Interpolate_1(Airfoil, "Free_Stream")
                ' The divisor is the square root of 2403.0835 times a temperature that falls
                ' linearly with MSL. At MSL 0 it is about 1116 ft/sec, so a free stream of 558
                ' ft/sec prints a Mach number of about 0.500.
                Dim Mach_Number As Double = Velocity1 / (2403.0835 * (59 - 0.00356616 * MSL + 459.688)) ^ 0.5
                Header = Header & "Mach Number: " & FormatNumber(Mach_Number, 3)
            End If
            Header2 = Header2 & Header & vbCrLf
        End If

        'Add Roughness and transition
        If mnuViscous.Checked Then
            If Roughness <> 0 Then
                Header = Space(2) & "Surface roughness factor " & FormatNumber(Roughness, 1)
                Header2 = Header2 & Header & vbCrLf
            End If

            ' A transition position is printed only when it is below 1, that is, ahead of the
            ' trailing edge. A value of 0.40 on a 5 ft chord prints as 2.00 ft and 0.61 m.
            If Lower_LaminarTurbulent_Transition < 1 Or Upper_LaminarTurbulent_Transition < 1 Then
                If Lower_LaminarTurbulent_Transition < 1 Then
                    Header = Space(2) & "Lower surface transition at " & FormatNumber(Lower_LaminarTurbulent_Transition, 2) & " x/c (" &
                    FormatNumber(Lower_LaminarTurbulent_Transition * Chord(Airfoil), 2) & " ft, " &
                    FormatNumber(Lower_LaminarTurbulent_Transition * Chord(Airfoil) * 0.3048, 2) & " m)" & vbCrLf
                    Header2 &= Header
                End If
                If Upper_LaminarTurbulent_Transition < 1 Then
                    Header = Space(2) & "Upper surface transition at " & FormatNumber(Upper_LaminarTurbulent_Transition, 2) & " x/c (" &
                    FormatNumber(Upper_LaminarTurbulent_Transition * Chord(Airfoil), 2) & " ft, " &
                    FormatNumber(Upper_LaminarTurbulent_Transition * Chord(Airfoil) * 0.3048, 2) & " m)" & vbCrLf
                    Header2 = Header2 & Header
                End If
            End If
        End If

        'Add alpha, CL, CD, Cm
        Header = Space(2) & "Angle of Attack: " & FormatNumber(A_O_A / Degree, 2) & " Degrees"
        Header2 &= Header & vbCrLf


        Velocity1 = Interpolate_1(Airfoil, "Lift_Coef")
        Header = Space(2) & "Lift Coefficient: " & FormatNumber(Velocity1, 3)
        If mnuViscous.Checked Then
            Velocity1 = Interpolate_1(Airfoil, "Drag_Coef")
            Header = Header & "   Drag Coefficient: " & FormatNumber(Velocity1, 4)
        End If
        Velocity1 = Interpolate_1(Airfoil, "Pitch_Mom_25")
        Header = Header & "   Pitch Coefficient: " & FormatNumber(Velocity1, 3)
        Header2 = Header2 & Header & vbCrLf

        'Add zero lift angle & cm0
        Header = Space(2) & "Angle of Zero Lift: " & FormatNumber(Zero_Lift(Airfoil), 3)
        ' The washout note is added only for wing sections past the root.
        If mnuWing.Checked And Airfoil > 0 Then
            Header = Header & " (including " & FormatNumber((Washout(Airfoil) / Degree), 3) & " degrees washout)"
        End If
        Header2 &= Header & vbCrLf

        Header = Space(2) & "Aerodynamic Center: x/c= " & FormatNumber(Cm0_X(Airfoil), 4) & "  y/c= " & FormatNumber(Cm0_Y(Airfoil), 4)
        Header = Header & "   Pitch Coefficient: " & FormatNumber(Pitch_Mom_0(Airfoil), 3)
        Header2 &= Header & vbCrLf & vbCrLf

        ' The search finds the first point where X stops decreasing. Points 1 to j run with
        ' falling X, and i onward run with rising X. If X falls throughout, i ends at N+1 and only
        ' the right-hand columns get data.
        For i = 2 To Foil_Data_Count(Airfoil)
            If Air_Foil_Data_X(i, Airfoil) >= Air_Foil_Data_X(i - 1, Airfoil) Then Exit For
        Next i

        j = i - 1
        'Create a string for the table
        Dim Cell As String
        Dim PercentChord1 As String
        ' The padding loops below look for the current culture's separator, so the columns stay
        ' aligned under a comma-decimal locale too.
        Dim DecimalSeparator As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

        ' Both header layouts must match the widths produced in the row loop; viscous mode adds a
        ' ten-character thickness column on each side.
        If mnuViscous.Checked Then
            Header = Space(2) & "Upper Surface" & Space(49) & "Lower Surface"
            Header2 = Header2 & Header & vbCrLf & vbCrLf
            Header = Space(28) & "Surface" & Space(9) & "Press" & Space(4) & "Boundary" & Space(29) & "Surface" & Space(9) & "Press" & Space(4) & "Boundary"
            Header2 = Header2 & Header & vbCrLf
            Header = Space(5) & "X" & Space(8) & "Y" & Space(12) & "Velocity" & Space(9) & "Coeff" & Space(3) & "Thickness" & Space(6) & "X" & Space(8) & "Y" & Space(12) & "Velocity" & Space(9) & "Coeff" & Space(3) & "Thickness"
            Header2 = Header2 & Header & vbCrLf
            Header = Space(3) & "(x/c)" & Space(4) & "(y/c)" & Space(4) & "(ft/sec)" & Space(4) & "(m/sec)" & Space(14) & "(x/c)" & Space(6) & "(x/c)" & Space(4) & "(y/c)" & Space(4) & "(ft/sec)" & Space(4) & "(m/sec)" & Space(14) & "(x/c)"
            Header2 = Header2 & Header & vbCrLf
        Else
            Header = Space(2) & "Upper Surface" & Space(39) & "Lower Surface"
            Header2 = Header2 & Header & vbCrLf
            Header = Space(28) & "Surface" & Space(9) & "Press" & Space(31) & "Surface" & Space(9) & "Press"
            Header2 = Header2 & Header & vbCrLf
            Header = Space(5) & "X" & Space(8) & "Y" & Space(12) & "Velocity" & Space(9) & "Coeff" & Space(8) & "X" & Space(8) & "Y" & Space(12) & "Velocity" & Space(9) & "Coeff"
            Header2 = Header2 & Header & vbCrLf
            Header = Space(3) & "(x/c)" & Space(4) & "(y/c)" & Space(4) & "(ft/sec)" & Space(4) & "(m/sec)" & Space(15) & "(x/c)" & Space(4) & "(y/c)" & Space(4) & "(ft/sec)" & Space(4) & "(m/sec)"
            Header2 = Header2 & Header & vbCrLf
        End If
        ' Each row pairs point i, moving forward, with point j, moving backward, so both column
        ' groups list their points in rising X. Rows continue until both sides are exhausted.
        While i <= Foil_Data_Count(Airfoil) Or j >= 1
            If i <= Foil_Data_Count(Airfoil) Then
                ' Adding 0.5 shifts X/Chord so that an X of -Chord/2 prints as 0.00000.
                Cell = FormatNumber(Air_Foil_Data_X(i, Airfoil) / Chord(Airfoil) + 0.5, 5)
                Header = Space(2) & Cell & Space(1)
                Cell = FormatNumber(Air_Foil_Data_Y(i, Airfoil) / Chord(Airfoil), 5)
                ' A leading space on non-negative values lines them up with negative ones that
                ' carry a minus sign.
                If Mid(Cell, 1, 1) <> "-" Then
                    Cell = " " & Cell
                End If
                Header = Header & Cell & Space(1)

                Cell = FormatNumber(Velocity((2 * i) - 1), 3)
                If Mid(Cell, 1, 1) <> "-" Then
                    Cell = " " & Cell
                End If
                ' Spaces are prepended until the separator sits in character 7. For example, "
                ' 12.345" has its separator in character 4 and gains three spaces.
                While Mid(Cell, 7, 1) <> DecimalSeparator : Cell = " " & Cell : End While
                Header = Header & Cell & Space(1)


                Cell = FormatNumber(0.3048 * Velocity((2 * i) - 1), 3)
                If Mid(Cell, 1, 1) <> "-" Then
                    Cell = " " & Cell
                End If
                While Mid(Cell, 7, 1) <> DecimalSeparator : Cell = " " & Cell : End While
                Header = Header & Cell & Space(1)


                Cell = FormatNumber(Pressure_Coef((2 * i) - 1), 3)
                ' The pressure coefficient is aligned the same way, but with its separator in
                ' character 5.
                While Mid(Cell, 5, 1) <> DecimalSeparator : Cell = " " & Cell : End While
                Header = Header & Cell & Space(2)

                If mnuViscous.Checked Then
                    Cell = FormatNumber(Boundary_Thickness((2 * i) - 1) / Chord(Airfoil), 8)
                    Header = Header & Cell
                End If

            Else
                ' A blank block of the same width as the left columns keeps the right-hand columns
                ' in place once the i side has run out.
                Header = Space(51)
                If mnuViscous.Checked Then
                    Header = Header & Space(10)
                End If
            End If
            Header = Header & Space(3)
            If j >= 1 Then

                Cell = FormatNumber(Air_Foil_Data_X(j, Airfoil) / Chord(Airfoil) + 0.5, 5)
                Header = Header & Cell & Space(1)


                Cell = FormatNumber(Air_Foil_Data_Y(j, Airfoil) / Chord(Airfoil), 5)
                ' Unlike the other columns, the right-hand Y value is only sign-padded and gets no
                ' further alignment.
                If Mid(Cell, 1, 1) <> "-" Then Cell = " " & Cell

                Header = Header & Cell & Space(1)


                Cell = FormatNumber(Velocity((2 * j) - 1), 3)
                If Mid(Cell, 1, 1) <> "-" Then
                    Cell = " " & Cell
                End If
                While Mid(Cell, 7, 1) <> DecimalSeparator : Cell = " " & Cell : End While
                Header = Header & Cell & Space(1)

                Cell = FormatNumber(0.3048 * Velocity((2 * j) - 1), 3)
                If Mid(Cell, 1, 1) <> "-" Then
                    Cell = " " & Cell
                End If
                While Mid(Cell, 7, 1) <> DecimalSeparator : Cell = " " & Cell : End While
                Header = Header & Cell & Space(1)


                Cell = FormatNumber(Pressure_Coef((2 * j) - 1), 3)
                While Mid(Cell, 5, 1) <> DecimalSeparator : Cell = " " & Cell : End While
                Header = Header & Cell & Space(2)

                If mnuViscous.Checked Then
                    Cell = FormatNumber(Boundary_Thickness((2 * j) - 1) / Chord(Airfoil), 8)
                    Header = Header & Cell
                End If
            End If
            i = i + 1
            j = j - 1
            Header2 = Header2 & Header & vbCrLf
        End While
        Header = vbCrLf & vbCrLf
        Header2 = Header2 & Header & vbCrLf

        'Place the data on the clipboard
        My.Computer.Clipboard.SetText(Header2)
        ' The dialog's text box reads the report back from the clipboard rather than from Header2
        ' directly.
        frmResults.Text1.Text = My.Computer.Clipboard.GetText
        Me.Refresh()
        Big_Picture.Refresh()

        'Activate the form
        frmResults.ShowDialog()
        Me.Refresh()
        Call Display()   'Restore the window conditions
        My.Computer.Clipboard.Clear()

' The early exit for an airfoil with no data points jumps here and leaves the picture, clipboard
' and dialog untouched.
SkipOut:
        Exit Sub


        'Set up error trapping
ErrorHandler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuViewvsChord_Click subroutine." & vbCrLf &
    "Please report all errors to support@wingtools.example")
        Exit Sub
    End Sub
#End Region

End Class
