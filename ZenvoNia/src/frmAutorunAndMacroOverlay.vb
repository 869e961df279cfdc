Public Class frmAutorunAndMacroOverlay
    ''' <summary>
    ''' When true, clicks and keys only set frmMain.PrimMonitorModeAdvanced. The timer tick then
    ''' does the exit.
    ''' </summary>
    Friend NetworkSlaveMode As Boolean = False
    Private Sub frmAutorunAndMacroOverlay_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If NetworkSlaveMode Then
            frmMain.PrimMonitorModeAdvanced = True
        Else
            ExitAutorun()
        End If
    End Sub

    ''' <summary>
    ''' Clears the primary-monitor flags, returns the active cue list's feeds to their own monitors,
    ''' restores frmMain, stops autorun, then disposes this overlay.
    ''' </summary>
    Private Sub ExitAutorun()
        AutorunOrMacroInPrimaryMonitor = False
        NetworkRemoteSlaveInPrimaryMonitor = False
        'first turn it on to do its switches
        Opacity = 0
        'unswitch
        For Each MyFeed As clsProjector In frmMain.CueControllers(frmMain.ActiveCueListIndex).Feeds
            ' Only feeds currently showing in the primary monitor are moved back and reset.
            If MyFeed.Settings.DoingPrimaryMonitor = True Then
                frmMain.CueControllers(frmMain.ActiveCueListIndex).MyFeedController.PrimaryMonitorFeedToItsRegularMonitor()
                MyFeed.AutoruningInPrimaryMonitor = False
                MyFeed.Settings.DoingPrimaryMonitor = False
            End If
        Next

        'and now turn it off.
        frmMain.Opacity = 1

        'There was a problem here with the button no longer working unless I called a setting.  Took forever to figure out what was going on.  Now setting everything right here to hopefully circumvent it.
        PreviewEverythingMode = frmMain.TempPreviewEverythingMode

        frmMain.cmdStopAutorun.PerformClick()
        ' Disposing comes last because it also disposes Timer1, which ends the polling.
        Me.Dispose()
    End Sub
    Private Sub ExitNetworkSlaveMode()
        NetworkSlaveMode = False
        'first turn it on to do its switches
        Opacity = 0
        'unswitch
        For Each MyFeed As clsProjector In NetworkRemoteSlaveFeedList
            If MyFeed.NetworkSlaveModeInPrimaryMonitor = True Then
                NetworkRemoteSlaveController.myFeedController.PrimaryMonitorFeedToItsRegularMonitor()
                MyFeed.AutoruningInPrimaryMonitor = False
                MyFeed.Settings.DoingPrimaryMonitor = False
                MyFeed.NetworkSlaveModeInPrimaryMonitor = False
            End If
        Next

        'and now turn it off.
        frmMain.Opacity = 1

        frmNetworkRemoteSlave.cmdClose.PerformClick()
        Me.Dispose()
    End Sub
    Friend Sub frmAutorunANdMacroOverlay_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If NetworkSlaveMode Then
            frmMain.PrimMonitorModeAdvanced = True
        Else
            ExitAutorun()
        End If
    End Sub

    ''' <summary>
    ''' Every 500 ms, checks the advance, back-up and escape flags on frmMain.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        'Keep turning primary monitor
        If NetworkSlaveMode Then
            If frmMain.PrimMonitorModeAdvanced = True _
                    Or frmMain.PrimMonitorModeBackedUp = True _
                    Or frmMain.PrimMonitorModeEscapeKeyPressed = True Then
                ' The flags live on frmMain, so they are cleared before exiting. Otherwise a later
                ' overlay would see them and exit at once.
                frmMain.PrimMonitorModeAdvanced = False
                frmMain.PrimMonitorModeBackedUp = False
                frmMain.PrimMonitorModeEscapeKeyPressed = False
                ExitNetworkSlaveMode()
            End If
        Else
            If frmMain.PrimMonitorModeAdvanced = True _
                            Or frmMain.PrimMonitorModeBackedUp = True _
                             Or frmMain.PrimMonitorModeEscapeKeyPressed = True Then
                frmMain.PrimMonitorModeAdvanced = False
                frmMain.PrimMonitorModeBackedUp = False
                frmMain.PrimMonitorModeEscapeKeyPressed = False
                ExitAutorun()
            End If
        End If

        ' Raising and focusing the overlay on each tick keeps it catching clicks and keys over
        ' other windows. Failures are ignored.
        Try
            Me.BringToFront()
            Me.Focus()
        Catch
        End Try

    End Sub
End Class
