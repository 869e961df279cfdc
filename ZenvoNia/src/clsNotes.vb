' Shows and edits the notes of either the current song or the current cue item in one text box,
' and the song wins when both are set. PopulateTextBox fills the box from the current selection,
' and typing writes the text back to it. When the box loses focus, a changed song is saved to the
' song database, while cue item edits only mark the cue controller dirty. InitializeTextBox must
' run before the box is shown, and Enabled gates every write-back.
Option Explicit On
Public Class clsNotes
    Friend CurrentSong As clsSong, CurrentCueItem As clsCueItem
    Private WithEvents MyTextBox As New TextBox
    Friend MyCueController As clsCueController
    Private InternalEnabled As Boolean
    Public Property Enabled() As Boolean
        Get
            Return InternalEnabled
        End Get
        Set(ByVal value As Boolean)
            InternalEnabled = value
            MyTextBox.Enabled = value
        End Set
    End Property
    ''' <summary>
    ''' The box fills the panel below PassedTop, and the anchors keep it that way when the panel
    ''' resizes. Example: with a client area 300 pixels high and PassedTop at 40, the box is 260
    ''' pixels high. It stays hidden until SetVisible(True) is called.
    ''' </summary>
    Friend Sub InitializeTextBox(ByVal PassedPanel As Panel, ByVal PassedTop As Integer)
        With MyTextBox
            .Multiline = True
            .BorderStyle = BorderStyle.FixedSingle
            .HideSelection = False
            .Top = PassedTop
            .Left = 0
            .Visible = False
            .Font = New Font("Arial", 10.0!)
            .Width = PassedPanel.ClientSize.Width
            .Height = PassedPanel.ClientSize.Height - PassedTop
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End With
        PassedPanel.Controls.Add(MyTextBox)
    End Sub
    Friend Sub SetVisible(ByVal PassedVisible As Boolean)
        MyTextBox.Visible = PassedVisible
    End Sub
    Friend Sub Clear()
        CurrentCueItem = Nothing
        CurrentSong = Nothing
        MyTextBox.Text = ""
        ' MyCueController must be set before Clear is called. Emptying the text fires TextChanged,
        ' but nothing is written because both selections are already Nothing.
        If MyCueController.Visible Then frmMain.lblNotes.Text = "Notes for songs or cue list items"
    End Sub
    ''' <summary>
    ''' Setting Text fires TextChanged, so while Enabled is True this also copies the text back and
    ''' sets a Dirty flag.
    ''' </summary>
    Friend Sub PopulateTextBox()
        If CurrentSong IsNot Nothing Then
            MyTextBox.Text = CurrentSong.Notes
        ElseIf CurrentCueItem IsNot Nothing Then
            MyTextBox.Text = CurrentCueItem.Notes
        Else
            MyTextBox.Text = ""
        End If
    End Sub
    Private Sub MyTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyTextBox.KeyDown
        ' The cases compare key codes. A matched key has both flags set, so it raises no KeyPress
        ' and adds no character to the notes.
        Select Case e.KeyValue
            Case Asc("f")
                'f = 102
                'The following statement is required to suppress the sound
                e.SuppressKeyPress = True
                e.Handled = True
            Case Asc("d")
                e.SuppressKeyPress = True
                e.Handled = True
            Case Asc("b")
                e.SuppressKeyPress = True
                e.Handled = True
            Case Asc("h")
                'The following statement is required to suppress the sound
                e.SuppressKeyPress = True
                e.Handled = True
            Case Asc("`")
                'The following statement is required to suppress the sound
                e.SuppressKeyPress = True
                e.Handled = True
            Case 97, 99
                'The following statement is required to suppress the sound
                e.SuppressKeyPress = True
                e.Handled = True
            Case 221 ' ] key
                e.SuppressKeyPress = True
                e.Handled = True
            Case 219 ' [ key
                e.SuppressKeyPress = True
                e.Handled = True
        End Select
    End Sub
    Private Sub MyTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox.LostFocus
        ' Dirty is cleared even when the save fails, so a later loss of focus does not try that
        ' save again.
        If Enabled AndAlso CurrentSong IsNot Nothing AndAlso CurrentSong.Dirty Then
            If Not SongData.UpdateSongInDatabase(CurrentSong) Then
                MsgBox("An error occured saving song to song database. Error: " & SongData.ErrorNumber & " " & SongData.ErrorDescription, MsgBoxStyle.OkOnly, "Song database error")
            End If
            CurrentSong.Dirty = False
        End If
    End Sub
    Private Sub MyTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyTextBox.TextChanged
        If Enabled Then
            If CurrentSong IsNot Nothing Then
                CurrentSong.Notes = MyTextBox.Text
                CurrentSong.Dirty = True
            ElseIf CurrentCueItem IsNot Nothing Then
                CurrentCueItem.Notes = MyTextBox.Text
                MyCueController.Dirty = True
                frmMain.EnableDisableCueButtonsAndMenu()
            End If
        End If
    End Sub
End Class
