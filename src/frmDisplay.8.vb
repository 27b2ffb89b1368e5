' Draws graph grid lines and their number labels into a buffered graphics surface for the display
' window. Each routine turns a position scaled from 0 to 1 into pixel coordinates inside a margin
' of a picture box. The menu items checked on Form1 decide which picture box is used and how the
' position is scaled. Vertical lines get a label centred below them, the Left and Right routines
' put a label beside the line, and Plot_Horizontal_Grid_Line draws the line alone. Every routine
' makes its own pen, plus a font, brush and string format when it labels, and disposes them at the
' end of the normal path.
Option Explicit On
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Partial Public Class frmDisplay
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Draws a line at fraction X1 across the middle 80% of Picture1's width, running from 15% to
	''' 95% of its height. The number is written centred below the lower end. If none of the three
	''' graph menu items is checked, all coordinates stay at zero.
	''' </summary>
	Public Sub Plot_Vertical_Grid_Line(ByRef drawingBuffer As Object, ByRef X1 As Double, ByRef Number As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
		'
		' Draws a vertical grid line at X1,
		' X1 is scaled between 0 and 1
		' X2, Y2, X3 and Y3 are the actual graphic coordinates
		Dim X2, Y2, X3, Y3 As Integer
		Dim ThisFont As New System.Drawing.Font("Arial", Screen_Font_Size)
		Dim PrintStringFormat As New System.Drawing.StringFormat
		Dim MyBrush As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
		' The line takes its colour from Red, Green and Blue at full opacity, and the label brush
		' is always black.
		Dim MyPen As New Pen(Color.FromArgb(255, Red, Green, Blue))
		Dim LineStr As String
		Dim TextRectangle As New Rectangle
		'
		PrintStringFormat.Alignment = StringAlignment.Center
		'
		On Error GoTo Err_Handler
		If Form1.mnuGraphVsAlpha.Checked = True Or Form1.mnuLiftVsDrag.Checked = True Or Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
			' For example, X1 = 0.5 on a 600 pixel wide picture gives (0.4 + 0.1) * 600 = 300, the
			' centre. X1 = 0 lands at the 10% margin and X1 = 1 at 90%.
			X2 = (0.8 * X1 + 0.1) * Picture1.Width
			Y2 = 0.15 * Picture1.Height
			X3 = (0.8 * X1 + 0.1) * Picture1.Width
			Y3 = 0.95 * Picture1.Height
		End If
		'
		drawingBuffer.Graphics.DrawLine(MyPen, X2, Y2, X3, Y3)
		'
		'Plot the number:
		TextRectangle = New Rectangle(CInt(X3 - (3 * ThisFont.GetHeight / 2)), CInt(Y3 + 0.2 * ThisFont.GetHeight), CInt(3 * ThisFont.GetHeight), CInt(ThisFont.GetHeight))
		'
		If Form1.mnuLiftVsDrag.Checked = True Then
			' Lift against drag labels keep four decimals, so 0.01234 shows as 0.0123. The other
			' graphs round the label to a whole number.
			LineStr = FormatNumber(Number, 4)
		Else
			LineStr = FormatNumber(Number, 0)
		End If
		'
		drawingBuffer.Graphics.DrawString(LineStr, ThisFont, MyBrush, TextRectangle, PrintStringFormat)
		'
		MyPen.Dispose()
		MyBrush.Dispose()
		ThisFont.Dispose()
		PrintStringFormat.Dispose()
		'
		Exit Sub
		'
Err_Handler:  'This handles all of the errors.

		' Any runtime error in this routine lands here and shows its number in a message box, then
		' the routine ends.
		MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Vertical_Grid_Line subroutine." & vbCrLf & "Please report all errors to bugs@plotsupport.example")
		'
	End Sub
	''' <summary>
	''' Draws the line across 10% to 90% of the width at scaled height Y. The number is
	''' right-aligned in a box that ends 2 pixels left of the line's left end, at the 10% margin.
	''' </summary>
	Public Sub Plot_Horizontal_Grid_Line_Left(ByRef drawingBuffer As Object, ByRef Y As Double, ByRef Number As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
		'
		' Draws a horizontal grid line at Y, on the left hand side of the window
		' Y is scaled between 0 and 1
		' X1, Y1, X2 and Y2 are the actual graphic coordinates
		Dim X1, Y1, X2, Y2 As Integer
		Dim ThisFont As New System.Drawing.Font("Arial", Screen_Font_Size)
		Dim PrintStringFormat As New System.Drawing.StringFormat
		Dim MyBrush As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
		Dim MyPen As New Pen(Color.FromArgb(255, Red, Green, Blue))
		Dim LineStr As String
		Dim TextRectangle As New Rectangle
		PrintStringFormat.Alignment = StringAlignment.Far
		'
		On Error GoTo Err_Handler
		'
		LineStr = FormatNumber(Number, 2)
		'Plot the line for the grid
		If Form1.mnuGraphVsAlpha.Checked = True Or Form1.mnuLiftVsDrag.Checked = True Or Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
			X1 = 0.9 * Picture1.Width
			' Y is inverted because screen Y grows downward. Y = 0 lands at 95% of the height and
			' Y = 1 at 15%, so on a 400 pixel tall picture Y = 0.5 gives (0.95 - 0.4) * 400 = 220.
			Y1 = (0.95 - 0.8 * Y) * Picture1.Height
			X2 = 0.1 * Picture1.Width
			Y2 = (0.95 - 0.8 * Y) * Picture1.Height
		ElseIf Form1.mnuAlpha.Checked = True Then
			'
			X1 = 0.9 * frmAngleOfAttackAdjustment.Picture1.Width
			' The angle of attack window uses a 0.9 factor and its own picture box, so Y = 1
			' reaches 5% of that box's height.
			Y1 = (0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height
			X2 = 0.1 * frmAngleOfAttackAdjustment.Picture1.Width
			Y2 = (0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height
		Else
			' Any other checked mode shows this message and still draws with all coordinates left
			' at zero.
			MsgBox("More forms")
		End If
		'
		If System.Math.Abs(Number) < 0.001 Then
			' A value within 0.001 of zero, such as 0.0004, gets the thick pen so the zero line
			' stands out. Every other value gets the thin width.
			MyPen.Width = Parameter_Screen_Thick_Width
		Else
			MyPen.Width = Parameter_Screen_Thin_Width
		End If
		drawingBuffer.Graphics.DrawLine(MyPen, X1, Y1, X2, Y2)
		'
		'Plot the number:
		TextRectangle = New Rectangle(CInt(X2 - 3 * ThisFont.GetHeight - 2), CInt(Y2 - 0.6 * ThisFont.GetHeight), CInt(3 * ThisFont.GetHeight), CInt(ThisFont.GetHeight))
		'
		LineStr = FormatNumber(Number, 3)
		' The label is reformatted with three decimals just before it is drawn, so that is the
		' text that appears.
		drawingBuffer.Graphics.DrawString(LineStr, ThisFont, MyBrush, TextRectangle, PrintStringFormat)
		'
		MyPen.Dispose()
		MyBrush.Dispose()
		ThisFont.Dispose()
		PrintStringFormat.Dispose()
		
		Exit Sub
		'
Err_Handler:  'This handles all of the errors.
		MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Horizontal_Grid_Line_Left subroutine." & vbCrLf & "Please report all errors to bugs@plotsupport.example")
	End Sub
	''' <summary>
	''' Draws the same line as the Left routine, but the label sits beyond the right end of the line
	''' at the 90% margin. The modes and scaling are the same as in the Left routine.
	''' </summary>
	Public Sub Plot_Horizontal_Grid_Line_Right(ByRef drawingBuffer As Object, ByRef Y As Double, ByRef Number As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
		'
		' Draws a horizontal grid line at Y,on the right hand side of the screen
		' Y is scaled between 0 and 1
		' X1, Y1, X2 and Y2 are the actual graphic coordinates
		Dim X1, Y1, X2, Y2 As Integer
		Dim ThisFont As New System.Drawing.Font("Arial", Screen_Font_Size)
		Dim PrintStringFormat As New System.Drawing.StringFormat
		Dim MyBrush As New SolidBrush(Color.FromArgb(255, 0, 0, 0))
		Dim MyPen As New Pen(Color.FromArgb(255, Red, Green, Blue))
		Dim LineStr As String
		Dim TextRectangle As New Rectangle
		PrintStringFormat.Alignment = StringAlignment.Far
		'
		On Error GoTo Err_Handler
		'
		If Form1.mnuGraphVsAlpha.Checked = True Or Form1.mnuLiftVsDrag.Checked = True Or Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
			'
			X1 = 0.1 * Picture1.Width
			Y1 = (0.95 - 0.8 * Y) * Picture1.Height
			X2 = 0.9 * Picture1.Width
			Y2 = (0.95 - 0.8 * Y) * Picture1.Height
		ElseIf Form1.mnuAlpha.Checked = True Then
			'
			X1 = 0.1 * frmAngleOfAttackAdjustment.Picture1.Width
			Y1 = (0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height
			X2 = 0.9 * frmAngleOfAttackAdjustment.Picture1.Width
			Y2 = (0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height
		Else
			MsgBox("More forms")
		End If

		drawingBuffer.Graphics.DrawLine(MyPen, X1, Y1, X2, Y2)
		'
		'Plot the number:
		TextRectangle = New Rectangle(X2, CInt(Y2 - 0.7 * ThisFont.GetHeight), CInt(3 * ThisFont.GetHeight), CInt(ThisFont.GetHeight))
		' The label box starts at X2 and is three font heights wide. Far alignment pushes the text
		' against the box's right edge, and the box sits 0.7 font heights above the line.
		LineStr = FormatNumber(Number, 3)
		'
		drawingBuffer.Graphics.DrawString(LineStr, ThisFont, MyBrush, TextRectangle, PrintStringFormat)
		'
		MyPen.Dispose()
		MyBrush.Dispose()
		ThisFont.Dispose()
		PrintStringFormat.Dispose()
		'
		Exit Sub
		'
Err_Handler:  'This handles all of the errors.
		MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Horizontal_Grid_Line_Right subroutine." & vbCrLf & "Please report all errors to bugs@plotsupport.example")
	End Sub
	''' <summary>
	''' Draws an unlabelled horizontal line, using the same mode choice and Y mapping as the
	''' labelled routines.
	''' </summary>
	Public Sub Plot_Horizontal_Grid_Line(ByRef drawingBuffer As Object, ByRef Y As Double, ByRef Upper As Double, ByRef Lower As Double, ByRef RightSide As Double, ByRef LeftSide As Double, ByRef Red As Integer, ByRef Green As Integer, ByRef Blue As Integer)
		'
		' Draws a horizontal grid line at Y, on the screen
		' Y is scaled between 0 and 1
		' X1, Y1, X2 and Y2 are the actual graphic coordinates
		Dim X1, Y1, X2, Y2 As Integer
		Dim MyPen As New Pen(Color.FromArgb(255, Red, Green, Blue))
		'
		On Error GoTo Err_Handler
		'
		If Form1.mnuGraphVsAlpha.Checked = True Or Form1.mnuLiftVsDrag.Checked = True Or Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
			X1 = 0.1 * Picture1.Width
			Y1 = (0.95 - 0.8 * Y) * Picture1.Height
			X2 = 0.9 * Picture1.Width
			Y2 = (0.95 - 0.8 * Y) * Picture1.Height
			'
		ElseIf Form1.mnuAlpha.Checked = True Then
			'
			X1 = 0.1 * frmAngleOfAttackAdjustment.Picture1.Width
			Y1 = (0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height
			X2 = 0.9 * frmAngleOfAttackAdjustment.Picture1.Width
			Y2 = (0.95 - 0.9 * Y) * frmAngleOfAttackAdjustment.Picture1.Height
		Else
			' With no matching mode the line is drawn from the origin with zero length.
			MsgBox("More forms")
		End If
		'
		drawingBuffer.Graphics.DrawLine(MyPen, X1, Y1, X2, Y2)
		'
		MyPen.Dispose()
		'
		Exit Sub
		'
Err_Handler:  'This handles all of the errors.
		MsgBox("Error number " & Str(Err.Number) & " has occured in the Plot_Horizontal_Grid_Line subroutine." & vbCrLf & "Please report all errors to bugs@plotsupport.example")
	End Sub
End Class
