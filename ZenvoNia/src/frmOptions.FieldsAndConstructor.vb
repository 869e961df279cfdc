Imports System.IO
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Vlc.DotNet.Core
Imports Keyoti.RapidSpell
Imports System.Math

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'VLC path for DVD controls
    Private DVDDrive As String = ""
    Private SelectedVLCPath As String = ""

    ''' <summary>
    ''' These are typed Object because they may hold a screen object rather than a path, so readers
    ''' must check the type before using one as a string.
    ''' </summary>
    Private AlarmActionVideoFileName As Object = "" 'Media file name or screen object
    Private AlarmActionAudioFileName As Object = "" 'Media file name or screen object
    Private AlarmActionPictureFileName As Object = "" 'Media file name or screen object
    Private TimerActionVideoFileName As Object = "" 'Media file name or screen object
    Private TimerActionAudioFileName As Object = "" 'Media file name or screen object
    Private TimerActionPictureFileName As Object = "" 'Media file name or screen object

    'Lyric text margins
    Dim TextMarginTop(4) As Integer
    ''' <summary>
    ''' VB array bounds are upper bounds, so each margin array holds five entries, indices 0 through
    ''' 4.
    ''' </summary>
    Dim TextMarginBottom(4) As Integer
    Dim TextMarginRight(4) As Integer
    Dim TextMarginLeft(4) As Integer

    Private SettingControls As Boolean = True

    Private BiblePDTs As New List(Of String)
    Private SongPDTs As New List(Of String)
    Private AnnouncementPDTs As New List(Of String)
    Private logoPDTs As New List(Of String)
    Private MyLogo As New clsLogo

    Private PrimaryFeedChanged As Boolean = False
    Private AlreadyPromptedFeedRestart As Boolean = False
    Private AlreadyPromptedForMonitorChanged As Boolean = False

    Private AlarmAction As New clsAlarmEvent
    Private TimerAction As New clsAlarmEvent

    Private MIDIDeviceIndex As Integer = 0 'Index of currently selected MIDI device

    'Live video stuff
    Private LiveVideoSettingsDirty As New List(Of Boolean)
    Private LiveVideoControlsDirty As New List(Of Boolean)
    Private CurrentLiveVideoFeed As Integer = 0 'Keeps track of which live video feed we are editing currently
    Private LiveVideoSettings As New List(Of clsLiveVideoSettings)
    Private PreviewingLiveVideo As Boolean = False

    Private DVDDockDirty As Boolean = False
    Private TimerDirty As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When called from finalization (disposing False), managed components are left alone,
            ' since they may already be finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is always disposed, even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
