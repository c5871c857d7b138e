' Builds the startup form's controls when constructed, frees its component container when
' disposed, and declares private state fields with their starting values.
Imports System.ComponentModel
Imports AudioDjStudio
Imports PodLib
Imports TagLib
Imports ShellBrowser
Imports System.Data.SQLite
Imports System.Web
Imports System.Drawing.Drawing2D
Imports CrashReporterDotNET
Imports System.Management

Imports iDumpPro.iPodDevice
Imports iDumpPro.clsCD
Imports System.Environment


Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is skipped when Nothing, and managed components are released only when
            ' disposing is True, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form disposal still runs if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#Region "Members"

#Region "Private Members"
    ''' <summary>
    ''' Created empty at construction, so it can be enumerated or added to without a Nothing check.
    ''' </summary>
    Private lstRipCDiTems As New List(Of clsRipCDItem)
#End Region

#Region "Public Members"

    Private m_strPath As String = ""

    Private m_bCddbInfoAvailable As Boolean = False

    Private bHasCover As Boolean = False
    Private RipCDTextExtra As String = ""

    Private AppStartUpCompleted As Boolean = False

#End Region

#End Region


#Region "Public Properties"


    Private mIsLoading As Boolean = False


    Private mSkipCBOipodupdate As Boolean = False

#End Region

    Private TabSrcSelected As String = "Not Selected"
    Private TabDestSelected As String = "Not Selected"

    Private miTunesInstalledMSG As Boolean = False

    Private bFinishedFirstiPodSearch As Boolean = False

   
End Class
