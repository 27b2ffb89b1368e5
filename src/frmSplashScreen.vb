''' <summary>
''' Shown by Form1_Load while the program starts: the version and the licence holder and type.
''' It closes itself after the timer's two seconds, or on a click.
''' </summary>
Friend Class frmSplashScreen
	Inherits System.Windows.Forms.Form

	Private Sub frmSplashScreen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		lblVersion.Text = "Version " & AeroFoilVersion
		lblLicensedUser.Text = "Licensed to: " & LicensedUser
		lblLicenseType.Text = "License Type: " & LicenseType
		SplashTimer.Enabled = True
	End Sub

	Private Sub SplashTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SplashTimer.Tick
		SplashTimer.Enabled = False
		Me.Close()
	End Sub

	Private Sub frmSplashScreen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Click, lblTitle.Click, lblVersion.Click, lblLicensedUser.Click, lblLicenseType.Click
		SplashTimer.Enabled = False
		Me.Close()
	End Sub
End Class
