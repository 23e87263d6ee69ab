' Stands in for the COM object WScript.Shell (its CreateShortcut and the shortcut's TargetPath,
' WindowStyle and Save): Mono's CreateObject finds this class by its ProgId in the program's folder.
' The shortcut is written as a freedesktop .desktop entry at the path given.
Imports System.IO
Imports System.Runtime.InteropServices
Namespace IWshRuntimeLibrary
    <ProgId("WScript.Shell")>
    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Private ReadOnly _path As String
        Public Property TargetPath As String = ""
        Public Property WindowStyle As Integer = 1

        Friend Sub New(ByVal PathLink As String)
            _path = PathLink
        End Sub

        Public Sub Save()
            File.WriteAllText(_path, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf &
                              "Name=" & Path.GetFileNameWithoutExtension(_path) & vbLf &
                              "Exec=""" & TargetPath & """" & vbLf & "X-WindowStyle=" & WindowStyle & vbLf)
        End Sub
    End Class
End Namespace
