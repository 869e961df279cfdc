' Classifies file extensions by media type, fades forms in and out by stepping their Opacity, and
' wraps the open, save and project-browser dialogs. The typed pickers such as InputVideoSingle and
' InputPictureMulti supply a title, a fallback folder and a filter string. They pass these to
' InputFileSingle or InputFileMulti, which run the filter through WithLowerCasePatterns before
' showing a common dialog. Option Compare Text makes every "=" string test in this module
' case-insensitive. That covers the extension checks, the song-title lookup and the "Open" test in
' InputFileSingle. Small helpers for fonts, free filenames, the Windows version and a fixed
' project path complete the module.
Option Compare Text
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports ZenvoNia.clsEnums

Partial Module modPublicFunctionsAndSubs

    'returns true if string is a known audio extention
    Friend Function IsAudioExtention(ByVal PassedExtension As String) As Boolean
        Dim ReturnValue As Boolean

        ' Nothing compares equal to "" in Visual Basic, so a null argument also returns False here
        ' rather than reaching Replace.
        If PassedExtension = "" Then
            ReturnValue = False

        Else
            PassedExtension = VB.LCase(PassedExtension)
            ' Every dot is removed, not only a leading one, so ".MP3" becomes "mp3" and matches.
            ' LCase is a second guard, since Option Compare Text already makes the tests below
            ' case-insensitive.
            PassedExtension = Replace(PassedExtension, ".", "")
            If PassedExtension = "wav" Or PassedExtension = "mp3" Or PassedExtension = "mid" Or
              PassedExtension = "asf" Or PassedExtension = "wma" Or PassedExtension = "aac" Or
              PassedExtension = "m4a" Or PassedExtension = "m4p" Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If
        End If
        Return ReturnValue
    End Function
    'returns true if string is a known macro extention
    Friend Function IsMacroExtention(ByVal PassedExtension As String) As Boolean
        Dim ReturnValue As Boolean

        If PassedExtension = "" Then
            ReturnValue = False

        Else
            PassedExtension = VB.LCase(PassedExtension)
            PassedExtension = Replace(PassedExtension, ".", "")
            ' Uses the same normalisation as IsAudioExtention, so "MRO", ".mro" and "mro" all
            ' return True.
            If PassedExtension = "mro" Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If
        End If
        Return ReturnValue
    End Function
    'returns true is string is a known video extension
    Friend Function isVideoExtention(ByVal PassedExtension As String) As Boolean
        Dim ReturnValue As Boolean

        If PassedExtension = "" Then
            ReturnValue = False

        Else
            PassedExtension = VB.LCase(PassedExtension)
            PassedExtension = Replace(PassedExtension, ".", "")
            ' Matching is exact after the dots are stripped, so a whole filename such as
            ' "clip.mp4" becomes "clipmp4" and returns False. Callers must pass only the
            ' extension.
            If PassedExtension = "avi" Or PassedExtension = "mpg" Or
              PassedExtension = "mpeg" Or PassedExtension = "m1v" Or PassedExtension = "mp2" Or PassedExtension = "mp4" Or PassedExtension = "mpe" Or PassedExtension = "mpv2" Or PassedExtension = "m3u" Or PassedExtension = "wmv" Or PassedExtension = "mov" Or PassedExtension = "flv" Or PassedExtension = "webm" Or PassedExtension = "m4v" Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If
        End If
        Return ReturnValue
    End Function
    'returns true if string is a known picture extention
    Friend Function IsPictureExtention(ByVal PassedExtension As String) As Boolean
        Dim ReturnValue As Boolean

        If PassedExtension = "" Then
            ReturnValue = False

        Else
            PassedExtension = VB.LCase(PassedExtension)
            PassedExtension = Replace(PassedExtension, ".", "")
            ' Only these five extensions count; for example "tif" or "jpe" return False.
            If PassedExtension = "jpg" Or PassedExtension = "jpeg" Or PassedExtension = "bmp" Or
              PassedExtension = "gif" Or PassedExtension = "png" Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If
        End If
        Return ReturnValue
    End Function

    'returns true if passed extension is OpenOffice
    Friend Function IsOOExtention(ByVal PassedExtension As String) As Boolean
        Dim ReturnValue As Boolean

        If PassedExtension = "" Then
            ReturnValue = False

        Else
            PassedExtension = VB.LCase(PassedExtension)
            PassedExtension = Replace(PassedExtension, ".", "")
            ' True only for "sxi" or "odp", with or without a dot and in any case.
            If PassedExtension = "sxi" Or PassedExtension = "odp" Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If
        End If
        Return ReturnValue
    End Function

    'returns true if passed extension is powerpoint
    Friend Function IsPowerPointExtention(ByVal PassedExtension As String) As Boolean
        Dim ReturnValue As Boolean

        If PassedExtension = "" Then
            ReturnValue = False

        Else
            PassedExtension = VB.LCase(PassedExtension)
            PassedExtension = Replace(PassedExtension, ".", "")
            ' Both the older and the newer PowerPoint extensions are accepted, e.g. ".PPSX" gives
            ' True.
            If PassedExtension = "ppt" Or PassedExtension = "pps" Or PassedExtension = "ppsx" Or PassedExtension = "pptx" Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If
        End If
        Return ReturnValue
    End Function

    Friend Sub FadeFormOut(ByVal PassedForm As Form, Optional ByVal PassedSpeed As Integer = 5,
                           Optional ByVal DontHide As Boolean = True)

        ' Only a form that is visible and not already fully transparent is faded, so a second call
        ' on a faded form does nothing.
        If PassedForm.Opacity <> 0 And PassedForm.Visible = True Then
            ' StartAt is the loop step. With -1 the loop makes 101 opacity steps from 100 down to
            ' 0, each followed by a PassedSpeed-millisecond sleep, which is about half a second at
            ' the default of 5.
            Dim StartAt As Integer = -1


            'when fading out the song screen, check NoFadeTransitions to know whether to skip ahead
            Try
                ' Any exception raised while reaching frmMain.MySongView is swallowed, which
                ' leaves the step at -1 and the normal fade.
                If PassedForm.Name = frmMain.MySongView.Name Then
                    If NoFadeTransitions Then
                        ' With a step of -100 the loop visits only 100 and 0, so the song view
                        ' becomes invisible almost at once.
                        StartAt = -100
                    End If
                End If
            Catch
            End Try


            Dim FadeIntoEnd As Integer = 100
            For FadeInto As Integer = FadeIntoEnd To 0 Step StartAt
                PassedForm.Opacity = FadeInto / 100
                ' Sleep blocks the calling thread, so the whole fade finishes before the caller
                ' continues.
                System.Threading.Thread.Sleep(PassedSpeed)
            Next
            ' Sets opacity to exactly 0 after the loop, whatever the step was.
            PassedForm.Opacity = 0
            Try
                If PassedForm.Name = frmMain.MySongView.Name Then
                    ' The song view is not hidden here. It keeps Visible True and is moved far
                    ' above the visible area.
                    frmMain.MySongView.Top = -35000
                End If
            Catch
            End Try
        End If
    End Sub
    Friend Sub FadeFormIn(ByVal PassedForm As Form, Optional ByVal PassedSpeed As Integer = 5,
                          Optional ByVal PassedOwnerForm As Form = Nothing)

        ' A form already at opacity 1 is skipped entirely, including the Visible step, so a hidden
        ' form with opacity 1 stays hidden.
        If PassedForm.Opacity <> 1 Then
            ' Opacity goes to 0 before the form is shown, so it appears transparent rather than at
            ' its previous opacity.
            PassedForm.Opacity = 0
            If PassedForm.Visible = False Then
                PassedForm.Visible = True
            End If
            ' Refresh repaints the form while it is transparent, so its content is drawn by the
            ' time it becomes visible.
            PassedForm.Refresh()
            Dim FadeIntoEnd As Integer = 0
            ' Runs for FadeIntoEnd from 0 through 100, which is 101 steps with a sleep after each,
            ' ending at opacity 1.0.
            Do
                PassedForm.Opacity = FadeIntoEnd / 100
                System.Threading.Thread.Sleep(PassedSpeed)
                FadeIntoEnd = FadeIntoEnd + 1
            Loop Until FadeIntoEnd > 100
            PassedForm.Opacity = 1
            PassedForm.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Mono matches a filter's patterns with case, so each upper-case pattern is also given in
    ''' lower case (*.JPG also as *.jpg).
    ''' </summary>
    Private Function WithLowerCasePatterns(ByVal PassedFilter As String) As String
        ' The regex needs "*." followed only by upper-case letters or digits, ending at ";", "|"
        ' or the end of the string. A lookahead checks that end, so the separator is kept.
        ' "JPEG|*.JPG;*.JPEG" becomes "JPEG|*.JPG;*.jpg;*.JPEG;*.jpeg". Lower-case patterns such
        ' as "*.avi", "*.*" and the description text are left alone.
        Return Text.RegularExpressions.Regex.Replace(PassedFilter, "\*\.[A-Z0-9]+(?=[;|]|$)", Function(m) m.Value & ";" & m.Value.ToLower)
    End Function
    'same as standard InputFileSingle but uses .Mutltiselect to allow more than one selection
    Friend Function InputFileMulti(ByVal PassedTitle As String, ByVal PassedInitialDirectory As String,
                                   ByVal PassedDefaultExtention As String, ByVal PassedFileMustExist As Boolean,
                                   ByVal PassedFilter As String) As String()

        ' The filter gains lower-case copies of its upper-case patterns before the dialog receives
        ' it.
        PassedFilter = WithLowerCasePatterns(PassedFilter)
        Dim OpenDialog As New OpenFileDialog With {
            .Multiselect = True,
            .CheckFileExists = PassedFileMustExist,
            .DefaultExt = PassedDefaultExtention,
            .Title = PassedTitle,
            .Filter = PassedFilter,
            .InitialDirectory = PassedInitialDirectory,
            .FileName = ""
        }

        ' The dialog result is not checked. On cancel FileNames holds no entries, so callers get
        ' an empty array rather than Nothing.
        OpenDialog.ShowDialog()
        InputFileMulti = OpenDialog.FileNames
        ' FileNames is read into the result before Dispose, so the returned array outlives the
        ' dialog.
        OpenDialog.Dispose()
        OpenDialog = Nothing
    End Function

    'gets a single PRJ (returns full path filename)
    Friend Function InputPRJSingle(ByVal PassedBrowsingFor As String, ByVal PassedCallingForm As Form,
                           Optional ByVal PassedInstructionsLabelText As String = "",
                                   Optional ByVal PassedInitialSelection As String = "") As String

        ' Runs the project browser in "OneFeed" mode. It uses the same Initialize, populate,
        ' position and show sequence as InputPRJMulti5, shown modally over PassedCallingForm.
        Dim PRJBrowser As New frmPRJBrowser
        PRJBrowser.Initialize("OneFeed", PassedBrowsingFor, Nothing, Nothing,
                          PassedInstructionsLabelText, False, PassedInitialSelection, Nothing)
        PRJBrowser.PopulatePRJSelects()
        PRJBrowser.PositionPictureBoxes()
        PRJBrowser.ShowDialog(PassedCallingForm)
        ' A cancelled browse returns "", so callers test for an empty string.
        If PRJBrowser.Cancelled = False Then
            InputPRJSingle = PRJBrowser.SelectedPRJFilename
        Else
            InputPRJSingle = ""
        End If
        PRJBrowser.Dispose()
        PRJBrowser = Nothing
    End Function
    Friend Function InputPRJMulti5(ByVal PassedBrowsingFor As String, ByVal PassedCallingForm As Form,
                                 Optional ByVal PassedInstructionsLabelText As String = "",
                                Optional ByVal PassedInitialSelections As List(Of String) = Nothing) As List(Of String)

        Dim PRJBrowser As New frmPRJBrowser
        ' "FiveFeeds" mode passes the list of initial selections through and leaves the
        ' single-selection argument empty.
        PRJBrowser.Initialize("FiveFeeds", PassedBrowsingFor, PassedInitialSelections, Nothing, PassedInstructionsLabelText, False, "", Nothing)
        PRJBrowser.PopulatePRJSelects()
        PRJBrowser.PositionPictureBoxes()
        PRJBrowser.ShowDialog(PassedCallingForm)
        If PRJBrowser.Cancelled = False Then
            InputPRJMulti5 = PRJBrowser.SelectedPRJs
        Else
            ' On cancel the result is Nothing, not an empty list, so callers must check for
            ' Nothing before iterating.
            InputPRJMulti5 = Nothing
        End If
        PRJBrowser.Dispose()
        PRJBrowser = Nothing
    End Function

    Friend Function InputVideoSingle(Optional ByVal PassedInitialFolder As String = "", Optional ByVal PassedInitialFilename As String = "") As String
        ' When no folder is given, the user's videos folder is used. That branch passes "" as the
        ' initial filename, so PassedInitialFilename is dropped.
        If PassedInitialFolder <> "" Then
            ' Filter entries alternate description|patterns, with ";" between patterns. The first
            ' pair is the one selected when the dialog opens.
            InputVideoSingle = InputFileSingle("Select video file", PassedInitialFolder, "", True,
                                      "All supported video formats|*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|AVI movies (*.avi)|*.avi|MPEG movies|*.mpg;*.mpeg;*.m1v;*.mp2;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v|Windows Media files (*.wmv)|*.wmv|Quick time movies (*.mov)|*.mov|Flash video (*.flv)|*.flv|Vob files (*.vob)|*.vob|WEBM files (*.webm)|*.webm|All files (*.*)|*.*", "Open", PassedInitialFilename)
        Else
            InputVideoSingle = InputFileSingle("Select video file", GetMyVideosFolder, "", True,
                                      "All supported video formats|*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|AVI movies (*.avi)|*.avi|MPEG movies|*.mpg;*.mpeg;*.m1v;*.mp2;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v|Windows Media files (*.wmv)|*.wmv|Quick time movies (*.mov)|*.mov|Flash video (*.flv)|*.flv|Vob files (*.vob)|*.vob|WEBM files (*.webm)|*.webm|All files (*.*)|*.*", "Open", "")
        End If
    End Function

    Friend Function InputAudioSingle(Optional ByVal PassedInitialFolder As String = "", Optional ByVal PassedInitialFilename As String = "") As String
        ' Follows the same fallback as InputVideoSingle: the music folder is used when no folder
        ' is given, and the initial filename is then ignored.
        If PassedInitialFolder <> "" Then
            InputAudioSingle = InputFileSingle("Select audio file", PassedInitialFolder, "", True,
                                         "All supported audio formats (*.wav, *.mp3, *.mid, *.asf, *.wma, *.aac, *.m4a, *.m4p, *.mpa)|*.mp3;*.wav;*.mid;*.asf;*.wma;*.aac;*.m4a;*.m4p;*.mpa|Wav files (*.wav)|*.wav|MP3 files (*.mp3)|*.mp3|MIDI files (*.mid, *.midi, *.rmi)|*.mid;*.midi;*.rmi|ASF files (*.asf)|*.asf|WMA files (*.wma)|*.wma|AAC files (*.aac)|*.aac|M4A files (*.m4a)|*.m4a|M4P files (*.m4p)|*.m4p|MPA files (*.mpa)|*.mpa|All files (*.*)|*.*", "Open", PassedInitialFilename)
        Else
            InputAudioSingle = InputFileSingle("Select audio file", GetMyMusicFolder, "", True,
                                     "All supported audio formats (*.wav, *.mp3, *.mid, *.asf, *.wma, *.aac, *.m4a, , *.m4p, *.mpa)|*.mp3;*.wav;*.mid;*.asf;*.wma;*.aac;*.m4a;*.m4P;*.mpa|Wav files (*.wav)|*.wav|MP3 files (*.mp3)|*.mp3|MIDI files (*.mid, *.midi, *.rmi)|*.mid;*.midi;*.rmi|ASF files (*.asf)|*.asf|WMA files (*.wma)|*.wma|AAC files (*.aac)|*.aac|M4A files (*.m4a)|*.m4a|M4P files (*.m4p)|*.m4p|MPA files (*.mpa)|*.mpa|All files (*.*)|*.*", "Open", "")
        End If
    End Function

    Friend Function InputAudioMulti(Optional ByVal PassedInitialFolder As String = "") As String()
        ' Multi-select audio picker. It takes no initial filename and returns an empty array on
        ' cancel, through InputFileMulti.
        If PassedInitialFolder <> "" Then
            InputAudioMulti = InputFileMulti("Select audio file", PassedInitialFolder, "", True,
                                         "All supported audio formats (*.wav, *.mp3, *.mid, *.asf, *.wma, *.aac, *.m4a, *.m4p, *.mpa)|*.mp3;*.wav;*.mid;*.asf;*.wma;*.aac;*.m4a;*.m4p;*.mpa|Wav files (*.wav)|*.wav|MP3 files (*.mp3)|*.mp3|MIDI files (*.mid, *.midi, *.rmi)|*.mid;*.midi;*.rmi|ASF files (*.asf)|*.asf|WMA files (*.wma)|*.wma|AAC files (*.aac)|*.aac|M4A files (*.m4a)|*.m4a|M4P files (*.m4p)|*.m4p|MPA files (*.mpa)|*.mpa|All files (*.*)|*.*")
        Else
            InputAudioMulti = InputFileMulti("Select audio file", GetMyMusicFolder, "", True,
                                         "All supported audio formats (*.wav, *.mp3, *.mid, *.asf, *.wma, *.aac, *.m4a, *.m4p, *.mpa)|*.mp3;*.wav;*.mid;*.asf;*.wma;*.aac;*.m4a;*.m4p;*.mpa|Wav files (*.wav)|*.wav|MP3 files (*.mp3)|*.mp3|MIDI files (*.mid, *.midi, *.rmi)|*.mid;*.midi;*.rmi|ASF files (*.asf)|*.asf|WMA files (*.wma)|*.wma|AAC files (*.aac)|*.aac|M4A files (*.m4a)|*.m4a|M4P files (*.m4p)|*.m4p|MPA files (*.mpa)|*.mpa|All files (*.*)|*.*")
        End If
    End Function
    Friend Function InputPictureOrVideoSingle(Optional ByVal PassedInitialFolder As String = "") As String
        ' The pictures folder is the fallback even though video files are offered as well.
        If PassedInitialFolder <> "" Then
            ' The picture patterns are upper case, so WithLowerCasePatterns adds lower-case copies
            ' such as "*.BMP;*.bmp" before display. The video patterns are already lower case and
            ' pass through unchanged.
            InputPictureOrVideoSingle = InputFileSingle("Select picture or video file", PassedInitialFolder, "", True,
                            "All supported picture and video formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG;*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG|All supported video formats|*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|AVI movies (*.avi)|*.avi|MPEG movies|*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v|Windows Media files (*.wmv)|*.wmv|Quick time movies (*.mov)|*.mov|Flash video (*.flv)|*.flv|Vob files (*.vob)|*.vob|WEBM files (*.webm)|*.webm|All files (*.*)|*.*", "Open")
        Else
            InputPictureOrVideoSingle = InputFileSingle("Select picture or video file", GetMyPicturesFolder, "", True,
                            "All supported picture and video formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG;*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG|All supported video formats|*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|AVI movies (*.avi)|*.avi|MPEG movies|*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v|Windows Media files (*.wmv)|*.wmv|Quick time movies (*.mov)|*.mov|Flash video (*.flv)|*.flv|Vob files (*.vob)|*.vob|WEBM files (*.webm)|*.webm|All files (*.*)|*.*", "Open")
        End If
    End Function
    Friend Function InputPictureOrVideoMulti(Optional ByVal PassedInitialFolder As String = "") As String()
        If PassedInitialFolder <> "" Then
            ' Multi-select form of InputPictureOrVideoSingle, with the same filter and folder
            ' fallback.
            InputPictureOrVideoMulti = InputFileMulti("Select picture or video file", PassedInitialFolder, "", True,
                        "All supported picture and video formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG;*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG|All supported video formats|*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|AVI movies (*.avi)|*.avi|MPEG movies|*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v|Windows Media files (*.wmv)|*.wmv|Quick time movies (*.mov)|*.mov|Flash video (*.flv)|*.flv|Vob files (*.vob)|*.vob|WEBM files (*.webm)|*.webm|All files (*.*)|*.*")
        Else
            InputPictureOrVideoMulti = InputFileMulti("Select picture or video file", GetMyPicturesFolder, "", True,
                        "All supported picture and video formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG;*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG|All supported video formats|*.avi;*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v;*.wmv;*.mov;*.flv;*.vob;*.webm|AVI movies (*.avi)|*.avi|MPEG movies|*.mpg;*.mpeg;*.m1v;*.mp2;*.mpa;*.mpe;*.mpv2;*.m3u;*.mp4;*.m4v|Windows Media files (*.wmv)|*.wmv|Quick time movies (*.mov)|*.mov|Flash video (*.flv)|*.flv|Vob files (*.vob)|*.vob|WEBM files (*.webm)|*.webm|All files (*.*)|*.*")
        End If
    End Function
    Friend Function InputPictureMulti(Optional ByVal PassedInitialFolder As String = "") As String()
        If PassedInitialFolder <> "" Then
            ' The filter offers picture types only and has no "All files" entry, so other file
            ' types cannot be chosen.
            InputPictureMulti = InputFileMulti("Select picture or video file", PassedInitialFolder, "", True,
                            "All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG")
        Else
            InputPictureMulti = InputFileMulti("Select picture or video file", GetMyPicturesFolder, "", True,
                            "All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG")
        End If
    End Function

    Friend Function InputPictureSingle(Optional ByVal PassedInitialFolder As String = "", Optional ByVal PassedInitialFilename As String = "") As String
        If PassedInitialFolder <> "" Then
            ' Single-select picture picker. The initial filename is honoured only when a folder is
            ' also passed.
            InputPictureSingle = InputFileSingle("Select picture or video file", PassedInitialFolder, "", True,
                            "All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG", "Open", PassedInitialFilename)
        Else
            InputPictureSingle = InputFileSingle("Select picture or video file", GetMyPicturesFolder, "", True,
                            "All supported picture formats|*.BMP;*.JPG;*.JPEG;*.GIF;*.PNG|Windows Bitmap (BMP)|*.BMP|JPEG (JPG)|*.JPG;*.JPEG|Graphics Interchange Format (GIF)|*.GIF|PNG (PNG)|*.PNG", "Open", "")
        End If

    End Function


    'just adds passed open/save via sub call
    Friend Function InputFileSingle(ByVal PassedTitle As String, ByVal PassedInitialDirectory As String,
                                    ByVal PassedDefaultExtention As String, ByVal PassedFileMustExist As Boolean,
                                    ByVal PassedFilter As String,
                                    ByVal PassedOpenOrSave As String, Optional ByVal PassedInitialFilename As String = "") As String
        PassedFilter = WithLowerCasePatterns(PassedFilter)
        ' Both dialogs are created on every call and both are disposed at the end, whichever one
        ' is shown.
        Dim OpenDialog As New OpenFileDialog
        Dim SaveDialog As New SaveFileDialog

        ' Under Option Compare Text, "open" or "OPEN" also select the open dialog. Any other
        ' value, not only "Save", gives the save dialog.
        If PassedOpenOrSave = "Open" Then
            With OpenDialog
                .Multiselect = False
                .CheckFileExists = PassedFileMustExist
                .DefaultExt = PassedDefaultExtention
                .Title = PassedTitle
                .Filter = PassedFilter
                .InitialDirectory = PassedInitialDirectory
                .FileName = PassedInitialFilename
                ' The dialog result is ignored, and the FileName property is returned as it stands
                ' when the dialog closes.
                .ShowDialog()
                InputFileSingle = .FileName
            End With
        Else
            With SaveDialog
                ' CheckFileExists also applies to the save dialog, so passing True there means the
                ' chosen file must already exist.
                .CheckFileExists = PassedFileMustExist
                .DefaultExt = PassedDefaultExtention
                .Title = PassedTitle
                .Filter = PassedFilter
                .InitialDirectory = PassedInitialDirectory
                .FileName = PassedInitialFilename
                .ShowDialog()
                InputFileSingle = .FileName
            End With
        End If
        SaveDialog.Dispose()
        OpenDialog.Dispose()
    End Function

    Friend Function MyWindowsVersionIsAtLeastVista() As Boolean
        ' Windows major version 6 and above counts. The strings "True" and "False" are converted
        ' to the Boolean result by Visual Basic.
        If Environment.OSVersion.Version.Major > 5 Then
            MyWindowsVersionIsAtLeastVista = "True"
        Else
            MyWindowsVersionIsAtLeastVista = "False"
        End If
    End Function

    Friend Function FindSongByNameInList(ByVal PassedName As String, ByVal PassedSongList As List(Of clsSong)) As clsSong
        FindSongByNameInList = Nothing
        ' Returns the first song whose Title equals PassedName, compared case-insensitively
        ' because of Option Compare Text. It returns Nothing when no title matches or the list is
        ' empty.
        For Each ASong As clsSong In PassedSongList
            If ASong.Title = PassedName Then
                FindSongByNameInList = ASong
                Exit For
            End If

        Next


    End Function

    'checks for path passed filename with only NoExt() and if it exists, then add " -1" after NoExt() and test again until we find a free name..THEN returns that name
    Friend Function NextAvailableFilename(ByVal PassedFilename As String) As String
        ' A name that does not yet exist is returned unchanged.
        If FileExists(PassedFilename) Then
            Dim StartingFilename As String = PassedFilename
            Dim Counter As Integer = 1
            ' Each candidate is rebuilt from the original name, so suffixes never stack. If the
            ' original and its " -1" form both exist, the loop builds " -1", then " -2", and
            ' returns the " -2" name. The first pass re-tests the original, which is already known
            ' to exist.
            Do While FileExists(StartingFilename)
                StartingFilename = PathOnly(PassedFilename) & NoPath(NoExt(PassedFilename)) & " -" & Counter.ToString & ExtentionOnly(PassedFilename)
                Counter += 1
            Loop
            NextAvailableFilename = StartingFilename
        Else
            NextAvailableFilename = PassedFilename
        End If
    End Function

    Friend Function FontSet(ByVal PassedFontName As String, ByVal PassedFontSize As Single, ByVal PassedFontBold As Boolean,
                           ByVal PassedFontItalic As Boolean, ByVal PassedFontUnderline As Boolean) As Font
        Dim NewFontStyle As FontStyle
        NewFontStyle = FontStyle.Regular
        ' Bold replaces Regular instead of being combined with Or, which gives the same result
        ' since Regular is zero. Italic and underline are added with Or, so bold plus underline
        ' gives Bold Or Underline.
        If PassedFontBold Then
            NewFontStyle = FontStyle.Bold
        End If
        If PassedFontItalic Then
            NewFontStyle = NewFontStyle Or FontStyle.Italic
        End If
        If PassedFontUnderline Then
            NewFontStyle = NewFontStyle Or FontStyle.Underline
        End If
        ' Creates a new Font each call, which the caller then owns.
        FontSet = New Font(PassedFontName, PassedFontSize, NewFontStyle)

    End Function

    Friend Function GetSafePRJ() As String
        GetSafePRJ = ""
        ' Returns SafePRJ.prj in the program's startup folder. If building that path throws, the
        ' result stays "".
        Try
            GetSafePRJ = Application.StartupPath & "\SafePRJ.prj"
        Catch
        End Try
    End Function

End Module
