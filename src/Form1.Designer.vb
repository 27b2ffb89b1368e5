Partial Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuViewStuff As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTopLevelView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuShowAirfoilPoints As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphicOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRename As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorTools2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAlpha As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTopLevelTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuInviscid As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuViscous As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorOptions1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuReynoldsNumber As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuConstantLift As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWing As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeperatorOptions2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuKarmanTsien As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSurfaceCondtions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTopLevelOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTechSupport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRegister As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparatorHelp As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTopLevelHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Scale_Adjust_Bar As System.Windows.Forms.HScrollBar
    Public WithEvents Alpha_Adjust_Bar As System.Windows.Forms.VScrollBar
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
End Class
