' Plain stand-in for the Windows theme API's SetWindowTheme (uxtheme.dll, not on this machine):
' it changes nothing and answers S_OK.
Public Module modTema

    Public Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer
        Return 0
    End Function

End Module
