Option Strict Off

' Stand-in for the image members of My.Computer.Clipboard (Clear, SetImage, GetImage): under Mono
' SetImage then GetImage gives Nothing, so a copy of the last image is kept inside the program and
' each GetImage gives a new copy of it, as the clipboard does. The text members go to the real
' clipboard.
Namespace My
    Partial Friend Class MyComputer
        Private ReadOnly Kept_Clipboard As New ImageClipboard

        Public Shadows ReadOnly Property Clipboard() As ImageClipboard
            Get
                Return Kept_Clipboard
            End Get
        End Property
    End Class

    Friend Class ImageClipboard
        Private Kept_Image As Image

        Public Sub Clear()
            Kept_Image = Nothing
            System.Windows.Forms.Clipboard.Clear()
        End Sub

        Public Sub SetImage(Picture As Image)
            Kept_Image = CType(Picture.Clone(), Image)
        End Sub

        Public Function GetImage() As Image
            If Kept_Image Is Nothing Then Return Nothing
            Return CType(Kept_Image.Clone(), Image)
        End Function

        Public Sub SetText(Text As String)
            System.Windows.Forms.Clipboard.SetText(Text)
        End Sub

        Public Function GetText() As String
            Return System.Windows.Forms.Clipboard.GetText()
        End Function
    End Class
End Namespace
