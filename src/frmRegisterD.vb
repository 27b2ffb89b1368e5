' Dialog for a license registration that is still pending. On load it hides frmRegister, sits 20
' pixels below Form1's top, centres itself horizontally over Form1 and shows the pending user and
' license type. Three checkable options (restart, resend, continue) are kept mutually exclusive by
' their click handlers, and picking one enables the Continue button. Restart deletes the
' pending-license file and clears LicensePending; continue and resend close this form and open
' frmRegisterE or frmRegisterC modally.
Option Strict Off
Option Explicit On
Friend Class frmRegisterD
	Inherits System.Windows.Forms.Form
	Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	
	Private Const SW_SHOW As Short = 5
	Dim InitialLoad As Boolean
	
	Private Sub frmRegisterD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		InitialLoad = True
		frmRegister.Hide()
		Me.Top = Form1.Top + 20
		' With Form1.Left 100, Form1.Width 800 and Me.Width 400, Left becomes 100 + (800 - 400) /
		' 2 = 300.
		Me.Left = CInt(Form1.Left + (Form1.Width - Me.Width) / 2)
		lblLicensedUser.Text = PendingLicensedUser & " (Pending)"
		lblLicenseType.Text = PendingLicenseType & " (Pending)"
		Restart.Checked = False
		ReSend.Checked = False
        Continue_Renamed.Checked = False
        ' Continue stays disabled until the user clicks one of the three options.
        ContinueRegistration.Enabled = False
	End Sub
	
	Private Sub ContinueRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ContinueRegistration.Click
		
		If Restart.Checked = True Then ' Cancel and start a new registration process
            ' The path is plain concatenation, so Current_Directory must end with a path
            ' separator.
            Kill(Current_Directory & "PendingLicense.txt")
            LicensePending = False
            Me.Close()
        End If
		If Continue_Renamed.Checked = True Then ' Continue with this registration
			Me.Close()
			Form1.Refresh()
			frmRegisterE.ShowDialog()
		End If
		If ReSend.Checked = True Then ' Re-send the serial number
			Me.Close()
            Form1.Refresh()
            frmRegisterC.ShowDialog()
		End If
	End Sub
	
	Private Sub CancelRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelRegistration.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' These handlers run on Click, so setting Checked from code does not re-enter them.
	''' </summary>
	Private Sub ReSend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReSend.Click
		Restart.Checked = False
		ReSend.Checked = True
        Continue_Renamed.Checked = False
        ContinueRegistration.Enabled = True
    End Sub
	
	Private Sub Restart_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Restart.Click
		' The first Restart click after load is swallowed: it unchecks Restart and clears the flag
		' instead of selecting it.
		If InitialLoad = True Then
			Restart.Checked = False
			InitialLoad = False
		Else
			Restart.Checked = True
			ReSend.Checked = False
            Continue_Renamed.Checked = False
            ContinueRegistration.Enabled = True
        End If
    End Sub
	
	Private Sub Continue_Renamed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Continue_Renamed.Click
		Restart.Checked = False
		ReSend.Checked = False
        Continue_Renamed.Checked = True
        ContinueRegistration.Enabled = True
    End Sub
End Class
