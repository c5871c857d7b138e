Imports System.IO
Imports System.Xml

''' <summary>
''' Writes an iTunes XML library (a property list) of the files a copy wrote, so iTunes can import
''' them with their tags and playlist. The sections are written in order: tracks, then playlists;
''' Save puts the file "iTunes Music Library.xml" into the folder.
''' </summary>
Public Class ITunesFileWriter
    Private ReadOnly mFolder As String
    ''' <summary>
    ''' The whole document is built in memory, and nothing touches the disk until Save.
    ''' </summary>
    Private ReadOnly mText As New StringWriter
    Private ReadOnly mXml As XmlTextWriter
    ''' <summary>
    ''' Incremented before each use, so the first track gets ID 1001, the second 1002, and so on.
    ''' </summary>
    Private mNextId As Long = 1000

    ''' <summary>
    ''' The constructor leaves the root dict open, and the section methods then write inside it.
    ''' </summary>
    Public Sub New(ByVal sFolder As String)
        mFolder = sFolder
        mXml = New XmlTextWriter(mText) With {.Formatting = Formatting.Indented}
        mXml.WriteStartDocument()
        mXml.WriteDocType("plist", "-//Apple Computer//DTD PLIST 1.0//EN", "http://www.apple.com/DTDs/PropertyList-1.0.dtd", Nothing)
        mXml.WriteStartElement("plist")
        mXml.WriteAttributeString("version", "1.0")
        mXml.WriteStartElement("dict")
        ' An Integer takes WriteValue's non-string branch, giving <key>Major
        ' Version</key><integer>1</integer>.
        WriteValue("Major Version", 1)
        WriteValue("Minor Version", 1)
        WriteValue("Application Version", Application.ProductVersion)
        WriteValue("Music Folder", New Uri(Path.GetFullPath(sFolder)).AbsoluteUri)
    End Sub

    ''' <summary>
    ''' Call this after the constructor and before any WriteFileEntry, because the track dicts must
    ''' sit inside this Tracks dict.
    ''' </summary>
    Public Sub StartTracksSection()
        mXml.WriteElementString("key", "Tracks")
        mXml.WriteStartElement("dict")
    End Sub

    ''' <summary>
    ''' Adds the copied file with the iPod track's tags and returns the Track ID it was given.
    ''' </summary>
    Public Function WriteFileEntry(ByVal sFile As String, ByVal oTrack As PodLib.Parsers.iTunesDB.Track) As Long
        mNextId += 1
        ' The dict key and the Track ID value are the same number, which lets playlists refer to a
        ' track by it.
        mXml.WriteElementString("key", mNextId.ToString)
        mXml.WriteStartElement("dict")
        WriteValue("Track ID", mNextId)
        WriteValue("Name", oTrack.Title)
        WriteValue("Artist", oTrack.Artist)
        WriteValue("Album", oTrack.Album)
        WriteValue("Genre", oTrack.Genre)
        WriteValue("Track Number", oTrack.TrackNumber)
        WriteValue("Year", oTrack.Year)
        WriteValue("Size", GetFileLength(sFile))
        WriteValue("Location", New Uri(Path.GetFullPath(sFile)).AbsoluteUri)
        mXml.WriteEndElement()
        Return mNextId
    End Function

    Public Sub EndTracksSection()
        mXml.WriteEndElement()
    End Sub

    Public Sub StartPlaylistsSection()
        mXml.WriteElementString("key", "Playlists")
        mXml.WriteStartElement("array")
    End Sub

    Public Sub WritePlaylistEntry(ByVal sName As String, ByVal lstTrackIds As List(Of Long))
        mXml.WriteStartElement("dict")
        ' VB's = treats Nothing as equal to "", so a Nothing name also becomes "iDumpPro".
        WriteValue("Name", If(sName = "", "iDumpPro", sName))
        mXml.WriteElementString("key", "Playlist Items")
        mXml.WriteStartElement("array")
        ' An empty list writes an empty Playlist Items array.
        For Each id As Long In lstTrackIds
            mXml.WriteStartElement("dict")
            WriteValue("Track ID", id)
            mXml.WriteEndElement()
        Next
        ' The first call closes the items array and the second closes the playlist dict.
        mXml.WriteEndElement()
        mXml.WriteEndElement()
    End Sub

    Public Sub EndPlaylistsSection()
        mXml.WriteEndElement()
    End Sub

    Public Sub Save()
        ' WriteEndDocument closes every element still open, including the root dict and plist;
        ' Flush must follow so that mText holds all the output.
        mXml.WriteEndDocument()
        mXml.Flush()
        ' File.WriteAllText replaces any existing file of that name in the folder.
        File.WriteAllText(Path.Combine(mFolder, "iTunes Music Library.xml"), mText.ToString)
    End Sub

    Private Sub WriteValue(ByVal sKey As String, ByVal value As Object)
        mXml.WriteElementString("key", sKey)
        ' A Nothing value fails this String test and reaches value.ToString, which throws a
        ' NullReferenceException.
        If TypeOf value Is String Then
            mXml.WriteElementString("string", CStr(value))
        Else
            mXml.WriteElementString("integer", value.ToString)
        End If
    End Sub
End Class
