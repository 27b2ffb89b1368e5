Partial Public Class frmDisplay
	Inherits System.Windows.Forms.Form

	Public Sub mnuSaveImage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveImage.Click
        Dim FileDirNam, FileExt As String
        Dim Pos As Integer
        Dim FileNum, i As Integer
        Dim myBitmap As New Bitmap(Picture1.Width, Picture1.Height)

        ' Any error jumps to File_Error, which tells the user the image was not saved.
        On Error GoTo File_Error
        FileDirNam = ""
        If Form1.mnuGraphVsAlpha.Checked = True Then


            '-----------------------------------------------------------------------------------------------
            ' This is not a ideal menthod of getting the airfoils entered since i
            ' think that value should be stored at header (16)
            '-----------------------------------------------------------------------------------------------

            For FileNum = 0 To Num_Airfoil - 1
                FileDirNam = FileDirNam & Header(FileNum)
                ' With two airfoils A and B this gives "A & B vs Alpha".
                If FileNum <> (Num_Airfoil - 1) Then
                    FileDirNam = FileDirNam & " & "
                End If
            Next FileNum
            FileDirNam = FileDirNam & " vs Alpha"
        End If
        If Form1.mnuLiftVsDrag.Checked = True Then
            '-----------------------------------------------------------------------------------------------
            ' This is not a ideal menthod of getting the airfoils entered since i
            ' think that value should be stored at header (16)
            '-----------------------------------------------------------------------------------------------

            For FileNum = 0 To Num_Airfoil - 1
                FileDirNam = FileDirNam & Header(FileNum)
                If FileNum <> (Num_Airfoil - 1) Then
                    FileDirNam = FileDirNam & " & "
                End If
            Next FileNum
            FileDirNam = FileDirNam & " Drag Polar"
        End If
        If Form1.mnuGraphVelocityVsAirfoil.Checked = True Then
            ' This replaces any name built above rather than appending.
            FileDirNam = Header(Airfoil) & " Velocity vs Airfoil"
        End If
        CommonDialog1Save.FileName = FileDirNam
        CommonDialog1Save.InitialDirectory = Airfoil_Directory
        CommonDialog1Save.Filter = "(*.jpg)|*.jpg| (*.bmp)|*.bmp| (*.gif)|*.gif"

        CommonDialog1Save.FilterIndex = 1
        ' This overrides the Airfoil_Directory set above.
        CommonDialog1Save.InitialDirectory = Results_Directory

        If CommonDialog1Save.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
        Else
            My.Computer.Clipboard.Clear()
            mnuSaveImage.Checked = True

            ' The image is taken from the clipboard after Redraw, so the clipboard is cleared
            ' first. If no image arrives, GetImage returns Nothing and the Save call below fails.
            Redraw()

            mnuSaveImage.Checked = False
            myBitmap.Dispose()
            myBitmap = My.Computer.Clipboard.GetImage()

            ' The stored data file path for this airfoil is overwritten with the image path.
            Data_File(Airfoil) = CommonDialog1Save.FileName
            FileDirNam = Data_File(Airfoil)

            FileNum = Len(FileDirNam)

            ' Walks back from the end to the last character with code 92, a backslash, or 47, "/".
            ' Results_Directory keeps that trailing separator, so the next dialog opens in this
            ' folder.
            Pos = Asc(Mid(FileDirNam, FileNum, 1))
            Do Until Pos = 92 Or Pos = 47
                FileNum = FileNum - 1
                Pos = Asc(Mid(FileDirNam, FileNum, 1))
            Loop

            Results_Directory = Mid(FileDirNam, 1, FileNum)

            FileDirNam = CommonDialog1Save.FileName

            ' FilterIndex is 1-based in filter order. The format follows the chosen filter, not
            ' the typed extension.
            If CommonDialog1Save.FilterIndex = 1 Then
                myBitmap.Save(FileDirNam, System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf CommonDialog1Save.FilterIndex = 2 Then
                myBitmap.Save(FileDirNam, System.Drawing.Imaging.ImageFormat.Bmp)

            ElseIf CommonDialog1Save.FilterIndex = 3 Then
                myBitmap.Save(FileDirNam, System.Drawing.Imaging.ImageFormat.Gif)
            End If

            My.Computer.Clipboard.Clear()
        End If

        myBitmap.Dispose()
        Exit Sub
File_Error:
        If myBitmap IsNot Nothing Then myBitmap.Dispose()
        MsgBox("The image could not be saved: " & Err.Description, MsgBoxStyle.Exclamation)
    End Sub

End Class
