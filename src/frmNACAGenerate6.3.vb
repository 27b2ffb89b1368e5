' Event handlers on this form let the user set three mean line values between 0 and 1 by typing
' them in or by dragging scroll bars. Each handler stores the value in NACA_MeanLine, keeps the
' label and the bar in step, and calls Calculate. Closing with UpdateCalcs sets
' Recalculation_Flag. Cancel clears that flag and copies the saved header, point count and
' coordinates back into the current Airfoil slot.
Option Strict Off
Option Explicit On
Partial Friend Class frmNACAGenerate6
	Inherits System.Windows.Forms.Form

    Private Sub MeanLine1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine1.Click

        ' Non-numeric input makes CDbl fail, and the jump to the exit leaves the stored value
        ' unchanged.
        On Error GoTo ErrHandler

        Dim CI As Double
        CI = CDbl(InputBox("Mean Line Designation"))
        ' Out-of-range entries are ignored silently. An entry of 0.35 stores 0.35 and moves the
        ' bar to 35.
        If ((CI >= 0) And (CI <= 1)) Then
            NACA_MeanLine(1) = CI
            MeanLine1.Text = FormatNumber(CI, 2)
            ' Setting Value in code does not raise Scroll, so Calculate runs only once.
            MeanLine1_Bar.Value = CI * 100
            Calculate()
        End If


ErrHandler:
        Exit Sub

    End Sub

    Private Sub MeanLine2_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MeanLine2_Bar.Scroll

        'Update Bar Readings

        On Error GoTo ErrHandler

        ' The bar works in hundredths, so a position of 42 stores 0.42.
        NACA_MeanLine(2) = eventArgs.NewValue / 100
        MeanLine2.Text = FormatNumber(NACA_MeanLine(2), 2)


        Calculate()

' The success path also falls through to this label, which serves as the common exit.
ErrHandler:
        Exit Sub

    End Sub

    Private Sub MeanLine2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine2.Click

        On Error GoTo ErrHandler

        Dim CI As Double
        CI = CDbl(InputBox("Mean Line Designation"))
        If ((CI >= 0) And (CI <= 1)) Then
            NACA_MeanLine(2) = CI
            MeanLine2.Text = FormatNumber(CI, 2)
            MeanLine2_Bar.Value = CI * 100

            Calculate()
        End If


ErrHandler:
        Exit Sub

    End Sub

    Private Sub MeanLine3_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MeanLine3_Bar.Scroll

        'Update Bar Readings

        On Error GoTo ErrHandler

        NACA_MeanLine(3) = eventArgs.NewValue / 100
        MeanLine3.Text = FormatNumber(NACA_MeanLine(3), 2)


        Calculate()


ErrHandler:
        Exit Sub

    End Sub

    Private Sub MeanLine3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MeanLine3.Click

        On Error GoTo ErrHandler

        Dim CI As Double
        CI = CDbl(InputBox("Mean Line Designation"))
        If ((CI >= 0) And (CI <= 1)) Then
            NACA_MeanLine(3) = CI
            MeanLine3.Text = FormatNumber(CI, 2)
            MeanLine3_Bar.Value = CI * 100

            Calculate()
        End If


ErrHandler:
        Exit Sub

    End Sub
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click

        Recalculation_Flag = True
        BlankDisplay()

        Me.Close()

    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Dim I As Integer

        Recalculation_Flag = False
        BlankDisplay()

        'Restore Saved Old Data

        Header(Airfoil) = Header_Save

        ' The count is restored first because the loop bound reads it.
        Foil_Data_Count(Airfoil) = Foil_Data_Count_Save

        ' Only the points up to the saved count are copied back.
        For I = 1 To Foil_Data_Count(Airfoil)

            Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X_Save(I)
            Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y_Save(I)

        Next I


        Me.Close()

    End Sub

End Class
