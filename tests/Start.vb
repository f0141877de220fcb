Imports System.Windows.Forms
Imports DietaryBurdenCalculator.My
Imports Xunit

Public Class Start
    <Fact>
    Public Sub Startbildschirm_Start_oeffnet_Hauptfenster_Exit_beendet()
        Starte()
        UI(Sub()
               Dim info = MyProject.Forms.InfoScreen
               Assert.Equal("DietaryBurdenCalculator", info.ApplicationTitle.Text)
               Assert.StartsWith("Version 1.", info.Version.Text)
               Assert.Contains("IME", info.ImeLabel.Text)
               ' Starte has already clicked Start, so the start screen is hidden and the lists
               ' hold the seed substances and the components of the first one.
               Assert.False(info.Visible)
               Assert.True(Haupt.Visible)
               Assert.Equal({"Substance A", "Substance B", "Substance C"}, Liste(Haupt.SubstanceListBox))
               Assert.Equal({"Wheat (grain)", "Maize (grain)", "Barley (grain)", "Soybean (meal)", "Rapeseed (meal)", "Pea (dry seed)", "Alfalfa (meal)"}, Liste(Haupt.AvailCompListBox))
           End Sub)
        ' With start:=False the start screen stays open, and Exit ends the message loop, which
        ' Beendet checks.
        Starte(start:=False)
        UI(Sub()
               Assert.True(MyProject.Forms.InfoScreen.Visible)
               MyProject.Forms.InfoScreen.ExitButton.PerformClick()
           End Sub)
        Assert.True(Beendet())
        ' Feedstuff has no residue columns for a fourth substance: only the feed query fails.
        Starte(start:=False)
        ' The row is added before Start is clicked, so the program loads four substances and the
        ' fourth one uses column index 3. Assert.Single fails if any other message box appeared.
        Datenbank_aendern("INSERT INTO Substances VALUES (?)", "Substance D")
        UI(Sub() MyProject.Forms.InfoScreen.StartButton.PerformClick())
        Assert.Contains("no such column: ResidueInputValue_3", Assert.Single(Meldungen))
    End Sub
End Class
