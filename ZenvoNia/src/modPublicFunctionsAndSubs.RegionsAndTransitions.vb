' Measures how wide a typed line will appear on the projector, converts the five-slot transition
' and template lists to and from delimited strings, draws one bitmap into another either fitted
' with border bands or stretched, and turns named screen regions into percentage rectangles.
' GetLineLengthRatio is the only routine here that writes to state beyond its own arguments: it
' reassigns and reopens the template on frmMain.Feed0, replacing whatever template was loaded
' there. The transition helpers use a layout of five '*'-separated fields, and both the reading
' and the writing side index exactly slots 0 to 4. Option Compare Text makes the string
' comparisons and Select Case matches below case-insensitive, so "top half" selects the same
' region as "Top half".
Option Compare Text

Imports System.Math
Imports System.Reflection

Partial Module modPublicFunctionsAndSubs



    ''' <summary>
    ''' The result is 100 * label width / monitor width, converted to Integer on return. It is 0 for
    ''' an empty box, and 1 both for a line that SongTools.IsPieceLabel accepts and for any
    ''' exception, so callers cannot tell those two cases apart. Values above 100 mean the line is
    ''' wider than the projector. PassedLabel is left holding the measured line in the template font
    ''' as a side effect.
    ''' </summary>
    Friend Function GetLineLengthRatio(ByRef PassedTextBox As TextBox, ByRef PassedLabel As Label, Optional ByVal SongAnnOrBible As String = "Song") As Integer
        ' returns the width of the line at the cursor as a percentage of the projector width,
        ' measured with the font of the current projector display template

        Dim strLine1 As String
        Dim lngStart1 As Integer
        Dim lngEnd1 As Integer
        ' Every branch of the later Select Case overwrites this value, including Case Else, so the
        ' initial value never reaches MainFontSize.
        Dim lngMarginAdjust As Integer = -100

        Try

            ' An empty box returns before any template is opened, so frmMain.Feed0 is left
            ' unchanged in this case.
            If PassedTextBox.Text = "" Then
                GetLineLengthRatio = 0
                Exit Function
            End If

            ' first, extract the line at the cursor
            Select Case PassedTextBox.SelectionStart
                ' A caret at position 0 or at the very end cannot be handled by the general
                ' branch. That branch reads Text(SelectionStart), which would be out of range at
                ' the end of the text.
                Case 0, Len(PassedTextBox.Text)

                    ' With no CR-LF at all the whole text is one line. The user is still on the
                    ' first line, so the entire text is measured.
                    If InStr(PassedTextBox.Text, vbCrLf) > 0 Then
                        ' the vbcrlf exists at least once

                        If PassedTextBox.SelectionStart = 0 Then
                            ' the insert is at the beginning of the first line
                            lngStart1 = 0
                            ' InStr is 1-based, so subtracting 1 gives the 0-based index of the
                            ' first CR, which is also the length of the first line. Example:
                            ' "Amazing" + CR-LF + "Grace" has its CR at 1-based position 8, so
                            ' lngEnd1 = 7 and the line is "Amazing".
                            lngEnd1 = InStr(PassedTextBox.Text, vbCr) - 1
                            strLine1 = PassedTextBox.Text.Substring(lngStart1, lngEnd1 - lngStart1)
                        Else
                            ' the insert is at the end of the text
                            lngEnd1 = PassedTextBox.SelectionStart
                            lngStart1 = PassedTextBox.SelectionStart
                            ' The loop walks back from the end until the character before
                            ' lngStart1 is a LF. Example: "ab" CR-LF "cd" has length 6; indices 5
                            ' and 4 hold "d" and "c", and index 3 is the LF, so the loop stops at
                            ' 4 and the line is "cd". Because this branch only runs when a CR-LF
                            ' exists, a LF is always found before index 0.
                            Do While lngStart1 > 0 And _
                             PassedTextBox.Text(lngStart1 - 1) <> vbLf
                                lngStart1 = lngStart1 - 1
                            Loop

                            strLine1 = PassedTextBox.Text.Substring(lngStart1, lngEnd1 - lngStart1)
                        End If

                    Else
                        ' the user is typing the first vbcr-vblf sequence
                        strLine1 = PassedTextBox.Text
                    End If

                Case Else
                    ' the insert is not at the beginning or the end of the text
                    lngStart1 = PassedTextBox.SelectionStart
                    ' Unlike the end-of-text branch, this loop tests the character at the caret
                    ' itself. That is safe because SelectionStart is strictly inside the text
                    ' here. The loop stops on a LF or at index 0.
                    Do While lngStart1 > 0 And _
                     PassedTextBox.Text(lngStart1) <> vbLf
                        lngStart1 = lngStart1 - 1
                    Loop

                    ' If the loop stopped on a LF, the line starts one past it. If it stopped at
                    ' index 0 with no LF, the first line starts at 0 and is left as is.
                    If PassedTextBox.Text(lngStart1) = vbLf Then
                        lngStart1 = lngStart1 + 1
                    End If


                    If PassedTextBox.SelectionStart >= Len(PassedTextBox.Text) Then
                        lngEnd1 = PassedTextBox.SelectionStart

                    ElseIf InStr(PassedTextBox.SelectionStart + 1, PassedTextBox.Text, vbCrLf) > 0 Then

                        ' SelectionStart + 1 turns the 0-based caret into InStr's 1-based start,
                        ' so the search begins at the caret. The CR found, minus 1, is the 0-based
                        ' exclusive end of the line. Example: "ab" CR-LF "cd" CR-LF "ef" with the
                        ' caret at 5: InStr(6, ..., vbCr) = 7, so lngEnd1 = 6. The start walks
                        ' back to 4, giving "cd".
                        lngEnd1 = InStr(PassedTextBox.SelectionStart + 1, PassedTextBox.Text, vbCr) - 1
                    Else
                        ' On the last line there is no following CR-LF, so the line runs to the
                        ' end of the text.
                        lngEnd1 = Len(PassedTextBox.Text)
                    End If

                    If lngEnd1 > Len(PassedTextBox.Text) Then
                        lngEnd1 = Len(PassedTextBox.Text)
                    End If


                    ' The start can meet the end when the caret sits on an empty line. Example:
                    ' "ab" CR-LF CR-LF "cd" with the caret at 4: the start walks back to the LF at
                    ' 3 and becomes 4, and the next CR-LF is at 1-based 5, so the end is 4. The
                    ' line is then "".
                    If lngStart1 >= lngEnd1 Then
                        strLine1 = ""
                    Else
                        strLine1 = PassedTextBox.Text.Substring(lngStart1, lngEnd1 - lngStart1)
                    End If

            End Select

            ' Lines that SongTools.IsPieceLabel accepts are not measured; they return 1 without
            ' touching the template or the label.
            If Not SongTools.IsPieceLabel(strLine1) Then

                ' Now we set the pdt in the projector, compute the correct font size, and asign this value to the Label
                ' First, let's see if we are currently doing Songs or Announcements or Bible, and then get the right pdt, set the appropriate font and measure it

                Select Case SongAnnOrBible
                    ' The mode string picks which default template file and which font-size
                    ' adjustment from My.Settings are used. Any unrecognised mode falls through to
                    ' the song settings, and the matching ignores case.
                    Case "Song"
                        ' The filename is written onto the shared frmMain.Feed0.PDT and then
                        ' reopened by FeedControllerAux.OpenPDT. Later users of Feed0 therefore
                        ' see the template chosen here.
                        frmMain.Feed0.PDT.Filename = My.Settings.DefaultProjectorDisplayTemplateSongsFeed0
                        lngMarginAdjust = My.Settings.SongMasterFontSizeAdjust
                    Case "Ann"
                        frmMain.Feed0.PDT.Filename = My.Settings.DefaultProjectorDisplayTemplateAnnouncementsFeed1
                        lngMarginAdjust = My.Settings.AnnouncementMasterFontSizeAdjust
                    Case "Bible"
                        frmMain.Feed0.PDT.Filename = My.Settings.BibleDefaultPDTFeed1
                        lngMarginAdjust = My.Settings.BibleMasterFontSizeAdjust
                    Case Else
                        frmMain.Feed0.PDT.Filename = My.Settings.DefaultProjectorDisplayTemplateSongsFeed0
                        lngMarginAdjust = My.Settings.SongMasterFontSizeAdjust
                End Select

                ' ******************************************************************************************
                FeedControllerAux.OpenPDT(frmMain.Feed0.PDT, frmMain.Feed0.PDT.Filename, False, 0)
                ' ******************************************************************************************

                Dim fntStyle As Drawing.FontStyle = New System.Drawing.FontStyle
                ' Only bold is carried over from the template; every other style is drawn as
                ' regular.
                fntStyle = Drawing.FontStyle.Regular
                If frmMain.Feed0.PDT.MainFontBold = True Then fntStyle = Drawing.FontStyle.Bold

                '***********************************************************************************
                PassedLabel.Font = New System.Drawing.Font(frmMain.Feed0.PDT.MainFontName, frmMain.Feed0.PDT.MainFontSize(frmMain.Feed0.Monitor.Width, lngMarginAdjust), fntStyle)
                '***********************************************************************************
                If strLine1 = "" Then strLine1 = " "
                ' An empty line was replaced by a single space just above, so the label always
                ' receives some text to size against. Its Width reflects the line only if the
                ' label resizes itself to its content.
                PassedLabel.Text = strLine1
                ' Dividing 100 by the ratio of widths is the same as 100 * label / monitor.
                ' Example: a 960-pixel label on a 1920-pixel monitor gives 100 / 2 = 50, and a
                ' 2400-pixel label gives 100 / 0.8 = 125. The floating result is rounded when it
                ' is assigned to the Integer return value.
                GetLineLengthRatio = 100 / (frmMain.Feed0.Monitor.Width / PassedLabel.Width)

            Else
                GetLineLengthRatio = 1
            End If


            Exit Function

        Catch ex As Exception
            ' Every failure collapses to 1, the same value returned for a piece label, and the
            ' exception is discarded.
            GetLineLengthRatio = 1
            Exit Function

        End Try

    End Function
    ''' <summary>
    ''' Reads the Bible transitions from My.Settings.BibleTransitions as '*'-separated fields and
    ''' builds exactly five transitions from fields 0 to 4. Extra fields are ignored. A setting with
    ''' fewer than five fields makes TransitionsArray(j) throw, and that exception is not caught
    ''' here.
    ''' </summary>
    Friend Function getBibleVerseTransitions() As List(Of clsTransition)
        Dim VerseTransitionsString As String = My.Settings.BibleTransitions
        Dim j As Integer
        Dim TransitionsArray() As String = Split(VerseTransitionsString, "*")
        Dim temptransitionlist = New List(Of clsTransition)
        For j = 0 To 4
            Dim temptrans As New clsTransition
            temptrans.LoadFromString(TransitionsArray(j))
            ' Each list entry is the Clone of the freshly loaded transition, not the transition
            ' object itself.
            temptransitionlist.Add(temptrans.Clone)
        Next j
        Return temptransitionlist
    End Function
    ''' <summary>
    ''' Returns five transitions, each loaded from the string "Default", by handing the work to
    ''' SongTools.TransitionStringToList rather than to the TransitionStringToList defined in this
    ''' module.
    ''' </summary>
    Friend Function GetDefaultSongTransitions() As List(Of clsTransition)
        Dim TempSong = New clsSong
        GetDefaultSongTransitions = New List(Of clsTransition)
        GetDefaultSongTransitions = SongTools.TransitionStringToList("Default*Default*Default*Default*Default")
    End Function
 
    ''' <summary>
    ''' Fits the source into the destination while keeping its aspect ratio. It centres the source
    ''' and leaves bands of PassedBorderColor on the two sides that it does not fill. Nothing is
    ''' drawn unless both bitmaps are present. The destination bitmap is changed in place and stays
    ''' owned by the caller.
    ''' </summary>
    Friend Sub DrawImageToScaleFromBMPToPictureBox(ByVal PassedBMPDest As Bitmap, ByVal PassedBMPSrc As Bitmap, ByVal PassedBorderColor As Color)
        ' uses graphics from the image in the passed bmp image destination not the target picturebox as the destination
        ' there MUST be a real passedimage source (PassedBMPSrc) whose size and aspect ratio are measurable
        ' if PassedBMPDest has an image displayed, the destination picturebox (and in turn PassedBMPDest) will have horizontal or verticle (or both) opaque boarders to track the aspect ratio on the destination image

        If PassedBMPSrc IsNot Nothing And PassedBMPDest IsNot Nothing Then
            ' Despite their names, these two values are the horizontal and vertical shrink
            ' factors, source size divided by destination size. The larger one is the factor that
            ' makes the image fit in both directions.
            Dim SrcXYRatio As Single = PassedBMPSrc.Width / PassedBMPDest.Width
            Dim DestXYRatio As Single = PassedBMPSrc.Height / PassedBMPDest.Height
            Dim DestOffset As Long
            Dim SrcOffset As Long
            Dim grDest As Graphics = Graphics.FromImage(PassedBMPDest)
            ' The whole destination is cleared to the border colour first, so whatever the image
            ' does not cover becomes the bands.
            grDest.Clear(PassedBorderColor)
            ' In this branch width is the limiting side, so the image fills the width and is
            ' centred vertically. Example: 1920x1080 into 800x600 gives 2.4 and 1.8, so the image
            ' is drawn at 800x450, and DestOffset = (600 - 450) / 2 = 75 leaves 75-pixel bands
            ' above and below.
            If SrcXYRatio > DestXYRatio Then
                DestOffset = CLng(((PassedBMPDest.Height - (PassedBMPSrc.Height / SrcXYRatio)) / 2))
                grDest.DrawImage(PassedBMPSrc, grDest.VisibleClipBounds.Left, grDest.VisibleClipBounds.Top + DestOffset, PassedBMPSrc.Width / SrcXYRatio, PassedBMPSrc.Height / SrcXYRatio)
            Else
                ' the destination image is taller and narrower than the target picture (ie target x/y ratio > destination x/y ratio)
                SrcOffset = CLng(((grDest.VisibleClipBounds.Width - (PassedBMPSrc.Width / DestXYRatio)) / 2))
                ' In this branch height is the limiting side. Example: 1080x1920 into 800x600
                ' gives 1.35 and 3.2, so the image is drawn at 337.5x600, and SrcOffset =
                ' CLng((800 - 337.5) / 2) = 231 puts the side bands left and right.
                grDest.DrawImage(PassedBMPSrc, grDest.VisibleClipBounds.Left + SrcOffset, grDest.VisibleClipBounds.Top, PassedBMPSrc.Width / DestXYRatio, PassedBMPSrc.Height / DestXYRatio)
            End If
            ' Only the Graphics object created here is disposed; both bitmaps remain usable by the
            ' caller.
            grDest.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Stretches the source across the full destination rectangle without keeping its aspect ratio.
    ''' The border colour shows only where the source itself is transparent. Unlike the fitted
    ''' version, there is no check that either bitmap is present.
    ''' </summary>
    Friend Sub DrawImageUnscaled(ByVal PassedBMPDest As Bitmap, ByVal PassedBMPSource As Bitmap, ByVal PassedBorderColor As Color)
        Dim grDest As Graphics = Graphics.FromImage(PassedBMPDest)
        grDest.Clear(PassedBorderColor)
        grDest.DrawImage(PassedBMPSource, 0, 0, PassedBMPDest.Width, PassedBMPDest.Height)
        grDest.Dispose()
    End Sub

    ''' <summary>
    ''' Joins the ToString of list items 0 to 4 with "*" between them and no trailing separator,
    ''' giving for example "A*B*C*D*E". The list must hold at least five items, and any beyond the
    ''' fifth are ignored.
    ''' </summary>
    Friend Function TransitionListToString(ByVal PassedTransitionList As List(Of clsTransition)) As String
        Dim i As Integer
        TransitionListToString = ""
        For i = 0 To 4
            TransitionListToString = TransitionListToString & PassedTransitionList.Item(i).ToString

            If i <> 4 Then
                TransitionListToString = TransitionListToString & "*"
            End If
        Next i
        Return TransitionListToString
    End Function

    ''' <summary>
    ''' The reading counterpart of TransitionListToString. It splits on "*" and loads fields 0 to 4
    ''' into new transitions, so the input needs at least five fields or PassedStringArray(i)
    ''' throws. Unlike getBibleVerseTransitions, it adds each loaded object directly rather than a
    ''' clone.
    ''' </summary>
    Friend Function TransitionStringToList(ByVal PassedString As String) As List(Of clsTransition)
        Dim i As Integer
        Dim PassedStringArray() As String = Split(PassedString, "*")
        Dim tempTransitionList = New List(Of clsTransition)
        For i = 0 To 4
            Dim TempTransition = New clsTransition
            TempTransition.LoadFromString(PassedStringArray(i))
            tempTransitionList.Add(TempTransition)
        Next i
        Return tempTransitionList
    End Function
    ''' <summary>
    ''' Measures each CR-LF-separated line by placing it in the label and reading Width, keeping the
    ''' largest. The label keeps the text of the last line afterwards. A lone LF is not treated as a
    ''' line break, so such text is measured as a single line.
    ''' </summary>
    Friend Function LongestLineSize(ByVal PassedText As String, ByVal PassedLabel As Label) As Integer
        ' given a passed text and a label to calculate the width, the LongestLineSize function will calculate 
        ' and return the width of the widest line of text when expressedwith the LabelRegion's Font and properties...
        Dim t As String()
        Dim i As Integer
        t = Split(PassedText, vbCrLf)
        LongestLineSize = 0
        For i = 0 To t.Count - 1
            PassedLabel.Text = t(i)
            If PassedLabel.Width > LongestLineSize Then
                LongestLineSize = PassedLabel.Width
            End If
        Next i
    End Function

    ''' <summary>
    ''' Passes each entry through ConvertFullTemplateDataPathToSymbol(s, False) and joins the
    ''' results with PassedDelimiter. A Nothing list yields five "Default" entries, while an empty
    ''' list yields "". No cap of five is applied here, unlike the reading counterpart below.
    ''' </summary>
    Friend Function ProjDisplayTemplateOrTransitionListToDelimitedString(ByVal PassedTemplateList As List(Of String), ByVal PassedDelimiter As String) As String
        Dim s As String
        If PassedTemplateList IsNot Nothing Then
            ProjDisplayTemplateOrTransitionListToDelimitedString = ""
            If PassedTemplateList.Count > 0 Then
                For Each s In PassedTemplateList
                    ProjDisplayTemplateOrTransitionListToDelimitedString = ProjDisplayTemplateOrTransitionListToDelimitedString & ConvertFullTemplateDataPathToSymbol(s, False) & PassedDelimiter
                Next

                ' The loop appends the delimiter after every entry, so one delimiter's length is
                ' cut from the end. Example: ("a", "b") with "|" builds "a|b|", which becomes
                ' "a|b" (before symbol conversion).
                If Len(ProjDisplayTemplateOrTransitionListToDelimitedString) > 0 Then ProjDisplayTemplateOrTransitionListToDelimitedString = Left(ProjDisplayTemplateOrTransitionListToDelimitedString, Len(ProjDisplayTemplateOrTransitionListToDelimitedString) - Len(PassedDelimiter))
            End If
        Else
            ProjDisplayTemplateOrTransitionListToDelimitedString = "Default" & PassedDelimiter & _
                                                                    "Default" & PassedDelimiter & _
                                                                    "Default" & PassedDelimiter & _
                                                                    "Default" & PassedDelimiter & _
                                                                    "Default"
        End If
        Return ProjDisplayTemplateOrTransitionListToDelimitedString
    End Function
    ''' <summary>
    ''' Splits the string and keeps at most the first five fields, each passed through the same
    ''' ConvertFullTemplateDataPathToSymbol(..., False) call as the list-to-string direction.
    ''' Example: "a*b*c*d*e*f" yields five items. Shorter input yields fewer items, with no padding.
    ''' An empty or Nothing string compares equal to "" in VB, so it returns an empty list rather
    ''' than Nothing.
    ''' </summary>
    Friend Function ProjDisplayTemplateOrTransitionStringToList(ByVal PassedTemplateString As String, ByVal PassedDelimter As String) As List(Of String)
        Dim sngArray() As String
        Dim i As Integer
        Dim intTotalLines As Integer
        ProjDisplayTemplateOrTransitionStringToList = New List(Of String)
        If PassedTemplateString <> "" Then

            sngArray = Split(PassedTemplateString, PassedDelimter)
            intTotalLines = sngArray.Count
            If intTotalLines > 5 Then intTotalLines = 5
            For i = 0 To intTotalLines - 1
                ProjDisplayTemplateOrTransitionStringToList.Add(ConvertFullTemplateDataPathToSymbol(sngArray(i), False))
            Next i
        End If

    End Function
    ''' <summary>
    ''' Maps a region name to Top, Left, Width and Height percentages of the frame. RegionName
    ''' always keeps the passed text, even when it matches no case. In these names "Center" adds a
    ''' Top offset over the full width, "Middle" adds a Left offset over the full height, and
    ''' "Middle center" offsets both. Left and Right anchor to a side, and "Left center" or "Right
    ''' center" also centre vertically.
    ''' </summary>
    Friend Function RegionFromDescription(ByVal PassedDescription As String) As clsRegion
        RegionFromDescription = New clsRegion()
        RegionFromDescription.RegionName = PassedDescription
        Select Case PassedDescription
            ' For the ninety-percent family, a far-side or centred placement uses the 10 leftover
            ' points. Right and Bottom take all 10 as the offset (10 + 90 = 100), while Center and
            ' Middle take half of it, 5.
            Case "Top ninety percent"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 90
                End With
            Case "Bottom ninety percent"
                With RegionFromDescription
                    .TopPercent = 10
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 90
                End With

            Case "Center ninety percent"
                With RegionFromDescription
                    .TopPercent = 5
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 90
                End With

            Case "Left ninety percent"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 90
                    .HeightPercent = 100
                End With

            Case "Right ninety percent"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 10
                    .WidthPercent = 90
                    .HeightPercent = 100
                End With

            Case "Right center ninety percent"
                With RegionFromDescription
                    .TopPercent = 5
                    .LeftPercent = 10
                    .WidthPercent = 90
                    .HeightPercent = 90
                End With

            Case "Left center ninety percent"
                With RegionFromDescription
                    .TopPercent = 5
                    .LeftPercent = 0
                    .WidthPercent = 90
                    .HeightPercent = 90
                End With

            Case "Top left ninety percent"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 90
                    .HeightPercent = 90
                End With

            Case "Bottom left ninety percent"
                With RegionFromDescription
                    .TopPercent = 10
                    .LeftPercent = 0
                    .WidthPercent = 90
                    .HeightPercent = 90
                End With
            Case "Top right ninety percent"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 10
                    .WidthPercent = 90
                    .HeightPercent = 90
                End With

            Case "Bottom right ninety percent"
                With RegionFromDescription
                    .TopPercent = 10
                    .LeftPercent = 10
                    .WidthPercent = 90
                    .HeightPercent = 90
                End With

            Case "Middle ninety percent"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 5
                    .WidthPercent = 90
                    .HeightPercent = 100
                End With

            Case "Middle center ninety percent"
                With RegionFromDescription
                    .TopPercent = 5
                    .LeftPercent = 5
                    .WidthPercent = 90
                    .HeightPercent = 90
                End With

            ' For three quarters the leftover is 25. Far-side regions start at 25, and centred
            ' ones start at 12 because half of 25 is rounded down. Some centred cases use 76
            ' rather than 75 as the size, for example Middle center three quarters at 12 + 76 =
            ' 88.
            Case "Top three quarters"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 75
                End With

            Case "Bottom three quarters"
                With RegionFromDescription
                    .TopPercent = 25
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 75
                End With

            Case "Center three quarters"
                With RegionFromDescription
                    .TopPercent = 12
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 75
                End With

            Case "Right three quarters"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 25
                    .WidthPercent = 75
                    .HeightPercent = 100
                End With

            Case "Left three quarters"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 75
                    .HeightPercent = 100
                End With

            Case "Right center three quarters"
                With RegionFromDescription
                    .TopPercent = 12
                    .LeftPercent = 25
                    .WidthPercent = 75
                    .HeightPercent = 76
                End With

            Case "Left center three quarters"
                With RegionFromDescription
                    .TopPercent = 12
                    .LeftPercent = 0
                    .WidthPercent = 75
                    .HeightPercent = 76
                End With

            Case "Middle three quarters"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 12
                    .WidthPercent = 75
                    .HeightPercent = 100
                End With

            Case "Middle center three quarters"
                With RegionFromDescription
                    .TopPercent = 12
                    .LeftPercent = 12
                    .WidthPercent = 76
                    .HeightPercent = 76
                End With

            Case "Top left three quarters"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 75
                    .HeightPercent = 75
                End With

            Case "Bottom left three quarters"
                With RegionFromDescription
                    .TopPercent = 25
                    .LeftPercent = 0
                    .WidthPercent = 75
                    .HeightPercent = 75
                End With

            Case "Top right three quarters"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 25
                    .WidthPercent = 75
                    .HeightPercent = 75
                End With

            Case "Bottom right three quarters"
                With RegionFromDescription
                    .TopPercent = 25
                    .LeftPercent = 25
                    .WidthPercent = 75
                    .HeightPercent = 75
                End With

            ' For halves the centred offset is exactly 25, because (100 - 50) / 2 = 25. The Bottom
            ' and Right variants start at 50.
            Case "Top half"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 50
                End With

            Case "Bottom half"
                With RegionFromDescription
                    .TopPercent = 50
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 50
                End With

            Case "Middle half"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 25
                    .WidthPercent = 50
                    .HeightPercent = 100
                End With

            Case "Middle center half"
                With RegionFromDescription
                    .TopPercent = 25
                    .LeftPercent = 25
                    .WidthPercent = 50
                    .HeightPercent = 50
                End With

            Case "Left half"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 50
                    .HeightPercent = 100
                End With

            Case "Right half"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 50
                    .WidthPercent = 50
                    .HeightPercent = 100
                End With

            Case "Left center half"
                With RegionFromDescription
                    .TopPercent = 25
                    .LeftPercent = 0
                    .WidthPercent = 50
                    .HeightPercent = 50
                End With

            Case "Right center half"
                With RegionFromDescription
                    .TopPercent = 25
                    .LeftPercent = 50
                    .WidthPercent = 50
                    .HeightPercent = 50
                End With

            Case "Center half"
                With RegionFromDescription
                    .TopPercent = 25
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 50
                End With

            Case "Top left half"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 50
                    .HeightPercent = 50
                End With

            Case "Bottom left half"
                With RegionFromDescription
                    .TopPercent = 50
                    .LeftPercent = 0
                    .WidthPercent = 50
                    .HeightPercent = 50
                End With

            Case "Top right half"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 50
                    .WidthPercent = 50
                    .HeightPercent = 50
                End With

            Case "Bottom right half"
                With RegionFromDescription
                    .TopPercent = 50
                    .LeftPercent = 50
                    .WidthPercent = 50
                    .HeightPercent = 50
                End With

            ' For thirds, 33 is used for a third, and Bottom third starts at 66, so 66 + 33 = 99
            ' leaves the last point unused.
            Case "Top third"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 33
                End With

            Case "Bottom third"
                With RegionFromDescription
                    .TopPercent = 66
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 33
                End With

            Case "Center third"
                With RegionFromDescription
                    .TopPercent = 33
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 33
                End With

            ' The two-thirds cases mix 67 and 68 as the size. Side-anchored regions use 67 with an
            ' offset of 33, which sums to 100. Centred ones use 68 with an offset of 16, and
            ' Bottom two thirds uses 32 + 68 = 100.
            Case "Left two thirds"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 67
                    .HeightPercent = 100
                End With

            Case "Right two thirds"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 33
                    .WidthPercent = 67
                    .HeightPercent = 100
                End With
            Case "Right center two thirds"
                With RegionFromDescription
                    .TopPercent = 16
                    .LeftPercent = 33
                    .WidthPercent = 67
                    .HeightPercent = 68
                End With

            Case "Left center two thirds"
                With RegionFromDescription
                    .TopPercent = 16
                    .LeftPercent = 0
                    .WidthPercent = 67
                    .HeightPercent = 68
                End With

            Case "Top two thirds"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 68
                End With

            Case "Bottom two thirds"
                With RegionFromDescription
                    .TopPercent = 32
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 68
                End With

            Case "Center two thirds"
                With RegionFromDescription
                    .TopPercent = 16
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 68
                End With

            Case "Middle two thirds"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 16
                    .WidthPercent = 68
                    .HeightPercent = 100
                End With

            Case "Middle center two thirds"
                With RegionFromDescription
                    .TopPercent = 16
                    .LeftPercent = 16
                    .WidthPercent = 68
                    .HeightPercent = 68
                End With

            Case "Top left two thirds"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 67
                    .HeightPercent = 67
                End With

            Case "Bottom left two thirds"
                With RegionFromDescription
                    .TopPercent = 33
                    .LeftPercent = 0
                    .WidthPercent = 67
                    .HeightPercent = 67
                End With

            Case "Top right two thirds"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 33
                    .WidthPercent = 67
                    .HeightPercent = 67
                End With

            Case "Bottom right two thirds"
                With RegionFromDescription
                    .TopPercent = 33
                    .LeftPercent = 33
                    .WidthPercent = 67
                    .HeightPercent = 67
                End With

            ' For quarters, Bottom quarter starts at 75, and Center quarter starts at 37, roughly
            ' half of the 75 points left over.
            Case "Top quarter"
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 25
                End With

            Case "Bottom quarter"
                With RegionFromDescription
                    .TopPercent = 75
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 25
                End With


            Case "Center quarter"
                With RegionFromDescription
                    .TopPercent = 37
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 25
                End With

            ' Any unrecognised name, including "", gives the full frame: 0, 0, 100, 100.
            Case Else ' full aspect
                With RegionFromDescription
                    .TopPercent = 0
                    .LeftPercent = 0
                    .WidthPercent = 100
                    .HeightPercent = 100
                End With
        End Select
    End Function
    ''' <summary>
    ''' Returns a new list holding the same strings in the same order, so adding or removing items
    ''' later does not affect the original. A Nothing input yields an empty list rather than
    ''' Nothing.
    ''' </summary>
    Friend Function CopyStringList(ByVal OriginalList As List(Of String)) As List(Of String)
        CopyStringList = New List(Of String)
        If OriginalList IsNot Nothing Then
            For Each s As String In OriginalList
                CopyStringList.Add(s)
            Next
        End If
    End Function

    
End Module
