' Declares the form's controls and releases its component container on disposal. The controls are
' three labelled scroll-bar trios, a single labelled scroll bar, a radio-button set with one check
' box inside group boxes, two buttons and a menu. Four private fields hold a count, a header
' string and two parallel Double arrays.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmNACAGenerate6
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only when Disposing is True; on the finalizer path only the base
        ' cleanup runs.
        If Disposing Then
            ' The container can be Nothing when no component needed one.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs on both paths so the base form always gets its cleanup.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public WithEvents fields let outside code read these controls and attach Handles clauses to
    ''' their events.
    ''' </summary>
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents UpdateCalcs As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    Public WithEvents MeanLine3_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents MeanLine2_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents MeanLine1_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents MeanLine3 As System.Windows.Forms.Label
    Public WithEvents MeanLine2 As System.Windows.Forms.Label
    Public WithEvents MeanLine1 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Design_Lift3_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents Design_Lift2_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents Design_Lift1_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents Design_Lift3 As System.Windows.Forms.Label
    Public WithEvents Design_Lift2 As System.Windows.Forms.Label
    Public WithEvents Design_Lift1 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents NACA747 As System.Windows.Forms.RadioButton
    Public WithEvents NACA67 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Unlike its neighbours this is a CheckBox, so its checked state is independent of the radio
    ''' group.
    ''' </summary>
    Public WithEvents NACA67A As System.Windows.Forms.CheckBox
    Public WithEvents NACA66 As System.Windows.Forms.RadioButton
    Public WithEvents NACA65A As System.Windows.Forms.RadioButton
    Public WithEvents NACA65 As System.Windows.Forms.RadioButton
    Public WithEvents NACA64A As System.Windows.Forms.RadioButton
    Public WithEvents NACA64 As System.Windows.Forms.RadioButton
    Public WithEvents NACA63A As System.Windows.Forms.RadioButton
    Public WithEvents NACA63 As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Thickness_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents Name_Label As System.Windows.Forms.Label
    Public WithEvents Thickness As System.Windows.Forms.Label

    Dim Foil_Data_Count_Save As Integer
    Dim Header_Save As String
    ''' <summary>
    ''' A bound of 250 gives 251 elements, indexed 0 through 250. The X and Y arrays share this
    ''' size, so any index valid in one is valid in the other.
    ''' </summary>
    Dim Air_Foil_Data_X_Save(250) As Double
    Dim Air_Foil_Data_Y_Save(250) As Double

End Class
