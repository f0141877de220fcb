''' <summary>
''' Start screen and About box. Report copies its title, version and institute into the report
''' header. After About, StartButton reads "OK" and only hides the screen again.
''' </summary>
Public Class InfoScreen
    Private Sub InfoScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Version.Text = "Version " & GetType(InfoScreen).Assembly.GetName().Version.ToString
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        HauptForm.Show()
        Me.Hide()
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Application.Exit()
    End Sub
End Class
