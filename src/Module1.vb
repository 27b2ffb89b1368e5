' Holds the program's shared state as public module fields: licence settings, airfoil geometry,
' results per angle index, solver matrices and drawing scales, most with a last index of 0 to 3
' that selects an airfoil slot. TransitionCoordinates and TransitionGraphics find a point on slot
' L's profile from a surface length. Each bisects the Airfoil_Surface table to bracket that
' length, then interpolates linearly between the two bracketing profile points. Both read
' Foil_Data_Count(L), Airfoil_Surface and Air_Foil_Profile_X/Y, so those must be filled for the
' slot first. BlankDisplay paints Form1.Big_Picture white and installs a fresh bitmap as its
' Image.
Imports System.Runtime.InteropServices

Module Module1
    '****************************************************************************
    '*******  MACRO MODULE (Declaration Of All Variables And Procedures) ********
    '****************************************************************************
    Const SW_SHOW As Integer = 5 ' Activates the window and displays it in its current size and position. 
    Public Const SW_SHOWNORMAL As Integer = 1 'Activates and displays the window. If the window is minimized or maximized, the system restores it to its original size and position.

    Public AeroFoilVersion As String 'KeyGen New 4.0

    Public LicensedUser As String 'KeyGen New 4.0
    Public PendingLicensedUser As String 'KeyGen New 4.0
    Public LicenseNumber As String 'KeyGen New 4.0
    Public PendingLicenseNumber As String 'KeyGen New 4.0
    Public LicensePending As Boolean 'KeyGen New 4.0
    Public LicenseType As String 'KeyGen New 4.0
    Public PendingLicenseType As String 'KeyGen New 4.0
    Public RegistrationNumber As String 'KeyGen New 4.0
    Public RegisteredFlag As Boolean 'KeyGen New 4.0
    Public LimitedRegistrationFlag As Boolean 'KeyGen New 4.0
    Public StudentRegistrationFlag As Boolean 'KeyGen New 4.0
    Public FullRegistrationFlag As Boolean 'KeyGen New 4.0
    Public Expired_Flag As Boolean 'KeyGen New 4.0
    Public LicenseMessage As String 'KeyGen New 4.0
    Public LicenseExpirationDate As Integer 'KeyGen New 4.0

    ''' <summary>
    ''' Numeric fields default to 0 and strings to Nothing, so values such as Pi, Degree and the
    ''' scales stay 0 until code assigns them.
    ''' </summary>
    Public Num_Alpha As Integer
    Public Num_Airfoil As Integer
    Public Airfoil As Integer
    ''' <summary>
    ''' Array bounds in VB are inclusive upper limits, so Alpha(31, 3) holds 32 by 4 entries with
    ''' indices 0..31 and 0..3.
    ''' </summary>
    Public Alpha(31, 3) As Double
    Public Angle(31) As Double
    Public Current_Directory As String
    Public Airfoil_Directory As String
    Public Design_Directory As String
    Public Results_Directory As String
    Public Pi As Double
    Public A_O_A As Double
    Public dTheta As Double
    Public Degree As Double
    Public Viscosity As Double
    Public Mach As Double
    Public Rho As Double
    Public MSL As Double
    Public Roughness As Double
    Public Chord(3) As Double
    Public Upper_LaminarTurbulent_Transition As Double
    Public Lower_LaminarTurbulent_Transition As Double
    Public Lower_LaminarTurbulent_Transition_Length(3) As Double
    Public Upper_LaminarTurbulent_Transition_Length(3) As Double
    Public Reynolds(31, 3) As Double
    Public Free_Stream(31, 3) As Double
    Public Scale_Factor As Integer
    Public Critical_Mach_Flag(30, 3) As Boolean
    ''' <summary>
    ''' Per-slot point count; the interpolation routines below treat the profile of slot L as
    ''' running from index 1 to 2 * Foil_Data_Count(L) - 1.
    ''' </summary>
    Public Foil_Data_Count(3) As Integer
    Public Viscous_Foil_Data_Count(3) As Integer
    Public Air_Foil_Data_X(251, 3) As Double
    Public Air_Foil_Data_Y(251, 3) As Double
    ''' <summary>
    ''' Each of these two arrays holds 352 x 31 x 4 Doubles, about 349,000 bytes each, allocated
    ''' when the module is first used.
    ''' </summary>
    Public Viscous_Air_Foil_Data_X(351, 30, 3) As Double
    Public Viscous_Air_Foil_Data_Y(351, 30, 3) As Double
    Public Viscous_Xvertex(31, 3) As Double
    Public Viscous_Yvertex(31, 3) As Double
    ''' <summary>
    ''' Profile arrays allow indices 0..501 per slot, so 2 * Foil_Data_Count(L) - 1 stays in range
    ''' only while Foil_Data_Count(L) is at most 251.
    ''' </summary>
    Public Air_Foil_Profile_X(501, 3) As Double
    Public Air_Foil_Profile_Y(501, 3) As Double
    Public Air_Foil_Profile_Theta(501, 3) As Double
    Public Boundary_Scale As Single
    '
    ' Screen size determination variables....')
    Public Airfoil_Screen_Width As Single
    Public Parameter_Screen_Thin_Width As Single
    Public Parameter_Screen_Thick_Width As Single
    Public Circle_Screen_Small As Single
    Public Circle_Screen_Medium As Single
    Public Circle_Screen_Large As Single
    Public Screen_Font_Size As Single
    '
    Public Center_X As Integer
    Public Center_Y As Integer
    Public Center_Y_Boundary As Single
    Public Center_Y_PressureGamma As Single
    Public Center_Y_Velocity As Single
    '
    ' Drawing Scales....
    Public Press_Scale As Integer
    Public Press_Scale2 As Integer
    Public Press_Max As Double
    Public Press_Min As Double
    Public Vortex_Scale As Integer
    Public Gamma_Max As Double
    Public Gamma_Min As Double
    Public Velocity_Scale As Integer
    '
    ' System Display Variables....
    Public EditBuffer
    Public RightSide As Double
    Public LeftSide As Double
    Public Upper As Double
    Public Lower As Double
    Public mnuSmoothSelected As Boolean
    Public mnuSymbolSelected As Boolean

    ''' <summary>
    ''' Each of these four matrices holds 252 x 252 Doubles, about 508,000 bytes; An is 254 x 254,
    ''' matching the 0..253 range of Ga and RHS.
    ''' </summary>
    Public CN1(251, 251) As Double
    Public CN2(251, 251) As Double
    Public CT1(251, 251) As Double
    Public CT2(251, 251) As Double
    Public An(253, 253) As Double
    Public Ga(253) As Double
    Public RHS(253) As Double
    ''' <summary>
    ''' The first index spans 0..253 like Ga and RHS; the middle index spans 0..31 like the first
    ''' index of Alpha.
    ''' </summary>
    Public Gamma(253, 31, 3) As Double
    Public Spline_X(501) As Double
    Public Spline_Y(501) As Double
    Public Spline_Coef(501) As Double

    ' Used in Form3
    Public NACA_Thickness_Table(28, 10) As Double
    Public NACA_Design_Cl(4) As Double
    Public NACA_MeanLine(4) As Double
    Public NACA_Thickness As Double
    Public NACA_Type As Integer
    Public NACA_MaxMean As Double
    Public NACA_MaxMeanPosition As Double
    Public Symmetric_Create_Option As Boolean
    Public ContinuousSlope_Option As Boolean
    Public TrailingEdgeAdjust_Option As Boolean
    Public ContinuousDisplay_Option As Boolean
    Public FormSwitch As Boolean
    Public Bar_Change_Flag As Boolean
    Public Modified_Airfoil_Flag As Boolean

    ' Variables Used In This Version 4.0....
    Public Design_Name(3) As String
    Public End_V(3) As Double
    Public Alpha_Zero(3) As Double
    Public End_Slope_Top(3) As Double
    Public End_Slope_Bottom(3) As Double
    Public Top_Pressure_Recovery(3) As Double
    Public Top_Pressure_Recovery_Slope(3) As Double
    Public Bottom_Pressure_Recovery(3) As Double
    Public Bottom_Pressure_Recovery_Slope(3) As Double
    Public Save_End_V As Double
    Public Save_End_Slope_Top As Double
    Public Save_End_Slope_Bottom As Double
    Public Save_Top_Pressure_Recovery As Double
    Public Save_Top_Pressure_Recovery_Slope As Double
    Public Save_Bottom_Pressure_Recovery As Double
    Public Save_Bottom_Pressure_Recovery_Slope As Double
    Public Save_Alpha_Zero As Double
    Public Slope(13, 3) As Double
    Public Theta_Slope(13, 3) As Integer

    Public Print_Flag As Boolean
    Public Recalculation_Flag As Boolean
    Public ErrorFlag As Boolean
    Public Rescale_Flag As Boolean
    Public Recalculate_All_Flag As Boolean
    Public Alpha_Display As Double
    Public X_Data(251) As Double
    Public Y_Data(251) As Double
    Public Circle_Theta(181) As Double
    Public V(181) As Double
    Public P(181) As Double
    '
    ' Array Assignment Variables
    Public Save_Slope(13) As Double
    Public Save_Theta_Slope(13) As Integer
    Public Washout(3) As Double
    Public Zero_Lift(3) As Double
    '
    ' Add Foil Points Variables....
    Public Add_New_Points As Integer 'Used in Form3
    Public New_Num_Alpha As Integer
    Public Add_New_X(251) As Double
    Public Add_New_Y(251) As Double
    Public Upper_Trailing_Edge_Angle(3) As Double
    Public Lower_Trailing_Edge_Angle(3) As Double
    Public Chord_Extension(3) As Double
    Public GrossWeight As Double
    Public MaxSpeed As Double
    Public WingSpan As Double
    Public Speed As Double
    '
    ' Osher Modification Variables....
    Public Osh_Xc As Double
    Public Osh_Yc As Double
    Public Osh_Xt As Double
    Public Osh_Yt As Double
    Public Osh_Angle As Double
    Public Osh_D As Double
    '
    ' Output Variables....
    Public Original_Air_Foil_Data_X(251, 3) As Double
    Public Original_Air_Foil_Data_Y(251, 3) As Double
    Public Original_Foil_Data_Count(3) As Integer
    ''' <summary>
    ''' First index spans 0..501 like the profile arrays; the middle index spans 0..31 like the
    ''' first index of Alpha.
    ''' </summary>
    Public Press_Coef(501, 31, 3) As Double
    Public Velocity(501, 31, 3) As Double
    Public VelPlot(501) As Double
    Public GammaPlot(501) As Double
    Public PressPlot(501) As Double
    Public Vel_Coef(501) As Double
    Public Lift_Coef(31, 3) As Double
    Public Pitch_Mom_25(31, 3) As Double
    Public Pitch_Mom_0(3) As Double
    Public Cm0_X(3) As Double
    Public Cm0_Y(3) As Double
    Public Drag_Coef(31, 3) As Double
    Public Boundary_Thickness(501, 31, 3) As Double
    Public BL_Thickness(501) As Double
    '
    'Flap Control Variables
    Public Flap_Creation_Flag(3) As Boolean
    Public Mod_Creation_Flag(3) As Boolean


    Public Hinge_X(3) As Double
    Public BreakPoint_X(3) As Double
    Public Hinge_Y(3) As Double
    Public Flap_Angle(3) As Double
    Public Flap_Type(3) As Integer
    Public Data_File(3) As String
    Public Header(3) As String
    Public Pan_Length(251, 3) As Double
    Public Control_Length(251, 3) As Double
    ''' <summary>
    ''' The bisection below assumes these values rise with the index for slot L; otherwise it
    ''' brackets the wrong segment.
    ''' </summary>
    Public Airfoil_Surface(501, 3) As Double
    Public Control_X(251, 3) As Double
    Public Control_Y(251, 3) As Double
    Public Theta(251, 3) As Double
    '
    'Variables used in Separation.vb
    Public Upper_Separation_Length(31, 3) As Double
    Public Lower_Separation_Length(31, 3) As Double
    Public Upper_Transition_Length(31, 3) As Double
    Public Lower_Transition_Length(31, 3) As Double
    '
    'Variables used in Boundary-Layer.vb
    Public Upper_Xparabola(31, 3) As Double
    Public Upper_Yparabola(31, 3) As Double
    Public Lower_Xparabola(31, 3) As Double
    Public Lower_Yparabola(31, 3) As Double
    '
    'Form 3 Modification Variables
    Public Original_Name_Mod(3) As String
    Public Six_Digit_Mod(3) As Boolean
    Public Design_Cl_Mod(4, 3) As Double
    Public MeanLine_Mod(4, 3) As Double
    Public MaxMean_Mod(4, 3) As Double
    Public MaxMeanPosition_Mod(4, 3) As Double
    Public Xc_Mod(127, 3) As Double
    Public Yc_Mod(127, 3) As Double
    Public Yt_Mod(127, 3) As Double


    '***************************************************************************
    '**  Modules For General Routines Used In Numerous Other Module Routines  **
    '***************************************************************************
    Public Sub TransitionCoordinates(ByVal L As Integer, ByVal Length As Double, ByRef I As Integer, _
                                            ByRef X As Double, ByRef Y As Double)
        '
        On Error GoTo L0
        If Length = 0 Then
            X = Air_Foil_Profile_X(1, L)
            Y = Air_Foil_Profile_Y(1, L)
            I = 1
        Else
            ' A length equal to the last table entry returns the last point exactly. A length
            ' beyond it ends the search at the last index, and the formula extrapolates past the
            ' final segment.
            If Length = Airfoil_Surface(2 * Foil_Data_Count(L) - 1, L) Then
                X = Air_Foil_Profile_X(2 * Foil_Data_Count(L) - 1, L)
                Y = Air_Foil_Profile_Y(2 * Foil_Data_Count(L) - 1, L)
                I = 2 * Foil_Data_Count(L) - 1
            Else
                Dim lowerlim As Integer = 1
                Dim upperlim As Integer = 2 * Foil_Data_Count(L) - 1
                Dim range = upperlim - lowerlim

                ' The loop keeps Airfoil_Surface(lowerlim) <= Length < Airfoil_Surface(upperlim).
                ' For example, with Foil_Data_Count = 3, upperlim starts at 5; if entry 3 exceeds
                ' Length the bound drops to 3, and then entry 2 decides, leaving a gap of 1.
                Do While range > 1

                    I = CInt((Microsoft.VisualBasic.Int((upperlim + lowerlim) / 2)))

                    If Airfoil_Surface(I, L) > Length Then 'commit to lower range
                        upperlim = I
                    Else                                          'commit to upper range
                        lowerlim = I
                    End If
                    'Note that searching for X value requires a different approach
                    range = upperlim - lowerlim

                Loop
                I = upperlim
                '
                X = Air_Foil_Profile_X(I, L) - ((Air_Foil_Profile_X(I, L) - Air_Foil_Profile_X(I - 1, L)) * _
                                                (Airfoil_Surface(I, L) - Length) / (Airfoil_Surface(I, L) - Airfoil_Surface(I - 1, L)))
                ' Y uses the same fraction as X, so the result lies on the straight segment
                ' between the two profile points.
                Y = Air_Foil_Profile_Y(I, L) - ((Air_Foil_Profile_Y(I, L) - Air_Foil_Profile_Y(I - 1, L)) * _
                                                (Airfoil_Surface(I, L) - Length) / (Airfoil_Surface(I, L) - Airfoil_Surface(I - 1, L)))
            End If
        End If
        ' Without this exit, normal completion would fall into the handler and show the error
        ' message.
        Exit Sub
' Any run-time error, such as L above 3 or an index past 501, ends up here. The message shows only
' the error number, and the ByRef outputs keep whatever was assigned before the failure.
L0:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the TransitionCoordinates subroutine." & vbCrLf & _
        "Please report all errors to errors@support-desk.example")
    End Sub
    ''' <summary>
    ''' Same bracketing and interpolation as TransitionCoordinates, plus Result, which is
    ''' interpolated from Parameter. Parameter is indexed like the profile points, so it needs at
    ''' least 2 * Foil_Data_Count(L) entries; index 0 is never read.
    ''' </summary>
    Public Sub TransitionGraphics(ByVal L As Integer, ByVal Length As Double, ByRef X As Double, ByRef Y As Double, _
                                            ByRef Result As Double, ByVal ParamArray Parameter() As Double)
        Dim I As Integer
        On Error GoTo L0
        If Length = 0 Then
            I = 1
            X = Air_Foil_Profile_X(I, L)
            Y = Air_Foil_Profile_Y(I, L)
            ' Index 1, not 0, is the first profile point here too, so Parameter(0) plays no part.
            Result = Parameter(I)
        Else
            If Length = Airfoil_Surface(2 * Foil_Data_Count(L) - 1, L) Then
                I = 2 * Foil_Data_Count(L) - 1
                X = Air_Foil_Profile_X(I, L)
                Y = Air_Foil_Profile_Y(I, L)
                Result = Parameter(I)
            Else
                Dim lowerlim As Integer = 1
                Dim upperlim As Integer = 2 * Foil_Data_Count(L) - 1
                Dim range = upperlim - lowerlim
                '
                Do While range > 1

                    I = CInt((Microsoft.VisualBasic.Int((upperlim + lowerlim) / 2)))

                    If Airfoil_Surface(I, L) > Length Then 'commit to lower range
                        upperlim = I
                    Else                                          'commit to upper range
                        lowerlim = I
                    End If
                    'Note that searching for X value requires a different approach
                    range = upperlim - lowerlim

                Loop
                I = upperlim
                '
                X = Air_Foil_Profile_X(I, L) - ((Air_Foil_Profile_X(I, L) - Air_Foil_Profile_X(I - 1, L)) * _
                                                (Airfoil_Surface(I, L) - Length) / (Airfoil_Surface(I, L) - Airfoil_Surface(I - 1, L)))
                Y = Air_Foil_Profile_Y(I, L) - ((Air_Foil_Profile_Y(I, L) - Air_Foil_Profile_Y(I - 1, L)) * _
                                                (Airfoil_Surface(I, L) - Length) / (Airfoil_Surface(I, L) - Airfoil_Surface(I - 1, L)))
                ' Result uses the same fraction as X and Y. With Parameter values 1.0 and 3.0 at
                ' I-1 and I, and Length halfway along the segment, Result = 3.0 - 2.0 * 0.5 = 2.0.
                Result = Parameter(I) - ((Parameter(I) - Parameter(I - 1)) * (Airfoil_Surface(I, L) - Length) / _
                                                (Airfoil_Surface(I, L) - Airfoil_Surface(I - 1, L)))
            End If
        End If
        Exit Sub
L0:
        ' Errors are reported with the same message form as TransitionCoordinates; X, Y and Result
        ' may be partly assigned.
        MsgBox("Error number " & Str(Err.Number) & " has occured in the TransitionGraphics subroutine." & vbCrLf & _
        "Please report all errors to errors@support-desk.example")
    End Sub
    ''' <summary>
    ''' Fills a buffer with white and shows it on Big_Picture, then renders the same buffer into a
    ''' new bitmap that becomes the control's Image, so later repaints also show the blank surface.
    ''' </summary>
    Public Sub BlankDisplay()
        Dim MySolidBrush As New SolidBrush(Color.White)
        ' Get the graphics context.
        Dim MyBufferedGraphicsContext As BufferedGraphicsContext = BufferedGraphicsManager.Current

        ' Use the graphics context to create the buffer.
        Dim TargetGraphics As Graphics = Form1.Big_Picture.CreateGraphics()
        ' The buffer is sized to the control's DisplayRectangle, while the fill covers the full
        ' Width by Height rectangle.
        Dim MyBufferedGraphics As BufferedGraphics = MyBufferedGraphicsContext.Allocate(TargetGraphics, _
        Form1.Big_Picture.DisplayRectangle)

        ' Draw to the buffer the items currently visible on the screen.
        MyBufferedGraphics.Graphics.FillRectangle(MySolidBrush, New Rectangle(0, 0, Form1.Big_Picture.Width, _
        Form1.Big_Picture.Height))

        ' Display the contents of the buffer.
        MyBufferedGraphics.Render(TargetGraphics)

        ' Create the bitmap
        Dim printBitmap As New Bitmap((Form1.Big_Picture.Width - 10), (Form1.Big_Picture.Height - 10))
        ' The bitmap is 10 pixels narrower and shorter than the control, so rendering clips the
        ' buffer's right and bottom 10 pixels.
        Using g As Graphics = Graphics.FromImage(printBitmap)
            MyBufferedGraphics.Render(g)
        End Using
        MyBufferedGraphics.Dispose()
        TargetGraphics.Dispose()

        ' Set the Big_Picture image to the buffered image.

        MySolidBrush.Dispose()

        ' The old image is disposed only after the new one is assigned, so the control never holds
        ' a disposed image.
        Dim OldImage As Image = Form1.Big_Picture.Image
        Form1.Big_Picture.Image = printBitmap
        If OldImage IsNot Nothing Then OldImage.Dispose()
        ' Clearing the clipboard removes anything the user had copied, whatever its source.
        My.Computer.Clipboard.Clear() 'Clears the contents of the clipboard 
    End Sub

End Module
