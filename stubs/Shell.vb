Option Strict Off

Imports System.IO

' Stand-in for shell32.dll's ShellExecute, which Mono cannot load. The Windows folder and file
' are turned into a local path (the drive "C:\" to the program's own folder, backslashes to '/').
' A file that exists is opened with the desktop's opener, xdg-open, through Process.Start (Mono
' runs a non-executable file itself and fails, so the opener is named), and a value above 32 is
' returned; a missing file returns 2 (file not found) and a file with no opener 31 (no
' association), as the Windows call does.
Module Shell32
    Public Function ShellExecute(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
        Dim Local_File As String = lpDirectory & lpFile
        If Local_File.StartsWith("C:\", StringComparison.OrdinalIgnoreCase) Then
            Local_File = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Local_File.Substring(3))
        End If
        Local_File = Local_File.Replace("\", "/")
        If Not File.Exists(Local_File) Then Return 2
        Try
            Process.Start("xdg-open", """" & Local_File & """")
        Catch
            Return 31
        End Try
        Return 42
    End Function
End Module
