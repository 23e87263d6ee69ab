' Stands in for gdi32.dll's DeleteObject (through libgdi32.so, see winapi.c): under Mono,
' Font.ToHfont hands out the font's own handle, which the Font frees itself, so nothing is left
' to delete and the call succeeds.
Public Module Gdi32

    Public Function DeleteObject(hObject As IntPtr) As Integer
        Return 1
    End Function

End Module
