Partial Class frmStart
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuLoadiTunesDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSearchForIPodsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIgnoreIPodsNotFoundErrorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListenForIPodConnectDisconnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpDocumentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents olvSongsiTunesTracks As BrightIdeasSoftware.FastDataListView
    Friend WithEvents OlvDestiTunesGetXTN As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn4 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn5 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn8 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn22 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn23 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvDestSongs As BrightIdeasSoftware.FastDataListView
    Friend WithEvents OlvDestGetXTN As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDestTitle As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDestArtist As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDestAlbum As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn10 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn11 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvDestRating As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn13 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn14 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn15 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn16 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn17 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn18 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn19 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn20 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn21 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn24 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn25 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn26 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn27 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn28 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn29 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn30 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents OlvColumn31 As BrightIdeasSoftware.OLVColumn
    Friend WithEvents tmrResetCDactivity As System.Windows.Forms.Timer
    Friend WithEvents tmrCheckDataUsage As System.Windows.Forms.Timer
    Friend WithEvents mnuSendUsageData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendAppLogs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboDestiDevices As System.Windows.Forms.ComboBox

End Class
