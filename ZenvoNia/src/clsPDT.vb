' Holds one display template's fonts, colours, shading, frame, gradient, background picture and
' display region, and reads and writes them as a line-per-value text file. LoadFromPrj first
' resolves a usable file name through several fallbacks. It then reads a fixed basic block of
' lines and then an extended block, so older, shorter files still load. SaveToPRJ writes the lines
' in exactly the order LoadFromPrj reads them, so any new field must be added at the same position
' in both. The font-size functions all go through CalculateFontSize, which grows or shrinks a
' measuring font until a test sentence spans the target width.
Option Compare Text

''' <summary>
''' Because of Option Compare Text above, every string = and Select Case in this class ignores case.
''' So "true" or "TRUE" loads as True, "hor" matches a gradient prefix, and the header line check is
''' case-insensitive.
''' </summary>
Public Class clsPDT
    ''' <summary>
    ''' Scratch string that SaveToPRJ uses to format two colour values before printing them.
    ''' </summary>
    Dim Op As String
    ''' <summary>
    ''' LoadFromPrj uses this as the alternate font name by default and when the file's
    ''' alternate-font line is blank. The main font instead falls back to the literal "Tahoma".
    ''' </summary>
    Public DEFAULTFONT As String = "Tahoma"
    Public ProjectorWidth As Integer
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'These declarations are read from the PDT file 
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Friend MainFontSizeAdjust As Integer
    Friend MainFontName As String
    Friend MainFontBold As Boolean
    Friend MainFontItalic As Boolean
    Friend MainFontUnderline As Boolean 'Only true of simulated italics used
    ''' <summary>
    ''' The colour fields hold OLE colour integers. They are read back with Math.Abs and turned into
    ''' Color with ColorTranslator.FromOle when backgrounds are drawn.
    ''' </summary>
    Friend MainTextColor As Integer
    Friend BackColor As Integer
    Friend TitleForeColor As Integer
    Friend TitleBackColor As Integer
    Friend AuthorForeColor As Integer
    Friend AuthorBackColor As Integer
    Friend CopyrightForeColor As Integer
    Friend CopyrightBackColor As Integer
    ''' <summary>
    ''' A line-height multiplier. LoadFromPrj turns any value below 1 into 1.25.
    ''' </summary>
    Friend LineSpacing As Single
    Friend UseBackgroundImage As Boolean 'TRUE if image used
    ''' <summary>
    ''' LoadFromPrj sets 2 to 5 from new-style shade names and 0 otherwise. Old numeric lines are
    ''' stored as their absolute value, so the range depends on the file.
    ''' </summary>
    Friend ShadeLevel As Integer '1 is min through 5 which is MAX
    Friend ShadeColor As Integer
    ''' <summary>
    ''' Set to "LowerRight" or "LowerLeft" when a shade name is parsed. It is then overwritten by
    ''' the file's own direction line if the extended block reaches it.
    ''' </summary>
    Friend ShadeDirection As String
    Friend BackgroundFilename As String
    ''' <summary>
    ''' Background picture owned by this instance. LoadFromPrj clears it, may fill it from an image
    ''' or video preview, and may dispose and replace it with a gradient or solid-colour bitmap.
    ''' </summary>
    Friend bmpBackground As Bitmap
    ''' <summary>
    ''' LoadFromPrj sets this to the fully resolved path it actually opened, which may be a fallback
    ''' template rather than the name passed in.
    ''' </summary>
    Friend Filename As String = ""
    ''' <summary>
    ''' LoadFromPrj only leaves this True when the background file has a video extension.
    ''' </summary>
    Friend LoopVideoBackgrounds As Boolean 'true if repeating video
    Friend UseFrame As Boolean 'Frame draw on outside
    Friend FrameColor As Integer 'Frame color
    ''' <summary>
    ''' Only the first three letters are tested when drawing: "Hor", "Ver" or "Vig". "None" or blank
    ''' means no gradient.
    ''' </summary>
    Friend GradientType As String
    Friend GradientColor As Integer 'If gradient is used, the 2nd color in the gradient
    Friend TransparantBackgroundTitleAuthor As Boolean
    Friend TransparantBackgroundCopyright As Boolean
    ''' <summary>
    ''' Stored exactly as read from the file. It defaults to "None" when the extended block is
    ''' absent.
    ''' </summary>
    Friend TitleAuthorFrame As String
    Friend TitleFontSizeAdjust As Integer
    Friend AuthorFontSizeAdjust As Integer
    Friend CopyrightFontSizeAdjust As Integer
    Friend TitleFontName As String
    Friend AuthorFontName As String
    Friend CopyrightFontName As String
    Friend TitleFontBold As Boolean
    Friend AuthorFontBold As Boolean
    Friend CopyrightFontBold As Boolean
    Friend TitleFontItalic As Boolean
    Friend AuthorFontItalic As Boolean
    Friend CopyrightFontItalic As Boolean
    Friend TitleFontUnderline As Boolean
    Friend AuthorFontUnderline As Boolean
    Friend CopyrightFontUnderline As Boolean
    Friend TitleAuthorFrameColor As Integer
    ''' <summary>
    ''' An old value of "True" is turned into "Center" on load. Otherwise the line is kept as read.
    ''' </summary>
    Friend HorizCentering As String
    Friend OutlineColor As Integer
    ''' <summary>
    ''' A new-style shade name maps to 0 to 3 here. The final line of the file, when present,
    ''' replaces that value with Val of the line.
    ''' </summary>
    Friend OutlineLevel As Integer '0-4, 4=max. Based on PridaTia Version 1 value
    Friend AlternateTextColor As Integer
    Friend AlternateFontName As String
    Friend AlternateFontBold As Boolean
    Friend AlternateFontUnderline As Boolean
    Friend AlternateFontItalic As Boolean
    Friend AlternateFontSizeAdjust As Integer
    ''' <summary>
    ''' LoadFromPrj may swap in a new clsRegion from RegionFromDescription, so a reference taken to
    ''' the old object stops following this template.
    ''' </summary>
    Friend DisplayRegion As New clsRegion
    ''' <summary>
    ''' Reset to False at the start of each successful header check in LoadFromPrj. Clone copies it.
    ''' </summary>
    Friend OverrideBibleMasterFontSizeAdjustUsed As Boolean = False
    ''' <summary>
    ''' Only gives CalculateFontSize a Graphics to measure text with; nothing is drawn into it.
    ''' </summary>
    Dim MeasureBMP As New Bitmap(640, 480)
    ' Feed 0 measures and draws text on the UI thread while feeds 1-5 do on their workers; one at a
    ' time (also clsProjector.DrawTextOnGraphics).
    Friend Shared ReadOnly MeasureLock As New Object
    ''' <summary>
    ''' Filled only when a load or save fails. LoadFromPrj uses 53 with "File not found." when no
    ''' candidate file exists and -1 for a wrong header line.
    ''' </summary>
    Friend ErrorNumber As Integer
    Friend ErrorDescription As String

    ''' <summary>
    ''' Copies every field into a new template. A bmpBackground of Nothing stays Nothing in the
    ''' clone, as a new clsPDT starts with it Nothing.
    ''' </summary>
    Friend Function Clone() As clsPDT
        ' Copies field by field. A field added to the class must also be added here or the clone
        ' keeps its default.
        Dim Template As New clsPDT
        With Template
            .TransparantBackgroundTitleAuthor = Me.TransparantBackgroundTitleAuthor
            .TransparantBackgroundCopyright = Me.TransparantBackgroundCopyright
            .TitleAuthorFrame = Me.TitleAuthorFrame
            .TitleFontSizeAdjust = Me.TitleFontSizeAdjust
            .AuthorFontSizeAdjust = Me.AuthorFontSizeAdjust
            .CopyrightFontSizeAdjust = Me.CopyrightFontSizeAdjust
            .TitleFontName = Me.TitleFontName
            .AuthorFontName = Me.AuthorFontName
            .CopyrightFontName = Me.CopyrightFontName
            .TitleFontBold = Me.TitleFontBold
            .AuthorFontBold = Me.AuthorFontBold
            .CopyrightFontBold = Me.CopyrightFontBold
            .TitleFontItalic = Me.TitleFontItalic
            .AuthorFontItalic = Me.AuthorFontItalic
            .CopyrightFontItalic = Me.CopyrightFontItalic
            .TitleFontUnderline = Me.TitleFontUnderline
            .AuthorFontUnderline = Me.AuthorFontUnderline
            .CopyrightFontUnderline = Me.CopyrightFontUnderline
            .TitleAuthorFrameColor = Me.TitleAuthorFrameColor
            .HorizCentering = Me.HorizCentering
            .OutlineColor = Me.OutlineColor
            .OutlineLevel = Me.OutlineLevel
            .AlternateTextColor = Me.AlternateTextColor
            .AlternateFontName = Me.AlternateFontName
            .AlternateFontBold = Me.AlternateFontBold
            .AlternateFontUnderline = Me.AlternateFontUnderline
            .AlternateFontItalic = Me.AlternateFontItalic
            .AlternateFontSizeAdjust = Me.AlternateFontSizeAdjust
            ' This copies the region's values, so the clone gets its own clsRegion, and changing
            ' a percent through one does not change the other.
            .DisplayRegion.LoadFromString(Me.DisplayRegion.ToStringForSave)
            .OverrideBibleMasterFontSizeAdjustUsed = Me.OverrideBibleMasterFontSizeAdjustUsed
            ' The clone gets its own measuring bitmap, so measuring through the clone never
            ' touches the original's Graphics target.
            .MeasureBMP = Me.MeasureBMP.Clone
            .ErrorNumber = Me.ErrorNumber
            .ErrorDescription = Me.ErrorDescription
            .DEFAULTFONT = Me.DEFAULTFONT
            .ProjectorWidth = Me.ProjectorWidth
            .MainFontSizeAdjust = Me.MainFontSizeAdjust
            .MainFontName = Me.MainFontName
            .MainFontBold = Me.MainFontBold
            .MainFontItalic = Me.MainFontItalic
            .MainFontUnderline = Me.MainFontUnderline
            .MainTextColor = Me.MainTextColor
            .BackColor = Me.BackColor
            .TitleForeColor = Me.TitleForeColor
            .TitleBackColor = Me.TitleBackColor
            .AuthorForeColor = Me.AuthorForeColor
            .AuthorBackColor = Me.AuthorBackColor
            .CopyrightForeColor = Me.CopyrightForeColor
            .CopyrightBackColor = Me.CopyrightBackColor
            .LineSpacing = Me.LineSpacing
            .UseBackgroundImage = Me.UseBackgroundImage
            .ShadeLevel = Me.ShadeLevel
            .ShadeColor = Me.ShadeColor
            .ShadeDirection = Me.ShadeDirection
            .BackgroundFilename = Me.BackgroundFilename
            If Me.bmpBackground IsNot Nothing Then .bmpBackground = Me.bmpBackground.Clone
            .Filename = Me.Filename
            .LoopVideoBackgrounds = Me.LoopVideoBackgrounds
            .UseFrame = Me.UseFrame
            .FrameColor = Me.FrameColor
            .GradientType = Me.GradientType
            .GradientColor = Me.GradientColor
        End With
        Clone = Template
    End Function
    ''' <summary>
    ''' Passing AlternateSecondaryFontSizeAdjust above -100 replaces the song master setting in
    ''' CalculateFontSize. The template's MainFontSizeAdjust is still added on top.
    ''' </summary>
    Friend Function MainFontSize(ByVal PassedProjectorWidth As Integer, _
     Optional ByVal AlternateSecondaryFontSizeAdjust As Integer = -100) As Integer
        MainFontSize = CalculateFontSize(MainFontName, MainFontBold, MainFontSizeAdjust, PassedProjectorWidth, , AlternateSecondaryFontSizeAdjust)
        If MainFontSize < 4 Then MainFontSize = 4
    End Function
    Friend Function AlternateFontSize(ByVal PassedProjectorWidth As Integer) As Integer
        AlternateFontSize = CalculateFontSize(AlternateFontName, AlternateFontBold, AlternateFontSizeAdjust, PassedProjectorWidth)
        If AlternateFontSize < 4 Then AlternateFontSize = 4
    End Function
    Friend Function TitleFontSize(ByVal PassedProjectorWidth As Integer) As Integer
        TitleFontSize = CalculateFontSize(TitleFontName, TitleFontBold, TitleFontSizeAdjust, PassedProjectorWidth, True)
        If TitleFontSize < 4 Then TitleFontSize = 4
    End Function
    Friend Function AuthorFontSize(ByVal PassedProjectorWidth As Integer) As Integer
        AuthorFontSize = CalculateFontSize(AuthorFontName, AuthorFontBold, AuthorFontSizeAdjust, PassedProjectorWidth, True)
        If AuthorFontSize < 4 Then AuthorFontSize = 4
    End Function
    Friend Function CopyrightFontSize(ByVal PassedProjectorWidth As Integer) As Integer
        CopyrightFontSize = CalculateFontSize(CopyrightFontName, CopyrightFontBold, CopyrightFontSizeAdjust, PassedProjectorWidth, True)
        If CopyrightFontSize < 4 Then CopyrightFontSize = 4
    End Function

    'When  the AlternateAdjust is set to anything > -100, it is used instead of the customization one
    Friend Function CalculateFontSize(ByVal PassedFontName As String, _
                              ByVal PassedFontBold As Boolean, _
                              ByVal PassedAdjust As Integer, _
                              ByVal PassedProjectorWidth As Integer, _
                              Optional ByVal DoingTitleAuthorCopyright As Boolean = False, _
                              Optional ByVal AlternateAdjust As Integer = -100) As Integer
        ' Measuring starts from 48 points and steps one point at a time from there.
        Dim Size As Integer = 48
        ' The lock is shared by all instances. Concurrent feeds therefore measure one at a time
        ' even when they hold different templates.
        SyncLock MeasureLock
        Dim g As Graphics = Graphics.FromImage(MeasureBMP)
        Dim MeasureFont As Font
        Dim Measure As String
        If PassedFontBold = True Then _
         MeasureFont = New Font(PassedFontName, Size, FontStyle.Bold) _
         Else MeasureFont = New Font(PassedFontName, Size, FontStyle.Regular)
        If DoingTitleAuthorCopyright = True Then _
         Measure = "This is the max length for a song line to fit. T/A/C needs smaller result" _
         Else Measure = "This is the max length for a song line to fit"
        ' The target width is shifted first by the global song master adjustment or by
        ' AlternateAdjust, each step worth 50 pixels. Example: a width of 1024 with a master
        ' adjustment of -1 becomes 974.
        If AlternateAdjust = -100 Then _
         PassedProjectorWidth = PassedProjectorWidth + My.Settings.SongMasterFontSizeAdjust * 50 _
         Else PassedProjectorWidth = PassedProjectorWidth + (AlternateAdjust * 50)
        ' The template's own adjustment is added next. Example: 974 with a PassedAdjust of 2
        ' becomes a 1074-pixel target.
        PassedProjectorWidth = PassedProjectorWidth + PassedAdjust * 50 'Too many people cant read
        '1. See if this size fits, and if it does, then increase M one by one
        'until a size that fits, starting with the default
        If g.MeasureString(Measure, MeasureFont).Width <= PassedProjectorWidth Then
            ' it fits. Move up 
            Do Until Not g.MeasureString(Measure, MeasureFont).Width < PassedProjectorWidth 'Too many people cant read
                Size = Size + 1
                MeasureFont.Dispose()
                ' The previous font is disposed before each replacement, so only one measuring
                ' font is alive at a time.
                MeasureFont = New Font(PassedFontName, Size, If(PassedFontBold, FontStyle.Bold, FontStyle.Regular))
            Loop
        Else 'It does not work
            ' Shrinks until the sentence fits or the size drops below 5. A font too wide even at
            ' small sizes ends the loop at 4.
            Do Until g.MeasureString(Measure, MeasureFont).Width <= PassedProjectorWidth Or Size < 5
                Size = Size - 1
                MeasureFont.Dispose()
                MeasureFont = New Font(PassedFontName, Size, If(PassedFontBold, FontStyle.Bold, FontStyle.Regular))
            Loop
        End If 'This loop should be 1 too big
        ' The result is never below 4 points. The Graphics and the last font are released before
        ' the lock is left.
        CalculateFontSize = Size
        If CalculateFontSize < 4 Then CalculateFontSize = 4
        g.Dispose()
        MeasureFont.Dispose()
        End SyncLock
    End Function 'CalculateFontSize

    ''' <summary>
    ''' Returns False without setting ErrorNumber if the file cannot be opened. Print errors set
    ''' ErrorNumber and ErrorDescription before returning False.
    ''' </summary>
    Friend Function SaveToPRJ(ByVal PassedFilename As String, Optional ByVal CreateThumbnail As Boolean = True) As Boolean
        Dim FileNumber As Integer
        SaveToPRJ = True
        ' FreeFile hands out the next unused file number for the legacy FileOpen, Print and
        ' FileClose calls.
        FileNumber = FreeFile()
        Try
            FileOpen(FileNumber, PassedFilename, OpenMode.Output)
        Catch
            SaveToPRJ = False
            Exit Function
        End Try
        Try
            ' LoadFromPrj rejects any file whose first line differs from this header text.
            Print(FileNumber, "PridaTia! projector setup file" & vbCrLf)
            ' A background inside the program's startup graphics folder is moved to the current
            ' graphics folder path. Note that this rewrites the BackgroundFilename field itself,
            ' not just the saved text.
            If LCase(PathOnly(BackgroundFilename)) = LCase(Application.StartupPath & "\graphics\") Then _
             BackgroundFilename = GetGraphicsFolder(False) & NoPath(BackgroundFilename)
            ' The path is stored in symbolic form, and the field keeps that symbolic form after
            ' saving. LoadFromPrj expands it again.
            BackgroundFilename = ConvertFullDefaultGraphicsPathToSymbol(BackgroundFilename)
            Print(FileNumber, BackgroundFilename & vbCrLf)
            ' A placeholder line that LoadFromPrj reads and discards.
            Print(FileNumber, vbCrLf) 'Unused text
            Print(FileNumber, MainFontName & vbCrLf)
            Print(FileNumber, MainFontBold & vbCrLf)
            Print(FileNumber, MainFontItalic & vbCrLf)
            Print(FileNumber, MainFontUnderline & vbCrLf)
            ' Str puts a leading space before non-negative numbers. Val on load ignores it.
            Op = Str(MainTextColor)
            Print(FileNumber, Op & vbCrLf) ''"Main text color--> RGB(52,168,352)")
            Op = Str(BackColor)
            Print(FileNumber, Op & vbCrLf) ''"Back color--> RGB(52,168,352)")
            Print(FileNumber, Str(TitleForeColor) & vbCrLf) ''"Main text color--> RGB(52,168,352)")
            Print(FileNumber, Str(TitleBackColor) & vbCrLf) ''"Back color--> RGB(52,168,352)")
            Print(FileNumber, Str(AuthorForeColor) & vbCrLf) ''"Main text color--> RGB(52,168,352)")
            Print(FileNumber, Str(AuthorBackColor) & vbCrLf) ''"Back color--> RGB(52,168,352)")
            Print(FileNumber, Str(CopyrightForeColor) & vbCrLf) ''"Main text color--> RGB(52,168,352)")
            Print(FileNumber, Str(CopyrightBackColor) & vbCrLf) ''"Back color--> RGB(52,168,352)")
            ' LineSpacing is written as a number, so on load it takes the IsNumeric branch rather
            ' than the legacy word names.
            Print(FileNumber, LineSpacing.ToString & vbCrLf)
            Print(FileNumber, UseBackgroundImage & vbCrLf) ''"Use background image")
            ' Writing the level as a number makes LoadFromPrj take its old-style numeric branch.
            ' ShadeDirection and OutlineLevel are therefore saved separately at the end of the
            ' file.
            Print(FileNumber, Str(ShadeLevel) & vbCrLf) ''"Shade level (0=none; 1=min 4=max)")
            Print(FileNumber, Str(ShadeColor) & vbCrLf) ''RFU")
            Print(FileNumber, UseFrame.ToString & vbCrLf) ''"Frame border? (TRUE,FALSE)")
            Print(FileNumber, Str(FrameColor) & vbCrLf) ''"Frame color--> RGB(52,168,352) of frame color (if any)")
            Print(FileNumber, GradientType & vbCrLf) ''"Gradient type")
            Print(FileNumber, Str(GradientColor) & vbCrLf) ''"Gradient color--> first color is back and 2nd is this.")
            Print(FileNumber, TransparantBackgroundTitleAuthor.ToString & vbCrLf) ''"Transparant background around title and author")
            Print(FileNumber, TransparantBackgroundCopyright & vbCrLf) ''"Transparant background around copyright")
            Print(FileNumber, TitleAuthorFrame & vbCrLf) ''"Title and author frame choice (??)")
            Print(FileNumber, Str(TitleAuthorFrameColor) & vbCrLf) ''"Title/author frame color--> RGB(52,168,352)")
            Print(FileNumber, TitleFontSizeAdjust.ToString & vbCrLf) ''"Title font size adjustment (0 disable)")
            Print(FileNumber, AuthorFontSizeAdjust.ToString & vbCrLf) ''"Author font size adjustment (0 disable)")
            Print(FileNumber, CopyrightFontSizeAdjust.ToString & vbCrLf) ''"Copyright font size adjustment (0 disable)")
            Print(FileNumber, TitleFontName & vbCrLf) ''"Title font name")
            Print(FileNumber, TitleFontBold.ToString & vbCrLf) ''"Title font bold (TRUE,FALSE)")
            Print(FileNumber, TitleFontItalic.ToString & vbCrLf) ''"Title font italics (TRUE,FALSE)")
            Print(FileNumber, TitleFontUnderline.ToString & vbCrLf) ''"Font underline (TRUE,FALSE)")
            Print(FileNumber, AuthorFontName & vbCrLf) ''"Author font name")
            Print(FileNumber, AuthorFontBold.ToString & vbCrLf) ''"Title font bold")
            Print(FileNumber, AuthorFontItalic.ToString & vbCrLf) ''"Title font italics")
            Print(FileNumber, AuthorFontUnderline.ToString & vbCrLf) ''"Title font underline")
            Print(FileNumber, CopyrightFontName.ToString & vbCrLf) ''"Copyright font name")
            Print(FileNumber, CopyrightFontBold.ToString & vbCrLf) ''"Title font bold")
            Print(FileNumber, CopyrightFontItalic.ToString & vbCrLf) ''"Title font italics")
            Print(FileNumber, CopyrightFontUnderline.ToString & vbCrLf) ''"Title font underline")
            Print(FileNumber, HorizCentering & vbCrLf) ''"Horizontal centering (LEFT,CENTER,RIGHT)")
            Print(FileNumber, Str(OutlineColor) & vbCrLf) ''Text Outline color--> RGB(52,168,352)")
            Print(FileNumber, AlternateTextColor & vbCrLf) ''"Text color-->  RGB(52,168,352) for Caution and other alternate fonts")
            Print(FileNumber, AlternateFontName & vbCrLf) ''"Alternate font name. First is normal mode, 2nd for CAUTION. Then will be other alternations")
            Print(FileNumber, AlternateFontBold.ToString & vbCrLf)
            Print(FileNumber, AlternateFontItalic.ToString & vbCrLf)
            Print(FileNumber, AlternateFontUnderline.ToString & vbCrLf)
            ' A placeholder line that LoadFromPrj reads and discards just before the loop-video
            ' line.
            Print(FileNumber, vbCrLf) ''"RFU")
            Print(FileNumber, LoopVideoBackgrounds.ToString & vbCrLf) ''"repeat movies for looping Creed-style")
            Print(FileNumber, MainFontSizeAdjust.ToString & vbCrLf) ''"Main font size adjustment (0 disable)")
            Print(FileNumber, AlternateFontSizeAdjust.ToString & vbCrLf) ''"Alternate font size adjustment (0 disable)")
            ' The region is one line in whatever text format clsRegion.ToStringForSave produces.
            ' LoadFromPrj hands it back to LoadFromString.
            Print(FileNumber, DisplayRegion.ToStringForSave & vbCrLf) ''Display region")
            '23 default values
            Print(FileNumber, ShadeDirection & vbCrLf)
            Print(FileNumber, OutlineLevel.ToString & vbCrLf)
        Catch 'print error
            ' Jumps to the common failure exit, which records Err and closes the file that is
            ' still open.
            GoTo CloseFile
        End Try
        FileClose(FileNumber)
        ' Thumbnail failures are swallowed, so the function still returns True when only the
        ' preview picture could not be made.
        If CreateThumbnail = True Then
            Try
                FeedControllerAux.CreatePreviewPicFileForPRJ(PassedFilename, 150, 120)
            Catch
            End Try
        End If
        Exit Function
CloseFile:
        ErrorNumber = Err.Number
        ErrorDescription = Err.Description
        SaveToPRJ = False
        FileClose(FileNumber) 'close up old file if open
    End Function

    ''' <summary>
    ''' Returns False with ErrorNumber and ErrorDescription set if no file is found, the header is
    ''' wrong, or the basic block fails. Errors in the extended block are ignored, and the fields
    ''' not yet read keep their defaults.
    ''' </summary>
    Friend Function LoadFromPrj(ByVal PassedFilename As String, _
                              Optional ByVal PassedVideoDeviceIndex As Short = 0, _
                              Optional ByVal DontCreatePictureForPreview As Boolean = False, _
                              Optional ByVal DefaultRegion As String = "") As Boolean
        Dim FileNumber As Integer
        Dim InStr As String = ""
        LoadFromPrj = True
        FileNumber = FreeFile()
        ' Resolution chain: blank or "Default" uses the feed-0 template setting, then the feed-1
        ' template setting, then GetSafePRJ. Failure is reported only when all of these are
        ' missing.
        If PassedFilename = "" Or PassedFilename = "Default" Then _
         PassedFilename = My.Settings.DefaultProjectorDisplayTemplateSongsFeed0
        PassedFilename = ConvertSymbolToFullTemplateDataPath(PassedFilename)
        If PassedFilename = NoPath(PassedFilename) Then PassedFilename = GetTemplateFolder()
        If FileExists(PassedFilename) = False Then
            PassedFilename = ConvertSymbolToFullTemplateDataPath(My.Settings.DefaultProjectorDisplayTemplateSongsFeed1)
        End If
        If FileExists(PassedFilename) = False Then
            PassedFilename = GetSafePRJ()
        End If
        If FileExists(PassedFilename) = False Then
            ErrorNumber = 53
            ErrorDescription = "File not found."
            LoadFromPrj = False
            Exit Function
        End If
        Try
            ' Only the first line is checked here. A bad header closes the file and returns False
            ' with ErrorNumber -1.
            FileOpen(FileNumber, PassedFilename, OpenMode.Input, OpenAccess.Read)
            InStr = LineInput(FileNumber)
            If InStr <> "PridaTia! projector setup file" Then
                ErrorDescription = NoPath(PassedFilename) & " is not a valid PridaTia projector display template file."
                ErrorNumber = -1
                LoadFromPrj = False
                FileClose(FileNumber)
                Exit Function
            End If
        Catch
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            LoadFromPrj = False
            FileClose(FileNumber)
            Exit Function
        End Try
        Try 'load the PDT data into the called variables
            ' Filename and the background are reset only after the header passes, so a rejected
            ' file leaves these fields as they were.
            Filename = PassedFilename
            OverrideBibleMasterFontSizeAdjustUsed = False
            bmpBackground = Nothing
            BackgroundFilename = LineInput(FileNumber)
            ' "none" in any case means no background, and is turned into a blank name.
            If LCase(BackgroundFilename) = "none" Then BackgroundFilename = ""
            ' "Live" is a special value handled below. Any other non-blank name is treated as a
            ' file path.
            If BackgroundFilename <> "" And BackgroundFilename <> "Live" Then 'Group 1
                ' Expands the two path symbols that SaveToPRJ and older files use, before the
                ' general symbol conversion.
                If PathOnly(BackgroundFilename) = "NewDefaultGraphicsPath\" Then BackgroundFilename = GetGraphicsFolder(False) & NoPath(BackgroundFilename)
                If PathOnly(BackgroundFilename) = "AppPath\" Then BackgroundFilename = AppPath() & NoPath(BackgroundFilename)
                BackgroundFilename = ConvertSymbolToFullDefaultGraphicsPath(BackgroundFilename)
                ' A bare file name is looked up in the graphics folder. A full path that no longer
                ' exists is retried there by its name alone, and is blanked if still missing.
                If BackgroundFilename = NoPath(BackgroundFilename) Then _
                 BackgroundFilename = GetGraphicsFolder(False) & NoPath(BackgroundFilename)
                If FileExists(BackgroundFilename) = False Then BackgroundFilename = GetGraphicsFolder(False) & NoPath(BackgroundFilename)
                If FileExists(BackgroundFilename) = False Then
                    BackgroundFilename = ""
                Else 'Background file exists
                    ' Pictures are loaded directly. Videos are represented by a still preview
                    ' image, which is created first if it is not already on disk.
                    If isVideoExtention(ExtentionOnly(BackgroundFilename)) = False Then
                        bmpBackground = LoadImageFromFile(BackgroundFilename, False, -1, -1)
                        ' An image that fails to load is replaced by a blank 800x600 bitmap, so a
                        ' picture background is never left as Nothing.
                        If bmpBackground Is Nothing Then _
                         bmpBackground = New Bitmap(800, 600, Imaging.PixelFormat.Format32bppRgb)
                    Else 'Is a video
                        ' Errors while making or loading a video preview are swallowed, leaving
                        ' bmpBackground as Nothing.
                        Try
                            If FileExists(VideoFilenameToPicturePreviewFilename(BackgroundFilename)) = False Then
                                CreateVideoPictureFileForPreview(BackgroundFilename, PassedVideoDeviceIndex, "", 90, -1)
                            End If
                            'Load the preview
                            bmpBackground = LoadImageFromFile(VideoFilenameToPicturePreviewFilename(BackgroundFilename), False, -1, -1)
                        Catch
                        End Try
                    End If
                End If
            ElseIf BackgroundFilename = "Live" Then
                Try
                    ' And binds tighter than Or here. The preview is rebuilt when it is not
                    ' current and rebuilding is allowed, or whenever the preview file is missing,
                    ' even if rebuilding was suppressed.
                    If LiveVidPrevPicIsCurrent = False And DontCreatePictureForPreview = False _
                     Or FileIO.FileSystem.FileExists(LiveVideoPreviewPicFilename) = False Then
                        CreateVideoPictureFileForPreview("Live", PassedVideoDeviceIndex, "", 90, -1)
                        LiveVidPrevPicIsCurrent = True 'Asimilate if live wasnt current
                    End If
                    bmpBackground = LoadImageFromFile(LiveVideoPreviewPicFilename, False, -1, -1)
                Catch
                End Try
            End If
            ' Discards the placeholder line that SaveToPRJ writes as a blank.
            InStr = LineInput(FileNumber) 'unused
            InStr = LineInput(FileNumber)
            ' A blank main-font line falls back to "Tahoma".
            If InStr = "" Then InStr = "Tahoma"
            MainFontName = InStr
            InStr = LineInput(FileNumber)
            ' Any text other than "True" in any case, including a blank line, loads as False.
            If InStr = "True" Then
                MainFontBold = True
            Else
                MainFontBold = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                MainFontItalic = True
            Else
                MainFontItalic = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                MainFontUnderline = True
            Else
                MainFontUnderline = False
            End If
            InStr = LineInput(FileNumber)
            ' Val reads the leading number, so " 255" gives 255 and text gives 0. Math.Abs keeps
            ' every loaded colour non-negative.
            MainTextColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            BackColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            TitleForeColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            TitleBackColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            AuthorForeColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            AuthorBackColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            CopyrightForeColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            CopyrightBackColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            ' Numeric lines are taken as the multiplier. Older files used words, for example
            ' "Half" gives 1.5 and "True" gives 2.
            If IsNumeric(InStr) Then
                LineSpacing = CSng(InStr)
            Else
                If InStr = "True" Then LineSpacing = 2
                If InStr = "False" Then LineSpacing = 1
                If InStr = "Half" Then LineSpacing = 1.5
                If InStr = "Three quarters" Then LineSpacing = 1.75
                If InStr = "One quarter" Then LineSpacing = 1.25
            End If
            ' A value below 1, such as "0.5" or an unrecognised word on a new instance, becomes
            ' 1.25.
            If LineSpacing < 1 Then LineSpacing = 1.25
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                UseBackgroundImage = True
            Else
                UseBackgroundImage = False
            End If
            ' With a picture background, a back colour equal to the shared transparent colour is
            ' replaced by 0.
            If IsPictureExtention(ExtentionOnly(BackgroundFilename)) = True And UseBackgroundImage = True Then
                If ColorTranslator.FromOle(BackColor) = TransparantBackgroundColor Then BackColor = 0
            End If
            ' With a video background, the back colour is forced to the shared transparent colour,
            ' whatever the file says.
            If isVideoExtention(ExtentionOnly(BackgroundFilename)) = True And UseBackgroundImage = True Then
                BackColor = ColorTranslator.ToOle(TransparantBackgroundColor)
            End If
            InStr = LineInput(FileNumber)
            ' Numeric text is an old-style level. Text is a combined shade and outline name that
            ' is split by GetShadeAndOutlineFromShade.
            If IsNumeric(InStr) Then 'Old style for shade level
                ShadeLevel = Math.Abs(Val(InStr))
            Else 'New style for shade level
                Dim ReturnShade As String = "", ReturnOutline As String = ""
                GetShadeAndOutlineFromShade(InStr, ReturnShade, ReturnOutline)
                ' The level comes from the last three letters of the shade name. Example:
                ' "BothLeftMaxMin" splits into "LeftMax" and "Min", giving ShadeLevel 5,
                ' ShadeDirection "LowerLeft" and OutlineLevel 1.
                Select Case Right(ReturnShade, 3)
                    Case "Max"
                        ShadeLevel = 5
                    Case "ed2"
                        ShadeLevel = 4
                    Case "ed1"
                        ShadeLevel = 3
                    Case "Min"
                        ShadeLevel = 2
                    Case Else
                        ShadeLevel = 0
                End Select
                Select Case Left(ReturnShade, 4)
                    Case "Righ"
                        ShadeDirection = "LowerRight"
                    Case "Left"
                        ShadeDirection = "LowerLeft"
                    Case Else
                        ShadeDirection = "LowerRight"
                End Select
                Select Case ReturnOutline
                    Case "Max"
                        OutlineLevel = 3
                    Case "Med2"
                        OutlineLevel = 2
                    Case "Med1"
                        OutlineLevel = 2
                    Case "Min"
                        OutlineLevel = 1
                    Case Else
                        OutlineLevel = 0
                End Select
            End If
            InStr = LineInput(FileNumber)
            ShadeColor = Math.Abs(Val(InStr))
        Catch
            ErrorNumber = Err.Number
            ErrorDescription = Err.Description
            LoadFromPrj = False
            FileClose(FileNumber)
            Exit Function
        End Try
        'These are the newer extended parameters
        Try
            ' Every extended field gets a default before anything is read. When an older file ends
            ' partway through this block, the fields not yet reached keep these defaults.
            If isVideoExtention(ExtentionOnly(BackgroundFilename)) = True Then LoopVideoBackgrounds = True _
                Else LoopVideoBackgrounds = False
            UseFrame = False
            FrameColor = &HCFCFCF
            GradientType = "None"
            GradientColor = 0
            TransparantBackgroundTitleAuthor = True
            TransparantBackgroundCopyright = True
            TitleAuthorFrame = "None"
            TitleFontSizeAdjust = 0
            AuthorFontSizeAdjust = 0
            CopyrightFontSizeAdjust = 0
            TitleFontName = "Arial"
            AuthorFontName = "Arial"
            CopyrightFontName = "Arial"
            TitleFontBold = False
            AuthorFontBold = False
            CopyrightFontBold = False
            TitleFontItalic = False
            AuthorFontItalic = False
            CopyrightFontItalic = False
            TitleFontUnderline = False
            AuthorFontUnderline = False
            CopyrightFontUnderline = False
            TitleAuthorFrameColor = 0
            HorizCentering = "Center"
            OutlineColor = 0
            'Default alternative color for the alternative fonts
            AlternateTextColor = Math.Abs(RGB(200, 230, 255))
            AlternateFontName = DEFAULTFONT
            AlternateFontBold = True
            AlternateFontUnderline = False
            AlternateFontItalic = True
            AlternateFontSizeAdjust = 0 'Main font adjust only while loading
            MainFontSizeAdjust = 0
            ' The region defaults to the full screen named "Default" unless the caller passes a
            ' region description.
            If DefaultRegion = "" Then
                With DisplayRegion
                    .HeightPercent = 100
                    .WidthPercent = 100
                    .TopPercent = 0
                    .LeftPercent = 0
                    .RegionName = "Default"
                End With
            Else
                DisplayRegion = RegionFromDescription(DefaultRegion)
            End If
            ' This is the first extended line. A file that ends here leaves all the defaults
            ' above, and no gradient or solid-colour bitmap is built.
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                UseFrame = True
            Else
                UseFrame = False
            End If
            InStr = LineInput(FileNumber)
            FrameColor = Math.Abs(Val(InStr))
            GradientType = LineInput(FileNumber)
            InStr = LineInput(FileNumber)
            GradientColor = Math.Abs(Val(InStr))
            ' A gradient replaces any picture or video preview loaded earlier. It is drawn into a
            ' new 1024x768 bitmap between BackColor and GradientColor.
            If GradientType <> "" And GradientType <> "None" Then
                If bmpBackground IsNot Nothing Then bmpBackground.Dispose()
                bmpBackground = New Bitmap(1024, 768, Imaging.PixelFormat.Format32bppArgb)
                Dim p1, p2 As New Point
                Dim g As Graphics = Graphics.FromImage(bmpBackground)
                Select Case (Left(GradientType, 3))
                    ' Runs from BackColor at the left edge to GradientColor at the right edge.
                    Case "Hor"
                        p1 = New Point(0, 0)
                        p2 = New Point(bmpBackground.Width(), 0)
                        Dim HorBrush As New System.Drawing.Drawing2D.LinearGradientBrush(p1, p2, ColorTranslator.FromOle(BackColor), ColorTranslator.FromOle(GradientColor))
                        g.Clear(ColorTranslator.FromOle(BackColor))
                        g.FillRectangle(HorBrush, 0, 0, bmpBackground.Width, bmpBackground.Height)
                        HorBrush.Dispose()
                    ' The brush is built from p2 at the top to p1 at the bottom, so BackColor is
                    ' at the top and GradientColor is at the bottom.
                    Case "Ver"
                        p2 = New Point(0, 0)
                        p1 = New Point(0, bmpBackground.Height)
                        Dim VerBrush As New System.Drawing.Drawing2D.LinearGradientBrush(p2, p1, ColorTranslator.FromOle(BackColor), ColorTranslator.FromOle(GradientColor))
                        g.FillRectangle(VerBrush, 0, 0, bmpBackground.Width, bmpBackground.Height)
                        VerBrush.Dispose()
                    ' A path gradient over the whole rectangle. BackColor is in the centre and
                    ' fades to GradientColor at the edges.
                    Case "Vig"
                        'Radail from gradient to back color
                        Dim VigPath As New System.Drawing.Drawing2D.GraphicsPath()
                        VigPath.AddRectangle(New Rectangle(0, 0, bmpBackground.Width, bmpBackground.Height))
                        Dim VigBrush As New System.Drawing.Drawing2D.PathGradientBrush(VigPath)
                        VigBrush.CenterColor = ColorTranslator.FromOle(BackColor)
                        Dim c() As Color = New Color(0) {}
                        c(0) = ColorTranslator.FromOle(GradientColor)
                        VigBrush.SurroundColors = c
                        g.FillRectangle(VigBrush, 0, 0, bmpBackground.Width, bmpBackground.Height)
                        VigBrush.Dispose()
                        VigPath.Dispose()
                End Select
                g.Dispose()
            ElseIf UseBackgroundImage = False _
            Or BackgroundFilename = "" _
            Or BackgroundFilename = "None" Then
                'No background at all. Simple color and no background graphic
                If bmpBackground IsNot Nothing Then bmpBackground.Dispose()
                ' When there is no usable picture and no gradient, the background is a 1024x768
                ' bitmap filled with BackColor.
                bmpBackground = New Bitmap(1024, 768, Imaging.PixelFormat.Format24bppRgb)
                Dim g As Graphics = Graphics.FromImage(bmpBackground)
                g.Clear(ColorTranslator.FromOle(BackColor))
                g.Dispose()
            End If
            ' Each of these lines loads as True only if it reads "True", ignoring case.
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                TransparantBackgroundTitleAuthor = True
            Else
                TransparantBackgroundTitleAuthor = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                TransparantBackgroundCopyright = True
            Else
                TransparantBackgroundCopyright = False
            End If
            ' The frame choice is kept as raw text, and a blank line gives a blank value.
            TitleAuthorFrame = LineInput(FileNumber)
            InStr = LineInput(FileNumber)
            TitleAuthorFrameColor = Math.Abs(Val(InStr))
            InStr = LineInput(FileNumber)
            ' Clamped to -20..20 like the other size adjustments. For example, "35" becomes 20 and
            ' non-numeric text becomes 0.
            TitleFontSizeAdjust = Val(InStr)
            If TitleFontSizeAdjust > 20 Then TitleFontSizeAdjust = 20
            If TitleFontSizeAdjust < -20 Then TitleFontSizeAdjust = -20
            InStr = LineInput(FileNumber)
            AuthorFontSizeAdjust = Val(InStr)
            If AuthorFontSizeAdjust > 20 Then AuthorFontSizeAdjust = 20
            If AuthorFontSizeAdjust < -20 Then AuthorFontSizeAdjust = -20
            InStr = LineInput(FileNumber)
            CopyrightFontSizeAdjust = Val(InStr)
            If CopyrightFontSizeAdjust > 20 Then CopyrightFontSizeAdjust = 20
            If CopyrightFontSizeAdjust < -20 Then CopyrightFontSizeAdjust = -20
            TitleFontName = LineInput(FileNumber)
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                TitleFontBold = True
            Else
                TitleFontBold = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                TitleFontItalic = True
            Else
                TitleFontItalic = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                TitleFontUnderline = True
            Else
                TitleFontUnderline = False
            End If
            AuthorFontName = LineInput(FileNumber)
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                AuthorFontBold = True
            Else
                AuthorFontBold = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                AuthorFontItalic = True
            Else
                AuthorFontItalic = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                AuthorFontUnderline = True
            Else
                AuthorFontUnderline = False
            End If
            CopyrightFontName = LineInput(FileNumber)
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                CopyrightFontBold = True
            Else
                CopyrightFontBold = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                CopyrightFontItalic = True
            Else
                CopyrightFontItalic = False
            End If
            InStr = LineInput(FileNumber)
            If InStr = "True" Then
                CopyrightFontUnderline = True
            Else
                CopyrightFontUnderline = False
            End If
            HorizCentering = LineInput(FileNumber)
            If HorizCentering = "True" Then HorizCentering = "Center" 'upgrade
            InStr = LineInput(FileNumber)
            ' CInt throws on blank or non-numeric text. That ends the extended block here and
            ' leaves the remaining fields at their defaults.
            OutlineColor = CInt(InStr)
            InStr = LineInput(FileNumber)
            AlternateTextColor = Math.Abs(CInt(InStr))
            InStr = LineInput(FileNumber)
            If InStr = "" Then InStr = DEFAULTFONT
            AlternateFontName = InStr
            InStr = LineInput(FileNumber)
            ' CBool accepts "True" or "False" text and numbers, and throws on a blank line. A
            ' throw stops the rest of the extended parsing.
            AlternateFontBold = CBool(InStr)
            InStr = LineInput(FileNumber)
            AlternateFontItalic = CBool(InStr)
            InStr = LineInput(FileNumber)
            AlternateFontUnderline = CBool(InStr)
            ' Discards the placeholder line. The following line decides looping, which stays off
            ' for non-video backgrounds.
            InStr = LineInput(FileNumber)
            InStr = LineInput(FileNumber)
            If InStr = "True" And isVideoExtention(ExtentionOnly(BackgroundFilename)) = True Then LoopVideoBackgrounds = True _
                Else LoopVideoBackgrounds = False
            InStr = LineInput(FileNumber)
            MainFontSizeAdjust = Val(InStr)
            If MainFontSizeAdjust > 20 Then MainFontSizeAdjust = 20
            If MainFontSizeAdjust < -20 Then MainFontSizeAdjust = -20
            InStr = LineInput(FileNumber)
            AlternateFontSizeAdjust = Val(InStr)
            If AlternateFontSizeAdjust > 20 Then AlternateFontSizeAdjust = 20
            If AlternateFontSizeAdjust < -20 Then AlternateFontSizeAdjust = -20
            InStr = LineInput(FileNumber)
            ' A region saved as "Default" or without a name is rebuilt from the defaults or the
            ' caller's DefaultRegion, rather than from the saved percentages.
            DisplayRegion.LoadFromString(InStr)
            If DisplayRegion.RegionName = "Default" Or DisplayRegion.RegionName = "" Then
                If DefaultRegion = "" Then
                    With DisplayRegion
                        .HeightPercent = 100
                        .WidthPercent = 100
                        .TopPercent = 0
                        .LeftPercent = 0
                        .RegionName = "Default"
                    End With
                Else
                    DisplayRegion = RegionFromDescription(DefaultRegion)
                End If
            End If
            ' Replaces any direction derived from a new-style shade name. A blank line gives
            ' "LowerRight".
            ShadeDirection = LineInput(FileNumber)
            If ShadeDirection = "" Then ShadeDirection = "LowerRight"
            InStr = LineInput(FileNumber)
            ' Val of the last line becomes the outline level, and non-numeric text gives 0.
            OutlineLevel = Val(InStr)
        Catch
            'Missing new parameters should be handled in older style PRJ files
        End Try
        ' Reached after a full or partial extended block, so the function returns True in both
        ' cases.
        FileClose(FileNumber)
    End Function 'LoadFromPrj
    ''' <summary>
    ''' Splits a combined shade and outline name into its two parts. Both parts start as "None", and
    ''' input that matches no case below returns "None" for both.
    ''' </summary>
    Private Sub GetShadeAndOutlineFromShade(ByVal PassedShade As String, ByRef ReturnShade As String, ByRef ReturnOutline As String)
        Dim PassedShadeLen As Integer = Len(PassedShade)
        ReturnShade = "None"
        ReturnOutline = "None"
        ' Only the first four letters choose the case. "True" gives "LeftMed", and "Right" alone
        ' gives "RightMed".
        Select Case Left(PassedShade, 4)
            Case "True"
                ReturnShade = "LeftMed"
            Case "Righ"
                If PassedShade = "Right" Then _
                 ReturnShade = "RightMed" _
                 Else ReturnShade = PassedShade
            Case "Left"
                ReturnShade = PassedShade
            Case "Both"
                ' "BothRight" and a bare "Both" give a default shade with outline "Med2".
                If PassedShade = "BothRight" Then
                    ReturnShade = "RightMed"
                    ReturnOutline = "Med2"
                ElseIf PassedShadeLen > 4 Then
                    ReturnShade = Mid(PassedShade, 5, 4)
                    If ReturnShade = "Left" Then
                        ReturnShade = Mid(PassedShade, 5, 7)
                        ReturnOutline = Mid(PassedShade, 12, PassedShadeLen)
                    Else
                        ReturnShade = Mid(PassedShade, 5, 8)
                        ReturnOutline = Mid(PassedShade, 13, PassedShadeLen)
                    End If
                Else
                    ReturnShade = "LeftMed"
                    ReturnOutline = "Med2"
                End If
            ' "Outline" alone gives "Med2". Otherwise the text after the seventh letter is the
            ' outline, so "OutlineMax" gives "Max" with no shade.
            Case "Outl"
                If PassedShade = "Outline" Then _
                 ReturnOutline = "Med2" _
                 Else ReturnOutline = Mid(PassedShade, 8, PassedShadeLen)
        End Select
    End Sub 'GetShadeAndOutlineFromShade
End Class
