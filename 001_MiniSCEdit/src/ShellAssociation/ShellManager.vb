Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.IO

Namespace ShellAssociation
    ''' <summary>
    ''' Defines methods to create or remove association with the shell.
    ''' </summary>
    Friend NotInheritable Class ShellManager
        ''' <summary>
        ''' Name of the class that displayed in the shell
        ''' </summary>
        Private Const className As String = "Edit with Mini SC Edit"

        ''' <summary>
        ''' Checks if the Open with link exists for the current user.
        ''' </summary>
        ''' <returns></returns>
        Friend Shared Function ExistsOpenWithLink() As Boolean
            Dim shellKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Classes\*\shell")
            If shellKey Is Nothing Then
                Return False
            End If

            Dim subKeys As String() = shellKey.GetSubKeyNames()
            Return subKeys.Any(Function(key) key.IndexOf("Mini SC Edit", StringComparison.OrdinalIgnoreCase) >= 0)
        End Function

        ''' <summary>
        ''' Gets the application execution path.
        ''' </summary>
        ''' <returns></returns>
        Friend Shared Function ApplicationExecutionPath() As String
            Return Path.GetDirectoryName(Application.ExecutablePath)
        End Function

        ''' <summary>
        ''' Allows Mini SC Edit to be listed in the Open with menu.
        ''' </summary>
        Friend Shared Sub SetOpenWithLink()
            If ExistsOpenWithLink() Then
                Return
            End If
            ' Add the Open with link to the current user
            'https://support.microsoft.com/kb/837177
            'see registry workaround for open with verb.
            Dim registryKey As RegistryKey = Registry.CurrentUser.OpenSubKey([String].Format("Software\Classes\*\shell\{0}", className))
            If registryKey Is Nothing Then
                registryKey = Registry.CurrentUser.CreateSubKey([String].Format("Software\Classes\*\shell\{0}", className))
            End If
            registryKey.SetValue("icon", Application.StartupPath & "\Mini SC Edit.exe")

            registryKey = Registry.CurrentUser.OpenSubKey([String].Format("Software\Classes\*\shell\{0}\command", className))
            If registryKey Is Nothing Then
                registryKey = Registry.CurrentUser.CreateSubKey([String].Format("Software\Classes\*\shell\{0}\command", className))
            End If
            registryKey.SetValue(String.Empty, """" & Path.Combine(ApplicationExecutionPath(), "Mini SC Edit.exe") & """ ""%1""")
        End Sub

        ''' <summary>
        ''' Removes Mini SC Edit from the Open with menu.
        ''' </summary>
        Friend Shared Sub RemoveOpenWithLink()
            ' Remove the open with link from the local registry
            Dim shellKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Classes\*\shell")
            If shellKey Is Nothing Then
                Return
            End If
            Dim subKeys As String() = shellKey.GetSubKeyNames()
            For Each key As String In subKeys
                If key.IndexOf("Mini SC Edit", StringComparison.OrdinalIgnoreCase) < 0 Then
                    Continue For
                End If
                Registry.CurrentUser.DeleteSubKeyTree([String].Format("Software\Classes\*\shell\{0}", key))
                Exit For
            Next
        End Sub

        ''' <summary>
        ''' Registers the running program under App Paths, so the Run box starts it by its file name.
        ''' </summary>
        Friend Shared Sub SetRunCommand()
            Dim registryKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\App Paths\" & Path.GetFileName(Application.ExecutablePath))
            registryKey.SetValue(String.Empty, Application.ExecutablePath)
            registryKey.SetValue("Path", ApplicationExecutionPath())
            registryKey.Close()
        End Sub

        ''' <summary>
        ''' Removes the running program from App Paths.
        ''' </summary>
        Friend Shared Sub RemoveRunCommand()
            Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\App Paths\" & Path.GetFileName(Application.ExecutablePath), False)
        End Sub
    End Class
End Namespace
