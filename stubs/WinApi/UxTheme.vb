' Stands in for uxtheme.dll's SetWindowTheme (through libuxtheme.so, see winapi.c): Mono draws
' its own controls, so there is no theme to set and the call succeeds.
Public Module UxTheme

    Public Function SetWindowTheme(hWnd As IntPtr, pszSubAppName As IntPtr, pszSubIdList As IntPtr) As Integer
        Return 0
    End Function

End Module
