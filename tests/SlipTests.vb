Option Strict Off

''' <summary>
''' Each test starts the shared program with Start and restores a known section with Fresh. It then
''' queues answers for the dialogs it expects through Answer and opens those dialogs with a menu
''' handler on the program's thread. The poller runs each answer once its dialog is shown.
''' Assertions read the program's shared fields after the dialog has closed, so the tests depend on
''' the one program instance that every test shares.
''' </summary>
Public Class SlipTests
    ''' <summary>Types the text into an InputBox (a plain Form under Mono) and clicks OK.</summary>
    Private Sub TypeIn(Text As String)
        ' The key "Form" matches a plain form, so this answers the next InputBox shown. Queued
        ' inside a dialog's answer just before the click that opens the box, it runs while that
        ' click is still waiting on the box.
        Answer("Form", Sub(F)
                           F.Controls.OfType(Of TextBox)().First().Text = Text
                           F.Controls.OfType(Of Button)().First(Function(B) B.Text = "OK").PerformClick()
                       End Sub)
    End Sub

    ''' <summary>Leaves constant-lift or wing mode, which would reopen its dialog on the next analysis.</summary>
    Private Sub ReynoldsNumberMode()
        ' Setting Checked directly does not run the items' click handlers, so no dialog opens
        ' here.
        Run(Sub()
                MainForm.mnuConstantLift.Checked = False
                MainForm.mnuWing.Checked = False
                MainForm.mnuReynoldsNumber.Checked = True
            End Sub)
    End Sub

    ''' <summary>Opens Edit > Control Surface Modeling, runs Act in it, then Cancel.</summary>
    Private Sub InFlapDialog(Act As Action(Of frmFlap))
        ' Act runs while the dialog is open and before Cancel, so the test sees the dialog's state
        ' after its own clicks.
        Answer("frmFlap", Sub(F)
                              Act(CType(F, frmFlap))
                              CType(F, frmFlap).Cancel.PerformClick()
                          End Sub)
        ' The answer is queued before this call, so the poller already holds it when the dialog
        ' first shows.
        Run(Sub() MainForm.mnuFlap_Click(Nothing, EventArgs.Empty))
    End Sub

    <Fact>
    Public Sub ConstantLiftSpeedsStayBetweenMinimumAndMaximum()
        Start()
        Fresh()
        Answer("frmConstantLift", Sub(F)
                                      TypeIn("60")
                                      ' The click opens the InputBox from inside this answer. The
                                      ' poller posts to the newest form, which is the box, so the
                                      ' queued TypeIn runs and 60 becomes the minimum before the
                                      ' next TypeIn is queued for 200.
                                      CallPrivate(F, "Minimum_V_Click", F, EventArgs.Empty)
                                      TypeIn("200")
                                      CallPrivate(F, "Maximum_V_Click", F, EventArgs.Empty)
                                      CType(F, frmConstantLift).UpdateCalcs.PerformClick()
                                  End Sub)
        Run(Sub() MainForm.mnuConstantLift_Click(Nothing, EventArgs.Empty))
        ReynoldsNumberMode()
        ' Reads the speed at every point 0 to Num_Alpha of the current section. Both the lowest
        ' and the highest must fall between 60 and 200, with 0.1 of slack either side.
        Dim Speeds = Enumerable.Range(0, Num_Alpha + 1).Select(Function(H) Free_Stream(H, Airfoil)).ToList()
        Assert.InRange(Speeds.Min(), 59.9, 200.1)
        Assert.InRange(Speeds.Max(), 59.9, 200.1)
        ' The max-lift search climbs from the zero-lift angle, so the peak is well above it.
        Assert.True(Alpha(Num_Alpha, Airfoil) / Degree > 4)
    End Sub

    <Fact>
    Public Sub GammaTicksStandOutsideTheSection()
        Start()
        Fresh()
        ' Draws the gamma plot into an off-screen bitmap the size of Big_Picture rather than the
        ' screen, so GetPixel can read what Gamma_Draw produced.
        Dim Ink As Integer = Run(Function()
                                     MainForm.mnuGraphGamma_Click(Nothing, EventArgs.Empty)
                                     Using Picture As New Bitmap(MainForm.Big_Picture.Width, MainForm.Big_Picture.Height)
                                         Using G = Graphics.FromImage(Picture)
                                             ' The buffer is allocated over the bitmap's Graphics,
                                             ' so Render copies the drawing into Picture.
                                             Using Buffer = BufferedGraphicsManager.Current.Allocate(G, New Rectangle(0, 0, Picture.Width, Picture.Height))
                                                 Buffer.Graphics.Clear(Color.White)
                                                 CallPrivate(MainForm, "Gamma_Draw", Buffer)
                                                 Buffer.Render(G)
                                             End Using
                                         End Using
                                         ' The chord line from 30% to 70% lies inside the section.
                                         Return Enumerable.Range(Center_X - Scale_Factor \ 5, Scale_Factor * 2 \ 5).Count(Function(X) Picture.GetPixel(X, Center_Y).ToArgb() <> Color.White.ToArgb())
                                     End Using
                                 End Function)
        ' Counts non-white pixels on the centre row. For example, with a Scale_Factor of 500 the
        ' range covers 200 pixels, from Center_X - 100 to Center_X + 99. Any ink there would be a
        ' tick drawn inside the section.
        Assert.Equal(0, Ink)
    End Sub

    <Fact>
    Public Sub WingSimulationKeepsTheSelectedSection()
        Start()
        Fresh()
        Answer("frmWing", Sub(F) CType(F, frmWing).UpdateCalcs.PerformClick())
        Assert.Equal(0, Run(Function()
                                ' ReynoldsNumberMode calls Run from inside Run. Invoke on the
                                ' form's own thread runs the code directly, so this nesting does
                                ' not deadlock.
                                MainForm.btnAirfoil1.PerformClick()
                                MainForm.mnuWing_Click(Nothing, EventArgs.Empty)
                                ReynoldsNumberMode()
                                ' Slot 1's button must leave Airfoil at 0 after the wing dialog's
                                ' OK.
                                Return Airfoil
                            End Function))
    End Sub

    <Fact>
    Public Sub FlapDialogOpensWithTheHingeAtTheStoredXc()
        ' Starts empty, so the assertion fails if the dialog never shows and the answer never
        ' runs.
        Dim Shown As String = ""
        Start()
        Fresh()
        InFlapDialog(Sub(Dialog) Shown = Dialog.Hinge_Xc.Text)
        Assert.Equal("x/c = 0.700", Shown)
    End Sub

    <Fact>
    Public Sub FlapBreakPointTypedAheadOfTheHingeIsTaken()
        ' Stays empty unless the answer runs, so a dialog that never opens fails the final check.
        Dim Shown As String = ""
        Start()
        Fresh()
        ' Chord 1 ft through Options > Reynolds Number.
        Answer("frmReynoldsNumberCalculator", Sub(F)
                                                  ' Queued inside the answer, before
                                                  ' Airfoil_Chord_Click opens its box, so 1 is typed
                                                  ' as the chord.
                                                  TypeIn("1")
                                                  CallPrivate(F, "Airfoil_Chord_Click", F, EventArgs.Empty)
                                                  CType(F, frmReynoldsNumberCalculator).UpdateCalcs.PerformClick()
                                              End Sub)
        Run(Sub() MainForm.mnuReynoldsNumber_Click(Nothing, EventArgs.Empty))
        Assert.Equal(1.0, Chord(Airfoil))
        ' Drops any messages from the chord change, so the later Assert.Empty sees only what the
        ' flap dialog raised.
        TakeMessages()
        InFlapDialog(Sub(Dialog)
                         ' Type_4 is picked before the break point is typed. Then 0.6 must be
                         ' taken without a message box, and the label must show it to three
                         ' decimals.
                         Dialog.Type_4.PerformClick()
                         TypeIn("0.6")
                         CallPrivate(Dialog, "BreakPoint_Xc_Click", Dialog, EventArgs.Empty)
                         Shown = Dialog.BreakPoint_Xc.Text
                     End Sub)
        Assert.Empty(TakeMessages())
        Assert.Equal("front break point location: x/c = 0.600", Shown)
    End Sub

    <Fact>
    Public Sub FlapCenterlineHingeOnASymmetricSectionIsOnTheChord()
        ' Starts at 1 rather than 0, so the assertion fails unless the answer ran and stored the
        ' hinge height.
        Dim Height As Double = 1
        Start()
        Fresh()
        InFlapDialog(Sub(Dialog)
                         Dialog.Type_3.PerformClick()
                         ' Read right after Type_3 is picked and before Cancel, then divided by
                         ' the chord so the check is in chord fractions, to 4 places.
                         Height = Hinge_Y(Airfoil) / Chord(Airfoil)
                     End Sub)
        Assert.Equal(0, Height, 4)
    End Sub

    <Fact>
    Public Sub SimpleFlapHoldsItsHingeBelowTheSurfaceAndReopensAtItsAngle()
        Dim Hinge As Double, Held, Bar As Integer
        Start()
        Fresh()
        Answer("frmFlap", Sub(F)
                              Dim Dialog = CType(F, frmFlap)
                              ' The y bar starts on the chord line, above the bottom surface.
                              Dialog.Type_7.PerformClick()
                              Hinge = Hinge_Y(Airfoil) / Chord(Airfoil)
                              ' The test expects Hinge to be -Held / 1000: for example, a bar
                              ' value of 25 means a hinge 0.025 chord below the chord line. Held
                              ' must also be positive.
                              Held = Dialog.Hinge_Y_Bar.Value
                              ' Scroll sends EndScroll with 450 through the bar's own handler, the
                              ' path a user's drag takes.
                              Scroll(F, "Rotation_Angle_Bar_Change", 450)
                              Dialog.UpdateCalcs.PerformClick()
                          End Sub)
        ' Opened directly rather than through InFlapDialog, because this pass must end with OK,
        ' not Cancel.
        Run(Sub() MainForm.mnuFlap_Click(Nothing, EventArgs.Empty))
        ' The second opening reads the angle bar before Cancel, which checks that OK stored the
        ' 450 set above.
        InFlapDialog(Sub(Dialog) Bar = Dialog.Rotation_Angle_Bar.Value)
        Assert.True(Held > 0)
        Assert.Equal(-Held / 1000, Hinge, 3)
        ' -45 degrees.
        Assert.Equal(450, Bar)
    End Sub

    <Theory>
    <InlineData("frmReynoldsNumberCalculator", 10000)>
    <InlineData("frmWing", 22000)>
    <InlineData("frmConstantLift", 10000)>
    Public Sub AltitudeChangedThenCancelledKeepsTheAir(Dialog As String, Bar As Integer)
        Start()
        Fresh()
        ' Snapshots the values of both fields before the dialog opens. Assert.Equal on two arrays
        ' compares them element by element.
        Dim Air = {Rho, Viscosity}
        ' 10,000 ft on each dialog's altitude bar.
        Answer(Dialog, Sub(F)
                           Scroll(F, "Altitude_Bar_Change", Bar)
                           ' The dialog's type differs by case, so Cancel is fetched late-bound by
                           ' name and clicked, which Option Strict Off allows.
                           CallByName(F, "Cancel", CallType.Get).PerformClick()
                       End Sub)
        Run(Sub()
                Select Case Dialog
                    Case "frmReynoldsNumberCalculator" : MainForm.mnuReynoldsNumber_Click(Nothing, EventArgs.Empty)
                    Case "frmWing" : MainForm.mnuWing_Click(Nothing, EventArgs.Empty)
                    Case Else : MainForm.mnuConstantLift_Click(Nothing, EventArgs.Empty)
                End Select
            End Sub)
        ReynoldsNumberMode()
        Assert.Equal(Air, {Rho, Viscosity})
    End Sub

    <Fact>
    Public Sub ReynoldsNumberTypedInSpeedModeShowsWhatIsStored()
        Dim Shown() As String = Nothing
        Start()
        Fresh()
        ' 20,000,000 on the 4 ft chord is about 790 ft/sec, beyond the speed bar's 500.
        Answer("frmReynoldsNumberCalculator", Sub(F)
                                                  Dim Dialog = CType(F, frmReynoldsNumberCalculator)
                                                  ' With Velocity_Calculation checked, a typed
                                                  ' Reynolds number is turned into a speed instead of
                                                  ' moving other inputs.
                                                  Dialog.Velocity_Calculation.Checked = True
                                                  TypeIn("20000000")
                                                  CallPrivate(F, "Reynold_Click", F, EventArgs.Empty)
                                                  Shown = {Dialog.Reynold.Text, Dialog.Free_Stream_Velocity.Text}
                                                  Dialog.Cancel.PerformClick()
                                              End Sub)
        Run(Sub() MainForm.mnuReynoldsNumber_Click(Nothing, EventArgs.Empty))
        ' FormatNumber with 0 decimals groups the digits in the current culture, so the label must
        ' show the typed number unchanged.
        Assert.Equal(FormatNumber(20000000, 0), Shown(0))
        ' Only the leading digits of the speed are checked. A value starting 78 lies above the
        ' speed bar's 500, so the text follows the typed number, not the bar.
        Assert.StartsWith("78", Shown(1))
    End Sub

    <Fact>
    Public Sub MeanLineOkKeepsTheSectionHeight()
        Start()
        Fresh()
        ' A section lying 0.1 ft above the chord line, as one read from a file may.
        Dim Before As Double() = Run(Function()
                                         ' Raises every point of the current section, 1 to
                                         ' Foil_Data_Count, by 0.1 ft. The first and last points
                                         ' are returned as the reference.
                                         For I = 1 To Foil_Data_Count(Airfoil)
                                             Air_Foil_Data_Y(I, Airfoil) += 0.1
                                         Next
                                         Return {Air_Foil_Data_Y(1, Airfoil), Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil)}
                                     End Function)
        Answer("frmMeanLineMod", Sub(F) CType(F, frmMeanLineMod).UpdateCalcs.PerformClick())
        Run(Sub() MainForm.mnuMeanLineModify_Click(Nothing, EventArgs.Empty))
        ' OK with the values the dialog opens with must leave both end points at their raised
        ' heights, to 3 places.
        Assert.Equal(Before(0), Air_Foil_Data_Y(1, Airfoil), 3)
        Assert.Equal(Before(1), Air_Foil_Data_Y(Foil_Data_Count(Airfoil), Airfoil), 3)
    End Sub

    <Fact>
    Public Sub ReynoldsSpeedBarReopensAtTheStoredSpeed()
        Dim Bar As Integer
        Start()
        Fresh()
        Answer("frmReynoldsNumberCalculator", Sub(F)
                                                  CType(F, frmReynoldsNumberCalculator).Velocity_Calculation.Checked = True
                                                  ' With speed mode checked, 2000 on the bar is 100
                                                  ' ft/sec. OK stores it, and the second opening below
                                                  ' reads the bar back.
                                                  Scroll(F, "Number_Bar_Change", 2000)
                                                  CType(F, frmReynoldsNumberCalculator).UpdateCalcs.PerformClick()
                                              End Sub)
        Run(Sub() MainForm.mnuReynoldsNumber_Click(Nothing, EventArgs.Empty))
        Answer("frmReynoldsNumberCalculator", Sub(F)
                                                  Bar = CType(F, frmReynoldsNumberCalculator).Number_Bar.Value
                                                  CType(F, frmReynoldsNumberCalculator).Cancel.PerformClick()
                                              End Sub)
        Run(Sub() MainForm.mnuReynoldsNumber_Click(Nothing, EventArgs.Empty))
        ' 100 ft/sec, held as ft/sec * 20.
        Assert.Equal(2000, Bar)
    End Sub

    <Fact>
    Public Sub Airfoil3WithSlot2EmptySelectsSlot2AndCreateFillsIt()
        Start()
        Fresh()
        ' Slot 2 is empty after Fresh, so the Airfoil 3 menu must select slot 2. That slot is
        ' index 1 in Airfoil.
        Assert.Equal(1, Run(Function()
                                MainForm.mnuAirfoil_3_Click(Nothing, EventArgs.Empty)
                                Return Airfoil
                            End Function))
        CreateNaca4()
        ' CreateNaca4 fills whichever slot is selected, so slot index 1 now holds the 51 points
        ' the dialog makes with its values as they stand.
        Assert.Equal(51, Foil_Data_Count(1))
    End Sub

    ''' <summary>Opens Edit > Mean Line Modification, previews 2 % camber at 40 % in 4 digit mode, then Cancel.</summary>
    Private Sub CancelledFourDigitMeanLine()
        Answer("frmMeanLineMod", Sub(F)
                                     CType(F, frmMeanLineMod).FourDigit.PerformClick()
                                     ' 1200 on the design lift bar and 40 on the mean line bar are
                                     ' the 2 % camber at 40 % named above. The dialog previews
                                     ' them, and then Cancel is clicked.
                                     Scroll(F, "Design_Lift1_Bar_Change", 1200)
                                     Scroll(F, "MeanLine1_Bar_Change", 40)
                                     CType(F, frmMeanLineMod).Cancel.PerformClick()
                                 End Sub)
        Run(Sub() MainForm.mnuMeanLineModify_Click(Nothing, EventArgs.Empty))
    End Sub

    <Fact>
    Public Sub MeanLineCancelKeepsTheNameAndTheReopenedDialogAppliesWhatItShows()
        Start()
        Fresh()
        Dim Name = Header(Airfoil)
        ' Holds the y values of points 1 to 51, with index 0 for point 1.
        Dim Before = Enumerable.Range(1, 51).Select(Function(I) Air_Foil_Data_Y(I, Airfoil)).ToArray()
        CancelledFourDigitMeanLine()
        Assert.Equal(Name, Header(Airfoil))
        ' Reopened, it shows no camber, and OK applies none.
        Answer("frmMeanLineMod", Sub(F) CType(F, frmMeanLineMod).UpdateCalcs.PerformClick())
        Run(Sub() MainForm.mnuMeanLineModify_Click(Nothing, EventArgs.Empty))
        For I = 1 To 51
            ' Compared as fractions of the chord to 3 places, so chord length does not affect the
            ' check.
            Assert.Equal(Before(I - 1) / Chord(Airfoil), Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil), 3)
        Next
    End Sub

    <Fact>
    Public Sub MeanLineOpensWithTheCaptionsAndOtherModeValuesOfItsSection()
        Dim Captions() As String = Nothing, Offered As String = ""
        Start()
        Fresh()
        CancelledFourDigitMeanLine()
        ' A fresh section opens in 6 digit mode; OK there keeps its own 4 digit values.
        Fresh()
        Answer("frmMeanLineMod", Sub(F)
                                     ' Read on the first opening after Fresh, when the dialog is
                                     ' in 6 digit mode.
                                     Captions = {CType(F, frmMeanLineMod).Frame5.Text, CType(F, frmMeanLineMod).Frame6.Text}
                                     CType(F, frmMeanLineMod).UpdateCalcs.PerformClick()
                                 End Sub)
        Run(Sub() MainForm.mnuMeanLineModify_Click(Nothing, EventArgs.Empty))
        Answer("frmMeanLineMod", Sub(F)
                                     CType(F, frmMeanLineMod).FourDigit.PerformClick()
                                     ' After an OK in 6 digit mode, switching to 4 digit must
                                     ' offer this section's own design lift, not the camber
                                     ' previewed in the cancelled pass.
                                     Offered = CType(F, frmMeanLineMod).Design_Lift1.Text
                                     CType(F, frmMeanLineMod).Cancel.PerformClick()
                                 End Sub)
        Run(Sub() MainForm.mnuMeanLineModify_Click(Nothing, EventArgs.Empty))
        Assert.Equal({"Design Lift Coefficient", "Mean Line Designation"}, Captions)
        ' FormatNumber(0, 2) gives zero with two decimals in the current culture, matching how the
        ' text box is filled.
        Assert.Equal(FormatNumber(0, 2), Offered)
    End Sub

    <Fact>
    Public Sub CoordinateDialogShowsAndKeepsTheSectionName()
        Dim Shown As String = ""
        Start()
        Fresh()
        Dim Name = Header(Airfoil)
        ' The name an earlier File > Open left in the reused dialog.
        Run(Sub() Project1.My.MyProject.Forms.frmInput.Airfoil_Name.Text = "Other")
        Answer("frmInput", Sub(F)
                               Shown = CType(F, frmInput).Airfoil_Name.Text
                               CType(F, frmInput).UpdateCalcs.PerformClick()
                           End Sub)
        ' The click handler is not public, so it is reached by name through CallPrivate on the
        ' program's thread.
        Run(Sub() CallPrivate(MainForm, "mnuEditCoordinateData_Click", Nothing, EventArgs.Empty))
        Assert.Equal(Name, Shown)
        Assert.Equal(Name, Header(Airfoil))
    End Sub

    <Fact>
    Public Sub OpenCancelledOnAResetSlotLeavesItEmpty()
        Start()
        Fresh()
        ' The coordinate dialog's last use held this section.
        Answer("frmInput", Sub(F) CType(F, frmInput).Cancel.PerformClick())
        Run(Sub() CallPrivate(MainForm, "mnuEditCoordinateData_Click", Nothing, EventArgs.Empty))
        Run(Sub() MainForm.mnuResetAll_Click(Nothing, EventArgs.Empty))
        ' Mono's file dialog appears as a form of type DialogForm. ClickFileDialog presses its
        ' Cancel, or queues itself again if the thumbnail lock is busy.
        Answer("DialogForm", Sub(F) ClickFileDialog(F, "cancelButton"))
        Run(Sub() CallPrivate(MainForm, "mnuFileOpen_Click", Nothing, EventArgs.Empty))
        ' Discards messages from the reset and the open; the test checks only slot 0's point
        ' count.
        TakeMessages()
        ' The cancelled open must leave slot 0 empty, not refilled with the section the coordinate
        ' dialog last held.
        Assert.Equal(0, Foil_Data_Count(0))
    End Sub
End Class
