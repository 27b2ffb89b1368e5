''' <summary>
''' Writes the current airfoil's coordinate table to a DXF drawing file, scaled to a chosen chord
''' length and shifted by offsets typed into the form. The save handler reads the scale and offsets,
''' asks for a path with a save dialog whose default name comes from the airfoil header, and stores
''' the chosen folder back into Airfoil_Directory. It then writes one ENTITIES section holding
''' whichever of three entity styles are checked: an old-style POLYLINE, an AcDb2dPolyline with hex
''' handles, or one LINE per consecutive pair of points. The form places itself relative to Form1,
''' and its help item opens a local HTML page.
''' </summary>
Friend Class frmDXFSave
    Inherits System.Windows.Forms.Form

    Private Sub frmDXFSave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Offsets this dialog 20 units right and down from the main form's corner, so it opens
        ' over Form1 instead of at the default position.
        Me.Top = My.Forms.Form1.Top + 20
        Me.Left = My.Forms.Form1.Left + 20
    End Sub

    Public Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        ' Before opening help, replaces Form1's Big_Picture image with whatever image the
        ' clipboard holds; GetImage returns Nothing when the clipboard has no image.
        My.Forms.Form1.Big_Picture.Image = My.Computer.Clipboard.GetImage()
        ' Opens HelpSavedxf.htm with its associated program, using the Help subfolder as the
        ' working directory; because "Help\" is appended directly, Current_Directory must already
        ' end with a separator.
        ShellExecute(0, Nothing, "HelpSavedxf.htm", Nothing, Current_Directory & "Help\", SW_SHOWNORMAL)

    End Sub

    Private Sub AirfoilSaveDXF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AirfoilSaveDXF.Click

        Dim Space_Position As Integer
        Dim Airfoil_Data_String As String
        Dim Airfoil_Data_Char As Integer
        Dim Header_String As String
        Dim Drawing_Scale As Double
        Dim X_Offset As Double
        Dim Y_Offset As Double
        Dim Z_Level As Double
        Dim Entity_Number As Integer

        '*******************************************************************
        ' Purpose:      Saves a DXF format drawing file m.Airfoil data xy-coordinat
        '               es in the format compatible with the option of displaydisplay using AcDb2dPolyLine.
        '*******************************************************************
        ' Uses:         control "CommonDialog1Save"
        '               Airfoil data
        '*******************************************************************
        ' Called by:    Controls on Form frmDXFSave
        '*******************************************************************
        If Foil_Data_Count(Airfoil) = 0 Then Exit Sub

        ' From here on any runtime error jumps to ErrorHandler1, which closes file 1 and reports;
        ' the empty-data check above exits before this without touching any file.
        On Error GoTo ErrorHandler1


        ' Val returns 0 for blank or non-numeric text, so an empty chord box falls back to a scale
        ' of 1 and the box is rewritten to show it. The scale is the drawn chord length, because
        ' every coordinate is divided by Chord(Airfoil) before being multiplied by it.
        Drawing_Scale = Val(Chord_Length.Text)
        If Drawing_Scale = 0 Then
            Drawing_Scale = 1
            Chord_Length.Text = "1.0"
        End If
        ' The offsets and the Z level also go through Val, so unreadable entries silently become
        ' 0.
        X_Offset = Val(X_Coordinate.Text)
        Y_Offset = Val(Y_Coordinate.Text)
        Z_Level = Val(Z_Coordinate.Text)

        Header_String = Header(Airfoil) & ".dxf"
        CommonDialog1Save.FileName = Header_String
        CommonDialog1Save.InitialDirectory = Airfoil_Directory
        CommonDialog1Save.Filter = "Drawing Files(*.dxf)|*.dxf| All Files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1
        CommonDialog1Save.InitialDirectory = Airfoil_Directory
        If (CommonDialog1Save.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            Exit Sub
        End If

        ' The chosen path becomes the airfoil's data file, so any later reader of
        ' Data_File(Airfoil) sees the DXF path.
        Data_File(Airfoil) = CommonDialog1Save.FileName

        Airfoil_Data_String = Data_File(Airfoil)
        Space_Position = Len(Airfoil_Data_String)
        ' Starts at the last character of the path; the loop below walks left from here.
        Airfoil_Data_Char = Asc(Mid(Airfoil_Data_String, Space_Position, 1))
        ' Scans back from the end of the chosen path to the last backslash (character 92) or "/"
        ' (47), so Airfoil_Directory keeps the folder with its trailing separator.
        Do Until Airfoil_Data_Char = 92 Or Airfoil_Data_Char = 47
            Space_Position = Space_Position - 1
            Airfoil_Data_Char = Asc(Mid(Airfoil_Data_String, Space_Position, 1))
        Loop

        ' For "C:\foils\a.dxf" the scan stops at position 9, giving "C:\foils\".
        Airfoil_Directory = Mid(Airfoil_Data_String, 1, Space_Position)

        Header_String = CommonDialog1Save.FileName

        ' Entity handles start at 40, written as Hex(40) = "28"; the AcDb2dPolyline and LINE
        ' blocks increment it for each entity they write.
        Entity_Number = 40
        ' File number 1 is fixed, and ErrorHandler1 closes the same number. OpenMode.Output
        ' creates or overwrites the file.
        FileOpen(1, Header_String, OpenMode.Output)
        '   4  1  3  7 10 13 16 19 22 25 28 31 34 37 40 43 46 49 52 55 58 61 64 67 70 73 76
        '   1123456789012345678901234567890123456789012345678901234567890123456789012345678601234567890
        PrintLine(1, " 0")
        ' Every DXF item is a group-code line followed by a value line: code 0 starts the section
        ' and code 2 names it. Only an ENTITIES section is written, with no HEADER or TABLES.
        PrintLine(1, "SECTION")
        PrintLine(1, " 2")
        PrintLine(1, "ENTITIES")

        '    ~~~~~~~~~~~~~~~~~~~~~POLY LINE format~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        '     0
        'POLYLINE
        ' 8
        '0
        '62
        ' 0
        ' 6
        'CONTINOUS
        '66
        ' 1
        '70
        ' 8
        'for I = 1 to 101
        ' 0
        'VERTEX
        ' 8
        '0
        '62
        ' 0
        ' 6
        'CONTINOUS
        '10
        '5.75
        '20
        '-.287
        '30
        '0.0
        '70
        ' 32
        'next I
        ' 0
        'SEQEND
        ' 8
        '0

        If ContinuousPolyLineFormat.Checked Then
            ' Old-style polyline: code 8 is layer "0", 62 is colour 0, 6 is the linetype, 66 = 1
            ' says VERTEX entities follow, and 70 holds the polyline flags. Each checked format is
            ' written independently, so ticking several puts overlapping copies of the outline in
            ' one file.
            PrintLine(1, " 0")
            PrintLine(1, "POLYLINE")
            PrintLine(1, " 8")
            PrintLine(1, "0")
            PrintLine(1, " 62")
            PrintLine(1, " 0")
            PrintLine(1, " 6")
            PrintLine(1, "CONTINUOUS")
            PrintLine(1, " 66")
            PrintLine(1, " 1")
            PrintLine(1, " 70")
            PrintLine(1, " 8")

            ' Space_Position is reused here as the point index from 1 to Foil_Data_Count; it no
            ' longer holds the path position.
            For Space_Position = 1 To Foil_Data_Count(Airfoil)
                PrintLine(1, " 0")
                PrintLine(1, "VERTEX")
                PrintLine(1, " 8")
                PrintLine(1, "0")
                PrintLine(1, " 62")
                PrintLine(1, " 0")
                PrintLine(1, " 6")
                PrintLine(1, "CONTINUOUS")
                PrintLine(1, " 10")
                ' X is normalised by chord, shifted by 0.5, then scaled and offset. For example,
                ' with Chord 2, x = 1, scale 10 and offset 0, the result is 10*(0.5+0.5) =
                ' 10.0000000. Y gets no 0.5 shift: y = 0.1 gives 0.5.
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_X(Space_Position, Airfoil) / Chord(Airfoil) + 0.5)) + X_Offset, 7))
                PrintLine(1, " 20")
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_Y(Space_Position, Airfoil) / Chord(Airfoil))) + Y_Offset, 7))
                PrintLine(1, " 30")
                PrintLine(1, FormatNumber(Z_Level, 7))
                PrintLine(1, " 70")
                PrintLine(1, " 32")
            Next Space_Position
            ' SEQEND closes the vertex list announced by code 66 on the POLYLINE.
            PrintLine(1, " 0")
            PrintLine(1, "SEQEND")
            PrintLine(1, " 8")
            PrintLine(1, "0")
        End If


        '    ~~~~~~~~~~~~~~~~~~~~~2D POLY LINE format  see the DXF 2D Polyline Case Study ~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        '     0
        'POLYLINE
        '  5
        '21
        '100
        'AcDbEntity
        '  8
        '0
        '100
        'AcDb2dPolyline
        ' 66
        '     1
        ' 10
        '0.0
        ' 20
        '0.0
        ' 30
        '0.0
        '  0
        'VERTEX
        '  5
        '22
        '100
        'AcDbEntity
        '  8
        '0
        '100
        'AcDbVertex
        '100
        'AcDb2dVertex
        ' 10
        '5.75
        ' 20
        '-.287
        ' 30
        '0.0
        '  0
        'VERTEX
        '  5
        '23
        '100
        'AcDbEntity
        '  8
        '      0
        '100
        'AcDbVertex
        '100
        'AcDb2dVertex
        ' 10
        '5.8
        ' 20
        '-.287
        ' 30
        '0.0
        '....
        '  0
        'SEQEND
        '  5
        '22
        '100
        'AcDbEntity
        '  8
        '0

        If AcDb2dPolyLineFormat.Checked Then
            ' In the subclassed form, code 5 is the entity handle in hex and the 100 lines are
            ' subclass markers. The POLYLINE's own 10/20/30 point is written as 0,0,0, while the
            ' outline points go on the vertices.
            PrintLine(1, "  0")
            PrintLine(1, "POLYLINE")
            PrintLine(1, "  5")
            PrintLine(1, Hex(Entity_Number))
            PrintLine(1, "100")
            PrintLine(1, "AcDbEntity")
            PrintLine(1, "  8")
            PrintLine(1, "0")
            PrintLine(1, "100")
            PrintLine(1, "AcDb2dPolyline")
            PrintLine(1, " 66")
            PrintLine(1, "     1")
            PrintLine(1, " 10")
            PrintLine(1, "0.0")
            PrintLine(1, " 20")
            PrintLine(1, "0.0")
            PrintLine(1, " 30")
            PrintLine(1, "0.0")

            For Space_Position = 1 To Foil_Data_Count(Airfoil)
                ' The handle increments before each vertex. With 3 points, the polyline is 28, the
                ' vertices are 29, 2A and 2B, and the SEQEND is 2C.
                Entity_Number = Entity_Number + 1
                PrintLine(1, "  0")
                PrintLine(1, "VERTEX")
                PrintLine(1, "  5")
                PrintLine(1, Hex(Entity_Number))
                PrintLine(1, "100")
                PrintLine(1, "AcDbEntity")
                PrintLine(1, "  8")
                PrintLine(1, "0")
                PrintLine(1, "100")
                PrintLine(1, "AcDbVertex")
                PrintLine(1, "100")
                PrintLine(1, "AcDb2dVertex")
                PrintLine(1, " 10")
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_X(Space_Position, Airfoil) / Chord(Airfoil) + 0.5)) + X_Offset, 7))
                PrintLine(1, " 20")
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_Y(Space_Position, Airfoil) / Chord(Airfoil))) + Y_Offset, 7))
                PrintLine(1, " 30")
                PrintLine(1, FormatNumber(Z_Level, 7))
            Next Space_Position

            Entity_Number = Entity_Number + 1
            PrintLine(1, "  0")
            PrintLine(1, "SEQEND")
            PrintLine(1, "  5")
            PrintLine(1, Hex(Entity_Number))
            PrintLine(1, "100")
            PrintLine(1, "AcDbEntity")
            PrintLine(1, "  8")
            PrintLine(1, "0")
        End If
        '    ~~~~~~~~~~~~~~~~~~~~~LINE format see the DXF Line case study~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        '  0
        'LINE
        '  5
        '2A
        '100
        'AcDbEntity
        '  8
        'xxxxxxxx
        '100
        'AcDbLine
        ' 10
        '2.00
        ' 20
        '7.25
        ' 30
        '0.0
        ' 11
        '2.5
        ' 21
        '7.50
        ' 31
        '0.0
        '.....
        If LineFormat.Checked Then
            ' Writes one LINE per adjacent pair of points, so N points give N-1 segments from
            ' point i (codes 10/20/30) to point i+1 (codes 11/21/31). A single point gives no
            ' lines, and the last point is not joined back to the first.
            For Space_Position = 1 To Foil_Data_Count(Airfoil) - 1
                PrintLine(1, "  0")
                PrintLine(1, "LINE")
                PrintLine(1, "  5")
                ' Starts from whatever Entity_Number the earlier blocks left: 40 (hex 28) when the
                ' AcDb2dPolyline option is off.
                PrintLine(1, Hex(Entity_Number))
                PrintLine(1, "100")
                PrintLine(1, "AcDbEntity")
                PrintLine(1, "  8")
                PrintLine(1, "0")
                PrintLine(1, "100")
                PrintLine(1, "AcDbLine")
                PrintLine(1, " 10")
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_X(Space_Position, Airfoil) / Chord(Airfoil) + 0.5)) + X_Offset, 7))
                PrintLine(1, " 20")
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_Y(Space_Position, Airfoil) / Chord(Airfoil))) + Y_Offset, 7))
                PrintLine(1, " 30")
                PrintLine(1, FormatNumber(Z_Level, 7))
                PrintLine(1, " 11")
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_X(Space_Position + 1, Airfoil) / Chord(Airfoil) + 0.5)) + X_Offset, 7))
                PrintLine(1, " 21")
                PrintLine(1, FormatNumber((Drawing_Scale * (Air_Foil_Data_Y(Space_Position + 1, Airfoil) / Chord(Airfoil))) + Y_Offset, 7))
                PrintLine(1, " 31")
                PrintLine(1, FormatNumber(Z_Level, 7))
                Entity_Number = Entity_Number + 1
            Next Space_Position
        End If

        ' ENDSEC closes ENTITIES and EOF ends the file; both are written whichever options are
        ' checked, so with none checked the file holds an empty section.
        PrintLine(1, "  0")
        PrintLine(1, "ENDSEC")
        PrintLine(1, "  0")
        PrintLine(1, "EOF")
        FileClose(1)     ' Close the file.
        ' Reached only after the whole file has been written and closed.
        My.Forms.Form1.SaveDirectoryInformation()
        Exit Sub

ErrorHandler1:
        FileClose(1)
        ' Errors numbered 1 to 32000 get a message pointing at the title lines, because the
        ' dialog's default name is built from Header(Airfoil); other error numbers exit without a
        ' message.
        Select Case Err.Number
            Case 1 To 32000
                MsgBox("The preliminary file name is created using the Airfoil title lines." & Chr(13) & Chr(10) & "One or more may contain characters which are invalid in a file name.")
        End Select
        Exit Sub
    End Sub

End Class
