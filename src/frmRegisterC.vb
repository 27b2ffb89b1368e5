Option Compare Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Globalization.CultureInfo
Imports System.Globalization.NumberFormatInfo
Imports System.Windows.Forms.Clipboard
Imports System.Management
Imports System.Timers
Friend Class frmRegisterC
	Inherits System.Windows.Forms.Form
	Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
	Private Const SW_SHOW As Short = 5
	
	Private Sub CancelRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelRegistration.Click
		On Error GoTo OtherErrorHandler
		
		PendingLicensedUser = ""
		PendingLicenseNumber = ""
		PendingLicenseType = ""
		Kill(Current_Directory & "PendingLicense.txt")
		
OtherErrorHandlerExit: 
		Me.Close()
		Exit Sub
OtherErrorHandler: 
		GoTo OtherErrorHandlerExit
	End Sub
	
	Private Sub frmRegisterC_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Top = Form1.Top + 20
		Me.Left = Form1.Left + ((Form1.Width - Me.Width) / 2)
		
		' hide the register form
		frmRegisterA.Hide()
		lblLicensedUser.Text = LicensedUser
		If LicensePending Then
			NewLicenseName.Text = PendingLicensedUser
		Else
			NewLicenseName.Text = ""
		End If
		lblPendingType.Text = PendingLicenseType
		lblLicenseType.Text = LicenseType
	End Sub
	
	Private Sub EMailRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EMailRegistration.Click
		On Error GoTo OtherErrorHandler
		
		Dim mystring As String
		Dim LicenseType As String
		Dim Address As String
		Dim Email As String
		
		Dim I As Integer
		I = Form1.SoundsLike(NewLicenseName.Text)
		
		Dim Email_IsValid As Boolean
		Email = EMailAddress.Text
		Email_IsValid = System.Text.RegularExpressions.Regex.Match(Email, "^(?("")("".+?""@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,6}))$", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Success
		If Not Email_IsValid Then
			MsgBox("Please enter a valid e-mail address.")
			Exit Sub
		End If
		
		If (((I < 400) Or (Len(NewLicenseName.Text) < 6))) Then
			MsgBox("There is insufficient information given for the License name." & Chr(13) & Chr(10) & "Please enter another name.")
			Exit Sub
		End If
		
		GenerateLicense()
		EMailRegistration.Enabled = True
		
		LicensePending = True
		LicenseType = "Register"
		If (Module1.LicenseType = "Unregistered") Then 
			If (PendingLicenseType = "Registered") Then 
				LicenseType = LicenseType & "1"
			ElseIf (PendingLicenseType = "Limited") Then 
				LicenseType = LicenseType & "2"
			ElseIf (PendingLicenseType = "Student") Then 
				LicenseType = LicenseType & "3"
			Else 
				LicenseType = LicenseType & "4"
			End If
		ElseIf (Module1.LicenseType = "Registered") Then 
			If (PendingLicenseType = "Limited") Then 
				LicenseType = LicenseType & "1-2"
			ElseIf (PendingLicenseType = "Student") Then 
				LicenseType = LicenseType & "1-3"
			Else 
				LicenseType = LicenseType & "1-4"
			End If
		ElseIf (Module1.LicenseType = "Limited") Then 
			LicenseType = LicenseType & "2-4"
		ElseIf (Module1.LicenseType = "Student") Then 
			If (PendingLicenseType = "Limited") Then 
				LicenseType = LicenseType & "3-2"
			Else
				LicenseType = LicenseType & "3-4"
			End If
		End If
		mystring = "License Name: " & PendingLicensedUser & "  " & PendingLicenseType & "    Serial Number: " & PendingLicenseNumber
		mystring = "Address=" & LicenseType & "&EMail=" & Email & "&License=" & mystring
		Process.Start("https://EltaVo.com/RegisterEmail.php?" & mystring)
		Me.Close()
		
OtherErrorHandlerExit: 
		Exit Sub
OtherErrorHandler: 
		GoTo OtherErrorHandlerExit
	End Sub
	
	Private Sub GenerateLicense()
		Dim strComputer As String = String.Empty
		Dim strDrive As String = Path.GetPathRoot("C:")
		strDrive = Replace(strDrive, "\", String.Empty)
		Dim strDriveSerial As String = String.Empty
		
		On Error GoTo OtherErrorHandler
		
		PendingLicensedUser = NewLicenseName.Text
		
		Dim UserCheck As Integer = Form1.SoundsLike(PendingLicensedUser)
		Dim VersionCheck As Integer = Form1.SoundsLike(AeroFoilVersion)
		Dim TypeCheck As Integer = Form1.SoundsLike(PendingLicenseType)
		
		Dim mbsObject As New Management.ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
		
		Using query As New Management.ManagementObjectSearcher("SELECT VolumeSerialNumber FROM Win32_LogicalDisk Where Name = '" & strDrive & "'")
			Using queryCollection As Management.ManagementObjectCollection = query.Get()
				For Each dsk As Management.ManagementObject In queryCollection
					strDriveSerial = dsk("VolumeSerialNumber")
					Exit For
				Next
			End Using
		End Using
		
		' get the sound like DriveCheck value
		Dim DriveCheck As String
		DriveCheck = Form1.SoundsLike(strDriveSerial)
		If DriveCheck = "0" Then
			LicenseMessage = "You are attempting to install this program on a non-standard" & Chr(13) & Chr(10) & "storage device.  The most likely cause of this is installation" & Chr(13) & Chr(10) & "on a removable memory card.  This operation is not currently" & Chr(13) & Chr(10) & "allowed.  Please contact norvedex@EltaVo.com for" & Chr(13) & Chr(10) & "additional details."
			Expired_Flag = True
			GoTo OtherErrorHandlerExit
		End If
		
		Dim CurrentDate As Integer = Today.ToOADate
		Dim CurrentTime As Integer = (TimeOfDay.ToOADate * 100000)
		PendingLicenseNumber = Hex(VersionCheck) & "-" & Hex(DriveCheck) & "-" & Hex(CurrentDate) & "-" & Hex(CurrentTime) & "-" & Hex(UserCheck) & "-" & Hex(TypeCheck)
		PendingLicenseNumber = PendingLicenseNumber & "-" & Hex(Form1.SoundsLike(PendingLicenseNumber))
		
		' write out this Pending file
		FileOpen(1, Current_Directory & "PendingLicense.txt", OpenMode.Output)
		PrintLine(1, "Do not edit this file.  It contains your license information for the AeroFoil Program.")
		PrintLine(1)
		PrintLine(1, "License Name: " & PendingLicensedUser)
		PrintLine(1, "Serial Number: " & PendingLicenseNumber)
		PrintLine(1, "Registration: ")
		PrintLine(1)
		FileClose(1)
		
OtherErrorHandlerExit: 
		Exit Sub
OtherErrorHandler: 
		GoTo OtherErrorHandlerExit
	End Sub
End Class
