' Lets the user pick a license tier, shows its description and records the choice in the shared
' PendingLicenseType, which is compared with the current LicenseType and Expired_Flag. Continue is
' enabled only when that choice would change something, and it closes this form and opens
' frmRegisterC modally. Option Compare Text makes those string comparisons ignore case.
Option Compare Text

Friend Class frmRegisterA
	Inherits System.Windows.Forms.Form
	
	Private Sub frmRegisterA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Top = Form1.Top + 20
		' Centres horizontally on Form1, e.g. Left 100, Width 800 and own width 400 give 100 + 200
		' = 300; CInt rounds any half-pixel result.
		Me.Left = CInt(Form1.Left + (Form1.Width - Me.Width) / 2)
		' The earlier registration form is hidden while this one is shown.
		frmRegister.Hide()
		lblLicensedUser.Text = LicensedUser
		lblLicenseType.Text = LicenseType
		' All options start unchecked, so Continue stays disabled until a tier is clicked.
		RegisteredRegistration.Checked = False
		LimitedRegistration.Checked = False
		StudentRegistration.Checked = False
		FullRegistration.Checked = False
		TypeDescription.Text = ""
		ContinueRegistration.Enabled = False
	End Sub
	
	Private Sub CancelRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelRegistration.Click
		' Any runtime error jumps to the end label, so the handler exits silently.
		On Error GoTo ErrHandler
		RegisteredRegistration.Checked = False
		LimitedRegistration.Checked = False
		StudentRegistration.Checked = False
		FullRegistration.Checked = False
		TypeDescription.Text = ""
		Me.Close()
ErrHandler: 
	End Sub
	
	Private Sub ContinueRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ContinueRegistration.Click
		On Error GoTo ErrHandler
		' The description text is not cleared here, and PendingLicenseType stays set when the next
		' dialog opens.
		RegisteredRegistration.Checked = False
		LimitedRegistration.Checked = False
		StudentRegistration.Checked = False
		FullRegistration.Checked = False
		' Closing comes before Form1 is repainted and before frmRegisterC is shown, so this form
		' is not on screen behind that dialog.
		Me.Close()
		Form1.Refresh()
		frmRegisterC.ShowDialog()
ErrHandler: 
	End Sub
	
	''' <summary>
	''' Runs on Click, not CheckedChanged, so it fires only on user clicks.
	''' </summary>
	Private Sub RegisteredRegistration_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RegisteredRegistration.Click
		On Error GoTo ErrHandler
		TypeDescription.Text = "As a REGISTERED copy of AeroFoil, all of the calculations and displays will be available and the single-user license will not expire.  It will not be possible to save or print any results.  Registered users of AeroFoil will be notified of developments and improvements to the program.  Limited technical support will be available via e-mail.  At any time, the REGISTERED user may upgrade to a higher level."
		PendingLicenseType = "Registered"
		' Continue is blocked only when re-choosing the current, unexpired tier; with LicenseType
		' "Registered" and Expired_Flag True it is enabled, to allow renewal.
		If PendingLicenseType = LicenseType And Not Expired_Flag Then
			ContinueRegistration.Enabled = False
		Else
			ContinueRegistration.Enabled = True
		End If
ErrHandler: 
	End Sub
	
	Private Sub LimitedRegistration_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LimitedRegistration.Click
		On Error GoTo ErrHandler
		TypeDescription.Text = "With LIMITED registration of AeroFoil, all of the analysis features will be available and the single-user license will not expire.  The creation of new airfoils is unavailable.  Users of AeroFoil will be notified of developments and improvements to the program.  Technical support will be available via e-mail.  At any time, the LIMITED user may upgrade to full registration."
		PendingLicenseType = "Limited"
		' Same rule as for Registered, here for the "Limited" tier.
		If PendingLicenseType = LicenseType And Not Expired_Flag Then
			ContinueRegistration.Enabled = False
		Else
			ContinueRegistration.Enabled = True
		End If
ErrHandler: 
	End Sub
	
	Private Sub StudentRegistration_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StudentRegistration.Click
		On Error GoTo ErrHandler
		TypeDescription.Text = "The STUDENT version of AeroFoil is available only to a user who registers via e-mail from a valid educational mail address.  The single-user license will expire after one year.  Until that time, all of the features are available.  Users of AeroFoil will be notified of developments and improvements to the program.  Unlimited technical support will be available via e-mail.  At any time, the STUDENT user may upgrade to full registration."
		PendingLicenseType = "Student"
		' Same rule as for Registered, here for the "Student" tier.
		If PendingLicenseType = LicenseType And Not Expired_Flag Then
			ContinueRegistration.Enabled = False
		Else
			ContinueRegistration.Enabled = True
		End If
ErrHandler: 
	End Sub
	
	Private Sub FullRegistration_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FullRegistration.Click
		On Error GoTo ErrHandler
		TypeDescription.Text = "All features and options of AeroFoil are available and the single-user license will not expire.   Users of AeroFoil will be notified of developments and improvements to the program.  Unlimited technical support will be available via e-mail."
		PendingLicenseType = "Full"
		' Same rule as for Registered; a current unexpired Full license cannot be chosen again.
		If PendingLicenseType = LicenseType And Not Expired_Flag Then
			ContinueRegistration.Enabled = False
		Else
			ContinueRegistration.Enabled = True
		End If
ErrHandler: 
	End Sub
End Class
