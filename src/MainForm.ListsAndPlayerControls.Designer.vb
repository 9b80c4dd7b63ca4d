Partial Class MainForm
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend WithEvents BtnSearch As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents BtnRefresh As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Private WithEvents buttonSpecLeftRight As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents WebTrafic As System.Windows.Forms.WebBrowser
    Friend WithEvents WebAnalytics As System.Windows.Forms.WebBrowser
    Friend WithEvents LstChannels As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents ComboCategories As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents TxtSearch As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents BtnTxtSearch As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Private WithEvents KryptonHeaderGroup1 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents BtnRefreshLive As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Private WithEvents ButtonSpecHeaderGroup3 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents LstLive As ComponentFactory.Krypton.Toolkit.KryptonListBox
    Friend WithEvents BgwLive As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextLive As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMIPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelControls As System.Windows.Forms.Panel
    Friend WithEvents PicPlayPause As System.Windows.Forms.PictureBox
    Friend WithEvents PicMute As System.Windows.Forms.PictureBox
End Class
