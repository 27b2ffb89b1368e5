' Holds part of a Windows Forms window class: a constructor that builds the designer controls, a
' disposal override, five class-level arrays and a set of menu fields. The constructor must finish
' InitializeComponent before any menu field is used, since those fields start as Nothing. Dispose
' releases the designer's component container before handing off to the base form. Each menu field
' is declared WithEvents, so event handlers in the class can attach to it through Handles clauses.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Security.Cryptography


Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The base Form constructor runs first, so the window handle machinery exists before
	''' InitializeComponent creates and assigns the controls.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only on an explicit Dispose call, when managed objects are still valid
		' to release; on the finalizer path only the base cleanup runs.
		If Disposing Then
			' The container stays Nothing when the designer added no non-visual components, so
			' this guard avoids a null reference on disposal.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs on both paths so the form's own handle and child controls are always
		' released.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
#End Region 
    ''' <summary>
    ''' In Visual Basic the number is the upper bound, so each array here holds 252 elements,
    ''' indices 0 through 251; Dim at class level makes them Private to Form1.
    ''' </summary>
    Dim SmoothSelected(251) As Boolean
    ''' <summary>
    ''' All five arrays share the same bound, so any index from 0 to 251 is valid in every one of
    ''' them.
    ''' </summary>
    Dim Save_X_Data(251) As Double
    Dim Save_Y_Data(251) As Double
    Dim Air_Foil_Data_X_Save(251) As Double
    Dim Air_Foil_Data_Y_Save(251) As Double

    ''' <summary>
    ''' Because these are WithEvents, assigning a new menu item to the field moves any Handles-bound
    ''' handlers to the new instance automatically.
    ''' </summary>
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpenDXF As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpenXYZ As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuImportMidLevel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuResetAll As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separator fields only draw dividing lines between groups of File menu items and raise no
    ''' useful events.
    ''' </summary>
    Public WithEvents mnuSeperatorFile1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuNACAGenerate4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNACAGenerate6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOshkoshGenerate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCreateMidLevel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorFile2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCreate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorFile3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAirfoilSaveTopFirst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAirfoilSaveBottomFirst As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAirfoilSaveMixed As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorFile4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAirfoilSaveDXF As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAirfoilSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCoefficientsSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSurfaceSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuResultsSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveImage As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveMidLevel As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents mnuSeperatorFile5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorFile6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileEnd As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Top-level menu item whose drop-down is expected to hold the File items declared above.
    ''' </summary>
    Public WithEvents mnuTopLevelFIle As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFlap As System.Windows.Forms.ToolStripMenuItem


    Public WithEvents mnuMeanLineModify As System.Windows.Forms.ToolStripMenuItem


    Public WithEvents mnuSeperatorEdit2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCoordinateSpacing As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSmooth As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Top-level menu item heading the edit group declared just before it.
    ''' </summary>
    Public WithEvents mnuTopLevelEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDisplayHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorView1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuGraphVelocity As System.Windows.Forms.ToolStripMenuItem
 
    Public WithEvents mnuGraphPressure As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents mnuGraphPressure2 As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents mnuPressureDisplays As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents mnuGraphBoundary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphGamma As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorView2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuGraphVsAlpha As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLiftVsDrag As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphVelocityVsAirfoil As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorView3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuViewResults As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Last of the menu fields; like the others it stays Nothing until InitializeComponent assigns
    ''' it.
    ''' </summary>
    Public WithEvents mnuViewvsChord As System.Windows.Forms.ToolStripMenuItem

End Class
