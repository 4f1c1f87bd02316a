' Declares, for a partial Windows Forms form class, the menu strip and its file and window menu
' items as fields.
Imports System.Drawing.Imaging
Partial Friend Class aut
    Inherits System.Windows.Forms.Form
#Region "Variables"
    Public WithEvents FileOpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents WindowCascadeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuSeparator As System.Windows.Forms.ToolStripSeparator
    Public WithEvents FileExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents WindowTileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FrostWaterMenu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' WithEvents lets any part of this partial class handle these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region
End Class
