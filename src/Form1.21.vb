' Three menu handlers each show a modal airfoil-generation dialog and then act on shared state
' that the dialog leaves behind. ErrorFlag signals a cancel, Foil_Data_Count(Airfoil) shows
' whether data exists, and Recalculation_Flag chooses between a plain redraw and a full
' recalculation. Airfoil_Calculation_Option picks a constant Reynolds number, constant lift or
' wing calculation from the menu check states. It then repositions the alpha adjustment bar and
' clears Recalculation_Flag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub mnuNACAGenerate6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNACAGenerate6.Click
        '   Create NACA 6 series airfoil

        Me.Refresh()

        frmNACAGenerate6.ShowDialog()

        Me.Refresh()

        ' Clearing the count discards the cancelled airfoil, and resetting ErrorFlag stops a stale
        ' cancel from affecting the next handler.
        If ErrorFlag = True Then
            '   Canceled foil generation
            Foil_Data_Count(Airfoil) = 0
            ErrorFlag = False
        ElseIf Foil_Data_Count(Airfoil) <> 0 Then
            ' Without a pending recalculation only a redraw is needed; otherwise flap and
            ' modification settings are reset first so they don't carry over to the new shape.
            If Recalculation_Flag = False Then
                Call Display()
            Else
                Call Reset_Flap_Parameters()
                Call Reset_Modification_Parameters()
                Call Airfoil_Calculation_Option()
            End If
        End If

    End Sub

    Private Sub Airfoil_Calculation_Option()
        On Error GoTo ErrorHandler

        Big_Picture.Refresh()

        If mnuReynoldsNumber.Checked = True Then
            '   Constant Reynolds number calculation chosen
            Call Calculate()

        Else
            ' Only Airfoil values 0, 1 and 2 rename a menu entry; any other index leaves the menus
            ' unchanged.
            If Airfoil = 0 Then
                mnuAirfoil_1.Text = "Airfoil 1 - " & Header(Airfoil)
            ElseIf Airfoil = 1 Then
                mnuAirfoil_2.Text = "Airfoil 2 - " & Header(Airfoil)
            ElseIf Airfoil = 2 Then
                mnuAirfoil_3.Text = "Airfoil 3 - " & Header(Airfoil)
            End If

            '   Constant chord calculation chosen
            If mnuConstantLift.Checked = True Then
                '   Constant lift coefficient desired
                Free_Stream(0, Airfoil) = Free_Stream(0, 0)
                ' The first and Num_Alpha free-stream entries and the chord are copied from
                ' airfoil 0, so the constant-lift run shares airfoil 0's conditions.
                Free_Stream(Num_Alpha, Airfoil) = Free_Stream(Num_Alpha, 0)
                Chord(Airfoil) = Chord(0)
                '   Calculate constant lift coefficient across spans
                Call Calculate_Constant_Lift(Airfoil)
            Else
                '   Wing calculation chosen
                Num_Airfoil = 3
                ' Num_Airfoil is set to 3 before the wing dialog opens.
                frmWing.ShowDialog()
                Me.Refresh()

                Call Calculate_Wing_Lift()

                ' On a cancel the routine exits before the rescale, the display and the bar
                ' update, so Recalculation_Flag stays set.
                If ErrorFlag = True Then
                    '   Canceled foil generation
                    Foil_Data_Count(Airfoil) = 0
                    ErrorFlag = False
                    Exit Sub
                End If
            End If

            '   Rescale the A: adjustment bar for the different sensitivities encountered.
            '   This was necessary when airfoil 1 did not have the same sensitivity as airfoil
            '   2 or 3
            Call Rescale_Alpha_Adjust_Bar()
            Call Display()
        End If

        '   Reposition Adjustment bar
        Me.Alpha_Adjust_Bar.Value = CInt(Str(100 * Alpha(Num_Alpha, Airfoil) / Degree - (A_O_A * 100 / Degree)))

        ' The flag is cleared only on paths that finish normally.
        Recalculation_Flag = False
        Exit Sub
' A runtime error reports its number and skips the bar update and the flag reset.
ErrorHandler:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the Airfoil_Calculation_Option subroutine." & vbCrLf _
                & "Please report all errors to support@wingdesign.example")
    End Sub
    ''' <summary>
    ''' Same flow as the 6-series handler, using the 4-series dialog.
    ''' </summary>
    Public Sub mnuNACAGenerate4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNACAGenerate4.Click
        '   Create NACA 4 Series airfoil

        Me.Refresh()

        frmNACAGenerate4.ShowDialog()

        Me.Refresh()

        If ErrorFlag = True Then
            '   Canceled foil generation
            Foil_Data_Count(Airfoil) = 0
            ErrorFlag = False
        ElseIf Foil_Data_Count(Airfoil) <> 0 Then
            If Recalculation_Flag = False Then
                Call Display()
            Else
                Call Reset_Flap_Parameters()
                Call Reset_Modification_Parameters()
                Call Airfoil_Calculation_Option()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same flow again, using frmOshkosh as the generator.
    ''' </summary>
    Public Sub mnuOshkoshGenerate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOshkoshGenerate.Click
        '   Create an airfoil

        Me.Refresh()

        frmOshkosh.ShowDialog()

        Me.Refresh()

        If ErrorFlag = True Then
            '   Canceled foil generation
            Foil_Data_Count(Airfoil) = 0
            ErrorFlag = False
        ElseIf Foil_Data_Count(Airfoil) <> 0 Then
            If Recalculation_Flag = False Then
                Call Display()
            Else
                Call Reset_Flap_Parameters()
                Call Reset_Modification_Parameters()
                Call Airfoil_Calculation_Option()
            End If
        End If

    End Sub

End Class
