' Lets the user shape an airfoil from six parameters with scroll bars and shows the result live on
' Form1's picture. Every bar change updates its shared Osh_ value and reruns Calculate. Calculate
' maps points on a circle through complex-number arithmetic to airfoil coordinates and pressure
' coefficients (Cp). It writes the scaled shape, point count and header into the shared arrays for
' the current Airfoil, draws the shape and the Cp curve, and copies the picture to the clipboard.
' Load snapshots the existing airfoil first, so Cancel can put it back, while Update keeps the new
' data.
Option Strict Off
Option Explicit On
Partial Friend Class frmOshkosh
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Snapshot taken in Load and restored by Cancel; the arrays hold indices 0 to 250, and only 1
	''' to Foil_Data_Count_Save are used.
	''' </summary>
	Dim Foil_Data_Count_Save As Integer
	Dim Header_Save As String
	Dim Air_Foil_Data_X_Save(250) As Double
	Dim Air_Foil_Data_Y_Save(250) As Double

	Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
		' Calculate leaves its last rendering on the clipboard, so this puts that image back into
		' the picture before the help page opens.
		Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage

		ShellExecute(0, vbNullString, "HelpOshkosh.htm", vbNullString, Current_Directory & "Help\", 1)
	End Sub

	Public Sub frmOshkosh_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		' Any error skips the rest of the load silently, including the first Calculate.
		On Error GoTo L0
		Dim I As Integer

		' The snapshot must be taken before Calculate, because Calculate overwrites the header,
		' the count and the coordinates for this Airfoil.
		Header_Save = Header(Airfoil)
		Foil_Data_Count_Save = Foil_Data_Count(Airfoil)
		For I = 1 To Foil_Data_Count(Airfoil)
			Air_Foil_Data_X_Save(I) = Air_Foil_Data_X(I, Airfoil)
			Air_Foil_Data_Y_Save(I) = Air_Foil_Data_Y(I, Airfoil)
		Next I


		Top = Form1.Top + 20
		Left = Form1.Left + 20


		Xc_Value.Text = FormatNumber(Osh_Xc, 4)
		Yc_Value.Text = FormatNumber(Osh_Yc, 4)
		Xt_Value.Text = FormatNumber(Osh_Xt, 4)
		Yt_Value.Text = FormatNumber(Osh_Yt, 4)
		Angle_Value.Text = FormatNumber(Osh_Angle, 1)
		D_Value.Text = FormatNumber(Osh_D, 3)

		' Each bar value is the inverse of the mapping in its Scroll handler, e.g. Xt = 0.5 gives
		' 0.5*2*10000-20000 = -10000, and Xt_Bar_Change turns -10000 back into 1 + (-10000)/20000
		' = 0.5.
		Xc_Bar.Value = -Osh_Xc * 10000
		Yc_Bar.Value = Osh_Yc * 10000
		Xt_Bar.Value = Osh_Xt * 2 * 10000 - 20000
		Yt_Bar.Value = Osh_Yt * 10000
		Angle_Bar.Value = (Osh_Angle + 1) * 100
		D_Bar.Value = (Osh_D + 0.8) * 1000

		Calculate()


L0:
	End Sub

	Sub Calculate()
		Dim Angle As Double
		Dim xt As Double
		Dim Xf As Double
		Dim yf As Double
		Dim Sa As Double
		Dim Ca As Double
		Dim A As Double
		Dim B As Double
		Dim ro2 As Double
		Dim r2 As Double
		Dim xc As Double
		Dim yc As Double
		Dim xe As Double
		Dim ye As Double
		Dim Cl As Double
		Dim Cm As Double
		Dim TempX As Double
		Dim TempY As Double
		Dim Factor As Double
		Dim I As Integer
		Dim Xg(251) As Double
		Dim Yg(251) As Double
		Dim Cp(251) As Double
		Dim a1 As Double
		Dim b1 As Double
		Dim d As Double
		Dim e2 As Double
		Dim DeltaCp As Double
		Dim Shapes_Buffer As Bitmap
		Dim CanvasBrush As New SolidBrush(Color.White)
		Dim preRenderPen As New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)
		Dim Context As BufferedGraphicsContext
		Dim Myspace As BufferedGraphics
		Dim Target_Graphics As Graphics

		' **********************************
		' Begin Graphics Code
		Context = BufferedGraphicsManager.Current
		Target_Graphics = Form1.Big_Picture.CreateGraphics()
		Myspace = Context.Allocate(Target_Graphics, Form1.Big_Picture.DisplayRectangle)
		Myspace.Graphics.FillRectangle(CanvasBrush, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))

		' End Graphics Code
		' **********************************

		' **********************************
		' Begin Calculation and Math Code
		' **********************************

		On Error GoTo L0

		Sa = Math.Sin(Osh_Angle * Degree)
		Ca = Math.Cos(Osh_Angle * Degree)
		' A and B are the real and imaginary parts of the complex constant subtracted over (z - D)
		' in each mapping step below.
		A = (Osh_Xt - Osh_D) * (Osh_Xt - 1) - Osh_Yt ^ 2
		B = Osh_Yt * (Osh_Xt - Osh_D + Osh_Xt - 1)
		' r2 is the circle radius, the distance from the centre (Xc, Yc) to the point (Xt, Yt).
		r2 = ((Osh_Xt - Osh_Xc) ^ 2 + (Osh_Yt - Osh_Yc) ^ 2) ^ (1 / 2)
		Cl = 2 * pi * (Sa * (Osh_Xt - Osh_Xc) - Ca * (Osh_Yt - Osh_Yc))
		Cm = 2.21 * Osh_Yt - 1.4 * Osh_Yc

		' The header also names the data file, so every parameter change renames the output file.
		Header(Airfoil) = "Oshkosh (" & "Xc" & "=" & FormatNumber(Osh_Xc, 4) & ")" & "(" & "Yc" & "=" & FormatNumber(Osh_Yc, 4) & ")" & "(" & "Xt" & "=" & FormatNumber(Osh_Xt, 4) & ")" & "(" & "Yt" & "=" & FormatNumber(Osh_Yt, 4) & ")" & "(" & "D" & "=" & FormatNumber(Osh_D, 3) & ")"
		Data_File(Airfoil) = Header(Airfoil) & ".dat"
		Name_Label.Text = Header(Airfoil)
		Design_Cl.Text = "Design Lift Coefficient: " & FormatNumber(Cl, 3)
		Design_Cm.Text = "Design Pitch Moment: " & FormatNumber(Cm, 3)

		'Calculate  Cp Values
		Xf = r2 + Osh_Xc
		yf = Osh_Yc
		xt = Xf - Osh_D
		ro2 = xt ^ 2 + yf ^ 2
		xc = Xf - (A * xt + B * yf) / ro2
		yc = yf - (B * xt - A * yf) / ro2

		e2 = xc ^ 2 + yc ^ 2
		' The angle 0 point is the first point; its x is the cutoff that later points are tested
		' against.
		Xg(1) = xc + xc / e2
		Yg(1) = yc - yc / e2

		Angle = 12 * Degree
		I = 2
		' Steps are 12 degrees near the start and end (12 to 24 and 336 to 360) and 4 degrees in
		' between, about 82 angles in all.
		Do While Angle <= 360 * Degree
			xe = Math.Cos(-Angle)
			ye = Math.Sin(-Angle)

			Xf = r2 * xe + Osh_Xc
			yf = r2 * ye + Osh_Yc
			xt = Xf - Osh_D
			ro2 = xt ^ 2 + yf ^ 2
			xc = Xf - (A * xt + B * yf) / ro2
			yc = yf - (B * xt - A * yf) / ro2

			e2 = xc ^ 2 + yc ^ 2
			Xg(I) = xc + xc / e2
			If Xg(I) >= Xg(1) Then
				I = I - 1
				GoTo DONT_SAVE_THIS_POINT
			End If
			Yg(I) = yc - yc / e2

			a1 = xt ^ 2 - yf ^ 2
			b1 = 2 * yf * xt
			d = ro2 ^ 2
			TempX = 1 + (A * a1 + B * b1) / d
			TempY = (B * a1 - A * b1) / d
			Factor = TempX ^ 2 + TempY ^ 2

			a1 = (xc) ^ 2 - (yc) ^ 2
			b1 = 2 * xc * yc
			d = (a1 ^ 2 + b1 ^ 2)
			TempX = 1 - a1 / d
			TempY = b1 / d
			Factor = Factor * (TempX ^ 2 + TempY ^ 2)

			' update factor - twice
			DeltaCp = 2 * (Ca * ye - Sa * xe) + 2 * (Sa * (Osh_Xt - Osh_Xc) - Ca * (Osh_Yt - Osh_Yc)) / r2
			' When Factor is tiny, Cp(I) is left unset and keeps its zero start value instead of
			' dividing by nearly zero.
			If Factor > 0.00001 Then Cp(I) = 1 - (DeltaCp ^ 2) / Factor
DONT_SAVE_THIS_POINT:
			I = I + 1
			If Angle <= 12 * Degree Or Angle >= 336 * Degree Then
				Angle = Angle + 12 * Degree
			Else
				Angle = Angle + 4 * Degree
			End If
		Loop

		Foil_Data_Count(Airfoil) = I
		' update te point
		'Calculate Cp at Trailing Edge Point
		Xf = r2 + Osh_Xc
		yf = Osh_Yc
		xt = Xf - Osh_D
		ro2 = xt ^ 2 + yf ^ 2
		xc = Xf - (A * xt + B * yf) / ro2
		yc = yf - (B * xt - A * yf) / ro2

		e2 = xc ^ 2 + yc ^ 2
		a1 = xt ^ 2 - yf ^ 2
		b1 = 2 * yf * xt
		d = ro2 ^ 2
		TempX = 1 + (A * a1 + B * b1) / d
		TempY = (B * a1 - A * b1) / d
		Factor = TempX ^ 2 + TempY ^ 2

		a1 = (xc) ^ 2 - (yc) ^ 2
		b1 = 2 * xc * yc
		d = (a1 ^ 2 + b1 ^ 2)
		TempX = 1 - a1 / d
		TempY = b1 / d
		Factor = Factor * (TempX ^ 2 + TempY ^ 2)


		' The trailing-edge point is redone outside the loop with its own DeltaCp form; if its
		' Factor is tiny it borrows Cp(2).
		DeltaCp = -2 * Sa + 2 * (Sa * (Osh_Xt - Osh_Xc) - Ca * (Osh_Yt - Osh_Yc)) / r2  'using MODEL STARTING CP=0
		If Factor > 0.00001 Then
			Cp(1) = 1 - (DeltaCp ^ 2) / Factor
		Else
			Cp(1) = Cp(2)
		End If

		' load data for rendering
		Xg(Foil_Data_Count(Airfoil)) = Xg(1)
		Yg(Foil_Data_Count(Airfoil)) = Yg(1)
		Cp(Foil_Data_Count(Airfoil)) = Cp(1)

		Dim Max_X As Double = 0
		' Because of these starting values the span always includes 0 to 1 even if every Xg lies
		' inside it.
		Dim Min_X As Double = 1
		For I = 1 To Foil_Data_Count(Airfoil)
			If Xg(I) < Min_X Then Min_X = Xg(I)
			If Xg(I) > Max_X Then Max_X = Xg(I)
		Next I
		For I = 1 To Foil_Data_Count(Airfoil)
			' x is centred on the chord, e.g. Xg from -2 to 2 gives -0.5*Chord to +0.5*Chord; y is
			' divided by the same span so the shape keeps its proportions.
			Air_Foil_Data_X(I, Airfoil) = Chord(Airfoil) * ((Xg(I) - Min_X) / (Max_X - Min_X) - 0.5)
			Air_Foil_Data_Y(I, Airfoil) = Chord(Airfoil) * Yg(I) / (Max_X - Min_X)
		Next I

		Scale_Factor = CInt(0.95 * Form1.Big_Picture.Width)
		Center_X = CInt(Form1.Big_Picture.Width / 2)
		Center_Y = CInt(3 * Form1.Big_Picture.Height / 4)


		Form1.Airfoil_Draw(0.0, Myspace)

		Dim twoX As Integer
		Dim twoY As Integer
		Dim oldX As Integer
		Dim oldY As Integer

		twoX = CInt((Air_Foil_Data_X(1, Airfoil) / Chord(Airfoil) * Scale_Factor) + Center_X)
		' Cp is plotted downward from 1.4*Center_Y. For a 500 by 400 picture, Cp = -1 gives
		' (-2/7)*475 + 420, about 284, and Cp = 1 gives 420, which is clamped to 399.
		twoY = CInt(((Cp(1) - 1) / 7 * Scale_Factor) + 1.4 * Center_Y)

		For I = 2 To Foil_Data_Count(Airfoil)
			oldX = twoX
			oldY = twoY
			twoX = CInt((Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) * Scale_Factor) + Center_X)
			twoY = CInt(((Cp(I) - 1) / 7 * Scale_Factor) + 1.4 * Center_Y)
			' Segments that move toward larger x are blue and the others red, so the two surfaces
			' show in different colours.
			If Air_Foil_Data_X(I, Airfoil) > Air_Foil_Data_X(I - 1, Airfoil) Then
				preRenderPen.Color = Color.FromArgb(255, 0, 0, 255)
			Else
				preRenderPen.Color = Color.FromArgb(255, 255, 0, 0)
			End If

			' Only the new end is clamped, but oldY is copied from an already clamped twoY, so
			' every end but the very first stays inside the picture.
			If twoY >= Form1.Big_Picture.Height - 1 Then twoY = Form1.Big_Picture.Height - 1
			If twoY <= 0 Then twoY = 1
			Myspace.Graphics.DrawLine(preRenderPen, oldX, oldY, twoX, twoY)
		Next I

		' End Calculation and Math Code
		' **********************************

		' **********************************
		' Begin Graphics Code
		Myspace.Render(Target_Graphics)

		' The clipboard image is 10 pixels smaller than the picture in each direction, so the
		' rendering is cut at the right and bottom edges.
		Shapes_Buffer = New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)

		My.Computer.Clipboard.Clear()

		' Put data from big picture to clipboard for screen import
		Using preRenderGraphic = Graphics.FromImage(Shapes_Buffer)
			Myspace.Render(preRenderGraphic)
			My.Computer.Clipboard.SetImage(Shapes_Buffer)
		End Using
		Shapes_Buffer.Dispose()

		Myspace.Dispose()
		Target_Graphics.Dispose()
		CanvasBrush.Dispose()
		preRenderPen.Dispose()

		' End Graphics Code
		' **********************************

		Exit Sub

L0:
		' Errors anywhere in the calculation or drawing jump here instead of reaching the scroll
		' handlers.
		Form1.SaveAllParametersOnError("frmOshkosh.Calculate")
	End Sub

	Private Sub Angle_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Angle_Bar.Scroll

		On Error GoTo L0

		' For example, a bar value of 500 gives an angle of 4.0.
		Osh_Angle = eventArgs.NewValue / 100 - 1
		Angle_Value.Text = FormatNumber(Osh_Angle, 1)

		Calculate()

L0:
	End Sub

	Private Sub D_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles D_Bar.Scroll

		On Error GoTo L0

		' For example, a bar value of 1000 gives D = 0.2.
		Osh_D = eventArgs.NewValue / 1000 - 0.8
		D_Value.Text = FormatNumber(Osh_D, 3)

		Calculate()

L0:
	End Sub

	Private Sub Xc_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Xc_Bar.Scroll

		On Error GoTo L0

		' The sign is flipped, so a bar value of 500 gives Xc = -0.05.
		Osh_Xc = -(eventArgs.NewValue) / 10000
		Xc_Value.Text = FormatNumber(Osh_Xc, 4)

		Calculate()

L0:
	End Sub

	Private Sub Xt_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Xt_Bar.Scroll

		On Error GoTo L0

		Osh_Xt = 1 + (eventArgs.NewValue) / 20000
		Xt_Value.Text = FormatNumber(Osh_Xt, 4)

		Calculate()

L0:
	End Sub

	Private Sub Yc_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Yc_Bar.Scroll

		On Error GoTo L0

		Osh_Yc = (eventArgs.NewValue) / 10000
		Yc_Value.Text = FormatNumber(Osh_Yc, 4)

		Calculate()

L0:
	End Sub

	Private Sub Yt_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Yt_Bar.Scroll

		On Error GoTo L0

		Osh_Yt = (eventArgs.NewValue) / 10000
		Yt_Value.Text = FormatNumber(Osh_Yt, 4)

		Calculate()

L0:
	End Sub

	Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
		' Update all parameters and go to calculate next setup
		Recalculation_Flag = True
		' The recomputed airfoil data stays in the shared arrays, and the flag marks it for
		' recalculation.
		BlankDisplay()
		Me.Close()
	End Sub

	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		' Reset Airfoil parameters to values before this form was opened
		Recalculation_Flag = False
		BlankDisplay()
		Dim I As Integer
		' This undoes Calculate's overwrites so the airfoil is as it was when the form opened.
		Header(Airfoil) = Header_Save
		Foil_Data_Count(Airfoil) = Foil_Data_Count_Save
		For I = 1 To Foil_Data_Count(Airfoil)
			Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X_Save(I)
			Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y_Save(I)
		Next I
		Me.Close()
	End Sub
End Class
