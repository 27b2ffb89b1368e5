Partial Class frmCreate
    Inherits System.Windows.Forms.Form

    Public WithEvents End_Magnitude As Label
    Public WithEvents Entry_Slope As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Pressure_Recovery_Magnitude As Label
    Public WithEvents Slope_Degree As Label
    Public WithEvents Chord_X As Label
    Public WithEvents Label2 As Label
    Public WithEvents A_O_A_Display As Label
    Public WithEvents Pitch As Label
    Public WithEvents Lift As Label
    Public WithEvents Thickness_Label As Label
    Public WithEvents Label10 As Label
End Class
