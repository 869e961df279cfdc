' Puts pictures and text messages on the projector screen. The three picture routines render the
' current task picture into frmStill's buffer bitmap, hand a copy of it to frmTrans as its
' background and then call TransitionIn, setting Busy while they run and clearing Cleared when
' done. ShowMessage sizes and places frmMessage against VideoForm, renders the text into a new
' bitmap through DrawMessageText, restarts the form's end and animation timers and fades it in;
' EndMessage passes the finish back to frmMessage. Option Compare Text makes every string test
' here case-insensitive, including the Select Case labels and the "Clock" and "Stretch" checks.
Option Compare Text
#If Not CONFIG = "Minimal" Then
Imports System
Imports IWshRuntimeLibrary
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices
#End If

Partial Public Class clsProjector
#If Not CONFIG = "Minimal" Then
	''' <summary>
	''' Screen bounds in pixels of one display, identified both by its Windows monitor number and by
	''' WHMonitorNumber, with a flag for the primary display.
	''' </summary>
	Structure strMonitor
		Dim WindowsMonitorNumber As Integer
		Dim WHMonitorNumber As Integer
		Dim IsPrimary As Boolean
		Dim Top As Integer
		Dim Left As Integer
		Dim Height As Integer
		Dim Width As Integer
	End Structure


	''' <summary>
	''' Only raises frmMessage above the other projector forms, and only while the projector is
	''' visible.
	''' </summary>
	Friend Sub TransitionOut(
	ByVal PassedTransition As String,
	ByVal PassedSpeed As Integer)
		If Visible Then
			frmMessage.BringToFront()
			If Settings.EnableTransitions Then

			End If
		End If
	End Sub
	''' <summary>
	''' Renders CurrentTaskPicture over a fill of the configured border colour, using
	''' DrawImageUnscaled when stretch-to-fit is set and DrawImageToScaleFromBMPToPictureBox
	''' otherwise, then shows the result through frmTrans.
	''' </summary>
	Friend Sub ShowPicture()
		If Visible Then
			Busy = True
			Try
				' frmTrans becomes visible at opacity 0, so nothing of it shows until its opacity
				' is raised.
				frmTrans.Opacity = 0
				frmTrans.Visible = Visible

				' Keeps a running message above the picture forms.
				frmMessage.BringToFront()

				frmStill.gBuffer.Clear(ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))

				If My.Settings.ShowPictureStretchToFit Then
					DrawImageUnscaled(frmStill.bmBuffer, CurrentTaskPicture, _
																	 ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
				Else
					DrawImageToScaleFromBMPToPictureBox(frmStill.bmBuffer, CurrentTaskPicture, _
																	 ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
				End If

				' frmTrans gets a clone, so later drawing into bmBuffer does not change what it
				' shows. The replaced background is disposed only when it is neither the task
				' picture nor the shared buffer, because both of those stay in use after this
				' call.
				Dim OldBackgroundImage As Image = frmTrans.BackgroundImage
				frmTrans.BackgroundImage = CType(frmStill.bmBuffer.Clone, Image)
				If OldBackgroundImage IsNot Nothing AndAlso OldBackgroundImage IsNot CurrentTaskPicture AndAlso OldBackgroundImage IsNot frmStill.bmBuffer Then
					OldBackgroundImage.Dispose()
				End If

				' Lets pending paint messages run before the transition; its own Catch keeps a
				' failure here from skipping TransitionIn.
				Try
					Application.DoEvents()
				Catch
				End Try

				TransitionIn()


			Catch
			End Try
		End If
		' Runs even when the projector is not visible, so Busy is released on every path; any
		' error in the block above is swallowed by the bare Catch.
		Busy = False
		Cleared = False
	End Sub

	''' <summary>
	''' Same flow as ShowPicture for a presentation slide, except the picture is stretched over
	''' frmStill's whole client area on black, with no border colour and no choice of drawing mode.
	''' </summary>
	Friend Sub ShowPPTPicture()
		If Visible Then
			Busy = True
			Try
				frmTrans.Opacity = 0
				frmTrans.Visible = Visible

				frmMessage.BringToFront()

				frmStill.gBuffer.Clear(Color.Black)

				frmStill.gBuffer.DrawImage(CurrentTaskPicture, 0, 0, frmStill.ClientSize.Width, frmStill.ClientSize.Height)

				Dim OldBackgroundImage As Image = frmTrans.BackgroundImage
				frmTrans.BackgroundImage = CType(frmStill.bmBuffer.Clone, Image)
				' Here only the buffer itself is excluded from disposal.
				If OldBackgroundImage IsNot Nothing AndAlso OldBackgroundImage IsNot frmStill.bmBuffer Then OldBackgroundImage.Dispose()

				Try
					Application.DoEvents()
				Catch
				End Try

				TransitionIn()


			Catch
			End Try
		End If
		Busy = False
		Cleared = False
	End Sub

	''' <summary>
	''' Logo variant: the background is black, and CurrentTaskExtra1 equal to "Stretch" selects
	''' DrawImageUnscaled.
	''' </summary>
	Friend Sub ShowLogoPicture()
		If Visible Then
			Busy = True

			Try
				' frmTrans shows the raw logo until the rendered clone replaces it further down.
				frmTrans.BackgroundImage = CurrentTaskPicture
				frmTrans.Opacity = 0
				frmTrans.Visible = Visible

				frmMessage.BringToFront()

				frmStill.gBuffer.Clear(Color.Black)

				If CurrentTaskExtra1 = "Stretch" Then
					DrawImageUnscaled(frmStill.bmBuffer, CurrentTaskPicture, ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
				Else
					DrawImageToScaleFromBMPToPictureBox(frmStill.bmBuffer, CurrentTaskPicture, _
																   ColorTranslator.FromOle(My.Settings.ShowPictureBorderColor))
				End If

				' Clears the one-shot flag so a later logo is not stretched unless it asks again.
				CurrentTaskExtra1 = ""

				frmTrans.BackgroundImage = CType(frmStill.bmBuffer.Clone, Image)

				Try
					Application.DoEvents()
				Catch
				End Try

				TransitionIn()

			Catch
			End Try
		End If
		Busy = False
		Cleared = False
	End Sub

	''' <summary>
	''' Paints PassedText into PassedBitmap one vbCrLf-separated line at a time, each line centred
	''' horizontally with a black outline, and the whole block centred vertically. The vertical
	''' centre comes from frmMessage.bmpMessage's height rather than PassedBitmap's, so the two must
	''' match; ShowMessage always passes bmpMessage.
	''' </summary>
	Private Sub DrawMessageText(ByVal PassedText As String, _
		ByVal PassedFont As Font, ByVal PassedBitmap As Bitmap, _
		ByVal PassedTextColor As Integer, ByVal PassedBackColor As Integer)
		Dim myGraphics As Graphics
		Dim lngTextXPos As Integer
		Dim TextLines() As String
		Dim DropShadowDeltaX As Integer = 0
		Dim TextBrush As SolidBrush
		Dim OutlineBrush As SolidBrush
		' Scales with the font: Size 40 gives CInt(0.8) = 1 and Size 20 gives CInt(0.4) = 0. It
		' multiplies both the shadow repeat count and the outline offset.
		Dim DropShadowDeltaY As Integer = CInt(PassedFont.Size / 50)
		Dim OutlineDeltaY As Integer = 2
		Dim DropShadowDirection As String = "LowerRight" 'Or UpperLeft'would require: Or UpperRight or LowerLeft or LowerRight
		Dim DropShadowBrush As SolidBrush
		Dim lngTextYPos As Integer
		Dim TotalTextHeight As Integer
		TextLines = Split(PassedText, vbCrLf)
		DropShadowBrush = New SolidBrush(Color.Black)
		OutlineBrush = New SolidBrush(Color.Black)
		TextBrush = New SolidBrush(ColorTranslator.FromOle(PassedTextColor))

		myGraphics = Graphics.FromImage(PassedBitmap)
		myGraphics.CompositingQuality = Drawing2D.CompositingQuality.HighSpeed
		myGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
		' AntiAlias is tried first, and SystemDefault is used if setting it throws.
		Try
			myGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
		Catch
			myGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
		End Try

		myGraphics.Clear(ColorTranslator.FromOle(PassedBackColor))

		' Uses the same formula as TotalHeight in ShowMessage, minus the frame allowance, with
		' lblMeasure's font height, so the text block lines up with the bitmap sized there.
		TotalTextHeight = CInt((NumberOfLines(PassedText, vbCrLf) * frmMessage.lblMeasure.Font.Height) + _
								 ((NumberOfLines(PassedText, "|") - 1) * (MessageLineSpacing * frmMessage.lblMeasure.Font.Height)))
		' Negative when the text is taller than the bitmap, so the first lines then start above
		' the top edge.
		lngTextYPos = CInt(((frmMessage.bmpMessage.Height) - TotalTextHeight) / 2)
		Dim X As Integer
		For X = 0 To TextLines.Count - 1
			lngTextXPos = CInt((PassedBitmap.Width - myGraphics.MeasureString(TextLines(X), PassedFont).Width) / 2)

			If DropShadowDeltaX > 0 Then
				Dim dropShadowCounter As Integer

				Select Case DropShadowDirection
					Case "LowerRight"
						For dropShadowCounter = 1 To (DropShadowDeltaX * DropShadowDeltaY)
							myGraphics.DrawString(TextLines(X), PassedFont, DropShadowBrush, lngTextXPos + dropShadowCounter, lngTextYPos + dropShadowCounter)
						Next
					Case "LowerLeft"
						For dropShadowCounter = 1 To (DropShadowDeltaX * DropShadowDeltaY)
							myGraphics.DrawString(TextLines(X), PassedFont, DropShadowBrush, lngTextXPos - dropShadowCounter, lngTextYPos + dropShadowCounter)
						Next
					Case "UpperRight"
						For dropShadowCounter = 1 To (DropShadowDeltaX * DropShadowDeltaY)
							myGraphics.DrawString(TextLines(X), PassedFont, DropShadowBrush, lngTextXPos + dropShadowCounter, lngTextYPos - dropShadowCounter)
						Next
					Case "UpperLeft"
						For dropShadowCounter = 1 To (DropShadowDeltaX * DropShadowDeltaY)
							myGraphics.DrawString(TextLines(X), PassedFont, DropShadowBrush, lngTextXPos - dropShadowCounter, lngTextYPos - dropShadowCounter)
						Next
				End Select
			End If


			' Eight black copies at the four corners and four edge midpoints, OutlineDeltaY ×
			' DropShadowDeltaY pixels out, form the outline. With Size 40 that is 2 pixels; below
			' Size 26 the offset rounds to 0, so the copies sit directly under the text.
			If OutlineDeltaY > 0 Then
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos + (OutlineDeltaY * DropShadowDeltaY), lngTextYPos)
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos + (OutlineDeltaY * DropShadowDeltaY), lngTextYPos + (OutlineDeltaY * DropShadowDeltaY))
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos, lngTextYPos + (OutlineDeltaY * DropShadowDeltaY))
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos - (OutlineDeltaY * DropShadowDeltaY), lngTextYPos + (OutlineDeltaY * DropShadowDeltaY))
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos - (OutlineDeltaY * DropShadowDeltaY), lngTextYPos)
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos - (OutlineDeltaY * DropShadowDeltaY), lngTextYPos - (OutlineDeltaY * DropShadowDeltaY))
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos, lngTextYPos - (OutlineDeltaY * DropShadowDeltaY))
				myGraphics.DrawString(TextLines(X), PassedFont, OutlineBrush, lngTextXPos + (OutlineDeltaY * DropShadowDeltaY), lngTextYPos - (OutlineDeltaY * DropShadowDeltaY))
			End If

			' Drawn last so the coloured text covers the outline.
			myGraphics.DrawString(TextLines(X), PassedFont, TextBrush, lngTextXPos, lngTextYPos)

			' Advances by PassedFont.Height times MessageLineSpacing; for example, height 40 with
			' a spacing of 1.5 moves down 60 pixels.
			lngTextYPos = CInt(lngTextYPos + (PassedFont.Height * MessageLineSpacing))

		Next

		myGraphics.Dispose()
		DropShadowBrush.Dispose()
		OutlineBrush.Dispose()
		TextBrush.Dispose()
	End Sub

	''' <summary>
	''' Builds the current message from CurrentTaskExtra1, picks its font, computes the window size
	''' and position from Location, renders the text bitmap, then restarts the timers and shows
	''' frmMessage.
	''' </summary>
	Friend Sub ShowMessage()
		' Any failing statement is skipped and the next one runs, so a bad message still reaches
		' the timer and fade steps with whatever values were already set.
		On Error Resume Next
		'if we show the clock then no need to fading the pic out since we would do this when stopping the clock
		If InternalCurrentTaskTitle <> "Clock" Then
			FadeFormOut(frmMessage, 7, False)
		End If

		'IF NWS - MAKE FORM NORMAL AND HAVE/SEE TITLEBAR
		If CurrentTaskTitle = "Clock" Then
			frmMessage.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
		Else
			If My.Settings.MessageTransparantBackground Then
				frmMessage.FormBorderStyle = Windows.Forms.FormBorderStyle.None
			Else
				frmMessage.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
			End If
		End If

		Dim FormClientAreaWidth As Integer

		FormClientAreaWidth = frmMessage.Width
		' FormClientAreaWidth holds the outer width, and the border style set above affects it.
		' The result is twice the total horizontal frame: outer 816 and client 800 give 32. Half
		' of it is added back as a frame allowance further down.
		Dim FormTotalBorderWidth As Integer = (FormClientAreaWidth - (frmMessage.ClientSize.Width)) * 2

		Dim Message As New clsMessage
		Dim TotalHeight As Integer
		Dim TotalWidth As Integer
		Dim TopPos As Integer
		Dim LeftPos As Integer
		Dim LeftIndent As Integer
		Dim SingleLine As Integer
		Dim ScrollText As Boolean = False
		Dim SelectedFontStyle As FontStyle

		' The parsed message's Text, Location, Size, colours, Scroll, Flash and Duration drive
		' every step below.
		Message.LoadFromString(CurrentTaskExtra1)

		TopPos = 0
		LeftPos = 0
		LeftIndent = 0
		SingleLine = 0
		ScrollText = False

		' Clock text is always bold and never takes italic or underline.
		If My.Settings.MessageFontBold Or InternalCurrentTaskTitle = "Clock" Then
			SelectedFontStyle = FontStyle.Bold
		Else
			SelectedFontStyle = FontStyle.Regular
		End If

		If InternalCurrentTaskTitle <> "Clock" Then

			If My.Settings.MessageFontItalic Then
				SelectedFontStyle = SelectedFontStyle Or FontStyle.Italic
			End If

			If My.Settings.MessageFontUnderline Then
				SelectedFontStyle = SelectedFontStyle Or FontStyle.Underline
			End If

			frmMessage.lblMeasure.Font = New Font(My.Settings.MessageFontName, AdjustMessageFontSizeForProjectorRes(My.Settings.MessageFontSize), SelectedFontStyle)
		Else
			' A Size outside these four leaves lblMeasure's previous font in place.
			Select Case Message.Size
				Case "Smallest"
					frmMessage.lblMeasure.Font = New Font("Arial", AdjustMessageFontSizeForProjectorRes(16), SelectedFontStyle)
				Case "Small"
					frmMessage.lblMeasure.Font = New Font("Arial", AdjustMessageFontSizeForProjectorRes(20), SelectedFontStyle)
				Case "Medium"
					frmMessage.lblMeasure.Font = New Font("Arial", AdjustMessageFontSizeForProjectorRes(26), SelectedFontStyle)
				Case "Large"
					frmMessage.lblMeasure.Font = New Font("Arial", AdjustMessageFontSizeForProjectorRes(32), SelectedFontStyle)
			End Select
		End If

		' Adds one font height of padding to the widest line.
		TotalWidth = (LongestLineSize(Message.Text, frmMessage.lblMeasure)) + (frmMessage.lblMeasure.Font.Height)
		' Includes FormTotalBorderWidth. The bitmap is created at this width and height before the
		' caps applied below, so it keeps the uncapped size.
		TotalHeight = CInt((NumberOfLines(Message.Text, vbCrLf) * frmMessage.lblMeasure.Font.Height) + ((NumberOfLines(Message.Text, "|") - 1) * (MessageLineSpacing * frmMessage.lblMeasure.Font.Height)) + FormTotalBorderWidth)

		' 32 bits a pixel: Mono's libgdiplus draws nothing of a 24-bit picture that fills the picture box.
		frmMessage.bmpMessage = New Bitmap(TotalWidth, TotalHeight, Imaging.PixelFormat.Format32bppRgb)

		' Top, Center and Bottom span the full VideoForm width. The four corners cap TotalWidth at
		' half that width and make the form the text width plus half the frame allowance. Any
		' other Location leaves every position at 0.
		Select Case Message.Location

			Case "Top"
				TopPos = VideoForm.Top
				LeftPos = VideoForm.Left
				LeftIndent = VideoForm.Width
				SingleLine = TotalWidth
				ScrollText = Message.Scroll
				TopPos += Settings.TextMarginTop

			Case "Center"
				' Places the message's bottom at the vertical middle: Top 0, Height 768 and
				' TotalHeight 100 give 284.
				TopPos = (CInt((VideoForm.Top + ((VideoForm.Height / 2) - TotalHeight))))
				LeftPos = VideoForm.Left
				LeftIndent = VideoForm.Width
				SingleLine = TotalWidth
				ScrollText = Message.Scroll

			Case "Bottom"
				TopPos = CInt(VideoForm.Top + VideoForm.Height - (TotalHeight + (FormTotalBorderWidth / 2)))
				LeftPos = VideoForm.Left
				LeftIndent = VideoForm.Width
				SingleLine = TotalWidth
				ScrollText = Message.Scroll
				TopPos -= Settings.TextMarginBottom

			Case "UpperRight"
				If TotalWidth > (VideoForm.Width / 2) Then
					TotalWidth = CInt(VideoForm.Width / 2)
				End If
				TopPos = VideoForm.Top
				LeftIndent = CInt(TotalWidth + (FormTotalBorderWidth / 2))
				' Right-aligned: width 1024, TotalWidth 400 and a border value of 32 give
				' LeftIndent 416 and LeftPos 608, before the right margin is subtracted.
				LeftPos = VideoForm.Left + VideoForm.Width - LeftIndent
				SingleLine = 0
				ScrollText = False
				TopPos += Settings.TextMarginTop
				LeftPos -= Settings.TextMarginRight

			Case "UpperLeft"
				If TotalWidth > (VideoForm.Width / 2) Then
					TotalWidth = CInt(VideoForm.Width / 2)
				End If
				TopPos = VideoForm.Top
				LeftPos = VideoForm.Left
				LeftIndent = CInt(TotalWidth + (FormTotalBorderWidth / 2))
				SingleLine = 0
				ScrollText = False
				TopPos += Settings.TextMarginTop
				LeftPos += Settings.TextMarginLeft

			Case "LowerRight"
				If TotalWidth > (VideoForm.Width / 2) Then
					TotalWidth = CInt(VideoForm.Width / 2)
				End If
				TopPos = CInt(VideoForm.Top + VideoForm.Height - (TotalHeight + (FormTotalBorderWidth / 2)))
				LeftIndent = CInt(TotalWidth + (FormTotalBorderWidth / 2))
				LeftPos = VideoForm.Left + VideoForm.Width - LeftIndent
				SingleLine = 0
				ScrollText = False
				TopPos -= Settings.TextMarginBottom
				LeftPos -= Settings.TextMarginRight

			Case "LowerLeft"
				If TotalWidth > (VideoForm.Width / 2) Then
					TotalWidth = CInt(VideoForm.Width / 2)
				End If
				TopPos = CInt(VideoForm.Top + VideoForm.Height - (TotalHeight + (FormTotalBorderWidth / 2)))
				LeftPos = VideoForm.Left
				LeftIndent = CInt(TotalWidth + (FormTotalBorderWidth / 2))
				SingleLine = 0
				ScrollText = False
				TopPos -= Settings.TextMarginBottom
				LeftPos += Settings.TextMarginLeft

		End Select

		'SingleLine CAN ONLY BE USED FOR POSITION OTHER THAN UPPER OR LOWER LEFT OR RIGHT!
		If (Message.Location <> "UpperRight") And (Message.Location <> "UpperLeft") And _
			 (Message.Location <> "LowerRight") And (Message.Location <> "LowerLeft") Then
			' Full-width positions: a scrolling message keeps its full width, wider text is cut to
			' the form width at x 0, and narrower text is centred. For example, LeftIndent 1024
			' and TotalWidth 600 give SingleLine 212.
			If Message.Scroll Then
				SingleLine = TotalWidth
			ElseIf TotalWidth >= LeftIndent Then
				TotalWidth = LeftIndent
				SingleLine = 0
			Else
				SingleLine = CInt((LeftIndent - TotalWidth) / 2)
			End If
		End If


		' Caps the height at half the video height; the frame allowance is added on top when the
		' form is sized.
		If TotalHeight > (VideoForm.Height / 2) Then
			TotalHeight = CInt(VideoForm.Height / 2)
		End If

		frmMessage.Top = TopPos
		frmMessage.Left = LeftPos
		frmMessage.Width = LeftIndent
		'total Height except MAXIMUM HALF OF SCREEN HEIGHT
		frmMessage.Height = CInt(TotalHeight + (FormTotalBorderWidth / 2))

		frmMessage.picMessage.Top = 0
		' A scrolling message starts just past the form's right edge.
		If ScrollText Then
			frmMessage.picMessage.Left = frmMessage.Width
		Else
			frmMessage.picMessage.Left = SingleLine
		End If
		frmMessage.picMessage.Height = TotalHeight
		frmMessage.picMessage.Width = TotalWidth


		' With a transparent background, the text is drawn on TransparantBackgroundColor, which
		' also becomes the form's TransparencyKey below, so those pixels show through. The clock
		' takes its colours from the message itself.
		If InternalCurrentTaskTitle <> "Clock" Then
			If My.Settings.MessageTransparantBackground Then
				DrawMessageText(Message.Text, CType(frmMessage.lblMeasure.Font.Clone,  _
																			Font), frmMessage.bmpMessage, _
																			My.Settings.MessageTextColor, _
																			ColorTranslator.ToOle(TransparantBackgroundColor))
			Else
				DrawMessageText(Message.Text, CType(frmMessage.lblMeasure.Font.Clone,  _
																			Font), frmMessage.bmpMessage, _
																			My.Settings.MessageTextColor, My.Settings.MessageBackColor)
			End If
		Else
			DrawMessageText(Message.Text, CType(frmMessage.lblMeasure.Font.Clone,  _
																		Font), frmMessage.bmpMessage, _
																		Message.TextColor, Message.BackColor)
		End If

		frmMessage.picMessage.BackgroundImage = frmMessage.bmpMessage

		If My.Settings.MessageTransparantBackground Then
			frmMessage.BackColor = TransparantBackgroundColor
			frmMessage.TransparencyKey = TransparantBackgroundColor
		Else
			frmMessage.BackColor = ColorTranslator.FromOle(My.Settings.MessageBackColor)
		End If

		FlashMessage = Message.Flash
		frmMessage.FlashCounter = 0

		ScrollMessage = ScrollText

		' Stop then Start restarts the countdown for the new message. The interval is Duration
		' seconds converted to milliseconds, so 2.5 gives 2500.
		frmMessage.tmrEnd.Stop()
		frmMessage.tmrEnd.Start()

		frmMessage.tmrEnd.Interval = CInt(CDec(Message.Duration) * 1000)
		frmMessage.tmrEnd.Enabled = True
		frmMessage.tmrAnimate.Enabled = True

		' The form is shown at opacity 0 so the fade starts from invisible; the clock skips the
		' fade and appears at full opacity.
		frmMessage.Opacity = 0
		frmMessage.Visible = True

		If InternalCurrentTaskTitle <> "Clock" Then
			FadeFormIn(frmMessage, 7, Nothing)
		Else
			frmMessage.Opacity = 1
			frmMessage.Visible = True
		End If

		Busy = False
	End Sub

	''' <summary>
	''' Scales a size meant for an 800-pixel-wide screen to VideoForm's width: 26 on a 1024-wide
	''' form gives 26 × 1.28 = 33.28, rounded to 33, and sizes halve on a 400-wide form.
	''' </summary>
	Private Function AdjustMessageFontSizeForProjectorRes(ByVal PassedFontSize As Integer) As Integer
		Dim IndentFactor As Single
		Dim CalculatedFontSize As Integer

		IndentFactor = CSng(VideoForm.Width / 800)

		CalculatedFontSize = CInt(PassedFontSize * IndentFactor)

		Return CalculatedFontSize
	End Function

	''' <summary>
	''' End the current message
	''' </summary>
	Friend Sub EndMessage()
		' Tells frmMessage whether it is the clock that is ending; ShowingClock is cleared only in
		' that case.
		frmMessage.EndMessage(InternalCurrentTaskTitle = "Clock")
		Busy = False

		If InternalCurrentTaskTitle = "Clock" Then ShowingClock = False
	End Sub
#End If
End Class
