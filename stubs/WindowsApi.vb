' Stand-in for the Windows functions the program declared from kernel32, user32, winmm and dwmapi
' (none of them can be had under Mono). Members keep the names and signatures of the program's
' Declare lines, so its callers bind here unchanged. Timing and drives hand on to
' System.Diagnostics.Stopwatch and System.IO.DriveInfo; the window functions act on the program's
' own windows; the CD device (MCI) and the desktop wallpaper are plain stand-ins.
Imports System.IO

Public Module WindowsApi

    ''' <summary>Reads the high-resolution counter (Stopwatch ticks).</summary>
    Public Function QueryPerformanceCounter(ByRef X As Long) As Short
        X = Stopwatch.GetTimestamp()
        Return 1
    End Function

    ''' <summary>Ticks per second of the counter above.</summary>
    Public Function QueryPerformanceFrequency(ByRef X As Long) As Short
        X = Stopwatch.Frequency
        Return 1
    End Function

    ''' <summary>
    ''' Writes the drive roots into lpBuffer as "root" + null for each, then a final null, and returns
    ''' the characters written without the final null. A buffer too short is left as it was and the
    ''' size needed is returned.
    ''' </summary>
    Public Function GetLogicalDriveStrings(ByVal nBufferLength As Integer, ByRef lpBuffer As String) As Integer
        Dim Roots As String = ""
        For Each Drive As DriveInfo In DriveInfo.GetDrives()
            Roots &= Drive.Name & ChrW(0)
        Next
        If Roots.Length + 1 > nBufferLength Then Return Roots.Length + 1
        Dim Before As String = If(lpBuffer, "")
        lpBuffer = Roots & ChrW(0) & If(Before.Length > Roots.Length + 1, Before.Substring(Roots.Length + 1), "")
        Return Roots.Length
    End Function

    ''' <summary>DriveType numbers are the Windows ones (2 removable, 3 fixed, 5 optical ...); 1 when there is no such root.</summary>
    Public Function GetDriveType(ByVal nDrive As String) As Integer
        Try
            Return CInt(New DriveInfo(nDrive).DriveType)
        Catch
            Return 1
        End Try
    End Function

    ''' <summary>The program's active form, or IntPtr.Zero when none of its windows is active.</summary>
    Public Function GetActiveWindow() As IntPtr
        Dim Active As Form = Form.ActiveForm
        If Active Is Nothing Then Return IntPtr.Zero
        Return Active.Handle
    End Function

    Private Function OwnForm(ByVal hWnd As IntPtr) As Form
        Dim Ctl As Control = Control.FromHandle(hWnd)
        If Ctl Is Nothing Then Return Nothing
        Return If(TryCast(Ctl, Form), Ctl.FindForm())
    End Function

    ''' <summary>Activates the program's own window; False for any other handle.</summary>
    Public Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        Dim F As Form = OwnForm(hWnd)
        If F Is Nothing Then Return False
        F.Activate()
        Return True
    End Function

    ''' <summary>Moves and sizes the program's own window or control; 0 for any other handle.</summary>
    Public Function MoveWindow(ByVal hwnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Long
        Dim Ctl As Control = Control.FromHandle(New IntPtr(hwnd))
        If Ctl Is Nothing Then Return 0
        Ctl.SetBounds(x, y, nWidth, nHeight)
        If bRepaint <> 0 Then Ctl.Refresh()
        Return 1
    End Function

    ''' <summary>
    ''' Shows, hides, minimises or maximises the program's own window (Windows SW_ numbers: 0 hide,
    ''' 1/9 normal, 2/6/7/11 minimised, 3 maximised, others show). Returns whether it was visible.
    ''' </summary>
    Public Function ShowWindow(ByVal Hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
        Dim Ctl As Control = Control.FromHandle(Hwnd)
        If Ctl Is Nothing Then Return False
        Dim WasVisible As Boolean = Ctl.Visible
        If nCmdShow = 0 Then
            Ctl.Hide()
            Return WasVisible
        End If
        Dim F As Form = TryCast(Ctl, Form)
        If F IsNot Nothing Then
            Select Case nCmdShow
                Case 1, 9 : F.WindowState = FormWindowState.Normal
                Case 2, 6, 7, 11 : F.WindowState = FormWindowState.Minimized
                Case 3 : F.WindowState = FormWindowState.Maximized
            End Select
        End If
        Ctl.Show()
        Return WasVisible
    End Function

    ''' <summary>Key presses for another program's window: there is none to send them to here.</summary>
    Public Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)
    End Sub

    ''' <summary>The last request handed to SystemParametersInfo: action, then the text parameter.</summary>
    Public LastSystemParametersInfo As String = ""

    ''' <summary>The desktop wallpaper of the host is not reachable here: the request is kept, nothing is set and 0 (failure) comes back.</summary>
    Public Function SystemParametersInfo(ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
        LastSystemParametersInfo = uAction & " " & lpvParam
        Return 0
    End Function

    ''' <summary>The last command handed to the CD audio device.</summary>
    Public LastMciCommand As String = ""

    ''' <summary>
    ''' The CD audio device (MCI). There is none here: every command is kept in LastMciCommand and
    ''' answers MCIERR_INVALID_DEVICE_NAME (263), leaving the reply buffer as it was.
    ''' </summary>
    Public Function mciSendString(ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
        LastMciCommand = lpstrCommand
        Return 263
    End Function

    Private Declare Function XOpenDisplay Lib "libX11" (ByVal Name As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11" (ByVal Display As IntPtr, ByVal AtomName As String, ByVal OnlyIfExists As Boolean) As IntPtr
    Private Declare Function XGetSelectionOwner Lib "libX11" (ByVal Display As IntPtr, ByVal Selection As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11" (ByVal Display As IntPtr) As Integer

    ''' <summary>
    ''' Desktop composition is on when a compositing manager runs on the X display (it owns the
    ''' _NET_WM_CM_S0 selection); only then do window opacity fades show. Returns 0 (S_OK), or
    ''' E_FAIL with Enabled False when there is no display to ask.
    ''' </summary>
    Public Function DwmIsCompositionEnabled(ByRef Enabled As Boolean) As Integer
        Enabled = False
        Try
            Dim Display As IntPtr = XOpenDisplay(IntPtr.Zero)
            If Display = IntPtr.Zero Then Return &H80004005
            Enabled = XGetSelectionOwner(Display, XInternAtom(Display, "_NET_WM_CM_S0", False)) <> IntPtr.Zero
            XCloseDisplay(Display)
            Return 0
        Catch
            Return &H80004005
        End Try
    End Function

End Module
