' Renames the selected airfoil: typing updates Header(Airfoil) live, Cancel restores the name
' saved at load, and UpdateCalcs keeps the edit, derives the data file name and relabels the
' matching menu.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Friend Class frmRename
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Captured at load so Cancel can undo the live edits.
	''' </summary>
	Dim Original_Name_Save As String
	
	Private Sub frmRename_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo L0
		Me.Top = Form1.Top + 20
		Me.Left = Form1.Left + 20
		Original_Name.Text = Header(Airfoil)
		Original_Name_Save = Original_Name.Text
		New_Name.Text = ""
L0: 
	End Sub
	
	Private Sub New_Name_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles New_Name.TextChanged
		' Clearing the box keeps the last typed name rather than blanking the header.
		If New_Name.Text <> "" Then Header(Airfoil) = New_Name.Text
	End Sub
	
	Private Sub UpdateCalcs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpdateCalcs.Click
		On Error GoTo L0
		Recalculation_Flag = True
		' A header of "Wing" gives "Wing.dat".
		Data_File(Airfoil) = Header(Airfoil) & ".dat"
		If Airfoil = 0 Then
			Form1.mnuAirfoil_1.Text = "Airfoil 1 - " & Header(0)
		ElseIf Airfoil = 1 Then 
			Form1.mnuAirfoil_2.Text = "Airfoil 2 - " & Header(1)
		Else
			Form1.mnuAirfoil_3.Text = "Airfoil 3 - " & Header(2)
		End If
		Me.Close()
L0: 
	End Sub
	
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		Recalculation_Flag = False
		Header(Airfoil) = Original_Name_Save
		Me.Close()
	End Sub
End Class
