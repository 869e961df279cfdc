Option Compare Text
Option Explicit On
Imports System.Drawing.Drawing2D

Partial Public Class clsProjector

    ''' <summary>
    ''' Raises this feed's text window, and the message window above it, over the other windows.
    ''' </summary>
    Friend Sub BringToFront()
        Busy = True
        If Visible Then
            frmStill.BringToFront()
            frmMessage.BringToFront()
        End If
        Busy = False
    End Sub

    ''' <summary>
    ''' Readies the feed for a "Transition In" onto the video, web page or DVD playing in the window
    ''' behind it: the still buffer and the transition window are cleared to the transparency colour,
    ''' so the transition that follows reveals what plays behind.
    ''' </summary>
    Friend Sub VideoPrepareToTransitionIn()
        Busy = True
        Try
            frmTrans.BackgroundImage = Nothing
            frmTrans.BackColor = TransparantBackgroundColor
            frmStill.gBuffer.Clear(TransparantBackgroundColor)
            frmTrans.Opacity = 0
            frmTrans.Visible = Visible
            frmMessage.BringToFront()
        Catch
        End Try
        Busy = False
        Cleared = False
    End Sub

    ''' <summary>
    ''' Draws the current task's text onto PassedGraphics, over the background DrawText has drawn.
    ''' Text lines are split on vbCrLf; a line starting with "#" is alternate-language text and is
    ''' drawn, without the "#", in the alternate font and brush. The lines form one block, each line
    ''' advancing by its font height times PassedLineSpacing, placed per PassedHorizCentering
    ''' ("Left", "Right", otherwise centred) and centred vertically in the display region between the
    ''' title/author lines at its top left and the copyright line at its bottom left. A block too big
    ''' for that space is scaled down to fit. Each text line gets its shade (PassedShadeLevel steps
    ''' towards PassedShadeDirection) and outline (PassedOutlineLevel rings), a step being a
    ''' fiftieth of the font size and at least one pixel.
    ''' The frame and box settings come from PassedPDT, or this feed's PDT when Nothing: the
    ''' template's outer frame (UseFrame) of FrameWidth pixels, and the title/author box (background
    ''' colours unless transparent, TitleAuthorFrame "Shadow", "Box" or "NoTop"). When the frame style
    ''' is overridden (announcements and the logo text), that style ("Plain", "Shadowed", "Framed")
    ''' boxes the main text block instead, filled with the title back colour.
    ''' The surface is PassedWidth x PassedHeight. A preview size (non-zero PassedPreviewWidth and
    ''' PassedPreviewHeight) draws a miniature: the fonts are sized for this feed's monitor, so the
    ''' layout is made at monitor size and scaled down to the preview size. PreviewToFile (template
    ''' thumbnails) also outlines the display region in white.
    ''' Also drawn: the up-next line ("Next: ..." in CurrentTaskExtra1) at the bottom right in the
    ''' copyright font, the Bible reference line centred when UseOverrideCenterFirstLine is set, and
    ''' with the feed's ShowChordsWhenPresent (primary-language feeds only) the chord lines of
    ''' CurrentTaskChords above the main-language lines, line for line, in the alternate font.
    ''' </summary>
    Friend Sub DrawTextOnGraphics(ByVal PassedGraphics As Graphics, ByVal PassedText As String,
        ByVal PassedMainFont As Font, ByVal PassedAltFont As Font, ByVal PassedMainBrush As Brush, ByVal PassedAltBrush As Brush,
        ByVal PassedShadeLevel As Integer, ByVal PassedShadeDirection As String, ByVal PassedOutlineLevel As Integer,
        ByVal PassedShadeBrush As Brush, ByVal PassedOutlineBrush As Brush, ByVal PassedRegion As clsRegion,
        ByVal PassedLineSpacing As Single, ByVal PassedHorizCentering As String,
        ByVal PassedTitle As String, ByVal PassedTitleFont As Font, ByVal PassedTitleBrush As Brush,
        ByVal PassedAuthor As String, ByVal PassedAuthorFont As Font, ByVal PassedAuthorBrush As Brush,
        ByVal PassedCopyright As String, ByVal PassedCopyrightFont As Font, ByVal PassedCopyrightBrush As Brush,
        ByVal PassedPreviewWidth As Integer, ByVal PassedPreviewHeight As Integer, ByVal PassedPDT As clsPDT,
        ByVal PreviewToFile As Boolean, ByVal PassedWidth As Integer, ByVal PassedHeight As Integer)

        SyncLock clsPDT.MeasureLock
        Dim g As Graphics = PassedGraphics
        Dim MyPDT As clsPDT = If(PassedPDT, PDT)
        Dim SavedState As GraphicsState = g.Save()
        Dim W As Integer = PassedWidth
        Dim H As Integer = PassedHeight

        If PassedPreviewWidth > 0 And PassedPreviewHeight > 0 Then
            If Monitor.Width > 0 And Monitor.Height > 0 Then
                W = Monitor.Width
                H = Monitor.Height
            End If
            g.ScaleTransform(CSng(PassedPreviewWidth / W), CSng(PassedPreviewHeight / H))
        End If

        '## Outer frame of the template ##
        TempFrameWidth = FrameWidth
        If MyPDT.UseFrame And TempFrameWidth > 0 Then
            Using FramePen As New Pen(ColorTranslator.FromOle(MyPDT.FrameColor), TempFrameWidth)
                g.DrawRectangle(FramePen, TempFrameWidth / 2.0F, TempFrameWidth / 2.0F, W - TempFrameWidth, H - TempFrameWidth)
            End Using
        End If

        '## Display region, kept inside the frame width ##
        Dim Area As RectangleF
        If PassedRegion Is Nothing OrElse PassedRegion.WidthPercent <= 0 OrElse PassedRegion.HeightPercent <= 0 Then
            Area = New RectangleF(0, 0, W, H)
        Else
            Area = PassedRegion.ToRectangle(W, H)
        End If
        If PreviewToFile Then g.DrawRectangle(Pens.White, Area.X, Area.Y, Area.Width - 1, Area.Height - 1)
        Area.Inflate(-TempFrameWidth, -TempFrameWidth)

        ' The override style boxes the main text (announcements, logo text), else the title/author.
        Dim BoxedText As Boolean = UseOverrideTitleAuthorFrameStyle
        Dim Pad As Single = Math.Max(2.0F, PassedTitleFont.Size / 8.0F)

        '## Title and author at the top left ##
        Dim TextTop As Single = Area.Top
        Dim TitleSize As SizeF = SizeF.Empty
        Dim AuthorSize As SizeF = SizeF.Empty
        If "" & PassedTitle <> "" Then TitleSize = g.MeasureString(PassedTitle, PassedTitleFont)
        If "" & PassedAuthor <> "" Then AuthorSize = g.MeasureString(PassedAuthor, PassedAuthorFont)
        If TitleSize.Height + AuthorSize.Height > 0 Then
            Dim Header As New RectangleF(Area.Left, Area.Top, Math.Max(TitleSize.Width, AuthorSize.Width) + Pad * 2, TitleSize.Height + AuthorSize.Height + Pad * 2)
            If Not BoxedText Then DrawBoxShadow(g, Header, MyPDT.TitleAuthorFrame, MyPDT.TitleAuthorFrameColor, Pad)
            If Not MyPDT.TransparantBackgroundTitleAuthor Then
                Using TitleBack As New SolidBrush(ColorTranslator.FromOle(MyPDT.TitleBackColor)), AuthorBack As New SolidBrush(ColorTranslator.FromOle(MyPDT.AuthorBackColor))
                    g.FillRectangle(TitleBack, Header.X, Header.Y, Header.Width, Pad + TitleSize.Height)
                    g.FillRectangle(AuthorBack, Header.X, Header.Y + Pad + TitleSize.Height, Header.Width, AuthorSize.Height + Pad)
                End Using
            End If
            If Not BoxedText Then DrawBoxOutline(g, Header, MyPDT.TitleAuthorFrame, MyPDT.TitleAuthorFrameColor)
            If TitleSize.Height > 0 Then g.DrawString(PassedTitle, PassedTitleFont, PassedTitleBrush, Header.X + Pad, Header.Y + Pad)
            If AuthorSize.Height > 0 Then g.DrawString(PassedAuthor, PassedAuthorFont, PassedAuthorBrush, Header.X + Pad, Header.Y + Pad + TitleSize.Height)
            TextTop = Header.Bottom + Pad
        End If

        '## Copyright at the bottom left, up-next line at the bottom right ##
        Dim TextBottom As Single = Area.Bottom
        If "" & PassedCopyright <> "" Then
            Dim CopyrightSize As SizeF = g.MeasureString(PassedCopyright, PassedCopyrightFont)
            Dim CopyrightRect As New RectangleF(Area.Left, Area.Bottom - CopyrightSize.Height, CopyrightSize.Width, CopyrightSize.Height)
            If Not MyPDT.TransparantBackgroundCopyright Then
                Using CopyrightBack As New SolidBrush(ColorTranslator.FromOle(MyPDT.CopyrightBackColor))
                    g.FillRectangle(CopyrightBack, CopyrightRect)
                End Using
            End If
            g.DrawString(PassedCopyright, PassedCopyrightFont, PassedCopyrightBrush, CopyrightRect.Location)
            TextBottom = CopyrightRect.Top - Pad
        End If
        If Left(CurrentTaskExtra1, 6) = "Next: " Then
            Dim NextSize As SizeF = g.MeasureString(CurrentTaskExtra1, PassedCopyrightFont)
            g.DrawString(CurrentTaskExtra1, PassedCopyrightFont, PassedCopyrightBrush, Area.Right - NextSize.Width, Area.Bottom - NextSize.Height)
            TextBottom = Math.Min(TextBottom, Area.Bottom - NextSize.Height - Pad)
        End If

        '## Measure the text block ##
        Dim Lines() As String = Split("" & PassedText, vbCrLf)
        Dim N As Integer = Lines.Length
        Dim LineFonts(N - 1) As Font
        Dim LineBrushes(N - 1) As Brush
        Dim LineChords(N - 1) As String
        Dim Chords() As String = Nothing
        If Settings IsNot Nothing AndAlso Settings.ShowChordsWhenPresent AndAlso Not Settings.AltLanguage AndAlso "" & CurrentTaskChords <> "" Then
            Chords = Split(CurrentTaskChords, vbCrLf)
        End If
        Dim Spacing As Single = If(PassedLineSpacing > 0, PassedLineSpacing, 1)
        Dim BlockWidth As Single = 0
        Dim BlockHeight As Single = 0
        Dim LineWidth As Single
        Dim MainLineIndex As Integer = 0
        LongestMainFontLineSize = 0
        LongestAltFontLineSize = 0
        For i As Integer = 0 To N - 1
            If Left(Lines(i), 1) = "#" Then
                Lines(i) = Mid(Lines(i), 2)
                LineFonts(i) = PassedAltFont
                LineBrushes(i) = PassedAltBrush
                LineWidth = g.MeasureString(Lines(i), PassedAltFont).Width
                LongestAltFontLineSize = Math.Max(LongestAltFontLineSize, CInt(LineWidth))
            Else
                LineFonts(i) = PassedMainFont
                LineBrushes(i) = PassedMainBrush
                LineWidth = g.MeasureString(Lines(i), PassedMainFont).Width
                LongestMainFontLineSize = Math.Max(LongestMainFontLineSize, CInt(LineWidth))
                If Chords IsNot Nothing AndAlso MainLineIndex < Chords.Length AndAlso Trim(Chords(MainLineIndex)) <> "" Then
                    LineChords(i) = Chords(MainLineIndex).TrimEnd
                    BlockWidth = Math.Max(BlockWidth, g.MeasureString(LineChords(i), PassedAltFont).Width)
                    BlockHeight += PassedAltFont.GetHeight(g)
                End If
                MainLineIndex += 1
            End If
            BlockWidth = Math.Max(BlockWidth, LineWidth)
            ' The last line adds only its own height, the others their spaced advance.
            BlockHeight += LineFonts(i).GetHeight(g) * If(i < N - 1, Spacing, 1)
        Next

        '## Fit the block between title and copyright, scaling it down if needed ##
        Dim TextArea As New RectangleF(Area.Left, TextTop, Area.Width, Math.Max(1, TextBottom - TextTop))
        Dim Scale As Single = 1
        If BlockWidth > TextArea.Width Then Scale = TextArea.Width / BlockWidth
        If BlockHeight * Scale > TextArea.Height Then Scale = TextArea.Height / BlockHeight
        Dim BlockTop As Single = TextArea.Top + (TextArea.Height - BlockHeight * Scale) / 2

        If BoxedText And MyPDT.TitleAuthorFrame <> "None" And BlockWidth > 0 Then
            Dim BlockLeft As Single
            Select Case PassedHorizCentering
                Case "Left" : BlockLeft = TextArea.Left
                Case "Right" : BlockLeft = TextArea.Right - BlockWidth * Scale
                Case Else : BlockLeft = TextArea.Left + (TextArea.Width - BlockWidth * Scale) / 2
            End Select
            Dim Box As New RectangleF(BlockLeft - Pad, BlockTop - Pad, BlockWidth * Scale + Pad * 2, BlockHeight * Scale + Pad * 2)
            DrawBoxShadow(g, Box, MyPDT.TitleAuthorFrame, MyPDT.TitleAuthorFrameColor, Pad)
            Using BoxBack As New SolidBrush(ColorTranslator.FromOle(MyPDT.TitleBackColor))
                g.FillRectangle(BoxBack, Box)
            End Using
            DrawBoxOutline(g, Box, MyPDT.TitleAuthorFrame, MyPDT.TitleAuthorFrameColor)
        End If

        '## Draw the lines ##
        g.TranslateTransform(TextArea.Left, BlockTop)
        g.ScaleTransform(Scale, Scale)
        Dim AvailableWidth As Single = TextArea.Width / Scale
        Dim Y As Single = 0
        Dim X As Single
        Dim Alignment As String
        For i As Integer = 0 To N - 1
            LineWidth = g.MeasureString(Lines(i), LineFonts(i)).Width
            Alignment = PassedHorizCentering
            If i = 0 And UseOverrideCenterFirstLine Then Alignment = "Center"
            Select Case Alignment
                Case "Left" : X = 0
                Case "Right" : X = AvailableWidth - LineWidth
                Case Else : X = (AvailableWidth - LineWidth) / 2
            End Select
            If LineChords(i) <> "" Then
                g.DrawString(LineChords(i), PassedAltFont, PassedAltBrush, X, Y)
                Y += PassedAltFont.GetHeight(g)
            End If
            DrawShadedString(g, Lines(i), LineFonts(i), LineBrushes(i), X, Y, PassedShadeLevel, PassedShadeDirection, PassedOutlineLevel, PassedShadeBrush, PassedOutlineBrush)
            Y += LineFonts(i).GetHeight(g) * Spacing
        Next

        g.Restore(SavedState)
        End SyncLock
    End Sub

    ''' <summary>
    ''' One line of text with its shade, then its outline rings, then the text itself on top.
    ''' </summary>
    Private Sub DrawShadedString(ByVal g As Graphics, ByVal PassedText As String, ByVal PassedFont As Font, ByVal PassedBrush As Brush,
        ByVal X As Single, ByVal Y As Single, ByVal PassedShadeLevel As Integer, ByVal PassedShadeDirection As String,
        ByVal PassedOutlineLevel As Integer, ByVal PassedShadeBrush As Brush, ByVal PassedOutlineBrush As Brush)
        If PassedText = "" Then Exit Sub
        Dim StepSize As Single = Math.Max(1.0F, PassedFont.Size / 50.0F)
        If PassedShadeLevel > 0 Then
            ' "LowerRight" when the direction is empty or unknown.
            Dim DX As Integer = If(Right(PassedShadeDirection, 4) = "Left", -1, 1)
            Dim DY As Integer = If(Left(PassedShadeDirection, 5) = "Upper", -1, 1)
            For K As Integer = 1 To CInt(PassedShadeLevel * StepSize)
                g.DrawString(PassedText, PassedFont, PassedShadeBrush, X + DX * K, Y + DY * K)
            Next
        End If
        For Ring As Integer = 1 To PassedOutlineLevel
            Dim D As Single = Ring * StepSize
            For DX As Integer = -1 To 1
                For DY As Integer = -1 To 1
                    If DX <> 0 Or DY <> 0 Then g.DrawString(PassedText, PassedFont, PassedOutlineBrush, X + DX * D, Y + DY * D)
                Next
            Next
        Next
        g.DrawString(PassedText, PassedFont, PassedBrush, X, Y)
    End Sub

    ''' <summary>
    ''' The drop shadow of a "Shadow"/"Shadowed" box, drawn before the box is filled.
    ''' </summary>
    Private Sub DrawBoxShadow(ByVal g As Graphics, ByVal PassedBox As RectangleF, ByVal PassedStyle As String, ByVal PassedColor As Integer, ByVal PassedOffset As Single)
        If PassedStyle = "Shadow" Or PassedStyle = "Shadowed" Then
            Using ShadowBrush As New SolidBrush(ColorTranslator.FromOle(PassedColor))
                g.FillRectangle(ShadowBrush, PassedBox.X + PassedOffset, PassedBox.Y + PassedOffset, PassedBox.Width, PassedBox.Height)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The frame of a "Box"/"Framed" box (all four sides) or a "NoTop" box (all but the top), drawn
    ''' after the box is filled.
    ''' </summary>
    Private Sub DrawBoxOutline(ByVal g As Graphics, ByVal PassedBox As RectangleF, ByVal PassedStyle As String, ByVal PassedColor As Integer)
        Using FramePen As New Pen(ColorTranslator.FromOle(PassedColor), 2)
            Select Case PassedStyle
                Case "Box", "Framed"
                    g.DrawRectangle(FramePen, PassedBox.X, PassedBox.Y, PassedBox.Width, PassedBox.Height)
                Case "NoTop"
                    g.DrawLines(FramePen, New PointF() {New PointF(PassedBox.Left, PassedBox.Top), New PointF(PassedBox.Left, PassedBox.Bottom),
                                                       New PointF(PassedBox.Right, PassedBox.Bottom), New PointF(PassedBox.Right, PassedBox.Top)})
            End Select
        End Using
    End Sub
End Class
