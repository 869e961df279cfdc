Option Compare Text
Option Explicit On
Option Strict On
Public Class clsMonitors
    Private Shared This_Instance As clsMonitors


    Public Monitor(6) As clsProjector.strMonitor
    Public TotalMonitors As Integer = Screen.AllScreens.Count

    Protected Sub New()

    End Sub

    ''' <summary>
    ''' Creates the single shared instance on first call and returns it afterwards; Protected New
    ''' keeps other callers from constructing their own.
    ''' </summary>
    Public Shared Function GetSingleton() As clsMonitors
        If This_Instance Is Nothing Then This_Instance = New clsMonitors
        Return This_Instance
    End Function

    Public Sub DetectMonitors()
        'this can change on the fly, so this code needs to be run whenever the projector window is displayed
        Dim Counter As Integer
        Dim ScreenCollection As New List(Of Screen)
        Dim WindowsMonitorNumber As New List(Of Integer)

        Counter = 1
        'first add the primary screen
        ScreenCollection.Add(Screen.PrimaryScreen)
        ' Slot 0 always holds the primary screen. Its Windows number starts as 1 and is corrected
        ' in the loop if the primary turns up later in AllScreens.
        WindowsMonitorNumber.Add(1)
        For Each S As Screen In Screen.AllScreens
            If S.Primary = False Then
                'we only want the primary screen to be the first one if we can help it
                ScreenCollection.Add(S)
                ' Counter is the 1-based position in Screen.AllScreens. Example: AllScreens A, P,
                ' B with P primary gives the order P, A, B and the numbers 2, 1, 3.
                WindowsMonitorNumber.Add(Counter)
            ElseIf Counter <> 1 Then
                'if we have 2 "primary" monitors, move the screen in the assigned to 1 to the position assigned to our current screen and then make the current screen primary by assigning it to the first slot
                WindowsMonitorNumber(0) = Counter 'the current screen which is also primary
            End If
            Counter += 1
        Next
        TotalMonitors = ScreenCollection.Count
        ' At most six screens are copied. Entries past TotalMonitors keep whatever an earlier call
        ' left in them.
        If TotalMonitors > 6 Then TotalMonitors = 6
        For Counter = 1 To TotalMonitors
            Me.Monitor(Counter - 1).Height = ScreenCollection(Counter - 1).WorkingArea.Height
            Me.Monitor(Counter - 1).Width = ScreenCollection(Counter - 1).WorkingArea.Width
            Me.Monitor(Counter - 1).Top = ScreenCollection(Counter - 1).Bounds.Top
            Me.Monitor(Counter - 1).Left = ScreenCollection(Counter - 1).Bounds.Left
            Me.Monitor(Counter - 1).IsPrimary = ScreenCollection(Counter - 1).Primary
            Me.Monitor(Counter - 1).WHMonitorNumber = Counter
            Me.Monitor(Counter - 1).WindowsMonitorNumber = WindowsMonitorNumber(Counter - 1)
        Next
    End Sub
End Class
