' Option Compare Text makes string comparisons with = and Like in this file case-insensitive. The
' class declares part of an options form: WithEvents controls for Bible verse layout, video
' fade-to-black and five per-feed monitor-number overrides. It also declares private state kept on
' each form instance: alarm and timer messages, a printer font, transition lists by content kind,
' a logo file name and a dirty flag.
Option Compare Text
Option Explicit On
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents chkBibleKeepVersesTogether As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents chkVideoAutoFadeToBlackAtEnd As System.Windows.Forms.CheckBox
    Friend WithEvents txtFeed5UserOverrideMonNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtFeed1UserOverrideMonNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtFeed2UserOverrideMonNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtFeed3UserOverrideMonNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtFeed4UserOverrideMonNumber As System.Windows.Forms.TextBox

  Private AlarmActionMessage As clsMessage
  Private TimerActionMessage As clsMessage
  Private PrinterFont As System.Drawing.Font
  ''' <summary>
  ''' Each content kind has its own list of clsTransition objects. Songs and announcements also have
  ''' a separate Defaults list, declared alongside their main list.
  ''' </summary>
  Private BibleTransitions As List(Of clsTransition)
  Private SongTransitions As List(Of clsTransition)
  Private AnnouncementTransitions As List(Of clsTransition)
  Private ShowPicturesTransitions As List(Of clsTransition)
  Private ShowPPTTransitions As List(Of clsTransition)
  Private ShowLogoTransitions As List(Of clsTransition)
  Private SongTransitionDefaults As List(Of clsTransition)
  Private AnnouncementTransitionDefaults As List(Of clsTransition)
  Private ShowWebTransitions As List(Of clsTransition)
  Private ShowVideoTransitions As List(Of clsTransition)
  Private LogoSimpleFilename As String
  Private InternalDirty As Boolean
End Class
