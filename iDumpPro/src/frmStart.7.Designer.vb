Partial Class frmStart
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDestDevice As System.Windows.Forms.Label
    Friend WithEvents lblDestPlaylist As System.Windows.Forms.Label
    Friend WithEvents lblDestSearch As System.Windows.Forms.Label
    Friend WithEvents txtDestSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblDestWriteMode As System.Windows.Forms.Label
    Friend WithEvents lblDestDeviceMode As System.Windows.Forms.Label
    Friend WithEvents cboDestEncQuality As System.Windows.Forms.ComboBox
    Friend WithEvents lblDestQuality As System.Windows.Forms.Label


    Friend WithEvents cboDestConversion As System.Windows.Forms.ComboBox
    Friend WithEvents lblDestConversion As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCopyMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyModeBuffer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyModeFull As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitDestPC As System.Windows.Forms.SplitContainer
    Friend WithEvents shellTreeView1DestPC As Jam.Shell.ShellTreeView
    Friend WithEvents shellListView1DestPC As Jam.Shell.ShellListView
    Friend WithEvents shellControlDestExplorer As Jam.Shell.ShellControlConnector
    Private WithEvents ShellHistoryToolStrip2DestPC As Jam.Shell.ShellHistoryToolStrip
    Friend WithEvents LBLToolDestPath As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TabDestiTunes As System.Windows.Forms.TabPage
    Friend WithEvents cboDestiTunesQuality As System.Windows.Forms.ComboBox
    Friend WithEvents lblDestiTunesQuality As System.Windows.Forms.Label
    Friend WithEvents cboDestiTunesConversion As System.Windows.Forms.ComboBox
    Friend WithEvents lblDestiTunesConversion As System.Windows.Forms.Label

    Private WithEvents butClearDestiTunesSearch As System.Windows.Forms.PictureBox

    Friend WithEvents cboDestiTunesPlayList As System.Windows.Forms.ComboBox
    Friend WithEvents lblDestiTunesPlaylist As System.Windows.Forms.Label
    Friend WithEvents lblDestiTunesSearch As System.Windows.Forms.Label
    Friend WithEvents TxtDestiTunesSearch As System.Windows.Forms.TextBox
    Friend WithEvents ShellControlConnector2 As Jam.Shell.ShellControlConnector
    Friend WithEvents picSelectiTle As System.Windows.Forms.PictureBox
    Friend WithEvents LbliTleLabel As System.Windows.Forms.Label
    Friend WithEvents mnuFrench2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtITLpath As System.Windows.Forms.TextBox
    Friend WithEvents tmrCheckNewVersion As System.Windows.Forms.Timer

    Friend WithEvents backgroundWorkerMultiSelect As System.ComponentModel.BackgroundWorker
    Friend WithEvents olvSongs As BrightIdeasSoftware.FastDataListView

    Friend WithEvents olvEmpty As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvGetXTN As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvTitle As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvArtist As BrightIdeasSoftware.OLVColumn


End Class
