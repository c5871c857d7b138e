Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "Source: the iTunes XML library"
    ''' <summary>
    ''' Shows only the library's tracks whose name, artist or album holds the search text.
    ''' </summary>
    Private Sub txtSrcItunesSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSrcItunesSearch.TextChanged
        FilterTracks(olvSrciTunes, txtSrcItunesSearch.Text, Function(row) CType(row, iTunesExport.Parser.Track).Name & " " & CType(row, iTunesExport.Parser.Track).Artist & " " & CType(row, iTunesExport.Parser.Track).Album)
    End Sub

    ''' <summary>
    ''' The clear icon beside the search box empties it, which shows all tracks again.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        txtSrcItunesSearch.Text = ""
    End Sub

    ''' <summary>
    ''' The start buttons on the iTunes and explorer tabs copy what is ticked there to the chosen
    ''' destination.
    ''' </summary>
    Private Sub cmdSrcStartiTunesCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSrcStartiTunesCopy.Click, cmdSrcExplorerStart.Click
        StartCopyFromSource(False)
    End Sub
#End Region

#Region "Source: files from the explorer pane"
    ''' <summary>
    ''' The file list's menu ticks or unticks the selected files, or all files of the folder.
    ''' </summary>
    Private Sub ContextSrcFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextSrcFileSelect.Click, ContextSrcFileDeselect.Click, ContextSrcFileSelAll.Click, ContextSrcFileDeSelAll.Click
        Dim bAll As Boolean = sender Is ContextSrcFileSelAll OrElse sender Is ContextSrcFileDeSelAll
        Dim bCheck As Boolean = sender Is ContextSrcFileSelect OrElse sender Is ContextSrcFileSelAll
        For Each item As ListViewItem In If(bAll, CType(shellSrcExplorerFiles.Items, IList), shellSrcExplorerFiles.SelectedItems)
            item.Checked = bCheck
        Next
    End Sub
#End Region

End Class
