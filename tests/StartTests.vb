Option Strict Off

Imports System.Drawing.Drawing2D

''' <summary>
''' Drives the main form through startup, the Register menu, the NACA 6-series dialog and the
''' surface velocity read-out, checking results through the program's shared globals and the forms'
''' controls.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub ProgramStartsShowsForm1AndResetsEverything()
        Start()
        Assert.True(Run(Function() MainForm.Visible))
        Assert.Equal(30, Num_Alpha)
        ' Pi is compared to six decimal places, so any value within that precision of Math.PI
        ' passes.
        Assert.Equal(Math.PI, Pi, 6)
        ' The splash screen closed itself.
        Assert.False(Run(Function() Application.OpenForms.Cast(Of Form).Any(Function(F) TypeOf F Is frmSplashScreen AndAlso F.Visible)))
    End Sub

    ''' <summary>
    ''' Pending decides which step follows frmRegister's Continue: with no pending licence it is
    ''' frmRegisterA, with one pending it is frmRegisterD.
    ''' </summary>
    <Theory>
    <InlineData(False, "frmRegisterA")>
    <InlineData(True, "frmRegisterD")>
    Public Sub RegisterContinueOpensTheNextStep(Pending As Boolean, NextStep As String)
        Dim Shown As String = "", Licence As String = ""
        Start()
        Answer("frmRegister", Sub(F) CType(F, frmRegister).ContinueRegistration.PerformClick())
        Answer(NextStep, Sub(F)
                             Shown = F.GetType().Name
                             ' frmRegisterA shows the current licence.
                             If Not Pending Then Licence = CType(F, frmRegisterA).lblLicensedUser.Text & "/" & CType(F, frmRegisterA).lblLicenseType.Text
                             F.Close()
                         End Sub)
        ' LicensePending is set only around the menu click and put back to False afterwards, so
        ' later tests do not start with a pending licence.
        Run(Sub()
                LicensePending = Pending
                MainForm.mnuRegister_Click(Nothing, EventArgs.Empty)
                LicensePending = False
            End Sub)
        Assert.Equal(NextStep, Shown)
        ' Only the frmRegisterA case reads the licence labels; in the pending case Licence stays
        ' empty and this comparison is skipped.
        If Not Pending Then Assert.Equal(LicensedUser & "/" & LicenseType, Licence)
    End Sub

    <Fact>
    Public Sub Naca67WithA()
        Dim Plain(), WithA() As Double
        Start()
        Answer("frmNACAGenerate6", Sub(F)
                                       Dim Dialog = CType(F, frmNACAGenerate6)
                                       Dialog.NACA67.PerformClick()
                                       ' The 51 Y ordinates at indices 1 to 51 of the current
                                       ' airfoil are captured after the 67 series button, giving
                                       ' the shape without the A option.
                                       Plain = Enumerable.Range(1, 51).Select(Function(I) Air_Foil_Data_Y(I, Airfoil)).ToArray()
                                       Dialog.NACA67A.Checked = True
                                       ' Setting Checked is followed by calling the private
                                       ' handler directly, so the shape read next is the one
                                       ' regenerated with the A option.
                                       CallPrivate(Dialog, "NACA67A_Checked", Dialog.NACA67A, EventArgs.Empty)
                                       WithA = Enumerable.Range(1, 51).Select(Function(I) Air_Foil_Data_Y(I, Airfoil)).ToArray()
                                       Dialog.NACA67A.Checked = False
                                       ' Unchecking before Cancel puts the checkbox back as it
                                       ' started.
                                       Dialog.Cancel.PerformClick()
                                   End Sub)
        Run(Sub() MainForm.mnuNACAGenerate6_Click(Nothing, EventArgs.Empty))
        Assert.Equal(51, WithA.Length)
        Assert.NotEqual(Plain, WithA)
        ' The A shape must keep real thickness: its largest ordinate must exceed 5% of the chord,
        ' e.g. 0.05 for a chord of 1.
        Assert.True(WithA.Max() > 0.05 * Chord(Airfoil))
    End Sub

    <Fact>
    Public Sub SurfaceVelocityReadOutDrawsAtTheMouse()
        Start()
        Fresh()
        Dim Marked As Integer = Run(Function()
                                        MainForm.mnuGraphVelocity_Click(Nothing, EventArgs.Empty)
                                        Dim Box = MainForm.Big_Picture
                                        ' The column is 0.6 of the box width, e.g. 300 for a 500
                                        ' pixel box; the Double is narrowed to Integer because
                                        ' Option Strict is Off.
                                        Dim X As Integer = Box.Width * 0.6
                                        ' The read-out is drawn at MouseX, so the private field is
                                        ' set to the column sampled below.
                                        SetPrivate(MainForm, "MouseX", X)
                                        Using Picture As New Bitmap(Box.Width, Box.Height)
                                            Using G = Graphics.FromImage(Picture)
                                                G.Clear(Color.White)
                                                ' The buffer is allocated over the bitmap's
                                                ' Graphics, so Render copies what the display method
                                                ' drew into Picture.
                                                Using Buffer = BufferedGraphicsManager.Current.Allocate(G, New Rectangle(0, 0, Box.Width, Box.Height))
                                                    Buffer.Graphics.Clear(Color.White)
                                                    CallPrivate(MainForm, "SurfaceVelocityResultsDisplay", Buffer)
                                                    Buffer.Render(G)
                                                End Using
                                            End Using
                                            ' Blue markers on the column of the mouse's x.
                                            Return Enumerable.Range(0, Box.Height).Count(Function(Y) Picture.GetPixel(X, Y).B > 200 And Picture.GetPixel(X, Y).R < 50)
                                        End Using
                                    End Function)
        ' At least two strongly blue pixels must appear in that column for the read-out to count
        ' as drawn at the mouse.
        Assert.True(Marked >= 2)
    End Sub
End Class
