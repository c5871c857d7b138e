Partial Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Friend WithEvents MenuTop As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStartCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGerman As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSpanish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpDoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabSrc As System.Windows.Forms.TabControl
    Friend WithEvents TabSrcDevice As System.Windows.Forms.TabPage
    Friend WithEvents sBar As System.Windows.Forms.StatusStrip
    Friend WithEvents mnuPopUp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeselect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeselectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cboiDevices As System.Windows.Forms.ComboBox
    Friend WithEvents lbliDevice As System.Windows.Forms.Label
    Friend WithEvents lblPlaylist As System.Windows.Forms.Label
    Friend WithEvents cboPlaylists As System.Windows.Forms.ComboBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents txtBrowsePath As System.Windows.Forms.TextBox
    Friend WithEvents lblOutputFolder As System.Windows.Forms.Label
    Friend WithEvents lblOutputPreView As System.Windows.Forms.Label
    Friend WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents lblOutputFormatFile As System.Windows.Forms.Label
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents lblTrackNbr As System.Windows.Forms.Label
    Friend WithEvents lblGenre As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblAlbum As System.Windows.Forms.Label
    Friend WithEvents lblArtist As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents unOpt2 As System.Windows.Forms.RadioButton
    Friend WithEvents unOpt1 As System.Windows.Forms.RadioButton
    Friend WithEvents optUnattended As System.Windows.Forms.CheckBox
    Friend WithEvents lblUnattendedDescription As System.Windows.Forms.Label
    Friend WithEvents sBarStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sBarSongs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sBarSelected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sBarProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents RatingRenderer As BrightIdeasSoftware.MultiImageRenderer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents iml16x16 As System.Windows.Forms.ImageList
#End Region 
End Class
