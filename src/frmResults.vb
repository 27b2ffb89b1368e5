' Prints the results text box: the Print menu item builds a portrait print document with 100-unit
' margins, shows the print dialog, and prints only when the user confirms with OK. Printing raises
' the page handler, which draws the text in Courier New at Screen_Font_Size. Any exception during
' setup or printing is reported in a message box with the error number.
Option Strict Off
Option Explicit On
Friend Class frmResults
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Prints the text of Text1 on one page only; text that does not fit inside the
    ''' page bounds is cut off.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
        Dim printFont As New System.Drawing.Font("Courier New", Screen_Font_Size)
        Dim myBrush As New System.Drawing.SolidBrush(Color.FromArgb(255, 0, 0, 0))

        Dim crColor As New Rectangle(frmDisplay.Picture1.Left, 0.5 * printFont.GetHeight, frmDisplay.Picture1.Width, printFont.GetHeight)
        ' The text is laid out against the full page bounds, so the margins set in mnuPrint_Click
        ' do not bound it.
        Dim crRectangle As Rectangle = e.PageBounds

        e.Graphics.DrawString(Text1.Text, printFont, myBrush, crRectangle)
        ' A new font and brush are made on each page call, so both are disposed right after
        ' drawing.
        printFont.Dispose()
        myBrush.Dispose()

        e.HasMorePages = False

    End Sub
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
        Try
            Dim PrintDocument As New Drawing.Printing.PrintDocument
            ' The handler is attached before Print, since Print raises PrintPage for each page.
            AddHandler PrintDocument.PrintPage, AddressOf PrintDocument_PrintPage
            PrintDocument.DefaultPageSettings.Landscape = False
            Dim margins As New System.Drawing.Printing.Margins(100, 100, 100, 100)
            PrintDocument.DefaultPageSettings.Margins = margins

            ' Linking the document lets the dialog apply the chosen printer settings to it.
            PrintDialog1.Document = PrintDocument

            Dim objResult As Windows.Forms.DialogResult = PrintDialog1.ShowDialog
            If objResult = Windows.Forms.DialogResult.OK Then
                PrintDocument.Print()
            End If
        Catch exc As Exception
            MsgBox("Error number " & Str(Err.Number) & " has occured in the mnuPrint_Click subroutine." & vbCrLf & "Please report all errors to support@company.example")

        End Try
    End Sub
    Private Sub frmResults_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
    End Sub
End Class
