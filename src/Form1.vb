' Declares, in one part of a partial Windows Forms class, the form's controls, dialogs and menu
' items, plus private Integer and Boolean fields that hold its state. Option Strict Off permits
' late binding and implicit narrowing conversions, so a Double can be assigned to one of the
' Integer fields below without CType.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Array
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Container that the form's components can be added to; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
	''' <summary>
	''' These three dialogs are Public and not declared WithEvents, so other code can reach them,
	''' but no method of this class can bind their events with a Handles clause.
	''' </summary>
	Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public CommonDialog1Print As System.Windows.Forms.PrintDialog
	''' <summary>
	''' WithEvents lets methods of this class attach to these controls' events through Handles
	''' clauses, and the binding follows the field if a new control is assigned to it.
	''' </summary>
	Friend WithEvents Big_Picture As System.Windows.Forms.PictureBox
	Friend WithEvents OptionButton1 As System.Windows.Forms.Button
	Friend WithEvents OptionButton2 As System.Windows.Forms.Button
	Friend WithEvents OptionButton3 As System.Windows.Forms.Button
	Friend WithEvents OptionButton0 As System.Windows.Forms.Button
	Friend WithEvents OptionButton4 As System.Windows.Forms.Button
	Friend WithEvents OptionButton5 As System.Windows.Forms.Button
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents mnuEditCoordinateData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents frameAirfoil As System.Windows.Forms.GroupBox
    Friend WithEvents btnAirfoil3 As System.Windows.Forms.Button
    Friend WithEvents btnAirfoil2 As System.Windows.Forms.Button
    Friend WithEvents btnAirfoil1 As System.Windows.Forms.Button
    Friend WithEvents mnuFileSaveSurfaceText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveSurfaceCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveCoefficientsText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveCoefficientsCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultipleAirfoilsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAirfoil_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAirfoil_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAirfoil_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDeleteAirfoil As System.Windows.Forms.ToolStripMenuItem
#End Region

    ''' <summary>
    ''' Until code assigns them, the Integer fields start at 0 and the Boolean fields start at
    ''' False.
    ''' </summary>
    Private Y1Mouse As Integer
    Private X1Mouse As Integer
    Private X2Mouse As Integer
    Private Y2Mouse As Integer
    Private MouseX As Integer
    Private MouseY As Integer
    Private SmoothFirst As Integer
    Private SmoothLast As Integer
    Private Foil_Data_Count_Save As Integer
    Private ShowPoints As Boolean
    Private DisplaySurfaceVelocityResults As Boolean

End Class
