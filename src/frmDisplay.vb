' Shows the results graph in a fixed-size window and lets the user probe it with the left mouse
' button. Both the Paint handler and Redraw choose one of three graph routines from Form1's menu
' check states, so the plot mode is state owned by Form1. Pressing or dragging inside the plot
' area redraws the graph, then fills, sizes and places the frmResultsSpecific popup beside this
' form; releasing the button hides the popup and redraws. Redraw draws into an off-screen buffer
' and, when Save or Print is checked, also copies the image to the clipboard.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmDisplay
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSaveImage As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplay))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.MainMenu1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuSaveImage, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(304, 24)
        Me.MainMenu1.TabIndex = 1
        '
        'mnuPrint
        '
        Me.mnuPrint.Enabled = False
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(44, 20)
        Me.mnuPrint.Text = "&Print"
        '
        'mnuSaveImage
        '
        Me.mnuSaveImage.Enabled = False
        Me.mnuSaveImage.Name = "mnuSaveImage"
        Me.mnuSaveImage.Size = New System.Drawing.Size(43, 20)
        Me.mnuSaveImage.Text = "&Save"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'Picture1
        '
        Me.Picture1.AccessibleRole = System.Windows.Forms.AccessibleRole.Graphic
        Me.Picture1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(16, 24)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(273, 313)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = False
        Me.Picture1.WaitOnLoad = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmDisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(304, 362)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDisplay"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Results"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
#End Region

    'Print, Email, Save Results
	Dim Y1Mouse, X1Mouse As Integer, X2Mouse, Y2Mouse As Integer
    ''' <summary>
    ''' Opens the help page for the current mode from the Help folder under Current_Directory; 1 is
    ''' the normal show-window flag. This handler tests mnuLiftVsDrag for the second case, while the
    ''' paint routines test mnuGraphVelocityVsAirfoil.
    ''' </summary>
    Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click

        If Form1.mnuGraphVsAlpha.Checked = True Then
            Call ShellExecute(0, vbNullString, "HelpAOAPlot.htm", vbNullString, Current_Directory & "Help\", 1)
        ElseIf Form1.mnuLiftVsDrag.Checked = True Then
            Call ShellExecute(0, vbNullString, "HelpDragPolar.htm", vbNullString, Current_Directory & "Help\", 1)
        Else
            Call ShellExecute(0, vbNullString, "HelpVelocity.htm", vbNullString, Current_Directory & "Help\", 1)
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handles Picture1.Paint and passes the paint arguments to Form1's
    ''' routine for the checked graph mode.
    ''' </summary>
    Private Sub frmDisplay_Load(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint

        If Form1.mnuGraphVsAlpha.Checked = True Then
            Call Form1.GraphAlpha(e)
        ElseIf Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
            Call Form1.GraphVelocity(e)
        Else
            Call Form1.GraphPolar(e)
        End If

    End Sub
    ''' <summary>
    ''' Fills the buffer with white before drawing, so nothing from the previous frame remains. The
    ''' buffer is then shown on the control in one Render call.
    ''' </summary>
    Private Sub Redraw()
        Dim Brush As New SolidBrush(Color.White)
        Dim Buffer_Context As BufferedGraphicsContext
        Buffer_Context = BufferedGraphicsManager.Current
        Dim Buffer As BufferedGraphics
        Dim Picture_Graphics As Graphics = Picture1.CreateGraphics
        Buffer = Buffer_Context.Allocate(Picture_Graphics, Picture1.DisplayRectangle)

        Buffer.Graphics.FillRectangle(Brush, New Rectangle(0, 0, Picture1.Width, Picture1.Height))

        ' All the Drawing statements will go here.

        If Form1.mnuGraphVsAlpha.Checked = True Then
            GraphAlpha(Buffer)
        ElseIf Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
            GraphVelocity(Buffer)
        Else
            GraphPolar(Buffer)
        End If

        Buffer.Render(Picture_Graphics)
        ' When Save or Print is checked, the same buffer is also rendered into a bitmap 10 pixels
        ' smaller in each dimension, and that bitmap is placed on the clipboard.
        If mnuSaveImage.Checked = True Or mnuPrint.Checked = True Then
            Dim Img As New Bitmap(Picture1.Width - 10, Picture1.Height - 10)
            Using G As Graphics = Graphics.FromImage(Img)
                Buffer.Render(G)
                My.Computer.Clipboard.SetImage(Img)
            End Using
        End If

        ' Release the memory the buffer object has allocated with dispose 
        Buffer.Dispose()
        ' The buffer, the control's Graphics and the brush are created on every call, so each is
        ' disposed here to avoid leaking GDI handles on every mouse move.
        Picture_Graphics.Dispose()
        Brush.Dispose()
    End Sub
    Private Sub Picture1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseMove
        ' MouseButtons.Left is &H100000, so integer division yields 1 only for the left button
        ' alone; the later test relies on this.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y
        Dim FormHeight As Integer
        ' Any runtime error jumps to the empty handler, so the event ends silently.
        On Error GoTo ErrHandler
        ' The graph is redrawn on every move, even with no button held. This clears the previous
        ' selection line before a new one is drawn.
        Call Redraw()
        If Not Button = 1 Then Exit Sub
        ' Assigning to Integer rounds the result. With the designer size 273 by 313, the bounds
        ' are X 27 to 246 and Y 47 to 297. Releasing the mouse outside these bounds hides the
        ' popup.
        X1Mouse = 0.1 * Picture1.Width
        X2Mouse = 0.9 * Picture1.Width
        Y1Mouse = 0.15 * Picture1.Height
        Y2Mouse = 0.95 * Picture1.Height

        If X < X1Mouse Or X > X2Mouse Or Y < Y1Mouse Or Y > Y2Mouse Then
            frmResultsSpecific.Visible = False
            Exit Sub
        End If

        If frmResultsSpecific.Visible = False Then
            frmResultsSpecific.Top = Me.Top
            If Form1.mnuGraphVsAlpha.Checked = True Or Form1.mnuLiftVsDrag.Checked = True Then
                ' The width grows with the number of airfoils. For a font size of 10 and
                ' Num_Airfoil 2, the width is 160 + 240 = 400.
                frmResultsSpecific.Width = frmResultsSpecific.lblResults.Font.Size * 16 + Num_Airfoil * frmResultsSpecific.lblResults.Font.Size * 12
            Else
                frmResultsSpecific.Width = frmResultsSpecific.lblResults.Font.Size * 24
            End If
            ' Centres the popup horizontally over this form.
            frmResultsSpecific.Left = Me.Left + (Me.Width - frmResultsSpecific.Width) / 2
        End If

        ' Each label routine writes the popup text and returns the height it needs through the
        ' ByRef FormHeight.
        If Form1.mnuGraphVsAlpha.Checked = True Then
            Call mnuGraphVsAlphaLabel(X, Y, FormHeight)
            frmResultsSpecific.Height = FormHeight
        ElseIf Form1.mnuLiftVsDrag.Checked = True Then
            Call mnuLiftVsDragLabel(X, Y, FormHeight)
            frmResultsSpecific.Height = FormHeight
        Else
            Call mnuGraphVelocityVsAirfoilLabel(X, Y, FormHeight)
            frmResultsSpecific.Height = FormHeight
            ' A point in the lower half of the plot puts the popup's bottom edge at 55% of this
            ' form's height. Otherwise the popup's top edge is placed at 57.5%, so it stays clear
            ' of the selected side.
            If Y > (Y1Mouse + Y2Mouse) / 2 Then
                frmResultsSpecific.Top = Me.Top + 0.55 * Me.Height - frmResultsSpecific.Height
            Else
                frmResultsSpecific.Top = Me.Top + 0.575 * Me.Height
            End If

            If frmResultsSpecific.Visible = False Then
                ' This only applies while the popup is still hidden. For Num_Alpha 10 it gives 220
                ' × 6 + 900 = 2220. The block below then sets the height back to FormHeight before
                ' showing the popup.
                frmResultsSpecific.Height = 220 * (1 + Num_Alpha / 2) + 900
            End If
        End If

        If frmResultsSpecific.Visible = False Then
            If Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
                frmResultsSpecific.Height = FormHeight
                If Y > (Y1Mouse + Y2Mouse) / 2 Then
                    frmResultsSpecific.Top = Me.Top + 0.55 * Me.Height - frmResultsSpecific.Height
                Else
                    frmResultsSpecific.Top = Me.Top + 0.575 * Me.Height
                End If
            End If

            frmResultsSpecific.Visible = True
        End If

        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Repeats the MouseMove logic, so a single click shows the popup without any drag.
    ''' </summary>
    Private Sub Picture1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y
        Dim FormHeight As Integer
        On Error GoTo ErrHandler
        Call Redraw()
        If Not Button = 1 Then Exit Sub
        X1Mouse = 0.1 * Picture1.Width
        X2Mouse = 0.9 * Picture1.Width
        Y1Mouse = 0.15 * Picture1.Height
        Y2Mouse = 0.95 * Picture1.Height

        If X < X1Mouse Or X > X2Mouse Or Y < Y1Mouse Or Y > Y2Mouse Then
            frmResultsSpecific.Visible = False
            Exit Sub
        End If

        If frmResultsSpecific.Visible = False Then
            frmResultsSpecific.Top = Me.Top
            If Form1.mnuGraphVsAlpha.Checked = True Or Form1.mnuLiftVsDrag.Checked = True Then
                frmResultsSpecific.Width = frmResultsSpecific.lblResults.Font.Size * 16 + Num_Airfoil * frmResultsSpecific.lblResults.Font.Size * 12
            Else
                frmResultsSpecific.Width = frmResultsSpecific.lblResults.Font.Size * 24
            End If
            frmResultsSpecific.Left = Me.Left + (Me.Width - frmResultsSpecific.Width) / 2
        End If

        If Form1.mnuGraphVsAlpha.Checked = True Then
            Call mnuGraphVsAlphaLabel(X, Y, FormHeight)
            frmResultsSpecific.Height = FormHeight
        ElseIf Form1.mnuLiftVsDrag.Checked = True Then
            Call mnuLiftVsDragLabel(X, Y, FormHeight)
            frmResultsSpecific.Height = FormHeight
        Else
            Call mnuGraphVelocityVsAirfoilLabel(X, Y, FormHeight)
            frmResultsSpecific.Height = FormHeight
            If Y > (Y1Mouse + Y2Mouse) / 2 Then
                frmResultsSpecific.Top = Me.Top + 0.55 * Me.Height - frmResultsSpecific.Height
            Else
                frmResultsSpecific.Top = Me.Top + 0.575 * Me.Height
            End If

            If frmResultsSpecific.Visible = False Then
                frmResultsSpecific.Height = 220 * (1 + Num_Alpha / 2) + 900
            End If
        End If

        If frmResultsSpecific.Visible = False Then
            If Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
                frmResultsSpecific.Height = FormHeight
                If Y > (Y1Mouse + Y2Mouse) / 2 Then
                    frmResultsSpecific.Top = Me.Top + 0.55 * Me.Height - frmResultsSpecific.Height
                Else
                    frmResultsSpecific.Top = Me.Top + 0.575 * Me.Height
                End If
            End If

            frmResultsSpecific.Visible = True
        End If

        Exit Sub
ErrHandler:
    End Sub
    Private Sub Picture1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseUp
        ' Hides the popup first, then redraws to erase the selection line.
        frmResultsSpecific.Visible = False
        Call Redraw()
    End Sub
    ''' <summary>
    ''' Builds the velocity popup for the clicked chord position, with one line per second angle of
    ''' attack.
    ''' </summary>
    Private Sub mnuGraphVelocityVsAirfoilLabel(ByRef X As Integer, ByRef Y As Integer, ByRef FormHeight As Integer)
        Dim Chord_Location As Double
        Dim Min_Airfoil_Y, Max_Airfoil_Y As Integer
        Dim X_Location_Formatted, CLFormatted, Label_Text As String
        Dim Alpha_Counter, Point_Counter As Integer
        Dim YAbove As Boolean
        Dim Num_Label_Lines As Integer
        On Error GoTo ErrHandler
        ' Maps X across the plot bounds to a 0–100% chord position. With bounds of 27 to 246, X =
        ' 136 gives 100 × 109 / 219 ≈ 49.77, shown as "49.8".
        Chord_Location = 100 * (X - X1Mouse) / (X2Mouse - X1Mouse)
        X_Location_Formatted = FormatNumber(Chord_Location, 1)

        ' Despite the name, YAbove is True when the point is below the midpoint in screen
        ' coordinates, where Y grows downward.
        If Y > (Y1Mouse + Y2Mouse) / 2 Then
            YAbove = True
        Else
            YAbove = False
        End If

        Call DrawSelectedLine(X, Y)
        Label_Text = "Chord Location: " & X_Location_Formatted & "%" & Chr(13) & Chr(10)
        Num_Label_Lines = 1
        Call NameLine(Label_Text)

        Num_Label_Lines = Num_Label_Lines + 1

        Point_Counter = 2
        ' Advances while the profile X values keep decreasing. After the decrement, Point_Counter
        ' is the last index of that falling run, and it is passed on to ChordLocation.
        While Air_Foil_Profile_X(Point_Counter - 1, Airfoil) > Air_Foil_Profile_X(Point_Counter, Airfoil)
            Point_Counter = Point_Counter + 1
        End While
        Point_Counter = Point_Counter - 1
        Call ChordLocation(Chord_Location, Point_Counter, YAbove, Max_Airfoil_Y, Min_Airfoil_Y)

        ' Step 2 lists every other angle. Space pads each angle to five characters so the values
        ' line up, and Chr(176) is the degree sign.
        For Alpha_Counter = 0 To Num_Alpha Step 2

            CLFormatted = FormatNumber(Alpha(Alpha_Counter, Airfoil) / Degree, 1)
            Label_Text = Label_Text & Space(5 - Len(CLFormatted)) & CLFormatted & Chr(176) & " " & FormatNumber(VelocityVsAlpha(Chord_Location, Alpha_Counter, Max_Airfoil_Y, Min_Airfoil_Y), 4) & vbCrLf
            Num_Label_Lines = Num_Label_Lines + 1
        Next
        frmResultsSpecific.lblResults.Text = Label_Text
        ' For example, Num_Alpha 10 gives 6 loop lines plus 2, so 8 lines. With a font size of
        ' 8.25 this is 12 × 13.25 = 159.
        FormHeight = (Num_Label_Lines + 4) * (frmResultsSpecific.lblResults.Font.Size + 5)

        Exit Sub
' Errors leave the label and FormHeight unchanged.
ErrHandler:
        Exit Sub
    End Sub

End Class
