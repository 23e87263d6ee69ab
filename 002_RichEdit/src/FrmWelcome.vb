''' <summary>
''' The startup form while the welcome is shown. Start goes on to FrmMain and hides this form;
''' closing FrmMain then ends the program. CB_DontShow is stored under [Program] ShowWelcome of
''' the settings file that My/MyApplication.vb reads it back from.
''' </summary>
Public Class FrmWelcome

    Private Sub SaveDontShow()
        FrmMain.INIWrite(FrmMain.ASDF & PATH_SETTINGS, "Program", "ShowWelcome", CB_DontShow.Checked)
    End Sub

    Private Sub BTN_Start_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_Start.Click
        SaveDontShow()
        FrmMain.Show()
        Me.Hide()
    End Sub

    Private Sub Welcome_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then SaveDontShow()
    End Sub
End Class
