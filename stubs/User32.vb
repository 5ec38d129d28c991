' Stand-in for user32.dll SystemParametersInfo, the Windows desktop: SPI_SETDESKWALLPAPER stores
' the picture's path as the desktop's Wallpaper value (HKCU Control Panel\Desktop) and returns 1.
Public Module User32
    Public Function SystemParametersInfo(action As Integer, param As Integer, value As String, winIni As Integer) As Integer
        If action <> 20 Then Return 0
        Using desktop = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Control Panel\Desktop")
            desktop.SetValue("Wallpaper", value)
        End Using
        Return 1
    End Function
End Module
