Imports iTunesLibraryEditor

Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs a library track with an iPod track. A Nothing argument to New leaves both
    ''' fields unset.
    ''' </summary>
    Friend Class AddTracks
        Public LibraryTrack As iTunesLibraryEditor.Track
        Public IPodTrack As PodLib.Parsers.iTunesDB.Track

        Public Sub New(ByVal other As AddTracks)

            If Not other Is Nothing Then
                LibraryTrack = other.LibraryTrack
                IPodTrack = other.IPodTrack
            End If

        End Sub

        ''' <summary>
        ''' Ignores case and leading or trailing spaces, so " ABBA " matches "abba". All three
        ''' fields must match, and IPodTrack must be set.
        ''' </summary>
        Public Function MatchesIPodTrack(ByVal t As iTunesLibraryEditor.Track) As Boolean
            Return Trim(LCase(t.Title)) = Trim(LCase(IPodTrack.Title)) And Trim(LCase(t.Album)) = Trim(LCase(IPodTrack.Album)) And Trim(LCase(t.Artist)) = Trim(LCase(IPodTrack.Artist))
        End Function

        ''' <summary>
        ''' Same test as MatchesIPodTrack, but against LibraryTrack.
        ''' </summary>
        Public Function MatchesLibraryTrack(ByVal t As iTunesLibraryEditor.Track) As Boolean
            Return Trim(LCase(t.Title)) = Trim(LCase(LibraryTrack.Title)) And Trim(LCase(t.Album)) = Trim(LCase(LibraryTrack.Album)) And Trim(LCase(t.Artist)) = Trim(LCase(LibraryTrack.Artist))
        End Function

    End Class
End Class
