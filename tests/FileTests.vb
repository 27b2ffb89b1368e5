Option Strict Off

''' <summary>
''' Every test writes into a new folder of its own, answers the file dialog before the menu opens
''' it, and ends by checking the folder the program keeps for the next save or open.
''' </summary>
Public Class FileTests
    ''' <summary>The next file dialog gets this name typed in and its Open or Save button clicked.</summary>
    Private Shared Sub AnswerFile(Name As String)
        Answer("DialogForm", Sub(F)
                                 CType(FileDialogPart(F, "fileNameComboBox"), ComboBox).Text = Name
                                 ClickFileDialog(F, "openSaveButton")
                             End Sub)
    End Sub

    ''' <summary>OK on frmInput once its load has read the file (no file dialog or message box open).</summary>
    Private Shared Sub AnswerInput(F As Form)
        ' If a file dialog or message box is still visible, this handler queues itself again for
        ' the next frmInput and leaves the form as it is.
        If Application.OpenForms.Cast(Of Form).Any(Function(O) O.Visible And (O.GetType().Name = "DialogForm" Or O.GetType().Name = "MessageBoxForm")) Then
            Answer("frmInput", AddressOf AnswerInput)
            Return
        End If
        Dim Input = CType(F, frmInput)
        ' The .xyz and .dxf files carry no name line, so a blank name is filled in; the .dat file
        ' brings "Ellipse" in its first line.
        If Input.Airfoil_Name.Text = "" Then Input.Airfoil_Name.Text = "Ellipse"
        Input.UpdateCalcs.PerformClick()
    End Sub

    Private Shared Function NewFolder() As String
        Start()
        ' A new GUID in "N" form, 32 hex digits, names the folder, so no test reads another test's
        ' files.
        NewFolder = Path.Combine(Folder, Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(NewFolder)
    End Function

    Private Shared Function Number(Text As String) As Double
        ' The invariant culture reads "0.5" the same whatever the machine's decimal separator.
        Return Double.Parse(Text, Globalization.CultureInfo.InvariantCulture)
    End Function

    <Theory>
    <InlineData("mnuFileOpen_Click", "e.dat", 41)>
    <InlineData("mnuFileOpenXYZ_Click", "e.xyz", 41)>
    <InlineData("mnuFileOpenDXF_Click", "e.dxf", 41)>
    <InlineData("mnuFileOpenDXF_Click", "e.dxf", 201)>
    Public Sub OpenAndImportLoadThePointsAndKeepTheFolder(Menu As String, FileName As String, Count As Integer)
        Dim Dir = NewFolder(), Name = Path.Combine(Dir, FileName)
        Fresh()
        ' An ellipse 6 % thick, from the trailing edge along the lower side and back. A polyline of
        ' up to 250 vertices is read whole.
        Dim X = Enumerable.Range(0, Count).Select(Function(I) (0.5 + 0.5 * Math.Cos(I * 2 * Math.PI / (Count - 1))).ToString("0.000000", Globalization.CultureInfo.InvariantCulture)).ToList()
        Dim Y = Enumerable.Range(0, Count).Select(Function(I) (-0.06 * Math.Sin(I * 2 * Math.PI / (Count - 1))).ToString("0.000000", Globalization.CultureInfo.InvariantCulture)).ToList()
        Dim Lines = Enumerable.Range(0, Count).Select(Function(I) X(I) & " " & Y(I))
        If FileName = "e.dat" Then Lines = {"Ellipse"}.Concat(Lines)
        If FileName = "e.xyz" Then Lines = Lines.Select(Function(L) L & " 0")
        ' A DXF POLYLINE whose VERTEX entries carry X, Y and Z under group codes 10, 20 and 30,
        ' closed by SEQEND, ENDSEC and EOF.
        If FileName = "e.dxf" Then Lines = {"0", "SECTION", "2", "ENTITIES", "0", "POLYLINE", "8", "0", "6", "CONTINUOUS", "66", "1"}.Concat(Enumerable.Range(0, Count).SelectMany(Function(I) {"0", "VERTEX", "8", "0", "10", X(I), "20", Y(I), "30", "0"})).Concat({"0", "SEQEND", "0", "ENDSEC", "0", "EOF"})
        File.WriteAllLines(Name, Lines)
        AnswerFile(Name)
        Answer("frmInput", AddressOf AnswerInput)
        Run(Sub() CallPrivate(MainForm, Menu, Nothing, EventArgs.Empty))
        TakeMessages()
        Assert.Equal(Count, Foil_Data_Count(Airfoil))
        ' The highest Y, three-quarters of the way round, must be 0.06 of the chord.
        Assert.Equal(0.06, Enumerable.Range(1, Count).Max(Function(I) Air_Foil_Data_Y(I, Airfoil)) / Chord(Airfoil), 4)
        Assert.Equal(Dir & "/", Airfoil_Directory)
    End Sub

    <Theory>
    <InlineData("mnuAirfoilSaveTopFirst_Click")>
    <InlineData("mnuAirfoilSaveBottomFirst_Click")>
    <InlineData("mnuAirfoilSaveMixed_Click")>
    Public Sub SaveAirfoilWritesThePointsInItsOrder(Menu As String)
        Dim Dir = NewFolder(), Name = Path.Combine(Dir, "a.dat")
        Fresh()
        AnswerFile(Name)
        Run(Sub() CallPrivate(MainForm, Menu, Nothing, EventArgs.Empty))
        Dim N = Foil_Data_Count(Airfoil), C = Chord(Airfoil)
        ' The leading edge, where x stops falling.
        Dim J = Enumerable.Range(1, N).First(Function(I) Air_Foil_Data_X(I + 1, Airfoil) >= Air_Foil_Data_X(I, Airfoil))
        Dim Order = Enumerable.Range(1, N).Reverse()
        If Menu.Contains("Bottom") Then Order = Enumerable.Range(1, N)
        ' Mixed writes from the leading edge to the last point, then from the leading edge back to
        ' point 1, so the leading edge appears twice and N + 1 points are written.
        If Menu.Contains("Mixed") Then Order = Enumerable.Range(J, N - J + 1).Concat(Enumerable.Range(1, J).Reverse())
        Dim Lines = File.ReadAllLines(Name)
        Assert.Equal(Header(Airfoil), Lines(0))
        ' The second line of the Mixed format holds the two counts, N - J + 1 and J.
        If Menu.Contains("Mixed") Then Assert.Equal({N - J + 1, J}, Lines(1).Split({" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries).Select(Function(S) CInt(S)))
        ' Only lines with a decimal point are taken as points, which drops the name line and the
        ' line of counts.
        Dim Points = Lines.Where(Function(L) L.Contains(".")).Select(Function(L) L.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Number).ToArray()).ToList()
        Assert.Equal(Order.Count(), Points.Count)
        For K = 0 To Points.Count - 1
            Assert.Equal(Air_Foil_Data_X(Order(K), Airfoil) / C + 0.5, Points(K)(0), 5)
            Assert.Equal(Air_Foil_Data_Y(Order(K), Airfoil) / C, Points(K)(1), 5)
        Next
        Assert.Equal(Dir & "/", Airfoil_Directory)
    End Sub

    <Theory>
    <InlineData("ContinuousPolyLineFormat", "VERTEX", 0)>
    <InlineData("AcDb2dPolyLineFormat", "AcDb2dVertex", 0)>
    <InlineData("LineFormat", "AcDbLine", 1)>
    Public Sub DxfExportWritesOneEntityPerPoint(Format As String, Entity As String, Fewer As Integer)
        Dim Dir = NewFolder(), Name = Path.Combine(Dir, "a.dxf")
        Fresh()
        AnswerFile(Name)
        Answer("frmDXFSave", Sub(F)
                                 CType(CallByName(F, Format, CallType.Get), RadioButton).Checked = True
                                 CType(F, frmDXFSave).AirfoilSaveDXF.PerformClick()
                                 F.Close()
                             End Sub)
        Run(Sub() MainForm.mnuAirfoilSaveDXF_Click(Nothing, EventArgs.Empty))
        Dim Lines = File.ReadAllLines(Name)
        ' Fewer is 1 for LineFormat, which writes one line between each pair of neighbouring
        ' points, N - 1 in all.
        Assert.Equal(Foil_Data_Count(Airfoil) - Fewer, Lines.Count(Function(L) L = Entity))
        ' The first point, at the chord length 1 and offset 0 the dialog starts with.
        Dim X = Number(Lines(Array.IndexOf(Lines, " 10", Array.IndexOf(Lines, Entity)) + 1))
        Assert.Equal(Air_Foil_Data_X(1, Airfoil) / Chord(Airfoil) + 0.5, X, 5)
        ' The file must end with ENDSEC, the group code "  0" and EOF.
        Assert.Equal({"ENDSEC", "  0", "EOF"}, Lines.Skip(Lines.Length - 3))
        Assert.Equal(Dir & "/", Airfoil_Directory)
    End Sub

    <Theory>
    <InlineData("mnuFileSaveCoefficientsText_Click", "r.txt")>
    <InlineData("mnuFileSaveCoefficientsCSV_Click", "r.csv")>
    <InlineData("mnuFileSaveSurfaceText_Click", "s.txt")>
    <InlineData("mnuFileSaveSurfaceCSV_Click", "s.csv")>
    Public Sub SaveResultsWritesTheTable(Menu As String, FileName As String)
        Dim Dir = NewFolder(), Name = Path.Combine(Dir, FileName)
        Fresh()
        AnswerFile(Name)
        Run(Sub() CallPrivate(MainForm, Menu, Nothing, EventArgs.Empty))
        ' A row per angle (alpha, lift) or per point (x/c, y/c): the lines that start with two numbers.
        Dim Expected = If(Menu.Contains("Coefficients"),
            Enumerable.Range(0, Num_Alpha + 1).Select(Function(I) {Alpha(I, Airfoil) / Degree, Lift_Coef(I, Airfoil)}),
            Enumerable.Range(1, Foil_Data_Count(Airfoil)).Select(Function(I) {Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil) + 0.5, Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)})).ToList()
        ' Splitting on both spaces and commas reads the text and CSV files alike; only lines whose
        ' first two fields are numbers count, which drops the headings.
        Dim Rows = File.ReadAllLines(Name).Select(Function(L) L.Split({" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)).Where(Function(F) F.Length > 1 AndAlso IsNumeric(F(0)) AndAlso IsNumeric(F(1))).ToList()
        Assert.Equal(Expected.Count, Rows.Count)
        For K = 0 To Rows.Count - 1
            Assert.InRange(Number(Rows(K)(0)) - Expected(K)(0), -0.001, 0.001)
            Assert.InRange(Number(Rows(K)(1)) - Expected(K)(1), -0.001, 0.001)
        Next
        Assert.Equal(Dir & "/", Results_Directory)
    End Sub

    <Fact>
    Public Sub SaveImageWritesThePicture()
        Dim Dir = NewFolder(), Name = Path.Combine(Dir, "p.jpg")
        Fresh()
        AnswerFile(Name)
        Run(Sub() MainForm.mnuSaveImage_Click(Nothing, EventArgs.Empty))
        ' The first save clears the clipboard; a second save still writes the picture.
        AnswerFile(Name & "2.jpg")
        Run(Sub() MainForm.mnuSaveImage_Click(Nothing, EventArgs.Empty))
        For Each Saved In {Name, Name & "2.jpg"}
            ' Using releases the file once its width has been read.
            Using Picture = Image.FromFile(Saved)
                Assert.True(Picture.Width > 100)
            End Using
        Next
        Assert.Equal(Dir & "/", Results_Directory)
    End Sub

    <Fact>
    Public Sub DisplaySaveImageWritesThePicture()
        Dim Dir = NewFolder(), Name = Path.Combine(Dir, "d.jpg")
        Fresh()
        Answer("frmDisplay", Sub(F)
                                 ' The file dialog's answer is set only once frmDisplay is open,
                                 ' so it goes to the display's own save.
                                 AnswerFile(Name)
                                 CType(F, frmDisplay).mnuSaveImage_Click(Nothing, EventArgs.Empty)
                                 F.Close()
                             End Sub)
        Run(Sub() MainForm.mnuGraphVsAlpha_Click(Nothing, EventArgs.Empty))
        Using Picture = Image.FromFile(Name)
            Assert.True(Picture.Width > 100)
        End Using
        Assert.Equal(Dir & "/", Results_Directory)
    End Sub

    <Fact>
    Public Sub InverseDesignSavedThenOpenedIsTheSame()
        Dim Dir = NewFolder(), Name = Path.Combine(Dir, "d.apm")
        ' Eight single values, then Slope and Theta_Slope for stations 1 to 12: 32 numbers in all.
        Dim Design = Function() New Double() {End_V(Airfoil), End_Slope_Top(Airfoil), Top_Pressure_Recovery(Airfoil), Top_Pressure_Recovery_Slope(Airfoil), End_Slope_Bottom(Airfoil), Bottom_Pressure_Recovery(Airfoil), Bottom_Pressure_Recovery_Slope(Airfoil), Alpha_Zero(Airfoil)}.Concat(Enumerable.Range(1, 12).SelectMany(Function(I) {Slope(I, Airfoil), Theta_Slope(I, Airfoil)})).ToArray()
        Dim Saved(), Opened() As Double, Named As String = ""
        Answer("frmCreate", Sub(F)
                                Dim Create = CType(F, frmCreate)
                                Create.Airfoil_Name.Text = "Design A"
                                Saved = Design()
                                AnswerFile(Name)
                                Create.mnuFileSave_Click(Nothing, EventArgs.Empty)
                                ' After the save these values and the name are changed, so the
                                ' open must bring every one back from the file.
                                Slope(3, Airfoil) = 0 : End_V(Airfoil) = 0 : Create.Airfoil_Name.Text = "Other"
                                AnswerFile(Name)
                                Create.mnuFileOpen_Click(Nothing, EventArgs.Empty)
                                Opened = Design()
                                Named = Create.Airfoil_Name.Text
                                Create.Cancel.PerformClick()
                            End Sub)
        Run(Sub() MainForm.mnuCreate_Click(Nothing, EventArgs.Empty))
        Assert.Equal("Design A", Named)
        For I = 0 To Saved.Length - 1
            Assert.Equal(Saved(I), Opened(I), 5)
        Next
        Assert.Equal(Dir & "/", Design_Directory)
    End Sub
End Class
