Option Strict Off

''' <summary>The Create, Edit and Options jobs through Form1's menus.</summary>
Public Class CreateEditTests
    Implements IDisposable

    ''' <summary>After each test File > Reset puts back the defaults the tests changed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' File > Reset runs inside Run as the form's own menu handler would, with no sender, so
        ' every test starts from the same defaults whatever it changed.
        Run(Sub() MainForm.mnuResetAll_Click(Nothing, EventArgs.Empty))
        TakeMessages()
    End Sub

    ''' <summary>
    ''' Each point's Y divided by the chord, as a zero-based array, so Ys()(K) is point K + 1; a
    ''' point at Y 0.12 on a chord of 2 gives 0.06.
    ''' </summary>
    Private Shared Function Ys() As Double()
        Return Enumerable.Range(1, Foil_Data_Count(Airfoil)).Select(Function(I) Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)).ToArray()
    End Function

    ''' <summary>
    ''' What TakeMessages returns is thrown away here, so the later checks on messages see only what
    ''' the test's own steps produced.
    ''' </summary>
    Private Shared Sub Begin()
        Start()
        TakeMessages()
    End Sub

    <Theory>
    <InlineData(4, "NACA 2412", 0.02, 0.4)>
    <InlineData(230, "NACA 23012", 0.0184, 0.15)>
    Public Sub Naca4And5DigitGivesThicknessAndCamber(Type As Integer, Name As String, Camber As Double, Position As Double)
        Begin()
        ' The dialog's answer is set up before the menu opens it. The two bars set the camber and
        ' its position, the 230 case also presses the 230 mean line, and UpdateCalcs hands the
        ' section back.
        Answer("frmNACAGenerate4", Sub(F)
                                       Scroll(F, "MaxMean_Bar_Change", 200)
                                       Scroll(F, "MaxMeanPos_Bar_Change", 400)
                                       If Type = 230 Then CType(F, frmNACAGenerate4).MeanLine230.PerformClick()
                                       CType(F, frmNACAGenerate4).UpdateCalcs.PerformClick()
                                   End Sub)
        Run(Sub()
                ' Type and thickness are set before the menu, so both cases start from a 12 %
                ' 4-digit section and the 230 case changes only through its button.
                NACA_Type = 4
                NACA_Thickness = 12
                MainForm.mnuNACAGenerate4_Click(Nothing, EventArgs.Empty)
            End Sub)
        Dim Y = Ys()
        Assert.Equal(Name, Header(Airfoil))
        Assert.Equal(51, Y.Length)
        ' Point 26 is the leading edge; I and 52 - I are the two surfaces at the same station.
        Dim Thick = Enumerable.Range(2, 24).Max(Function(I) Y(51 - I) - Y(I - 1))
        Dim Mean = Enumerable.Range(2, 24).Select(Function(I) (Y(51 - I) + Y(I - 1)) / 2).ToArray()
        ' The index in Mean plus 2 gives back I, so the highest camber sits at point 52 - I; a
        ' peak at index 8 gives I = 10 and point 42.
        Dim Top = Array.IndexOf(Mean, Mean.Max()) + 2
        Assert.Equal(0.12, Thick, 2)
        Assert.Equal(Camber, Mean.Max(), 2)
        ' X is stored about mid-chord, so X / chord + 0.5 runs from 0 to 1 and can be compared
        ' with the position, within 0.05 either way.
        Assert.InRange(Air_Foil_Data_X(52 - Top, Airfoil) / Chord(Airfoil) + 0.5, Position - 0.05, Position + 0.05)
    End Sub

    <Fact>
    Public Sub Naca63SeriesOfChosenThicknessAndDesignCl()
        Begin()
        ' NACA63 chooses the series before the bars, and the two bar values of 150 and 400 are the
        ' ones the name 63-415 and the checks below require.
        Answer("frmNACAGenerate6", Sub(F)
                                       Dim Dialog = CType(F, frmNACAGenerate6)
                                       Dialog.NACA63.PerformClick()
                                       Scroll(F, "Thickness_Bar_Change", 150)
                                       Scroll(F, "Design_Lift1_Bar_Change", 400)
                                       Dialog.UpdateCalcs.PerformClick()
                                   End Sub)
        Run(Sub() MainForm.mnuNACAGenerate6_Click(Nothing, EventArgs.Empty))
        Dim Y = Ys()
        Assert.Equal("NACA 63-415", Header(Airfoil))
        ' Thickness is taken from the same point pairs as in the NACA 4 and 5 digit test, and must
        ' come to 0.15.
        Assert.Equal(0.15, Enumerable.Range(2, 24).Max(Function(I) Y(51 - I) - Y(I - 1)), 2)
        ' The a = 1 mean line's camber is 0.0551 per unit design Cl.
        Assert.Equal(0.4 * 0.0551, Enumerable.Range(2, 24).Max(Function(I) (Y(51 - I) + Y(I - 1)) / 2), 3)
    End Sub

    <Fact>
    Public Sub OshkoshGivesAClosedSectionFromTheParameters()
        Begin()
        Answer("frmOshkosh", Sub(F)
                                 ' A bar value of 500 must show in the name as Yc = 0.0500.
                                 Scroll(F, "Yc_Bar_Change", 500)
                                 CType(F, frmOshkosh).UpdateCalcs.PerformClick()
                             End Sub)
        Run(Sub() MainForm.mnuOshkoshGenerate_Click(Nothing, EventArgs.Empty))
        Dim N = Foil_Data_Count(Airfoil)
        Assert.Contains("(Yc=0.0500)", Header(Airfoil))
        Assert.True(N > 50)
        ' The same first and last point closes the outline.
        Assert.Equal(Air_Foil_Data_X(1, Airfoil), Air_Foil_Data_X(N, Airfoil))
        Assert.Equal(Air_Foil_Data_Y(1, Airfoil), Air_Foil_Data_Y(N, Airfoil))
        ' From the smallest to the largest X must be exactly one chord, to 6 places.
        Assert.Equal(Chord(Airfoil), Enumerable.Range(1, N).Max(Function(I) Air_Foil_Data_X(I, Airfoil)) - Enumerable.Range(1, N).Min(Function(I) Air_Foil_Data_X(I, Airfoil)), 6)
        ' The section must rise above 0.05 of the chord and also go below zero.
        Assert.True(Ys().Max() > 0.05 And Ys().Min() < 0)
    End Sub

    <Fact>
    Public Sub InverseDesignCreatesA91PointSectionAndASlopeChangesTheDesignCl()
        ' The dialog's answer fills these locals, and they are checked only after Run returns,
        ' once the dialog has closed.
        Dim Count As Integer, Before As String = "", After As String = "", Design As String = ""
        Dim Sample_Zero_Lift As Double
        Begin()
        Answer("frmCreate", Sub(F)
                                Dim Dialog = CType(F, frmCreate)
                                ' The stored non-symmetric sample is created again with the zero-lift angle it holds.
                                Dialog.mnuAirfoilDefault2_Click(Nothing, EventArgs.Empty)
                                Dialog.Create_Button.PerformClick()
                                ' Read straight after Create, before the next sample replaces the
                                ' section.
                                Sample_Zero_Lift = Alpha_Zero(Airfoil)
                                Dialog.mnuAirfoilDefault1_Click(Nothing, EventArgs.Empty)
                                Dialog.Create_Button.PerformClick()
                                ' The count is taken after the first sample is created, and must
                                ' still be 91 once UpdateCalcs has handed the section to the main
                                ' form.
                                Count = Foil_Data_Count(Airfoil)
                                Dialog.mnuSymmetric_Click(Nothing, EventArgs.Empty)
                                Before = Dialog.Lift.Text
                                ' Moving the bar 1000 below where it stands must show a design Cl
                                ' of 1.600 before Create runs again.
                                Scroll(F, "Slope_Bar_Change", Dialog.Slope_Bar.Value - 1000)
                                Design = Dialog.Slope_Degree.Text
                                Dialog.Create_Button.PerformClick()
                                ' The text is "Lift Coef" and a line break, 11 characters, then
                                ' the value, which is why the check reads from character 11 on.
                                After = Dialog.Lift.Text
                                Dialog.UpdateCalcs.PerformClick()
                            End Sub)
        Run(Sub() MainForm.mnuCreate_Click(Nothing, EventArgs.Empty))
        Assert.Equal(0.0400988, Sample_Zero_Lift, 6)
        Assert.Equal(91, Count)
        Assert.Equal(91, Foil_Data_Count(Airfoil))
        Assert.Equal("Lift Coef" & vbCrLf & "0.000", Before)
        Assert.True(CDbl(After.Substring(11)) > 0)
        Assert.Equal("Design Cl: 1.600", Design)
    End Sub

    <Theory>
    <InlineData(False, False)>
    <InlineData(True, False)>
    <InlineData(True, True)>
    Public Sub EditCoordinateDataReachesTheAirfoilOnOk(DeleteAll As Boolean, TypeBack As Boolean)
        Begin()
        Fresh()
        ' X is taken from 0 to 1, as the grid shows it, and Y is divided by the chord.
        Dim X = Enumerable.Range(1, 51).Select(Function(I) Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) + 0.5).ToList()
        Dim Y = Ys().ToList(), Name = Header(Airfoil)
        ' The section as the edits below leave it.
        Dim EditedX As New List(Of Double)(X), EditedY As New List(Of Double)(Y)
        ' The expected section: a new point (0.9, -0.01) at row 5, then row 29 removed. The row
        ' numbers count after the insert, so the count stays 51.
        EditedX.Insert(5, 0.9) : EditedY.Insert(5, -0.01) : EditedX.RemoveAt(29) : EditedY.RemoveAt(29)
        Answer("frmInput", Sub(F)
                               Dim Dialog = CType(F, frmInput), Grid = Dialog.DataGridView1
                               Dim Edit = Sub(Column As Integer, Row As Integer, Value As Double)
                                              ' Typed into the cell, as a user does; ending the edit raises CellEndEdit.
                                              Grid.CurrentCell = Grid.Item(Column, Row)
                                              Grid.BeginEdit(True)
                                              Grid.EditingControl.Text = CStr(Value)
                                              Grid.EndEdit()
                                          End Sub
                               ' AddLine acts on the current row, so row 5 is selected first and
                               ' the new row is then filled in.
                               Grid.CurrentCell = Grid.Item(0, 5)
                               Dialog.AddLine.PerformClick()
                               Edit(0, 5, 0.9)
                               Edit(1, 5, -0.01)
                               ' Row 29 is counted after the row added at 5.
                               Grid.CurrentCell = Grid.Item(0, 29)
                               Dialog.DeleteLine.PerformClick()
                               If DeleteAll Then Dialog.DeleteAll.PerformClick()
                               ' Into the blank grid the edited section is typed again, point by point.
                               If TypeBack Then
                                   ' Rows 0 to 50 give the 51 points of the section.
                                   For R = 0 To 50
                                       Edit(0, R, EditedX(R))
                                       Edit(1, R, EditedY(R))
                                   Next
                               End If
                               Dialog.Airfoil_Name.Text = "Edited"
                               Dialog.UpdateCalcs.PerformClick()
                           End Sub)
        Run(Sub() CallPrivate(MainForm, "mnuEditCoordinateData_Click", Nothing, EventArgs.Empty))
        ' Only Delete All with no retyping should leave the old points and name; each other case
        ' must end with the edited section.
        If Not DeleteAll Or TypeBack Then
            X = EditedX : Y = EditedY
        End If
        ' A message beginning "Only numeric" would mean a typed cell was refused.
        Assert.DoesNotContain(TakeMessages(), Function(M) M.StartsWith("Only numeric"))
        Assert.Equal(51, Foil_Data_Count(Airfoil))
        Assert.Equal(If(DeleteAll And Not TypeBack, Name, "Edited"), Header(Airfoil))
        For I = 1 To 51
            Assert.Equal(X(I - 1), Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) + 0.5, 6)
            Assert.Equal(Y(I - 1), Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil), 6)
        Next
    End Sub

    <Theory>
    <InlineData("NinetyOne", 91)>
    <InlineData("OneTwentyOne", 121)>
    <InlineData("DoubleSurface", 101)>
    Public Sub CoordinateSpacingRespacesTheSection(Choice As String, Count As Integer)
        Begin()
        Fresh()
        Dim Old = Enumerable.Range(1, 51).Select(Function(I) New PointF(Air_Foil_Data_X(I, Airfoil), Air_Foil_Data_Y(I, Airfoil))).ToArray()
        Answer("frmCoordinateSpacing", Sub(F)
                                           ' The control is found by its name as a plain Control,
                                           ' so PerformClick is called late-bound.
                                           CallByName(F.Controls.Find(Choice, True)(0), "PerformClick", CallType.Method)
                                           CType(F, frmCoordinateSpacing).UpdateCalcs.PerformClick()
                                       End Sub)
        Run(Sub() MainForm.mnuCoordinateSpacing_Click(Nothing, EventArgs.Empty))
        Assert.Equal(Count, Foil_Data_Count(Airfoil))
        ' The first X and the last Y must be kept, however many points there are.
        Assert.Equal(Old(0).X, Air_Foil_Data_X(1, Airfoil), 5)
        Assert.Equal(Old(50).Y, Air_Foil_Data_Y(Count, Airfoil), 5)
        Assert.Equal(Old.Max(Function(P) P.Y) / Chord(Airfoil), Ys().Max(), 3)
        Assert.Equal(Old.Min(Function(P) P.Y) / Chord(Airfoil), Ys().Min(), 3)
        ' With 101 points, old point I + 1 must stay at new point 2I + 1, and the new points come
        ' between them.
        If Count = 101 Then
            For I = 0 To 50
                Assert.Equal(Old(I).X, Air_Foil_Data_X(2 * I + 1, Airfoil), 4)
                Assert.Equal(Old(I).Y, Air_Foil_Data_Y(2 * I + 1, Airfoil), 4)
            Next
        End If
    End Sub

    ''' <summary>Moves, presses or releases the left mouse button over point I of the airfoil.</summary>
    Private Shared Sub Mouse(Handler As String, Pressed As Boolean, I As Integer)
        ' Section units go to picture pixels. Y is subtracted because screen Y grows downward;
        ' Center_X 300, Scale_Factor 400 and X a quarter chord give pixel 400, rounded by CInt.
        Dim X = Center_X + Air_Foil_Data_X(I, Airfoil) * Scale_Factor / Chord(Airfoil)
        Dim Y = Center_Y - Air_Foil_Data_Y(I, Airfoil) * Scale_Factor / Chord(Airfoil)
        CallPrivate(MainForm, Handler, MainForm.Big_Picture, New MouseEventArgs(If(Pressed, MouseButtons.Left, MouseButtons.None), 1, CInt(X), CInt(Y), 0))
    End Sub

    <Fact>
    Public Sub SurfaceSmoothingChangesOnlyThePickedRangeAndUndoAndCancelRestore()
        Begin()
        Fresh()
        Dim Old = Ys(), Smoothed(), Undone(), Cancelled() As Double
        Run(Sub()
                MainForm.mnuSmooth_Click(Nothing, EventArgs.Empty)
                ' The mouse moves to point 10 first, is pressed there, then dragged to point 16
                ' and released.
                Mouse("Big_Picture_MouseMove", False, 10)
                Mouse("Big_Picture_MouseDown", True, 10)
                Mouse("Big_Picture_MouseMove", True, 16)
                Mouse("Big_Picture_MouseUp", True, 16)
                ' OptionButton0 must smooth, OptionButton1 must bring back the old points, and
                ' OptionButton4 after another smoothing must restore them too and hide the
                ' buttons.
                MainForm.OptionButton0.PerformClick()
                Smoothed = Ys()
                MainForm.OptionButton1.PerformClick()
                Undone = Ys()
                MainForm.OptionButton0.PerformClick()
                MainForm.OptionButton4.PerformClick()
                Cancelled = Ys()
            End Sub)
        For I = 0 To 50
            If I < 10 Or I > 14 Then Assert.Equal(Old(I), Smoothed(I), 6)
        Next
        Assert.True(Enumerable.Range(10, 5).Any(Function(I) Math.Abs(Old(I) - Smoothed(I)) > 0.000001))
        Assert.Equal(Old, Undone)
        Assert.Equal(Old, Cancelled)
        Assert.False(Run(Function() MainForm.OptionButton0.Visible))
        Assert.Empty(TakeMessages())
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub InviscidAndViscousAnalysisWithCompressibility(Viscous As Boolean)
        Fresh()
        Run(Sub() If Viscous Then MainForm.mnuViscous_Click(Nothing, EventArgs.Empty) Else MainForm.mnuInviscid_Click(Nothing, EventArgs.Empty))
        ' Index 10 is 2 degrees.
        Dim Cl = Lift_Coef(10, 0), Slope = Cl / Alpha(10, 0)
        Assert.Equal(2, Alpha(10, 0) / Degree, 6)
        ' Lift per radian must be within 15 % of the thin-aerofoil 2π; 0.22 at 2 degrees (0.0349
        ' rad) gives 6.3.
        Assert.InRange(Slope, 0.85 * 2 * Pi, 1.15 * 2 * Pi)
        Assert.Equal(0, Lift_Coef(8, 0), 3)
        ' Drag must be positive only in viscous mode.
        Assert.Equal(Viscous, Drag_Coef(10, 0) > 0)
        If Not Viscous Then Return
        ' At the top angle the upper surface separates before its end, and from the last point
        ' reached the thickness runs on one straight line to the trailing value.
        Dim Last = 2 * Foil_Data_Count(0) - 1
        ' The first station past the upper separation length at the top angle, index Num_Alpha.
        Dim Lost = Enumerable.Range(1, Last).First(Function(N) Airfoil_Surface(N, 0) > Upper_Separation_Length(Num_Alpha, 0))
        ' Rise(N) is the slope of the thickness from the last station before separation to station
        ' N.
        Dim Rise = Function(N As Integer) (Boundary_Thickness(N, Num_Alpha, 0) - Boundary_Thickness(Lost - 1, Num_Alpha, 0)) / (Airfoil_Surface(N, 0) - Airfoil_Surface(Lost - 1, 0))
        ' The range makes sure Lost - 1 is a station and that two stations follow it.
        Assert.InRange(Lost, 2, Last - 2)
        ' Equal slopes to the last two stations, within 0.1 %, put them on one straight line from
        ' Lost - 1.
        Assert.InRange(Rise(Last - 1) / Rise(Last), 0.999, 1.001)
        ' Compressibility is applied in viscous mode only. 400 ft/sec is Mach 0.36 at sea level.
        Answer("frmReynoldsNumberCalculator", Sub(F)
                                                  ' Velocity_Calculation makes the bar set a speed, so
                                                  ' Mach comes from it.
                                                  CType(F, frmReynoldsNumberCalculator).Velocity_Calculation.Checked = True
                                                  Scroll(F, "Number_Bar_Change", 8000)
                                                  CType(F, frmReynoldsNumberCalculator).UpdateCalcs.PerformClick()
                                              End Sub)
        Run(Sub() MainForm.mnuReynoldsNumber_Click(Nothing, EventArgs.Empty))
        Assert.InRange(Mach, 0.35, 0.37)
        Dim Incompressible = Lift_Coef(10, 0)
        ' Only the lift read between the two calls is compared with the one before them.
        Run(Sub() MainForm.mnuKarmanTsien_Click(Nothing, EventArgs.Empty))
        Dim Compressible = Lift_Coef(10, 0)
        Run(Sub() MainForm.mnuKarmanTsien_Click(Nothing, EventArgs.Empty))
        ' At Mach 0.36 the corrected lift must be 3 to 12 % above the incompressible lift.
        Assert.InRange(Compressible / Incompressible, 1.03, 1.12)
        Assert.DoesNotContain(TakeMessages(), Function(M) M.StartsWith("Error"))
    End Sub

    <Theory>
    <InlineData("frmReynoldsNumberCalculator", "Number_Bar_Change", 500)>
    <InlineData("frmSurfaceConditions", "Roughness_Bar_Change", 200)>
    <InlineData("frmSurfaceConditions", "Upper_Transition_Bar_Change", 100)>
    <InlineData("frmAngleOfAttackAdjustment", "Angle_Change_Bar_Change", 400)>
    Public Sub ReynoldsSurfaceAndAngleDialogsChangeTheNextAnalysis(Dialog As String, Bar As String, Value As Integer)
        Fresh()
        ' The baseline at index 10, 2 degrees, before the dialog changes anything.
        Dim Cd = Drag_Coef(10, 0), Cl = Lift_Coef(10, 0)
        Answer(Dialog, Sub(F)
                           ' With Reynolds_Number_Calculation checked, a bar value of 500 must
                           ' give a Reynolds number of 1,000,000, as checked below.
                           If TypeOf F Is frmReynoldsNumberCalculator Then CType(F, frmReynoldsNumberCalculator).Reynolds_Number_Calculation.Checked = True
                           Scroll(F, Bar, Value)
                           ' -4 to 22 degrees over 13 steps of 2 degrees.
                           If Bar = "Angle_Change_Bar_Change" Then Scroll(F, "Number_Change_Bar_Change", 13)
                           ' F is a plain Form here, so the UpdateCalcs button is read late-bound
                           ' as a property and then clicked.
                           CallByName(F, "UpdateCalcs", CallType.Get).PerformClick()
                       End Sub)
        Run(Sub()
                Select Case Dialog
                    Case "frmReynoldsNumberCalculator" : MainForm.mnuReynoldsNumber_Click(Nothing, EventArgs.Empty)
                    Case "frmSurfaceConditions" : MainForm.mnuSurfaceCondtions_Click(Nothing, EventArgs.Empty)
                    Case Else : MainForm.mnuAlpha_Click(Nothing, EventArgs.Empty)
                End Select
            End Sub)
        Select Case Bar
            Case "Number_Bar_Change"
                Assert.Equal(1000000.0, Reynolds(10, 0))
                Assert.True(Drag_Coef(10, 0) > Cd)
            Case "Roughness_Bar_Change"
                Assert.Equal(2.0, Roughness)
                Assert.True(Drag_Coef(10, 0) > Cd)
            Case "Upper_Transition_Bar_Change"
                Assert.Equal(0.1, Upper_LaminarTurbulent_Transition)
                Assert.NotEqual(Cd, Drag_Coef(10, 0))
            Case Else
                ' Index 3 is -4 + 3 × 2 = 2 degrees, the same angle as the old index 10, so the
                ' lift there must not change.
                Assert.Equal(13, Num_Alpha)
                Assert.Equal(-4, Alpha(0, 0) / Degree, 6)
                Assert.Equal(2, Alpha(3, 0) / Degree, 6)
                Assert.Equal(Cl, Lift_Coef(3, 0), 3)
        End Select
    End Sub
End Class
