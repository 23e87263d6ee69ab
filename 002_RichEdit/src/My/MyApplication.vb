Option Strict On
Option Explicit On
Option Infer Off

Namespace My
    Partial Class MyApplication
        ''' <summary>
        ''' Kept as a field so the held mutex stays alive as long as the application.
        ''' </summary>
        Private objMutex As System.Threading.Mutex

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' A stored OneInstance of 0, the default, turns on the one-instance check. Any
            ' non-zero value lets more copies run.
            If Not CBool(FrmMain.INIRead(FrmMain.ASDF & "Program\", "OneInstance", "0", PATH_SETTINGS)) Then
                'accept only one instance
                objMutex = New System.Threading.Mutex(False, My.Application.Info.ProductName)
                'not owner of the mutex and mutex is being used by another process

                If Not objMutex.WaitOne(0, False) Then
                    ' Another copy holds the mutex, so drop this handle and quit before any form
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
            If Not CBool(FrmMain.INIRead(FrmMain.ASDF & "Documents\", "RemoveAssoc", "False", PATH_SETTINGS)) Then ShellAssociation.ShellManager.RemoveOpenWithLink() Else If CBool(FrmMain.INIRead(FrmMain.ASDF & "Documents\", "AddAssoc", "False", PATH_SETTINGS)) Then ShellAssociation.ShellManager.SetOpenWithLink()

            ' Checked means open the main editor directly and skip the welcome screen.
            FrmWelcome.CB_DontShow.Checked = CBool(FrmMain.INIRead(FrmMain.ASDF & "Program\", "ShowWelcome", "True", PATH_SETTINGS))
            If FrmWelcome.CB_DontShow.Checked Then
                ApplicationContext.MainForm = FrmMain
            Else
                ApplicationContext.MainForm = FrmWelcome
            End If
        End Sub
    End Class
End Namespace
