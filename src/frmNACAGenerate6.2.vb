' Builds a NACA 6-series, 6A-series or 747A section from a thickness and up to three pairs of
' design lift coefficient and mean-line loading chord. It stores the 51 surface points in the
' shared airfoil arrays, draws them with the camber line on Form1.Big_Picture and copies the
' picture to the clipboard. Load first copies the current airfoil into the _Save globals, then
' restores the controls from the shared NACA_* globals. Each handler changes one global and calls
' Calculate, after Read_Data_File when the series changes, because Calculate reads
' NACA_Thickness_Table. Errors in the handlers end them silently.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmNACAGenerate6
	Inherits System.Windows.Forms.Form

    Private Sub frmNACAGenerate6_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrorHandler

        ' Copies the current header, point count and coordinates (indices 1 to count) into the
        ' _Save globals before Calculate overwrites them with 51 new points.
        Header_Save = Header(Airfoil)
        Foil_Data_Count_Save = Foil_Data_Count(Airfoil)
        Dim loop_counter As Integer
        For loop_counter = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X_Save(loop_counter) = Air_Foil_Data_X(loop_counter, Airfoil)
            Air_Foil_Data_Y_Save(loop_counter) = Air_Foil_Data_Y(loop_counter, Airfoil)
        Next

		Me.Top = Form1.Top + 20
		Me.Left = Form1.Left + 20

        Thickness.Text = "Maximum thickness: " & FormatNumber(NACA_Thickness, 1) & " Percent Of Chord"
        ' The bar works in tenths of a percent, so 12.0 percent becomes 120. A value outside the
        ' bar's range raises an error, and the handler below then ends Load with nothing after
        ' this line done.
        Thickness_Bar.Value = NACA_Thickness * 10

        Design_Lift1.Text = FormatNumber(NACA_Design_Cl(1), 3)
        Design_Lift2.Text = FormatNumber(NACA_Design_Cl(2), 3)
        Design_Lift3.Text = FormatNumber(NACA_Design_Cl(3), 3)

        ' Lift bars work in thousandths, so a Cl of 0.4 becomes 400.
        Design_Lift1_Bar.Value = NACA_Design_Cl(1) * 1000
        Design_Lift2_Bar.Value = NACA_Design_Cl(2) * 1000
        Design_Lift3_Bar.Value = NACA_Design_Cl(3) * 1000

        MeanLine1.Text = FormatNumber(NACA_MeanLine(1), 2)
        MeanLine2.Text = FormatNumber(NACA_MeanLine(2), 2)
        MeanLine3.Text = FormatNumber(NACA_MeanLine(3), 2)

        ' Mean-line bars work in hundredths, so a = 0.5 becomes 50.
        MeanLine1_Bar.Value = NACA_MeanLine(1) * 100
        MeanLine2_Bar.Value = NACA_MeanLine(2) * 100
        MeanLine3_Bar.Value = NACA_MeanLine(3) * 100

        ' Thickness is editable by default and is switched off only for the 67 and 747 types,
        ' whose thickness Calculate fixes at 15 percent.
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
		' Type codes are the series digits followed by 0 for the plain series or 1 for the A
		' series, with 747 standing for 747A. Any other stored value is reset to 630.
		If NACA_Type = 630 Then
			NACA63.Checked = True
		ElseIf NACA_Type = 631 Then 
			NACA63A.Checked = True
		ElseIf NACA_Type = 640 Then 
			NACA64.Checked = True
		ElseIf NACA_Type = 641 Then 
			NACA64A.Checked = True
		ElseIf NACA_Type = 650 Then 
			NACA65.Checked = True
		ElseIf NACA_Type = 651 Then 
			NACA65A.Checked = True
		ElseIf NACA_Type = 660 Then 
			NACA66.Checked = True
		ElseIf NACA_Type = 670 Then 
            Thickness_Bar.Enabled = False
            Thickness.Enabled = False
			NACA67.Checked = True
		ElseIf NACA_Type = 747 Then 
            Thickness_Bar.Enabled = False
            Thickness.Enabled = False
			NACA747.Checked = True
		Else
			NACA_Type = 630
			NACA63.Checked = True
		End If
		Call Read_Data_File()
		Call Calculate()
		Exit Sub
		
' Any error during Load ends it without a message.
ErrorHandler: 
	End Sub
    ''' <summary>
    ''' Builds the camber line at 26 table stations and offsets the thickness normal to it to give
    ''' 51 contour points. It also computes ideal lift, moment and zero-lift angle, stores the
    ''' points scaled by chord and draws the result. The radio buttons, not NACA_Type, decide the
    ''' header and the thickness source.
    ''' </summary>
    Private Sub Calculate()
        Dim I As Integer
        Dim M As Integer
        Dim X As Double
        Dim L1 As Integer
        Dim L2 As Integer
        Dim L3 As Integer
        Dim Y As Double
        Dim Q As Double
        Dim THACK(3) As Double
        Dim TH(3) As Double
        Dim B As Double
        Dim XINPR(3) As Double
        Dim XINT(3) As Double
        Dim W As Double
        Dim X1 As Double
        Dim M0(51) As Double 'C- MAIN ARRAY FOR SAVING SURFACE COORDINATES.
        Dim SLOC(51) As Double
        Dim XTHCK(26) As Double
        Dim THHD(8) As Double
        Dim TH2D(26, 8) As Double
        Dim XTEMP1(26) As Double
        Dim YTEMP1(26) As Double
        Dim NGA As Double
        Dim GA As Double
        Dim GAP As Double
        Dim XCG As Double
        Dim C2 As Double

        ' These objects are created before On Error is set, so a failure here goes to the calling
        ' handler, which exits.
        Dim Draw_Brush As New SolidBrush(System.Drawing.Color.White)
        Dim Draw_Pen As New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)
        Dim currentContext As BufferedGraphicsContext
        Dim Draw_Buffer As BufferedGraphics
        currentContext = BufferedGraphicsManager.Current
        Dim Screen_Graphics As Graphics = Form1.Big_Picture.CreateGraphics
        ' The buffer covers the picture's display rectangle and is cleared to white before
        ' anything is drawn.
        Draw_Buffer = currentContext.Allocate(Screen_Graphics, Form1.Big_Picture.DisplayRectangle)
        Draw_Buffer.Graphics.FillRectangle(Draw_Brush, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))

        On Error GoTo ErrorHandler

        ' When ErrorFlag is set, the header is blanked and nothing is computed or drawn.
        If ErrorFlag = True Then
            Header(Airfoil) = ""
            Draw_Buffer.Dispose()
            Screen_Graphics.Dispose()
            Draw_Brush.Dispose()
            Draw_Pen.Dispose()
            Exit Sub
        End If

        ' Converts percent thickness to a chord fraction, for example 12 to 0.12.
        Q = NACA_Thickness / 100.0#
        THACK(1) = NACA_Design_Cl(1)
        THACK(2) = NACA_Design_Cl(2)
        THACK(3) = NACA_Design_Cl(3)
        TH(1) = NACA_MeanLine(1)
        TH(2) = NACA_MeanLine(2)
        TH(3) = NACA_MeanLine(3)

        'C----HEADER 1ST PART.
        If NACA63.Checked = True Then
            ' Each checked test overwrites the header prefix. The 67 and 747 cases also force Q
            ' and NACA_Thickness to 15 percent.
            Header(Airfoil) = "NACA 63-"
        End If
        If NACA63A.Checked = True Then
            Header(Airfoil) = "NACA 63A-"
        End If
        If NACA64.Checked = True Then
            Header(Airfoil) = "NACA 64-"
        End If
        If NACA64A.Checked = True Then
            Header(Airfoil) = "NACA 64A-"
        End If
        If NACA65.Checked = True Then
            Header(Airfoil) = "NACA 65-"
        End If
        If NACA65A.Checked = True Then
            Header(Airfoil) = "NACA 65A-"
        End If
        If NACA66.Checked = True Then
            Header(Airfoil) = "NACA 66-"
        End If
        If NACA67.Checked = True Then
            Header(Airfoil) = "NACA 67-"
            Q = 0.15
            Thickness.Text = "Maximum thickness: 15.0 Percent Of Chord"
            NACA_Thickness = 15.0#
        End If
        If NACA747.Checked = True Then
            Header(Airfoil) = "NACA 747A-"
            Q = 0.15
            Thickness.Text = "Maximum thickness: 15.0 Percent Of Chord"
            NACA_Thickness = 15.0#
        End If

        ' With only the first loading in use, the name is series, lift digit and thickness. A Cl
        ' of 0.4 gives 4.0 - Int(4.001) = 0, so it is written as "4". A Cl of 0.45 leaves 0.5, so
        ' it is written as "(0.450)", and negatives are always bracketed. For example, 63 with 0.4
        ' and 12 percent gives "NACA 63-412".
        If THACK(2) = 0.0# And THACK(3) = 0.0# Then
            If THACK(1) * 10 - Int((THACK(1) + 0.0001) * 10) > 0.00999 Or THACK(1) < 0 Then
                Header(Airfoil) = Header(Airfoil) & "(" & FormatNumber(THACK(1), 3) & ")"
            Else
                Header(Airfoil) = Header(Airfoil) & FormatNumber(THACK(1) * 10.0#, 0)
            End If
            ' A thickness of 12.5 gives |Int(12.51) - 12.5| = 0.5, so it is written as "(12.5)". A
            ' thickness of 12 is written as "12".
            If Math.Abs(Int((Q + 0.0001) * 100) - Q * 100.0#) > 0.0001 Then
                Header(Airfoil) = Header(Airfoil) & "(" & FormatNumber(Q * 100.0#, 1) & ")"
            Else
                Header(Airfoil) = Header(Airfoil) & FormatNumber(Q * 100.0#, 0)
            End If
            ' The a value is appended only when it is below 1 and the lift is nonzero.
            If TH(1) < 1.0# And THACK(1) <> 0.0# Then
                Header(Airfoil) = Header(Airfoil) & " a=" & FormatNumber(TH(1), 2)
            End If
        Else
            ' With several loadings, the name is "0" plus the thickness, followed by one "(Cl=...
            ' a=...)" group for each nonzero loading.
            If Math.Abs(Int((Q + 0.0001) * 100) - Q * 100.0#) > 0.0001 Then
                Header(Airfoil) = Header(Airfoil) & "0(" & FormatNumber(Q * 100.0#, 1) & ")"
            Else
                Header(Airfoil) = Header(Airfoil) & "0" & FormatNumber(Q * 100.0#, 0)
            End If
            For I = 1 To 3
                If THACK(I) <> 0.0# Then
                    If THACK(I) * 10 - Int((THACK(I) + 0.0001) * 10) > 0.00999 Or THACK(I) < 0 Then
                        Header(Airfoil) = Header(Airfoil) & "(Cl=" & FormatNumber(THACK(I), 3)
                    Else
                        Header(Airfoil) = Header(Airfoil) & "(Cl=" & FormatNumber(THACK(I) * 10.0#, 0)
                    End If
                    Header(Airfoil) = Header(Airfoil) & " a=" & FormatNumber(TH(I), 2) & ")"
                End If
            Next 
        End If
        ' The data file name is the header itself with ".dat" added.
        Data_File(Airfoil) = Header(Airfoil) & ".dat"
        Name_Label.Text = Header(Airfoil)

        'Check to see if mean line = 0
        For I = 1 To 3
            ' Moves a off exactly 0 and 1, because the formulas below take Log(a) and Log(1-a) and
            ' divide by (1-a).
            If TH(I) = 0.0# Then TH(I) = 0.000000000001
            If TH(I) = 1.0# Then TH(I) = 0.999999999999
        Next
        'C----COMPUTE THICKNESS DISTRIBUTION.
        If NACA67.Checked = True Or NACA747.Checked = True Then
            ' These two types read x from column 1 and thickness from column 2 of table rows 2 to
            ' 27, with no interpolation.
            For I = 1 To 26
                XTEMP1(I) = NACA_Thickness_Table(I + 1, 1)
                XTHCK(I) = NACA_Thickness_Table(I + 1, 2)
            Next I
        Else
            ' Row 1, columns 2 to 9, holds the eight thickness headings in percent. Rows 2 to 27
            ' hold x and the eight matching thickness distributions.
            For M = 1 To 8
                THHD(M) = NACA_Thickness_Table(1, M + 1)
            Next M
            For I = 1 To 26
                XTEMP1(I) = NACA_Thickness_Table(I + 1, 1)
                For M = 1 To 8
                    TH2D(I, M) = NACA_Thickness_Table(I + 1, M + 1)
                Next M
            Next I
            'C----DECIDE WHICH COLUMN TO USE.
            M = 1
            
            ' Scans the headings in order. An exact match (within 0.001) copies that column. A
            ' larger target moves on to the next column. Otherwise the code interpolates linearly
            ' between the previous and current columns, so 13.5 between headings 12 and 15 takes
            ' the midpoint. Setting M to 9 ends the loop.
            Do While M < 9
                If Math.Abs(Q * 100.0# - THHD(M)) < 0.001 Then
                    For I = 1 To 26
                        XTHCK(I) = TH2D(I, M)
                    Next I
                    M = 9
                ElseIf Q * 100.0# > THHD(M) Then
                    M = M + 1
                Else
                    For I = 2 To 25
                        XTHCK(I) = TH2D(I, M - 1) + (TH2D(I, M) - TH2D(I, M - 1)) * (Q * 100.0# - THHD(M - 1)) / (THHD(M) - THHD(M - 1))
                    Next I
                    ' The interpolated distribution gets zero thickness at the two end stations.
                    XTHCK(26) = 0.0#
                    XTHCK(1) = 0.0#
                    M = 9
                End If
            Loop 
        End If
        ' Converts x and thickness from percent to fractions of chord.
        For I = 1 To 26
            XTEMP1(I) = XTEMP1(I) / 100.0#
            XTHCK(I) = XTHCK(I) / 100.0#
        Next I
        ' XINT and XINPR depend only on a, so they are computed once per loading here and used as
        ' constants in the camber sum.
        For I = 1 To 3
            'C----INDEX FUNCTION FROM CAMBER PARAMETERS.
            XINT(I) = -((TH(I)) ^ 2 * (0.5 * Math.Log(TH(I)) - 0.25) + 0.25) / (1.0# - TH(I))
            XINPR(I) = (0.5 * (1.0# - TH(I)) ^ 2 * Math.Log(1.0# - TH(I)) - 0.25 * (1.0# - TH(I)) ^ 2) / (1.0# - TH(I)) + XINT(I)
        Next I
        ' Only stations 2 to 25 are computed, so the two end stations keep zero camber. L1 is only
        ' counted down here.
        L1 = 25
        L2 = 2

        For L3 = 27 To 50 'Main Loop
            X = XTEMP1(L2)
            YTEMP1(L2) = 0.0#
            For I = 1 To 3
                Y = Math.Abs(TH(I) - X)
                ' Limits the distance from a to 0.00001 so that Log stays finite when a station
                ' falls on a.
                If Y < 0.00001 Then Y = 0.00001
                ' Camber is the sum of the three a-mean-line shapes, each scaled by its Cl, so a
                ' loading with zero Cl adds nothing.
                YTEMP1(L2) = YTEMP1(L2) + THACK(I) * (((0.5 * (TH(I) - X) ^ 2 * Math.Log(Y) - 0.5 * (1.0# - X) ^ 2 * Math.Log(1.0# - X) + 0.25 * (1.0# - X) ^ 2 - 0.25 * (TH(I) - X) ^ 2) / (1.0# - TH(I))) - X * Math.Log(X) + XINT(I) - XINPR(I) * X) / (2 * Pi * (TH(I) + 1.0#))
            Next I
            L1 = L1 - 1
            L2 = L2 + 1
        Next L3

        ' Station L2 feeds point L3 = L2 + 25 on the thickness-added side and point L1 = 27 - L2
        ' on the other side. For example, station 2 gives points 27 and 25.
        L1 = 25
        L2 = 2
        For L3 = 27 To 50
            'C----CALCULATE SLOPES OF CAMBER LINE FOR ALL PANELS EXCEPT FIRST.
            W = Form1.ATAN3(YTEMP1(L2) - YTEMP1(L2 - 1), XTEMP1(L2) - XTEMP1(L2 - 1))
            X1 = Form1.ATAN3(YTEMP1(L2 + 1) - YTEMP1(L2), XTEMP1(L2 + 1) - XTEMP1(L2))

            'C----CALCULATE LOWER AND UPPER COORDINATES.
            M0(L3) = XTEMP1(L2) - XTHCK(L2) * (Math.Sin(W) + Math.Sin(X1)) / 2.0#
            M0(L1) = XTEMP1(L2) + XTHCK(L2) * (Math.Sin(W) + Math.Sin(X1)) / 2.0#

            SLOC(L3) = YTEMP1(L2) + XTHCK(L2) * (Math.Cos(W) + Math.Cos(X1)) / 2.0#
            SLOC(L1) = YTEMP1(L2) - XTHCK(L2) * (Math.Cos(W) + Math.Cos(X1)) / 2.0#
            L1 = L1 - 1
            L2 = L2 + 1
        Next L3

        'C----PANEL 1.
        M0(1) = 1.0#
        ' Points 1 and 51 both sit at (1, 0) so the contour closes. Point 26 is (0, 0), so the
        ' order runs from 1, through stations 25 down to 2, to 26, then back through stations 2 to
        ' 25 to 51.
        SLOC(1) = 0
        M0(26) = 0
        SLOC(26) = 0

        M0(51) = 1.0#
        SLOC(51) = 0.0#

        'C----CALCULATE SECTION LIFT COEFFICIENT (CL).
        GAP = -0.467 * YTEMP1(25) + 0.0472 * (YTEMP1(26) - YTEMP1(25)) / (XTEMP1(26) - XTEMP1(25))
        GA = 0.964 * YTEMP1(25) - 0.0954 * (YTEMP1(26) - YTEMP1(25)) / (XTEMP1(26) - XTEMP1(25))
        XCG = 0
        For L2 = 2 To 25
            NGA = 1.0# / (Pi * (1.0# - XTEMP1(L2)) * (XTEMP1(L2) * (1.0# - XTEMP1(L2))) ^ 0.5)
            C2 = (1.0# - 2.0# * XTEMP1(L2)) / (XTEMP1(L2) * (1.0# - XTEMP1(L2))) ^ 0.5
            X = (1.0# - 2.0# * XTEMP1(L2)) / (2 * Pi * (XTEMP1(L2) * (1.0# - XTEMP1(L2))) ^ 1.5)
            GA = GA + YTEMP1(L2) * NGA * (XTEMP1(L2) - XTEMP1(L2 - 1))
            XCG = XCG + YTEMP1(L2) * C2 * (XTEMP1(L2) - XTEMP1(L2 - 1))
            GAP = GAP + YTEMP1(L2) * X * (XTEMP1(L2) - XTEMP1(L2 - 1))
        Next L2

        ' The lift is 2*Pi*(GAP+GA), the moment is 2*XCG - Pi*GA/2, and the zero-lift angle is -GA
        ' converted to degrees.
        Theodorsen.Text = "'Ideal' Lift Coefficient: " & FormatNumber(2.0# * Pi * (GAP + GA), 3) & "      'Ideal' Pitch Moment: " & FormatNumber(2.0# * XCG - Pi * GA / 2.0#, 3) & "      Angle of Zero Lift: " & FormatNumber(-GA * 180.0# / Pi, 3)

        ' Points are scaled by chord with mid-chord at zero. With a chord of 200, x = 1 becomes
        ' 100 and x = 0 becomes -100.
        Foil_Data_Count(Airfoil) = 51
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = (M0(I) - 0.5) * Chord(Airfoil)
            Air_Foil_Data_Y(I, Airfoil) = SLOC(I) * Chord(Airfoil)
        Next

        'Draw airfoil in Big_Picture Screen

        Scale_Factor = 0.95 * Form1.Big_Picture.Width
        ' Uses the same mapping as the contour. Y is negated because screen y grows downward.
        Center_X = Form1.Big_Picture.Width / 2
        Center_Y = 3 * Form1.Big_Picture.Height / 4
        ' Form1.Airfoil_Draw gets the buffer before the camber line is added, so the line is drawn
        ' over whatever it paints.
        Call Form1.Airfoil_Draw(0.0#, Draw_Buffer)

        Dim Screen_X_Old As Integer
        Dim Screen_Y_Old As Integer
        Dim Screen_X As Integer
        Dim Screen_Y As Integer
        ' Draws the camber line as 25 segments joining stations 1 to 26.
        Screen_X_Old = ((XTEMP1(1) - 0.5) * Scale_Factor) + Center_X
        Screen_Y_Old = (-YTEMP1(1) * Scale_Factor + Center_Y)
        For I = 2 To 26
            Screen_X = ((XTEMP1(I) - 0.5) * Scale_Factor) + Center_X
            Screen_Y = (-YTEMP1(I) * Scale_Factor + Center_Y)
            Draw_Buffer.Graphics.DrawLine(Draw_Pen, Screen_X_Old, Screen_Y_Old, Screen_X, Screen_Y)
            Screen_X_Old = Screen_X
            Screen_Y_Old = Screen_Y
        Next I
        ' Shows the finished buffer on screen before the clipboard copy is made.
        Draw_Buffer.Render(Screen_Graphics)

        ' The bitmap is 10 pixels smaller than the picture in each direction. The clipboard is
        ' emptied before the new image is set.
        Dim bmp As New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
        My.Computer.Clipboard.Clear()
        Using Clipboard_Graphics As Graphics = Graphics.FromImage(bmp)
            Draw_Buffer.Render(Clipboard_Graphics)
            My.Computer.Clipboard.SetImage(bmp)
        End Using
        bmp.Dispose()
        Draw_Buffer.Dispose()
        Screen_Graphics.Dispose()

        Draw_Brush.Dispose()
        Draw_Pen.Dispose()

        Exit Sub

ErrorHandler:
        ' bmp is still Nothing if the error happened before it was created, hence the check. The
        ' error is then passed to Form1 together with this routine's name.
        If bmp IsNot Nothing Then bmp.Dispose()
        Draw_Buffer.Dispose()
        Screen_Graphics.Dispose()
        Draw_Brush.Dispose()
        Draw_Pen.Dispose()
        Call Form1.SaveAllParametersOnError("frmNACAGenerate6.Calculate")

    End Sub
    ''' <summary>
    ''' Each series button re-enables thickness, sets the type code, reloads the table and
    ''' recalculates.
    ''' </summary>
    Private Sub NACA63_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA63.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
        NACA_Type = 630
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    Private Sub NACA63A_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA63A.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
        NACA_Type = 631
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    Private Sub NACA64_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA64.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
        NACA_Type = 640
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    Private Sub NACA64A_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA64A.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
        NACA_Type = 641
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    Private Sub NACA65_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA65.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
        NACA_Type = 650
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    Private Sub NACA65A_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA65A.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
        NACA_Type = 651
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    Private Sub NACA66_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA66.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = True
        Thickness.Enabled = True
        NACA_Type = 660
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Thickness is disabled because Calculate fixes these sections at 15 percent.
    ''' </summary>
    Private Sub NACA67_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA67.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = False
        Thickness.Enabled = False
        NACA_Type = 670
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Unlike the other buttons, this one changes neither NACA_Type nor the thickness controls
    ''' before reloading.
    ''' </summary>
    Private Sub NACA67A_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA67A.Click
        On Error GoTo ErrorHandler
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    Private Sub NACA747_Checked(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NACA747.Click
        On Error GoTo ErrorHandler
        Thickness_Bar.Enabled = False
        Thickness.Enabled = False
        NACA_Type = 747
        Call Read_Data_File()
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Scroll values are tenths of a percent, so 125 becomes 12.5.
    ''' </summary>
    Private Sub Thickness_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Thickness_Bar.Scroll
        On Error GoTo ErrorHandler
        Thickness.Text = "Maximum thickness: " & FormatNumber(eventArgs.NewValue / 10.0#, 1) & " Percent Of Chord"
        NACA_Thickness = eventArgs.NewValue / 10.0#
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' With Option Strict Off, the typed text is converted to Double. Non-numeric text raises an
    ''' error and the handler exits. Only values from 6 to 25 percent are applied, and the bar is
    ''' set to ten times the value.
    ''' </summary>
    Private Sub Thickness_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Thickness.Click
        On Error GoTo ErrorHandler
        Dim CL As Double
        CL = InputBox("Thickness")
        If CL >= 6.0# And CL <= 25.0# Then
            Thickness.Text = "Maximum thickness: " & FormatNumber(CL, 1) & " Percent Of Chord"
            NACA_Thickness = CL
            Thickness_Bar.Value = CL * 10
            Call Calculate()
        End If
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Scroll values are thousandths, so 400 becomes a Cl of 0.4.
    ''' </summary>
    Private Sub Design_Lift1_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Design_Lift1_Bar.Scroll
        On Error GoTo ErrorHandler
        NACA_Design_Cl(1) = eventArgs.NewValue / 1000.0#
        Design_Lift1.Text = FormatNumber(NACA_Design_Cl(1), 3)
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Only values from -1 to 1 are applied. The bar gets the value times 1000, and bad input exits
    ''' through the handler.
    ''' </summary>
    Private Sub Design_Lift1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Design_Lift1.Click
        On Error GoTo ErrorHandler
        Dim CL As Double
        CL = InputBox("Design Lift Coefficient")
        If CL >= -1.0# And CL <= 1.0# Then
            NACA_Design_Cl(1) = CL
            Design_Lift1.Text = FormatNumber(CL, 3)
            Design_Lift1_Bar.Value = CL * 1000
            Call Calculate()
        End If
        Exit Sub
ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same scaling as the first lift bar, applied to loading 2.
    ''' </summary>
    Private Sub Design_Lift2_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Design_Lift2_Bar.Scroll
        On Error GoTo ErrorHandler
        NACA_Design_Cl(2) = eventArgs.NewValue / 1000.0#
        Design_Lift2.Text = FormatNumber(NACA_Design_Cl(2), 3)
        Call Calculate()
        Exit Sub
ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same checks as the first lift entry, applied to loading 2.
    ''' </summary>
    Private Sub Design_Lift2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Design_Lift2.Click
        On Error GoTo ErrorHandler
        Dim CL As Double
        CL = InputBox("Design Lift Coefficient")
        If CL >= -1.0# And CL <= 1.0# Then
            NACA_Design_Cl(2) = CL
			Design_Lift2.Text = FormatNumber(CL, 3)
            Design_Lift2_Bar.Value = CL * 1000
            Call Calculate()
        End If
        Exit Sub
ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same scaling as the first lift bar, applied to loading 3.
    ''' </summary>
    Private Sub Design_Lift3_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Design_Lift3_Bar.Scroll
        On Error GoTo ErrorHandler
        NACA_Design_Cl(3) = eventArgs.NewValue / 1000.0#
        Design_Lift3.Text = FormatNumber(NACA_Design_Cl(3), 3)
        Call Calculate()
        Exit Sub
ErrorHandler:
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same checks as the first lift entry, applied to loading 3.
    ''' </summary>
    Private Sub Design_Lift3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Design_Lift3.Click
        On Error GoTo ErrorHandler
        Dim CL As Double
        CL = InputBox("Design Lift Coefficient")
        If CL >= -1.0# And CL <= 1.0# Then
            NACA_Design_Cl(3) = CL
            Design_Lift3.Text = FormatNumber(CL, 3)
            Design_Lift3_Bar.Value = CL * 1000
            Call Calculate()
        End If
        Exit Sub
ErrorHandler:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Scroll values are hundredths, so 50 becomes a = 0.50. Calculate nudges a value of 0 or 1
    ''' just inside that range.
    ''' </summary>
    Private Sub MeanLine1_Bar_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles MeanLine1_Bar.Scroll
        On Error GoTo ErrorHandler
        NACA_MeanLine(1) = eventArgs.NewValue / 100.0#
        MeanLine1.Text = FormatNumber(NACA_MeanLine(1), 2)
        Call Calculate()
        Exit Sub

ErrorHandler:
        Exit Sub
    End Sub

End Class
