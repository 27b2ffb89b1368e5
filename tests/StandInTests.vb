Option Strict Off

Imports System.Drawing.Printing
Imports System.Threading

''' <summary>
''' Exercises licence start-up, picture saving and printing, and the help menu against the running
''' program. The licence tests read and rewrite the licence file that LicenseFile names.
''' </summary>
Public Class StandInTests
    Private Shared ReadOnly Property LicenseFile As String
        Get
            ' Path.Combine puts the name under Folder, the temporary folder Start made current,
            ' unless Current_Directory makes the name rooted.
            Return Path.Combine(Folder, Current_Directory & "License.txt")
        End Get
    End Property

    <Fact>
    Public Sub MissingLicenceFileIsWrittenAndTheNextStartIsTheUnregisteredCopy()
        Start()
        Run(Sub()
                ' The file is deleted first, so GetLicense takes its not-found path and writes a
                ' new file, which the lines below read.
                Kill(LicenseFile)
                CallPrivate(MainForm, "GetLicense")
            End Sub)
        Assert.True(Expired_Flag)
        Assert.StartsWith("The file which contains license information was not found", LicenseMessage)
        ' The fourth line's second dash-separated field must equal the hex of SoundsLike applied
        ' to the first 8 characters of the machine id, upper-cased.
        Dim Serial As String = File.ReadAllLines(LicenseFile)(3).Split("-"c)(1)
        Dim Volume As String = File.ReadAllText("/etc/machine-id").Substring(0, 8).ToUpper()
        Assert.Equal(Hex(Run(Function() MainForm.SoundsLike(Volume))), Serial)

        ' The next start reads that file.
        Run(Sub()
                ' A second GetLicense reads the file just written, then the flags are set. This
                ' must give an unregistered copy that expires 14 days from today, with File Open
                ' enabled.
                CallPrivate(MainForm, "GetLicense")
                MainForm.SetRegistrationFlags()
            End Sub)
        Assert.Equal("Unregistered", LicenseType)
        Assert.False(Expired_Flag)
        Assert.Contains(Format(Today.AddDays(14), "D"), LicenseMessage)
        Assert.True(Run(Function() MainForm.mnuFileOpen.Enabled))
    End Sub

    <Fact>
    Public Sub WrongRegistrationCodeIsRefused()
        Start()
        Run(Sub()
                ' Writes a licence file first if none exists, so the fifth line can be replaced by
                ' a code of the expected shape.
                If Not File.Exists(LicenseFile) Then CallPrivate(MainForm, "GetLicense")
                Dim Lines() As String = File.ReadAllLines(LicenseFile)
                Lines(4) = "Registration: 1A2-3B4-5C6"
                File.WriteAllLines(LicenseFile, Lines)
                CallPrivate(MainForm, "GetLicense")
            End Sub)
        Assert.StartsWith("The registration code is incorrect", LicenseMessage)
        Assert.True(Expired_Flag)
        Assert.False(RegisteredFlag Or LimitedRegistrationFlag Or StudentRegistrationFlag Or FullRegistrationFlag)
    End Sub

    ''' <summary>
    ''' After a redraw, the picture that Save Image and Print take from the clipboard is the one
    ''' drawn, and the page handler gets it (with none it fails on DrawImage).
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub SaveImageAndPrintGetThePictureDrawn(OnDisplayForm As Boolean)
        Dim Picture As Bitmap = Nothing
        Dim Failure As Exception = Nothing
        ' The clipboard image and any exception from the page handler are kept in locals. Take
        ' runs on the program's thread, so the asserts run afterwards on the test's own thread.
        Dim Take = Sub(F As Form)
                       Picture = Project1.My.MyProject.Computer.Clipboard.GetImage()
                       Try
                           Using Page As New Bitmap(1100, 850), G = Graphics.FromImage(Page)
                               CallPrivate(F, "PrintDocument_PrintPage", Nothing, New PrintPageEventArgs(G, New Rectangle(100, 100, 900, 650), New Rectangle(0, 0, 1100, 850), Nothing))
                           End Using
                       Catch Ex As Exception
                           Failure = Ex
                       End Try
                   End Sub
        Start()
        CreateNaca4()
        If OnDisplayForm Then
            Answer("frmDisplay", Sub(F)
                                     Dim Plot = CType(F, frmDisplay)
                                     ' Checked only for the one Redraw, so that redraw places the
                                     ' picture on the clipboard before Take reads it.
                                     Plot.mnuSaveImage.Checked = True
                                     CallPrivate(Plot, "Redraw")
                                     Plot.mnuSaveImage.Checked = False
                                     Take(Plot)
                                     Plot.Close()
                                 End Sub)
            Run(Sub() MainForm.mnuGraphVsAlpha_Click(Nothing, EventArgs.Empty))
        Else
            Run(Sub()
                    MainForm.Display()
                    Take(MainForm)
                End Sub)
        End If
        Assert.Null(Failure)
        Dim Drawn As Integer = 0
        For X As Integer = 0 To Picture.Width - 1
            For Y As Integer = 0 To Picture.Height - 1
                ' Counts pixels with brightness under 0.3 over the whole clipboard picture. More
                ' than 500 shows a drawn plot rather than a blank image.
                If Picture.GetPixel(X, Y).GetBrightness() < 0.3 Then Drawn += 1
            Next
        Next
        Assert.True(Drawn > 500, "dark pixels: " & Drawn)
    End Sub

    <Fact>
    Public Sub CurrentViewHelpOpensItsPage()
        Start()
        Dim Opener As String = Path.Combine(Folder, "opener")
        Dim Opened As String = Path.Combine(Opener, "opened.txt")
        Directory.CreateDirectory(Opener)
        ' A script named xdg-open that writes its first argument to opened.txt is placed first on
        ' PATH. The help call therefore records the page it opens instead of launching a browser.
        File.WriteAllText(Path.Combine(Opener, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Opened & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(Opener, "xdg-open") & """").WaitForExit()
        ' Changes PATH for this process, and so for the processes it starts afterwards.
        Environment.SetEnvironmentVariable("PATH", Opener & ":" & Environment.GetEnvironmentVariable("PATH"))
        CreateNaca4()
        Run(Sub()
                MainForm.mnuGraphVelocity_Click(Nothing, EventArgs.Empty)
                MainForm.mnuDisplayHelp_Click(Nothing, EventArgs.Empty)
            End Sub)
        Dim Until As Date = Now.AddSeconds(10)
        ' Polls for up to 10 seconds, because the script runs in its own process after the click
        ' returns.
        Do Until File.Exists(Opened) Or Now > Until
            Thread.Sleep(100)
        Loop
        Dim Page As String = File.ReadAllText(Opened).Trim()
        ' The velocity graph was the current view, so the page must be its surface velocity help,
        ' and the file must exist on disk.
        Assert.EndsWith("/AeroFoilData/Help/HelpSurfaceVelocity.htm", Page)
        Assert.True(File.Exists(Page))
    End Sub
End Class
