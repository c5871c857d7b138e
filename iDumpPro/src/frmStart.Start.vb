Imports System.IO
Imports BrightIdeasSoftware

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the options saved by SaveSettings and by the set-up wizard into the globals and the
    ''' menu items that show them.
    ''' </summary>
    Private Sub LoadSettings()
        _iTunesDestPath = GetSetting("iDumpPro", "Settings", "iPodDestPathOLD", "")
        _iTunesDestPathITLE = GetSetting("iDumpPro", "Settings", "iPodDestPath", "")
        _CopyArtwork = GetSetting("iDumpPro", "Settings", "ArtWorkCopy", True)
        _CopyFromAmazon = GetSetting("iDumpPro", "Settings", "ArtworkCopyAmazon", True)
        _IPODScanOnStartUp = GetSetting("iDumpPro", "Settings", "IPODScanSetting", True)
        _IPODIgnoreMissingError = GetSetting("iDumpPro", "Settings", "IPODCheckSetting", False)
        _ListenForiPodConnectDisconnect = GetSetting("iDumpPro", "Settings", "IPODInfoSelector", False)
        _AllowUsageData = GetSetting("iDumpPro", "Settings", "AllowUsageData", True)
        giTunesSrcXMLPath = GetSetting("iDumpPro", "Settings", "iTunesXMLPath", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), "iTunes", "iTunes Music Library.xml"))

        mnuActionArtworkFromSource.Checked = _CopyArtwork
        mnuActionArtworkFromAmazon.Checked = _CopyFromAmazon
        mnuSearchForIPodsToolStripMenuItem.Checked = _IPODScanOnStartUp
        mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Checked = _IPODIgnoreMissingError
        mnuListenForIPodConnectDisconnect.Checked = _ListenForiPodConnectDisconnect
        mnuSendUsageData.Checked = _AllowUsageData
        mnuDebugOn2.Checked = GetSetting("iDumpPro", "Settings", "DebugOn", False)
        mnuCopyModeFull.Checked = GetSetting("iDumpPro", "Settings", "CopyModeFull", False)
        mnuCopyModeBuffer.Checked = Not mnuCopyModeFull.Checked
        CheckLanguageMenu(GetSetting("iDumpPro", "Start", "Instance", ""))

        txtBrowsePath.Text = GetSetting("iDumpPro", "Settings", "OutputFolder", DefaultOutputFolder())
        txtOutPutFormat.Text = GetSetting("iDumpPro", "Settings", "OutputFormat", txtOutPutFormat.Text)
        AppStartUpCompleted = True
    End Sub

    ''' <summary>
    ''' Saves the menu options and the copy destination, so LoadSettings finds them at the next
    ''' start. Nothing is saved before LoadSettings has read them and the window has loaded: the
    ''' designer's defaults would otherwise overwrite the saved options.
    ''' </summary>
    Private Sub SaveSettings()
        If mIsLoading OrElse Not AppStartUpCompleted Then Exit Sub
        _CopyArtwork = mnuActionArtworkFromSource.Checked
        _CopyFromAmazon = mnuActionArtworkFromAmazon.Checked
        _IPODScanOnStartUp = mnuSearchForIPodsToolStripMenuItem.Checked
        _IPODIgnoreMissingError = mnuIgnoreIPodsNotFoundErrorToolStripMenuItem.Checked
        _ListenForiPodConnectDisconnect = mnuListenForIPodConnectDisconnect.Checked
        _AllowUsageData = mnuSendUsageData.Checked
        SaveSetting("iDumpPro", "Settings", "ArtWorkCopy", _CopyArtwork)
        SaveSetting("iDumpPro", "Settings", "ArtworkCopyAmazon", _CopyFromAmazon)
        SaveSetting("iDumpPro", "Settings", "IPODScanSetting", _IPODScanOnStartUp)
        SaveSetting("iDumpPro", "Settings", "IPODCheckSetting", _IPODIgnoreMissingError)
        SaveSetting("iDumpPro", "Settings", "IPODInfoSelector", _ListenForiPodConnectDisconnect)
        SaveSetting("iDumpPro", "Settings", "AllowUsageData", _AllowUsageData)
        SaveSetting("iDumpPro", "Settings", "DebugOn", mnuDebugOn2.Checked)
        SaveSetting("iDumpPro", "Settings", "CopyModeFull", mnuCopyModeFull.Checked)
        SaveSetting("iDumpPro", "Settings", "OutputFolder", txtBrowsePath.Text)
        SaveSetting("iDumpPro", "Settings", "OutputFormat", txtOutPutFormat.Text)
    End Sub

    Private Function DefaultOutputFolder() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), "iDumpPro") & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' The iPods are handled through the device library, so the device support is in order when
    ''' that library and the one it hands on to load.
    ''' </summary>
    Private Function isMobileDeviceDLLOK() As Boolean
        Try
            Return GetType(PodLib.IPod).Assembly.GetReferencedAssemblies.All(Function(a) Reflection.Assembly.Load(a) IsNot Nothing)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' iTunes counts as installed when its library file is where the settings or the default
    ''' location under My Music say.
    ''' </summary>
    Private Function IsiTunesInstalled() As Boolean
        If _iTunesDestPathITLE.Trim <> "" AndAlso File.Exists(_iTunesDestPathITLE) Then Return True
        Return File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), "iTunes", "iTunes Library.itl"))
    End Function

    ''' <summary>
    ''' Opens the first iPod the device search finds as PodLibTemp, or leaves it Nothing.
    ''' </summary>
    Private Sub LoadPodLibTemp()
        PodLibTemp = PodLib.IPod.GetConnectedIPods().FirstOrDefault
    End Sub

    ''' <summary>
    ''' Reads the iTunes XML library named by giTunesSrcXMLPath into ParserXML and lists its tracks
    ''' on the iTunes source tab. A missing or unreadable file leaves the list empty.
    ''' </summary>
    Private Sub LoadItunesXML()
        ParserXML = Nothing
        olvSrciTunes.DataSource = Nothing
        If Not File.Exists(giTunesSrcXMLPath) Then Exit Sub
        Try
            ParserXML = New iTunesExport.LibraryParser(giTunesSrcXMLPath)
        Catch ex As Exception
            DebugLog("LoadItunesXML: " & ex.Message)
            Exit Sub
        End Try
        OlvColumn36.AspectGetter = Function(row) CType(row, iTunesExport.Parser.Track).Name
        OlvColumn37.AspectGetter = Function(row) CType(row, iTunesExport.Parser.Track).Artist
        OlvColumn38.AspectGetter = Function(row) CType(row, iTunesExport.Parser.Track).Album
        OlvColumn39.AspectGetter = Function(row) CType(row, iTunesExport.Parser.Track).Genre
        OlvColumn40.AspectGetter = Function(row) CType(row, iTunesExport.Parser.Track).Year
        olvSrciTunes.DataSource = ParserXML.Tracks
    End Sub

    ''' <summary>
    ''' The file type that the list's type icon is chosen by: the extension of the file.
    ''' </summary>
    Private Function GetXTN(ByVal sFile As String) As String
        If sFile Is Nothing Then Return ""
        Return Path.GetExtension(sFile).ToLower
    End Function

    Private Function srcRipCDGetXTN(ByVal row As Object) As Object
        Return CType(row, clsRipCDItem).GetXTN
    End Function

    Private Function srciTunesGetXTN(ByVal row As Object) As Object
        Return GetXTN(CType(row, iTunesExport.Parser.Track).FilePath)
    End Function

    Private Function DestiTunesGetXTN(ByVal row As Object) As Object
        Return GetXTN(CType(row, iTunesLibraryEditor.Track).FilePath)
    End Function

    Private Function songsGetXTN(ByVal row As Object) As Object
        Return GetXTN(CType(row, PodLib.Parsers.iTunesDB.Track).FilePath)
    End Function

    Private Function DestSongsGetXTN(ByVal row As Object) As Object
        Return songsGetXTN(row)
    End Function

    ''' <summary>
    ''' The rating renderer shows no stars for an empty aspect, so an unrated song gives ""; a
    ''' rating of 0 to 100 gives 1 to 5 stars.
    ''' </summary>
    Private Function songsGetRating(ByVal row As Object) As Object
        Dim stars As Integer = CType(row, PodLib.Parsers.iTunesDB.Track).Rating.Value \ 20
        If stars <= 0 Then Return ""
        Return stars.ToString
    End Function

    Private Function DestSongsGetRating(ByVal row As Object) As Object
        Return songsGetRating(row)
    End Function

End Class
