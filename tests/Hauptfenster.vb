Imports System.IO
Imports System.Windows.Forms
Imports DietaryBurdenCalculator.My
Imports Xunit

''' <summary>
''' Main-form tests: the component lists, the arrow buttons, optimization results, species targets,
''' exiting and the details dialog, all on the seed database.
''' </summary>
Public Class Hauptfenster
    <Fact>
    Public Sub Andere_Substanz_listet_nur_Komponenten_mit_Rueckstand()
        Starte()
        UI(Sub()
               Haupt.SubstanceListBox.SelectedIndex = 1
               ' Substance B lists 6 of the 7 seed components, in database order.
               Assert.Equal({"Wheat (grain)", "Barley (grain)", "Soybean (meal)", "Rapeseed (oil)", "Pea (dry seed)", "Rice (bran)"}, Liste(Haupt.AvailCompListBox))
           End Sub)
    End Sub

    <Fact>
    Public Sub Pfeile_verschieben_Komponenten()
        Starte()
        UI(Sub()
               ' Two rows picked at once move together and keep list order.
               Haupt.AvailCompListBox.SetSelected(0, True)
               Haupt.AvailCompListBox.SetSelected(2, True)
               Haupt.inButton.PerformClick()
               Assert.Equal({"Wheat (grain)", "Barley (grain)"}, Liste(Haupt.OptCompListBox))
               Haupt.All_inButton.PerformClick()
               Assert.Equal(Liste(Haupt.AvailCompListBox).Length, Haupt.OptCompListBox.Items.Count)
               ' ClearSelected leaves only row 1 (Barley) selected, so only Barley goes out and 7
               ' - 1 = 6 remain.
               Haupt.OptCompListBox.ClearSelected()
               Haupt.OptCompListBox.SetSelected(1, True)
               Haupt.OutButton.PerformClick()
               Assert.DoesNotContain("Barley (grain)", Liste(Haupt.OptCompListBox))
               Assert.Equal(6, Haupt.OptCompListBox.Items.Count)
               Haupt.All_outButton.PerformClick()
               Assert.Empty(Liste(Haupt.OptCompListBox))
           End Sub)
    End Sub

    ''' <summary>
    ''' Both radio buttons are set explicitly and All_out empties any earlier choice. Each component
    ''' is then picked by name alone, and an empty list means all components.
    ''' </summary>
    Private Sub Optimiere(ByVal substanz As Integer, ByVal forelle As Boolean, ByVal ParamArray komponenten As String())
        Haupt.SubstanceListBox.SelectedIndex = substanz
        Haupt.TroutRadioButton.Checked = forelle
        Haupt.CarpRadioButton.Checked = Not forelle
        Haupt.All_outButton.PerformClick()
        For Each k In komponenten
            Haupt.AvailCompListBox.ClearSelected()
            Haupt.AvailCompListBox.SelectedItem = k
            Haupt.inButton.PerformClick()
        Next
        If komponenten.Length = 0 Then Haupt.All_inButton.PerformClick()
        Haupt.OptimizeButton.PerformClick()
    End Sub

    ' Expected burdens from an independent LP solver on the seed data.
    <Fact>
    Public Sub Optimieren_fuer_Karpfen_und_Forelle()
        Starte()
        UI(Sub()
               Optimiere(0, False)
               ' The text must match the form's message exactly. Its colour differs between
               ' results: red at 0.771 here, black at 0.013 below.
               Assert.Equal("Maximum dietary burden based on Substance A is 0.771 mg/kg.", Haupt.ResultRichTextBox.Text)
               Assert.Equal(Drawing.Color.Red, Haupt.ResultRichTextBox.ForeColor)
               Assert.True(Haupt.ReportButton.Visible)
               Optimiere(0, True)
               Assert.Equal("Maximum dietary burden based on Substance A is 0.416 mg/kg.", Haupt.ResultRichTextBox.Text)
               Optimiere(1, True, "Wheat (grain)", "Barley (grain)")
               Assert.Equal("Maxium dietary burden based on Substance B is 0.013 mg/kg.", Haupt.ResultRichTextBox.Text)
               Assert.Equal(Drawing.Color.Black, Haupt.ResultRichTextBox.ForeColor)
               Haupt.All_outButton.PerformClick()
               Haupt.OptimizeButton.PerformClick()
               ' Optimizing with no component shows a message instead of a result.
               Assert.Equal("Please add components.", Meldungen.Last)
               Optimiere(0, False, "Wheat (grain)")
               ' A failed optimization must hide the report button that the earlier success
               ' showed.
               Assert.StartsWith("The problem is not solvable.", Meldungen.Last)
               Assert.False(Haupt.ReportButton.Visible)
           End Sub)
        ' Five unloaded components: 7 + 5 in the optimization, more than the 9 feed components + 2.
        ' Blood meal, the last one, keeps its cap of 5 % (0.777 from the same solver).
        Starte(start:=False)
        Datenbank_aendern("INSERT INTO UnloadedFeedcomponents SELECT * FROM UnloadedFeedcomponents")
        Datenbank_aendern("INSERT INTO UnloadedFeedcomponents VALUES (?, ?, ?, ?, ?, ?, ?)", "Animal products", "Blood", "meal", 1, 90, 5, 5)
        UI(Sub()
               MyProject.Forms.InfoScreen.StartButton.PerformClick()
               Optimiere(0, False)
               Assert.Equal("Maximum dietary burden based on Substance A is 0.777 mg/kg.", Haupt.ResultRichTextBox.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub Arten_Info_zeigt_Zielwerte_aus_der_Datenbank()
        Starte()
        UI(Sub()
               ' The species targets come from the database: 7/32 for carp and 18/42 for trout,
               ' matching the report's 7.00 % and 32.00 %.
               Rufe(Haupt.SpeciesInfo, "OnClick", EventArgs.Empty)
               Assert.Contains("Common carp: 7 % crude fat and 32% protein.", Meldungen.Last)
               Assert.Contains("Rainbow trout: 18 % crude fat and 42% protein.", Meldungen.Last)
           End Sub)
    End Sub

    <Fact>
    Public Sub Exit_und_Programm_exit_beenden()
        Starte()
        ' Each exit path is checked after a fresh start, since the first one ends the program.
        UI(Sub() Haupt.ExitButton.PerformClick())
        Assert.True(Beendet())
        Starte()
        UI(Sub() Haupt.ExitToolStripMenuItem.PerformClick())
        Assert.True(Beendet())
    End Sub

    <Fact>
    Public Sub Details_Information_Speichern_Kopieren_Drucken_Hilfe_Fertig()
        Starte()
        ' The PDF list is taken before printing starts inside UI, so GedrucktesPDF can find the
        ' new file afterwards.
        Dim vorher = PDFs()
        UI(Sub()
               Haupt.DetailsButton.PerformClick()
               Dim d = MyProject.Forms.FeedComponents
               Assert.False(Haupt.Enabled)
               Dim g = d.ComponentsDataGridView
               Assert.Equal(7, g.Rows.Count)
               Assert.Equal("Wheat (grain)", g(1, 0).Value)
               ' A click in the Info column of row 3, Soybean (meal), shows that component's
               ' description.
               Rufe(g, "OnCellClick", New DataGridViewCellEventArgs(g.Columns("Info").Index, 3))
               Assert.Equal("Meal left after pressing the oil from soybeans.", Meldungen.Last)
               Dateiname = Path.Combine(Ordner, "Feedcomponents.txt")
               d.SpeichernToolStripButton.PerformClick()
               Assert.Contains("Soybean (meal)", File.ReadAllText(Dateiname))
               d.KopierenToolStripButton.PerformClick()
               Assert.Contains("Soybean (meal)", Clipboard.GetText())
               d.DruckenToolStripButton.PerformClick()
           End Sub)
        GedrucktesPDF(vorher)
        UI(Sub()
               Dim d = MyProject.Forms.FeedComponents
               Pruefe_gedruckte_Tabelle(d.PrintDocument1, d.DruckenToolStripButton, d.ComponentsDataGridView)
               d.HilfeToolStripButton.PerformClick()
               Assert.Contains("selected substance Substance A.", Meldungen.Last)
               ' Done enables the main form again; closing the dialog directly must do the same.
               d.DoneButton.PerformClick()
               Assert.True(Haupt.Enabled)
               Haupt.DetailsButton.PerformClick()
               MyProject.Forms.FeedComponents.Close()
               Assert.True(Haupt.Enabled)
           End Sub)
    End Sub
End Class
