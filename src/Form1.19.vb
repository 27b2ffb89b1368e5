' Menu and scroll-bar handlers for the main plot window: they pick the graph type and its scale,
' open modal option dialogs, start recalculation, and print or save the current plot. The Checked
' state of menu items holds the modes: one of five graph types, one of three calculation modes
' (Reynolds number, constant lift, wing), and inviscid or viscous. The clipboard carries the
' rendered plot: Display leaves the image there, handlers copy it into Big_Picture before a modal
' dialog opens, and printing and saving read it back. Dialogs report changes through
' Recalculation_Flag, which handlers follow with a calculation, Rescale_Alpha_Adjust_Bar,
' Max_Display and Display, in that order. Nearly every handler does nothing more once
' Foil_Data_Count(Airfoil) is 0, meaning the current airfoil has no data.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form


		''' <summary>
		''' Maps the thumb position to the scale of each checked graph, clamps it, then writes the
		''' inverse mapping back into NewValue so the thumb snaps to the clamped position. The graph
		''' Click handlers below leave one graph checked, so one branch normally runs.
		''' </summary>
		Private Sub Scale_Adjust_Bar_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Scale_Adjust_Bar.Scroll
		On Error GoTo err_general

		If mnuGraphPressure.Checked Then
			' Inverted scale: position 1 gives 5 + 2000*170/2000 = 175, position 2001 gives 5, and
			' position 1001 gives 5 + 1000*170/2000 = 90.
			Press_Scale = 5 + (2001 - Val(CStr(eventArgs.NewValue))) * 170 / 2000
			If Press_Scale > 175 Then Press_Scale = 175
			If Press_Scale < 5 Then Press_Scale = 5
			' Inverse of the mapping above: a scale of 90 gives 2001 - 85*2000/170 = 1001, and a
			' scale clamped to 175 moves the thumb to 1.
			eventArgs.NewValue = Str(2001 - (Press_Scale - 5) * 2000 / 170)
		End If

		If mnuGraphPressure2.Checked Then '# 8/18/07
			' Position 400 gives 400/4 + 150 = 250. Position 0 gives 150, which is raised to 151
			' and written back as position 4.
			Press_Scale2 = Val(CStr(eventArgs.NewValue / 4)) + 150
			If Press_Scale2 < 151 Then Press_Scale2 = 151 '# 8/18/07
			eventArgs.NewValue = Str(4 * (Press_Scale2 - 150))
		End If '# 8/18/07

		If mnuGraphGamma.Checked Then
			' Inverted: position 500 gives 1500, and the write-back returns 500 unchanged.
			Vortex_Scale = 2000 - Val(CStr(eventArgs.NewValue))
			eventArgs.NewValue = Str(2000 - Vortex_Scale)
		End If

		If mnuGraphBoundary.Checked Then
			' Runs from 1 to 3: position 1 gives 1 and position 2000 gives 1 + 2*1999/1999 = 3.
			Boundary_Scale = 1 + 2 * (Val(CStr(eventArgs.NewValue)) - 1) / 1999
			eventArgs.NewValue = Str(1 + (Boundary_Scale - 1) * 1999 / 2)
		End If

		If mnuGraphVelocity.Checked Then
			' Position 1000 gives 750 + 500 = 1250. Position 0 gives 500, which is raised to 501
			' and written back as (501 - 500)/0.75, about 1.33, stored in the integer NewValue as
			' 1.
			Velocity_Scale = Val(CStr(0.75 * eventArgs.NewValue)) + 500
			If Velocity_Scale < 501 Then Velocity_Scale = 501
			eventArgs.NewValue = Str((Velocity_Scale - 500) / 0.75)
		End If

		If Foil_Data_Count(Airfoil) <> 0 Then Display()


		' Puts SmoothFirst and SmoothLast in ascending order, because a For loop from a larger to
		' a smaller bound runs zero times and would draw no marks.
		If mnuSmoothSelected = True Then
			If SmoothFirst > SmoothLast Then
				Dim dummy As Integer
				dummy = SmoothFirst
				SmoothFirst = SmoothLast
				SmoothLast = dummy
			End If

			Dim I As Integer
			' Display runs first, then each selected coordinate from SmoothFirst to SmoothLast,
			' then the selected line, so the marks are drawn after the plot.
			Display()
			For I = SmoothFirst To SmoothLast
				If SmoothSelected(I) = True Then CoordinateDraw(I)
			Next I
			SelectedLineDraw()
		End If

		Exit Sub

' Any runtime error above jumps here. The sub then exits, and scales already set before the error
' keep their new values.
err_general:
		MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the Scale_Adjust_Bar subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
		Exit Sub
	End Sub
	''' <summary>
	''' Opens the display form modally for the lift-versus-alpha plot and redraws the main plot once
	''' the form closes.
	''' </summary>
	Public Sub mnuGraphVsAlpha_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphVsAlpha.Click
		On Error GoTo err_general

		frmDisplay.Top = Me.Top + 20
		frmDisplay.Left = Me.Left + 20
		frmDisplay.Height = Me.Height - 60
		' The width follows Form1's height at a letter-page ratio of 8.5 to 11: a height of 1100
		' gives a width of 850.
		frmDisplay.Width = 8.5 * Me.Height / 11


        ' Print and save on the display form are enabled only when at least one registration flag
        ' is set. This runs before the data check, so it takes effect even when the handler
        ' returns early.
        If FullRegistrationFlag Or StudentRegistrationFlag Or LimitedRegistrationFlag Then
            frmDisplay.mnuPrint.Enabled = True
            frmDisplay.mnuSaveImage.Enabled = True
        Else
            frmDisplay.mnuPrint.Enabled = False
            frmDisplay.mnuSaveImage.Enabled = False
        End If

		If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Lift_vs_DragClick
		'following saves picture in form1 so it can be loaded into frmGraph background
		'display takes too long and causes noticeable delays

		mnuGraphVsAlpha.Checked = True
		' Of the three plot menus, only mnuGraphVsAlpha is left checked while the dialog is open,
		' which marks the plot requested. It is cleared again after the dialog closes.
		mnuLiftVsDrag.Checked = False
		mnuGraphVelocityVsAirfoil.Checked = False

		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Me.Refresh()

		' ShowDialog is modal, so the lines after it run only after the display form closes.
		frmDisplay.ShowDialog()
		Me.Refresh()

		mnuGraphVsAlpha.Checked = False
		Display()

Exit_Lift_vs_DragClick: 'for normal exit
		Exit Sub

err_general:
		MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuGraphVsAlpha_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
		Exit Sub
	End Sub

    ''' <summary>
    ''' Same sequence as the lift-versus-alpha handler, with mnuLiftVsDrag as the checked plot menu.
    ''' </summary>
    Public Sub mnuLiftVsDrag_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLiftVsDrag.Click
        On Error GoTo err_general

        ' Inviscid mode returns here before any size, menu or image change is made.
        If mnuViscous.Checked = False Then Exit Sub

        frmDisplay.Top = Me.Top + 20
        frmDisplay.Left = Me.Left + 20
        frmDisplay.Height = Me.Height - 60
        frmDisplay.Width = 8.5 * Me.Height / 11


        If FullRegistrationFlag Or StudentRegistrationFlag Or LimitedRegistrationFlag Then
            frmDisplay.mnuPrint.Enabled = True
            frmDisplay.mnuSaveImage.Enabled = True
        Else
            frmDisplay.mnuPrint.Enabled = False
            frmDisplay.mnuSaveImage.Enabled = False
        End If

        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Lift_Vs_DragClick
        'following saves picture in form1 so it can be loaded into frmGraph background
        'display takes too long and causes noticeable delays

        mnuGraphVsAlpha.Checked = False
        mnuLiftVsDrag.Checked = True
        mnuGraphVelocityVsAirfoil.Checked = False

        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()

        frmDisplay.ShowDialog()
        Me.Refresh()

        mnuLiftVsDrag.Checked = False


Exit_Lift_Vs_DragClick: 'for normal exit

        ' Display follows the label, so unlike the other two plot handlers it also runs when the
        ' airfoil has no data.
        Display()
        Exit Sub

err_general:
        MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuLiftVsDrag_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
        Exit Sub
    End Sub

    Public Sub mnuGraphVelocityVsAirfoil_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphVelocityVsAirfoil.Click

        On Error GoTo err_general

        If FullRegistrationFlag Or StudentRegistrationFlag Or LimitedRegistrationFlag Then
            frmDisplay.mnuPrint.Enabled = True
            frmDisplay.mnuSaveImage.Enabled = True
        Else
            frmDisplay.mnuPrint.Enabled = False
            frmDisplay.mnuSaveImage.Enabled = False
        End If

        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Velocity_Vs_Airfoil_Lift_Click

        ' Print_Flag is cleared before the display form opens. Of the three plot handlers, only
        ' this one does so.
        Print_Flag = False

        frmDisplay.Top = Me.Top + 20
        frmDisplay.Left = Me.Left + 20
        frmDisplay.Height = Me.Height - 60
        frmDisplay.Width = 8.5 * Me.Height / 11

        'following saves picture in form1 so it can be loaded into frmDisplay background
        'display takes too long and causes noticeable delays
        mnuGraphVsAlpha.Checked = False
        mnuLiftVsDrag.Checked = False
        mnuGraphVelocityVsAirfoil.Checked = True

        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmDisplay.ShowDialog()

        Me.Refresh()

        mnuGraphVelocityVsAirfoil.Checked = False
        Display()

Exit_Velocity_Vs_Airfoil_Lift_Click: 'for normal exit
        Exit Sub

err_general:
        MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuGraphVelocityVsAirfoil_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
        Exit Sub
    End Sub



    ''' <summary>
    ''' Prints one landscape page. It renders the plot again, takes it from the clipboard and scales
    ''' it to nearly the page width.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Used only for its size. It is replaced by the clipboard image before drawing.
        Dim bm2 As New Bitmap(Big_Picture.Width - 10, Big_Picture.Height - 10)


        Dim e_rec As Rectangle
        ' PageBounds covers the whole sheet, in hundredths of an inch, and is already landscape
        ' because of the page settings made in mnuPrint_Click.
        e_rec = e.PageBounds

        Dim DpiX, DpiY As Single
        ' The screen's resolution, which Windows also gives a new Bitmap (libgdiplus gives it 0).
        Using Screen_Graphics As Graphics = Big_Picture.CreateGraphics
            DpiX = Screen_Graphics.DpiX
            DpiY = Screen_Graphics.DpiY
        End Using

        '#2/18/2009 for small pictures, the clipboard printing scales things smaller, this is here to enlarge.
        Dim Ratio_Mult As Double
        ' With a 1100-wide landscape page and a Big_Picture 810 wide (bm2 is 800), Ratio_Mult =
        ' 0.95*1100/800 = 1.30625.
        Ratio_Mult = 0.95 * e_rec.Width / bm2.Width

        'note the fix suggested by MS to rescale to the inch when printing "Scale(1 / DpiX, 1 / DpiY)"
        Dim Image_Size As SizeF
        ' Width and height are in inches. With the numbers above and DpiX 96, the width is
        ' 1.30625*800/96, about 10.9 inches, which is 0.95 of the page width. The height uses the
        ' same ratio, so the aspect is kept when DpiX equals DpiY.
        Image_Size = New SizeF(CSng(Ratio_Mult * bm2.Width / DpiX), CSng(Ratio_Mult * bm2.Height / DpiY))

        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        'This is to insure that Form1.Big_Picture.Image = Clipboard.GetImage.clone  does not occur
        'which results to null images being printed
        e.Graphics.PageUnit = GraphicsUnit.Inch

        ' The clipboard is cleared before the render, so the image read back below comes from this
        ' Display call. mnuPrint is checked only during the render, so Display can tell it is
        ' drawing for print.
        My.Computer.Clipboard.Clear()
        mnuPrint.Checked = True
        Display()
        mnuPrint.Checked = False

        bm2.Dispose()
        ' The blank bitmap was disposed first. bm2 now holds the rendered plot, and the clipboard
        ' is emptied again after the read.
        bm2 = My.Computer.Clipboard.GetImage()
        My.Computer.Clipboard.Clear()

        ' Drawn at the page's top-left corner, in inches because of the PageUnit set above.
        e.Graphics.DrawImage(bm2, e_rec.Left, e_rec.Top, Image_Size.Width, Image_Size.Height)
        bm2.Dispose()

        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Sets up a PrintDocument whose PrintPage handler renders the plot. Printing starts only after
    ''' the user confirms the print dialog.
    ''' </summary>
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub

        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()

        Try
            Dim PrintDocument As New PrintDocument()

            AddHandler PrintDocument.PrintPage, AddressOf PrintDocument_PrintPage

            PrintDocument.DefaultPageSettings.Landscape = True

            ' Margins are in hundredths of an inch, so 100 on each side is one inch.
            Dim margin As New Margins(100, 100, 100, 100)

            PrintDocument.DefaultPageSettings.Margins = margin

            PrintDialog1.Document = PrintDocument

            Dim DR As DialogResult
            DR = PrintDialog1.ShowDialog()
            If (DR = System.Windows.Forms.DialogResult.OK) Then
                ' Print raises PrintPage for each page. The handler sets HasMorePages to False, so
                ' one page is printed.
                PrintDocument.Print()
            End If

        Catch ex As Exception

            MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuPrint_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
            Exit Sub

        End Try
    End Sub

    ''' <summary>
    ''' The boundary-layer graph needs viscous mode. Otherwise the handler returns before any menu
    ''' check changes.
    ''' </summary>
    Public Sub mnuGraphBoundary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphBoundary.Click

		If mnuViscous.Checked = False Then GoTo Exit_Graph_Boundary_Layer_Click

		' The five graph menus act as a radio group: each of these five handlers checks its own
		' item and unchecks the other four, so Scale_Adjust_Bar_Scroll sees one graph.
		mnuGraphBoundary.Checked = True
		mnuGraphPressure.Checked = False
		mnuGraphPressure2.Checked = False
		mnuGraphVelocity.Checked = False
		mnuGraphGamma.Checked = False

		If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Graph_Boundary_Layer_Click
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Me.Refresh()
		Display()

Exit_Graph_Boundary_Layer_Click: 'for normal exit
	End Sub

    ''' <summary>
    ''' Same pattern as the boundary handler, without the viscous requirement.
    ''' </summary>
    Public Sub mnuGraphPressure_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphPressure.Click
		mnuGraphBoundary.Checked = False
		mnuGraphPressure.Checked = True
		mnuGraphPressure2.Checked = False
		mnuGraphVelocity.Checked = False
		mnuGraphGamma.Checked = False

		If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Graph_Pressure
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Me.Refresh()
		Display()

Exit_Graph_Pressure: 'for normal exit
	End Sub
	''' <summary>
	''' Same pattern, selecting the second pressure graph, which has its own scale Press_Scale2.
	''' </summary>
	Public Sub mnuGraphPressure2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphPressure2.Click
		mnuGraphBoundary.Checked = False
		mnuGraphPressure.Checked = False
		mnuGraphPressure2.Checked = True
		mnuGraphVelocity.Checked = False
		mnuGraphGamma.Checked = False

		If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Graph_Pressure2
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Me.Refresh()
		Display()

Exit_Graph_Pressure2: 'for normal exit
	End Sub

	''' <summary>
	''' Same pattern, selecting the velocity graph.
	''' </summary>
	Public Sub mnuGraphVelocity_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphVelocity.Click
		mnuGraphBoundary.Checked = False
		mnuGraphPressure.Checked = False
		mnuGraphPressure2.Checked = False
		mnuGraphVelocity.Checked = True
		mnuGraphGamma.Checked = False

		If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Graph_Velocity
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Me.Refresh()
		Display()

Exit_Graph_Velocity: 'for normal exit
	End Sub

	''' <summary>
	''' Same pattern, selecting the graph whose scale is Vortex_Scale.
	''' </summary>
	Public Sub mnuGraphGamma_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphGamma.Click
		mnuGraphBoundary.Checked = False
		mnuGraphPressure.Checked = False
		mnuGraphPressure2.Checked = False
		mnuGraphVelocity.Checked = False
		mnuGraphGamma.Checked = True

		If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Graph_Vortex
		Big_Picture.Image = My.Computer.Clipboard.GetImage
		Me.Refresh()
		Display()

Exit_Graph_Vortex: 'for normal exit
	End Sub

    ''' <summary>
    ''' Switches to Reynolds-number mode and opens its calculator. The constant-lift and wing
    ''' handlers also call it as a fallback when there is no data.
    ''' </summary>
    Public Sub mnuReynoldsNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReynoldsNumber.Click
        mnuReynoldsNumber.Checked = True
        mnuConstantLift.Checked = False
        mnuWing.Checked = False
        frmReynoldsNumberCalculator.Top = Top + 20
        frmReynoldsNumberCalculator.Left = Left + 20

        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_mnuReynoldsNumber_Click

        Dim I, J As Integer
        For I = 0 To Num_Alpha
            For J = 1 To 2
                Alpha(I, J) = Alpha(I, J - 1)
            Next J
        Next I
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmReynoldsNumberCalculator.ShowDialog()
        Me.Refresh()

        ' Recalculate_All_Flag is set only for the duration of Calculate.
        If Recalculation_Flag = True Then
            Big_Picture.Refresh()
            Recalculate_All_Flag = True
            Calculate()
            Recalculate_All_Flag = False
        End If

Exit_mnuReynoldsNumber_Click: 'for normal exit

        Exit Sub
    End Sub

    ''' <summary>
    ''' Opens the constant-lift dialog. If the dialog sets Recalculation_Flag, it computes constant
    ''' lift for every airfoil; otherwise the earlier mode menus are restored.
    ''' </summary>
    Public Sub mnuConstantLift_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConstantLift.Click
        On Error GoTo err_general
        ' Snapshot of the five mode checks, restored at Exit_mnuConstantLift_Click if the dialog
        ' makes no change.
        Dim CL_Checked, RN_Checked, WL_Checked, INV_Checked, V_Checked As Boolean
        RN_Checked = mnuReynoldsNumber.Checked
        CL_Checked = mnuConstantLift.Checked
        WL_Checked = mnuWing.Checked
        INV_Checked = mnuInviscid.Checked
        V_Checked = mnuViscous.Checked

        mnuReynoldsNumber.Checked = False
        mnuConstantLift.Checked = True
        mnuWing.Checked = False

        ' With no data, it falls back to Reynolds mode. mnuReynoldsNumber_Click sets the checks
        ' again and returns at its label.
        If Foil_Data_Count(Airfoil) = 0 Then
            mnuReynoldsNumber_Click(mnuReynoldsNumber, New System.EventArgs())
            Exit Sub
        End If
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()

        frmConstantLift.ShowDialog()
        Me.Refresh()

        If Recalculation_Flag = False Then GoTo Exit_mnuConstantLift_Click
        ' Constant-lift results are always computed in viscous mode.
        mnuInviscid.Checked = False
        mnuViscous.Checked = True

        Big_Picture.Refresh()

        Dim I As Integer
        ' One call per airfoil index: Num_Airfoil 3 gives indices 0, 1 and 2.
        For I = 0 To Num_Airfoil - 1
            Calculate_Constant_Lift(I)
        Next I

        Big_Picture.Refresh()
        ' The alpha bar is rescaled and Max_Display runs before Display, after the new results
        ' exist.
        Rescale_Alpha_Adjust_Bar()
        Max_Display()
        Display()


        Recalculation_Flag = False
        Exit Sub

' The dialog made no change, so the snapshot is restored and the plot redrawn.
Exit_mnuConstantLift_Click: 'for an early exit
        mnuReynoldsNumber.Checked = RN_Checked
        mnuConstantLift.Checked = CL_Checked
        mnuWing.Checked = WL_Checked
        mnuInviscid.Checked = INV_Checked
        mnuViscous.Checked = V_Checked
        Display()


Exit_mnuConstantLift_ClickB: 'no error.
        Exit Sub

err_general:
        MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuConstantLift_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Opens the wing dialog and, if it changes anything, computes wing lift in viscous mode. It
    ''' then re-clicks the current airfoil button.
    ''' </summary>
    Public Sub mnuWing_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWing.Click
        On Error GoTo err_general

        ' The snapshot is taken before the checks are changed below, so an early exit after the
        ' dialog restores the earlier modes.
        Dim CL_Checked, RN_Checked, WL_Checked, INV_Checked, V_Checked As Boolean
        RN_Checked = mnuReynoldsNumber.Checked
        CL_Checked = mnuConstantLift.Checked
        WL_Checked = mnuWing.Checked
        INV_Checked = mnuInviscid.Checked
        V_Checked = mnuViscous.Checked

        If Foil_Data_Count(Airfoil) = 0 Then
            mnuReynoldsNumber_Click(mnuReynoldsNumber, New System.EventArgs())
            Exit Sub
        End If

        mnuReynoldsNumber.Checked = False
        mnuConstantLift.Checked = False
        mnuWing.Checked = True
        mnuInviscid.Checked = False
        mnuViscous.Checked = True
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmWing.ShowDialog()
        Me.Refresh()

        If Recalculation_Flag = False Then GoTo Exit_mnuWing_Click
        Big_Picture.Refresh()

        Calculate_Wing_Lift()

        ' On a wing-calculation error, the data counts of airfoils 0 to 2 are zeroed. After that,
        ' the Foil_Data_Count guards in every handler treat them as empty. The sub returns without
        ' redrawing.
        If ErrorFlag = True Then
            Foil_Data_Count(0) = 0
            Foil_Data_Count(1) = 0
            Foil_Data_Count(2) = 0
            ErrorFlag = False
            Exit Sub
        End If
        Big_Picture.Refresh()

        Rescale_Alpha_Adjust_Bar()
        Max_Display()
        Display()

        Recalculation_Flag = False
        ' Any Airfoil value other than 0 or 1 clicks btnAirfoil3.
        Select Case Airfoil
            Case 0
                ' PerformClick raises that button's Click event, as if the user had clicked the
                ' current airfoil's button.
                btnAirfoil1.PerformClick()
            Case 1
                btnAirfoil2.PerformClick()
            Case Else
                btnAirfoil3.PerformClick()

        End Select

        Exit Sub

Exit_mnuWing_Click: 'for an early exit
        mnuReynoldsNumber.Checked = RN_Checked
        mnuConstantLift.Checked = CL_Checked
        mnuWing.Checked = WL_Checked
        mnuInviscid.Checked = INV_Checked
        mnuViscous.Checked = V_Checked
        Display()
        Exit Sub

err_general:
        MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuWing_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Toggles Karman-Tsien. When data exists, it then recalculates in whichever calculation mode
    ''' is checked.
    ''' </summary>
    Public Sub mnuKarmanTsien_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuKarmanTsien.Click
        On Error GoTo err_general

        If mnuKarmanTsien.Checked = True Then
            mnuKarmanTsien.Checked = False
        Else
            mnuKarmanTsien.Checked = True
        End If

        ' The toggle above stays in effect even when there is no data to recalculate.
        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_mnuKarmanTsien

        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()

        ' When none of the three calculation modes is checked, Reynolds mode is chosen, and the
        ' full recalculation in the last branch runs.
        If mnuReynoldsNumber.Checked = False And mnuConstantLift.Checked = False And mnuWing.Checked = False Then mnuReynoldsNumber.Checked = True

        If mnuConstantLift.Checked = True Then
            ' In constant-lift mode the dialog opens again, and the airfoils are recalculated
            ' whatever Recalculation_Flag the dialog leaves.
            frmConstantLift.ShowDialog()
            Me.Refresh()
            Dim I As Integer
            For I = 0 To Num_Airfoil - 1
                Calculate_Constant_Lift(I)
            Next I

            Rescale_Alpha_Adjust_Bar()
            Max_Display()
            Display()


            Recalculation_Flag = False
        ElseIf mnuWing.Checked = True Then
            Big_Picture.Refresh()

            Calculate_Wing_Lift()

            Rescale_Alpha_Adjust_Bar()
            Max_Display()
            Display()

            Recalculation_Flag = False
        Else
            Recalculate_All_Flag = True
            Calculate()
            Recalculate_All_Flag = False
        End If


Exit_mnuKarmanTsien: 'for normal exit
        Exit Sub

err_general:
        MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuKarmanTsien_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Opens the surface-conditions dialog, with or without data. It recalculates only when data
    ''' exists and the dialog set Recalculation_Flag, using the same three-way mode choice as
    ''' mnuKarmanTsien_Click.
    ''' </summary>
    Public Sub mnuSurfaceCondtions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSurfaceCondtions.Click
        On Error GoTo err_general
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()

        frmSurfaceConditions.ShowDialog()

        Me.Refresh()

        If Foil_Data_Count(Airfoil) = 0 Or Recalculation_Flag = False Then GoTo Exit_Surface_Condition_Click

        If mnuReynoldsNumber.Checked = False And mnuConstantLift.Checked = False And mnuWing.Checked = False Then mnuReynoldsNumber.Checked = True
        If mnuConstantLift.Checked = True Then
            frmConstantLift.ShowDialog()
            Me.Refresh()
            Dim I As Integer
            For I = 0 To Num_Airfoil - 1
                Calculate_Constant_Lift(I)
            Next I

            Rescale_Alpha_Adjust_Bar()
            Max_Display()
            Display()

            Recalculation_Flag = False
        ElseIf mnuWing.Checked = True Then
            Calculate_Wing_Lift()

            Rescale_Alpha_Adjust_Bar()
            Max_Display()
            Display()
            Recalculation_Flag = False
        Else
            Recalculate_All_Flag = True
            Calculate()
            Recalculate_All_Flag = False
        End If

Exit_Surface_Condition_Click: 'for normal exit
        Exit Sub

err_general:
        MsgBox("Error number " & Str(Err.Number) & " has occured " & "in the mnuSurfaceCondtions_Click subroutine." & vbCrLf & "Please report all errors to support@vendor.example")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Saves the plot image as JPEG, BMP or GIF and remembers the chosen folder in
    ''' Results_Directory.
    ''' </summary>
    Public Sub mnuSaveImage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveImage.Click
        Dim Image_Extension_Name, New_File_Name As String

        Dim I, J As Integer
        Dim Saved_Image As New Bitmap(Big_Picture.Width, Big_Picture.Height)

        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Save_Image_Click

        ' The suggested file name is the current airfoil's header.
        New_File_Name = Header(Airfoil)
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()

        CommonDialog1Save.FileName = New_File_Name
        CommonDialog1Save.InitialDirectory = Airfoil_Directory
        CommonDialog1Save.Filter = "(*.jpg)|*.jpg| (*.bmp)|*.bmp| (*.gif)|*.gif"
        CommonDialog1Save.FilterIndex = 1
        ' This later assignment replaces the one two lines above, so the dialog opens in
        ' Results_Directory.
        CommonDialog1Save.InitialDirectory = Results_Directory
        If CommonDialog1Save.ShowDialog() = DialogResult.Cancel Then GoTo Exit_Save_Image_Click

        ' The file written is the clipboard image, not the blank bitmap made above. An earlier
        ' save or print clears the clipboard, so the plot is then drawn again to put it back.
        Saved_Image = My.Computer.Clipboard.GetImage
        If Saved_Image Is Nothing Then
            Display()
            Saved_Image = My.Computer.Clipboard.GetImage
        End If
        If Saved_Image Is Nothing Then GoTo Exit_Save_Image_Click
        ' Data_File of the current airfoil now holds the image path.
        Data_File(Airfoil) = CommonDialog1Save.FileName

        'load Results_Directory$ using Data_File(airfoil) as a model (for later usage)
        Image_Extension_Name = Data_File(Airfoil)
        J = Len(Image_Extension_Name)

        I = Asc(Mid(Image_Extension_Name, J, 1))
        ' Scans back to the last backslash (code 92) or "/" (code 47). The dialog returns a full
        ' path, so one is found: "C:\Plots\a.jpg" gives Results_Directory "C:\Plots\".
        Do While I <> 92 And I <> 47
            J = J - 1
            I = Asc(Mid(Image_Extension_Name, J, 1))
        Loop
        Results_Directory = Mid(Image_Extension_Name, 1, J)
        New_File_Name = CommonDialog1Save.FileName

        ' FilterIndex counts from 1 in the filter order jpg, bmp, gif. The format comes from the
        ' chosen filter, not the typed extension, so "a.bmp" saved with filter 1 holds JPEG data.
        If CommonDialog1Save.FilterIndex = 1 Then
            Saved_Image.Save(New_File_Name, System.Drawing.Imaging.ImageFormat.Jpeg)
        ElseIf CommonDialog1Save.FilterIndex = 2 Then
            Saved_Image.Save(New_File_Name, System.Drawing.Imaging.ImageFormat.Bmp)
        ElseIf CommonDialog1Save.FilterIndex = 3 Then
            Saved_Image.Save(New_File_Name, System.Drawing.Imaging.ImageFormat.Gif)
        End If

        ' Emptying the clipboard means the next save or print must render the plot again.
        My.Computer.Clipboard.Clear()
        Exit Sub

Exit_Save_Image_Click: 'for an early exit
        Exit Sub
    End Sub
    ''' <summary>
    ''' Toggles the point markers and redraws when data exists.
    ''' </summary>
    Public Sub mnuShowAirfoilPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuShowAirfoilPoints.Click
        If mnuShowAirfoilPoints.Checked = True Then
            mnuShowAirfoilPoints.Checked = False
        Else
            mnuShowAirfoilPoints.Checked = True
        End If
        If Foil_Data_Count(Airfoil) <> 0 Then Display()
    End Sub
    ''' <summary>
    ''' Opens the rename dialog and redraws only if the dialog set Recalculation_Flag, clearing the
    ''' flag afterwards.
    ''' </summary>
    Public Sub mnuRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRename.Click
        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Rename_Click
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmRename.ShowDialog()
        Me.Refresh()
        If Recalculation_Flag = True Then
            Display()
            Recalculation_Flag = False
        End If
Exit_Rename_Click: 'for normal exit
        Exit Sub
    End Sub

    ''' <summary>
    ''' Opens the display options dialog. Display runs afterwards even when no data is loaded.
    ''' </summary>
    Public Sub mnuGraphicOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphicOptions.Click
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        frmDisplayOptions.ShowDialog()
        Me.Refresh()
        Display()

    End Sub

    ''' <summary>
    ''' Inviscid mode always resets the calculation mode to Reynolds number, then recalculates all
    ''' when data exists.
    ''' </summary>
    Public Sub mnuInviscid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInviscid.Click
        mnuInviscid.Checked = True
        mnuViscous.Checked = False

        mnuReynoldsNumber.Checked = True
        mnuConstantLift.Checked = False
        mnuWing.Checked = False
        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Inviscid_Click_
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        Recalculate_All_Flag = True
        Calculate()
        Recalculate_All_Flag = False
Exit_Inviscid_Click_: 'for normal exit
    End Sub
    ''' <summary>
    ''' Mirror of mnuInviscid_Click for viscous mode, with the same reset to Reynolds mode and full
    ''' recalculation.
    ''' </summary>
    Public Sub mnuViscous_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViscous.Click
        mnuInviscid.Checked = False
        mnuViscous.Checked = True

        mnuReynoldsNumber.Checked = True
        mnuConstantLift.Checked = False
        mnuWing.Checked = False

        If Foil_Data_Count(Airfoil) = 0 Then GoTo Exit_Viscous_Click
        Big_Picture.Image = My.Computer.Clipboard.GetImage
        Me.Refresh()
        Recalculate_All_Flag = True
        Calculate()
        Recalculate_All_Flag = False

Exit_Viscous_Click: 'for normal exit
    End Sub
End Class
