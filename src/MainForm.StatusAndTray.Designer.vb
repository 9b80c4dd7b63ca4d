Partial Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents TsAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsThemeSilver As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsThemeBlue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSEmpty As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FacebookLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblTwitter As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GooglePlusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents YouTubeLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EnglishMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTry As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextSysTry As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SysTryExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryCheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryLoadChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryLoadChannelsTrue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryLoadChannelsFalse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryLoadChat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryLoadChatTrue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryLoadChatFalse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SysTryHelp As System.Windows.Forms.ToolStripMenuItem
End Class
