''' <summary>
''' Reads and sets the current user's desktop wallpaper. GetWallPaper reads the WallPaper value
''' under the current user's desktop registry key, closes the key in Finally, and returns "Error" on
''' any failure. SetWallpaper passes the path to SystemParametersInfo and returns whether it
''' succeeded. Both methods clear ErrorMessage first, so after each call it holds only that call's
''' failure text.
''' </summary>
Public Class clsWallpaper
    Public ErrorMessage As String = ""

    Public Function GetWallPaper() As String

        Dim objRegKey As Microsoft.Win32.RegistryKey = Nothing
        ErrorMessage = ""
        Try
            'Retrieve the registry key.
            objRegKey = My.Computer.Registry.CurrentUser.OpenSubKey _
                       ("Control Panel\\Desktop", False)
            GetWallPaper = objRegKey.GetValue("WallPaper").ToString
        Catch ex As Exception
            ErrorMessage = ex.Message
            GetWallPaper = "Error"
        Finally
            If objRegKey IsNot Nothing Then objRegKey.Close()
        End Try
    End Function

    Public Function SetWallpaper(PassedWP As String) As Boolean
        ErrorMessage = ""
        Try
            If SystemParametersInfo(20, 0, PassedWP, 1) Then
                SetWallpaper = True
            Else
                ErrorMessage = "Error trying to set wallpaper."
                SetWallpaper = False
            End If
        Catch ex As Exception
            ErrorMessage = ex.Message
            SetWallpaper = False
        End Try
    End Function
End Class
