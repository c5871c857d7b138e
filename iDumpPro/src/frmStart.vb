' Designer-managed part of the start form, declaring its component container and a folder browser
' dialog for picking a directory.
Imports iTunesLib
Imports AudioSoundEditor.Audio
Imports iDumpPro.Gracenote.MP3
Imports System.Threading.Thread
Imports System.Xml.XPath
Imports System.Drawing.Image
Imports BrightIdeasSoftware


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region "form designer added variables"

    ''' <summary>
    ''' Holds the non-visual components the form designer attaches to this form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

    Private folderBrowserDialog1 As FolderBrowserDialog


End Class
