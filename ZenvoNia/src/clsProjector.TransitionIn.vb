' Animates the change from what frmStill shows to the picture in frmStill.bmBuffer, ending with
' frmStill displaying a clone of bmBuffer and frmTrans hidden. TransitionIn picks the in or out
' type and speed and turns Random and Compliment names into one concrete effect. A Static variable
' remembers a random out effect so a later in transition can mirror it. The chosen effect's frame
' loop then paints bmBuffer strips straight onto frmStill, slides picture boxes across frmTrans,
' or ramps form opacity, pacing frames with StopWatch and Thread.Sleep while Application.DoEvents
' lets the forms repaint. Option Compare Text makes every string test here case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Threading
Imports Vlc.DotNet.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.ColorTranslator

Partial Public Class clsProjector

    ''' <summary>
    ''' Runs one whole transition synchronously on the calling thread and returns only when it has
    ''' finished. When InternalCurrentTaskExtra1 holds "Transitioning out", the out settings are
    ''' used; otherwise the in settings are used. The marker is reset to an empty string near the
    ''' end, so the caller must set it again before each out transition. When the projector is not
    ''' Visible, nothing happens except Busy being set False. frmStill.bmBuffer must already hold
    ''' the target picture, because every animated branch copies or clones it.
    ''' </summary>
    Friend Sub TransitionIn()

        ' Minimum length of one animation frame in milliseconds. After each frame the loop sleeps
        ' for whatever part of this the frame's own work did not use. It grows for slow speed
        ' settings below.
        Dim CompensationTime As Integer = 20
        ' Static, so it keeps its value between calls on the same instance. It holds the concrete
        ' effect a random out transition resolved to, or an empty string when the last out
        ' transition was not random. Before any out transition it is Nothing, which compares equal
        ' to an empty string, so complements then use the configured out type.
        Static LastTransitionType As String

        ' All work, including Busy = True, is skipped while the projector is hidden; Busy is still
        ' cleared at the end.
        If Visible Then
            ' The effect name starts as the configured type and is rewritten in place by the
            ' Random and Compliment steps before the Select Case reads it.
            Dim CurrentTaskTransitionTypeTransitionType As String
            Dim TransitionStep As Integer
            Dim TransitionSpeed As Integer
            Dim WipeStep As Integer
            Dim rnd As New Random
            ' FF, FF2, FT, rnd2 and WipeStep are reused with different meanings per branch. In the
            ' blinds branches FF is the blind count, FF2 the blind index and FT the blind's top or
            ' left edge. In the iris branches FF is the ring height step and FF2 the left edge of
            ' the centre cell. rnd2 first holds random picks and later a strip offset or the
            ' centre cell's top.
            Dim rnd2 As Integer
            Dim FF As Integer
            Dim FF2 As Integer
            Dim FT As Integer
            Dim BlindSize As Integer
            ' Destination rectangle, rebuilt before each DrawImage call. Every wipe-style branch
            ' passes the same coordinates as the source rectangle, so each strip of bmBuffer lands
            ' at the spot it occupies in bmBuffer.
            Dim recTransTemp As Rectangle
            Dim OutFT As String
            ' OutOrIn, LeftOrRight and HorizOrVert hold the random picks made below and supply the
            ' suffix that Random types are completed with.
            Dim OutOrIn As String
            Dim LeftOrRight As String
            Dim HorizOrVert As String
            Dim ElapsedTime As Long

            Randomize()

            ' Set Focus
            frmMessage.BringToFront()

            ' Set only after the Visible test, while the reset at the end runs in every case, so
            ' Busy is True while a visible transition runs.
            Busy = True

            ' The marker string picks which half of InternalCurrentTaskTransition drives this
            ' call. The same test recurs further down for ScrollRandom, for remembering the out
            ' effect, and in the None and disabled-transition paths.
            If InternalCurrentTaskExtra1 = "Transitioning out" Then
                CurrentTaskTransitionTypeTransitionType = InternalCurrentTaskTransition.OutTransitionType
                TransitionSpeed = InternalCurrentTaskTransition.OutTransitionSpeed
            Else
                CurrentTaskTransitionTypeTransitionType = InternalCurrentTaskTransition.InTransitionType
                TransitionSpeed = InternalCurrentTaskTransition.InTransitionSpeed
            End If

            ' Speeds below 20 lengthen each frame. A speed of 5 adds 15, giving a 35 ms frame,
            ' while 20 or more keeps the 20 ms base.
            If TransitionSpeed < 20 Then
                'Compensate for UI lag
                CompensationTime += 20 - TransitionSpeed
            End If

            ' Turns the setting into a step count where a higher setting means fewer steps: speed
            ' 50 gives 10 steps and speed 5 gives 55. Most effects divide this count further
            ' before using it, so it sets both the number of frames and the size of each strip or
            ' move.
            TransitionSpeed = 60 - TransitionSpeed

            ' Random.Next excludes its upper bound, so this yields 1 to 4. Vertical directions are
            ' always paired with In and horizontal ones with Out. LeftOrRight carries Up and Down
            ' as well as Left and Right.
            rnd2 = rnd.Next(1, 5)
            Select Case rnd2

                Case 1

                    LeftOrRight = "Up"
                    OutOrIn = "In"

                Case 2

                    LeftOrRight = "Down"
                    OutOrIn = "In"

                Case 3

                    LeftOrRight = "Left"
                    OutOrIn = "Out"

                Case 4

                    LeftOrRight = "Right"
                    OutOrIn = "Out"

            End Select

            ' One or two: the axis used when a plain Random pick lands on Scroll.
            rnd2 = rnd.Next(1, 3)
            Select Case rnd2

                Case 1

                    HorizOrVert = "Horiz"

                Case 2

                    HorizOrVert = "Vert"

            End Select

            ' Each family Random type gets the shared random direction as its suffix, so
            ' WipeRandom with pick 3 becomes WipeLeft. Iris takes the In or Out pick instead, so
            ' IrisRandom becomes IrisIn for an Up or Down pick and IrisOut for a Left or Right
            ' pick.
            If CurrentTaskTransitionTypeTransitionType = "WipeRandom" Then CurrentTaskTransitionTypeTransitionType = "Wipe" & LeftOrRight
            If CurrentTaskTransitionTypeTransitionType = "FlyOutRandom" Then CurrentTaskTransitionTypeTransitionType = "FlyOut" & LeftOrRight
            If CurrentTaskTransitionTypeTransitionType = "FlyInRandom" Then CurrentTaskTransitionTypeTransitionType = "FlyIn" & LeftOrRight
            If CurrentTaskTransitionTypeTransitionType = "ZigZagRandom" Then CurrentTaskTransitionTypeTransitionType = "ZigZag" & LeftOrRight
            If CurrentTaskTransitionTypeTransitionType = "BlindsRandom" Then CurrentTaskTransitionTypeTransitionType = "Blinds" & LeftOrRight
            If CurrentTaskTransitionTypeTransitionType = "IrisRandom" Then CurrentTaskTransitionTypeTransitionType = "Iris" & OutOrIn

            ' ScrollRandom draws its own axis. During an out transition it always ends in In.
            ' Otherwise the suffix is the shared OutOrIn pick, so an Up or Down draw gives In and
            ' a Left or Right draw gives Out.
            If CurrentTaskTransitionTypeTransitionType = "ScrollRandom" Then

                rnd2 = rnd.Next(1, 3)
                Select Case rnd2
                    Case 1

                        If InternalCurrentTaskExtra1 = "Transitioning out" Then
                            CurrentTaskTransitionTypeTransitionType = "ScrollHorizIn"
                        Else
                            CurrentTaskTransitionTypeTransitionType = "ScrollHoriz" & OutOrIn
                        End If

                    Case 2
                        If InternalCurrentTaskExtra1 = "Transitioning out" Then
                            CurrentTaskTransitionTypeTransitionType = "ScrollVertIn"
                        Else
                            CurrentTaskTransitionTypeTransitionType = "ScrollVert" & OutOrIn
                        End If

                End Select
            End If

            ' A plain Random draws 1 to 8 across effect families. FadeIn sits on two of the eight
            ' cases, so it is chosen a quarter of the time. The fly case only produces FlyOut
            ' names, and the Scroll case combines both shared picks, for example ScrollVertIn.
            If CurrentTaskTransitionTypeTransitionType = "Random" Then

                rnd2 = rnd.Next(1, 9)
                Select Case rnd2

                    Case 1

                        CurrentTaskTransitionTypeTransitionType = "FadeIn"

                    Case 2

                        CurrentTaskTransitionTypeTransitionType = "Wipe" & LeftOrRight

                    Case 3

                        CurrentTaskTransitionTypeTransitionType = "Scroll" & HorizOrVert & OutOrIn

                    Case 4

                        CurrentTaskTransitionTypeTransitionType = "FlyOut" & LeftOrRight

                    Case 5

                        CurrentTaskTransitionTypeTransitionType = "FadeIn"

                    Case 6

                        CurrentTaskTransitionTypeTransitionType = "ZigZag" & LeftOrRight

                    Case 7

                        CurrentTaskTransitionTypeTransitionType = "Blinds" & LeftOrRight

                    Case 8

                        CurrentTaskTransitionTypeTransitionType = "Iris" & OutOrIn

                End Select

            End If

            ' Only an out transition updates the remembered effect: a configured type containing
            ' Random stores what it resolved to, and anything else clears it. In transitions leave
            ' it alone so that they can read it. InStr is told to compare as text, so case does
            ' not matter here either.
            If InternalCurrentTaskExtra1 = "Transitioning out" Then
                If InStr(InternalCurrentTaskTransition.OutTransitionType, "Random", CompareMethod.Text) > 0 Then
                    LastTransitionType = CurrentTaskTransitionTypeTransitionType

                Else
                    LastTransitionType = ""
                End If
            End If

            ' OutFT prefers the remembered random pick and otherwise falls back to the configured
            ' CurrentTaskTransition.OutTransitionType name. For example, an out transition set to
            ' WipeRandom that resolved to WipeUp leaves WipeUp here, so a following WipeCompliment
            ' in transition becomes WipeDown.
            If LastTransitionType = "" Then
                OutFT = CurrentTaskTransition.OutTransitionType
            Else
                OutFT = LastTransitionType
            End If

            ' Each family Compliment maps OutFT to the opposite direction within the same family.
            ' When OutFT belongs to another family or is still a Random name, a direction is drawn
            ' at random instead. These blocks all test the same variable in sequence, but no
            ' resolved name ends in Compliment, so at most one of them fires per call.
            If CurrentTaskTransitionTypeTransitionType = "WipeCompliment" Then

                Select Case OutFT

                    Case "WipeRight" : CurrentTaskTransitionTypeTransitionType = "WipeLeft"
                    Case "WipeLeft" : CurrentTaskTransitionTypeTransitionType = "WipeRight"
                    Case "WipeUp" : CurrentTaskTransitionTypeTransitionType = "WipeDown"
                    Case "WipeDown" : CurrentTaskTransitionTypeTransitionType = "WipeUp"

                    Case Else

                        rnd2 = rnd.Next(1, 5)
                        Select Case rnd2

                            Case 1 : CurrentTaskTransitionTypeTransitionType = "WipeLeft"
                            Case 2 : CurrentTaskTransitionTypeTransitionType = "WipeRight"
                            Case 3 : CurrentTaskTransitionTypeTransitionType = "WipeDown"
                            Case 4 : CurrentTaskTransitionTypeTransitionType = "WipeUp"

                        End Select

                End Select

            End If

            ' ScrollCompliment swaps In and Out on the same axis, so ScrollHorizIn becomes
            ' ScrollHorizOut. It has no random fallback: any other OutFT gives ScrollHorizOut.
            If CurrentTaskTransitionTypeTransitionType = "ScrollCompliment" Then

                Select Case OutFT

                    Case "ScrollHorizIn" : CurrentTaskTransitionTypeTransitionType = "ScrollHorizOut"
                    Case "ScrollVertIn" : CurrentTaskTransitionTypeTransitionType = "ScrollVertOut"
                    Case "ScrollHorizOut" : CurrentTaskTransitionTypeTransitionType = "ScrollHorizIn"
                    Case "ScrollVertOut" : CurrentTaskTransitionTypeTransitionType = "ScrollVertIn"

                    Case Else

                        CurrentTaskTransitionTypeTransitionType = "ScrollHorizOut"

                End Select

            End If

            ' FlyOutCompliment looks for a FlyIn out effect and answers with the FlyOut that moves
            ' the opposite way, so FlyInRight gives FlyOutLeft. FlyInCompliment below does the
            ' reverse for FlyOut names.
            If CurrentTaskTransitionTypeTransitionType = "FlyOutCompliment" Then

                Select Case OutFT

                    Case "FlyInRight" : CurrentTaskTransitionTypeTransitionType = "FlyOutLeft"
                    Case "FlyInLeft" : CurrentTaskTransitionTypeTransitionType = "FlyOutRight"
                    Case "FlyInUp" : CurrentTaskTransitionTypeTransitionType = "FlyOutDown"
                    Case "FlyInDown" : CurrentTaskTransitionTypeTransitionType = "FlyOutUp"

                    Case Else

                        rnd2 = rnd.Next(1, 5)
                        Select Case rnd2

                            Case 1 : CurrentTaskTransitionTypeTransitionType = "FlyOutLeft"
                            Case 2 : CurrentTaskTransitionTypeTransitionType = "FlyOutRight"
                            Case 3 : CurrentTaskTransitionTypeTransitionType = "FlyOutDown"
                            Case 4 : CurrentTaskTransitionTypeTransitionType = "FlyOutUp"

                        End Select

                End Select

            End If

            If CurrentTaskTransitionTypeTransitionType = "FlyInCompliment" Then

                Select Case OutFT

                    Case "FlyOutRight" : CurrentTaskTransitionTypeTransitionType = "FlyInLeft"
                    Case "FlyOutLeft" : CurrentTaskTransitionTypeTransitionType = "FlyInRight"
                    Case "FlyOutUp" : CurrentTaskTransitionTypeTransitionType = "FlyInDown"
                    Case "FlyOutDown" : CurrentTaskTransitionTypeTransitionType = "FlyInUp"

                    Case Else

                        rnd2 = rnd.Next(1, 5)
                        Select Case rnd2

                            Case 1 : CurrentTaskTransitionTypeTransitionType = "FlyInLeft"
                            Case 2 : CurrentTaskTransitionTypeTransitionType = "FlyInRight"
                            Case 3 : CurrentTaskTransitionTypeTransitionType = "FlyInDown"
                            Case 4 : CurrentTaskTransitionTypeTransitionType = "FlyInUp"

                        End Select

                End Select

            End If

            If CurrentTaskTransitionTypeTransitionType = "ZigZagCompliment" Then

                Select Case OutFT

                    Case "ZigZagRight" : CurrentTaskTransitionTypeTransitionType = "ZigZagLeft"
                    Case "ZigZagLeft" : CurrentTaskTransitionTypeTransitionType = "ZigZagRight"
                    Case "ZigZagUp" : CurrentTaskTransitionTypeTransitionType = "ZigZagDown"
                    Case "ZigZagDown" : CurrentTaskTransitionTypeTransitionType = "ZigZagUp"

                    Case Else

                        rnd2 = rnd.Next(1, 5)
                        Select Case rnd2

                            Case 1 : CurrentTaskTransitionTypeTransitionType = "ZigZagLeft"
                            Case 2 : CurrentTaskTransitionTypeTransitionType = "ZigZagRight"
                            Case 3 : CurrentTaskTransitionTypeTransitionType = "ZigZagDown"
                            Case 4 : CurrentTaskTransitionTypeTransitionType = "ZigZagUp"

                        End Select

                End Select

            End If

            If CurrentTaskTransitionTypeTransitionType = "BlindsCompliment" Then

                Select Case OutFT

                    Case "BlindsRight" : CurrentTaskTransitionTypeTransitionType = "BlindsLeft"
                    Case "BlindsLeft" : CurrentTaskTransitionTypeTransitionType = "BlindsRight"
                    Case "BlindsUp" : CurrentTaskTransitionTypeTransitionType = "BlindsDown"
                    Case "BlindsDown" : CurrentTaskTransitionTypeTransitionType = "BlindsUp"

                    Case Else

                        rnd2 = rnd.Next(1, 5)
                        Select Case rnd2

                            Case 1 : CurrentTaskTransitionTypeTransitionType = "BlindsLeft"
                            Case 2 : CurrentTaskTransitionTypeTransitionType = "BlindsRight"
                            Case 3 : CurrentTaskTransitionTypeTransitionType = "BlindsDown"
                            Case 4 : CurrentTaskTransitionTypeTransitionType = "BlindsUp"

                        End Select

                End Select

            End If

            ' Iris has only two shapes, so its fallback draws 1 or 2 rather than 1 to 4.
            If CurrentTaskTransitionTypeTransitionType = "IrisCompliment" Then

                Select Case OutFT

                    Case "IrisIn" : CurrentTaskTransitionTypeTransitionType = "IrisOut"
                    Case "IrisOut" : CurrentTaskTransitionTypeTransitionType = "IrisIn"

                    Case Else

                        rnd2 = rnd.Next(1, 3)
                        Select Case rnd2

                            Case 1 : CurrentTaskTransitionTypeTransitionType = "IrisIn"
                            Case 2 : CurrentTaskTransitionTypeTransitionType = "IrisOut"

                        End Select

                End Select

            End If

            ' The generic Compliment covers every directional family in one table, mapping FlyOut
            ' to FlyIn and back as the family blocks do. An OutFT it does not list, such as FadeIn
            ' or an empty name, falls back to FadeIn rather than to a random pick.
            If CurrentTaskTransitionTypeTransitionType = "Compliment" Then

                Select Case OutFT

                    Case "WipeRight" : CurrentTaskTransitionTypeTransitionType = "WipeLeft"
                    Case "WipeLeft" : CurrentTaskTransitionTypeTransitionType = "WipeRight"
                    Case "WipeUp" : CurrentTaskTransitionTypeTransitionType = "WipeDown"
                    Case "WipeDown" : CurrentTaskTransitionTypeTransitionType = "WipeUp"
                    Case "ScrollHorizIn" : CurrentTaskTransitionTypeTransitionType = "ScrollHorizOut"
                    Case "ScrollVertIn" : CurrentTaskTransitionTypeTransitionType = "ScrollVertOut"
                    Case "ScrollHorizOut" : CurrentTaskTransitionTypeTransitionType = "ScrollHorizIn"
                    Case "ScrollVertOut" : CurrentTaskTransitionTypeTransitionType = "ScrollVertIn"
                    Case "FlyOutUp" : CurrentTaskTransitionTypeTransitionType = "FlyInDown"
                    Case "FlyOutDown" : CurrentTaskTransitionTypeTransitionType = "FlyInUp"
                    Case "FlyOutLeft" : CurrentTaskTransitionTypeTransitionType = "FlyInRight"
                    Case "FlyOutRight" : CurrentTaskTransitionTypeTransitionType = "FlyInLeft"
                    Case "FlyInUp" : CurrentTaskTransitionTypeTransitionType = "FlyOutDown"
                    Case "FlyInDown" : CurrentTaskTransitionTypeTransitionType = "FlyOutUp"
                    Case "FlyInLeft" : CurrentTaskTransitionTypeTransitionType = "FlyOutRight"
                    Case "FlyInRight" : CurrentTaskTransitionTypeTransitionType = "FlyOutLeft"
                    Case "ZigZagRight" : CurrentTaskTransitionTypeTransitionType = "ZigZagLeft"
                    Case "ZigZagLeft" : CurrentTaskTransitionTypeTransitionType = "ZigZagRight"
                    Case "ZigZagUp" : CurrentTaskTransitionTypeTransitionType = "ZigZagDown"
                    Case "ZigZagDown" : CurrentTaskTransitionTypeTransitionType = "ZigZagUp"
                    Case "BlindsRight" : CurrentTaskTransitionTypeTransitionType = "BlindsLeft"
                    Case "BlindsLeft" : CurrentTaskTransitionTypeTransitionType = "BlindsRight"
                    Case "BlindsUp" : CurrentTaskTransitionTypeTransitionType = "BlindsDown"
                    Case "BlindsDown" : CurrentTaskTransitionTypeTransitionType = "BlindsUp"
                    Case "IrisOut" : CurrentTaskTransitionTypeTransitionType = "IrisIn"
                    Case "IrisIn" : CurrentTaskTransitionTypeTransitionType = "IrisOut"

                    Case Else

                        CurrentTaskTransitionTypeTransitionType = "FadeIn"

                End Select

            End If

            ' Captured before any branch replaces the still form's picture, so the image it showed
            ' can be released once the transition is done.
            Dim OldStillImage As Image = frmStill.BackgroundImage

            ' With transitions disabled, the Else branch cuts straight to the new picture for an
            ' in transition and does nothing for an out transition.
            If Settings.EnableTransitions Then

                ' A type that matches no Case below paints nothing and leaves both forms as they
                ' are. OldStillImage is then still the current picture and is not disposed.
                Select Case CurrentTaskTransitionTypeTransitionType

                    ' None cuts without animation. When transitioning out, it leaves the screen
                    ' untouched.
                    Case "None"

                        If InternalCurrentTaskExtra1 = "Transitioning out" Then
                            ' Don't Do Anything for transition out to blank
                        Else
                            ' bmBuffer is cloned rather than assigned, so frmStill owns a separate
                            ' picture. The next call captures that picture as OldStillImage and
                            ' can dispose it without destroying bmBuffer.
                            frmStill.BackColor = TransparantBackgroundColor
                            frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                            ' DoEvents after each property change lets frmStill repaint with the
                            ' new picture and opacity, so it already shows the result when
                            ' frmTrans is hidden.
                            Application.DoEvents()
                            frmStill.Opacity = 1
                            Application.DoEvents()
                            frmTrans.Hide()
                        End If

                    ' FadeOut runs the same code as FadeIn.
                    Case "FadeIn", "FadeOut"

                        ' In VB, And binds tighter than Or and neither short-circuits. This
                        ' therefore reads: fade unless NoFadeTransitions is set and either a video
                        ' file background is in use or a video clip is playing. When the fade is
                        ' skipped, the statements after the loop still swap to the new picture at
                        ' once.
                        If Not NoFadeTransitions Or
                            Not (isVideoExtention(ExtentionOnly(PDT.BackgroundFilename)) And PDT.UseBackgroundImage = True) And
                            VideoClipPlaying = False Then

                            ' Opacity Fades
                            For TransitionStep = 1 To TransitionSpeed
                                ' StartTiming and StopTiming bracket the frame's work, and the
                                ' shortfall against CompensationTime is slept off. A negative
                                ' reading skips the sleep. The same pacing closes every animation
                                ' loop below.
                                StopWatch.StartTiming()
                                ' The step runs from 1 to TransitionSpeed, so frmTrans opacity
                                ' climbs evenly and ends at exactly 1. With 10 steps it goes 0.1,
                                ' 0.2, and so on up to 1.0.
                                frmTrans.Opacity = TransitionStep / TransitionSpeed
                                ' In these cases frmStill fades out as frmTrans fades in, giving a
                                ' cross-fade; otherwise frmStill keeps full opacity throughout.
                                ' The cases are: a transparent back color with no background
                                ' picture, a transparent color while VideoForm is fully opaque,
                                ' DVD or web display, a playing clip, or the Live background on
                                ' color 0. And binds tighter than Or here too, so each And group
                                ' is one alternative.
                                If FromOle(PDT.BackColor) = TransparantBackgroundColor And (Not PDT.UseBackgroundImage Or PDT.BackgroundFilename = "") _
                                    Or FromOle(PDT.BackColor) = TransparantBackgroundColor And VideoForm.Opacity = 1 Or ShowingDVD Or ShowingWeb _
                                    Or VideoClipPlaying _
                                    Or PDT.BackColor = 0 And PDT.BackgroundFilename = "Live" And PDT.UseBackgroundImage = True Then
                                    frmStill.Opacity = 1 - (TransitionStep / TransitionSpeed)
                                End If
                                ' Lets both forms repaint at their new opacity before the frame's
                                ' time is measured.
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                    ' Fade frames pump messages again after sleeping; the other
                                    ' loops do not.
                                    Application.DoEvents()
                                End If

                            Next

                        End If

                        ' Still display current slog as background to the transition window
                        frmStill.BackColor = TransparantBackgroundColor
                        ' Runs whether or not the fade loop ran, so a skipped fade becomes a plain
                        ' cut to the new picture.
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()

                    ' Wipes halve the step count, then paint bmBuffer onto frmStill one
                    ' full-height strip at a time, starting at the right edge and moving left. For
                    ' example, speed 50 gives 10 steps, halved to 5. A 1024-pixel wide buffer
                    ' gives WipeStep 1024 / 5 = 204.8, stored as 205. Steps 5 down to 0 then paint
                    ' X = 1025, 820, 615, 410, 205 and 0: six strips that cover the whole width,
                    ' the first lying just past the edge.
                    Case "WipeLeft"

                        ' Sliding Wipes
                        TransitionSpeed = TransitionSpeed / 2

                        ' Drawing from CreateGraphics goes straight to the window and is lost on
                        ' the next repaint. That is why each branch ends by setting
                        ' frmStill.BackgroundImage. The Graphics object is disposed at the end of
                        ' this With.
                        With frmStill.CreateGraphics

                            ' Assigning a Double to an Integer rounds to nearest, ties to even.
                            ' The loop is inclusive, giving TransitionSpeed + 1 strips, one more
                            ' than the width was divided by, which absorbs the rounding of
                            ' WipeStep.
                            WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                            For TransitionStep = TransitionSpeed To 0 Step -1

                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height
                                End With

                                ' Source and destination rectangles are identical, so the picture
                                ' does not move; only the revealed area grows.
                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, 0, WipeStep,
                                           frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            ' Because this sits inside With frmStill.CreateGraphics, it releases
                            ' the Graphics object, not the form.
                            .Dispose()

                        End With

                        ' frmTrans is hidden only after the painting. The same picture then
                        ' becomes the form's BackgroundImage, so later repaints keep it.
                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Mirror of WipeLeft: strips start at X = 0 and move right. In the example
                    ' above, the last strip at 5 * 205 = 1025 lies past the right edge.
                    Case "WipeRight"
                        ' Sliding Wipes
                        TransitionSpeed = TransitionSpeed / 2

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                            For TransitionStep = 0 To TransitionSpeed

                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, 0, WipeStep,
                                           frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' The same scheme on the vertical axis: full-width strips WipeStep high, from
                    ' the bottom upward. A 768-pixel high buffer at 5 steps gives 768 / 5 = 153.6,
                    ' stored as 154, and rows at 770, 616, 462, 308, 154 and 0.
                    Case "WipeUp"

                        ' Sliding Wipes
                        TransitionSpeed = TransitionSpeed / 2

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                            For TransitionStep = TransitionSpeed To 0 Step -1

                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = 0
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width
                                    .Height = WipeStep
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0, WipeStep * TransitionStep,
                                           frmStill.bmBuffer.Width, WipeStep, GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Rows are painted from the top downward, the reverse order of WipeUp.
                    Case "WipeDown"

                        ' Sliding Wipes
                        TransitionSpeed = TransitionSpeed / 2

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                            For TransitionStep = 0 To TransitionSpeed

                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = 0
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width
                                    .Height = WipeStep
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0, WipeStep * TransitionStep,
                                           frmStill.bmBuffer.Width, WipeStep, GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Four blinds, each BlindSize high, open together: every step paints one strip
                    ' in each blind at the same offset from that blind's top. For a 768-pixel
                    ' buffer at 5 steps, BlindSize is 192 and WipeStep is 38. Offsets 0, 38 and so
                    ' on up to 190 give six strips of 38 per blind, reaching 228, past the next
                    ' blind's top.
                    Case "BlindsDown"

                        ' Sliding Wipes
                        TransitionSpeed = TransitionSpeed / 2
                        ' Break into 4 "blinds"
                        FF = 4

                        With frmStill.CreateGraphics

                            ' The chained divisions stay Double until assignment, so rounding
                            ' happens once: 768 / 4 / 5 = 38.4 gives 38.
                            WipeStep = frmStill.bmBuffer.Height / FF / TransitionSpeed
                            BlindSize = frmStill.bmBuffer.Height / FF
                            For TransitionStep = 0 To TransitionSpeed
                                ' rnd2 holds the offset inside each blind here and is shared by
                                ' all four blinds in the frame.
                                rnd2 = WipeStep * TransitionStep
                                StopWatch.StartTiming()
                                ' The inner loop paints all four blinds before DoEvents and the
                                ' sleep, so they advance as one frame.
                                For FF2 = 0 To FF - 1
                                    FT = BlindSize * FF2
                                    With recTransTemp
                                        .X = 0
                                        .Y = FT + rnd2
                                        .Width = frmStill.bmBuffer.Width
                                        .Height = WipeStep
                                    End With

                                    .DrawImage(frmStill.bmBuffer, recTransTemp, 0, FT + rnd2,
                                               frmStill.bmBuffer.Width, WipeStep, GraphicsUnit.Pixel)

                                Next
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' The same strips as BlindsDown, with offsets falling from the largest to 0,
                    ' so each blind opens from its bottom upward.
                    Case "BlindsUp"

                        ' Sliding Wipes
                        TransitionSpeed = TransitionSpeed / 2
                        ' Break into 4 "blinds"
                        FF = 4

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Height / FF / TransitionSpeed
                            BlindSize = frmStill.bmBuffer.Height / FF

                            For TransitionStep = TransitionSpeed To 0 Step -1
                                rnd2 = WipeStep * TransitionStep
                                StopWatch.StartTiming()
                                For FF2 = 0 To FF - 1
                                    FT = BlindSize * FF2
                                    With recTransTemp
                                        .X = 0
                                        .Y = FT + rnd2
                                        .Width = frmStill.bmBuffer.Width
                                        .Height = WipeStep
                                    End With

                                    .DrawImage(frmStill.bmBuffer, recTransTemp, 0, FT + rnd2,
                                               frmStill.bmBuffer.Width, WipeStep, GraphicsUnit.Pixel)

                                Next
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Horizontal blinds divide the step count by 2.8 and round with CInt: 10 steps
                    ' become 3.57, so 4. A 1024-pixel wide buffer then gives BlindSize 256 and
                    ' WipeStep 1024 / 4 / 4 = 64. Steps 4 down to 0 paint offsets 256, 192, 128,
                    ' 64 and 0 in each of the four vertical blinds, so each opens right to left.
                    Case "BlindsLeft"

                        ' Sliding Wipes
                        TransitionSpeed = CInt(TransitionSpeed / 2.8)
                        ' Break into 4 "blinds"
                        FF = 4

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Width / FF / TransitionSpeed
                            BlindSize = frmStill.bmBuffer.Width / FF

                            For TransitionStep = TransitionSpeed To 0 Step -1
                                rnd2 = WipeStep * TransitionStep
                                StopWatch.StartTiming()
                                For FF2 = 0 To FF - 1
                                    FT = BlindSize * FF2
                                    With recTransTemp
                                        .X = FT + rnd2
                                        .Y = 0
                                        .Width = WipeStep
                                        .Height = frmStill.bmBuffer.Height
                                    End With

                                    .DrawImage(frmStill.bmBuffer, recTransTemp, FT + rnd2, 0, WipeStep,
                                               frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                Next
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' The same layout as BlindsLeft with offsets growing from 0, so each blind
                    ' opens left to right.
                    Case "BlindsRight"

                        ' Sliding Wipes
                        TransitionSpeed = CInt(TransitionSpeed / 2.8)
                        ' Break into 4 "blinds"
                        FF = 4

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Width / FF / TransitionSpeed
                            BlindSize = frmStill.bmBuffer.Width / FF

                            For TransitionStep = 0 To TransitionSpeed
                                rnd2 = WipeStep * TransitionStep
                                StopWatch.StartTiming()
                                For FF2 = 0 To FF - 1
                                    FT = BlindSize * FF2
                                    With recTransTemp
                                        .X = FT + rnd2
                                        .Y = 0
                                        .Width = WipeStep
                                        .Height = frmStill.bmBuffer.Height
                                    End With

                                    .DrawImage(frmStill.bmBuffer, recTransTemp, FT + rnd2, 0, WipeStep,
                                               frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                Next
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Builds the iris grid. WipeStep and FF are the width and height of one ring
                    ' step, and FF2 and rnd2 are the left and top of a centre cell. For 1024 by
                    ' 768 at 5 steps: WipeStep = 1024 / 10 = 102.4, so 102; FF = 76.8, so 77; FF2
                    ' = (1024 - 102) / 2 = 461; and rnd2 = (768 - 77) / 2 = 345.5, which rounds to
                    ' the even 346.
                    Case "IrisIn"

                        ' Iris
                        TransitionSpeed = TransitionSpeed / 2

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Width / (TransitionSpeed * 2)
                            FF = frmStill.bmBuffer.Height / (TransitionSpeed * 2)
                            FF2 = (frmStill.bmBuffer.Width - WipeStep) / 2
                            rnd2 = (frmStill.bmBuffer.Height - FF) / 2

                            ' IrisIn paints rings from the outside in, largest t first. Each ring
                            ' is a top band and a bottom band, each FF high and WipeStep * (2t +
                            ' 1) wide, plus a left column and a right column. At t = 5 the top
                            ' band starts at X = 461 - 510 = -49 and Y = 346 - 385 = -39, partly
                            ' off the form. The loop stops at 1, so the centre cell is left for
                            ' the final BackgroundImage assignment.
                            For TransitionStep = TransitionSpeed To 1 Step -1

                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = FF2 - (TransitionStep * WipeStep)
                                    .Y = rnd2 - (TransitionStep * FF)
                                    .Width = WipeStep + (TransitionStep * 2 * WipeStep)
                                    .Height = FF
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 - (TransitionStep * WipeStep),
                                           rnd2 - (TransitionStep * FF), WipeStep + (TransitionStep * 2 * WipeStep), FF,
                                           GraphicsUnit.Pixel)

                                ' Bottom band, mirrored below the centre by the same t * FF.
                                With recTransTemp
                                    .X = FF2 - (TransitionStep * WipeStep)
                                    .Y = rnd2 + (TransitionStep * FF)
                                    .Width = WipeStep + (TransitionStep * 2 * WipeStep)
                                    .Height = FF
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 - (TransitionStep * WipeStep),
                                           rnd2 + (TransitionStep * FF), WipeStep + (TransitionStep * 2 * WipeStep), FF,
                                           GraphicsUnit.Pixel)

                                ' Left column, 2t * FF high, running down from the top band's top.
                                With recTransTemp
                                    .X = FF2 - (TransitionStep * WipeStep)
                                    .Y = rnd2 - (TransitionStep * FF)
                                    .Width = WipeStep
                                    .Height = (TransitionStep * 2 * FF)
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 - (TransitionStep * WipeStep),
                                           rnd2 - (TransitionStep * FF), WipeStep, (TransitionStep * 2 * FF),
                                           GraphicsUnit.Pixel)

                                ' Right column, starting exactly where the top band ends and FF
                                ' taller than the left column.
                                With recTransTemp
                                    .X = FF2 + WipeStep + (TransitionStep * WipeStep)
                                    .Y = rnd2 - (TransitionStep * FF)
                                    .Width = WipeStep
                                    .Height = (TransitionStep * 2 * FF) + FF
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 + WipeStep + (TransitionStep * WipeStep),
                                           rnd2 - (TransitionStep * FF), WipeStep, (TransitionStep * 2 * FF) + FF, GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            Application.DoEvents()

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' IrisOut first paints a centre block 2.5 steps wide and two steps high, then
                    ' paints rings from t = 1 outward, so the picture opens from the middle. With
                    ' the numbers above, the block is at X = CInt(461 - 51) = 410 and Y = CInt(346
                    ' - 38.5) = CInt(307.5) = 308, and it is 255 wide and 154 high.
                    Case "IrisOut"

                        ' Iris
                        TransitionSpeed = TransitionSpeed / 2

                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Width / (TransitionSpeed * 2)
                            FF = frmStill.bmBuffer.Height / (TransitionSpeed * 2)
                            FF2 = (frmStill.bmBuffer.Width - WipeStep) / 2
                            rnd2 = (frmStill.bmBuffer.Height - FF) / 2

                            With recTransTemp
                                .X = CInt(FF2 - (WipeStep / 2))
                                .Y = CInt(rnd2 - (FF / 2))
                                .Width = CInt(WipeStep * 2.5)
                                .Height = FF * 2
                            End With

                            .DrawImage(frmStill.bmBuffer, recTransTemp, CInt(FF2 - (WipeStep / 2)),
                                       CInt(rnd2 - (FF / 2)), CInt(WipeStep * 2.5), FF * 2, GraphicsUnit.Pixel)

                            ' Each step paints the same four pieces as IrisIn, now growing outward
                            ' to TransitionSpeed.
                            For TransitionStep = 1 To TransitionSpeed

                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = FF2 - (TransitionStep * WipeStep)
                                    .Y = rnd2 - (TransitionStep * FF)
                                    .Width = WipeStep + (TransitionStep * 2 * WipeStep)
                                    .Height = FF
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 - (TransitionStep * WipeStep),
                                           rnd2 - (TransitionStep * FF), WipeStep + (TransitionStep * 2 * WipeStep), FF,
                                           GraphicsUnit.Pixel)

                                With recTransTemp
                                    .X = FF2 - (TransitionStep * WipeStep)
                                    .Y = rnd2 + (TransitionStep * FF)
                                    .Width = WipeStep + (TransitionStep * 2 * WipeStep)
                                    .Height = FF
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 - (TransitionStep * WipeStep),
                                           rnd2 + (TransitionStep * FF), WipeStep + (TransitionStep * 2 * WipeStep), FF,
                                           GraphicsUnit.Pixel)

                                ' Left and right columns here are FF + 2t * FF high, one FF taller
                                ' than the left column in IrisIn.
                                With recTransTemp
                                    .X = FF2 - (TransitionStep * WipeStep)
                                    .Y = rnd2 - (TransitionStep * FF)
                                    .Width = WipeStep
                                    .Height = FF + (TransitionStep * 2 * FF)
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 - (TransitionStep * WipeStep),
                                           rnd2 - (TransitionStep * FF), WipeStep, FF + (TransitionStep * 2 * FF),
                                           GraphicsUnit.Pixel)

                                With recTransTemp
                                    .X = FF2 + WipeStep + (TransitionStep * WipeStep)
                                    .Y = rnd2 - (TransitionStep * FF)
                                    .Width = WipeStep
                                    .Height = FF + (TransitionStep * 2 * FF)
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, FF2 + WipeStep + (TransitionStep * WipeStep),
                                           rnd2 - (TransitionStep * FF), WipeStep, FF + (TransitionStep * 2 * FF), GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' ZigZag quarters the step count and wipes the top half right to left, then
                    ' the bottom half left to right. Speed 10 gives 10 / 4 = 2.5, which rounds to
                    ' the even 2, so WipeStep is half the width: 512 for 1024 pixels. The top half
                    ' takes strips at X = 1024, 512 and 0, then the bottom half at 0, 512 and
                    ' 1024.
                    Case "ZigZagLeft"

                        TransitionSpeed = TransitionSpeed / 4

                        With frmStill.CreateGraphics
                            WipeStep = frmStill.bmBuffer.Width / TransitionSpeed
                            For TransitionStep = TransitionSpeed To 0 Step -1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    ' Rectangle fields are Integer, so Height / 2 rounds on
                                    ' assignment just as CInt does in the DrawImage call, keeping
                                    ' source and destination equal.
                                    .Height = frmStill.bmBuffer.Height / 2
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, 0, WipeStep,
                                           CInt(frmStill.bmBuffer.Height / 2), GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = frmStill.bmBuffer.Height / 2
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height / 2
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, CInt(frmStill.bmBuffer.Height / 2), WipeStep,
                                           CInt(frmStill.bmBuffer.Height / 2), GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            .Dispose()
                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Top half left to right, then bottom half right to left.
                    Case "ZigZagRight"

                        TransitionSpeed = TransitionSpeed / 4

                        With frmStill.CreateGraphics
                            WipeStep = frmStill.bmBuffer.Width / TransitionSpeed
                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height / 2
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, 0, WipeStep,
                                           CInt(frmStill.bmBuffer.Height / 2), GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            For TransitionStep = TransitionSpeed To 0 Step -1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = frmStill.bmBuffer.Height / 2
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height / 2
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, CInt(frmStill.bmBuffer.Height / 2), WipeStep,
                                           CInt(frmStill.bmBuffer.Height / 2), GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            .Dispose()
                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Vertical zigzag divides the step count by 3: 10 becomes 3.33, so 3, and
                    ' WipeStep = 768 / 3 = 256. The left half fills top to bottom, then the right
                    ' half fills bottom to top.
                    Case "ZigZagDown"

                        TransitionSpeed = TransitionSpeed / 3

                        With frmStill.CreateGraphics
                            WipeStep = frmStill.bmBuffer.Height / TransitionSpeed
                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = 0
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width / 2
                                    .Height = WipeStep
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0, WipeStep * TransitionStep,
                                           CInt(frmStill.bmBuffer.Width / 2), WipeStep, GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            For TransitionStep = TransitionSpeed To 0 Step -1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = CInt(frmStill.bmBuffer.Width / 2)
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width / 2
                                    .Height = WipeStep
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, CInt(frmStill.bmBuffer.Width / 2), WipeStep * TransitionStep,
                                           CInt(frmStill.bmBuffer.Width / 2), WipeStep, GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            .Dispose()
                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Left half bottom to top, then right half top to bottom.
                    Case "ZigZagUp"

                        TransitionSpeed = TransitionSpeed / 3

                        With frmStill.CreateGraphics
                            WipeStep = frmStill.bmBuffer.Height / TransitionSpeed
                            For TransitionStep = TransitionSpeed To 0 Step -1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = 0
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width / 2
                                    .Height = WipeStep
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0, WipeStep * TransitionStep,
                                           CInt(frmStill.bmBuffer.Width / 2), WipeStep, GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = CInt(frmStill.bmBuffer.Width / 2)
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width / 2
                                    .Height = WipeStep
                                End With
                                .DrawImage(frmStill.bmBuffer, recTransTemp, CInt(frmStill.bmBuffer.Width / 2), WipeStep * TransitionStep,
                                           CInt(frmStill.bmBuffer.Width / 2), WipeStep, GraphicsUnit.Pixel)
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next
                            .Dispose()
                        End With

                        frmTrans.Hide()
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)

                    ' Scroll keeps the full step count and paints two strips per frame, one from
                    ' each edge, so they meet in the middle. The For limit TransitionSpeed / 2 + 1
                    ' is converted to the Integer counter type, so 10 steps give 6 and seven
                    ' frames. With a 1024-pixel width, WipeStep = 102. Left strips run from X = 0
                    ' to 612, and right strips from X = 1024 down to 412, the first right strip
                    ' lying just past the edge.
                    Case "ScrollHorizIn"

                        ' Scroll Horiz Sliding Wipes
                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                            For TransitionStep = 0 To (TransitionSpeed / 2) + 1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, 0, WipeStep,
                                           frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                With recTransTemp
                                    ' The right strip mirrors the left one from the right edge: X
                                    ' = width - t * WipeStep.
                                    .X = frmStill.bmBuffer.Width - (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, frmStill.bmBuffer.Width - (WipeStep * TransitionStep),
                                           0, WipeStep, frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        ' Unlike the wipes, the Scroll branches also set frmStill.Opacity to 1 and
                        ' hide frmTrans last, after the picture is in place.
                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()

                    ' The same two strips in reverse order, starting near the middle at
                    ' TransitionSpeed / 2 + 1 and ending at the edges, so the picture opens from
                    ' the centre outward.
                    Case "ScrollHorizOut"

                        ' Scroll Horiz Sliding Wipes
                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                            For TransitionStep = (TransitionSpeed / 2) + 1 To 0 Step -1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, WipeStep * TransitionStep, 0, WipeStep,
                                           frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                With recTransTemp
                                    .X = frmStill.bmBuffer.Width - (WipeStep * TransitionStep)
                                    .Y = 0
                                    .Width = WipeStep
                                    .Height = frmStill.bmBuffer.Height
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, frmStill.bmBuffer.Width - (WipeStep * TransitionStep),
                                           0, WipeStep, frmStill.bmBuffer.Height, GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()

                    ' Vertical version: rows from the top and bottom meet in the middle.
                    Case "ScrollVertIn"

                        ' Scroll Vert Sliding Wipes
                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                            For TransitionStep = 0 To (TransitionSpeed / 2) + 1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = 0
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width
                                    .Height = WipeStep
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0, WipeStep * TransitionStep,
                                           frmStill.bmBuffer.Width, WipeStep, GraphicsUnit.Pixel)

                                With recTransTemp
                                    .X = 0
                                    .Y = frmStill.bmBuffer.Height - (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width
                                    .Height = WipeStep
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0,
                                           frmStill.bmBuffer.Height - (WipeStep * TransitionStep), frmStill.bmBuffer.Width, WipeStep,
                                           GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()

                    ' Rows run from the middle toward the top and bottom.
                    Case "ScrollVertOut"

                        ' Scroll Vert Sliding Wipes
                        With frmStill.CreateGraphics

                            WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                            For TransitionStep = (TransitionSpeed / 2) + 1 To 0 Step -1
                                StopWatch.StartTiming()
                                With recTransTemp
                                    .X = 0
                                    .Y = (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width
                                    .Height = WipeStep
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0, WipeStep * TransitionStep,
                                           frmStill.bmBuffer.Width, WipeStep, GraphicsUnit.Pixel)

                                With recTransTemp
                                    .X = 0
                                    .Y = frmStill.bmBuffer.Height - (WipeStep * TransitionStep)
                                    .Width = frmStill.bmBuffer.Width
                                    .Height = WipeStep
                                End With

                                .DrawImage(frmStill.bmBuffer, recTransTemp, 0,
                                           frmStill.bmBuffer.Height - (WipeStep * TransitionStep), frmStill.bmBuffer.Width, WipeStep,
                                           GraphicsUnit.Pixel)

                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If

                            Next

                            .Dispose()

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()

                    ' Fly-out moves the old picture away instead of painting the new one.
                    ' pbxTransition1 on frmTrans takes frmStill's current BackgroundImage, and
                    ' frmStill then loses it, so only the moving box shows it. frmTrans's back
                    ' color becomes TransitionOutToColor unless TransitionOutTo is Background, in
                    ' which case it takes the transparent color.
                    Case "FlyOutUp"

                        ' Fly Out Up  (pic1 moves out of view to top)
                        TransitionSpeed = TransitionSpeed / 2
                        ' Steps are halved, and the loop makes TransitionSpeed + 1 moves of
                        ' WipeStep each. A 768-pixel high buffer at 5 steps moves 154 pixels six
                        ' times, 924 in all, enough to clear the form.
                        WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                        With frmTrans.pbxTransition1
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width
                            ' The box is made 5 pixels shorter than frmTrans here. FlyOutLeft
                            ' makes it 10 pixels narrower, and the other fly-outs use the full
                            ' size.
                            .Height = frmTrans.Height - 5
                            .BackColor = TransparantBackgroundColor
                            .Image = frmStill.BackgroundImage
                            If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                frmTrans.BackColor = FromOle(CurrentTaskTransition.TransitionOutToColor)
                            Else
                                frmTrans.BackColor = TransparantBackgroundColor
                            End If
                            Application.DoEvents()
                            .Visible = True
                            Application.DoEvents()
                            frmTrans.Opacity = 1
                            ' Cleared after frmTrans is fully opaque, so the old picture stays on
                            ' screen in the box while frmStill loses it. The object is not
                            ' disposed here; it is the same one pbxTransition1 now holds.
                            frmStill.BackgroundImage = Nothing
                            Application.DoEvents()

                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                ' .Top is read and written through the With, so each frame moves
                                ' the box one WipeStep further up.
                                .Top = .Top - WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                            ' The box is hidden once it is off screen, before frmStill receives
                            ' the new picture.
                            .Visible = False

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()
                        ' Frees the box images, which for fly-outs includes the old still picture.
                        ' The empty Catch swallows failures such as a box with no image, and an
                        ' exception from the first call skips the second.
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try

                    ' The same as FlyOutUp, with the box kept at full size and moving down.
                    Case "FlyOutDown"

                        ' Fly Out  (pic1 moves out of view to bottom)
                        TransitionSpeed = TransitionSpeed / 2
                        WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                        With frmTrans.pbxTransition1
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            .BackColor = TransparantBackgroundColor
                            .Image = frmStill.BackgroundImage
                            If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                frmTrans.BackColor = FromOle(CurrentTaskTransition.TransitionOutToColor)
                            Else
                                frmTrans.BackColor = TransparantBackgroundColor
                            End If
                            Application.DoEvents()
                            .Visible = True
                            Application.DoEvents()
                            frmTrans.Opacity = 1
                            frmStill.BackgroundImage = Nothing
                            Application.DoEvents()

                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                .Top = .Top + WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                            .Visible = False

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try

                    ' Moves the box left each frame, with WipeStep now taken from the width.
                    Case "FlyOutLeft"

                        ' Fly Out Left  (pic1 moves out of view to left)
                        TransitionSpeed = TransitionSpeed / 2
                        WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                        With frmTrans.pbxTransition1
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width - 10
                            .Height = frmTrans.Height
                            .BackColor = TransparantBackgroundColor
                            .Image = frmStill.BackgroundImage
                            If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                frmTrans.BackColor = FromOle(CurrentTaskTransition.TransitionOutToColor)
                            Else
                                frmTrans.BackColor = TransparantBackgroundColor
                            End If
                            Application.DoEvents()
                            .Visible = True
                            Application.DoEvents()
                            frmTrans.Opacity = 1
                            frmStill.BackgroundImage = Nothing
                            Application.DoEvents()

                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                .Left = .Left - WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                            .Visible = False

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try

                    ' Moves the box right each frame, by a width-based WipeStep.
                    Case "FlyOutRight"

                        ' Fly Out  (pic1 moves out of view to right)
                        TransitionSpeed = TransitionSpeed / 2
                        WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                        With frmTrans.pbxTransition1
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            .BackColor = TransparantBackgroundColor
                            .Image = frmStill.BackgroundImage
                            If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                frmTrans.BackColor = FromOle(CurrentTaskTransition.TransitionOutToColor)
                            Else
                                frmTrans.BackColor = TransparantBackgroundColor
                            End If
                            Application.DoEvents()
                            .Visible = True
                            Application.DoEvents()
                            frmTrans.Opacity = 1
                            frmStill.BackgroundImage = Nothing

                            For TransitionStep = 0 To TransitionSpeed
                                StopWatch.StartTiming()
                                .Left = .Left + WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                            .Visible = False

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        Application.DoEvents()
                        frmTrans.Hide()
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try

                    ' Fly-in slides the new picture onto frmTrans. pbxTransition1 gets a clone of
                    ' bmBuffer and starts one form height above the visible area. pbxTransition2,
                    ' at the normal position, holds the old still picture; only when Cleared is it
                    ' shown, and it moves along with the new one. When not Cleared, frmTrans's
                    ' BackgroundImage, a clone of the old picture, stays still behind the incoming
                    ' box.
                    Case "FlyInDown"

                        ' Fly In  (pic2 moves into view from top of page)
                        TransitionSpeed = TransitionSpeed / 2
                        WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                        With frmTrans.pbxTransition2
                            .Visible = False
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            ' Clears the hidden box's surface with ClearedColor when Cleared,
                            ' otherwise with the out color or the transparent color, then hands
                            ' the box the old still picture.
                            With .CreateGraphics
                                If Cleared Then
                                    .Clear(ClearedColor)
                                Else
                                    If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                        .Clear(FromOle(CurrentTaskTransition.TransitionOutToColor))
                                    Else
                                        .Clear(TransparantBackgroundColor)
                                    End If
                                End If
                                Try
                                    frmTrans.pbxTransition2.Image = frmStill.BackgroundImage
                                Catch
                                End Try
                                .Dispose()
                            End With
                        End With

                        With frmTrans.pbxTransition1
                            .Top = -frmTrans.Height
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            ' The incoming box gets its own clone of bmBuffer, disposed after the
                            ' animation, so bmBuffer itself is untouched.
                            .Image = DirectCast(frmStill.bmBuffer.Clone(), Image)
                            ' A copy that a picture left on frmTrans is freed; bmBuffer itself, from DrawText, is not.
                            If frmTrans.BackgroundImage IsNot Nothing AndAlso frmTrans.BackgroundImage IsNot frmStill.bmBuffer Then frmTrans.BackgroundImage.Dispose()
                            frmTrans.BackgroundImage = Nothing
                            Try
                                ' Clone throws when frmStill has no picture; the empty Catch then
                                ' leaves frmTrans with no BackgroundImage.
                                frmTrans.BackgroundImage = DirectCast(frmStill.BackgroundImage.Clone(), Image)
                            Catch
                            End Try
                            Application.DoEvents()
                            .Visible = True
                            If Cleared Then
                                frmTrans.pbxTransition2.Visible = True
                            End If
                            frmTrans.Opacity = 1
                            ' When Cleared, frmStill's surface is wiped to the transparent color
                            ' once frmTrans is opaque.
                            If Cleared Then
                                Application.DoEvents()
                                With frmStill.CreateGraphics
                                    .Clear(TransparantBackgroundColor)
                                    .Dispose()
                                End With
                                Application.DoEvents()
                            End If

                            frmStill.Opacity = 1
                            ' The loop makes TransitionSpeed - 1 moves, not TransitionSpeed. With
                            ' 5 steps and WipeStep 154, the box travels 616 of 768 pixels and
                            ' stops at Top = -152. The remaining distance is covered by the cut
                            ' that follows, when frmStill takes bmBuffer and frmTrans is hidden.
                            For TransitionStep = 0 To TransitionSpeed - 2
                                StopWatch.StartTiming()
                                .Top = .Top + WipeStep
                                ' pbxTransition2 moves by the same amount, so the old picture
                                ' leaves as the new one arrives.
                                frmTrans.pbxTransition2.Top = frmTrans.pbxTransition2.Top + WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        frmTrans.Hide()
                        frmTrans.pbxTransition1.Visible = False
                        frmTrans.pbxTransition2.Visible = False
                        ' The box images are the bmBuffer clone and the old still picture; both
                        ' are released here, with failures swallowed.
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try
                        ' frmTrans's background clone is detached before it is disposed, so the
                        ' form never points at a freed image.
                        Dim OldTransImage As Image = frmTrans.BackgroundImage
                        frmTrans.BackgroundImage = Nothing
                        If OldTransImage IsNot Nothing Then OldTransImage.Dispose()
                        Application.DoEvents()

                    ' Mirror of FlyInDown: the new picture starts one form height below, and both
                    ' boxes move up.
                    Case "FlyInUp"

                        ' Fly In  (pic2 moves into view from bottom of page)
                        TransitionSpeed = TransitionSpeed / 2
                        WipeStep = frmStill.bmBuffer.Height / TransitionSpeed

                        With frmTrans.pbxTransition2
                            .Visible = False
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            With .CreateGraphics
                                If Cleared Then
                                    .Clear(ClearedColor)
                                Else
                                    If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                        .Clear(FromOle(CurrentTaskTransition.TransitionOutToColor))
                                    Else
                                        .Clear(TransparantBackgroundColor)
                                    End If
                                End If
                                Try
                                    frmTrans.pbxTransition2.Image = frmStill.BackgroundImage
                                Catch
                                End Try
                                .Dispose()
                            End With
                        End With

                        With frmTrans.pbxTransition1
                            .Top = frmTrans.Height
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            .Image = DirectCast(frmStill.bmBuffer.Clone(), Image)
                            If frmTrans.BackgroundImage IsNot Nothing AndAlso frmTrans.BackgroundImage IsNot frmStill.bmBuffer Then frmTrans.BackgroundImage.Dispose()
                            frmTrans.BackgroundImage = Nothing
                            Try
                                frmTrans.BackgroundImage = DirectCast(frmStill.BackgroundImage.Clone(), Image)
                            Catch
                            End Try
                            Application.DoEvents()
                            .Visible = True
                            If Cleared Then
                                frmTrans.pbxTransition2.Visible = True
                            End If
                            frmTrans.Opacity = 1
                            If Cleared Then
                                Application.DoEvents()
                                With frmStill.CreateGraphics
                                    .Clear(TransparantBackgroundColor)
                                    .Dispose()
                                End With
                                Application.DoEvents()
                            End If

                            frmStill.Opacity = 1
                            For TransitionStep = 0 To TransitionSpeed - 2
                                StopWatch.StartTiming()
                                .Top = .Top - WipeStep
                                frmTrans.pbxTransition2.Top = frmTrans.pbxTransition2.Top - WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        frmTrans.Hide()
                        frmTrans.pbxTransition1.Visible = False
                        frmTrans.pbxTransition2.Visible = False
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try
                        Dim OldTransImage As Image = frmTrans.BackgroundImage
                        frmTrans.BackgroundImage = Nothing
                        If OldTransImage IsNot Nothing Then OldTransImage.Dispose()
                        Application.DoEvents()

                    ' The new picture enters from the left: pbxTransition1 starts at Left =
                    ' -frmTrans.Width, and both boxes move right.
                    Case "FlyInRight"

                        ' Fly In  (pic2 moves into view from left of page)
                        TransitionSpeed = TransitionSpeed / 2
                        WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                        With frmTrans.pbxTransition2
                            .Visible = False
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            With .CreateGraphics
                                If Cleared Then
                                    .Clear(ClearedColor)
                                Else
                                    If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                        .Clear(FromOle(CurrentTaskTransition.TransitionOutToColor))
                                    Else
                                        .Clear(TransparantBackgroundColor)
                                    End If
                                End If
                                Try
                                    frmTrans.pbxTransition2.Image = frmStill.BackgroundImage
                                Catch
                                End Try
                                .Dispose()
                            End With
                        End With

                        With frmTrans.pbxTransition1
                            .Top = 0
                            .Left = -frmTrans.Width
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            .Image = DirectCast(frmStill.bmBuffer.Clone(), Image)
                            If frmTrans.BackgroundImage IsNot Nothing AndAlso frmTrans.BackgroundImage IsNot frmStill.bmBuffer Then frmTrans.BackgroundImage.Dispose()
                            frmTrans.BackgroundImage = Nothing
                            Try
                                frmTrans.BackgroundImage = DirectCast(frmStill.BackgroundImage.Clone(), Image)
                            Catch
                            End Try
                            Application.DoEvents()
                            .Visible = True
                            If Cleared Then
                                frmTrans.pbxTransition2.Visible = True
                            End If
                            frmTrans.Opacity = 1
                            If Cleared Then
                                Application.DoEvents()
                                With frmStill.CreateGraphics
                                    .Clear(TransparantBackgroundColor)
                                    .Dispose()
                                End With
                                Application.DoEvents()
                            End If

                            frmStill.Opacity = 1
                            For TransitionStep = 0 To TransitionSpeed - 2
                                StopWatch.StartTiming()
                                .Left = .Left + WipeStep
                                frmTrans.pbxTransition2.Left = frmTrans.pbxTransition2.Left + WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        frmTrans.Hide()
                        frmTrans.pbxTransition1.Visible = False
                        frmTrans.pbxTransition2.Visible = False
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try
                        Dim OldTransImage As Image = frmTrans.BackgroundImage
                        frmTrans.BackgroundImage = Nothing
                        If OldTransImage IsNot Nothing Then OldTransImage.Dispose()
                        Application.DoEvents()

                    ' The new picture enters from the right: pbxTransition1 starts at Left =
                    ' frmTrans.Width, and both boxes move left.
                    Case "FlyInLeft"

                        ' Fly In  (pic2 moves into view from right of page)
                        TransitionSpeed = TransitionSpeed / 2
                        WipeStep = frmStill.bmBuffer.Width / TransitionSpeed

                        With frmTrans.pbxTransition2
                            .Visible = False
                            .Top = 0
                            .Left = 0
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height

                            With .CreateGraphics
                                If Cleared Then
                                    .Clear(ClearedColor)
                                Else
                                    If Not CurrentTaskTransition.TransitionOutTo = "Background" Then
                                        .Clear(FromOle(CurrentTaskTransition.TransitionOutToColor))
                                    Else
                                        .Clear(TransparantBackgroundColor)
                                    End If
                                End If
                                Try
                                    frmTrans.pbxTransition2.Image = frmStill.BackgroundImage
                                Catch
                                End Try
                                .Dispose()
                            End With
                        End With

                        With frmTrans.pbxTransition1
                            .Top = 0
                            .Left = frmTrans.Width
                            .Width = frmTrans.Width
                            .Height = frmTrans.Height
                            .Image = DirectCast(frmStill.bmBuffer.Clone(), Image)
                            If frmTrans.BackgroundImage IsNot Nothing AndAlso frmTrans.BackgroundImage IsNot frmStill.bmBuffer Then frmTrans.BackgroundImage.Dispose()
                            frmTrans.BackgroundImage = Nothing
                            Try
                                frmTrans.BackgroundImage = DirectCast(frmStill.BackgroundImage.Clone(), Image)
                            Catch
                            End Try
                            Application.DoEvents()
                            .Visible = True
                            If Cleared Then
                                frmTrans.pbxTransition2.Visible = True
                            End If
                            frmTrans.Opacity = 1
                            If Cleared Then
                                Application.DoEvents()
                                With frmStill.CreateGraphics
                                    .Clear(TransparantBackgroundColor)
                                    .Dispose()
                                End With
                                Application.DoEvents()
                            End If

                            frmStill.Opacity = 1
                            For TransitionStep = 0 To TransitionSpeed - 2
                                StopWatch.StartTiming()
                                .Left = .Left - WipeStep
                                frmTrans.pbxTransition2.Left = frmTrans.pbxTransition2.Left - WipeStep
                                Application.DoEvents()
                                ElapsedTime = StopWatch.StopTiming()
                                If ElapsedTime > -1 And ElapsedTime < CompensationTime Then
                                    Thread.Sleep(CompensationTime - ElapsedTime)
                                End If
                            Next

                        End With

                        frmStill.BackColor = TransparantBackgroundColor
                        frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                        Application.DoEvents()
                        frmStill.Opacity = 1
                        frmTrans.Hide()
                        frmTrans.pbxTransition1.Visible = False
                        frmTrans.pbxTransition2.Visible = False
                        Try
                            frmTrans.pbxTransition1.Image.Dispose()
                            frmTrans.pbxTransition2.Image.Dispose()
                        Catch
                        End Try
                        Dim OldTransImage As Image = frmTrans.BackgroundImage
                        frmTrans.BackgroundImage = Nothing
                        If OldTransImage IsNot Nothing Then OldTransImage.Dispose()
                        Application.DoEvents()

                End Select

            Else

                ' With transitions off, an in transition makes frmTrans opaque, swaps the picture
                ' into frmStill and hides frmTrans with no animation. An out transition changes
                ' nothing.
                If Not InternalCurrentTaskExtra1 = "Transitioning out" Then
                    frmTrans.Opacity = 1
                    Application.DoEvents()
                    frmStill.BackColor = TransparantBackgroundColor
                    Application.DoEvents()
                    frmStill.BackgroundImage = DirectCast(frmStill.bmBuffer.Clone(), Image)
                    Application.DoEvents()
                    frmStill.Opacity = 1
                    Application.DoEvents()
                    frmTrans.Hide()
                End If

            End If

            ' Releases the picture frmStill showed before this call when a branch replaced it.
            ' When no branch changed it, as with an out transition set to None, the reference is
            ' still current and is kept.
            If OldStillImage IsNot Nothing AndAlso OldStillImage IsNot frmStill.BackgroundImage Then OldStillImage.Dispose()

            ' Raises the still form unless in preview mode or on the primary monitor. frmMessage
            ' is raised again after Activate, because activating frmStill brings it to the front.
            If Not PreviewEverythingMode And Visible And Not Settings.DoingPrimaryMonitor Then
                frmStill.Visible = True
                frmStill.BringToFront()
                frmMessage.BringToFront()
                frmStill.Activate()
                frmMessage.BringToFront()
            End If

            ' Resets the out marker, so the next call runs an in transition unless the caller sets
            ' the marker again. This sits inside the Visible block, so a call made while hidden
            ' leaves the marker as it was.
            InternalCurrentTaskExtra1 = ""

        End If

        ' Runs whether or not the projector was visible.
        Busy = False

    End Sub

End Class
