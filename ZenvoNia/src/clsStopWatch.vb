Option Compare Text

Public Class clsStopWatch
    Dim StartTick As Long
    Dim StopTick As Long
    Dim MilliSecondLength As Long

    'Use this to start the millisecond timer.
    Friend Sub StartTiming()
        QueryPerformanceCounter(StartTick)
    End Sub

    'Use this to stop the timer.
    'The return value - LngMilliSeconds - will contain the number of 
    'milliseconds that have passed since the StartTiming subroutine was called.
    Friend Function StopTiming() As Long
        QueryPerformanceFrequency(MilliSecondLength)

        ' Frequency is in ticks per second, so this gives ticks per millisecond: 10,000,000
        ' becomes 10,000.
        MilliSecondLength = MilliSecondLength / 1000

        QueryPerformanceCounter(StopTick)

        Dim LngMilliSeconds As Long
        ' The quotient is rounded, not truncated, when stored as Long.
        LngMilliSeconds = (StopTick - StartTick) / MilliSecondLength

        'Return the number of milliseconds that have passed since StartTiming()
        'was called.
        StopTiming = LngMilliSeconds
    End Function

    ''' <summary>
    ''' Long is 64-bit, matching the counter value written through the reference.
    ''' </summary>

End Class
