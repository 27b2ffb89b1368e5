' Prepares the main form when it is first shown and keeps its drawing in step with its size. On
' showing, it centres the splash and progress controls, sets the drawing origin and scale from the
' picture size, runs the licence checks, reads three working directories from a text file, then
' resets state. Resizing recomputes the same origin and scale and redraws. A helper steps the
' progress bar and writes a count caption over it.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	Public WithEvents _OptionButton_5 As System.Windows.Forms.Button
	Public WithEvents _OptionButton_4 As System.Windows.Forms.Button
	Public WithEvents _OptionButton_3 As System.Windows.Forms.Button
	Public WithEvents _OptionButton_2 As System.Windows.Forms.Button
	Public WithEvents _OptionButton_1 As System.Windows.Forms.Button
	Public WithEvents _OptionButton_0 As System.Windows.Forms.Button

	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Shown

		On Error GoTo Filler1

		frmSplashScreen.Top = Big_Picture.Top + Big_Picture.Height / 2 - frmSplashScreen.Height / 2
		frmSplashScreen.Left = Big_Picture.Left + Big_Picture.Width / 2 - frmSplashScreen.Width / 2
		ProgressBarControl.Top = Me.Top + Me.Height / 2 - ProgressBarControl.Height / 2
		ProgressBarControl.Left = Me.Left + Me.Width / 2 - ProgressBarControl.Width / 2
		ProgressBarControl.Visible = False
		' The origin sits at half the width and three quarters down, and the scale is 95% of the
		' width, so an 800x600 picture gives centre (400, 450) and scale 760.
		Center_X = 0.5 * Big_Picture.Width
		Center_Y = 0.75 * Big_Picture.Height
		Scale_Factor = 0.95 * Big_Picture.Width
		Current_Directory = "C:\AeroFoilData\"
		AeroFoilVersion = "4.0 AeroFoil 4.0"

		GetLicense()
		SetRegistrationFlags()

		frmSplashScreen.ShowDialog()
		frmSplashScreen.Close()

		BlankDisplay()

		If RegisteredFlag = False And LicenseMessage <> "" Then MsgBox(LicenseMessage)

		If LicenseType <> "Full" Then CheckPendingLicensing()

		' The design, results and airfoil directories are read in that order, and a missing file
		' raises error 53.
		FileOpen(1, Current_Directory & "FileNames.txt", OpenMode.Input)

		Input(1, Design_Directory)
		Input(1, Results_Directory)
		Input(1, Airfoil_Directory)

		FileClose(1)

		ResetEverything()

		Exit Sub
Filler1:
		FileClose(1)
		Select Case Err.Number
			' Error 53 is file not found, so default directories are used and the reset still
			' runs; any other error exits without resetting.
			Case 53
				Design_Directory = Current_Directory & "Design"
				Results_Directory = Current_Directory & "Results"
				Airfoil_Directory = "C:\"
				ResetEverything()
			Case Else
				Exit Sub
		End Select

	End Sub


	Private Sub Form1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.SizeChanged

		If WindowState = FormWindowState.Minimized Then Exit Sub

		' Nothing is redrawn until airfoil data exists.
		If Foil_Data_Count(Airfoil) = 0 Then Exit Sub

		Center_X = 0.5 * Big_Picture.Width
		Center_Y = 0.75 * Big_Picture.Height
		Scale_Factor = 0.95 * Big_Picture.Width


		Call Display()
		' The picture shows whatever image the clipboard holds after Display runs.
		Big_Picture.Image = My.Computer.Clipboard.GetImage
	End Sub


	Private Sub UpdateProgress(ByRef Label As String, ByVal A As Integer, ByVal B As Integer)

		Dim Font1 As New Drawing.Font("Arial", 8)
		Dim TextFormat As New Drawing.StringFormat
		Dim Brush1 As New SolidBrush(Color.Black)
		Dim TextBox As New Rectangle(0, 0, ProgressBarControl.ProgressBar.Width, 1.2 * Font1.GetHeight)

		Dim Graphics1 As System.Drawing.Graphics = ProgressBarControl.ProgressBar.CreateGraphics
		TextFormat.Alignment = StringAlignment.Center
		ProgressBarControl.Refresh()
		' The bar is refreshed and stepped before the text is drawn, so the caption lands on top:
		' ("Point", 1200, 5000) shows "Point 1,200 of 5,000".
		ProgressBarControl.ProgressBar.PerformStep()
		Graphics1.DrawString(Label & " " & CStr(FormatNumber(A, 0)) & " of " & CStr(FormatNumber(B, 0)), Font1, Brush1, TextBox, TextFormat)
		Font1.Dispose()
		TextFormat.Dispose()
		Brush1.Dispose()
		Graphics1.Dispose()

	End Sub
End Class
