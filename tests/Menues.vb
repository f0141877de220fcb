Imports System.Diagnostics
Imports System.IO
Imports DietaryBurdenCalculator.My
Imports Xunit

''' <summary>
''' Each test first calls Starte, which restarts the program on the seed database and clicks Start.
''' It then drives the forms inside UI, so the clicks and checks run on the program's own message
''' loop.
''' </summary>
Public Class Menues
    <Fact>
    Public Sub Updates_zeigt_die_installierte_Version()
        Starte()
        UI(Sub()
               Haupt.CheckUpdatesToolStripMenuItem.PerformClick()
               Dim u = MyProject.Forms.InfoUpdate
               Assert.True(u.Visible)
               ' The update window must contain the start screen's version text, so the two
               ' windows cannot show different versions.
               Assert.Contains(MyProject.Forms.InfoScreen.Version.Text, u.VersionLabel.Text)
               u.OKButton.PerformClick()
               Assert.False(u.Visible)
           End Sub)
    End Sub

    <Fact>
    Public Sub Hilfe_chm_liegt_beim_Programm_mit_Seite_und_Index()
        Starte()
        UI(Sub() Haupt.HelpToolStripMenuItem.PerformClick())
        ' The program's own output folder, built in the same configuration as the tests.
        Dim ausgabe = New DirectoryInfo(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location))
        ' The help file's path uses the last two folder names of the test assembly's folder. A
        ' test run from bin/Debug/x therefore reads src/bin/Debug/x/Help.chm.
        Dim chm = Path.Combine(Quellordner(), "bin", ausgabe.Parent.Name, ausgabe.Name, "Help.chm")
        Dim p = Process.Start(New ProcessStartInfo("chmls", "-p -n list """ & chm & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Standard output is read to its end before WaitForExit, so a full pipe cannot hold the
        ' listing process forever.
        Dim liste = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Assert.Contains("/Help.htm", liste)
        Assert.Contains("/$WWKeywordLinks/BTree", liste)
    End Sub

    <Fact>
    Public Sub Ueber_zeigt_Startbildschirm_mit_OK_ohne_Exit()
        Starte()
        UI(Sub()
               Haupt.AboutToolStripMenuItem.PerformClick()
               Dim info = MyProject.Forms.InfoScreen
               Assert.True(info.Visible)
               ' About reuses the start screen with its Start button labelled OK and Exit hidden,
               ' so this screen cannot end the program.
               Assert.Equal("OK", info.StartButton.Text)
               Assert.False(info.ExitButton.Visible)
               info.StartButton.PerformClick()
               Assert.False(info.Visible)
               Assert.True(Haupt.Visible)
           End Sub)
    End Sub
End Class
