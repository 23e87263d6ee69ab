Option Strict On
Option Explicit On
Option Infer Off

Namespace My
    Partial Class MyApplication
        ''' <summary>
        ''' Kept as a field so the held lock stays alive as long as the application. A named mutex is
        ''' seen by its own process only under Mono, a lock on a file by every process.
        ''' </summary>
        Private objMutex As System.IO.FileStream

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' A stored OneInstance of 0, the default, turns on the one-instance check. Any
            ' non-zero value lets more copies run.
            If Not CBool(FrmMain.INIRead(FrmMain.ASDF & PATH_SETTINGS, "Program", "OneInstance", "0")) Then
                'accept only one instance
                objMutex = New System.IO.FileStream(System.IO.Path.Combine(System.IO.Path.GetTempPath(), My.Application.Info.ProductName & ".lock"), System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite)
                'not owner of the lock and the lock is being held by another process
                Dim owner As Boolean = True
                Try : objMutex.Lock(0, 1) : Catch ex As System.IO.IOException : owner = False : End Try
                If Not owner Then
                    ' Another copy holds the lock, so drop this handle and quit before any form
                    ' opens.
                    objMutex.Close()
                    objMutex = Nothing
                    MsgBox("A new instance cannot be started for this program as it is" _
                        & " currently running!", MsgBoxStyle.Exclamation)
                    End
                End If
            Else
            End If

            'File association
            If Not CBool(FrmMain.INIRead(FrmMain.ASDF & PATH_SETTINGS, "File Association", "AddToShell", "False")) Then ShellAssociation.ShellManager.RemoveOpenWithLink() Else If CBool(FrmMain.INIRead(FrmMain.ASDF & PATH_SETTINGS, "File Association", "AddToShell", "False")) Then ShellAssociation.ShellManager.SetOpenWithLink()

            ' Checked means open the main editor directly and skip the welcome screen.
            FrmWelcome.CB_DontShow.Checked = CBool(FrmMain.INIRead(FrmMain.ASDF & PATH_SETTINGS, "Program", "ShowWelcome", "False"))
            If FrmWelcome.CB_DontShow.Checked Then
                ApplicationContext.MainForm = FrmMain
            Else
                ApplicationContext.MainForm = FrmWelcome
            End If
        End Sub
    End Class
End Namespace
