Partial Class Fund
    Inherits System.Windows.Forms.Form

    Public WithEvents HeaderSeparator As ToolStripSeparator
    Public WithEvents AltSystemModeMenuItem As ToolStripMenuItem
    Public WithEvents SecondMenuItem As ToolStripMenuItem
    Public WithEvents SettingsToggleItem As ToolStripMenuItem
    Public WithEvents MiddleSeparator As ToolStripSeparator
    Public WithEvents FlagOptionTwo As ToolStripMenuItem
    Public WithEvents sseemm As ToolStripMenuItem
    Public WithEvents shemm As ToolStripMenuItem
    Public WithEvents SeventhMenuItem As ToolStripMenuItem
    Public WithEvents FirstSeparator As ToolStripSeparator
    Public WithEvents EighthMenuItem As ToolStripMenuItem
    Public WithEvents SecondSeparator As ToolStripSeparator
    Public WithEvents NinthMenuItem As ToolStripMenuItem
    Public WithEvents TenthMenuItem As ToolStripMenuItem
    Public WithEvents EleventhMenuItem As ToolStripMenuItem
    Public WithEvents ThirdSeparator As ToolStripSeparator
    Public WithEvents TwelfthMenuItem As ToolStripMenuItem
    Public WithEvents ThirteenthMenuItem As ToolStripMenuItem
    Public WithEvents FourthSeparator As ToolStripSeparator
    Public WithEvents FourteenthMenuItem As ToolStripMenuItem
    Public WithEvents FifteenthMenuItem As ToolStripMenuItem
    Public WithEvents FifthSeparator As ToolStripSeparator
    Public WithEvents SixteenthMenuItem As ToolStripMenuItem
    Public WithEvents SixthSeparator As ToolStripSeparator
    Public WithEvents SeventeenthMenuItem As ToolStripMenuItem
    Public WithEvents SeventhSeparator As ToolStripSeparator
    Public WithEvents AbMenuItem As ToolStripMenuItem
    Public WithEvents EighthSeparator As ToolStripSeparator
    Public WithEvents NineteenthMenuItem As ToolStripMenuItem
    Public WithEvents m_redak As ToolStripMenuItem
    Public WithEvents mnuspravka As ToolStripMenuItem
    Public WithEvents KeyMenuItem As ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
