Option Compare Text

''' <summary>
''' First step of registration: shows the current licence, then Continue goes on to the pending
''' registration (frmRegisterD) or to the choice of a new licence type (frmRegisterA).
''' </summary>
Friend Class frmRegister
	Inherits System.Windows.Forms.Form

	Private Sub frmRegister_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Top = Form1.Top + 20
		Me.Left = CInt(Form1.Left + (Form1.Width - Me.Width) / 2)
		lblLicensedUser.Text = LicensedUser
		lblLicenseType.Text = LicenseType
		lblLicenseNumber.Text = LicenseNumber
	End Sub

	Private Sub CancelRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelRegistration.Click
		Me.Close()
	End Sub

	Private Sub ContinueRegistration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ContinueRegistration.Click
		' Any error jumps to the end of the sub and is otherwise ignored.
		On Error GoTo ErrHandler
		If LicensePending = True Then
			frmRegisterD.ShowDialog()
		Else
			frmRegisterA.ShowDialog()
		End If
		Me.Close()
ErrHandler: 
	End Sub
End Class
