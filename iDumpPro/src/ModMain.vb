' Shared state and helper routines for the rest of the program: caching album artwork as temporary
' JPEG files, cleaning strings for use as file names, naming and deleting temporary files, crash
' reporting, finding or ending a process by its window class, and creating folders. The two
' artwork routines build their cache paths with GetCleanFile and only run while the artwork menu
' item on frmStart is checked. Temporary names come from GetTempFileGUID and use a prefix that
' CleanTemp later deletes by wildcard. The On Error handlers send failures to DebugLog and then
' carry on with the next statement.
Imports CrashReporterDotNET
Imports System.Management
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Collections.Generic
Imports PodLib.Extensions
Imports PodLib.Parsers
Imports PodLib
Imports Shell32
Imports System.Text.RegularExpressions
Imports System.Text
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Sockets
Imports System.Diagnostics
Imports System.Data.OleDb
Imports PodLib.WinUSB
Imports iTunesExport.Parser
Imports iTunesExport
Imports TagLib
Imports System.Web

''' <summary>
''' Public fields of a Module are shared by the whole program, so any form or routine can read or
''' change them without a reference.
''' </summary>
Module ModMain
    Public _CommandCollectionStrings As String = ""
    Public _CommandCollectionStringsALL As String = ""
    Public booRipCD As Boolean = False
    Public _CDActivity As Boolean = False
    Public gIsLoading As Boolean = False
    Public ParserXML As LibraryParser = Nothing
    Public giTunesSrcXMLPath As String = ""
    Public gShellSrcExplorerPath As String = "iPod"
    Public booiTunesNotInstalledError As Boolean = False
    Public booShowNoiTunesMobileDeviceDLLError As Boolean = False
    Public booDoNotShowAgain As Boolean = False
    Public booShowBadITLEerror As Boolean = False
    Public booShowInvalidITLEpatherror = False
    Public booUserAskedForUpdate As Boolean = False
    Public booShowITLXMLWorkAround As Boolean = False
    Public _CloseApp As Boolean = False
    ''' <summary>
    ''' Set by ReportCrash on its first call, so a second crash during reporting exits at once
    ''' instead of reporting again.
    ''' </summary>
    Public _AppCrashed As Boolean = False
    Public _DemoMode As Boolean = False
    Public _DebugMode As Boolean = False
    Public _BooCancelMultiSelect As Boolean = False
    Public _SelectTotal As Long = 0
    Public PodLibTemp As PodLib.IPod = Nothing
    Public _iPod As IPod = Nothing
    Public _iPodDests As New List(Of IPod)
    Public _iPodDest As IPod = Nothing
    Public _iPods As New List(Of IPod)
    Public _iPodsDestCBO As New List(Of clsCBODestiPods)
    Public _CopyTracks As New List(Of PodLib.Parsers.iTunesDB.Track)
    Public _CopyFileTracks As New List(Of PodLib.NewTrack)
    Public _iPodDriveLetters As New List(Of String)
    Public _Action As String
    Public _rLanguage As String
    Public _iPodDrive As String
    Public _DebugOn As Boolean = False
    Public _iPodRetry As Boolean = False
    Public _bInFindiPods As Boolean = False
    Public _gNotifyUserStatus As String = ""
    Public _bFirstRun As Boolean = False
    Public _bInCopyFunction As Boolean = False
    Public _libraryDestiTunes As iTunesLibraryEditor.iTunesLibrary = Nothing
    Public _PodLibTemp As iTunesLibraryEditor.iTunesLibrary = Nothing
    Public _iTunesDestPath As String = ""
    Public _iTunesAutomaticallyAddtoiTunesFolder As String = ""
    Public _iTunesDestPathITLE As String = ""
    Public _CopyArtwork As Boolean = True
    Public _CopyFromAmazon As Boolean = True
    Public _IPODScanOnStartUp As Boolean = True
    Public _IPODIgnoreMissingError As Boolean = False
    Public _ListenForiPodConnectDisconnect As Boolean = False
    Public _DeviceErrorCount As Long = 0
    Public _isNetworkAvailable As Boolean = True
    Public _AllowUsageData As Boolean = True

    ''' <summary>
    ''' FindWindow is used by IsitunesRunning and KillITunes to look up a top-level window by class
    ''' name only.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="FindWindow", SetLastError:=True)>
    Private Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="ShowWindow", SetLastError:=True)>
    Private Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto)>
    Private Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hwnd As Integer, ByRef lpdwProcessId As Integer) As Integer
    Private Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Private Declare Function TerminateProcess Lib "kernel32" (ByVal hProcess As Integer, ByVal uExitCode As Integer) As Integer
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Returns the path of a cached JPEG for the track's album, or Nothing when the artwork menu
    ''' item is unchecked, the track has no artwork, or saving fails. The cache is keyed by artist
    ''' and album, so every track of one album shares one file, and later calls return it without
    ''' decoding anything.
    ''' </summary>
    Public Function DumpPicFromIpodTrack(trk As PodLib.Parsers.iTunesDB.Track) As String
        If Not frmStart.mnuActionArtworkFromSource.Checked Then Return Nothing

        ' Example: artist "AC/DC" and album "Back in Black" become "AC DC-Back in Black.jpeg" in
        ' the temp folder. GetCleanFile turns dashes into spaces, so the dash added here is the
        ' only one in the name.
        Dim cacheImagePath As String = Path.GetTempPath & GetCleanFile(trk.Artist.Trim) & "-" & GetCleanFile(trk.Album.Trim) & ".jpeg"

        If System.IO.File.Exists(cacheImagePath) Then
            Return cacheImagePath
        End If


        If trk.Artwork.Count <= 0 Then Return Nothing

        Dim skip As String = ""

        Dim num As Long = 0, bestNum As Long = 0, bestWidth As Long = 0

        ' If reading a width throws, the loop stops and bestNum keeps the best index found so far,
        ' starting from 0.
        Try
            ' Picks the widest image; widths 100, 300, 200 give bestNum 1. The strict comparison
            ' means that on a tie the first image wins.
            For num = 0 To trk.Artwork.Count - 1
                If trk.Artwork(num).Width > bestWidth Then
                    bestWidth = trk.Artwork(num).Width
                    bestNum = num
                End If
            Next
        Catch ex As Exception
        End Try

        Try
            Dim artworkBitmap As System.Drawing.Bitmap = trk.Artwork(bestNum).LoadFromFile
            artworkBitmap.Save(cacheImagePath)
            artworkBitmap.Dispose()
        Catch ex As Exception
        End Try
        ' When the save failed, no Return is reached and the function yields Nothing.
        If System.IO.File.Exists(cacheImagePath) Then Return cacheImagePath
    End Function

    ''' <summary>
    ''' Tries two passes over the same file with TagLib. The first saves a 256 by 256 thumbnail of
    ''' the first embedded picture. The second, a fallback, saves that picture at full size only
    ''' when the first pass left no cache file.
    ''' </summary>
    Public Function DumpPic(ByVal sFile As String, ByVal sArtist As String, ByVal sAlbum As String) As String
        ' Empty or "unknown" artist or album names return Nothing, so albums tagged with that
        ' placeholder do not share one cache file.
        If sArtist = "" Or sArtist.ToLower = "unknown" Then Exit Function
        If sAlbum = "" Or sAlbum.ToLower = "unknown" Then Exit Function
        If frmStart.mnuActionArtworkFromSource.Checked = False Then Exit Function

        Dim newTagFile As TagLib.File = Nothing
        Dim oldTagFile As TagLib.File = Nothing
        Dim imageData As Byte() = Nothing
        Dim sNewName As String = Path.GetTempPath & GetCleanFile(sArtist.Trim) & "-" & GetCleanFile(sAlbum.Trim) & ".jpeg"

        If System.IO.File.Exists(sNewName) Then
            Return sNewName
        End If

        ' Create is outside any Try, so an unreadable or unsupported file raises to the caller.
        newTagFile = TagLib.File.Create(sFile)


        If newTagFile.Tag.Pictures.Length >= 1 Then
            imageData = newTagFile.Tag.Pictures(0).Data.Data
            Dim source As System.Drawing.Image = System.Drawing.Image.FromStream(New MemoryStream(imageData))
            ' The thumbnail is always 256 by 256, so a 500 by 300 cover is stretched into a
            ' square.
            Dim resized As System.Drawing.Image = source.GetThumbnailImage(256, 256, Nothing, IntPtr.Zero)
            Try
                resized.Save(sNewName)
            Catch ex As Exception
            End Try
            resized.Dispose()
            source.Dispose()
        End If

        oldTagFile = TagLib.File.Create(sFile)

        If oldTagFile.Tag.IsEmpty = False Then
            Try
                oldTagFile.GetTag(TagTypes.Id3v2)
                ' With no embedded picture, Pictures(0) throws and the Catch skips the fallback;
                ' the result of GetTag above is not used.
                Dim img As System.Drawing.Image = PictureToImage(oldTagFile.Tag.Pictures(0))
                If Not System.IO.File.Exists(sNewName) Then
                    img.Save(sNewName)
                End If

                img.Dispose()
            Catch ex As Exception
            End Try
        End If

        oldTagFile = Nothing
        If System.IO.File.Exists(sNewName) Then Return sNewName
    End Function
    ''' <summary>
    ''' Returns Nothing when the picture data cannot be read or decoded.
    ''' </summary>
    Public Function PictureToImage(ByVal pic As IPicture) As System.Drawing.Image
        Try
            ' The stream stays open: the image reads from it for as long as the image lives.
            Dim ms As New MemoryStream(pic.Data.Data.Length)
            ms.Write(pic.Data.Data, 0, pic.Data.Data.Length)
            ms.Flush()
            Return System.Drawing.Image.FromStream(ms)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Case-insensitive extension check.
    ''' </summary>
    Public Function isFileVideo(ByVal spath As String) As Boolean
        If spath.ToLower.EndsWith(".m4v") Or _
            spath.ToLower.EndsWith(".mov") Or _
            spath.ToLower.EndsWith(".wmv") Or _
            spath.ToLower.EndsWith(".avi") Or _
            spath.ToLower.EndsWith(".mp4") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Each call gives a new name such as the temp folder plus "iDump~" and a GUID, with no
    ''' extension, which the "iDump~*" pattern in CleanTemp matches.
    ''' </summary>
    Public Function GetTempFileGUID() As String
        Return System.IO.Path.GetTempPath & "iDump~" & System.Guid.NewGuid().ToString
    End Function
    Public Sub CleanTemp()
        Try
            ' Kill raises when no file matches the pattern, so each pattern has its own Try and
            ' the second one still runs when the first finds nothing.
            Kill(Path.GetTempPath & "iDump~*")
        Catch ex As Exception
        End Try
        Try
            Kill(Path.GetTempPath & "iDumpPro~*")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reports an unhandled exception once through CrashReporterDotNET and then ends the
    ''' application.
    ''' </summary>
    Public Sub ReportCrash(ByVal exception As Exception)
        If _AppCrashed = True Then
            Application.Exit()
            Exit Sub
        End If

        _AppCrashed = True
        DebugLog("ReportCrash(exception)")

        Try
            DebugLogger.StopLogging()
            ' After logging stops, a thousand DoEvents calls let pending window messages run
            ' before the report dialog appears.
            For i As Long = 1 To 1000
                Application.DoEvents()
            Next
        Catch ex As System.Exception
        End Try

        ' If the log file is absent, Nothing is passed instead of a path to a file that does not
        ' exist.
        Dim strDebugLogFile As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\DebugIDP.log"
        If Not System.IO.File.Exists(strDebugLogFile) Then
            strDebugLogFile = Nothing
        End If

        Dim crashReporter As New CrashReporterDotNET.ReportCrash() With { _
                            .DebugLogFile = strDebugLogFile, _
                            .FromEmail = "support@vendor.example", _
                            .ToEmail = "support@vendor.example", _
                            .SmtpHost = "smtp.vendor.example", _
                            .Port = 587, _
                            .UserName = "support@vendor.example", _
                            .Password = "YOUR_SMTP_PASSWORD", _
                            .EnableSSL = True}

        ' Send our report!
        crashReporter.Send(exception)

        ' The application exits whether or not Send succeeded.
        Application.Exit()

    End Sub

    ''' <summary>
    ''' A missing or unreadable file gives 0, the same value as an empty file.
    ''' </summary>
    Public Function GetFileLength(ByVal sFile As String) As Long
        Try
            Return New IO.FileInfo(sFile).Length
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function IsitunesRunning() As Boolean
        Try
            ' vbNullString passes a null title, so any window whose class name matches is found;
            ' an exception makes the function return False by default.
            Dim lPtr As IntPtr = FindWindow("iTunes", vbNullString)
            If lPtr <> IntPtr.Zero Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Goes from window to process id, then to a process handle, then ends the process. Each failed
    ''' step is logged and stops the chain.
    ''' </summary>
    Public Sub KillITunes()
        Dim lngProcHandle As Long = 0
        Try
            Dim lPtr As IntPtr = FindWindow("iTunes", vbNullString)

            If lPtr <> IntPtr.Zero Then

                Dim lProcID As Long = 0
                GetWindowThreadProcessId(lPtr, lProcID)

                If lProcID = 0 Then
                    DebugLog("NO PROCESS ID")
                Else
                    ' The access mask value is passed as it stands; a zero handle means the open
                    ' failed.
                    lngProcHandle = OpenProcess(&H100001, 0, lProcID)
                    If lngProcHandle = 0 Then
                        DebugLog("OPEN PROC FAILED")
                    Else
                        Dim lRetval As Long = TerminateProcess(lngProcHandle, 0)
                        If lRetval = 0 Then
                            DebugLog("TERMINATE PROC FAILED")
                        Else
                            DebugLog("KillITunes KILLED APPLICATION!  ")
                        End If
                    End If
                End If
            End If
            ' CloseHandle runs on every path, including when no handle was opened and the value is
            ' still 0.
            Try
                CloseHandle(lngProcHandle)
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Passes text to the PodLib logger. With no numbered lines here, Erl in the handler reports 0.
    ''' </summary>
    Public Sub DebugLog(ByVal Text As String)
        On Error GoTo Err_Handler
        PodLib.DebugLogger.LogUnhandledException(Text)

        Exit Sub

Err_Handler:
        ' The logger itself failed, so the error goes to the debug output and not back to it.
        Debug.WriteLine(Err.Description & "--> " & Erl)
        ' Resume Next returns to the statement after the failing call, which is Exit Sub.
        Resume Next
    End Sub

    ''' <summary>
    ''' Matches by substring against names like "E:\", so "E", "E:" and "E:\" all match that drive.
    ''' </summary>
    Public Function DriveExists(ByVal sDrive As String) As Boolean
        Dim sDrives As String = String.Join(";", My.Computer.FileSystem.Drives.Select(Function(d) d.Name))
        Dim sDriveList() As String = sDrives.Split(";")
        For i As Integer = 0 To My.Computer.FileSystem.Drives.Count - 1
            For x As Integer = 0 To sDriveList.Length - 1
                If sDriveList(x).Contains(sDrive) Then
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Example: "Guns N' Roses" becomes "Guns N  Roses" once the apostrophe is replaced, then "Guns
    ''' N Roses" after spaces are collapsed. On any exception the function returns Nothing.
    ''' </summary>
    Function GetCleanFile(ByVal sFile As String, Optional ByVal isDirectory As Boolean = False, Optional ByVal StringOnly As Boolean = False) As String

        Dim sReturn As String
        Dim sChar As String, i As Integer, iPos As Integer, iLen As Integer


        ' Trim runs first, so a space left by replacing a trailing character such as "!" stays at
        ' the end. For directories, dots in the first three characters are kept and the rest
        ' become spaces.
        Try
100:        sReturn = Trim(sFile)

            'Hierarchical File System (HFS+) doesn't allow colons in name
102:        sReturn = Replace$(sReturn, ":", " ", , , CompareMethod.Text)

            'These characters being used in filenames will cause Windows and HFS+ to pick the closest match character to save the file
104:        sReturn = Replace$(sReturn, "/", " ", , , CompareMethod.Text)

            'These characters being used in filenames will cause Windows and HFS+ to pick the closest match character to save the file
106:        sReturn = Replace$(sReturn, "\", " ", , , CompareMethod.Text)

            'double quoter's use caused files to not move on Windows box
108:        sReturn = Replace$(sReturn, Chr(34), " ", , , CompareMethod.Text)

            ' no idea which character caused problems on Windows box
110:        sReturn = Replace$(sReturn, ",", " ", , , CompareMethod.Text)

112:        sReturn = Replace$(sReturn, "&", " ", , , CompareMethod.Text)

114:        sReturn = Replace$(sReturn, "^", " ", , , CompareMethod.Text)

116:        If isDirectory = False Then
118:            sReturn = Replace$(sReturn, ".", " ", , , CompareMethod.Text)

            Else
120:            For iPos = 4 To Len(sReturn)
122:                If Mid$(sReturn, iPos, 1) = "." Then Mid$(sReturn, iPos, 1) = " "
                Next
            End If


124:        sReturn = Replace$(sReturn, "~", " ", , , CompareMethod.Text)

126:        sReturn = Replace$(sReturn, "!", " ", , , CompareMethod.Text)

128:        sReturn = Replace$(sReturn, "@", " ", , , CompareMethod.Text)

130:        sReturn = Replace$(sReturn, "#", " ", , , CompareMethod.Text)

132:        sReturn = Replace$(sReturn, "%", " ", , , CompareMethod.Text)

134:        sReturn = Replace$(sReturn, ")", " ", , , CompareMethod.Text)

136:        sReturn = Replace$(sReturn, "(", " ", , , CompareMethod.Text)

138:        sReturn = Replace$(sReturn, "-", " ", , , CompareMethod.Text)

140:        sReturn = Replace$(sReturn, "'", " ", , , CompareMethod.Text)

142:        For i = 1 To 10
144:            sReturn = Replace$(sReturn, "  ", " ", , , CompareMethod.Text)
            Next

            ' Each collapse pass turns a run of n spaces into about n/2, so ten passes shrink runs
            ' of up to 1024 spaces to one.
            If StringOnly = False Then
146:            sReturn = Replace$(sReturn, "?", "_", , , CompareMethod.Text)

148:            sReturn = Replace$(sReturn, "*", "_", , , CompareMethod.Text)

150:            sReturn = Replace$(sReturn, "<", "_", , , CompareMethod.Text)

152:            sReturn = Replace$(sReturn, ">", "_", , , CompareMethod.Text)

            Else
                ' When StringOnly is True, question marks and underscores are deleted instead of
                ' mapped, so no underscore survives from the input.
                sReturn = Replace$(sReturn, "?", "", , , CompareMethod.Text)
                sReturn = Replace$(sReturn, "_", "", , , CompareMethod.Text)
            End If


            ' Deleting characters above can leave new double spaces, such as "a ? b" becoming "a
            ' b", so spaces are collapsed again here.
            For i = 1 To 100
                sReturn = Replace$(sReturn, "  ", " ", , , CompareMethod.Text)
            Next

154:        GetCleanFile = sReturn

        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Same as GetTempFileGUID, so these names are also deleted by CleanTemp.
    ''' </summary>
    Friend Function GetTempFileName() As String
        Return GetTempFileGUID()
    End Function

    ''' <summary>
    ''' Example: a final part "ab.mp3" loses ".mp3", its character codes add up to 97 plus 98, which
    ''' is 195, and it becomes "ab195.mp3". Every folder part is cut to 220 divided by the number of
    ''' backslashes, so 5 backslashes allow 44 characters each.
    ''' </summary>
    Public Function GetDosPath(ByVal LongPath As String) As String

        'LongPath is up to 260 characters long and this function will always return an 8.3 filename that will be less than the 255 character
        'limit on Windows 2000.  It does this by removing the middle of the file name that you can't see in the Windows 2000 explorer.

        On Error GoTo Err_Handler

        Dim sPart() As String
        Dim sTemp As String
        Dim i As Integer
        Dim sFinal As String
        Dim n As Long         'The number enclosed in '~1'
        Dim iFilePart As Integer  'First letters of 8.3 filename.
        Dim sExt As String    'file extension made up of the last four characters of file name and extension


100:    If Len(LongPath) < 250 Then
102:        GetDosPath = LongPath
            Exit Function
        End If

        'Get the length
104:    Dim lngLength As Integer = Len(LongPath)
106:    sExt = Right(Trim(LongPath), 4)

        'Split it down
108:    sPart = Split(LongPath, "\")

        'Get the initial characters
110:    iFilePart = 220 \ UBound(sPart)

        'This is the string
112:    sTemp = Left(sPart(0), iFilePart)

        'Add it to the step
114:    GetDosPath = GetDosPath & sTemp & "\"

        'Cut off this portion
116:    sPart(UBound(sPart)) = Replace$(sPart(UBound(sPart)), sExt, "")

        'Do the next parts
118:    For i = LBound(sPart) + 1 To UBound(sPart) - 1

            'This is the string
120:        sTemp = Left(sPart(i), iFilePart)

            'Add it to the step
122:        GetDosPath = GetDosPath & sTemp & "\"
        Next

        'Do the final part
        'Append the total of the ASCII values of the remaining characters
124:    For i = 1 To Len(sPart(UBound(sPart)))
126:        n = n + Asc(Mid$(sPart(UBound(sPart)), i, 1))
        Next

        'Put the string together
128:    sTemp = Left(sPart(UBound(sPart)), iFilePart) & CStr(n) & sExt

        'Add it to the step
130:    GetDosPath = GetDosPath & sTemp


        ' Truncation can join spaces, so runs of spaces are collapsed over up to 1000 passes.
        For i = 1 To 1000
            GetDosPath = Replace$(GetDosPath, "  ", " ")
        Next


        Exit Function

Err_Handler:
        ' Erl gives the numbered label of the failing statement. Resume Next keeps building the
        ' path from the next statement, so the result can be partial.
        Call DebugLog(Err.Description & "--> " & Erl)
        Resume Next
    End Function

    ' ensureValidFileString( string )
    ' 
    ' this function will be called to process file and directory names
    ' to ensure they contain no invalid characters

    Public Sub ensureValidFileString(ByVal filename As String, ByVal isPath As Boolean)

        Dim c As Long = 0
        Dim str As String

        ' Colons, question marks, open parentheses, ampersands, carets, dashes and backslashes are
        ' removed. Apostrophes and dots are also removed, but only when isPath is False. Each
        ' control character with a code below 32 is replaced by "a" one for one, so the length and
        ' the loop indexes stay the same.
        Try

100:        filename = Replace(filename, ":", "") 'mac file systems don't like colons
102:        filename = Replace(filename, "?", "") 'this is an invalid windows filename character
104:        filename = Replace(filename, "(", "")
106:        If Not isPath Then filename = Replace(filename, "'", "")
108:        If Not isPath Then filename = Replace(filename, ".", "")
110:        filename = Replace(filename, "&", "") 'the ampersand causes problems with pathsnames getting cropped off
112:        filename = Replace(filename, "^", "")
114:        filename = Replace(filename, "-", "")
116:        filename = Replace(filename, "\", "") 'windows file systems don't like back slashes

            'remove all ASCII control characters embedded in filename
118:        For c = 1 To Len(filename)
120:            str = Mid(filename, c, 1)
122:            If Asc(str) < 32 Then
124:                filename = Replace(filename, str, "a")
                End If
126:
            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Walks the path from one backslash to the next and creates each missing folder. For example,
    ''' "C:\a\b\" checks "C:\", then creates "C:\a" and "C:\a\b". Only parts ending in a backslash
    ''' are handled, so "C:\a\b" creates just "C:\a". When InStr finds no more backslashes it
    ''' returns 0, Left gives "", and the loop ends.
    ''' </summary>
    Public Sub makeFolderPath(ByVal Path As String)
        On Error GoTo Err_Handler

100:    Dim i As Integer
        Dim d As String

102:    i = 1

104:    Do While True
            'get it one character at a time from the beginning of the 2nd character...
106:        i = InStr(i, Path, "\")

            'get chunk of path up to 'i' position
108:        d = Left(Path, i)

            'finished if Path is completely exhausted...
110:        If d = "" Then Exit Do

            'If d doesn't exist - make it
112:        If Not Directory.Exists(d) Then

                'If the last character is a \ - remove it
114:            If Right(d, 1) = "\" Then
                    ' The trailing backslash is removed before the folder is created.
                    d = Left(d, Len(d) - 1)
                End If

                'create the directory
116:            Call Directory.CreateDirectory(d)
            End If

118:        i = i + 1
        Loop

        Exit Sub

Err_Handler:
        Call DebugLog(Err.Description & "--> " & Erl)
        ' After a failed CreateDirectory, Resume Next continues the loop with the next folder.
        Resume Next

    End Sub

    ''' <summary>
    ''' Writes the parent folder to the console. Only the two argument exceptions are caught; any
    ''' other exception passes to the caller.
    ''' </summary>
    Public Sub GetParent(ByVal path As String)
        Try
            Dim directory_info As DirectoryInfo = Directory.GetParent(path)
            Console.WriteLine(directory_info.FullName)
        Catch ex As ArgumentNullException
            Console.WriteLine("{0} is not a valid file or directory.", path)
        Catch ex As ArgumentException
            Console.WriteLine("The path {0} is not valid.", path)
        End Try
    End Sub
    Public Function GetTime() As String
        Dim s As String = "", h As String = "", m As String = ""

        Dim sh As String = "", sm As String = "", ss As String = "", st As String = "", et As String = ""

        s = ""
        h = ""
        m = ""

        ' Each part is padded to two digits on a 24-hour clock, so 9:05:07 gives "09:05:07".
        h = Microsoft.VisualBasic.Right("00" & Hour(Now), 2)
        m = Microsoft.VisualBasic.Right("00" & Minute(Now), 2)
        s = Microsoft.VisualBasic.Right("00" & Second(Now), 2)


        Return h & ":" & m & ":" & s

    End Function

End Module
