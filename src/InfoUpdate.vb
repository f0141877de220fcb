''' <summary>
''' Program > updates. The program names no update server, so this only shows the installed
''' version, as the start screen shows it, and where newer versions come from.
''' </summary>
Public Class InfoUpdate
    Private Sub InfoUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        VersionLabel.Text = "Installed: " & InfoScreen.Version.Text
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
