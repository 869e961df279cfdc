Option Compare Text
Imports System
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Text.RegularExpressions


Partial Public Class clsProjector
    ''' <summary>
    ''' Set to True with ClearedColor by ClearAll, and set to False by ClearToBackground and
    ''' ClearToTransparant. DrawText leaves it unchanged.
    ''' </summary>
    Friend Cleared As Boolean = True
    Friend ClearedColor As System.Drawing.Color = System.Drawing.Color.Black

    Friend ShowingClock As Boolean = False
    Friend ShowingMessage As Boolean = False

    Private StopWatch As New clsStopWatch
    Private LongestMainFontLineSize As Integer
    Private LongestAltFontLineSize As Integer

    Private TempFrameWidth As Integer

    'Allow all classes access to the Frame with through properties and subs rather than directly to avoid overwritten of variables!
    Friend FrameWidth As Integer
    Friend AutorunInProgress As Boolean = False
    Friend MacroInProgress As Boolean = False
    Friend NetworkSlaveInProgress As Boolean = False
    Friend FeedName As String = ""

    ''' <summary>
    ''' Set to True at the start of DisplayImageToFile, DrawText and the clear methods and set back
    ''' to False at their end. ClearAll resets it to False even on paths where it never set it.
    ''' </summary>
    Friend Busy As Boolean = False
    Friend Locked As Boolean = False
    Friend FeedControllerLocked As Boolean = False
    ''' <summary>
    ''' Copied into frmTrans.Visible each time a slide or clear is shown. ClearAll does nothing to
    ''' the forms while this is False.
    ''' </summary>
    Friend Visible As Boolean = True

    ''' <summary>
    ''' DrawText passes Monitor.Width to every PDT font-size call, so the same settings give font
    ''' sizes that depend on the width of this monitor.
    ''' </summary>
    Friend Monitor As strMonitor
    ''' <summary>
    ''' DrawText draws on gMiniView on every call and sizes that drawing by bmpMiniView's Width and
    ''' Height, then saves or clones bmpMiniView. All three must be assigned before DrawText runs.
    ''' </summary>
    Friend bmpMiniView As Bitmap
    Friend picMiniView As PictureBox
    Friend gMiniView As Graphics

    Friend Settings As clsFeedSettings
    Friend Monitors As clsMonitors = clsMonitors.GetSingleton()

    ''' <summary>
    ''' Holds the feed's display settings (fonts, OLE colors, region, spacing and background).
    ''' DrawText reads them and changes some of them for the length of one draw.
    ''' </summary>
    Friend PDT As New clsPDT
    Friend VideoForm As frmVideo
    ''' <summary>
    ''' Its gBuffer and bmBuffer are the off-screen drawing surface. DrawText and the clear methods
    ''' paint gBuffer, and bmBuffer is what frmTrans shows as its BackgroundImage.
    ''' </summary>
    Friend frmStill As New frmTextOverlay
    Friend frmMessage As New frmNurseryMessage
    Friend ScrollMessage As Boolean = False
    Friend FlashMessage As Boolean = False

    ''' <summary>
    ''' The form that actually shows a slide: each display or clear sets its image or color and sets
    ''' Opacity to 0 before TransitionIn runs.
    ''' </summary>
    Friend frmTrans As New frmTransition

    Friend VideoBackground As Boolean = False
    Friend VideoClipPlaying As Boolean = False

    Private TransitionInName As String = ""
    Private TransitionOutName As String = ""
    Private TransitionInSpeed As Integer = 40
    Private TransitionOutSpeed As Integer = 40

    Private TransitionTo As String = "Black"

    'Override Variables'
    Friend UseOverRideLineSpacing As Boolean = False
    ''' <summary>
    ''' Each Override value takes effect only while its Use flag is True. DrawText then writes it
    ''' into PDT for one draw and restores the PDT value afterwards.
    ''' </summary>
    Friend OverrideLineSpacing As Single
    Friend UseOverrideHorizCent As Boolean = False
    Friend OverrideHorizCent As String
    Friend UseOverrideTitleAuthorBackColor As Boolean = False
    Friend OverrideTitleAuthorBackColor As Integer
    Friend UseOverrideTitleAuthorFrameStyle As Boolean = False
    Friend UseOverrideTATransparantBackground As Boolean = False
    Friend OverrideTATransparantBackground As Boolean = False
    Friend OverrideTitleAuthorFrameStyle As String
    Friend UseOverrideTitleAuthorFrameColor As Boolean = False
    Friend OverrideTitleAuthorFrameColor As Integer
    ''' <summary>
    ''' When True, My.Settings.BibleMasterFontSizeAdjust is added to both PDT font-size adjusts only
    ''' while PDT.OverrideBibleMasterFontSizeAdjustUsed is False. The flag is then set, so the
    ''' addition happens once and is not undone by DrawText's restore step.
    ''' </summary>
    Friend UseOverrideBibleMasterFontSizeAdjust As Boolean = False
    Friend UseOverrideCenterFirstLine As Boolean = False
    Friend UseOverrideRegion As Boolean = False
    Friend UseOverrideFontSizeAdjust As Boolean = False
    Friend OverrideFontSizeAdjust As Integer = 0
    Friend OverrideRegion As clsRegion

    ''' <summary>
    ''' These backups are instance fields filled at the start of DrawText. One DrawText call must
    ''' finish before another starts on the same instance, or the second call would back up the
    ''' first call's overridden values as the originals.
    ''' </summary>
    Private TempRegion As clsRegion
    Private TempTAFrameStyle As String
    Private TempTATransparantBackground As Boolean
    Private TempTAFrameColor As Integer
    Private TempTitleBackColor As Integer
    Private TempAuthorBackColor As Integer
    Private TempMainFontSizeAdjust As Integer
    Private TempAltFontSizeAdjust As Integer
    Private TempLineSpacing As Single
    Private TempHorizCent As String
    Private MessageLineSpacing As Single = 1
    Friend ShowingWeb As Boolean = False
    Friend ShowingDVD As Boolean = False

    '####### End of Override Variables ###'
    Friend ShowingOnScreenTimer As Boolean = False
    Friend AutoruningInPrimaryMonitor As Boolean = False
    Friend NetworkSlaveModeInPrimaryMonitor As Boolean = False

    Friend MyNetworkRemoteController As clsNetworkRemoteController

    '####DEFAULT PICTURE +++'
    Public Property CurrentTaskPicture As Bitmap
        Set(value As Bitmap)
            InternalCurrentTaskPicture = value
        End Set
        Get
            Return InternalCurrentTaskPicture
        End Get
    End Property
    '####DEFAULT COPYRIGHT +++'
    Public Property CurrentTaskCopyright As String
        Set(value As String)
            InternalCurrentTaskCopyright = value
        End Set
        Get
            Return InternalCurrentTaskCopyright
        End Get
    End Property

    '####DEFAULT EXTRA1+++'
    Public Property CurrentTaskExtra1 As String
        Set(value As String)
            InternalCurrentTaskExtra1 = value
        End Set
        Get
            Return InternalCurrentTaskExtra1
        End Get
    End Property

    '####DEFAULT AUTHOR +++'
    Public Property CurrentTaskAuthor As String
        Set(value As String)
            InternalCurrentTaskAuthor = value
        End Set
        Get
            Return InternalCurrentTaskAuthor
        End Get
    End Property

    '####DEFAULT TITLE +++'
    Public Property CurrentTaskTitle As String
        Set(value As String)
            InternalCurrentTaskTitle = value
        End Set
        Get
            Return InternalCurrentTaskTitle
        End Get
    End Property

    '####DEFAULT TYPE---'
    Public Property CurrentTaskType As String
        Set(value As String)
            ' The value is stored first because the dispatched methods and the getter read
            ' InternalCurrentTaskType.
            InternalCurrentTaskType = value
            ' Only the feed named "Feed 0" (in any letter case) runs an action from this setter.
            ' Other feeds just keep the type for the getter.
            If Me.FeedName = "Feed 0" Then 'Temp fix - only do if primary monitor (0=primary monitor)'
                'Temp fix: These functions should be called by Handle_Task, however I am getting transient data'
                'data returned from clsMonitor.Task when these functions are called from server spawned threads'
                'in clsMonitor.Handle_Task function for unknown reasons.  They need to be rewritten better, however'
                'the SetData function should also be locked by a sempahore which should be unlocked when not ready'
                'for new data.  An example of the problem is shown if you call Feed_5.DrawText(True,...) rather than'
                'calling Feed_5.Task, run it on a separate thread, and wait 3 seconds and call it again, wiating 3 '
                'seconds after each call.  Without a 3rd sec wait time after the first call the problem is clearly shown.'
                'So instead of calling Handle_Task in the server spawned threads, I am trying this method with the '
                'several of the command listed here'
                Select Case InternalCurrentTaskType
                    ' Matching ignores case. A type that no Case lists does nothing here, but on
                    ' Feed 0 it is still cleared afterwards.
                    Case "Clear all"
                        ' Reads CurrentTaskColor, so the color must be set before the type for the
                        ' clear to use the new color.
                        Me.ClearAll(CurrentTaskColor)
                    Case "Display text"
                        Me.DrawText(False, "", Nothing)
                    Case "Clear to background"
                        Me.ClearToBackground()
                    Case "Bring to front"
                        Me.BringToFront()
                    Case "Show picture"
                        Me.ShowPicture()
                    Case "Transition in"
                        Me.TransitionIn()
                    Case "Show PPT picture"
                        Me.ShowPPTPicture()
                    Case "Show logo picture"
                        Me.ShowLogoPicture()
                    Case "Set visibility"
                        ' Only the text "True", in any case, makes the feed visible. Any other
                        ' text, including an empty one, hides it.
                        Select Case CurrentTaskText
                            Case "True"
                                Me.SetVisible(True)
                            Case Else
                                Me.SetVisible(False)
                        End Select
                    Case "Video prepare to transition in"
                        Me.VideoPrepareToTransitionIn()
                    Case "Show message"

                        Me.ShowMessage()
                    Case "End message"

                        Me.EndMessage()
                    Case "Reinitialize"

                        Me.Reinitialize()
                    Case "DisplayImageToFile"
                        ' CurrentTaskText is used here as the output file name, not as slide text.
                        DisplayImageToFile(CurrentTaskText)
                End Select
                'clear the value'
                InternalCurrentTaskType = ""
            End If
        End Set
        Get
            ' On Feed 0 this returns an empty string after any dispatch, because the setter clears
            ' the value once the action ends. Other feeds return the last type set.
            Return InternalCurrentTaskType
        End Get
    End Property

    '####DEFAULT TEXT+++'
    Public Property CurrentTaskText As String
        Set(value As String)
            InternalCurrentTaskText = value
        End Set
        Get
            Return InternalCurrentTaskText
        End Get
    End Property

    '####DEFAULT CHORDS+++'
    Public Property CurrentTaskChords As String
        Set(value As String)
            InternalCurrentTaskChords = value
        End Set
        Get
            Return InternalCurrentTaskChords
        End Get
    End Property
    '####DEFAULT Color+++'
    Public Property CurrentTaskColor As System.Drawing.Color
        Set(value As System.Drawing.Color)
            InternalCurrentTaskColor = value
        End Set
        Get
            Return InternalCurrentTaskColor
        End Get
    End Property

    '####DEFAULT TRANSITION+++'
    Public Property CurrentTaskTransition As clsTransition
        Set(value As clsTransition)
            InternalCurrentTaskTransition = value
        End Set
        Get
            Return InternalCurrentTaskTransition
        End Get
    End Property

    '#####################'

    Private InternalCurrentTaskPicture As Bitmap
    Private InternalCurrentTaskCopyright As String
    Private InternalCurrentTaskExtra1 As String
    Private InternalCurrentTaskAuthor As String
    Private InternalCurrentTaskTitle As String
    Private InternalCurrentTaskType As String
    Private InternalCurrentTaskText As String
    Private InternalCurrentTaskChords As String
    Private InternalCurrentTaskColor As System.Drawing.Color
    Private InternalCurrentTaskTransition As clsTransition


    '#####################'
    Public Sub New()
        ' Only logs. PDT, frmStill, frmMessage and frmTrans are created by their field
        ' initializers, and Monitors comes from the shared singleton.
        modPublicFunctionsAndSubs.Log.WriteEntry("Feed (class projector) class constructor called")
    End Sub

    ''' <summary>
    ''' Writes frmStill's BackgroundImage as a BMP file, or a plain black image when there is none.
    ''' Any failure, such as a bad path or a locked file, is swallowed, and Busy is still reset.
    ''' </summary>
    Friend Sub DisplayImageToFile(ByVal PassedFilename As String)
        Busy = True
        Try
            If frmStill.BackgroundImage Is Nothing = False Then
                frmStill.BackgroundImage.Save(PlatformPath(PassedFilename), System.Drawing.Imaging.ImageFormat.Bmp)
            Else
                'return a black image if there is no background image
                Dim tmpGraphics As Graphics
                ' The black fallback is always 1280 by 768 pixels in 32-bit ARGB, whatever size
                ' the monitor is.
                Dim tmpBitmap As New Bitmap(1280, 768, Imaging.PixelFormat.Format32bppArgb)
                tmpGraphics = Graphics.FromImage(tmpBitmap)
                tmpGraphics.Clear(Color.Black)
                ' The Graphics is released before saving so that all drawing on the bitmap is
                ' finished. The bitmap itself is released after the save.
                tmpGraphics.Dispose()


                tmpBitmap.Save(PlatformPath(PassedFilename), System.Drawing.Imaging.ImageFormat.Bmp)
                tmpBitmap.Dispose()
            End If
        Catch ex As Exception

        End Try

        Busy = False
    End Sub
    ''' <summary>
    ''' Builds fonts and brushes from PDT. It paints the background, then draws the slide twice
    ''' through DrawTextOnGraphics: once into frmStill's buffer, unless ForPreviewPicOnly is set,
    ''' and once into the mini view. After the two draws it puts the PDT values back. A preview call
    ''' then saves the mini view to PreviewPicToFileFilename or gives a copy to PassedPictureBox; a
    ''' live call shows the buffer on frmTrans.
    ''' </summary>
    Friend Sub DrawText(Optional ByVal ForPreviewPicOnly As Boolean = False, Optional PreviewPicToFileFilename As String = "", Optional ByVal PassedPictureBox As PictureBox = Nothing)
        'need to copy back variables that we change to 
        Busy = True

        '##Backup main properties###
        TempAltFontSizeAdjust = PDT.AlternateFontSizeAdjust
        ' The backups are taken before any override is written, so the restore at the end returns
        ' PDT to the values it had when DrawText began.
        TempMainFontSizeAdjust = PDT.MainFontSizeAdjust
        TempRegion = PDT.DisplayRegion
        TempLineSpacing = PDT.LineSpacing
        TempHorizCent = PDT.HorizCentering
        TempTitleBackColor = PDT.TitleBackColor
        TempAuthorBackColor = PDT.AuthorBackColor
        TempTAFrameColor = PDT.TitleAuthorFrameColor
        TempTAFrameStyle = PDT.TitleAuthorFrame
        TempTATransparantBackground = PDT.TransparantBackgroundTitleAuthor

        '#### Overwrite with overwrite properties temoporarily if required ###
        'This is used to allow background changes by streaming background changes from Yamaha Sonus console

        If UseOverrideTitleAuthorBackColor = True Then
            ' Title and author both get the same override color, and the restore puts back their
            ' two separate backups.
            PDT.TitleBackColor = OverrideTitleAuthorBackColor
            PDT.AuthorBackColor = OverrideTitleAuthorBackColor
        End If
        If UseOverrideRegion Then
            PDT.DisplayRegion = OverrideRegion
        End If

        If UseOverrideFontSizeAdjust Then

            PDT.MainFontSizeAdjust = OverrideFontSizeAdjust
            PDT.AlternateFontSizeAdjust = OverrideFontSizeAdjust
        End If

        'If Overwriting Properties is used then modify original
        If UseOverrideTitleAuthorFrameStyle Then
            PDT.TitleAuthorFrame = OverrideTitleAuthorFrameStyle
        End If
        If UseOverrideTATransparantBackground Then
            PDT.TransparantBackgroundTitleAuthor = OverrideTATransparantBackground
        End If
        If UseOverrideHorizCent Then
            PDT.HorizCentering = OverrideHorizCent
        End If
        If UseOverRideLineSpacing Then
            PDT.LineSpacing = OverrideLineSpacing
        End If
        If UseOverrideTitleAuthorFrameColor Then
            PDT.TitleAuthorFrameColor = OverrideTitleAuthorFrameColor
        End If

        If UseOverrideTitleAuthorBackColor Then
            PDT.TitleBackColor = OverrideTitleAuthorBackColor
            PDT.AuthorBackColor = OverrideTitleAuthorBackColor
        End If

        '#### Finished overwriting Properties ###

        Dim BrushMainText As Brush
        Dim BrushAlternateText As Brush
        Dim BrushTitleText As Brush
        Dim BrushAuthorText As Brush
        Dim BrushCopyrightText As Brush
        Dim BrushShade As Brush
        Dim BrushOutline As Brush

        '######################################
        '*Set Main and Alternate font settings only
        Dim FontMain As Font
        Dim FontAlternate As Font
        Dim FontTitle As Font
        Dim FontAuthor As Font
        Dim FontCopyright As Font

        '########################################
        '## Override Bible master font adjsut if required for Bible feed Feed 5
        ' (so user can manually adjust to freely match their computer resolution
        ' as the default for WHP gives a foont which fill the screen
        ' on a user's computer with a 1280 * 768 resolution

        If UseOverrideBibleMasterFontSizeAdjust = True And PDT.OverrideBibleMasterFontSizeAdjustUsed = False Then
            ' The flag is set before the addition, so later DrawText calls skip this block until
            ' something resets the flag.
            PDT.OverrideBibleMasterFontSizeAdjustUsed = True
            PDT.MainFontSizeAdjust += My.Settings.BibleMasterFontSizeAdjust
            PDT.AlternateFontSizeAdjust += My.Settings.BibleMasterFontSizeAdjust
        End If

        '##########################################


        '######################################
        '*Set font settings only for: Main font, Alternate Font and Title Font
        ',Author and copyright fonts but not for the others as they are set by default in DrawTextOnGraphics function

        Dim FontStyle As System.Drawing.FontStyle
        FontStyle = Nothing
        FontStyle = System.Drawing.FontStyle.Regular
        ' Bold replaces Regular outright, and Italic and Underline are OR-ed in. For example, Bold
        ' with Underline set gives Bold Or Underline, and no flags set leaves Regular.
        If Me.PDT.MainFontBold Then FontStyle = System.Drawing.FontStyle.Bold
        If Me.PDT.MainFontItalic Then FontStyle = FontStyle Or System.Drawing.FontStyle.Italic
        If Me.PDT.MainFontUnderline Then FontStyle = FontStyle Or System.Drawing.FontStyle.Underline

        Try
            FontMain = New Font(PDT.MainFontName, Me.PDT.MainFontSize(Me.Monitor.Width, -100), FontStyle)
        Catch ex As Exception
            FontMain = New Font("Arial", Me.PDT.MainFontSize(Me.Monitor.Width, -100), FontStyle)
        End Try

        FontStyle = Nothing
        FontStyle = System.Drawing.FontStyle.Regular
        If Me.PDT.AlternateFontBold Then FontStyle = System.Drawing.FontStyle.Bold
        If Me.PDT.AlternateFontItalic Then FontStyle = FontStyle Or System.Drawing.FontStyle.Italic
        If Me.PDT.AlternateFontUnderline Then FontStyle = FontStyle Or System.Drawing.FontStyle.Underline
        Try
            FontAlternate = New Font(PDT.AlternateFontName, Me.PDT.AlternateFontSize(Me.Monitor.Width), FontStyle)
        Catch ex As Exception
            FontAlternate = New Font("Arial", Me.PDT.AlternateFontSize(Me.Monitor.Width), FontStyle)
        End Try

        FontStyle = Nothing
        FontStyle = System.Drawing.FontStyle.Regular
        If Me.PDT.TitleFontBold Then FontStyle = System.Drawing.FontStyle.Bold
        If Me.PDT.TitleFontItalic Then FontStyle = FontStyle Or System.Drawing.FontStyle.Italic
        If Me.PDT.TitleFontUnderline Then FontStyle = FontStyle Or System.Drawing.FontStyle.Underline
        Try
            FontTitle = New Font(PDT.TitleFontName, Me.PDT.TitleFontSize(Me.Monitor.Width), FontStyle)
        Catch ex As Exception
            FontTitle = New Font("Arial", Me.PDT.TitleFontSize(Me.Monitor.Width), FontStyle)
        End Try

        FontStyle = Nothing
        FontStyle = System.Drawing.FontStyle.Regular
        If Me.PDT.AuthorFontBold Then FontStyle = System.Drawing.FontStyle.Bold
        If Me.PDT.AuthorFontItalic Then FontStyle = FontStyle Or System.Drawing.FontStyle.Italic
        If Me.PDT.AuthorFontUnderline Then FontStyle = FontStyle Or System.Drawing.FontStyle.Underline
        Try
            FontAuthor = New Font(PDT.AuthorFontName, Me.PDT.AuthorFontSize(Me.Monitor.Width), FontStyle)
        Catch ex As Exception
            FontAuthor = New Font("Arial", Me.PDT.AuthorFontSize(Me.Monitor.Width), FontStyle)
        End Try

        FontStyle = Nothing
        FontStyle = System.Drawing.FontStyle.Regular
        If Me.PDT.CopyrightFontBold Then FontStyle = System.Drawing.FontStyle.Bold
        If Me.PDT.CopyrightFontItalic Then FontStyle = FontStyle Or System.Drawing.FontStyle.Italic
        If Me.PDT.CopyrightFontUnderline Then FontStyle = FontStyle Or System.Drawing.FontStyle.Underline
        Try
            FontCopyright = New Font(PDT.CopyrightFontName, Me.PDT.CopyrightFontSize(Me.Monitor.Width), FontStyle)
        Catch ex As Exception
            FontCopyright = New Font("Arial", Me.PDT.CopyrightFontSize(Me.Monitor.Width), FontStyle)
        End Try
        '######################################

        BrushMainText = New SolidBrush(ColorTranslator.FromOle(PDT.MainTextColor))
        ' PDT stores colors as OLE integers, so each is turned into a Color with
        ' ColorTranslator.FromOle before a brush is made.
        BrushAlternateText = New SolidBrush(ColorTranslator.FromOle(PDT.AlternateTextColor))
        BrushTitleText = New SolidBrush(ColorTranslator.FromOle(PDT.TitleForeColor))
        BrushAuthorText = New SolidBrush(ColorTranslator.FromOle(PDT.AuthorForeColor))
        BrushCopyrightText = New SolidBrush(ColorTranslator.FromOle(PDT.CopyrightForeColor))
        BrushShade = New SolidBrush(ColorTranslator.FromOle(PDT.ShadeColor))
        BrushOutline = New SolidBrush(ColorTranslator.FromOle(PDT.OutlineColor))
        If (PDT.UseBackgroundImage = False Or PDT.BackgroundFilename = "") And (PDT.GradientType = "" Or PDT.GradientType = "None") Then
            'No background
            If ForPreviewPicOnly = False Then
                ' This branch runs when no background picture is in use, because the picture is
                ' switched off or the file name is empty, and no gradient type is set ("" or
                ' "None"). Both surfaces are then filled with PDT.BackColor, and a preview call
                ' leaves the live buffer alone.
                frmStill.gBuffer.Clear(ColorTranslator.FromOle(PDT.BackColor))
            End If
            gMiniView.Clear(ColorTranslator.FromOle(PDT.BackColor))
        ElseIf modPublicFunctionsAndSubs.isVideoExtention(modPublicFunctionsAndSubs.ExtentionOnly(PDT.BackgroundFilename)) Or PDT.BackgroundFilename = "Live" Then
            'background is a video
            If ForPreviewPicOnly = False Then
                ' For a video file or "Live", the buffer is filled with the transparent key color
                ' so that the video shows through behind the text.
                frmStill.gBuffer.Clear(modPublicFunctionsAndSubs.TransparantBackgroundColor)
            End If
            'Draw static video preview JPEG picture if it exists
            If modPublicFunctionsAndSubs.FileExists(modPublicFunctionsAndSubs.VideoFilenameToPicturePreviewFilename(PDT.BackgroundFilename)) Then
                ' The mini view gets PDT.bmpBackground only if the video's preview picture file
                ' exists. Otherwise the mini view keeps whatever it last showed.
                gMiniView.DrawImage(PDT.bmpBackground, 0, 0, bmpMiniView.Width, bmpMiniView.Height)
            End If
        Else
            If ForPreviewPicOnly = False Then
                ' For a picture or gradient background, PDT.bmpBackground is stretched to the full
                ' buffer size and to the mini-view size.
                frmStill.gBuffer.DrawImage(PDT.bmpBackground, 0, 0, frmStill.bmBuffer.Width, frmStill.bmBuffer.Height)
            End If
            gMiniView.DrawImage(PDT.bmpBackground, 0, 0, bmpMiniView.Width, bmpMiniView.Height)
        End If

        ' The live draw passes frmStill's own width and height, zero mini-view sizes and False for
        ' preview-to-file.
        If ForPreviewPicOnly = False Then
            '# Draw to frmstill background'
            DrawTextOnGraphics(frmStill.gBuffer, CurrentTaskText, FontMain, FontAlternate, BrushMainText, BrushAlternateText, PDT.ShadeLevel, PDT.ShadeDirection, PDT.OutlineLevel, BrushShade, BrushOutline, PDT.DisplayRegion, PDT.LineSpacing, PDT.HorizCentering, CurrentTaskTitle, FontTitle, BrushTitleText, CurrentTaskAuthor, FontAuthor, BrushAuthorText, CurrentTaskCopyright, FontCopyright, BrushCopyrightText, 0, 0, Nothing, False, frmStill.Width, frmStill.Height)
            '## Re-apply override properties     
            'This is used to allow background changes by streaming background changes from Yamaha Sonus console
            If UseOverrideTitleAuthorBackColor = True Then
                ' The overrides are written into PDT again after the live draw, so the mini-view
                ' draw starts from the same override values even if the first draw changed any of
                ' them.
                PDT.TitleBackColor = OverrideTitleAuthorBackColor
                PDT.AuthorBackColor = OverrideTitleAuthorBackColor
            End If
            'If Overwriting Properties is used then modify original
            If UseOverrideRegion Then
                PDT.DisplayRegion = OverrideRegion
            End If
            If UseOverrideFontSizeAdjust Then
                PDT.MainFontSizeAdjust = OverrideFontSizeAdjust
                PDT.AlternateFontSizeAdjust = OverrideFontSizeAdjust
            End If
            If UseOverrideTitleAuthorFrameStyle Then
                PDT.TitleAuthorFrame = OverrideTitleAuthorFrameStyle
            End If
            If UseOverrideTATransparantBackground Then
                PDT.TransparantBackgroundTitleAuthor = OverrideTATransparantBackground
            End If
            If UseOverrideHorizCent Then
                PDT.HorizCentering = OverrideHorizCent
            End If
            If UseOverRideLineSpacing Then
                PDT.LineSpacing = OverrideLineSpacing
            End If
            If UseOverrideTitleAuthorFrameColor Then
                PDT.TitleAuthorFrameColor = OverrideTitleAuthorFrameColor

            End If
            If UseOverrideTitleAuthorBackColor Then
                PDT.TitleBackColor = OverrideTitleAuthorBackColor
                PDT.AuthorBackColor = OverrideTitleAuthorBackColor
            End If

            If UseOverrideBibleMasterFontSizeAdjust = True And PDT.OverrideBibleMasterFontSizeAdjustUsed = False Then
                PDT.OverrideBibleMasterFontSizeAdjustUsed = True
                PDT.MainFontSizeAdjust += My.Settings.BibleMasterFontSizeAdjust
                PDT.AlternateFontSizeAdjust += My.Settings.BibleMasterFontSizeAdjust
            End If
        End If

        '# Draw to mini view used in monitors screen'
        '# Always use a different method for drawing the preview picture'
        'in both cases we hide the preview text using shade and font colors '
        'so it only shows up in the color of the background on preview
        'For the preview to file, we use a black background showing a white frame and in preview to picture box a small center text area
        '## PREVIEW TO FILE ##'
        DrawTextOnGraphics(gMiniView, CurrentTaskText, FontMain, FontAlternate, BrushMainText, BrushAlternateText, PDT.ShadeLevel, PDT.ShadeDirection, PDT.OutlineLevel, BrushShade, BrushOutline, PDT.DisplayRegion, PDT.LineSpacing, PDT.HorizCentering, CurrentTaskTitle, FontTitle, BrushTitleText, CurrentTaskAuthor, FontAuthor, BrushAuthorText, CurrentTaskCopyright, FontCopyright, BrushCopyrightText, bmpMiniView.Width, bmpMiniView.Height, Nothing, Not (PreviewPicToFileFilename = ""), bmpMiniView.Width, bmpMiniView.Height)
        '## Restore the values backed up before the overrides
        If UseOverrideTitleAuthorBackColor Then
            ' Only overrides whose Use flag is set are undone, each from the backup taken at the
            ' start. The mini-view draw just before ran at bmpMiniView's size, with the
            ' preview-to-file flag True only when PreviewPicToFileFilename is not empty.
            PDT.TitleBackColor = TempTitleBackColor
            PDT.AuthorBackColor = TempAuthorBackColor
        End If
        If UseOverrideRegion Then
            PDT.DisplayRegion = TempRegion
        End If
        If UseOverrideFontSizeAdjust Then
            ' Worked example: backup 3 and override 5 give 5 during the draw, and 5 + (3 - 5) = 3
            ' afterwards. If the Bible adjust X was added during the call, the result is 3 + X, so
            ' that addition survives the restore.
            PDT.MainFontSizeAdjust += TempMainFontSizeAdjust - OverrideFontSizeAdjust
            PDT.AlternateFontSizeAdjust += TempAltFontSizeAdjust - OverrideFontSizeAdjust
        End If
        If UseOverrideTitleAuthorFrameStyle Then
            PDT.TitleAuthorFrame = TempTAFrameStyle
        End If
        If UseOverrideTATransparantBackground Then
            PDT.TransparantBackgroundTitleAuthor = TempTATransparantBackground
        End If
        If UseOverrideHorizCent Then
            PDT.HorizCentering = TempHorizCent
        End If
        If UseOverRideLineSpacing Then
            PDT.LineSpacing = TempLineSpacing
        End If
        If UseOverrideTitleAuthorFrameColor Then
            PDT.TitleAuthorFrameColor = TempTAFrameColor
        End If
        '####################'
        If ForPreviewPicOnly = True Then
            'Provide monitors screen with new preview picture for monitor
            If PreviewPicToFileFilename <> "" Then
                Try
                    ' Any old file is deleted first, and any error while deleting or saving is
                    ' ignored, so a failed preview leaves no message.
                    modPublicFunctionsAndSubs.FileDelete(PreviewPicToFileFilename)
                    bmpMiniView.Save(PlatformPath(PreviewPicToFileFilename))
                Catch ex As Exception

                End Try

            ElseIf PassedPictureBox Is Nothing = False Then
                ' A clone is handed out so that the picture box keeps its own image while later
                ' DrawText calls draw over bmpMiniView.
                PassedPictureBox.BackgroundImage = bmpMiniView.Clone
            End If
        Else
            '## NOT PICTURE PREVIEW TO FILE OR PRIMARY PICTURE BOX ##'
            ' Display the image
            frmTrans.BackgroundImage = frmStill.bmBuffer
            ' At opacity 0 the form stays invisible until its opacity is raised, but only a visible
            ' feed shows it: X without a compositing manager draws it solid whatever its opacity.
            frmTrans.Opacity = 0
            ' DoEvents lets the forms handle pending paint messages before visibility changes. Any
            ' exception from it is ignored.
            Try
                Application.DoEvents()
            Catch ex As Exception

            End Try
            frmTrans.Visible = Visible
            ' Keeps the message form above the slide form after frmTrans is shown again.
            Me.frmMessage.BringToFront()
            Try
                Application.DoEvents()
            Catch ex As Exception

            End Try
        End If

        ' Busy is cleared before the fonts and brushes are released.
        Busy = False
        '################################################################
        'clean up memory
        FontTitle.Dispose()
        ' Every font and brush made in this call is released here, so none of them outlives one
        ' DrawText.
        BrushTitleText.Dispose()
        FontAuthor.Dispose()
        BrushAuthorText.Dispose()
        FontCopyright.Dispose()
        BrushCopyrightText.Dispose()


        BrushMainText.Dispose() 'Brush only Resource
        FontMain.Dispose()
        BrushAlternateText.Dispose() 'Brush only Resource
        FontAlternate.Dispose()
        BrushOutline.Dispose() 'Brush only Resource
        BrushShade.Dispose() 'Brush only Resource
        ' Only the region backup is released. The other backups keep their values until the next
        ' DrawText overwrites them.
        TempRegion = Nothing
    End Sub

#Region "Clear To"

    ''' <summary>
    ''' Fills frmTrans and the live buffer with PassedColor, with no picture, and hands over to
    ''' TransitionIn. Cleared and ClearedColor are set even when the feed is hidden and nothing is
    ''' drawn.
    ''' </summary>
    Public Sub ClearAll(ByVal PassedColor As Color)

        Try
            ' Any exception here, including one from a VideoForm that was never assigned, is
            ' ignored so that the clear still goes ahead.
            VideoForm.SetVolume(100)
        Catch ex As Exception

        End Try

        If Me.Visible = True Then
            ' The clear is skipped only when Extra1 is "Transitioning out" (in any case) and
            ' transitions are turned off in Settings.
            If (Not (InternalCurrentTaskExtra1 = "Transitioning out")) Or Settings.EnableTransitions Then
                Busy = True
                Try
                    ' The picture is removed so that frmTrans shows only its BackColor.
                    frmTrans.BackgroundImage = Nothing
                    frmTrans.BackColor = PassedColor
                    frmTrans.Opacity = 0
                    frmTrans.Visible = Me.Visible
                    Me.frmMessage.BringToFront()
                    ' The buffer is cleared as well, so anything drawn on it next starts from this
                    ' color and not from the old slide.
                    frmStill.gBuffer.Clear(PassedColor)
                    Try
                        Application.DoEvents()
                    Catch ex As Exception

                    End Try

                    TransitionIn()
                Catch
                End Try
            End If
        End If
        Busy = False
        Cleared = True
        ClearedColor = PassedColor
    End Sub

    ''' <summary>
    ''' Takes away the text and shows only the background: the transparent key color over a video
    ''' background, otherwise PDT.bmpBackground redrawn over the whole buffer. It uses the same skip
    ''' rule for "Transitioning out" as ClearAll.
    ''' </summary>
    Friend Sub ClearToBackground()
        Busy = True

        If (Not (InternalCurrentTaskExtra1 = "Transitioning out")) Or Settings.EnableTransitions Then
            Try
                If VideoBackground = True Then
                    frmTrans.BackgroundImage = Nothing
                    ' With frmTrans and the buffer set to the transparent key color, only the
                    ' video behind them shows.
                    frmTrans.BackColor = modPublicFunctionsAndSubs.TransparantBackgroundColor 'Show the video behind          
                    frmStill.gBuffer.Clear(modPublicFunctionsAndSubs.TransparantBackgroundColor)
                    frmTrans.Opacity = 0
                    frmTrans.Visible = Me.Visible
                    Me.frmMessage.BringToFront()
                    TransitionIn()
                Else
                    ' Put back the background (when all the requests are clear)'
                    frmStill.gBuffer.DrawImage(PDT.bmpBackground, 0, 0, frmStill.bmBuffer.Width, frmStill.bmBuffer.Height)
                    Try
                        Application.DoEvents()
                    Catch ex As Exception

                    End Try

                    ' The buffer now holds only the background picture, so showing it removes any
                    ' text drawn earlier.
                    frmTrans.BackgroundImage = frmStill.bmBuffer
                    frmTrans.Opacity = 0
                    frmTrans.Visible = Me.Visible
                    Me.frmMessage.BringToFront()
                    Try
                        Application.DoEvents()
                    Catch ex As Exception

                    End Try

                    TransitionIn()
                End If
            Catch ex As Exception

            End Try

        End If

        Busy = False
        ' Cleared is reset to False here even when the clear was skipped or an exception ended it.
        Cleared = False
    End Sub

    ''' <summary>
    ''' PDT.BackColor and ShowingDVD are changed only while TransitionIn runs: BackColor becomes the
    ''' OLE value of the transparent key color and ShowingDVD becomes True. Both are put back from
    ''' local copies right after.
    ''' </summary>
    Friend Sub ClearToTransparant()
        Busy = True
        Dim TempBackColor As Integer = PDT.BackColor
        Dim TempShowingDVD As Boolean = ShowingDVD
        ShowingDVD = True
        PDT.BackColor = ColorTranslator.ToOle(modPublicFunctionsAndSubs.TransparantBackgroundColor)
        frmTrans.BackgroundImage = Nothing
        frmTrans.BackColor = modPublicFunctionsAndSubs.TransparantBackgroundColor
        frmStill.gBuffer.Clear(modPublicFunctionsAndSubs.TransparantBackgroundColor)
        frmTrans.Opacity = 0
        frmTrans.Visible = Me.Visible
        Me.frmMessage.BringToFront()
        TransitionIn()
        ' Putting the saved values back keeps the transparent color and the DVD flag from
        ' affecting later DrawText or clear calls.
        PDT.BackColor = TempBackColor
        ShowingDVD = TempShowingDVD

        Busy = False
        Cleared = False
    End Sub

#End Region

End Class
