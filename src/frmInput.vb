' Lets the user load or edit one airfoil outline as normalized x, y pairs in a grid, then writes
' it back to the selected slot or restores the slot. Load converts the slot's stored coordinates
' to chord fractions in X_Data and Y_Data, which the grid handlers edit and redraw;
' UpdateCalcs_Click scales them back, while Cancel_Click restores the snapshot taken at load. The
' x, y, z and DXF imports fill X_Temp, Y_Temp and Z_Temp, which VerifyAirfoilFormat rotates and
' scales into X_Data and Y_Data. The DXF readers share file number 1 and the CodeString and
' ValueString fields, each resuming where the previous one stopped, so their call order matters.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing

Partial Friend Class frmInput
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Scratch copy used by the .dat import to reverse or keep the point order. Only rows 1 and 2
    ''' are used, indexed from 0, and the 251 columns cover the 250-point maximum.
    ''' </summary>
    Dim TempGridData(3, 251) As Double
    ''' <summary>
    ''' Snapshot of the slot's point count and header, taken in frmInput_Load. Cancel_Click and a
    ''' cancelled open dialog restore both, and UpdateCalcs_Click restores the count when every
    ''' point was deleted.
    ''' </summary>
    Dim Foil_Data_Count_Save As Integer
    Dim Header_Save As String
    ''' <summary>
    ''' Snapshot of the slot's stored, chord-scaled coordinates, 1-based. It is filled only when the
    ''' slot had points, which is also the only case in which the restore loops read it.
    ''' </summary>
    Dim Air_Foil_Data_X_Save(251) As Double
    Dim Air_Foil_Data_Y_Save(251) As Double
    Dim ButtonState As MsgBoxStyle
    Dim currentContext As BufferedGraphicsContext
    Dim displayBuffer As BufferedGraphics
    ''' <summary>
    ''' Last group code and value read from a DXF file. ReadCodeLine writes them by reference, and
    ''' the readers test the values left behind by earlier calls, such as the marker that
    ''' DXF_File_Read uses to choose a reader.
    ''' </summary>
    Dim CodeString As String
    Dim ValueString As String
    ''' <summary>
    ''' Raw 1-based coordinates from the x, y, z and DXF imports, up to index 250.
    ''' VerifyAirfoilFormat reads them and overwrites them with its normalized, rotated values.
    ''' </summary>
    Dim X_Temp(250), Y_Temp(250), Z_Temp(250) As Double
    Dim EditBuffer As String

    ''' <summary>
    ''' Number of VERTEX entries Preliminary_Read counted in the first polyline; ReadPolyLineEntity
    ''' derives its sampling stride from it.
    ''' </summary>
    Dim VertexCount As Integer
    ''' <summary>
    ''' Set by ReadCodeLine when a read fails at end of file. Nothing in that method clears it, so
    ''' callers must reset it.
    ''' </summary>
    Dim EndFileError As Boolean

    Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        ' Puts the bitmap on the clipboard back into the main picture box before the help page
        ' opens; the full redraw method leaves that bitmap there.
        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
        Dim Process As Integer
        Dim Operation As String
        Dim FileName As String
        Dim Parameters As String
        Dim Directory As String
        ' The help page follows whichever import mode is checked on Form1's File menu, with the
        ' .dat page as the fallback. It opens through ShellExecute from the Help folder under
        ' Current_Directory, with show command 1 for a normal window.
        If Form1.mnuFileOpenDXF.Checked = True Then
            Process = 0
            Operation = Nothing
            FileName = "HelpImportdxf.htm"
            Parameters = Nothing
            Directory = Current_Directory & "Help\"
            ShellExecute(Process, Operation, FileName, Parameters, Directory, 1)
        ElseIf Form1.mnuFileOpenXYZ.Checked = True Then
            Process = 0
            Operation = Nothing
            FileName = "HelpImportxyz.htm"
            Parameters = Nothing
            Directory = Current_Directory & "Help\"
            ShellExecute(Process, Operation, FileName, Parameters, Directory, 1)
        Else
            Process = 0
            Operation = Nothing
            FileName = "HelpDataFiles.htm"
            Parameters = Nothing
            Directory = Current_Directory & "Help\"
            ShellExecute(Process, Operation, FileName, Parameters, Directory, 1)
        End If
    End Sub

    Private Sub frmInput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        ' Opens 20 pixels right of and below Form1's corner.
        Me.Top = Form1.Top + 20
        Me.Left = Form1.Left + 20

        'Ini grid box for fixed length and width'
        DataGridView1.RowCount = 250

        ' An empty slot is saved too, so Cancel leaves it empty.
        Header_Save = Header(Airfoil)
        Foil_Data_Count_Save = Foil_Data_Count(Airfoil)

        ' An empty slot gets 250 blank rows for typing. Otherwise the grid is cut to exactly the
        ' stored point count.
        If Foil_Data_Count(Airfoil) = 0 Then
            For I = 1 To 250
                DataGridView1.Item(0, I - 1).Value = ""
                DataGridView1.Item(1, I - 1).Value = ""
            Next I
        Else
            If Form1.mnuEditCoordinateData.Checked Then Airfoil_Name.Text = Header(Airfoil)
            For I = 1 To Foil_Data_Count(Airfoil)
                ' Kept so that Cancel_Click and a cancelled open dialog can put the stored
                ' coordinates back untouched.
                Air_Foil_Data_X_Save(I) = Air_Foil_Data_X(I, Airfoil)
                Air_Foil_Data_Y_Save(I) = Air_Foil_Data_Y(I, Airfoil)
            Next I

            DataGridView1.RowCount = Foil_Data_Count(Airfoil)
            For I = 1 To Foil_Data_Count(Airfoil)

                ' Stored coordinates are measured from mid-chord in absolute units; this maps them
                ' to chord fractions with the leading edge near 0. With a chord of 200, x = -100
                ' gives 0.0, x = 100 gives 1.0, and y = 12 gives 0.06. UpdateCalcs_Click applies
                ' the inverse.
                X_Data(I) = 0.5 + (Air_Foil_Data_X(I, Airfoil) / Chord(Airfoil))
                Y_Data(I) = Air_Foil_Data_Y(I, Airfoil) / Chord(Airfoil)
                DataGridView1.Item(0, I - 1).Value = FormatNumber(X_Data(I), 6)
                DataGridView1.Item(1, I - 1).Value = FormatNumber(Y_Data(I), 6)

            Next I

        End If
        ' Setting CurrentCell can raise CellEnter, whose handler also redraws and marks the
        ' selected point.
        ResetFocus_DataGridView_Control()

        ' Editing shows the stored outline. Any other entry to the form goes straight to the open
        ' dialog, whose cancel path restores the snapshot and closes the form.
        If Form1.mnuEditCoordinateData.Checked Then
            'Draw the current and existing data in this form
            DrawTheAirfoil_DataGridView_Control()
        Else
            mnuFileOpen_Click(mnuFileOpen, New System.EventArgs())
        End If

    End Sub

	Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        ' Runtime errors and the No answers below all land in Err_mnuFileOpen_Click, which closes
        ' file 1 and empties the grid and the count.
        On Error GoTo Err_mnuFileOpen_Click
        Dim EnteredText As String
        Dim I, J, K As Integer
        Dim Temp_Y, Temp_X, Temp_Data(2) As Double
        Dim DecimalFlag As Boolean
        Dim Y_Max, Y_Min As Double
        Dim X_Max, X_Min As Double
        Dim ContinueFlag As Boolean
        Dim Number_of_Lines, Upper_Length, Lower_Length As Integer

        ' ErrorFlag is shared with the readers. ReadOneLine_DataGridView_Control and
        ' VerifyAirfoilFormat only ever set it, so it starts false for each open.
        ErrorFlag = False
        CommonDialog1Open.ShowReadOnly = False
        CommonDialog1Open.InitialDirectory = Airfoil_Directory

        ' The filter list follows the import mode checked on Form1, matching the help page choice
        ' in mnuHelp_Click.
        If Form1.mnuFileOpenDXF.Checked = True Then
            CommonDialog1Open.Filter = "Drawing Files(*.dxf) |*.dxf|All Files (*.*)|*.*"
        ElseIf Form1.mnuFileOpenXYZ.Checked = True Then
            CommonDialog1Open.Filter = "All Files (*.*)|*.*"
        Else
            CommonDialog1Open.Filter = "(*.dat) |*.dat| (*.cor) |*.cor|All Files (*.*)|*.*"
        End If
        CommonDialog1Open.FilterIndex = 1
        CommonDialog1Open.RestoreDirectory = False

        If CommonDialog1Open.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then

            Air_Foil_File_1.Text = CommonDialog1Open.FileName
            ' Every reader below opens Data_File for the slot, so it is set before any of them
            ' runs.
            Data_File(Airfoil) = Air_Foil_File_1.Text

            ' Update Data Directory Path
            EnteredText = Air_Foil_File_1.Text
            ' Walks back to the last backslash or "/", so Airfoil_Directory keeps the trailing
            ' separator: "C:\a\b.dat" gives "C:\a\".
            I = Len(EnteredText)
            Do While Asc(Mid(EnteredText, I, 1)) <> Asc("\") And Asc(Mid(EnteredText, I, 1)) <> Asc("/")
                I = I - 1
            Loop
            Airfoil_Directory = Mid(EnteredText, 1, I)

            Form1.SaveDirectoryInformation()

            If Form1.mnuFileOpenDXF.Checked = True Then
                If CommonDialog1Open.FileName <> "" Then
                    Airfoil_Name.Text = ""
                    ResetFocus_DataGridView_Control()
                    ' Preliminary_Read scans the whole file once for a supported entity and counts
                    ' polyline vertices. DXF_File_Read then rereads it from the start, so the
                    ' vertex count must be ready first.
                    Preliminary_Read()
                    If ErrorFlag Or EndFileError Then
                        ErrorFlag = False
                        EndFileError = False
                        Exit Sub
                    End If
                    DXF_File_Read()
                    ' DXF_File_Read draws the chosen outline, which leaves its bitmap on the
                    ' clipboard. Setting it as the picture box image keeps it shown after
                    ' repaints.
                    Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
                Else
                    If Foil_Data_Count(Airfoil) <> 0 Then
                        DrawTheAirfoil_DataGridView_Control()
                        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
                    End If
                End If

            ElseIf Form1.mnuFileOpenXYZ.Checked = True Then
                Dim X(2) As Double

                ErrorFlag = False
                If Data_File(Airfoil) <> "" Then
                    FileOpen(1, Data_File(Airfoil), OpenMode.Input)
                    J = 1
                    ReadOneLine_DataGridView_Control(3, ErrorFlag, X)
                    If ErrorFlag Then
                        MsgBox("There is non-numeric data in line 1 of the data file." & vbCrLf & "If is the airfoil name, it must be entered manually." &
                                vbCrLf & vbCrLf & "This option that you have selected is intended to be used " &
                                vbCrLf & "to import data in an x, y, z coordinate system.  Please " &
                                vbCrLf & "refer to the Help files for additional information on the " &
                                vbCrLf & "file data types.")

                        ErrorFlag = False
                    Else
                        ' Two values above 2 with a zero z look like the point-count line of the
                        ' mixed .dat layout, which the .dat branch below detects the same way, so
                        ' the user may stop. No goes to the error handler, which clears
                        ' everything.
                        If X(0) > 2 And X(1) > 2 And X(2) = 0 Then
                            If MsgBox("The data may not be in x, y, z coordinate" & vbCrLf & "form.  Do you want to continue?" &
                                vbCrLf & vbCrLf & "This option that you have selected is intended to be used " &
                                vbCrLf & "to import data in an x, y, z coordinate system.  Please " &
                                vbCrLf & "refer to the Help files for additional information on the " &
                                vbCrLf & "file data types.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Err_mnuFileOpen_Click
                            ContinueFlag = True
                        End If
                        X_Temp(J) = X(0)
                        Y_Temp(J) = X(1)
                        Z_Temp(J) = X(2)
                        J = J + 1
                    End If
                    ReadOneLine_DataGridView_Control(3, ErrorFlag, X)
                    If ErrorFlag Then
                        If MsgBox("There is non-numeric data in line 2 of the data file." & vbCrLf & "It has been ignored but the original data file should be" &
                                vbCrLf & "checked for errors.  Do you want to continue?" &
                                vbCrLf & vbCrLf & "This option that you have selected is intended to be used " &
                                vbCrLf & "to import data in an x, y, z coordinate system.  Please " &
                                vbCrLf & "refer to the Help files for additional information on the " &
                                vbCrLf & "file data types.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Err_mnuFileOpen_Click
                        ErrorFlag = False
                    Else
                        If X(0) > 2 And X(1) > 2 And X(2) = 0 Then
                            If MsgBox("The data may not be in x, y, z coordinate" & vbCrLf & "form.  Do you want to continue?" &
                                vbCrLf & vbCrLf & "This option that you have selected is intended to be used " &
                                vbCrLf & "to import data in an x, y, z coordinate system.  Please " &
                                vbCrLf & "refer to the Help files for additional information on the " &
                                vbCrLf & "file data types.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Err_mnuFileOpen_Click
                            ContinueFlag = True
                        End If
                        X_Temp(J) = X(0)
                        Y_Temp(J) = X(1)
                        Z_Temp(J) = X(2)
                        J = J + 1
                    End If
                    ' Every remaining line is read without the layout check. X_Temp ends at index
                    ' 250, so a 251st stored point raises an error that the handler turns into a
                    ' cleared grid.
                    While Not EOF(1)
                        ReadOneLine_DataGridView_Control(3, ErrorFlag, X)
                        If Not ErrorFlag Then
                            X_Temp(J) = X(0)
                            Y_Temp(J) = X(1)
                            Z_Temp(J) = X(2)
                            J = J + 1
                        Else
                            If MsgBox("There is non-numeric data in line " _
                                      & FormatNumber(J, 0) & " of the data file." _
                                      & vbCrLf & vbCrLf & "It has been ignored but the original data file should be" _
                                      & vbCrLf & "checked for errors.  Do you want to continue?" _
                                      & vbCrLf & vbCrLf & "This option that you have selected is intended to be used " _
                                      & vbCrLf & "to import data in an x, y, z coordinate system.  Please " _
                                      & vbCrLf & "refer to the Help files for additional information on the " _
                                      & vbCrLf & "file data types.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo Err_mnuFileOpen_Click
                            ErrorFlag = False
                            ContinueFlag = True
                        End If
                    End While
                    ' J is one past the last filled slot. Lines that failed to parse were skipped
                    ' without taking a slot.
                    Foil_Data_Count(Airfoil) = J - 1
                    FileClose(1)

                    ' VerifyAirfoilFormat turns the raw x, y, z points into a planar outline in
                    ' X_Data and Y_Data, with the chord from 0 to about 1. It sets ErrorFlag if
                    ' the points fail its checks.
                    VerifyAirfoilFormat()

                    If Not ErrorFlag Then

                        DataGridView1.RowCount = Foil_Data_Count(Airfoil)
                        For J = 1 To Foil_Data_Count(Airfoil)
                            DataGridView1.Item(0, J - 1).Value = FormatNumber(X_Data(J), 6)
                            DataGridView1.Item(1, J - 1).Value = FormatNumber(Y_Data(J), 6)

                        Next J

                        ' The outline is drawn first, then its clipboard copy is taken, then the
                        ' order is checked. CheckData_DataGridView_Control only reports and
                        ' scrolls; it changes no data.
                        DrawTheAirfoil_DataGridView_Control()
                        Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
                        CheckData_DataGridView_Control()

                    Else
                        MsgBox("The data does not form a valid airfoil" _
                            & vbCrLf & "in the expected x, y, z form.")

                        GoTo Err_mnuFileOpen_Click
                    End If

                End If
            Else
                If CommonDialog1Open.FileName <> "" Then
                    If Data_File(Airfoil) <> "" Then
                        FileOpen(1, Data_File(Airfoil), OpenMode.Input)
                        Header(Airfoil) = LineInput(1)
                        ' The first numeric line decides the layout. Two values both above 2 are
                        ' read as upper and lower point counts; anything else is the first
                        ' coordinate pair of a single list.
                        ReadOneLine_DataGridView_Control(2, ErrorFlag, Temp_Data)
                        If ErrorFlag Then
                            MsgBox("There is non-numeric data in line 2 of the data file" _
                                   & vbCrLf & "and it is not possible to determine the format type." _
                                   & vbCrLf & "Please refer to the help file for format information.")
                            FileClose(1)
                            ErrorFlag = False
                            ClearAll_DataGridView_Control()
                            Exit Sub
                        Else
                            Temp_Y = Temp_Data(0)
                            Temp_X = Temp_Data(1)

                            If Temp_Y > 2 And Temp_X > 2 Then
                                ' Input consumes one field from file 1 before the upper-surface
                                ' points are read.
                                Input(1, EnteredText)
                                ' Upper points are stored backwards, from slot Temp_Y down to 1.
                                ' The first upper line therefore ends in the highest upper slot,
                                ' and the lower points can follow it in file order.
                                For J = CInt(Temp_Y) To 1 Step -1
                                    ReadOneLine_DataGridView_Control(2, ErrorFlag, Temp_Data)
                                    If ErrorFlag Then
                                        MsgBox("There is non-numeric data in the file.  The file appears to" _
                                               & vbCrLf & "be formated as a mixed upper and lower surface but there is" _
                                               & vbCrLf & "a problem.  This format is very specific in its construction." _
                                               & vbCrLf & "Please refer to the help file for format information.")
                                        FileClose(1)
                                        ErrorFlag = False
                                        ClearAll_DataGridView_Control()
                                        Exit Sub
                                    Else
                                        X_Data(J) = Temp_Data(0)
                                        Y_Data(J) = Temp_Data(1)
                                    End If
                                Next J
                                ' Temp_X is above 2 here, so this branch always runs. The two
                                ' Input calls consume two fields before the lower points, and the
                                ' count of Temp_Y + Temp_X - 1 reads one line fewer than the lower
                                ' count. With 61 and 61, the outline has 121 points: 61 upper,
                                ' then 60 lower.
                                If Temp_X <> 0 Then
                                    Input(1, EnteredText)
                                    Input(1, EnteredText)
                                    Foil_Data_Count(Airfoil) = CInt(Temp_Y + Temp_X - 1)
                                    For J = CInt(Temp_Y + 1) To Foil_Data_Count(Airfoil)
                                        ReadOneLine_DataGridView_Control(2, ErrorFlag, Temp_Data)
                                        If ErrorFlag Then
                                            MsgBox("There is non-numeric data in the file.  The file appears to" _
                                                   & vbCrLf & "be formated as a mixed upper and lower surface but there is" _
                                                   & vbCrLf & "a problem.  This format is very specific in its construction." _
                                                   & vbCrLf & "Please refer to the help file for format information.")
                                            FileClose(1)
                                            ErrorFlag = False
                                            ClearAll_DataGridView_Control()
                                            Exit Sub
                                        Else
                                            X_Data(J) = Temp_Data(0)
                                            Y_Data(J) = Temp_Data(1)
                                        End If
                                    Next J
                                Else
                                    Foil_Data_Count(Airfoil) = CInt(Temp_Y)
                                End If
                            Else
                                ' Single-list layout: the pair already read is point 1, and each
                                ' further parsed line is the next point until end of file.
                                X_Data(1) = Temp_Y
                                Y_Data(1) = Temp_X
                                J = 2
                                While Not EOF(1)
                                    ReadOneLine_DataGridView_Control(2, ErrorFlag, Temp_Data)
                                    If ErrorFlag Then
                                        MsgBox("There is non-numeric data in line " _
                                               & FormatNumber(J + 1, 0) & " of the data file." _
                                               & vbCrLf & "It has been ignored but the original data file should be" _
                                               & vbCrLf & "checked for errors.")
                                        ErrorFlag = False
                                    Else
                                        X_Data(J) = Temp_Data(0)
                                        Y_Data(J) = Temp_Data(1)
                                        J = J + 1
                                    End If
                                End While
                                ' J is one past the last stored point.
                                Foil_Data_Count(Airfoil) = J - 1
                            End If
                        End If
                        FileClose(1)

                        Airfoil_Name.Text = Header(Airfoil)

                        ' The x range decides normalization. Unless x runs exactly from 0 to 1,
                        ' both axes are divided by the x span, and x is shifted so the minimum
                        ' becomes 0. With x from 10 to 210, x = 60 becomes 0.25 and y = 8 becomes
                        ' 0.04.
                        X_Max = X_Data(1)
                        X_Min = X_Data(1)
                        For K = 2 To Foil_Data_Count(Airfoil)
                            If X_Max < X_Data(K) Then X_Max = X_Data(K)
                            If X_Min > X_Data(K) Then X_Min = X_Data(K)
                        Next K
                        If X_Max <> 1 Or X_Min <> 0 Then
                            MsgBox("The data is not normalized with the trailing edge at x = 1.0 and/or" _
                                   & vbCrLf & "the leading edge at x = 0.0.  It will be normalized but the" _
                                   & vbCrLf & "data file should be checked for errors.")
                            For K = 1 To Foil_Data_Count(Airfoil)
                                X_Data(K) = ((X_Data(K)) / (X_Max - X_Min)) _
                                            - (X_Min / (X_Max - X_Min))
                                Y_Data(K) = (Y_Data(K)) / (X_Max - X_Min)
                            Next K
                        End If

                        ' Compares the slope of the first segment with the slope of the last. When
                        ' the first is smaller, the points are reversed, so afterwards the first
                        ' slope is never below the last, and every imported .dat list runs the
                        ' same way as judged by these two slopes.
                        If (Y_Data(2) - Y_Data(1)) / (X_Data(2) - X_Data(1)) <
                            (Y_Data(Foil_Data_Count(Airfoil) - 1) - Y_Data(Foil_Data_Count(Airfoil))) _
                             / (X_Data(Foil_Data_Count(Airfoil) - 1) _
                             - X_Data(Foil_Data_Count(Airfoil))) Then
                            K = 1
                            For J = Foil_Data_Count(Airfoil) To 1 Step -1
                                ' TempGridData is 0-based, so point J goes to column J - 1.
                                TempGridData(1, K - 1) = X_Data(J)
                                TempGridData(2, K - 1) = Y_Data(J)
                                K = K + 1
                            Next J
                        Else
                            For J = 1 To Foil_Data_Count(Airfoil)
                                TempGridData(1, J - 1) = X_Data(J)
                                TempGridData(2, J - 1) = Y_Data(J)
                            Next J
                        End If

                        ' Copied back so that X_Data and Y_Data hold the final order the grid
                        ' shows.
                        For J = 1 To Foil_Data_Count(Airfoil)
                            X_Data(J) = TempGridData(1, J - 1)
                            Y_Data(J) = TempGridData(2, J - 1)
                        Next J

                        DataGridView1.RowCount = Foil_Data_Count(Airfoil)
                        For J = 1 To Foil_Data_Count(Airfoil)
                            DataGridView1.Item(0, J - 1).Value = FormatNumber(X_Data(J), 6)
                            DataGridView1.Item(1, J - 1).Value = FormatNumber(Y_Data(J), 6)
                        Next J
                    End If
                    ' Runs for both .dat layouts. A blank Data_File skips the read but still
                    ' redraws whatever X_Data holds.
                    ResetFocus_DataGridView_Control()
                    DrawTheAirfoil_DataGridView_Control()
                    Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage
                    CheckData_DataGridView_Control()
                End If
            End If
        Else
            ' Cancelling the dialog abandons the whole form. The slot gets back the header, count
            ' and coordinates saved at load, exactly as in Cancel_Click.
            CommonDialog1Open.FileName = ""
            Recalculation_Flag = False
            BlankDisplay()
            Header(Airfoil) = Header_Save
            Foil_Data_Count(Airfoil) = Foil_Data_Count_Save

            For I = 1 To Foil_Data_Count(Airfoil)
                Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X_Save(I)
                Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y_Save(I)
            Next I
            Me.Close()

        End If
        Exit Sub

Err_mnuFileOpen_Click:
        ' Resets ErrorFlag so the next open starts clear, then empties the display, the grid and
        ' the point count.
        FileClose(1)
        ErrorFlag = False
        ContinueFlag = False
        BlankDisplay()
        ClearAll_DataGridView_Control()
    End Sub


    ''' <summary>
    ''' Checks the outline shape: x must fall from the start, then rise strictly to the end, and no
    ''' two neighbouring points may coincide. Only the first problem is reported, and its row is
    ''' scrolled into view and selected. With x = 1, 0.5, 0, 0.5, 1 the first loop stops at pair 4
    ''' and the check passes; ending with 0.5, 0.5 instead reports pair 5.
    ''' </summary>
    Public Sub CheckData_DataGridView_Control()
        ' Any runtime error ends the check without a message.
        On Error GoTo Return_Point
        Dim I As Integer
        Dim Temp_X, Temp_Y, Temp_Length As Double

        ' Starting at 3 compares points 3 and 2. The falling run is skipped, and its first
        ' non-falling point begins the rising part.
        I = 3
        While X_Data(I) < X_Data(I - 1)
            I = I + 1
        End While
        While I <= Foil_Data_Count(Airfoil)
            If X_Data(I) <= X_Data(I - 1) Then
                MsgBox("There is an error in the data at coordinate pair " & FormatNumber(I, 0) _
                       & vbCrLf & "The x coordinate is less than or equal to the coordinates at " _
                       & FormatNumber(I - 1, 0))
                If I > 3 Then
                    DataGridView1.FirstDisplayedScrollingRowIndex = I - 3
                Else
                    DataGridView1.FirstDisplayedScrollingRowIndex = 0
                End If
                DataGridView1.CurrentCell = DataGridView1.Item(0, I - 1)
                Exit Sub
            End If
            I = I + 1
        End While
        ' Coincident neighbours give a zero-length panel. For pairs 1 and 2 this is the only check
        ' that sees it, since the x checks start at pair 3.
        I = 1
        While I < Foil_Data_Count(Airfoil)
            Temp_X = X_Data(I + 1) - X_Data(I)
            Temp_Y = Y_Data(I + 1) - Y_Data(I)
            Temp_Length = (Temp_X ^ 2 + Temp_Y ^ 2) ^ 0.5
            If Temp_Length = 0 Then
                MsgBox("There is an error in the data at coordinate pairs " & FormatNumber(I, 0) _
                       & " and " _
                       & FormatNumber(I + 1, 0) _
                       & vbCrLf & "which resulted in a zero length panel")
                If I > 3 Then
                    DataGridView1.FirstDisplayedScrollingRowIndex = I - 2
                Else
                    DataGridView1.FirstDisplayedScrollingRowIndex = 0
                End If
                DataGridView1.CurrentCell = DataGridView1.Item(0, I - 1)
                Exit Sub
            End If
            I = I + 1
        End While
Return_Point:
    End Sub

    ''' <summary>
    ''' Redraws the whole outline: a white fill over Form1.Big_Picture, then black segments joining
    ''' consecutive points, rendered to the screen and copied as a bitmap to the clipboard. Screen x
    ''' is (x - 0.5) * Scale_Factor + Center_X and screen y is -y * Scale_Factor + Center_Y, so
    ''' mid-chord sits at Center_X and positive y points up. With Scale_Factor 400 and Center_X 300,
    ''' x = 1 lands at 500.
    ''' </summary>
    Public Sub DrawTheAirfoil_DataGridView_Control()
        Dim I As Integer
        Dim PreviousX, PreviousY, NewX, NewY As Integer
        Dim currentContext As BufferedGraphicsContext
        Dim displayBuffer As BufferedGraphics
        Dim LineColor As SolidBrush
        LineColor = New System.Drawing.SolidBrush(System.Drawing.Color.White)
        currentContext = BufferedGraphicsManager.Current
        Dim pictureGraphics As Graphics = Form1.Big_Picture.CreateGraphics()
        ' Drawing goes into an off-screen buffer sized to the picture box and appears in one
        ' Render call.
        displayBuffer = currentContext.Allocate(pictureGraphics, Form1.Big_Picture.DisplayRectangle)
        displayBuffer.Graphics.FillRectangle(LineColor, New Rectangle(0, 0, Form1.Big_Picture.Width, Form1.Big_Picture.Height))
        'Declares for line thickness and color'
        Dim filPen As Pen
        filPen = New Pen(Color.FromArgb(255, 0, 0, 0), Airfoil_Screen_Width)
        On Error GoTo Return_Point
        I = 1
        ' A blank first row starts the outline at point 2.
        If DataGridView1.Item(0, I - 1).Value Is "" Or DataGridView1.Item(1, I - 1).Value Is "" Then
            I = I + 1
        End If
        PreviousX = CInt((X_Data(I) - 0.5) * Scale_Factor + Center_X)
        PreviousY = CInt(-Y_Data(I) * Scale_Factor + Center_Y)
        I = I + 1
        While I < Foil_Data_Count(Airfoil) + 1
            If DataGridView1.Item(0, I - 1).Value Is "" Or DataGridView1.Item(1, I - 1).Value Is "" Then
                I = I + 1
                If I = Foil_Data_Count(Airfoil) + 2 Then
                    GoTo Return_Point
                End If
            End If
            NewX = CInt(((X_Data(I)) - 0.5) * Scale_Factor + Center_X)

            NewY = CInt(-Y_Data(I) * Scale_Factor + Center_Y)

            displayBuffer.Graphics.DrawLine(filPen, PreviousX, PreviousY, NewX, NewY)
            PreviousX = NewX
            PreviousY = NewY
            I = I + 1
        End While

        displayBuffer.Render(pictureGraphics)

        ' The clipboard copy is 10 pixels narrower and shorter than the box, so the buffer's right
        ' and bottom edges are cut. Other handlers set this clipboard bitmap as Big_Picture's
        ' image.
        Using b As New Bitmap(Form1.Big_Picture.Width - 10, Form1.Big_Picture.Height - 10)
            My.Computer.Clipboard.Clear()
            Using g As Graphics = Graphics.FromImage(b)
                displayBuffer.Render(g)
                My.Computer.Clipboard.SetImage(b)
            End Using
        End Using
        'free variables
        displayBuffer.Dispose()
        LineColor.Dispose()
        filPen.Dispose()
' An error before the cleanup lands here, so on that path only the picture box graphics are
' released.
Return_Point:
        pictureGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Inserts a point at (0, 0) above the selected row, shifting that row and all below it down by
    ''' one. It then marks the new point's neighbours with red dots and a red line between them.
    ''' Selecting row 1 does nothing, so no point can be inserted before the first.
    ''' </summary>
    Private Sub AddLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddLine.Click
        On Error GoTo Return_Point
        'Declares integers'
        Dim I, I2 As Integer
        Dim PreviousX, PreviousY, NewX, NewY As Integer

        'Declares line colors for outline of airfoil'
        Dim filPen As Pen
        Dim displayBuffer As System.Drawing.Graphics
        'Sets color of pen used for airfoil'
        filPen = New Pen(Color.FromArgb(255, 255, 0, 0), 1)
        displayBuffer = Form1.Big_Picture.CreateGraphics()
        'Variable used in add line to select line to insert to add'
        Dim CurrentRow As DataGridViewRow
        CurrentRow = DataGridView1.CurrentRow
        I = CurrentRow.Index + 1
        If I = 1 Then GoTo Return_Point

        DataGridView1.RowCount = DataGridView1.RowCount + 1

        ' Shifts from the end backwards so that no point is overwritten before it is moved. With 5
        ' points and row 3 selected, points 5, 4 and 3 move to 6, 5 and 4.
        For I2 = Foil_Data_Count(Airfoil) + 1 To I + 1 Step -1
            X_Data(I2) = X_Data(I2 - 1)
            Y_Data(I2) = Y_Data(I2 - 1)
            DataGridView1.Item(0, I2 - 1).Value = FormatNumber(X_Data(I2), 6)
            DataGridView1.Item(1, I2 - 1).Value = FormatNumber(Y_Data(I2), 6)
        Next I2

        Foil_Data_Count(Airfoil) = Foil_Data_Count(Airfoil) + 1


        X_Data(I) = 0
        Y_Data(I) = 0
        'Relays data to grid'
        DataGridView1.Item(0, I - 1).Value = FormatNumber(X_Data(I2), 6)
        DataGridView1.Item(1, I - 1).Value = FormatNumber(Y_Data(I2), 6)

        'Called to display red compairive dots to blue dots'
        DrawTheLocation_DataGridView_Control(I - 1)
        DrawTheLocation_DataGridView_Control(I + 1)
        NewX = CInt((X_Data(I - 1) - 0.5) * Scale_Factor + Center_X)
        PreviousY = CInt(-Y_Data(I - 1) * Scale_Factor + Center_Y)
        PreviousX = CInt((X_Data(I + 1) - 0.5) * Scale_Factor + Center_X)
        NewY = CInt(-Y_Data(I + 1) * Scale_Factor + Center_Y)
        displayBuffer.DrawLine(filPen, NewX, PreviousY, PreviousX, NewY)

        filPen.Dispose()
        displayBuffer.Dispose()
Return_Point:
    End Sub

    Sub DrawTheLocation_DataGridView_Control(ByRef I As Integer)
        Dim LineColor As SolidBrush
        Dim displayBuffer As System.Drawing.Graphics
        Dim Screen_X, Screen_Y As Integer
        LineColor = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
        displayBuffer = Form1.Big_Picture.CreateGraphics()

        On Error GoTo Return_Point

        If I < 1 Or I > Foil_Data_Count(Airfoil) Then GoTo Return_Point
        If DataGridView1.Item(0, I - 1).Value Is "" Or DataGridView1.Item(1, I - 1).Value Is "" Then GoTo Return_Point

        Screen_X = CInt((X_Data(I) - 0.5) * Scale_Factor + Center_X)
        Screen_Y = CInt(-Y_Data(I) * Scale_Factor + Center_Y)

        displayBuffer.FillEllipse(LineColor, New Rectangle(Screen_X - Circle_Screen_Medium / 2,
                                                           Screen_Y - Circle_Screen_Medium / 2,
                                                           Circle_Screen_Medium, Circle_Screen_Medium))
Return_Point:
        LineColor.Dispose()
        displayBuffer.Dispose()

    End Sub


    ''' <summary>
    ''' After confirmation, empties the name, the file name and the grid, and sets the count to 0.
    ''' X_Data and Y_Data keep their values but are no longer counted. Refresh repaints the picture
    ''' box, clearing anything drawn directly through CreateGraphics.
    ''' </summary>
    Private Sub DeleteAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteAll.Click
        On Error GoTo Return_Point
        Dim I As Integer

        I = MsgBox("Are you sure you want to delete all?", MsgBoxStyle.YesNo)
        If I = MsgBoxResult.Yes Then
            Airfoil_Name.Text = ""
            Air_Foil_File_1.Text = ""
            Foil_Data_Count(Airfoil) = 0
            DataGridView1.RowCount = 250
            For I = 1 To 250
                DataGridView1.Item(0, I - 1).Value = ""
                DataGridView1.Item(1, I - 1).Value = ""
            Next I
            Form1.Big_Picture.Refresh()
        Else
            GoTo Return_Point
        End If

Return_Point:
    End Sub

    ''' <summary>
    ''' Removes the selected point by moving each later point up one slot, then drops the last grid
    ''' row, rechecks and redraws. With 5 points and row 2 selected, points 3 to 5 move to 2 to 4
    ''' and the count becomes 4.
    ''' </summary>
    Private Sub DeleteLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteLine.Click
        On Error GoTo Return_Point
        Dim I As Integer
        Dim CurrentRow As DataGridViewRow

        CurrentRow = DataGridView1.CurrentRow
        I = CurrentRow.Index + 1

        For I2 As Integer = I + 1 To Foil_Data_Count(Airfoil)
            X_Data(I2 - 1) = X_Data(I2)
            Y_Data(I2 - 1) = Y_Data(I2)
            DataGridView1.Item(0, I2 - 2).Value = FormatNumber(X_Data(I2 - 1), 6)
            DataGridView1.Item(1, I2 - 2).Value = FormatNumber(Y_Data(I2 - 1), 6)
        Next I2

        Foil_Data_Count(Airfoil) = Foil_Data_Count(Airfoil) - 1

        ' The last row is the one removed because its content has already moved up a row.
        DataGridView1.RowCount = DataGridView1.RowCount - 1

        CheckData_DataGridView_Control()
        DrawTheAirfoil_DataGridView_Control()

Return_Point:

    End Sub

    ''' <summary>
    ''' Each selection change redraws the full outline first, which whites out the previous red
    ''' marker, and then marks the selected point.
    ''' </summary>
    Private Sub DataGridView1_ClickEvent(sender As Object, e As EventArgs) Handles DataGridView1.Click
        DrawTheAirfoil_DataGridView_Control()
        DrawTheLocation_DataGridView_Control(DataGridView1.CurrentRow.Index + 1)
    End Sub

    Private Sub DataGridView1_Scroll(sender As Object, e As EventArgs) Handles DataGridView1.Scroll
        ' Mono raises Scroll while InitializeComponent builds the grid, before any row is current.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        DrawTheAirfoil_DataGridView_Control()
        DrawTheLocation_DataGridView_Control(DataGridView1.CurrentRow.Index + 1)
    End Sub

    ''' <summary>
    ''' CellEnter also fires when code sets CurrentCell, as ResetFocus_DataGridView_Control does.
    ''' </summary>
    Private Sub DataGridView1_EnterCell(sender As Object, e As EventArgs) Handles DataGridView1.CellEnter
        DrawTheAirfoil_DataGridView_Control()
        DrawTheLocation_DataGridView_Control(DataGridView1.CurrentRow.Index + 1)
    End Sub


    ''' <summary>
    ''' Runs when an edit ends. The text converts to Double through late binding, so non-numeric
    ''' input jumps to NonNumericData, which restores both cells from X_Data and Y_Data. An emptied
    ''' cell stays blank while the stored value remains, and UpdateCalcs_Click refuses to save while
    ''' a counted row is blank.
    ''' </summary>
    Private Sub DataGridView1_LeaveCell(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim Temp As Double
        On Error GoTo NonNumericData

        If DataGridView1.CurrentCell.Value <> "" Then
            Temp = DataGridView1.CurrentCell.Value
        Else
            Exit Sub
        End If
        ' A value typed in a row past the last point makes that row the last point, so points
        ' typed into the blank grid are counted.
        If DataGridView1.CurrentRow.Index + 1 > Foil_Data_Count(Airfoil) Then Foil_Data_Count(Airfoil) = DataGridView1.CurrentRow.Index + 1

        If DataGridView1.CurrentCell.ColumnIndex = 0 Then
            ' Column 0 is x and any other column is y. An unchanged value skips the redraw.
            If Temp <> X_Data(DataGridView1.CurrentRow.Index + 1) Then

                X_Data(DataGridView1.CurrentRow.Index + 1) = Temp
                DataGridView1.Item(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentRow.Index).Value = FormatNumber(Temp, 6)

                DrawTheAirfoil_DataGridView_Control()
                DrawTheLocation_DataGridView_Control(DataGridView1.CurrentRow.Index + 1)

                Exit Sub
            End If
        Else
            If Temp <> Y_Data(DataGridView1.CurrentRow.Index + 1) Then
                Y_Data(DataGridView1.CurrentRow.Index + 1) = Temp
                DataGridView1.Item(DataGridView1.CurrentCell.ColumnIndex, DataGridView1.CurrentRow.Index).Value = FormatNumber(Temp, 6)

                DrawTheAirfoil_DataGridView_Control()
                DrawTheLocation_DataGridView_Control(DataGridView1.CurrentRow.Index + 1)

                Exit Sub
            End If
        End If
        ' An unchanged value still rewrites both cells from the stored numbers, so typing 0.5
        ' where 0.500000 was shown leaves the six-decimal form.
        DataGridView1.Item(0, DataGridView1.CurrentRow.Index).Value = FormatNumber(X_Data(DataGridView1.CurrentRow.Index + 1), 6)
        DataGridView1.Item(1, DataGridView1.CurrentRow.Index).Value = FormatNumber(Y_Data(DataGridView1.CurrentRow.Index + 1), 6)

        Exit Sub
NonNumericData:

        MsgBox("Only numeric data is allowed.")
        DataGridView1.Item(0, DataGridView1.CurrentRow.Index).Value = FormatNumber(X_Data(DataGridView1.CurrentRow.Index + 1), 6)
        DataGridView1.Item(1, DataGridView1.CurrentRow.Index).Value = FormatNumber(Y_Data(DataGridView1.CurrentRow.Index + 1), 6)
        Exit Sub


    End Sub

    ''' <summary>
    ''' Puts back the header, count and coordinates saved at load, clears Recalculation_Flag, which
    ''' UpdateCalcs_Click sets, blanks the main display and closes.
    ''' </summary>
    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
        Dim I As Integer
        Recalculation_Flag = False
        BlankDisplay()
        Header(Airfoil) = Header_Save
        Foil_Data_Count(Airfoil) = Foil_Data_Count_Save

        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = Air_Foil_Data_X_Save(I)
            Air_Foil_Data_Y(I, Airfoil) = Air_Foil_Data_Y_Save(I)
        Next I
        Me.Close()
    End Sub

    ''' <summary>
    ''' Parses N numbers from the next line of file 1 into X. The caller's array receives them
    ''' because a passed array fills the ParamArray directly. Numbers are separated by spaces or
    ''' tabs and may use a sign, a decimal point and an exponent: "1.5e-3 -0.02" gives 0.0015 and
    ''' -0.02. Values missing at the end become 0, so a blank line reads as the origin without an
    ''' error, and text after the N-th value is ignored.
    ''' </summary>
    Sub ReadOneLine_DataGridView_Control(ByRef N As Integer, ByRef ErrorFlag As Boolean, ByVal ParamArray X() As Double)
        On Error GoTo NonNumericData
        Dim EnteredText As String
        Dim I, J, K As Integer

        EnteredText = LineInput(1)
        EnteredText = Trim(EnteredText)
        ' The trailing space is a sentinel: every number is followed by a character outside the
        ' number set, so the scan never runs past the end of the text.
        EnteredText = (EnteredText & " ")
        For J = 0 To N - 1
            ' Text reduced to the sentinel means the line has run out of values.
            If EnteredText <> " " Then
                I = 1
                K = Asc(Mid(EnteredText, I, 1))
                While K = 32 Or K = 9
                    I = I + 1
                    K = Asc(Mid(EnteredText, I, 1))
                End While
                ' A value must start with a minus sign, a point or a digit. A comma or a letter
                ' sets ErrorFlag, so "0.5,0.02" fails at its second value.
                If K = 45 Or K = 46 Or (K > 47 And K < 58) Then
                    EnteredText = Mid(EnteredText, I, Len(EnteredText) - I + 1)
                    I = 1
                    K = Asc(Mid(EnteredText, I, 1))
                    ' The number runs while the characters are digits, signs, points or an E in
                    ' either case. CDbl then rejects malformed runs such as "1-2", which also sets
                    ' ErrorFlag.
                    While K = 45 Or K = 46 Or (K > 47 And K < 58) Or K = 69 Or K = 101 Or K = 43
                        I = I + 1
                        K = Asc(Mid(EnteredText, I, 1))
                    End While
                    X(J) = CDbl((Mid(EnteredText, 1, I - 1)))
                    EnteredText = Mid(EnteredText, I, Len(EnteredText))
                Else
                    GoTo NonNumericData
                End If
            Else
                X(J) = 0
            End If
        Next J

        Exit Sub
NonNumericData:
        ' ErrorFlag is only set here, never cleared, so callers reset it after each failure.
        ErrorFlag = True
    End Sub

    ''' <summary>
    ''' Empties the slot and resets the grid to 250 blank rows. X_Data and Y_Data keep their values
    ''' but fall outside the zero count. The import error paths call this.
    ''' </summary>
    Sub ClearAll_DataGridView_Control()
        Dim I As Integer
        Foil_Data_Count(Airfoil) = 0
        Form1.Big_Picture.Refresh()

        DataGridView1.RowCount = 250
        DataGridView1.CurrentCell.Value = 0
        For I = 1 To 250
            DataGridView1.Item(0, I - 1).Value = ""
            DataGridView1.Item(1, I - 1).Value = ""
        Next I

    End Sub

    Sub ResetFocus_DataGridView_Control()
        DataGridView1.FirstDisplayedScrollingRowIndex = 0
        DataGridView1.CurrentCell = DataGridView1.FirstDisplayedCell

    End Sub


    ''' <summary>
    ''' Saves the grid back to the slot. It checks for a name and for blank counted rows, then
    ''' writes the header and converts each point back to chord units about mid-chord, the inverse
    ''' of frmInput_Load. With a chord of 200, x = 0 gives -100, x = 1 gives 100 and y = 0.06 gives
    ''' 12.
    ''' </summary>
    Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
        Dim I As Integer
        Dim ErrorValue As Integer

        Recalculation_Flag = True
        On Error GoTo Err_UpdateCalcs_Click

        If Foil_Data_Count(Airfoil) = 0 Then
            ' With every point deleted the airfoil from before the dialog is kept.
            Foil_Data_Count(Airfoil) = Foil_Data_Count_Save
            Me.Close()
            Exit Sub
        End If

        ' Answering Yes returns to the form so a name can be typed; No saves without one.
        If Airfoil_Name.Text = "" Then
            ErrorValue = MsgBox("There is no airfoil name.  Do you" _
                                & vbCrLf & "want to name it before continuing?", MsgBoxStyle.YesNo)
            If ErrorValue = MsgBoxResult.Yes Then Exit Sub
        End If

        For I = 1 To Foil_Data_Count(Airfoil)
            If DataGridView1.Item(0, I - 1).Value Is "" Then
                GoTo Err_UpdateCalcs_Click
            ElseIf DataGridView1.Item(1, I - 1).Value Is "" Then
                GoTo Err_UpdateCalcs_Click
            End If

        Next I

        Header(Airfoil) = Airfoil_Name.Text
        For I = 1 To Foil_Data_Count(Airfoil)
            Air_Foil_Data_X(I, Airfoil) = (X_Data(I) - 0.5) * Chord(Airfoil)
            Air_Foil_Data_Y(I, Airfoil) = Y_Data(I) * Chord(Airfoil)
        Next I
        Me.Close()


        Exit Sub

' Reports the blank row and scrolls so that it is the top visible row; the form stays open for
' correction.
Err_UpdateCalcs_Click:
        Err.Clear()
        MsgBox("There is blank data in the file at line " & FormatNumber(I, 0))

        If I > 3 Then
            DataGridView1.FirstDisplayedScrollingRowIndex = I - 2
        Else
            DataGridView1.FirstDisplayedScrollingRowIndex = 1
        End If

        DataGridView1.FirstDisplayedScrollingRowIndex = I - 1

    End Sub

    ''' <summary>
    ''' Validates a DXF file in one full pass before DXF_File_Read. It finds the first POLYLINE or
    ''' LINE, follows a polyline to its ACDB2DPOLYLINE or CONTINUOUS value, counts its VERTEX
    ''' entries into VertexCount, and then reads on to EOF. Failures show a message, close file 1
    ''' and clear the grid; mnuFileOpen_Click tests ErrorFlag and EndFileError to stop before
    ''' DXF_File_Read.
    ''' </summary>
    Private Sub Preliminary_Read()
        On Error GoTo Err_Preliminary_Read
        If Data_File(Airfoil) <> "" Then
            FileOpen(1, Data_File(Airfoil), OpenMode.Input)

            ValueString = ""
            ' ReadCodeLine upper-cases every value, so these literal comparisons match any case in
            ' the file.
            While (ValueString <> "POLYLINE") And (ValueString <> "LINE")
                ReadCodeLine(CodeString, ValueString)
                If ValueString = "EOF" Or EndFileError Or ErrorFlag Then
                    MsgBox("All available data has been sampled" & vbCrLf _
                           & "and no supported drawing entity was found." & vbCrLf & vbCrLf _
                           & "If the file contains a valid airfoil that" & vbCrLf _
                           & "is properly formatted as a .dxf drawing," & vbCrLf _
                           & "please contact support@wingsection.example" & vbCrLf _
                           & "and you may receive a free upgrade.")
                    FileClose(1)
                    ClearAll_DataGridView_Control()
                    ErrorFlag = True
                    Exit Sub
                End If
            End While

            ' A LINE file is only checked for an ENDSEC here; ReadLineEntity reads the lines
            ' themselves later.
            If ValueString = "LINE" Then
                ValueString = ""
                While ValueString <> "ENDSEC"
                    ReadCodeLine(CodeString, ValueString)
                    If ErrorFlag Then
                        MsgBox("It is not possible to process the file." & vbCrLf _
                                & "There was no supported drawing entity AND" & vbCrLf _
                                & "there was no valid End-Of-File marker." & vbCrLf & vbCrLf _
                                & "If the file contains a valid airfoil that" & vbCrLf _
                                & "is properly formatted as a .dxf drawing," & vbCrLf _
                                & "please contact support@wingsection.example" & vbCrLf _
                                & "and you may receive a free upgrade.")
                        FileClose(1)
                        ClearAll_DataGridView_Control()
                        Exit Sub
                    End If
                End While
            Else
                ValueString = ""
                While ValueString <> "CONTINUOUS" And ValueString <> "ACDB2DPOLYLINE" _
                And ValueString <> "EOF"
                    ReadCodeLine(CodeString, ValueString)
                    If ErrorFlag Or EndFileError Then
                        MsgBox("It is not possible to process the file." & vbCrLf _
                               & "There was no supported drawing entity AND" & vbCrLf _
                               & "there was no valid End-Of-File marker." & vbCrLf & vbCrLf _
                               & "If the file contains a valid airfoil that" & vbCrLf _
                               & "is properly formatted as a .dxf drawing," & vbCrLf _
                               & "please contact support@wingsection.example" & vbCrLf _
                               & "and you may receive a free upgrade.")
                        FileClose(1)
                        ClearAll_DataGridView_Control()
                        Exit Sub
                    End If
                    If ValueString = "EOF" Then
                        MsgBox("All available data has been sampled" & vbCrLf _
                               & "and no supported drawing entity was found." & vbCrLf & vbCrLf _
                               & "If the file contains a valid airfoil that" & vbCrLf _
                               & "is properly formatted as a .dxf drawing," & vbCrLf _
                               & "please contact support@wingsection.example" & vbCrLf _
                               & "and you may receive a free upgrade.")
                        FileClose(1)
                        ClearAll_DataGridView_Control()
                        Exit Sub
                    End If
                End While
                If ValueString = "CONTINUOUS" Or ValueString = "ACDB2DPOLYLINE" Then
                    VertexCount = 0
                    ValueString = ""
                    ' Counts VERTEX values up to the SEQEND that closes this polyline, so only the
                    ' first polyline is counted.
                    While ValueString <> "SEQEND"
                        ReadCodeLine(CodeString, ValueString)
                        If ErrorFlag Then
                            MsgBox("It is not possible to process the file." & vbCrLf _
                                   & "It is in a format that is not compatible" & vbCrLf _
                                   & "with AeroFoil supported drawing entities." & vbCrLf & vbCrLf _
                                   & "If the file contains a valid airfoil that" & vbCrLf _
                                   & "is properly formatted as a .dxf drawing," & vbCrLf _
                                   & "please contact support@wingsection.example" & vbCrLf _
                                   & "and you may receive a free upgrade.")
                            FileClose(1)
                            ClearAll_DataGridView_Control()
                            Exit Sub
                        End If
                        If ValueString = "VERTEX" Then
                            VertexCount = VertexCount + 1
                        End If
                    End While
                Else
                    ErrorFlag = True
                    MsgBox("It is not possible to process the file." & vbCrLf _
                           & "It is in a format that is not compatible" & vbCrLf _
                           & "with AeroFoil supported drawing entities." & vbCrLf & vbCrLf _
                           & "If the file contains a valid airfoil that" & vbCrLf _
                           & "is properly formatted as a .dxf drawing," & vbCrLf _
                           & "please contact support@wingsection.example" & vbCrLf _
                           & "and you may receive a free upgrade.")
                    FileClose(1)
                    ClearAll_DataGridView_Control()
                    Exit Sub
                End If
            End If
            ValueString = ""
            ' Reading on to EOF confirms that the file has an end marker before DXF_File_Read
            ' reopens it.
            While ValueString <> "EOF" And Not EndFileError
                ReadCodeLine(CodeString, ValueString)
                If ErrorFlag Then
                    MsgBox("It is not possible to process the file." & vbCrLf _
                                & "It is in a format that is not compatible" & vbCrLf _
                                & "with AeroFoil supported drawing entities." & vbCrLf & vbCrLf _
                                & "If the file contains a valid airfoil that" & vbCrLf _
                                & "is properly formatted as a .dxf drawing," & vbCrLf _
                                & "please contact support@wingsection.example" & vbCrLf _
                                & "and you may receive a free upgrade.")
                    FileClose(1)
                    ClearAll_DataGridView_Control()
                    Exit Sub
                End If
            End While

            FileClose(1)

            ' The stride shown is the same Int(VertexCount / 250) + 1 that ReadPolyLineEntity
            ' uses. With 300 vertices it is 2, so about 150 are kept.
            If VertexCount > 250 Then
                MsgBox("The Polyline entity contains approximately" & vbCrLf _
                       & FormatNumber(VertexCount, 0) & " coordinate pairs." & vbCrLf _
                       & "AeroFoil is limited to a maximum of 250." & vbCrLf & vbCrLf _
                       & "Only 1 pair out of " & FormatNumber(Int(VertexCount / 250) + 1, 0) _
                       & " will be sampled.")
            End If

        End If
        Exit Sub
' Unexpected errors close file 1 and clear the grid.
Err_Preliminary_Read:
        MsgBox("There was an unexpected error." & vbCrLf _
               & vbCrLf _
               & "If the file contains a valid airfoil that" & vbCrLf _
               & "is properly formatted as a .dxf drawing," & vbCrLf _
               & "please contact support@wingsection.example" & vbCrLf _
               & "and you may receive a free upgrade.")
        FileClose(1)
        ClearAll_DataGridView_Control()

    End Sub

    ''' <summary>
    ''' Reads the DXF file twice. The first pass reads every supported entity, verifies those with
    ''' at least 30 points and counts the valid ones in A, stopping the import outright if any fails
    ''' VerifyAirfoilFormat. The second pass reopens the file and shows each entity in turn, asking
    ''' whether it is the wanted airfoil: No clears the count and moves on, while Yes keeps it in
    ''' X_Data and Y_Data. Return_Point leaves the slot empty with ErrorFlag cleared.
    ''' </summary>
    Private Sub DXF_File_Read()
        On Error GoTo Err_DXFfiles

        Dim I, J, K, L, A As Integer
        ' Local Variable Declarations'
        Dim CanceLFlag As Boolean
        ErrorFlag = False
        If Data_File(Airfoil) <> "" Then
            FileOpen(1, Data_File(Airfoil), OpenMode.Input)
            A = 0
            ' ErrorFlag doubles as the end marker: ReadTilEntitySection sets it on reaching EOF,
            ' which ends the first pass normally.
            While ErrorFlag = False
                ReadTilEntitySection()
                If Not ErrorFlag Then
                    ' ReadTilEntitySection leaves ValueString at the marker that names the entity
                    ' kind, and that marker picks the reader here.
                    If ValueString = "CONTINUOUS" Or ValueString = "ACDB2DPOLYLINE" Then
                        ReadPolyLineEntity()
                    ElseIf ValueString = "ACDBENTITY" Then
                        ReadLineEntity()
                    Else
                        MsgBox("There is no valid airfoil data in the file." & vbCrLf _
                               & vbCrLf _
                               & "Terminating.")
                        FileClose(1)
                        ClearAll_DataGridView_Control()
                        GoTo Return_Point
                    End If
                    If Not ErrorFlag Then
                        ' Fewer than 30 points only warns and moves on to the next entity; such
                        ' entities are not counted.
                        If Foil_Data_Count(Airfoil) < 30 Then
                            MsgBox("A drawing entity is in a supported form; however, there" & vbCrLf _
                                   & "are not enough points to define a valid airfoil.  Use your" & vbCrLf _
                                   & "drawing program, remove everthing that is not part of" & vbCrLf _
                                   & "the airfoil and try again.")
                        Else
                            VerifyAirfoilFormat()
                            If Not ErrorFlag Then
                                A = A + 1
                            Else
                                MsgBox("A drawing entity is in a supported form; however, there" & vbCrLf _
                                       & "is a significant problem with the data.  It may not" & vbCrLf _
                                       & "form a closed polygon, there may be extraneous data," & vbCrLf _
                                       & "or it may have a apparent zero-length chord.  Use your" & vbCrLf _
                                       & "drawing program, remove everthing that is not part of" & vbCrLf _
                                       & "the airfoil and try again.")
                                FileClose(1)
                                ClearAll_DataGridView_Control()
                                GoTo Return_Point
                            End If
                        End If
                    End If
                End If
            End While


            If A = 0 Then
                MsgBox("There is no valid airfoil data in the file." & vbCrLf _
                       & vbCrLf _
                       & "Terminating.")
                FileClose(1)
                ClearAll_DataGridView_Control()
                GoTo Return_Point
            Else
                If A = 1 Then
                    MsgBox("There is only 1 valid airfoil in the file.")
                Else
                    MsgBox("There are " & FormatNumber(A, 0) & " valid airfoils in the file.")
                End If
            End If
            FileClose(1)

            ' ErrorFlag is cleared before the second pass because the first pass always ends with
            ' it set.
            ErrorFlag = False
            CanceLFlag = True
            FileOpen(1, Data_File(Airfoil), OpenMode.Input)

            While CanceLFlag
                ReadTilEntitySection()
                ' Running out of entities before a Yes answer abandons the import.
                If ErrorFlag Then
                    MsgBox("All available data has been sampled" & vbCrLf _
                           & "and no airfoil has been imported." & vbCrLf _
                           & vbCrLf _
                           & "Terminating.")
                    FileClose(1)
                    ClearAll_DataGridView_Control()
                    GoTo Return_Point
                End If
                If ValueString = "CONTINUOUS" Or ValueString = "ACDB2DPOLYLINE" Then
                    ReadPolyLineEntity()
                Else
                    ReadLineEntity()
                End If
                If Not ErrorFlag Then
                    VerifyAirfoilFormat()
                    If Not ErrorFlag Then
                        DataGridView1.RowCount = Foil_Data_Count(Airfoil)
                        For I = 1 To Foil_Data_Count(Airfoil)
                            DataGridView1.Item(0, I - 1).Value = FormatNumber(X_Data(I), 6)
                            DataGridView1.Item(1, I - 1).Value = FormatNumber(Y_Data(I), 6)
                        Next I
                        DrawTheAirfoil_DataGridView_Control()
                        CheckData_DataGridView_Control()
                        ' CheckData_DataGridView_Control has already reported any x-order or
                        ' zero-length panel problem before the user is asked.
                        J = MsgBox("Is this the correct airfoil?", MsgBoxStyle.YesNo)
                        If J = MsgBoxResult.No Then
                            Foil_Data_Count(Airfoil) = 0
                        Else
                            CanceLFlag = False
                        End If
                    End If
                End If
            End While
            FileClose(1)
        End If
        Exit Sub
Return_Point:
        BlankDisplay()
        ErrorFlag = False
        Foil_Data_Count(Airfoil) = 0
        Exit Sub
' Runtime errors report Err.Number and close the whole form.
Err_DXFfiles:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the " _
              & "frmInput.DXF_File_Read subroutine." & vbCrLf _
              & "Please report the error to support@wingsection.example" & vbCrLf _
              & "If it was caused by a flaw in the AeroFoil Program, you will" & vbCrLf _
              & "be entitled to a free upgrade.")
        Me.Close()

    End Sub


    ''' <summary>
    ''' Reads one DXF group: a code line and a value line, both trimmed and upper-cased. A failed
    ''' read sets EndFileError at end of file and ErrorFlag otherwise. Neither flag is cleared here,
    ''' so both stay set until a caller resets them.
    ''' </summary>
    Private Sub ReadCodeLine(ByRef CodeString As String, ByRef ValueString As String)
        On Error GoTo ErrorRoutine
        CodeString = LineInput(1)
        ValueString = LineInput(1)
        CodeString = Trim(CodeString)
        CodeString = UCase(CodeString)
        ValueString = Trim(ValueString)
        ValueString = UCase(ValueString)

        Exit Sub
ErrorRoutine:
        If EOF(1) Then
            EndFileError = True
        Else
            ErrorFlag = True
        End If

    End Sub

    ''' <summary>
    ''' Advances file 1 to the next POLYLINE or LINE entity and then to its marker: ACDB2DPOLYLINE
    ''' or CONTINUOUS for a polyline, ACDBENTITY for a line. ValueString is left at that marker for
    ''' DXF_File_Read to test. Reaching EOF first sets ErrorFlag, which DXF_File_Read treats as the
    ''' end of the entities; EOF after an entity has started also shows a message.
    ''' </summary>
    Private Sub ReadTilEntitySection()
        On Error GoTo Err_ReadTilEntitySection

        ' The first group is read before the loop, so an EOF value there skips the loop and is
        ' caught just below.
        ReadCodeLine(CodeString, ValueString)
        While ValueString <> "POLYLINE" And ValueString <> "LINE" And ValueString <> "EOF"
            ReadCodeLine(CodeString, ValueString)
            If ValueString = "EOF" Then
                ErrorFlag = True
                Exit Sub
            End If
        End While

        If ValueString = "EOF" Then
            ErrorFlag = True
            Exit Sub
        End If

        If ValueString = "POLYLINE" Then
            While ValueString <> "ACDB2DPOLYLINE" And ValueString <> "CONTINUOUS"
                ReadCodeLine(CodeString, ValueString)
                If ValueString = "EOF" Then
                    MsgBox("There was an unexpected End-Of-File." & vbCrLf _
                            & vbCrLf _
                            & "Terminating.")
                    ErrorFlag = True
                    Exit Sub
                End If
            End While
        Else
            While ValueString <> "ACDBENTITY"
                ReadCodeLine(CodeString, ValueString)
                If ValueString = "EOF" Or EndFileError Then
                    MsgBox("There was an unexpected End-Of-File." & vbCrLf _
                            & vbCrLf _
                            & "Terminating.")
                    ErrorFlag = True
                    Exit Sub
                End If
            End While
        End If
        Exit Sub

Err_ReadTilEntitySection:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the " _
             & "frmInput.ReadTilEntitySection subroutine." & vbCrLf _
             & "Please report the error to support@wingsection.example" & vbCrLf _
             & "If it was caused by a flaw in the AeroFoil Program, you will" & vbCrLf _
             & "be entitled to a free upgrade.")
        ClearAll_DataGridView_Control()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reads a polyline's vertices into X_Temp, Y_Temp and Z_Temp from group codes 10, 20 and 30,
    ''' keeping one vertex in every MaxCount. Each vertex block runs up to the next group code 0,
    ''' which starts the following entity, so the loops move by code-0 boundaries. Reading ends at
    ''' SEQEND or EOF; a 251st kept vertex sets ErrorFlag.
    ''' </summary>
    Private Sub ReadPolyLineEntity()
        Dim I, MaxCount As Integer
        On Error GoTo Err_ReadPolyLineEntity
        Foil_Data_Count(Airfoil) = 0
        ' Int drops the fraction, matching the stride reported by Preliminary_Read. For 600
        ' vertices, Int(2.4) + 1 gives a MaxCount
        ' of 3, so vertices 1, 4, 7 and so on are kept. A VertexCount of 0 keeps every vertex.
        MaxCount = Int(VertexCount / 250) + 1
' On a return here, CodeString is already 0 from the vertex just read or skipped, so the skip loop
' does not run and ValueString names the next entity.
Continue_Reading:
        While CodeString <> "0"
            ReadCodeLine(CodeString, ValueString)
            If ErrorFlag Then
                MsgBox("There was an unexpected error while reading the Polyline entity." & vbCrLf _
                      & vbCrLf _
                      & "If the file contains a valid airfoil that" & vbCrLf _
                      & "is properly formatted as a .dxf drawing," & vbCrLf _
                      & "please contact support@wingsection.example" & vbCrLf _
                      & "and you may receive a free upgrade.")
                FileClose(1)
                Exit Sub
            ElseIf ValueString = "EOF" Or ValueString = "SEQEND" Then
                Exit Sub
            End If
        End While

        If ValueString = "VERTEX" Then

            Foil_Data_Count(Airfoil) = Foil_Data_Count(Airfoil) + 1
            ' The limit check comes before the slot is written, since X_Temp has no index 251.
            If Foil_Data_Count(Airfoil) = 251 Then
                MsgBox("AeroFoil is limited to 250 coordinate points." & vbCrLf & "Terminating.")
                FileClose(1)
                ErrorFlag = True
                Exit Sub
            End If

            ' Zeroed first so that a vertex lacking a code 20 or 30 gets 0 on that axis.
            X_Temp(Foil_Data_Count(Airfoil)) = 0
            Y_Temp(Foil_Data_Count(Airfoil)) = 0
            Z_Temp(Foil_Data_Count(Airfoil)) = 0

            ReadCodeLine(CodeString, ValueString)
            While CodeString <> "0"
                If CodeString = "10" Then X_Temp(Foil_Data_Count(Airfoil)) = ValueString
                If CodeString = "20" Then Y_Temp(Foil_Data_Count(Airfoil)) = ValueString
                If CodeString = "30" Then Z_Temp(Foil_Data_Count(Airfoil)) = ValueString
                ReadCodeLine(CodeString, ValueString)
                If ErrorFlag Then
                    MsgBox("There was an unexpected error while reading the Polyline entity." & vbCrLf _
                          & vbCrLf _
                          & "If the file contains a valid airfoil that" & vbCrLf _
                          & "is properly formatted as a .dxf drawing," & vbCrLf _
                          & "please contact support@wingsection.example" & vbCrLf _
                          & "and you may receive a free upgrade.")
                    FileClose(1)
                    Exit Sub
                End If
            End While
        Else
            If ValueString = "EOF" Or ValueString = "SEQEND" Then
                Exit Sub
            End If
        End If
        ' Skips MaxCount - 1 vertices after each kept one; with MaxCount 1 the loop is empty.
        ' Exactly 250 vertices already gives a stride of 2, so 125 are kept.
        For I = 2 To MaxCount
            While CodeString <> "0"
                ReadCodeLine(CodeString, ValueString)
                If ErrorFlag Then
                    MsgBox("There was an unexpected error while reading the Polyline entity." & vbCrLf _
                          & vbCrLf _
                          & "If the file contains a valid airfoil that" & vbCrLf _
                          & "is properly formatted as a .dxf drawing," & vbCrLf _
                          & "please contact support@wingsection.example" & vbCrLf _
                          & "and you may receive a free upgrade.")
                    FileClose(1)
                    Exit Sub
                ElseIf ValueString = "EOF" Or ValueString = "SEQEND" Then
                    Exit Sub
                End If
            End While
            If ValueString = "VERTEX" Then
                ReadCodeLine(CodeString, ValueString)
                While CodeString <> "0"
                    ReadCodeLine(CodeString, ValueString)
                    If ErrorFlag Then
                        MsgBox("There was an unexpected error while reading the Polyline entity." & vbCrLf _
                              & vbCrLf _
                              & "If the file contains a valid airfoil that" & vbCrLf _
                              & "is properly formatted as a .dxf drawing," & vbCrLf _
                              & "please contact support@wingsection.example" & vbCrLf _
                              & "and you may receive a free upgrade.")
                        FileClose(1)
                        Exit Sub
                    End If
                End While
            ElseIf ValueString = "EOF" Or ValueString = "SEQEND" Then
                Exit Sub
            End If
        Next I
        GoTo Continue_Reading


Err_ReadPolyLineEntity:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the " _
             & "Form21.ReadPolyLineEntity subroutine." & vbCrLf _
             & "Please report the error to support@wingsection.example" & vbCrLf _
             & "If it was caused by a flaw in the AeroFoil Program, you will" & vbCrLf _
             & "be entitled to a free upgrade.")
        ClearAll_DataGridView_Control()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reads a chain of LINE entities as one outline. The first line supplies its start and end as
    ''' points 1 and 2, and each later line adds only its end point. A line whose start (codes 10,
    ''' 20, 30) does not exactly equal the previous end (codes 11, 21, 31) sets ErrorFlag, so the
    ''' file's lines must run head to tail in order. Lines (0,0)-(1,0) and (1,0)-(1,1) give the
    ''' points (0,0), (1,0) and (1,1).
    ''' </summary>
    Private Sub ReadLineEntity()
        Dim dx1, dy1, dz1 As Double
        On Error GoTo Err_ReadLineEntity
        Foil_Data_Count(Airfoil) = 0

        Do
            ' Skips to the ACDBLINE marker of the next line; ENDSEC ends the section and the
            ' chain.
            While ValueString <> "ACDBLINE"
                ReadCodeLine(CodeString, ValueString)
                If ErrorFlag Then
                    MsgBox("There was an unexpected error while reading the Line entity." & vbCrLf _
                           & vbCrLf _
                           & "If the file contains a valid airfoil that" & vbCrLf _
                           & "is properly formatted as a .dxf drawing," & vbCrLf _
                           & "please contact support@wingsection.example" & vbCrLf _
                           & "and you may receive a free upgrade.")
                    FileClose(1)
                    Exit Sub
                ElseIf ValueString = "ENDSEC" Then
                    Exit Sub
                End If
            End While

            If CodeString <> "0" Then
                Foil_Data_Count(Airfoil) = Foil_Data_Count(Airfoil) + 1
                If Foil_Data_Count(Airfoil) = 251 Then
                    MsgBox("AeroFoil is limited to 250 coordinate points." & vbCrLf & "Terminating.")
                    FileClose(1)
                    ErrorFlag = True
                    Exit Sub
                End If

                X_Temp(Foil_Data_Count(Airfoil)) = 0
                Y_Temp(Foil_Data_Count(Airfoil)) = 0
                Z_Temp(Foil_Data_Count(Airfoil)) = 0

                dx1 = 0
                dy1 = 0
                dz1 = 0

                ReadCodeLine(CodeString, ValueString)
                While CodeString <> "0"
                    If CodeString = "10" Or CodeString = "11" Or
                        CodeString = "20" Or CodeString = "21" Or
                        CodeString = "30" Or CodeString = "31" Then

                        If CodeString = "10" Then dx1 = ValueString
                        If CodeString = "20" Then dy1 = ValueString
                        If CodeString = "30" Then dz1 = ValueString

                        If CodeString = "11" Then X_Temp(Foil_Data_Count(Airfoil)) = ValueString
                        If CodeString = "21" Then Y_Temp(Foil_Data_Count(Airfoil)) = ValueString
                        If CodeString = "31" Then Z_Temp(Foil_Data_Count(Airfoil)) = ValueString
                    End If
                    ReadCodeLine(CodeString, ValueString)
                    If ErrorFlag Then
                        MsgBox("There was an unexpected error while reading the Line entity." & vbCrLf _
                               & vbCrLf _
                               & "If the file contains a valid airfoil that" & vbCrLf _
                               & "is properly formatted as a .dxf drawing," & vbCrLf _
                               & "please contact support@wingsection.example" & vbCrLf _
                               & "and you may receive a free upgrade.")
                        FileClose(1)
                        Exit Sub
                    End If
                End While

                ' The first line stored its end point in slot 1, so that point moves to slot 2 and
                ' the start fills slot 1.
                If Foil_Data_Count(Airfoil) = 1 Then
                    Foil_Data_Count(Airfoil) = 2
                    X_Temp(2) = X_Temp(1)
                    Y_Temp(2) = Y_Temp(1)
                    Z_Temp(2) = Z_Temp(1)
                    X_Temp(1) = dx1
                    Y_Temp(1) = dy1
                    Z_Temp(1) = dz1
                Else
                    ' The comparison is exact, so a gap of any size, even rounding in the file,
                    ' breaks the chain.
                    If X_Temp(Foil_Data_Count(Airfoil) - 1) <> dx1 Or
                        Y_Temp(Foil_Data_Count(Airfoil) - 1) <> dy1 Or
                        Z_Temp(Foil_Data_Count(Airfoil) - 1) <> dz1 Then
                        MsgBox("There was an unexpected error while reading the Line entity." & vbCrLf _
                                   & vbCrLf _
                                   & "The From-To relationship that is required is incorrect." & vbCrLf _
                                   & "If the file contains a valid airfoil that" & vbCrLf _
                                   & "is properly formatted as a .dxf drawing," & vbCrLf _
                                   & "please contact support@wingsection.example" & vbCrLf _
                                   & "and you may receive a free upgrade.")
                        FileClose(1)
                        ErrorFlag = True
                        Exit Sub
                    End If
                End If
            End If
            ' ValueString here is the value paired with the code 0 that ended this line, that is,
            ' the next entity's type.
            If ValueString = "ENDSEC" Or ValueString = "EOF" Then Exit Sub

        Loop

        Exit Sub

Err_ReadLineEntity:
        MsgBox("Error number " & Str(Err.Number) & " has occured in the " _
             & "frmInput.ReadLineEntity subroutine." & vbCrLf _
             & "Please report the error to support@wingsection.example" & vbCrLf _
             & "If it was caused by a flaw in the AeroFoil Program, you will" & vbCrLf _
             & "be entitled to a free upgrade.")
        ClearAll_DataGridView_Control()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Turns raw 3D points into a planar outline. The leading edge ends at the origin, the trailing
    ''' edge near x = 1, every z at zero, and the point farthest from the chord on the positive y
    ''' side. It checks that point 1 sits on the trailing edge and that all points share one plane,
    ''' and it sets ErrorFlag on any failed check or runtime error. Results go to X_Data and Y_Data;
    ''' X_Temp, Y_Temp and Z_Temp are overwritten on the way.
    ''' </summary>
    Sub VerifyAirfoilFormat()
        Dim Temp_Offset, Temp_Rotate, Temp_Z(251) As Double
        Dim I, J, K As Integer
        Dim X_Temp_Max, X_Temp_Min As Double
        Dim Z_Temp_Max, Z_Temp_Min As Double
        Dim Y_Temp_1, Y_Temp_Max As Double
        Dim Temp_Dist_Max, Temp_Dist As Double
        Dim Leading_Edge, Trailing_Edge, Temp_Tan As Double
        Dim Point1, Point2 As Integer

        On Error GoTo Err_VerifyAirfoilFormat
        Temp_Dist_Max = 0
        ' The trailing-edge search lags by one point: each iteration compares the distance
        ' computed in the one before, so K becomes the index after the farthest point. The first
        ' candidate is point 1's distance from (-1000, -1000, -1000). For coordinates between -1
        ' and 1, that candidate is at least about 1730 against at most about 1.8 for the rest, so
        ' K is 1.
        Temp_Tan = ((X_Temp(1) + 1000) ^ 2 + (Y_Temp(1) + 1000) ^ 2 + (Z_Temp(1) + 1000) ^ 2) ^ 0.5
        For I = 1 To Foil_Data_Count(Airfoil)
            If Temp_Tan > Temp_Dist_Max Then
                K = I
                Temp_Dist_Max = Temp_Tan
            End If
            Temp_Tan = (X_Temp(I) ^ 2 + Y_Temp(I) ^ 2 + Z_Temp(I) ^ 2) ^ 0.5
        Next I

        ' First find a significantly near the apparent trailing edge
        Trailing_Edge = X_Temp(K)
        Y_Temp_1 = Y_Temp(K)
        Z_Temp_Max = Z_Temp(K)

        ' Find the point most distant from the trailing edge
        Temp_Dist_Max = 0
        Temp_Dist = ((X_Temp(2) - Trailing_Edge) ^ 2 + (Y_Temp(2) - Y_Temp_1) ^ 2 + (Z_Temp(2) - Z_Temp_Max) ^ 2) ^ 0.5

        For I = 2 To Foil_Data_Count(Airfoil)
            If Temp_Dist > Temp_Dist_Max Then
                Point2 = I
                Temp_Dist_Max = Temp_Dist
            End If
            Temp_Dist = ((X_Temp(I) - Trailing_Edge) ^ 2 + (Y_Temp(I) - Y_Temp_1) ^ 2 + (Z_Temp(I) - Z_Temp_Max) ^ 2) ^ 0.5
        Next I

        Point2 = Point2 - 1
        'Determine if it has a sensible chord length

        Temp_Dist_Max = ((X_Temp(Point2) - Trailing_Edge) ^ 2 _
                                     + (Y_Temp(Point2) - Y_Temp_1) ^ 2 _
                                     + (Z_Temp(Point2) - Z_Temp_Max) ^ 2) ^ 0.5

        ' Point 1 must coincide with the trailing-edge point to within 0.1% of the chord in x and
        ' z and 1% in y. With a chord of 200, that allows 0.2, 2 and 0.2.
        X_Temp_Min = Math.Abs((Trailing_Edge - X_Temp(1)) / Temp_Dist_Max)
        Y_Temp_Max = Math.Abs((Y_Temp_1 - Y_Temp(1)) / Temp_Dist_Max)
        Z_Temp_Min = Math.Abs((Z_Temp_Max - Z_Temp(1)) / Temp_Dist_Max)

        If X_Temp_Min > 0.001 Or Y_Temp_Max > 0.01 Or Z_Temp_Min > 0.001 Then
            ErrorFlag = True
            Exit Sub
        End If

        ' Moves the leading edge to the origin and divides by the chord, so the trailing-edge
        ' point lies at distance 1.
        For I = 1 To Foil_Data_Count(Airfoil)
            X_Data(I) = ((X_Temp(I) - X_Temp(Point2)) / Temp_Dist_Max)
            Y_Data(I) = ((Y_Temp(I) - Y_Temp(Point2)) / Temp_Dist_Max)
            Temp_Z(I) = ((Z_Temp(I) - Z_Temp(Point2)) / Temp_Dist_Max)
        Next I
        For I = 1 To Foil_Data_Count(Airfoil)
            X_Temp(I) = X_Data(I)
            Y_Temp(I) = Y_Data(I)
            Z_Temp(I) = Temp_Z(I)
        Next I

        ' Rotates about the y axis by the angle of point 1 in the x-z plane. With cosine X1/r and
        ' sine Z1/r, point 1 maps to (r, Y1, 0). The rotation is skipped when point 1 has no x or
        ' z offset.
        Temp_Dist_Max = X_Temp(1) ^ 2 + Z_Temp(1) ^ 2
        If Temp_Dist_Max ^ 0.5 <> 0 Then
            Temp_Offset = Z_Temp(1) / Temp_Dist_Max ^ 0.5
            Temp_Rotate = X_Temp(1) / Temp_Dist_Max ^ 0.5
            For I = 1 To Foil_Data_Count(Airfoil)
                X_Data(I) = X_Temp(I) * Temp_Rotate + Z_Temp(I) * Temp_Offset
                Temp_Z(I) = Z_Temp(I) * Temp_Rotate - X_Temp(I) * Temp_Offset
            Next I
            For I = 1 To Foil_Data_Count(Airfoil)
                X_Temp(I) = X_Data(I)
                Z_Temp(I) = Temp_Z(I)
            Next I
        End If

        ' The same rotation in the x-y plane brings point 1 onto the positive x axis, so the chord
        ' lies along x.
        Temp_Dist_Max = X_Temp(1) ^ 2 + Y_Temp(1) ^ 2
        If Temp_Dist_Max ^ 0.5 <> 0 Then

            Temp_Offset = Y_Temp(1) / Temp_Dist_Max ^ 0.5
            Temp_Rotate = X_Temp(1) / Temp_Dist_Max ^ 0.5
            For I = 1 To Foil_Data_Count(Airfoil)
                X_Data(I) = X_Temp(I) * Temp_Rotate + Y_Temp(I) * Temp_Offset
                Y_Data(I) = Y_Temp(I) * Temp_Rotate - X_Temp(I) * Temp_Offset
            Next I
            For I = 1 To Foil_Data_Count(Airfoil)
                X_Temp(I) = X_Data(I)
                Y_Temp(I) = Y_Data(I)
            Next I
        End If
        ' Now find significantly near the apparent Leading_Edge
        Leading_Edge = 0
        ' Finds, among the interior points, the one farthest from the x axis; Leading_Edge holds
        ' that distance.
        J = 1
        For I = 2 To Foil_Data_Count(Airfoil) - 1
            If Math.Abs(Leading_Edge) < ((Y_Temp(I) ^ 2 + Z_Temp(I) ^ 2) ^ 0.5) Then
                J = I
                Leading_Edge = (Y_Temp(I) ^ 2 + Z_Temp(I) ^ 2) ^ 0.5
            End If
        Next I
        ' Rotates about the x axis so that point becomes (x, r, 0), putting it on the positive y
        ' side. If every point lies on the axis, nothing rotates.
        Temp_Dist_Max = (Y_Temp(J) ^ 2 + Z_Temp(J) ^ 2) ^ 0.5
        If Temp_Dist_Max <> 0 Then
            Temp_Offset = Z_Temp(J) / ((Y_Temp(J) ^ 2 + Z_Temp(J) ^ 2) ^ 0.5)
            Temp_Rotate = Y_Temp(J) / ((Y_Temp(J) ^ 2 + Z_Temp(J) ^ 2) ^ 0.5)

            For I = 1 To Foil_Data_Count(Airfoil)
                Y_Data(I) = Y_Temp(I) * Temp_Rotate + Z_Temp(I) * Temp_Offset
                Temp_Z(I) = Z_Temp(I) * Temp_Rotate - Y_Temp(I) * Temp_Offset
            Next I
        End If

        ' Any z left larger than 1e-10 means the points do not share a plane with the chord, and
        ' the data is rejected.
        For I = 1 To Foil_Data_Count(Airfoil)
            If Math.Abs(Temp_Z(I)) > 1.0E-10 Then
                ErrorFlag = True
                Exit Sub
            End If
        Next I

        ' Sets the traversal direction from the points two before and two after the leading edge:
        ' if the later one has the lower y, the whole list is reversed. With y = 0.02 before and
        ' -0.02 after, the order flips, and the point two after the leading edge ends up at 0.02.
        If Y_Data(Point2 + 2) < Y_Data(Point2 - 2) Then
            K = 1
            For I = Foil_Data_Count(Airfoil) To 1 Step -1
                X_Temp(K) = X_Data(I)
                Y_Temp(K) = Y_Data(I)
                K = K + 1
            Next I
            For I = 1 To Foil_Data_Count(Airfoil)
                X_Data(I) = X_Temp(I)
                Y_Data(I) = Y_Temp(I)
            Next I
        End If
        Exit Sub

' Any runtime error, such as an index outside the arrays near either end of the list, counts as a
' failed check.
Err_VerifyAirfoilFormat:
        ErrorFlag = True

    End Sub

End Class
