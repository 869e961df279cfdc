' Declares the song edit form's designer-managed controls and the form-level state fields that the
' rest of this partial class shares, along with its constructor and disposal. Option Compare Text
' makes the string comparisons in this file ignore case.
Option Compare Text
Option Explicit On
Imports Keyoti.RapidSpell
Imports System.Windows.Forms.Form
Imports System.Drawing.Font
Imports System.Threading
Imports Vlc.DotNet.Forms
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSongEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFormatLines As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChordsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents txtChords As System.Windows.Forms.TextBox
    Friend WithEvents mnuCurrentSongAllCaps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCurrentSongNoPunctuation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCurrentSongAllLowerCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenSongImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenSongXMLExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenLyricsExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenLyricsImport As System.Windows.Forms.ToolStripMenuItem

#Region "GlobalVariables for Song Edit form"

    Dim SCPanelWidth As Integer
    Dim OtherPanelLeft As Integer
    Dim CurrentFocus As String = ""

    Dim SongList As New List(Of clsSong)
    Dim NeedUpdate As Boolean = False

    ''' <summary>
    ''' Starts at -1, which is not a valid index into any zero-based list.
    ''' </summary>
    Friend CurrentWorkingSongIndex As Integer = -1
    Friend CurrentSongIsNew As Boolean = True
    Friend SongController As New clsSongController
    Dim CurrentSong As New clsSong
    Dim SongLyricsError As Boolean = False

    Dim OriginalWidth As Integer

    Dim SongsToDelete As New List(Of Long)

    Dim DoingDragFromOtherListView As Boolean = False

    Friend SpellCheckSet As Boolean = False

    Dim AltLangPreview As Boolean = False

    Private NeatenAltLang As Boolean = True
    Private NeatenChords As Boolean = True


#End Region
    Dim SCInitialized As Boolean = False
    Private InternalDirty As Boolean 'For setting changes happening inside here

    ''' <summary>
    ''' InitializeComponent has to run before anything else in the constructor, because the
    ''' WithEvents control fields stay Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' When disposing is False, the component container is left alone and only the base
            ' class cleanup runs. The container is also skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
