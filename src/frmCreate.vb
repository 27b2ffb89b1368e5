' Option Strict Off permits late binding and implicit narrowing conversions, such as Double to
' Integer, without compile errors in this class.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCreate
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only when Disposing is True, meaning Dispose was called
		' from code; on the finalizer path they are skipped.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form's cleanup runs on both paths, after any components are released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' WithEvents lets handler methods attach to these controls through Handles clauses.
	''' </summary>
	Public WithEvents Cancel As System.Windows.Forms.Button
	Public WithEvents UpdateCalcs As System.Windows.Forms.Button
	Public WithEvents Pressure_Recovery_Slope_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents End_Slope_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents End_V_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents Pressure_Recovery_Magnitude_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents Sixth As System.Windows.Forms.RadioButton
	Public WithEvents Fifth As System.Windows.Forms.RadioButton
	Public WithEvents Forth As System.Windows.Forms.RadioButton
	Public WithEvents Third As System.Windows.Forms.RadioButton
	Public WithEvents Second As System.Windows.Forms.RadioButton
	Public WithEvents First As System.Windows.Forms.RadioButton
	Public WithEvents Slope_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents Chord_Location_Bar As System.Windows.Forms.HScrollBar
	''' <summary>
	''' The two dialogs are declared without WithEvents, so their events cannot be bound with
	''' Handles clauses.
	''' </summary>
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents Restore_Previous As System.Windows.Forms.Button
	Public WithEvents Airfoil_Name As System.Windows.Forms.TextBox
	Public WithEvents Alpha_Adjust_Bar As System.Windows.Forms.VScrollBar
	Public WithEvents Create_Button As System.Windows.Forms.Button
	Public WithEvents Trailing_Edge_Slope As System.Windows.Forms.Label
#End Region
	''' <summary>
	''' A VB upper bound of 250 gives indices 0 through 250, so each of these arrays holds 251
	''' elements.
	''' </summary>
	Dim Spline_Coef(250) As Double
	Dim Spline_Count As Integer
	Dim Theta_X(250) As Double
	Dim Y_Temp(250) As Double


	Dim frmCreateErrorFlag As Boolean
	Dim Front_Control As Boolean
	Dim Recovery_Control As Boolean

	''' <summary>
	''' These snapshot fields match the 251-element size of the working arrays above.
	''' </summary>
	Dim Foil_Data_Count_Save As Integer
	Dim Header_Save As String
	Dim Air_Foil_Data_X_Save(250) As Double
	Dim Air_Foil_Data_Y_Save(250) As Double


	''' <summary>
	''' These arrays hold 131 elements (indices 0 to 130).
	''' </summary>
	Dim Q_Temp(130) As Double
	Dim Angle_Temp(130) As Double
	''' <summary>
	''' These derivative and coefficient arrays hold 182 elements each (indices 0 to 181).
	''' </summary>
	Dim dX_dTheta(181) As Double
	Dim dY_dTheta(181) As Double
	Dim dX_Coef(181) As Double
	Dim dY_Coef(181) As Double
End Class
