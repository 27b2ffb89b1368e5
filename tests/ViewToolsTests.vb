Option Strict Off

Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

''' <summary>The wing, views, charts, tables, sections, exit, print, about and registration jobs.</summary>
Public Class ViewToolsTests
    ''' <summary>The last picture Display left (sampled pixels), so two drawings can be compared.</summary>
    Private Function Drawn() As Integer()
        ' A missing clipboard image becomes an empty array through Pixels, so Ink of it is zero
        ' and comparisons still run.
        Return Run(Function()
                       Dim Picture As Bitmap = Project1.My.MyProject.Computer.Clipboard.GetImage()
                       Return Pixels(Picture)
                   End Function)
    End Function

    ''' <summary>
    ''' Every third pixel is sampled, column by column, e.g. a 9 by 6 bitmap gives 3 × 2 = 6 ARGB
    ''' values; the fixed order lets two samples be compared element by element.
    ''' </summary>
    Private Shared Function Pixels(Picture As Bitmap) As Integer()
        If Picture Is Nothing Then Return New Integer() {}
        Dim Found As New List(Of Integer)
        For X As Integer = 0 To Picture.Width - 1 Step 3
            For Y As Integer = 0 To Picture.Height - 1 Step 3
                Found.Add(Picture.GetPixel(X, Y).ToArgb())
            Next
        Next
        Return Found.ToArray()
    End Function

    ''' <summary>
    ''' Any sample whose ARGB differs from opaque white counts as ink, including transparent pixels.
    ''' </summary>
    Private Shared Function Ink(Picture As Integer()) As Integer
        Return Picture.Count(Function(P) P <> Color.White.ToArgb())
    End Function

    <Fact>
    Public Sub WingSimulationMakesRootMacAndTipFromTheEnteredChordsAndSpan()
        Fresh()
        Answer("frmWing", Sub(F)
                              ' The values are bar positions; the assertions below expect 4800 to
                              ' give a root chord of 4, 2400 a tip chord of 2 and 1000 a span of
                              ' 10.
                              Scroll(F, "Root_Chord_Length_Bar_Change", 4800)
                              Scroll(F, "Tip_Chord_Length_Bar_Change", 2400)
                              Scroll(F, "Wing_Span_Bar_Change", 1000)
                              CType(F, frmWing).UpdateCalcs.PerformClick()
                          End Sub)
        Run(Sub() MainForm.mnuWing_Click(Nothing, EventArgs.Empty))
        ' The middle section is the mean aerodynamic chord of the taper: with root 4 and tip 2 the
        ' taper is 0.5, and 2/3 × 4 × (1 + 0.5 + 0.25) / 1.5 = 3.111.
        Assert.Equal(New Double() {4, 3.111, 2}, Chord.Take(3).Select(Function(C) Math.Round(C, 3)))
        Assert.Equal(10, WingSpan, 6)
        Assert.All(Foil_Data_Count.Take(3), Sub(N) Assert.True(N > 0))
        Assert.StartsWith("Root - ", Run(Function() MainForm.mnuAirfoil_1.Text))
        ' Index Num_Alpha is the last angle, so every one of the three sections must have a lift
        ' coefficient all the way through the sweep.
        Assert.True(Enumerable.Range(0, 3).All(Function(J) Lift_Coef(Num_Alpha, J) <> 0))
        Assert.DoesNotContain(TakeMessages(), Function(M) M.StartsWith("Error"))
    End Sub

    <Fact>
    Public Sub ViewsScrollBarsPointsAndGraphicOptionsRedraw()
        Fresh()
        Dim Views As New List(Of Integer())
        For Each View In New String() {"mnuGraphBoundary", "mnuGraphPressure", "mnuGraphPressure2", "mnuGraphVelocity", "mnuGraphGamma"}
            Run(Sub() CallPrivate(MainForm, View & "_Click", Nothing, EventArgs.Empty))
            Views.Add(Drawn())
        Next
        Assert.All(Views, Sub(V) Assert.True(Ink(V) > 100))
        ' Joining each sample into a string and counting distinct ones checks that all five views
        ' drew different pictures.
        Assert.Equal(5, Views.Select(Function(V) String.Join(",", V)).Distinct().Count())
        Dim Before = Drawn()
        ' The scroll handlers are called with ThumbPosition events; each must redraw, so the new
        ' sample differs from the one taken before.
        Run(Sub() CallPrivate(MainForm, "Scale_Adjust_Bar_Scroll", Nothing, New ScrollEventArgs(ScrollEventType.ThumbPosition, 100)))
        Assert.NotEqual(Before, Drawn())
        Before = Drawn()
        Run(Sub() CallPrivate(MainForm, "Alpha_Adjust_Bar_Scroll", Nothing, New ScrollEventArgs(ScrollEventType.ThumbPosition, 500)))
        Assert.NotEqual(Before, Drawn())
        Before = Drawn()
        Run(Sub() MainForm.mnuShowAirfoilPoints_Click(Nothing, EventArgs.Empty))
        Assert.True(Ink(Drawn()) > Ink(Before))
        ' The second click turns the points off again, so the graphic options check starts from
        ' the plain drawing.
        Run(Sub() MainForm.mnuShowAirfoilPoints_Click(Nothing, EventArgs.Empty))
        Before = Drawn()
        Answer("frmDisplayOptions", Sub(F)
                                        CType(F, frmDisplayOptions).Airfoil_Screen_Thick.PerformClick()
                                        CType(F, frmDisplayOptions).UpdateCalcs.PerformClick()
                                    End Sub)
        Run(Sub() MainForm.mnuGraphicOptions_Click(Nothing, EventArgs.Empty))
        ' The thick option sets the airfoil line width to 3, which should leave more ink than the
        ' previous drawing.
        Assert.Equal(3, Airfoil_Screen_Width)
        Assert.True(Ink(Drawn()) > Ink(Before))
        Assert.Empty(TakeMessages())
    End Sub

    ''' <summary>
    ''' Shows is text the read-out must contain; the empty string for lift versus drag is contained
    ''' in any text, so that case relies on the numeric match alone.
    ''' </summary>
    <Theory>
    <InlineData("mnuGraphVsAlpha", "°")>
    <InlineData("mnuLiftVsDrag", "")>
    <InlineData("mnuGraphVelocityVsAirfoil", "Chord Location: ")>
    Public Sub ChartDrawsAndMouseDownShowsTheValuesThere(Menu As String, Shows As String)
        Fresh()
        Dim Chart() As Integer = Nothing
        Dim Shown As Boolean, Values As String = Nothing
        Answer("frmDisplay", Sub(F)
                                 Dim Box = CType(F, frmDisplay).Picture1
                                 Using Picture As New Bitmap(Box.Width, Box.Height)
                                     Box.DrawToBitmap(Picture, New Rectangle(0, 0, Box.Width, Box.Height))
                                     Chart = Pixels(Picture)
                                 End Using
                                 ' The press is at the centre of the chart, where each of the
                                 ' three charts has data to report.
                                 CallPrivate(F, "Picture1_MouseDown", Box, New MouseEventArgs(MouseButtons.Left, 1, Box.Width \ 2, Box.Height \ 2, 0))
                                 Shown = Project1.My.MyProject.Forms.frmResultsSpecific.Visible
                                 Values = Project1.My.MyProject.Forms.frmResultsSpecific.lblResults.Text
                                 ' The button is released only after the read-out has been read,
                                 ' so the values are seen while it is held.
                                 CallPrivate(F, "Picture1_MouseUp", Box, New MouseEventArgs(MouseButtons.Left, 1, Box.Width \ 2, Box.Height \ 2, 0))
                                 F.Close()
                             End Sub)
        Run(Sub() CallPrivate(MainForm, Menu & "_Click", Nothing, EventArgs.Empty))
        Assert.True(Ink(Chart) > 100)
        Assert.True(Shown)
        Assert.Contains(Shows, Values)
        ' A digit, a point and a digit somewhere in the text shows a numeric value was written.
        Assert.Matches("\d\.\d", Values)
    End Sub

    <Theory>
    <InlineData("mnuViewResults")>
    <InlineData("mnuViewvsChord")>
    Public Sub TabulatedResultsHoldARowPerAngleOrPerPoint(Menu As String)
        Fresh()
        Dim Table As String = Nothing
        Answer("frmResults", Sub(F)
                                 Table = CType(F, frmResults).Text1.Text
                                 F.Close()
                             End Sub)
        Run(Sub() CallPrivate(MainForm, Menu & "_Click", Nothing, EventArgs.Empty))
        ' A row is a line of leading spaces, a signed decimal number, more spaces and another
        ' number; header and blank lines do not match.
        Dim Rows = Table.Split(vbLf).Count(Function(L) Regex.IsMatch(L, "^ +-?\d+\.\d+ +-?\d"))
        ' The results table has one row per angle, e.g. 31 rows when Num_Alpha is 30; the chord
        ' table has one row per surface point on one side, e.g. (101 + 1) \ 2 = 51.
        Assert.Equal(If(Menu = "mnuViewResults", Num_Alpha + 1, (Foil_Data_Count(0) + 1) \ 2), Rows)
    End Sub

    ''' <summary>
    ''' Answer is set before the Rename menu click, so the name is entered and accepted when
    ''' frmRename appears.
    ''' </summary>
    Private Shared Sub Rename(Name As String)
        Answer("frmRename", Sub(F)
                                CType(F, frmRename).New_Name.Text = Name
                                CType(F, frmRename).UpdateCalcs.PerformClick()
                            End Sub)
        Run(Sub() MainForm.mnuRename_Click(Nothing, EventArgs.Empty))
    End Sub

    <Fact>
    Public Sub RenameSelectDeleteTheMiddleSectionAndReset()
        Fresh()
        Rename("A")
        Run(Sub() MainForm.mnuAirfoil_2_Click(Nothing, EventArgs.Empty))
        CreateNaca4()
        Rename("B")
        Run(Sub() MainForm.mnuAirfoil_3_Click(Nothing, EventArgs.Empty))
        CreateNaca4()
        Rename("C")
        Assert.Equal("Airfoil 3 - C", Run(Function() MainForm.mnuAirfoil_3.Text))
        Run(Sub()
                MainForm.mnuAirfoil_2_Click(Nothing, EventArgs.Empty)
                MainForm.mnuDeleteAirfoil_Click(Nothing, EventArgs.Empty)
            End Sub)
        ' Deleting the middle section moves C down into its slot and leaves the third header
        ' empty.
        Assert.Equal(New String() {"A", "C", ""}, Header.Take(3))
        Assert.Equal(2, Num_Airfoil)
        Assert.Equal(0, Foil_Data_Count(2))
        Run(Sub() MainForm.mnuResetAll_Click(Nothing, EventArgs.Empty))
        Assert.Equal(New Integer() {0, 0, 0}, Foil_Data_Count.Take(3))
    End Sub

    ''' <summary>
    ''' File > Exit is SaveDirectoryInformation then End, which would end the test process too, so
    ''' the test takes the first step and then runs the start's Form1_Load again.
    ''' </summary>
    <Fact>
    Public Sub ExitWritesTheFoldersAndTheNextStartReadsThemBack()
        Run(Sub()
                Design_Directory = "Designs"
                Results_Directory = "Results"
                Airfoil_Directory = "Airfoils"
                MainForm.SaveDirectoryInformation()
                ' The globals are blanked so their values afterwards can only have come from
                ' reading the saved file in Form1_Load.
                Design_Directory = ""
                Results_Directory = ""
                Airfoil_Directory = ""
                CallPrivate(MainForm, "Form1_Load", Nothing, EventArgs.Empty)
            End Sub)
        ' Messages raised by Form1_Load are discarded so they do not reach later tests.
        TakeMessages()
        Assert.Equal(New String() {"Designs", "Results", "Airfoils"}, File.ReadAllLines(Path.Combine(Folder, "C:\AeroFoilData\FileNames.txt")))
        Assert.Equal(New String() {"Designs", "Results", "Airfoils"}, {Design_Directory, Results_Directory, Airfoil_Directory})
    End Sub

    ''' <summary>What a print handler draws onto an 8.5 by 11 inch sheet.</summary>
    Private Shared Function Printed(Target As Object) As Integer
        ' At 100 dots per inch an 850 by 1100 pixel sheet is 8.5 by 11 inches; the margin
        ' rectangle leaves one inch on every side.
        Using Sheet As New Bitmap(850, 1100)
            Sheet.SetResolution(100, 100)
            Using G = Graphics.FromImage(Sheet)
                G.Clear(Color.White)
                ' The target is passed as its own sender, as the print handler would receive it
                ' from its form.
                CallPrivate(Target, "PrintDocument_PrintPage", Target, New PrintPageEventArgs(G, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing))
            End Using
            Return Ink(Pixels(Sheet))
        End Using
    End Function

    <Fact>
    Public Sub PrintPagesDrawThePictureOrTheText()
        Fresh()
        ' The pages come from the main form, the alpha chart window and the results table, in that
        ' order, giving three.
        Dim Pages As New List(Of Integer) From {Run(Function() Printed(MainForm))}
        Answer("frmDisplay", Sub(F)
                                 Pages.Add(Printed(F))
                                 F.Close()
                             End Sub)
        Run(Sub() MainForm.mnuGraphVsAlpha_Click(Nothing, EventArgs.Empty))
        Answer("frmResults", Sub(F)
                                 Pages.Add(Printed(F))
                                 F.Close()
                             End Sub)
        Run(Sub() MainForm.mnuViewResults_Click(Nothing, EventArgs.Empty))
        Assert.Equal(3, Pages.Count)
        Assert.All(Pages, Sub(Page) Assert.True(Page > 100))
        Assert.Empty(TakeMessages())
    End Sub

    <Fact>
    Public Sub AboutShowsTheLicenceAndSupportHandsTheAddressOn()
        Start()
        ' Startup messages are cleared so the count below sees only those from the support clicks.
        TakeMessages()
        Dim Shown() As String = Nothing
        Answer("frmAbout", Sub(F)
                               Dim About = CType(F, frmAbout)
                               Shown = {About.lblLicensedUser.Text, About.lblLicenseNumber.Text}
                               About.TechSupportEMail_Click(About.TechSupportEMail, EventArgs.Empty)
                               F.Close()
                           End Sub)
        Run(Sub() MainForm.mnuAbout_Click(Nothing, EventArgs.Empty))
        ' Appending an empty string turns a Nothing licence field into an empty string, so it
        ' compares equal to an empty label.
        Assert.Equal({LicensedUser & "", LicenseNumber & ""}, Shown)
        ' Process.Start finds no browser under Mono, and each click tells the user so.
        Run(Sub() MainForm.mnuTechSupport_Click(Nothing, EventArgs.Empty))
        ' One message comes from the About dialog's support link and one from the Tech Support
        ' menu.
        Assert.Equal(2, TakeMessages().Where(Function(M) M.EndsWith("has occured when the support page was opened.")).Count())
    End Sub

    <Fact>
    Public Sub RegistrationNameAndEmailMakeAPendingLicenceAndAWrongCodeIsRefused()
        Start()
        TakeMessages()
        Dim Pending = Path.Combine(Folder, "C:\AeroFoilData\PendingLicense.txt")
        Dim Licence = Path.Combine(Folder, "C:\AeroFoilData\License.txt")
        Dim Refused As Boolean
        Answer("frmRegister", Sub(F) CType(F, frmRegister).ContinueRegistration.PerformClick())
        Answer("frmRegisterA", Sub(F)
                                   CType(F, frmRegisterA).FullRegistration.PerformClick()
                                   CType(F, frmRegisterA).ContinueRegistration.PerformClick()
                               End Sub)
        Answer("frmRegisterC", Sub(F)
                                   Dim C = CType(F, frmRegisterC)
                                   C.NewLicenseName.Text = "Jonathan Smithers"
                                   C.EMailAddress.Text = ""
                                   C.EMailRegistration.PerformClick()
                                   ' With no e-mail address the form must stay open and no licence
                                   ' may become pending.
                                   Refused = C.Visible And Not LicensePending
                                   C.EMailAddress.Text = "jon@example.com"
                                   C.EMailRegistration.PerformClick()
                                   C.Close()
                               End Sub)
        Run(Sub()
                LicensePending = False
                MainForm.mnuRegister_Click(Nothing, EventArgs.Empty)
            End Sub)
        Assert.True(Refused)
        ' Messages were cleared after startup, so the first one left is the e-mail prompt from the
        ' empty address.
        Assert.Equal("Please enter a valid e-mail address.", TakeMessages().FirstOrDefault())
        Assert.True(LicensePending)
        Assert.Equal("Full", PendingLicenseType)
        Assert.Contains("License Name: Jonathan Smithers", File.ReadAllText(Pending))
        ' Nothing stands for a missing licence file, so the final comparison covers both a missing
        ' and an existing file.
        Dim Before = If(File.Exists(Licence), File.ReadAllText(Licence), Nothing)
        ' The licence is now pending, so Continue on frmRegister leads to frmRegisterD instead of
        ' frmRegisterA.
        Answer("frmRegister", Sub(F) CType(F, frmRegister).ContinueRegistration.PerformClick())
        Answer("frmRegisterD", Sub(F)
                                   CType(F, frmRegisterD).Continue_Renamed.PerformClick()
                                   CType(F, frmRegisterD).ContinueRegistration.PerformClick()
                               End Sub)
        Answer("frmRegisterE", Sub(F)
                                   CType(F, frmRegisterE).RegistrationEntry.Text = "0000-0000"
                                   CType(F, frmRegisterE).ContinueRegistration.PerformClick()
                               End Sub)
        Run(Sub() MainForm.mnuRegister_Click(Nothing, EventArgs.Empty))
        Assert.Contains("The registration number is incorrect", TakeMessages())
        ' The refused code must leave the licence file exactly as it was before.
        Assert.Equal(Before, If(File.Exists(Licence), File.ReadAllText(Licence), Nothing))
        ' The pending state from this registration is cleared so later tests start without it.
        Run(Sub() LicensePending = False)
    End Sub

    <Fact>
    Public Sub PictureHoldsThePlotJustDrawnAndTheBlankAfterDelete()
        Fresh()
        ' A repaint after the draw shows the Cp plot, not the snapshot taken before it.
        Assert.True(Run(Function()
                            MainForm.mnuGraphVelocity_Click(Nothing, EventArgs.Empty)
                            MainForm.mnuGraphPressure_Click(Nothing, EventArgs.Empty)
                            ' The picture box image sampled after the second draw must equal the
                            ' clipboard image, showing both hold the Cp plot.
                            Return Pixels(MainForm.Big_Picture.Image).SequenceEqual(Pixels(Project1.My.MyProject.Computer.Clipboard.GetImage()))
                        End Function))
        Run(Sub() MainForm.mnuDeleteAirfoil_Click(Nothing, EventArgs.Empty))
        ' After the delete, the picture box image has no ink.
        Assert.Equal(0, Ink(Run(Function() Pixels(MainForm.Big_Picture.Image))))
        TakeMessages()
    End Sub
End Class
