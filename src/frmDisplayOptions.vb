' A dialog that sets how the plots are drawn: airfoil and parameter line widths, circle marker
' sizes, font size, symbol display and the vertical centre of the active graph. On load it copies
' the shared global settings into its radio buttons, checkbox and scrollbar. Each click handler
' writes the chosen value back to those globals and redraws through Form1.Display, but only when
' Foil_Data_Count(Airfoil) is nonzero. The update button paints the picture box white through a
' buffered graphics, passes the result through the clipboard into Big_Picture.Image, and closes
' the dialog.
Option Explicit On


Friend Class frmDisplayOptions
	Inherits System.Windows.Forms.Form
	
	Private Sub frmDisplayOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Offsets the dialog 20 units from the main form's top-left corner so it opens over it.
		Me.Top = Form1.Top + 20
		Me.Left = Form1.Left + 20
		
		
		' Any error jumps to the end label, so the remaining controls keep their designer state
		' and no redraw happens.
		On Error GoTo ErrorHandler
		
		' Only the values 1, 2 and 3 select a button; any other width leaves all three unchecked.
		If Airfoil_Screen_Width = 1 Then
			Airfoil_Screen_Thin.Checked = True
		ElseIf Airfoil_Screen_Width = 2 Then 
			Airfoil_Screen_Medium.Checked = True
		ElseIf Airfoil_Screen_Width = 3 Then 
			Airfoil_Screen_Thick.Checked = True
		End If
		
		If Parameter_Screen_Thin_Width = 1 Then
			Parameter_Screen_Thin.Checked = True
		ElseIf Parameter_Screen_Thin_Width = 2 Then 
			Parameter_Screen_Medium.Checked = True
		ElseIf Parameter_Screen_Thin_Width = 3 Then 
			Parameter_Screen_Thick.Checked = True
		End If
		
		' Circle_Screen_Small alone identifies the size set, because each size handler sets Small
		' to 4, 6 or 8, with Medium and Large 2 and 4 above it.
		If Circle_Screen_Small = 4 Then
			Circle_Screen_SmallSize.Checked = True
		ElseIf Circle_Screen_Small = 6 Then 
			Circle_Screen_MediumSize.Checked = True
		ElseIf Circle_Screen_Small = 8 Then 
			Circle_Screen_LargeSize.Checked = True
		End If
		
		If Screen_Font_Size = 8 Then
			Screen_Font_Small.Checked = True
		ElseIf Screen_Font_Size = 10 Then 
			Screen_Font_Medium.Checked = True
		ElseIf Screen_Font_Size = 12 Then 
			Screen_Font_Large.Checked = True
		End If
		
		' The bar holds the centre times 1000 as a Short; for example, 0.35 becomes 350. A value
		' outside the bar's range raises an error that skips the symbol checkbox and the redraw.
		If Form1.mnuGraphBoundary.Checked Then
			VerticalPlacement_Bar.Value = CShort(1000 * Center_Y_Boundary)
		ElseIf Form1.mnuGraphPressure.Checked Then 
			VerticalPlacement_Bar.Value = CShort(1000 * Center_Y_PressureGamma)
		ElseIf Form1.mnuGraphVelocity.Checked Or Form1.mnuGraphPressure2.Checked Then 
			VerticalPlacement_Bar.Value = CShort(1000 * Center_Y_Velocity)
		Else
			VerticalPlacement_Bar.Value = CShort(1000 * Center_Y_PressureGamma)
		End If
		
		If mnuSymbolSelected Then
			SymbolChecked.CheckState = System.Windows.Forms.CheckState.Checked
		Else
			SymbolChecked.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
		' Unlike the click handlers, load redraws without checking Foil_Data_Count.
		Form1.Display()
		
ErrorHandler: 
	End Sub
	
	Private Sub Airfoil_Screen_Thin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Screen_Thin.Click
		
		On Error GoTo ErrorHandler
		
		Airfoil_Screen_Width = 1
		
		' A nonzero count converts to True, so the redraw happens only when airfoil data is
		' present.
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Airfoil_Screen_Medium_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Screen_Medium.Click
		
		On Error GoTo ErrorHandler
		
		Airfoil_Screen_Width = 2
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Airfoil_Screen_Thick_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Airfoil_Screen_Thick.Click
		
		On Error GoTo ErrorHandler
		
		Airfoil_Screen_Width = 3
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Parameter_Screen_Thin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Parameter_Screen_Thin.Click
		
		On Error GoTo ErrorHandler
		
		' The thick width is always one more than the thin width; for example, Medium gives 2 and
		' 3.
		Parameter_Screen_Thin_Width = 1
		Parameter_Screen_Thick_Width = 2
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Parameter_Screen_Medium_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Parameter_Screen_Medium.Click
		
		On Error GoTo ErrorHandler
		
		Parameter_Screen_Thin_Width = 2
		Parameter_Screen_Thick_Width = 3
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Parameter_Screen_Thick_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Parameter_Screen_Thick.Click
		
		On Error GoTo ErrorHandler
		
		Parameter_Screen_Thin_Width = 3
		Parameter_Screen_Thick_Width = 4
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Circle_Screen_SmallSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Circle_Screen_SmallSize.Click
		
		On Error GoTo ErrorHandler
		
		' Each size option shifts all three circle sizes in steps of 2: 4/6/8, 6/8/10 or 8/10/12.
		Circle_Screen_Small = 4
		Circle_Screen_Medium = 6
		Circle_Screen_Large = 8
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Circle_Screen_MediumSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Circle_Screen_MediumSize.Click
		
		On Error GoTo ErrorHandler
		
		Circle_Screen_Small = 6
		Circle_Screen_Medium = 8
		Circle_Screen_Large = 10
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Circle_Screen_LargeSize_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Circle_Screen_LargeSize.Click
		
		On Error GoTo ErrorHandler
		
		Circle_Screen_Small = 8
		Circle_Screen_Medium = 10
		Circle_Screen_Large = 12
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Screen_Font_Small_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Screen_Font_Small.Click
		
		On Error GoTo ErrorHandler
		
		' These values 8, 10 and 12 are the only ones the load code maps back to a button.
		Screen_Font_Size = 8
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Screen_Font_Medium_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Screen_Font_Medium.Click
		
		On Error GoTo ErrorHandler
		
		Screen_Font_Size = 10
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub Screen_Font_Large_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Screen_Font_Large.Click
		
		On Error GoTo ErrorHandler
		
		Screen_Font_Size = 12
		
		If Foil_Data_Count(Airfoil) Then
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
	
	Private Sub SymbolChecked_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SymbolChecked.CheckStateChanged
		
		' No redraw happens here; the flag takes effect at the next Display call.
		If SymbolChecked.CheckState = System.Windows.Forms.CheckState.Checked Then
			mnuSymbolSelected = True
		Else
			mnuSymbolSelected = False
		End If
	End Sub
	
	
	Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
		
		' Fills the whole picture area white in an off-screen buffer, then paints that buffer onto
		' the visible control.
		Dim backBrush As New SolidBrush(System.Drawing.Color.White)
		Dim currentContext As BufferedGraphicsContext = BufferedGraphicsManager.Current
		Using targetGraphics As Graphics = Form1.Big_Picture.CreateGraphics(), memoryGraphics As BufferedGraphics = currentContext.Allocate(targetGraphics, Form1.Big_Picture.DisplayRectangle)
		
		memoryGraphics.Graphics.FillRectangle(backBrush, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))
		memoryGraphics.Render(targetGraphics)
		
		' The bitmap is 10 pixels narrower and shorter than the picture box, so rendering into it
		' clips the buffer.
		Dim image As New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
		
		' The image passes through the clipboard, so it can be read back into Big_Picture.Image
		' after the bitmap itself is disposed.
		My.Computer.Clipboard.Clear()
		
		Using imageGraphics As Graphics = Graphics.FromImage(image)
			memoryGraphics.Render(imageGraphics)
			
			My.Computer.Clipboard.SetImage(image)
		End Using
		image.Dispose()
		
		End Using
		backBrush.Dispose()
		
		Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage()
		
		Me.Close()
	End Sub
	
	
	''' <summary>
	''' This reverses the load mapping: NewValue is divided by 1000, so 350 gives 0.35. It updates
	''' the centre of the graph chosen by the same menu order used on load.
	''' </summary>
	Private Sub VerticalPlacement_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VerticalPlacement_Bar.Scroll
		
		On Error GoTo ErrorHandler
		
		If Form1.mnuGraphBoundary.Checked Then
			Center_Y_Boundary = CSng(eventArgs.NewValue / 1000)
		ElseIf Form1.mnuGraphPressure.Checked Then 
			Center_Y_PressureGamma = CSng(eventArgs.NewValue / 1000)
		ElseIf Form1.mnuGraphVelocity.Checked Or Form1.mnuGraphPressure2.Checked Then 
			Center_Y_Velocity = CSng(eventArgs.NewValue / 1000)
		Else
			Center_Y_PressureGamma = CSng(eventArgs.NewValue / 1000)
		End If
		
		If Foil_Data_Count(Airfoil) Then 
			Form1.Display()
		End If
		
ErrorHandler: 
	End Sub
End Class
