''' <summary>
''' About dialog that shows the application's product version in a label on load and closes when its
''' button is clicked.
''' </summary>
Public Class FrmAbout

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub MyAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label6.Text = "Version " & ProductVersion

    End Sub

End Class
