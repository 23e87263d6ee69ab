' On closing, saves settings through MySettings, UserSettings and two numeric values written to
' User-sett.ini, then disposes itself once closed.
Partial Public Class FrmAppSetts
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub AppSetts_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' FormClosed fires after FormClosing, so disposal follows the saves; any exception
            ' here is ignored.
            Me.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub AppSetts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            MySettings.WriteSettings() 'Save the current settings
            UserSettings.SaveUserSettings() 'Save the configuration to the file
            ' Values are stored as text under the Settings section, so 5 is written as "5".
            FrmMain.INIWrite(FrmMain.App_Path & "\User-sett.ini", "Settings", "Spellcheck", CStr(Me.NumericUpDown1.Value))
            FrmMain.INIWrite(FrmMain.App_Path & "\User-sett.ini", "Settings", "Autosave", CStr(Me.NumericUpDown2.Value))

        Catch ex As Exception
            ' A failure skips the remaining writes, but closing still proceeds because e.Cancel is
            ' never set.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
End Class
