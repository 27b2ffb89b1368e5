' Fills the About dialog with the current license details and lets the user open a support web
' page carrying their user name and license number. Runtime errors in either handler are reported
' by number in a message box.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmAbout
    Inherits System.Windows.Forms.Form
    'ShellExecute() can be used to start EMail, Web apps, etc
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Private Const SW_SHOW As Short = 5

    Private Sub frmAbout_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler

        ' Offsets the dialog by 20 from Form1's corner, so Form1 at (100, 200) puts this dialog at
        ' (120, 220).
        Me.Top = Form1.Top + 20
        Me.Left = Form1.Left + 20


        'Do not purposely change the meaning or appearance of the following licensing message
        lblLicensedUser.Text = LicensedUser
        lblLicenseNumber.Text = LicenseNumber
        If LicenseType = "Student" Then
            ' LicenseExpirationDate holds an OLE Automation date number, which is shown here in
            ' long date format.
            lblExtraInformation.Text = "Student version expires " + Format(Date.FromOADate(LicenseExpirationDate), "D")
        Else
            lblExtraInformation.Text = "License Type: " + LicenseType
        End If
        If LicenseType = "Unregistered" Then
            ' Unregistered copies cannot open the support page.
            TechSupportEMail.Enabled = False
        End If
        If LicensePending Then
            lblExtraInformation.Text = (lblExtraInformation.Text + vbCrLf + "License type " + PendingLicenseType + " is pending")
        Else
            lblExtraInformation.Text = ""
        End If
        Exit Sub
ErrorHandler:
        MsgBox("Error number " + Str(Err.Number) + " has occured when the About Form was opened.")

    End Sub

    Sub TechSupportEMail_Click(eventSender As Object, eventArgs As EventArgs) Handles TechSupportEMail.Click
        On Error GoTo ErrorHandler

        Dim Parameters As String
        ' Appending "" turns Nothing into an empty string, and escaping keeps spaces or ampersands
        ' from splitting the query.
        Parameters = "UserName=" + Uri.EscapeDataString(LicensedUser & "") + "&License=" + Uri.EscapeDataString(LicenseNumber & "")
        System.Diagnostics.Process.Start("https://support.example/TechSupport.php?" + Parameters)

        Exit Sub
ErrorHandler:
        MsgBox("Error number " + Str(Err.Number) + " has occured when the support page was opened.")

    End Sub


End Class
