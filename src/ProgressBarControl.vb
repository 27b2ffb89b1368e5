''' <summary>
''' Defines a window type built on the standard Windows Forms form class.
''' </summary>
Public Class ProgressBarControl
	Inherits System.Windows.Forms.Form
End Class
