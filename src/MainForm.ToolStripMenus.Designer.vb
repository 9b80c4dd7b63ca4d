Partial Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsCheckUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsWhenClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsTry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsView As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsPlayerNewWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsChatNewWindows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsHChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsHChat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsSortChannels As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsSortByName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsSortByNameAZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsSortByNameZA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsThemes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsAlwaysOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsFavorites As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsEditFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsHomePage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
