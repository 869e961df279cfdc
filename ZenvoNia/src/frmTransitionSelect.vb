' Edits the per-feed transition settings for one kind of content: the effect type, the in and out
' speeds, and what the outgoing content goes to. The form works on cloned copies and writes
' nothing back until OK. Initialize picks one of three effect lists, clones the caller's entries
' into ReturnTransitionList and loads entry 0 into the controls. Each feed button captures the
' controls into its slot, and any speed change is copied to every slot. OK copies the slots back
' into OriginalTransitionList by index, and Cancel discards them. Option Compare Text makes every
' string comparison and Select Case here ignore letter case.
Option Compare Text

Public Class frmTransitionSelect
    'Uses modifies and returns the passed list of transitions
    Friend OriginalTransitionList As List(Of clsTransition) 'A transition for each feed in the while song
    ''' <summary>
    ''' Working copies edited by the form, one per feed: index 0 is feed 1 and index 4 is feed 5. It
    ''' stays Nothing until Initialize runs a matching case.
    ''' </summary>
    Friend ReturnTransitionList As List(Of clsTransition)
    Dim DoingSinglesOnly As Boolean = False

    'To uses:
    '1. Create a new frmTransitionSelect called aFrmTransitionSelect
    '2. Set aFrmTransitionSelect.OriginalTransitionList to this song's 5 transitions (if singles only, only one is needed)
    '3. aFrmTransitionSelect.Initialize(Single Song or Idividual Song or Songs Default)
    '4. aFrmTransitionSelect.Show()

    Dim DefaultTransition As New clsTransition

    Dim SelectingFor As String = ""

    ''' <summary>
    ''' True while Initialize is loading the controls. Control events raised by that loading then
    ''' neither count as a light-edition edit nor overwrite feed 1 through MyFeed1Click.
    ''' </summary>
    Dim SettingControls As Boolean = False
    Private InternalDirty As Boolean
    ''' <summary>
    ''' Marks unsaved edits. The setter also drives cmdOK, so OK can only be clicked after a change.
    ''' Cancel reads this flag to decide whether to ask before discarding.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Return InternalDirty
        End Get
        Set(value As Boolean)
            InternalDirty = value
            cmdOK.Enabled = Dirty
        End Set
    End Property
    Private InternalLightEditionDirty As Boolean
    ''' <summary>
    ''' Set True by every control event. In the light edition, where the feed buttons are hidden,
    ''' setting it stores the controls straight into feed 1, so edits apply without a feed click.
    ''' </summary>
    Property LightEditionDirty() As Boolean
        Get
            Return InternalLightEditionDirty
        End Get
        Set(Value As Boolean)
            InternalLightEditionDirty = Value
            ' Setting False never triggers a store, and neither does a True set while
            ' SettingControls is on. That is why the False assignment at the end of Initialize has
            ' no side effect.
            If Value And LightEdition And Not SettingControls Then MyFeed1Click()
        End Set
    End Property
    ''' <summary>
    ''' Prepares the form for one content kind. PassedSelectingFor chooses the effect list, the
    ''' title, and which speed and colour controls can be used; ExtraSelectingFor is only appended
    ''' to the title. Except for "Multiple songs", OriginalTransitionList must already hold at least
    ''' one entry, because entry 0 is loaded into the controls. A value that matches no case leaves
    ''' ReturnTransitionList as Nothing.
    ''' </summary>
    Friend Sub Initialize(ByVal PassedSelectingFor As String, Optional ByVal ExtraSelectingFor As String = "")
        SelectingFor = PassedSelectingFor

        ' This must be set before any control is touched. Loading the list, radio buttons and
        ' scrollbars raises their change events, which would otherwise call MyFeed1Click in the
        ' light edition.
        SettingControls = True

        ' Under Option Compare Text the case labels match regardless of letter case, so "single
        ' song" selects the "Single song" branch.
        Select Case PassedSelectingFor
            'These are special needs...feeds don't change
            Case "Logo"
                ' Logo, pictures, slides, web, video and the two fade cases share one pattern.
                ' They use the shorter effect list without "Default", store clones with UseDefault
                ' cleared, hide the out-speed controls and disable the colour group.
                PopulateListForOthers()
                Me.Text = "Select transitions for Logo"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                ' Each feed's indicator is drawn from the original entry, and then a clone is
                ' stored. Edits therefore never reach OriginalTransitionList before OK.
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    ' This list has no "Default" item, so a copy still flagged to use the default
                    ' would show a state the user could neither pick nor clear.
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                ' Loading entry 0 moves the scrollbars. If their values change, the ValueChanged
                ' handlers copy feed 1's speeds into every slot, so after Initialize all feeds
                ' share feed 1's speeds.
                SetUIElementsToTransition(OriginalTransitionList(0))
                ' Only the out speed is hidden. The in-speed scrollbar stays, and its value is
                ' still copied to every feed.
                hscrTransitionOutSpeed.Visible = False
                lblTransitionOutSpeedNumber.Visible = False
                Label2.Visible = False
                gbTransColor.Enabled = False

                'These are simillar and need to have a special notch for default in the listbox
            Case "Single song" 'needs "Default" added
                ' Songs get the list that starts with "Default". The clones keep their UseDefault
                ' flag, so a feed that follows the default keeps showing "Default" in its
                ' indicator.
                PopulateListForSongOrAnnouncement()
                Me.Text = "Select transitions for song: " & ExtraSelectingFor
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = True
                lblTransitionOutSpeedNumber.Visible = True
                Label2.Visible = True
                gbTransColor.Enabled = True

            ' Edits several songs at once, so OriginalTransitionList is not read here. Five
            ' placeholder slots marked "Unchanged" are created instead, and only feeds whose
            ' button is clicked receive a real transition.
            Case "Multiple songs"
                PopulateListForSongOrAnnouncement()
                ' ExtraSelectingFor is appended directly with no separator, unlike the single song
                ' and announcement titles.
                Me.Text = "Select transitions for multiple songs" & ExtraSelectingFor
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                Dim aTrans As clsTransition
                ' There are always five slots, one per feed button, whatever
                ' OriginalTransitionList holds.
                For index = 0 To 4
                    aTrans = New clsTransition
                    aTrans.InTransitionType = "Unchanged" '"Unchanged" in form text is used as a comparison for these cases
                    ReturnTransitionList.Add(aTrans)
                    ' The indicator reads the slot just added, so each feed shows "Unchanged" from
                    ' the start.
                    SetFeedIndicator(ReturnTransitionList(index), index + 1)
                Next
                ' A neutral starting point for the controls: both speeds 30, fade to background,
                ' OLE colour 0, and empty effect types.
                aTrans = New clsTransition
                With aTrans
                    .OutTransitionSpeed = 30
                    .InTransitionSpeed = 30
                    .InTransitionType = ""
                    .OutTransitionType = ""
                    .TransitionOutTo = "Background"
                    .TransitionOutToColor = 0
                End With
                ' The empty types build the key "-". That key matches no case in
                ' SetUIElementsToTransition, so the list keeps index 0, which is "Default" in this
                ' list.
                SetUIElementsToTransition(aTrans)
                hscrTransitionOutSpeed.Visible = True
                lblTransitionOutSpeedNumber.Visible = True
                Label2.Visible = True
                gbTransColor.Enabled = True

                'These are similar
            Case "Songs default" 'needs "Default" added
                ' Default settings for songs use the list without a "Default" item, and the clones
                ' have UseDefault cleared to match.
                PopulateListForDefaultSongBibleAnnouncement()
                Me.Text = "Select default transitions for songs"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = True
                lblTransitionOutSpeedNumber.Visible = True
                Label2.Visible = True
                gbTransColor.Enabled = True
            ' Handled like "Single song": the list with "Default", and UseDefault kept on each
            ' clone.
            Case "Announcement"
                PopulateListForSongOrAnnouncement()
                Me.Text = "Select transitions for announcement: " & ExtraSelectingFor
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = True
                lblTransitionOutSpeedNumber.Visible = True
                Label2.Visible = True
                gbTransColor.Enabled = True
            ' Handled like "Songs default", with its own title.
            Case "Announcements default"
                PopulateListForDefaultSongBibleAnnouncement()
                Me.Text = "Select default transitions for announcements"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = True
                lblTransitionOutSpeedNumber.Visible = True
                Label2.Visible = True
                gbTransColor.Enabled = True

            ' Bible settings use the full list of paired and single effects without "Default",
            ' with every speed and colour control available.
            Case "Bible"
                PopulateListForDefaultSongBibleAnnouncement()
                Me.Text = "Select bible transitions"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = True
                lblTransitionOutSpeedNumber.Visible = True
                Label2.Visible = True
                gbTransColor.Enabled = True

            ' Handled like "Logo"; only the title differs.
            Case "Pictures"
                PopulateListForOthers()
                Me.Text = "Select default transitions pictures"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = False
                lblTransitionOutSpeedNumber.Visible = False
                Label2.Visible = False
                gbTransColor.Enabled = False
            ' Handled like "Logo": the single-effect list, and the out speed and colour
            ' destination cannot be changed.
            Case "PPTPictures"
                PopulateListForOthers()
                Me.Text = "Select transitions for imported PowerPoint slides"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = False
                lblTransitionOutSpeedNumber.Visible = False
                Label2.Visible = False
                gbTransColor.Enabled = False
            ' Handled like "Logo"; only the title differs.
            Case "Web"

                PopulateListForOthers()
                Me.Text = "Select transitions for showing web content"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = False
                lblTransitionOutSpeedNumber.Visible = False
                Label2.Visible = False
                gbTransColor.Enabled = False

            ' Handled like "Logo". The colour group is disabled here as well, so the destination
            ' stays whatever the loaded entry held.
            Case "Fade to black"
                PopulateListForOthers()
                Me.Text = "Select transitions for fade to black"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = False
                lblTransitionOutSpeedNumber.Visible = False
                Label2.Visible = False
                gbTransColor.Enabled = False
            ' Handled like "Logo"; only the title differs.
            Case "Fade to background"
                PopulateListForOthers()
                Me.Text = "Select transitions for fade to background"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = False
                lblTransitionOutSpeedNumber.Visible = False
                Label2.Visible = False
                gbTransColor.Enabled = False
            ' Handled like "Logo"; only the title differs.
            Case "Video"
                PopulateListForOthers()
                Me.Text = "Select transitions for video clips"
                ReturnTransitionList = New List(Of clsTransition)
                Dim index As Integer
                For index = 0 To OriginalTransitionList.Count - 1
                    SetFeedIndicator(OriginalTransitionList(index), index + 1)
                    Dim aTrans As New clsTransition
                    aTrans = OriginalTransitionList(index).Clone
                    aTrans.UseDefault = False
                    ReturnTransitionList.Add(aTrans)
                Next
                SetUIElementsToTransition(OriginalTransitionList(0))
                hscrTransitionOutSpeed.Visible = False
                lblTransitionOutSpeedNumber.Visible = False
                Label2.Visible = False
                gbTransColor.Enabled = False
        End Select
        ' Reset only after all the control loading. The scrollbar handlers may have set Dirty True
        ' during the cases above, and this reset leaves OK disabled until a real edit.
        Dirty = False
        LightEditionDirty = False
        ' From here on, control events count as user edits and, in the light edition, are stored
        ' into feed 1.
        SettingControls = False
    End Sub
    ''' <summary>
    ''' Fills the effect list for default and Bible settings with paired out-in effects and single
    ''' effects, and no "Default" item. Item texts must match the Case labels in
    ''' GetTransitionFromUIElements, letter case aside. Otherwise a selection leaves the effect
    ''' types as a new clsTransition has them.
    ''' </summary>
    Private Sub PopulateListForDefaultSongBibleAnnouncement()
        Dim LI As ListBox.ObjectCollection
        LI = lbTransitions.Items
        LI.Clear()
        LI.Add("Fade simultaneous/blend")
        LI.Add("Fade out-Fade in")
        LI.Add("Wipe right-Wipe left")
        LI.Add("Wipe left-Wipe right")
        LI.Add("Wipe up-Wipe down")
        LI.Add("Wipe down-Wipe up")
        LI.Add("Wipe Random-compliment")
        LI.Add("Wipe right")
        LI.Add("Wipe left")
        LI.Add("Wipe up")
        LI.Add("Wipe down")
        LI.Add("Wipe random")
        LI.Add("Scroll horiz in-out")
        LI.Add("Scroll Vert in-out")
        LI.Add("Scroll random-compliment")
        LI.Add("Scroll Horiz in")
        LI.Add("Scroll Horiz out")
        LI.Add("Scroll Vert in")
        LI.Add("Scroll Vert Out")
        LI.Add("Scroll random")
        LI.Add("FlyOut up-FlyIn down")
        LI.Add("FlyOut down-FlyIn up")
        LI.Add("FlyOut left-FlyIn right")
        LI.Add("FlyOut right-FlyIn left")
        LI.Add("FlyOut random-FlyIn compliment")
        LI.Add("FlyIn up")
        LI.Add("FlyIn down")
        LI.Add("FlyIn left")
        LI.Add("FlyIn right")
        LI.Add("FlyIn random")
        LI.Add("FlyOut up")
        LI.Add("FlyOut down")
        LI.Add("FlyOut left")
        LI.Add("FlyOut right")
        LI.Add("FlyOut random")
        LI.Add("ZigZag up")
        LI.Add("ZigZag down")
        LI.Add("ZigZag left")
        LI.Add("ZigZag right")
        LI.Add("ZigZag random")
        LI.Add("ZigZag up-ZigZag down")
        LI.Add("ZigZag down-ZigZag up")
        LI.Add("ZigZag left-ZigZag right")
        LI.Add("ZigZag right-ZigZag left")
        LI.Add("ZigZag random-ZigZag compliment")
        LI.Add("Blinds up")
        LI.Add("Blinds down")
        LI.Add("Blinds left")
        LI.Add("Blinds right")
        LI.Add("Blinds random")
        LI.Add("Blinds up-Blinds down")
        LI.Add("Blinds down-Blinds up")
        LI.Add("Blinds left-Blinds right")
        LI.Add("Blinds right-Blinds left")
        LI.Add("Blinds random-Blinds compliment")
        LI.Add("Iris in")
        LI.Add("Iris out")
        LI.Add("Iris random")
        LI.Add("Iris in-Iris out")
        LI.Add("Iris out-Iris in")
        LI.Add("Iris random-Iris compliment")
        LI.Add("Random")
        LI.Add("Random-Compliment")
        LI.Add("None")
        LI = Nothing
        DoingSinglesOnly = False
    End Sub
    ''' <summary>
    ''' Holds the same items as the default list, with "Default" inserted at index 0.
    ''' </summary>
    Private Sub PopulateListForSongOrAnnouncement()
        Dim LI As ListBox.ObjectCollection
        LI = lbTransitions.Items
        LI.Clear()
        ' Index 0 is what SetUIElementsToTransition falls back to when a stored transition matches
        ' no item, so unmatched entries show as "Default" in this list.
        LI.Add("Default")
        LI.Add("Fade simultaneous/blend")
        LI.Add("Fade out-Fade in")
        LI.Add("Wipe right-Wipe left")
        LI.Add("Wipe left-Wipe right")
        LI.Add("Wipe up-Wipe down")
        LI.Add("Wipe down-Wipe up")
        LI.Add("Wipe Random-compliment")
        LI.Add("Wipe right")
        LI.Add("Wipe left")
        LI.Add("Wipe up")
        LI.Add("Wipe down")
        LI.Add("Wipe random")
        LI.Add("Scroll horiz in-out")
        LI.Add("Scroll Vert in-out")
        LI.Add("Scroll random-compliment")
        LI.Add("Scroll Horiz in")
        LI.Add("Scroll Horiz out")
        LI.Add("Scroll Vert in")
        LI.Add("Scroll Vert Out")
        LI.Add("Scroll random")
        LI.Add("FlyOut up-FlyIn down")
        LI.Add("FlyOut down-FlyIn up")
        LI.Add("FlyOut left-FlyIn right")
        LI.Add("FlyOut right-FlyIn left")
        LI.Add("FlyOut random-FlyIn compliment")
        LI.Add("FlyIn up")
        LI.Add("FlyIn down")
        LI.Add("FlyIn left")
        LI.Add("FlyIn right")
        LI.Add("FlyIn random")
        LI.Add("FlyOut up")
        LI.Add("FlyOut down")
        LI.Add("FlyOut left")
        LI.Add("FlyOut right")
        LI.Add("FlyOut random")
        LI.Add("ZigZag up")
        LI.Add("ZigZag down")
        LI.Add("ZigZag left")
        LI.Add("ZigZag right")
        LI.Add("ZigZag random")
        LI.Add("ZigZag up-ZigZag down")
        LI.Add("ZigZag down-ZigZag up")
        LI.Add("ZigZag left-ZigZag right")
        LI.Add("ZigZag right-ZigZag left")
        LI.Add("ZigZag random-ZigZag compliment")
        LI.Add("Blinds up")
        LI.Add("Blinds down")
        LI.Add("Blinds left")
        LI.Add("Blinds right")
        LI.Add("Blinds random")
        LI.Add("Blinds up-Blinds down")
        LI.Add("Blinds down-Blinds up")
        LI.Add("Blinds left-Blinds right")
        LI.Add("Blinds right-Blinds left")
        LI.Add("Blinds random-Blinds compliment")
        LI.Add("Iris in")
        LI.Add("Iris out")
        LI.Add("Iris random")
        LI.Add("Iris in-Iris out")
        LI.Add("Iris out-Iris in")
        LI.Add("Iris random-Iris compliment")
        LI.Add("Random")
        LI.Add("Random-Compliment")
        LI.Add("None")
        LI = Nothing
        DoingSinglesOnly = False
    End Sub
    ''' <summary>
    ''' The shorter list for logos, pictures, slides, web, video and fades. It has single effects
    ''' only, with no paired out-in entries and no "Default".
    ''' </summary>
    Private Sub PopulateListForOthers()
        Dim LI As ListBox.ObjectCollection
        LI = lbTransitions.Items
        LI.Clear()
        LI.Add("Fade simultaneous/blend")
        LI.Add("Wipe right")
        LI.Add("Wipe left")
        LI.Add("Wipe up")
        LI.Add("Wipe down")
        LI.Add("Wipe Random")
        LI.Add("Scroll Horiz in")
        LI.Add("Scroll Horiz out")
        LI.Add("Scroll Vert in")
        LI.Add("Scroll Vert Out")
        LI.Add("Scroll random")
        LI.Add("FlyIn up")
        LI.Add("FlyIn down")
        LI.Add("FlyIn left")
        LI.Add("FlyIn right")
        LI.Add("FlyIn random")
        LI.Add("FlyOut up")
        LI.Add("FlyOut down")
        LI.Add("FlyOut left")
        LI.Add("FlyOut right")
        LI.Add("FlyOut random")
        LI.Add("ZigZag up")
        LI.Add("ZigZag down")
        LI.Add("ZigZag left")
        LI.Add("ZigZag right")
        LI.Add("ZigZag random")
        LI.Add("Blinds up")
        LI.Add("Blinds down")
        LI.Add("Blinds left")
        LI.Add("Blinds right")
        LI.Add("Blinds random")
        LI.Add("Iris in")
        LI.Add("Iris out")
        LI.Add("Iris random")
        LI.Add("Random")
        LI.Add("None")
        LI = Nothing
        DoingSinglesOnly = True
    End Sub
    ''' <summary>
    ''' Selects the first list item whose text equals PassedText and then stops. When nothing
    ''' matches, the selection is left as it was.
    ''' </summary>
    Private Sub SetTransListBoxByText(ByVal PassedText As String)
        Dim currentItem As Object
        For Each currentItem In lbTransitions.Items
            ' Under Option Compare Text this comparison ignores letter case, so "Wipe
            ' random-compliment" finds the item "Wipe Random-compliment".
            If currentItem.ToString = PassedText Then
                lbTransitions.SelectedIndex = lbTransitions.Items.IndexOf(currentItem)
                Exit Sub

            End If
        Next

    End Sub
    ''' <summary>
    ''' Loads a transition into the controls: the effect list, the colour swatch and radio button,
    ''' and both speed scrollbars with their labels. Initialize uses it while SettingControls
    ''' suppresses the resulting change events.
    ''' </summary>
    Private Sub SetUIElementsToTransition(ByVal PassedTransition As clsTransition)
        ' Index 0 is the fallback. This selection stays if the type key below matches no case, or
        ' if its text is not in the current list.
        lbTransitions.SelectedIndex = 0
        ' The key joins the out and in types with a dash. For example, OutTransitionType "None"
        ' and InTransitionType "WipeLeft" give "None-WipeLeft", which selects "Wipe left". Single
        ' effects are stored with an out type of "None" and the effect as the in type.
        Select Case PassedTransition.OutTransitionType & "-" & PassedTransition.InTransitionType
            ' Only a transition whose two types are both the text "Default" lands here. An entry
            ' that follows the default with empty types falls through to index 0 instead.
            Case "Default-Default"
                SetTransListBoxByText("Default")
            Case "None-None"
                SetTransListBoxByText("None")
            Case "None-FadeIn"
                SetTransListBoxByText("Fade simultaneous/blend")
            Case "FadeOut-FadeIn"
                SetTransListBoxByText("Fade out-Fade in")
            Case "WipeRight-WipeLeft"
                SetTransListBoxByText("Wipe right-Wipe left")
            Case "WipeLeft-WipeRight"
                SetTransListBoxByText("Wipe left-Wipe right")
            Case "WipeUp-WipeDown"
                SetTransListBoxByText("Wipe up-Wipe down")
            Case "WipeDown-WipeUp"
                SetTransListBoxByText("Wipe down-Wipe up")
            Case "WipeRandom-WipeCompliment"
                SetTransListBoxByText("Wipe random-compliment")
            Case "None-WipeRandom"
                SetTransListBoxByText("Wipe random")
            Case "None-WipeLeft"
                SetTransListBoxByText("Wipe left")
            Case "None-WipeRight"
                SetTransListBoxByText("Wipe right")
            Case "None-WipeUp"
                SetTransListBoxByText("Wipe up")
            Case "None-WipeDown"
                SetTransListBoxByText("Wipe down")
            Case "ScrollHorizIn-ScrollHorizOut"
                SetTransListBoxByText("Scroll horiz in-out")
            Case "ScrollVertIn-ScrollVertOut"
                SetTransListBoxByText("Scroll vert in-out")
            Case "None-ScrollHorizOut"
                SetTransListBoxByText("Scroll horiz out")
            Case "None-ScrollHorizIn"
                SetTransListBoxByText("Scroll horiz in")
            Case "None-ScrollVertOut"
                SetTransListBoxByText("Scroll vert out")
            Case "None-ScrollVertIn"
                SetTransListBoxByText("Scroll vert in")
            Case "None-ScrollRandom"
                SetTransListBoxByText("Scroll random")
            Case "ScrollRandom-ScrollCompliment"
                SetTransListBoxByText("Scroll random-compliment")
            Case "FlyOutUp-FlyInDown"
                SetTransListBoxByText("FlyOut up-FlyIn down")
            Case "FlyOutDown-FlyInUp"
                ' Letter case is ignored in the search, so this text finds the list item "FlyOut
                ' down-FlyIn up".
                SetTransListBoxByText("FlyOut Down-FlyIn Up")
            Case "FlyOutLeft-FlyInRight"
                SetTransListBoxByText("FlyOut left-FlyIn right")
            Case "FlyOutRight-FlyInLeft"
                SetTransListBoxByText("FlyOut right-FlyIn Left")
            Case "FlyOutRandom-FlyInCompliment"
                SetTransListBoxByText("FlyOut random-FlyIn compliment")
            Case "FlyInUp-FlyOutDown"
                SetTransListBoxByText("FlyIn up-FlyOut down")
            Case "FlyInDown-FlyOutUp"
                SetTransListBoxByText("FlyIn Down-FlyOut Up")
            Case "FlyInLeft-FlyOutRight"
                SetTransListBoxByText("FlyIn left-FlyOut right")
            Case "FlyInRight-FlyOutLeft"
                SetTransListBoxByText("FlyIn right-FlyOut Left")
            Case "FlyInRandom-FlyOutCompliment"
                SetTransListBoxByText("FlyIn random-FlyOut compliment")
            Case "None-FlyOutUp"
                SetTransListBoxByText("FlyOut up")
            Case "None-FlyOutDown"
                SetTransListBoxByText("FlyOut down")
            Case "None-FlyOutLeft"
                SetTransListBoxByText("FlyOut Left")
            Case "None-FlyOutRight"
                SetTransListBoxByText("FlyOut right")
            Case "None-FlyOutRandom"
                SetTransListBoxByText("FlyOut random")
            Case "None-FlyInUp"
                SetTransListBoxByText("FlyIn up")
            Case "None-FlyInDown"
                SetTransListBoxByText("FlyIn down")
            Case "None-FlyInLeft"
                SetTransListBoxByText("FlyIn Left")
            Case "None-FlyInRight"
                SetTransListBoxByText("FlyIn right")
            Case "None-FlyInRandom"
                SetTransListBoxByText("FlyIn random")
            Case "None-ZigZagDown"
                SetTransListBoxByText("ZigZag down")
            Case "None-ZigZagUp"
                SetTransListBoxByText("ZigZag up")
            Case "None-ZigZagLeft"
                SetTransListBoxByText("ZigZag left")
            Case "None-ZigZagRight"
                SetTransListBoxByText("ZigZag right")
            Case "ZigZagRandom-ZigZagCompliment"
                SetTransListBoxByText("ZigZag random-ZigZag compliment")
            Case "None-ZigZagRandom"
                SetTransListBoxByText("ZigZag random")
            Case "ZigZagUp-ZigZagDown"
                SetTransListBoxByText("ZigZag up-ZigZag down")
            Case "ZigZagDown-ZigZagUp"
                SetTransListBoxByText("ZigZag down-ZigZag up")
            Case "ZigZagLeft-ZigZagRight"
                SetTransListBoxByText("ZigZag left-ZigZag right")
            Case "ZigZagRight-ZigZagLeft"
                SetTransListBoxByText("ZigZag right-ZigZag left")
            Case "None-BlindsDown"
                SetTransListBoxByText("Blinds down")
            Case "None-BlindsUp"
                SetTransListBoxByText("Blinds up")
            Case "None-BlindsLeft"
                SetTransListBoxByText("Blinds left")
            Case "None-BlindsRight"
                SetTransListBoxByText("Blinds right")
            Case "BlindsRandom-BlindsCompliment"
                SetTransListBoxByText("Blinds random-Blinds compliment")
            Case "None-BlindsRandom"
                SetTransListBoxByText("Blinds random")
            Case "BlindsUp-BlindsDown"
                SetTransListBoxByText("Blinds up-Blinds down")
            Case "BlindsDown-BlindsUp"
                SetTransListBoxByText("Blinds down-Blinds up")
            Case "BlindsLeft-BlindsRight"
                SetTransListBoxByText("Blinds left-Blinds right")
            Case "BlindsRight-BlindsLeft"
                SetTransListBoxByText("Blinds right-Blinds left")
            Case "None-IrisIn"
                SetTransListBoxByText("Iris in")
            Case "None-IrisOut"
                SetTransListBoxByText("Iris out")
            Case "IrisRandom-IrisCompliment"
                SetTransListBoxByText("Iris random-Iris compliment")
            Case "None-IrisRandom"
                SetTransListBoxByText("Iris random")
            Case "IrisIn-IrisOut"
                SetTransListBoxByText("Iris in-Iris out")
            Case "IrisOut-IrisIn"
                SetTransListBoxByText("Iris out-Iris in")
            ' A single random effect is stored as out "None" and in "Random". Compare the paired
            ' case below, where the out type itself is "Random".
            Case "None-Random"
                SetTransListBoxByText("Random")
            Case "Random-Compliment"
                SetTransListBoxByText("Random-Compliment")
        End Select

        ' ColorTranslator.FromOle turns the stored OLE colour integer into the swatch colour. The
        ' Black branch then overrides it.
        picTransToColor.BackColor = ColorTranslator.FromOle(PassedTransition.TransitionOutToColor)
        ' A TransitionOutTo value other than these three leaves the radio buttons as they were.
        ' Checking a radio button raises its CheckedChanged handler, which sets LightEditionDirty.
        Select Case PassedTransition.TransitionOutTo
            Case "Background"
                optTransitionToBackground.Checked = True
            Case "Black"
                optTransToBlack.Checked = True
                ' Black forces the swatch to OLE colour 0, whatever colour was stored.
                picTransToColor.BackColor = ColorTranslator.FromOle(0)
            Case "Color"
                optTransToColor.Checked = True
        End Select
        ' Each speed must lie within its scrollbar's Minimum and Maximum, or the assignment
        ' throws. A changed Value raises the ValueChanged handler, which copies the speed into
        ' every feed's slot.
        hscrTransitionOutSpeed.Value = PassedTransition.OutTransitionSpeed
        hscrTransitionInSpeed.Value = PassedTransition.InTransitionSpeed
        lblTransitionOutSpeedNumber.Text = PassedTransition.OutTransitionSpeed.ToString
        lblTransitionInSpeedNumber.Text = PassedTransition.InTransitionSpeed.ToString

    End Sub
    ''' <summary>
    ''' Builds a new transition from the current controls, the reverse of SetUIElementsToTransition.
    ''' The list text chooses the two effect types, the radio buttons choose TransitionOutTo and its
    ''' colour, and the scrollbars give both speeds.
    ''' </summary>
    Private Function GetTransitionFromUIElements() As clsTransition
        Dim aTrans As New clsTransition
        With aTrans
            ' Paired items split at the dash into out and in types: "Wipe left-Wipe right" gives
            ' out "WipeLeft" and in "WipeRight". Single items set out to "None" and put the effect
            ' in the in type. Text that matches no case leaves both types as a new clsTransition
            ' has them. Letter case is ignored in this match.
            Select Case lbTransitions.Text
                ' Choosing "Default" clears both types and sets UseDefault. The preview button is
                ' disabled while this item is selected.
                Case "Default"
                    .InTransitionType = ""
                    .OutTransitionType = ""
                    .UseDefault = True
                ' A simultaneous blend is stored as out "None" and in "FadeIn", which
                ' SetUIElementsToTransition maps back to this same item.
                Case "Fade simultaneous/blend"
                    .OutTransitionType = "None"
                    .InTransitionType = "FadeIn"
                Case "Fade out-Fade in"
                    .OutTransitionType = "FadeOut"
                    .InTransitionType = "FadeIn"
                Case "Fade in"
                    .OutTransitionType = "None"
                    .InTransitionType = "Fade in"
                Case "Wipe right-Wipe left"
                    .OutTransitionType = "WipeRight"
                    .InTransitionType = "WipeLeft"
                Case "Wipe right"
                    .OutTransitionType = "None"
                    .InTransitionType = "WipeRight"
                Case "Wipe left-Wipe right"
                    .OutTransitionType = "WipeLeft"
                    .InTransitionType = "WipeRight"
                Case "Wipe left"
                    .OutTransitionType = "None"
                    .InTransitionType = "WipeLeft"
                Case "Wipe up-Wipe down"
                    .OutTransitionType = "WipeUp"
                    .InTransitionType = "WipeDown"
                Case "Wipe up"
                    .OutTransitionType = "None"
                    .InTransitionType = "WipeUp"
                Case "Wipe down-Wipe up"
                    .OutTransitionType = "WipeDown"
                    .InTransitionType = "WipeUp"
                Case "Wipe down"
                    .OutTransitionType = "None"
                    .InTransitionType = "WipeDown"
                Case "Wipe random"
                    .OutTransitionType = "None"
                    .InTransitionType = "WipeRandom"
                Case "Wipe random-compliment"
                    .OutTransitionType = "WipeRandom"
                    .InTransitionType = "WipeCompliment"
                Case "Scroll horiz in"
                    .OutTransitionType = "None"
                    .InTransitionType = "ScrollHorizIn"
                Case "Scroll horiz out"
                    .OutTransitionType = "None"
                    .InTransitionType = "ScrollHorizOut"
                Case "Scroll horiz in-out"
                    .OutTransitionType = "ScrollHorizIn"
                    .InTransitionType = "ScrollHorizOut"
                Case "Scroll vert in"
                    .OutTransitionType = "None"
                    .InTransitionType = "ScrollVertIn"
                Case "Scroll vert out"
                    .OutTransitionType = "None"
                    .InTransitionType = "ScrollVertOut"
                Case "Scroll vert in-out"
                    .OutTransitionType = "ScrollVertIn"
                    .InTransitionType = "ScrollVertOut"
                Case "Scroll random-compliment"
                    .OutTransitionType = "ScrollRandom"
                    .InTransitionType = "ScrollCompliment"
                Case "Scroll random"
                    .OutTransitionType = "None"
                    .InTransitionType = "ScrollRandom"
                Case "FlyOut up-FlyIn down"
                    .OutTransitionType = "FlyOutUp"
                    .InTransitionType = "FlyInDown"
                Case "FlyOut down-FlyIn up"
                    .OutTransitionType = "FlyOutDown"
                    .InTransitionType = "FlyInUp"
                Case "FlyOut left-FlyIn right"
                    .OutTransitionType = "FlyOutLeft"
                    .InTransitionType = "FlyInRight"
                Case "FlyOut right-FlyIn left"
                    .OutTransitionType = "FlyOutRight"
                    .InTransitionType = "FlyInLeft"
                Case "FlyOut random-FlyIn compliment"
                    .OutTransitionType = "FlyOutRandom"
                    .InTransitionType = "FlyInCompliment"
                Case "FlyIn up-FlyOut down"
                    .OutTransitionType = "FlyInUp"
                    .InTransitionType = "FlyOutDown"
                Case "FlyIn down-FlyOut up"
                    .OutTransitionType = "FlyInDown"
                    .InTransitionType = "FlyOutUp"
                Case "FlyIn left-FlyOut right"
                    .OutTransitionType = "FlyInLeft"
                    .InTransitionType = "FlyOutRight"
                Case "FlyIn right-FlyOut left"
                    .OutTransitionType = "FlyInRight"
                    .InTransitionType = "FlyOutLeft"
                Case "FlyIn random-FlyOut compliment"
                    .OutTransitionType = "FlyInRandom"
                    .InTransitionType = "FlyOutCompliment"
                ' Single fly-out effects also go in InTransitionType with out type "None", like
                ' every other single effect.
                Case "FlyOut up"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyOutUp"
                Case "FlyOut down"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyOutDown"
                Case "FlyOut left"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyOutLeft"
                Case "FlyOut right"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyOutRight"
                Case "FlyOut random"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyOutRandom"
                Case "FlyIn up"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyInUp"
                Case "FlyIn down"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyInDown"
                Case "FlyIn left"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyInLeft"
                Case "FlyIn right"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyInRight"
                Case "FlyIn random"
                    .OutTransitionType = "None"
                    .InTransitionType = "FlyInRandom"
                Case "ZigZag down"
                    .OutTransitionType = "None"
                    .InTransitionType = "ZigZagDown"
                Case "ZigZag up"
                    .OutTransitionType = "None"
                    .InTransitionType = "ZigZagUp"
                Case "ZigZag right"
                    .OutTransitionType = "None"
                    .InTransitionType = "ZigZagRight"
                Case "ZigZag left"
                    .OutTransitionType = "None"
                    .InTransitionType = "ZigZagLeft"
                Case "ZigZag random-ZigZag compliment"
                    .OutTransitionType = "ZigZagRandom"
                    .InTransitionType = "ZigZagCompliment"
                Case "ZigZag random"
                    .OutTransitionType = "None"
                    .InTransitionType = "ZigZagRandom"
                Case "ZigZag left-ZigZag right"
                    .OutTransitionType = "ZigZagLeft"
                    .InTransitionType = "ZigZagRight"
                Case "ZigZag right-ZigZag left"
                    .OutTransitionType = "ZigZagRight"
                    .InTransitionType = "ZigZagLeft"
                Case "ZigZag up-ZigZag down"
                    .OutTransitionType = "ZigZagUp"
                    .InTransitionType = "ZigZagDown"
                Case "ZigZag down-ZigZag up"
                    .OutTransitionType = "ZigZagDown"
                    .InTransitionType = "ZigZagUp"
                Case "Blinds down"
                    .OutTransitionType = "None"
                    .InTransitionType = "BlindsDown"
                Case "Blinds up"
                    .OutTransitionType = "None"
                    .InTransitionType = "BlindsUp"
                Case "Blinds right"
                    .OutTransitionType = "None"
                    .InTransitionType = "BlindsRight"
                Case "Blinds left"
                    .OutTransitionType = "None"
                    .InTransitionType = "BlindsLeft"
                Case "Blinds random-Blinds compliment"
                    .OutTransitionType = "BlindsRandom"
                    .InTransitionType = "BlindsCompliment"
                Case "Blinds random"
                    .OutTransitionType = "None"
                    .InTransitionType = "BlindsRandom"
                Case "Blinds up-Blinds down"
                    .OutTransitionType = "BlindsUp"
                    .InTransitionType = "BlindsDown"
                Case "Blinds down-Blinds up"
                    .OutTransitionType = "BlindsDown"
                    .InTransitionType = "BlindsUp"
                Case "Blinds left-Blinds right"
                    .OutTransitionType = "BlindsLeft"
                    .InTransitionType = "BlindsRight"
                Case "Blinds right-Blinds left"
                    .OutTransitionType = "BlindsRight"
                    .InTransitionType = "BlindsLeft"
                Case "Iris in"
                    .OutTransitionType = "None"
                    .InTransitionType = "IrisIn"
                Case "Iris out"
                    .OutTransitionType = "None"
                    .InTransitionType = "IrisOut"
                Case "Iris random-Iris compliment"
                    .OutTransitionType = "IrisRandom"
                    .InTransitionType = "IrisCompliment"
                Case "Iris random"
                    .OutTransitionType = "None"
                    .InTransitionType = "IrisRandom"
                Case "Iris in-Iris out"
                    .OutTransitionType = "IrisIn"
                    .InTransitionType = "IrisOut"
                Case "Iris out-Iris in"
                    .OutTransitionType = "IrisOut"
                    .InTransitionType = "IrisIn"
                Case "Random"
                    .OutTransitionType = "None"
                    .InTransitionType = "Random"
                Case "Random-Compliment"
                    .OutTransitionType = "Random"
                    .InTransitionType = "Compliment"
                ' Both types are "None", which SetUIElementsToTransition maps back to the "None"
                ' item.
                Case "None" 'No transition
                    .OutTransitionType = "None"
                    .InTransitionType = "None"
            End Select
            ' Starts from the swatch colour; the branches below then settle it for each radio
            ' button.
            .TransitionOutToColor = ColorTranslator.ToOle(picTransToColor.BackColor)
            If optTransitionToBackground.Checked Then
                .TransitionOutTo = "Background"
            ElseIf optTransToBlack.Checked Then
                .TransitionOutTo = "Black"
                ' Black always stores OLE colour 0 and ignores the swatch.
                .TransitionOutToColor = 0
            Else
                ' When neither of the other two radio buttons is checked, the transition goes to
                ' the swatch colour.
                .TransitionOutTo = "Color"
                .TransitionOutToColor = ColorTranslator.ToOle(picTransToColor.BackColor)
            End If
            ' Speeds come straight from the scrollbars, which already hold the values shared by
            ' all feeds.
            .OutTransitionSpeed = hscrTransitionOutSpeed.Value
            .InTransitionSpeed = hscrTransitionInSpeed.Value
        End With
        Return aTrans
    End Function
    ''' <summary>
    ''' Runs when the form is first shown. Feed buttons take the user-given names of the feeds that
    ''' exist in frmMain; buttons for absent feeds keep their designer text.
    ''' </summary>
    Private Sub frmTransitionSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If frmMain.Feed1 IsNot Nothing Then cmdFeed1.Text = frmMain.Feed1.Settings.UserFeedName
        If frmMain.Feed2 IsNot Nothing Then cmdFeed2.Text = frmMain.Feed2.Settings.UserFeedName
        If frmMain.Feed3 IsNot Nothing Then cmdFeed3.Text = frmMain.Feed3.Settings.UserFeedName
        If frmMain.feed4 IsNot Nothing Then cmdFeed4.Text = frmMain.feed4.Settings.UserFeedName
        If frmMain.feed5 IsNot Nothing Then cmdFeed5.Text = frmMain.feed5.Settings.UserFeedName
        Me.BackColor = GetLightColor()
        Me.Icon = GetIcon("Transition")

        ' The light edition hides the feed buttons and their indicators and shortens the form by
        ' 150 pixels. Edits there reach feed 1 through LightEditionDirty instead.
        If LightEdition Then
            lblSpeedChangesApplyToAllFeeds.Visible = False
            gbFeeds.Visible = False
            Me.Height = Me.Height - 150
        End If

        gbFeeds.BackColor = GetLightLightColor()
        gbTransColor.BackColor = GetLightLightColor()
        gbSpeed.BackColor = GetLightLightColor()
    End Sub
    ''' <summary>
    ''' Redraws one feed's row of indicators (type, speed, destination label and colour swatch) from
    ''' a transition. A feed number outside 1 to 5 changes nothing. Each feed has three display
    ''' states: the "Unchanged" placeholder, following the default, or an explicit transition.
    ''' </summary>
    Private Sub SetFeedIndicator(ByVal PassedTransition As clsTransition, ByVal PassedFeedNumber As Integer)
        Select Case PassedFeedNumber
            Case 1
                With PassedTransition
                    ' Concatenating with an empty string turns a Nothing type into "" before the
                    ' comparison. "Unchanged" is the placeholder set by the "Multiple songs" case.
                    If "" & .InTransitionType = "Unchanged" Then
                        lblFeed1TransType.Text = "Unchanged"
                        lblFeed1TransSpeed.Text = "Unchanged"
                        lblFeed1TransTo.Text = "Unchanged"
                        picFeed1.Visible = False
                        lblFeed1TransTo.Visible = True
                    ' A transition that follows the default shows "Default" in every field,
                    ' whatever its own types and speeds hold.
                    ElseIf .UseDefault Then
                        lblFeed1TransType.Text = "Default" & "-" & "Default"
                        lblFeed1TransSpeed.Text = "Default" & "-" & "Default"
                        lblFeed1TransTo.Text = "Default"
                        picFeed1.Visible = False
                        lblFeed1TransTo.Visible = True
                    Else
                        ' For an explicit transition the label reads "Background", but it is
                        ' visible only when TransitionOutTo is "Background". For black or a
                        ' colour, the swatch filled from the stored OLE colour is shown instead.
                        ' Speeds show out then in, so 30 and 20 display as "30-20".
                        lblFeed1TransTo.Text = "Background"
                        lblFeed1TransType.Text = .OutTransitionType & "-" & .InTransitionType
                        lblFeed1TransSpeed.Text = .OutTransitionSpeed & "-" & .InTransitionSpeed
                        picFeed1.BackColor = ColorTranslator.FromOle(.TransitionOutToColor)
                        If .TransitionOutTo = "Background" Then
                            picFeed1.Visible = False
                            lblFeed1TransTo.Visible = True
                        Else
                            picFeed1.Visible = True
                            lblFeed1TransTo.Visible = False
                        End If
                    End If
                End With
            Case 2
                With PassedTransition
                    If "" & .InTransitionType = "Unchanged" Then
                        lblFeed2TransType.Text = "Unchanged"
                        lblFeed2TransSpeed.Text = "Unchanged"
                        lblFeed2TransTo.Text = "Unchanged"
                        picFeed2.Visible = False
                        lblFeed2TransTo.Visible = True
                    ElseIf .UseDefault Then
                        lblFeed2TransType.Text = "Default" & "-" & "Default"
                        lblFeed2TransSpeed.Text = "Default" & "-" & "Default"
                        picFeed2.Visible = False
                        lblFeed2TransTo.Text = "Default"
                        lblFeed2TransTo.Visible = True
                    Else
                        lblFeed2TransTo.Text = "Background"
                        lblFeed2TransType.Text = .OutTransitionType & "-" & .InTransitionType
                        lblFeed2TransSpeed.Text = .OutTransitionSpeed & "-" & .InTransitionSpeed
                        picFeed2.BackColor = ColorTranslator.FromOle(.TransitionOutToColor)
                        If .TransitionOutTo = "Background" Then
                            picFeed2.Visible = False
                            lblFeed2TransTo.Visible = True
                        Else
                            picFeed2.Visible = True
                            lblFeed2TransTo.Visible = False
                        End If
                    End If
                End With
            Case 3
                With PassedTransition
                    If "" & .InTransitionType = "Unchanged" Then
                        lblFeed3TransType.Text = "Unchanged"
                        lblFeed3TransSpeed.Text = "Unchanged"
                        lblFeed3TransTo.Text = "Unchanged"
                        picFeed3.Visible = False
                        lblFeed3TransTo.Visible = True
                    ElseIf .UseDefault Then
                        lblFeed3TransType.Text = "Default" & "-" & "Default"
                        lblFeed3TransSpeed.Text = "Default" & "-" & "Default"
                        picFeed3.Visible = False
                        lblFeed3TransTo.Text = "Default"
                        lblFeed3TransTo.Visible = True
                    Else
                        lblFeed3TransTo.Text = "Background"
                        lblFeed3TransType.Text = .OutTransitionType & "-" & .InTransitionType
                        lblFeed3TransSpeed.Text = .OutTransitionSpeed & "-" & .InTransitionSpeed
                        picFeed3.BackColor = ColorTranslator.FromOle(.TransitionOutToColor)
                        If .TransitionOutTo = "Background" Then
                            picFeed3.Visible = False
                            lblFeed3TransTo.Visible = True
                        Else
                            picFeed3.Visible = True
                            lblFeed3TransTo.Visible = False
                        End If
                    End If
                End With
            Case 4
                With PassedTransition
                    If "" & .InTransitionType = "Unchanged" Then
                        lblFeed4TransType.Text = "Unchanged"
                        lblFeed4TransSpeed.Text = "Unchanged"
                        lblFeed4TransTo.Text = "Unchanged"
                        picFeed4.Visible = False
                        lblFeed4TransTo.Visible = True
                    ElseIf .UseDefault Then
                        lblFeed4TransType.Text = "Default" & "-" & "Default"
                        lblFeed4TransSpeed.Text = "Default" & "-" & "Default"
                        picFeed4.Visible = False
                        lblFeed4TransTo.Text = "Default"
                        lblFeed4TransTo.Visible = True
                    Else
                        lblFeed4TransTo.Text = "Background"
                        lblFeed4TransType.Text = .OutTransitionType & "-" & .InTransitionType
                        lblFeed4TransSpeed.Text = .OutTransitionSpeed & "-" & .InTransitionSpeed
                        picFeed4.BackColor = ColorTranslator.FromOle(.TransitionOutToColor)
                        If .TransitionOutTo = "Background" Then
                            picFeed4.Visible = False
                            lblFeed4TransTo.Visible = True
                        Else
                            picFeed4.Visible = True
                            lblFeed4TransTo.Visible = False
                        End If
                    End If
                End With
            Case 5
                With PassedTransition
                    If "" & .InTransitionType = "Unchanged" Then
                        lblFeed5TransType.Text = "Unchanged"
                        lblFeed5TransSpeed.Text = "Unchanged"
                        lblFeed5TransTo.Text = "Unchanged"
                        picFeed5.Visible = False
                        lblFeed5TransTo.Visible = True
                    ElseIf .UseDefault Then
                        lblFeed5TransType.Text = "Default" & "-" & "Default"
                        lblFeed5TransSpeed.Text = "Default" & "-" & "Default"
                        ' Only feed 5 also clears its swatch colour in this state; the swatch is
                        ' hidden either way.
                        picFeed5.BackColor = Color.Transparent
                        picFeed5.Visible = False
                        lblFeed5TransTo.Text = "Default"
                        lblFeed5TransTo.Visible = True
                    Else
                        lblFeed5TransTo.Text = "Background"
                        lblFeed5TransType.Text = .OutTransitionType & "-" & .InTransitionType
                        lblFeed5TransSpeed.Text = .OutTransitionSpeed & "-" & .InTransitionSpeed
                        picFeed5.BackColor = ColorTranslator.FromOle(.TransitionOutToColor)
                        If .TransitionOutTo = "Background" Then
                            picFeed5.Visible = False
                            lblFeed5TransTo.Visible = True
                        Else
                            picFeed5.Visible = True
                            lblFeed5TransTo.Visible = False
                        End If
                    End If
                End With
        End Select
    End Sub
    ''' <summary>
    ''' Speed is shared across feeds, so a speed from any one feed is copied to every entry in
    ''' ReturnTransitionList.
    ''' </summary>
    Private Sub ApplySpeedToAllFeeds(ByVal PassedTransition As clsTransition)
        ' Every slot receives the speeds, including "Unchanged" placeholders, and its indicator is
        ' redrawn. A placeholder still displays "Unchanged" because its in type is left alone.
        Dim feedNumber As Integer
        For feedNumber = 0 To ReturnTransitionList.Count - 1
            ReturnTransitionList(feedNumber).InTransitionSpeed = PassedTransition.InTransitionSpeed
            ReturnTransitionList(feedNumber).OutTransitionSpeed = PassedTransition.OutTransitionSpeed
            SetFeedIndicator(ReturnTransitionList(feedNumber), feedNumber + 1)
        Next
    End Sub
    ''' <summary>
    ''' Feed 1's button shares its steps with the light-edition path through MyFeed1Click.
    ''' </summary>
    Private Sub cmdFeed1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed1.Click
        MyFeed1Click()
    End Sub
    ''' <summary>
    ''' Stores the controls into slot 0, redraws feed 1's indicator, and marks the form dirty. It
    ''' then spreads slot 0's speeds to every feed. The LightEditionDirty setter also calls it.
    ''' </summary>
    Private Sub MyFeed1Click()
        ' A new object from GetTransitionFromUIElements replaces the slot, so nothing from the
        ' earlier entry survives, including UseDefault.
        ReturnTransitionList(0) = GetTransitionFromUIElements()
        SetFeedIndicator(ReturnTransitionList(0), 1)
        Dirty = True
        ' Runs last, so the speeds just read from the scrollbars become every feed's speeds.
        ApplySpeedToAllFeeds(ReturnTransitionList(0))
    End Sub
    ''' <summary>
    ''' The same steps as MyFeed1Click, for feed 2 and slot 1. The slot must exist, so Initialize
    ''' must have cloned at least two entries or run the "Multiple songs" case.
    ''' </summary>
    Private Sub cmdFeed2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed2.Click
        ReturnTransitionList(1) = GetTransitionFromUIElements()
        SetFeedIndicator(ReturnTransitionList(1), 2)
        Dirty = True
        ApplySpeedToAllFeeds(ReturnTransitionList(1))
    End Sub

    ''' <summary>
    ''' Feed 3 and slot 2. Dirty is set after the speeds are spread, with the same result, since the
    ''' Dirty setter only touches cmdOK.
    ''' </summary>
    Private Sub cmdFeed3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed3.Click
        ReturnTransitionList(2) = GetTransitionFromUIElements()
        SetFeedIndicator(ReturnTransitionList(2), 3)
        ApplySpeedToAllFeeds(ReturnTransitionList(2))
        Dirty = True
    End Sub

    ''' <summary>
    ''' Feed 4 and slot 3, in the same order as feed 3.
    ''' </summary>
    Private Sub cmdFeed4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed4.Click
        ReturnTransitionList(3) = GetTransitionFromUIElements()
        SetFeedIndicator(ReturnTransitionList(3), 4)
        ApplySpeedToAllFeeds(ReturnTransitionList(3))
        Dirty = True
    End Sub

    ''' <summary>
    ''' Feed 5 and slot 4, in the same order as feed 3.
    ''' </summary>
    Private Sub cmdFeed5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeed5.Click
        ReturnTransitionList(4) = GetTransitionFromUIElements()
        SetFeedIndicator(ReturnTransitionList(4), 5)
        ApplySpeedToAllFeeds(ReturnTransitionList(4))
        Dirty = True
    End Sub

    ''' <summary>
    ''' Commits the edits. Each original index receives a clone of the matching slot, so the
    ''' caller's own list object now carries the edits while the form's working copies are dropped.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim index As Integer
        ' The loop runs over OriginalTransitionList's count, so ReturnTransitionList needs at
        ' least that many entries.
        For index = 0 To OriginalTransitionList.Count - 1
            OriginalTransitionList(index) = ReturnTransitionList(index).Clone
        Next
        ' Clearing the working list after copying leaves the committed entries intact, since each
        ' one was cloned.
        ReturnTransitionList.Clear()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The form is disposed rather than hidden, so each use needs a new instance.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Closes without saving. With no edits, answer stays Yes and the form closes without asking;
    ''' otherwise the user must confirm.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim answer As MsgBoxResult = MsgBoxResult.Yes
        If Dirty Then answer = MsgBox("Are you sure? Exit and discard changes?", MsgBoxStyle.YesNo, "Confirm discard changes")
        If answer = MsgBoxResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The colour picker button can only be used while the colour destination is chosen.
    ''' </summary>
    Private Sub optTransToColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTransToColor.CheckedChanged
        cmdSelectTransColor.Enabled = optTransToColor.Checked
        LightEditionDirty = True
    End Sub

    ''' <summary>
    ''' Preloads the dialog with the swatch colour and copies the dialog's colour back whichever
    ''' button closed it. A cancelled dialog keeps the preloaded colour, so the swatch is unchanged.
    ''' </summary>
    Private Sub cmdSelectTransColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectTransColor.Click
        With ColorDialog1
            .Color = picTransToColor.BackColor
            .ShowDialog(Me)
            picTransToColor.BackColor = .Color
            ' The new colour reaches a feed only through a feed button or, in the light edition,
            ' through this LightEditionDirty set.
            LightEditionDirty = True
        End With

    End Sub
    ''' <summary>
    ''' Shows the new out speed, writes it into slot 0, and spreads slot 0's speeds to every feed,
    ''' so the out speed is shared by all feeds.
    ''' </summary>
    Private Sub hscrTransitionOutSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hscrTransitionOutSpeed.ValueChanged
        ' Mono raises ValueChanged when the designer sets Minimum, before Initialize fills the list.
        If ReturnTransitionList Is Nothing Then Exit Sub
        lblTransitionOutSpeedNumber.Text = hscrTransitionOutSpeed.Value.ToString
        ReturnTransitionList(0).OutTransitionSpeed = hscrTransitionOutSpeed.Value
        ApplySpeedToAllFeeds(ReturnTransitionList(0))
        ' A scrollbar change both marks unsaved changes and, in the light edition, stores the
        ' whole control state into feed 1.
        Dirty = True
        LightEditionDirty = True

    End Sub
    ''' <summary>
    ''' Works like the out-speed handler, but for the in speed.
    ''' </summary>
    Private Sub hscrTransitionInSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hscrTransitionInSpeed.ValueChanged
        ' Mono raises ValueChanged when the designer sets Minimum, before Initialize fills the list.
        If ReturnTransitionList Is Nothing Then Exit Sub
        lblTransitionInSpeedNumber.Text = hscrTransitionInSpeed.Value.ToString
        ReturnTransitionList(0).InTransitionSpeed = hscrTransitionInSpeed.Value
        ApplySpeedToAllFeeds(ReturnTransitionList(0))
        Dirty = True
        LightEditionDirty = True
    End Sub

    ''' <summary>
    ''' Previews the selected transition on feed 0 with sample lyrics and leaves every slot in
    ''' ReturnTransitionList untouched. Each press shows the other of two fixed verses, chosen by
    ''' TransitionPreviewIndex.
    ''' </summary>
    Private Sub cmdPreviewInPrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreviewInPrimary.Click
        Dim TargetForTransition As New List(Of clsProjector)
        TargetForTransition.Add(frmMain.Feed0)
        Dim SongText As String

        Dim LocalTransitionList As New List(Of clsTransition)
        Dim aTrans As clsTransition
        ' ShowText receives five identical copies of the controls' transition, one per feed, even
        ' though only feed 0 is targeted.
        For index As Integer = 1 To 5
            aTrans = New clsTransition
            aTrans = GetTransitionFromUIElements()
            LocalTransitionList.Add(aTrans)
        Next

        ' A freshly loaded clsPDT is given to feed 0 before the feed is made visible and shown the
        ' text.
        Dim PDT As New clsPDT
        PDT.LoadFromPrj("", 0, False, "")
        frmMain.Feed0.PDT = PDT
        FeedControllerAux.SetFeedVisibility(True, frmMain.Feed0, False, True)
        ' FeedZeroTransition is set from the controls before ShowText, and its in type is cleared
        ' after the text is shown.
        FeedZeroTransition = GetTransitionFromUIElements()
        If TransitionPreviewIndex Then
            SongText = "Amazing grace how sweet the sound" & vbCrLf &
                                       "That saved a wretch like me" & vbCrLf & _
                                       "I once was lost but now am found" & vbCrLf & _
                                       "Was blind but now I see"
            FeedControllerAux.ShowText(SongText, LocalTransitionList, TargetForTransition, "Amazing Grace", "John Newton", "Public domain", "", "", "", "", Nothing, "")
        Else
            SongText = "'Twas grade that taught my heart to fear" & vbCrLf & _
                    "And grace my fears relieved" & vbCrLf & _
                    "How precious did that grace appear" & vbCrLf & _
                    "The hour I first believed"
            FeedControllerAux.ShowText(SongText, LocalTransitionList, TargetForTransition, "Amazing Grace", "John Newton", "Public domain", "", "", "", "", Nothing, "")

        End If
        ' Flipping the flag after showing makes the next press use the other verse.
        TransitionPreviewIndex = Not TransitionPreviewIndex
        FeedZeroTransition.InTransitionType = ""

    End Sub

    ''' <summary>
    ''' The preview is disabled while "Default" is selected, because that item gives empty effect
    ''' types. Every selection change counts as an edit for the light edition.
    ''' </summary>
    Private Sub lbTransitions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbTransitions.SelectedIndexChanged
        cmdPreviewInPrimary.Enabled = lbTransitions.Text <> "Default"
        LightEditionDirty = True
    End Sub
    ''' <summary>
    ''' Radio and list changes set only LightEditionDirty, not Dirty. Outside the light edition, a
    ''' choice is saved by a feed button, which sets Dirty.
    ''' </summary>
    Private Sub optTransitionToBackground_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTransitionToBackground.CheckedChanged
        LightEditionDirty = True
    End Sub
    Private Sub optTransToBlack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTransToBlack.CheckedChanged
        LightEditionDirty = True
    End Sub

    Private Sub hscrTransitionOutSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hscrTransitionOutSpeed.Scroll

    End Sub

    Private Sub hscrTransitionInSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hscrTransitionInSpeed.Scroll

    End Sub
End Class
