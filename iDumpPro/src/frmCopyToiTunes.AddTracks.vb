Imports iTunesLibraryEditor

Partial Public Class frmCopyToiTunes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs a library track (m) with an iPod track (n). A Nothing argument to New leaves both
    ''' fields unset.
    ''' </summary>
    Friend Class AddTracks
        Public m As iTunesLibraryEditor.Track
        Public n As PodLib.Parsers.iTunesDB.Track

        Public Sub New(ByVal other As AddTracks)

            If Not other Is Nothing Then
                m = other.m
                n = other.n
            End If

        End Sub

        ''' <summary>
        ''' Ignores case and leading or trailing spaces, so " ABBA " matches "abba". All three
        ''' fields must match, and n must be set.
        ''' </summary>
        Public Function MatchesIPodTrack(ByVal t As iTunesLibraryEditor.Track) As Boolean
            Return Trim(LCase(t.Title)) = Trim(LCase(n.Title)) And Trim(LCase(t.Album)) = Trim(LCase(n.Album)) And Trim(LCase(t.Artist)) = Trim(LCase(n.Artist))
        End Function

        ''' <summary>
        ''' Same test as MatchesIPodTrack, but against m.
        ''' </summary>
        Public Function MatchesLibraryTrack(ByVal t As iTunesLibraryEditor.Track) As Boolean
            Return Trim(LCase(t.Title)) = Trim(LCase(m.Title)) And Trim(LCase(t.Album)) = Trim(LCase(m.Album)) And Trim(LCase(t.Artist)) = Trim(LCase(m.Artist))
        End Function

    End Class
End Class
