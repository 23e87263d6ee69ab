' Stands in for shell32.dll's SHEmptyRecycleBinW (through libShell32.so, see winapi.c): the
' Recycle Bin is this desktop's trash, $XDG_DATA_HOME/Trash (~/.local/share/Trash).
Public Module Shell32

    Public Function SHEmptyRecycleBin(hWnd As IntPtr, pszRootPath As IntPtr, dwFlags As Integer) As Integer
        Dim trash = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash")
        For Each part In {"files", "info"}
            If Directory.Exists(Path.Combine(trash, part)) Then Empty(New DirectoryInfo(Path.Combine(trash, part)))
        Next
        Return 0
    End Function

    ' Deletes a folder's entries; links are removed, not followed.
    Private Sub Empty(folder As DirectoryInfo)
        For Each entry In folder.GetFileSystemInfos()
            If TypeOf entry Is DirectoryInfo AndAlso (entry.Attributes And FileAttributes.ReparsePoint) = 0 Then
                Empty(DirectCast(entry, DirectoryInfo))
                Directory.Delete(entry.FullName)
            Else
                File.Delete(entry.FullName)
            End If
        Next
    End Sub

End Module
