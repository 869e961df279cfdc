' Keeps a song's play order as a read-only text box with one entry per line and tracks a 1-based
' Position into it, where 0 means no line is selected. Selecting a line by Next, Previous, a click
' or GotoPosition highlights its text and moves Position. It then passes the selected text to the
' song controller as the title to select. PopulateTextBox must run before navigating, since
' Maximum comes from the text box's line count.
Option Compare Text
Option Strict On
Option Explicit On


Public Class clsPlayOrder
  Friend WithEvents MyTextBox As New TextBox
  Friend PlayOrderPieces As List(Of String)
  Friend Position As Integer = 0
  Friend Maximum As Integer
  Private MySongController As clsSongController
  Friend Enabled As Boolean = True
  Private Visible As Boolean = False

  Sub New()
    With MyTextBox
      .Multiline = True
      .ScrollBars = ScrollBars.Both
      .ReadOnly = True
      .WordWrap = False
    End With
  End Sub

  Friend Sub Initialize(ByVal PassedPanel As Panel, ByVal PassedTop As Integer, ByVal PassedHeight As Integer, ByVal PassedSongController As clsSongController)
    MySongController = PassedSongController
    With MyTextBox
      .ContextMenuStrip = frmMain.mnuPlayOrder
      .HideSelection = False
      .Cursor = Cursors.Arrow
      .BackColor = Color.White
      .BorderStyle = BorderStyle.FixedSingle
      .Top = PassedTop
      .Left = 0
      .Visible = False
      .Font = New Font("Arial", 10)
      .Width = PassedPanel.ClientSize.Width
      .Height = PassedHeight
      .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
      HighlightPrevNextButtons()
    End With
    PassedPanel.Controls.Add(MyTextBox)
  End Sub
  Friend Sub PopulateTextBox()
    With MyTextBox
      .Text = ""
      Dim I As Integer = 1
      Dim G As System.Drawing.Graphics
      Dim PB As New PictureBox
      Dim LineHeight As Integer
      G = PB.CreateGraphics
      Dim sizef As System.Drawing.SizeF = G.MeasureString("TEST", .Font)
      LineHeight = CInt(sizef.Height)
      ' Entries are joined by CRLF with none after the last, so pieces A, B and C give three lines
      ' and Maximum becomes 3.
      For Each Temp As String In PlayOrderPieces
        .Text &= Temp
        If I < PlayOrderPieces.Count Then
          .Text &= vbCrLf
        End If
        I += 1
      Next
      G.Dispose()
      PB.Dispose()
      Position = 0
      Maximum = MyTextBox.Lines.Count
      HighlightPrevNextButtons()
    End With
  End Sub
  Friend Sub Clear()
    Position = 0
    Maximum = 0
    MyTextBox.Text = ""
    HighlightPrevNextButtons()
  End Sub

  Friend Sub SetVisible(ByVal PassedVisible As Boolean)
    MyTextBox.Visible = PassedVisible
    ' Word wrap stays off so each entry takes exactly one text-box line, which keeps
    ' GetLineFromCharIndex and Lines indices in step with Position.
    MyTextBox.WordWrap = False
    Visible = PassedVisible
    HighlightPrevNextButtons()
  End Sub

  Friend Sub GotoPosition(ByVal PassedPositionNumber As Integer, Optional ByVal DontProject As Boolean = False)
    If NumberOfLines(MyTextBox.Text, vbCrLf) >= PassedPositionNumber Then
      Highlight(PassedPositionNumber)
      MyTextBox.ScrollToCaret()
      Position = PassedPositionNumber
      HighlightPrevNextButtons()
      ' Runs after Highlight because SelectedText is then the line just selected, which is passed
      ' on as the title to find.
      MySongController.SelectItemByTitle(MyTextBox.SelectedText, False, PassedPositionNumber)
    End If
  End Sub

  Friend Sub Highlight(ByVal PassedPosition As Integer)
    If NumberOfLines(MyTextBox.Text, vbCrLf) >= PassedPosition Then
      Dim PrevLinesLength As Integer = 0
      ' Each earlier line adds its length plus 2 for the CRLF. For lines "Intro" and "Verse",
      ' position 2 selects 5 characters starting at offset 7. PassedPosition must be at least 1,
      ' because Lines(PassedPosition - 1) is read.
      For I As Integer = 0 To PassedPosition - 2
        PrevLinesLength += MyTextBox.Lines(I).Length + 2
      Next
      MyTextBox.Select(PrevLinesLength, MyTextBox.Lines(PassedPosition - 1).Length)
      MyTextBox.ScrollToCaret()
    End If
  End Sub

  Friend Sub NextPlayOrderItem()
    If Position < Maximum Then
      Position += 1
      GotoPosition(Position, False)
    End If
  End Sub
  Friend Sub PreviousPlayOrderItem()
    If Position > 1 Then
      Position -= 1
      GotoPosition(Position, False)
    End If
  End Sub

  Friend Sub HighlightPrevNextButtons()
    If Visible Then
      frmMain.UnhighlightPlayOrderButtons()
      ' With a single entry both buttons are marked, since Position 1 is also Maximum.
      If Position = Maximum Then
        frmMain.HighlightPlayOrderButton("Next")
      End If
      If Position = 1 Then
        frmMain.HighlightPlayOrderButton("Prev")
      End If

    End If
  End Sub

  Private Sub MyTextBox_MouseClick(ByVal sender As Object, ByVal A As System.Windows.Forms.MouseEventArgs) Handles MyTextBox.MouseClick
    ' A click re-enables this list, the song controller and the op notes unless a macro or autorun
    ' is running. The selection then goes ahead only if both this list and the song controller are
    ' enabled.
    If (Not MySongController.MyCueController.MacroPlaying) And (Not MySongController.MyCueController.AutorunController.Running) Then
      Enabled = True
      MySongController.Enabled = True
      MySongController.MyCueController.MyOpNotes.Enabled = True
    End If
    If MySongController.Enabled And Enabled Then
      Try
        ' The caret's 0-based line plus one gives the 1-based position passed to GotoPosition.
        Dim LineNumber As Integer = MyTextBox.GetLineFromCharIndex(MyTextBox.SelectionStart) + 1
        If LineNumber > 0 And LineNumber <= NumberOfLines(MyTextBox.Text, vbCrLf) Then
          GotoPosition(LineNumber, False)
        End If
        If Not PreviewEverythingMode Then
          frmMain.txtZoom.Focus()
        End If
      Catch ex As Exception

      End Try
    End If
  End Sub
  Private Sub MyTextBox_MouseDoubleClick(ByVal sender As Object, ByVal A As System.Windows.Forms.MouseEventArgs) Handles MyTextBox.MouseDoubleClick
    ' Unlike a single click, a double-click re-enables nothing, so it does nothing while the list
    ' or song controller is disabled.
    If MySongController.Enabled And Enabled Then
      Try
        ' Converts the 0-based line under the pointer to a 1-based position.
        Dim LineNumber As Integer = MyTextBox.GetLineFromCharIndex(MyTextBox.GetCharIndexFromPosition(A.Location)) + 1
        If LineNumber > 0 And LineNumber <= NumberOfLines(MyTextBox.Text, vbCrLf) Then
          GotoPosition(LineNumber, False)
        End If
        If Not PreviewEverythingMode Then
          frmMain.txtZoom.Focus()
        End If
      Catch ex As Exception

      End Try
    End If
  End Sub

  Friend Sub ResetToTop()
    MyTextBox.SelectionLength = 0
    Position = 0
    HighlightPrevNextButtons()
  End Sub
End Class
