Imports System.Windows.Forms
Imports DietaryBurdenCalculator.My
Imports Xunit

''' <summary>
''' Every test reseeds the database through Starte, so edits made in one test never reach another.
''' </summary>
Public Class Substanzen
    ''' <summary>
    ''' These are the components the seed data offers for Substance A and for Substance C, compared
    ''' with AvailCompListBox after either one is selected.
    ''' </summary>
    Private ReadOnly KomponentenVonA As String() = {"Wheat (grain)", "Maize (grain)", "Barley (grain)", "Soybean (meal)", "Rapeseed (meal)", "Pea (dry seed)", "Alfalfa (meal)"}
    Private ReadOnly KomponentenVonC As String() = {"Maize (grain)", "Soybean (meal)", "Rapeseed (meal)", "Rapeseed (oil)", "Rice (bran)", "Alfalfa (meal)"}

    ''' <summary>
    ''' Cells are addressed as (column, row): column 3 holds the value, column 2 the residue input
    ''' type, and column 0 is only used to move the current row.
    ''' </summary>
    Private Function Formular() As DataGridView
        Return MyProject.Forms.SubstanceData.ResidueDataGridView
    End Function

    <Fact>
    Public Sub Hinzufuegen_listet_waehlt_und_rechnet_mit_den_Werten()
        Starte()
        UI(Sub()
               Haupt.AddButton.PerformClick()
               ' The main form stays disabled while SubstanceData is open and is enabled again
               ' after a successful save.
               Assert.False(Haupt.Enabled)
               Dim s = MyProject.Forms.SubstanceData
               Assert.Equal("", s.NameTextBox.Text)
               Assert.Equal(9, Formular.Rows.Count)
               Assert.Equal({"0", "STMR"}, {Formular()(3, 0).Value, Formular()(2, 0).Value})
               s.SaveButton.PerformClick()
               ' Beantworten records each message box text, so Meldungen.Last is the message of
               ' the refused save.
               Assert.StartsWith("Please enter the name", Meldungen.Last)
               s.NameTextBox.Text = "Substance D"
               Formular()(3, 1).Value = "0,9x"
               s.SaveButton.PerformClick()
               Assert.Contains("is not a number", Meldungen.Last)
               Assert.Equal(3, Haupt.SubstanceListBox.Items.Count)
               Formular()(3, 1).Value = "0.9"
               Formular()(3, 3).Value = "0.5"
               Formular()(3, 6).Value = "0.2"
               ' An empty input type for row 3, Soybean (meal), is refused with the list of
               ' allowed types, and nothing is added to the substance list.
               Formular()(2, 3).Value = ""
               s.SaveButton.PerformClick()
               Assert.Equal("The residue input value of Soybean (meal) is not one of STMR-P, STMR, MRL, HR-P, HR.", Meldungen.Last)
               Assert.Equal(3, Haupt.SubstanceListBox.Items.Count)
               ' Making a cell current loads that row's type into the combo box, and choosing an
               ' item writes it back, so row 1 becomes HR and row 3 MRL.
               Formular().CurrentCell = Formular()(0, 1)
               Assert.Equal("STMR", s.ResidueInputComboBox.SelectedItem)
               s.ResidueInputComboBox.SelectedItem = "HR"
               Formular().CurrentCell = Formular()(0, 3)
               s.ResidueInputComboBox.SelectedItem = "MRL"
               s.SaveButton.PerformClick()
               Assert.True(Haupt.Enabled)
               Assert.Equal("Substance D", Haupt.SubstanceListBox.SelectedItem)
               ' Only rows 1, 3 and 6, the ones given non-zero values, appear as available
               ' components of the new substance.
               Assert.Equal({"Maize (grain)", "Soybean (meal)", "Pea (dry seed)"}, Liste(Haupt.AvailCompListBox))
               Haupt.DetailsButton.PerformClick()
               Assert.Equal({"HR", "MRL", "HR"}, MyProject.Forms.FeedComponents.ComponentsDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(z) z.Cells("ResidueInput").Value))
               MyProject.Forms.FeedComponents.Close()
               Haupt.All_inButton.PerformClick()
               Haupt.OptimizeButton.PerformClick()
               ' The result is computed from the values and types saved above.
               Assert.Equal("Maximum dietary burden based on Substance D is 0.606 mg/kg.", Haupt.ResultRichTextBox.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub Bearbeiten_benennt_um_und_aendert_Rueckstaende()
        Starte()
        UI(Sub()
               Haupt.SubstanceListBox.SelectedIndex = 1
               Haupt.EditButton.PerformClick()
               Dim s = MyProject.Forms.SubstanceData
               Assert.Equal("Substance B", s.NameTextBox.Text)
               ' In the seed data, row 3 of Substance B holds 0.4 with HR-P.
               Assert.Equal({"0.4", "HR-P"}, {Formular()(3, 3).Value, Formular()(2, 3).Value})
               s.NameTextBox.Text = "Substance B2"
               Formular()(3, 1).Value = "0.3"
               Formular()(3, 7).Value = "0"
               Formular().CurrentCell = Formular()(0, 3)
               s.ResidueInputComboBox.SelectedItem = "HR"
               s.SaveButton.PerformClick()
               Assert.Equal({"Substance A", "Substance B2", "Substance C"}, Liste(Haupt.SubstanceListBox))
               Assert.Equal(1, Haupt.SubstanceListBox.SelectedIndex)
               Assert.Equal({"Wheat (grain)", "Maize (grain)", "Barley (grain)", "Soybean (meal)", "Rapeseed (oil)", "Pea (dry seed)"}, Liste(Haupt.AvailCompListBox))
               Haupt.DetailsButton.PerformClick()
               Assert.Equal("HR", MyProject.Forms.FeedComponents.ComponentsDataGridView("ResidueInput", 3).Value)
               MyProject.Forms.FeedComponents.Close()
               ' The save writes the edits to the database file, which the query below reads
               ' directly once the UI step has returned.
               Haupt.SaveToolStripMenuItem.PerformClick()
           End Sub)
        ' Feedstuff keeps each substance's input type in ResidueInputValue_ followed by the
        ' substance's index, which is 1 for Substance B; the HR chosen for Soybean is stored as 4.
        Using cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & Datenbank), cmd As New System.Data.SQLite.SQLiteCommand("SELECT ResidueInputValue_1 FROM Feedstuff WHERE Crop = @Crop", cn)
            cn.Open()
            cmd.Parameters.AddWithValue("@Crop", "Soybean")
            ' ExecuteScalar returns the integer as a Long, so the expected value must be 4L for
            ' Assert.Equal to match.
            Assert.Equal(4L, cmd.ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub Kopieren_uebernimmt_die_Rueckstaende()
        Starte()
        UI(Sub()
               Haupt.SubstanceListBox.SelectedIndex = 2
               Haupt.CopyButton.PerformClick()
               ' Copy appends a substance with the same name at the end, selects it and gives it
               ' the components of Substance C.
               Assert.Equal({"Substance A", "Substance B", "Substance C", "Substance C"}, Liste(Haupt.SubstanceListBox))
               Assert.Equal(3, Haupt.SubstanceListBox.SelectedIndex)
               Assert.Equal(KomponentenVonC, Liste(Haupt.AvailCompListBox))
           End Sub)
    End Sub

    <Fact>
    Public Sub Loeschen_laesst_den_anderen_ihre_Rueckstaende()
        Starte()
        UI(Sub()
               Haupt.SubstanceListBox.SelectedIndex = 1
               Haupt.DelButton.PerformClick()
               Assert.Equal({"Substance A", "Substance C"}, Liste(Haupt.SubstanceListBox))
               Assert.Equal(KomponentenVonC, Liste(Haupt.AvailCompListBox))
               Haupt.SubstanceListBox.SelectedIndex = 0
               Assert.Equal(KomponentenVonA, Liste(Haupt.AvailCompListBox))
               ' Deleting A, the first substance, moves the selection to C and leaves C's residue
               ' data in place.
               Haupt.DelButton.PerformClick()
               Assert.Equal("Substance C", Haupt.SubstanceListBox.SelectedItem)
               Assert.Equal(KomponentenVonC, Liste(Haupt.AvailCompListBox))
               Haupt.All_inButton.PerformClick()
               Haupt.OptimizeButton.PerformClick()
               Assert.Contains("based on Substance C is", Haupt.ResultRichTextBox.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub Speichern_gilt_beim_naechsten_Start_Schliessen_fragt()
        Starte()
        UI(Sub()
               Haupt.SubstanceListBox.SelectedIndex = 0
               Haupt.DelButton.PerformClick()
               Haupt.SaveToolStripMenuItem.PerformClick()
           End Sub)
        ' neueDatenbank:=False keeps the file saved above, so the restart shows that A was
        ' deleted.
        Starte(neueDatenbank:=False)
        UI(Sub()
               Assert.Equal({"Substance B", "Substance C"}, Liste(Haupt.SubstanceListBox))
               Haupt.SubstanceListBox.SelectedIndex = 1
               Assert.Equal(KomponentenVonC, Liste(Haupt.AvailCompListBox))
               Haupt.CopyButton.PerformClick()
               ' The answer is queued before Close, because the save question is a modal box that
               ' the timer answers while Close waits.
               Antworten.Enqueue("No")
               Haupt.Close()
               Assert.Equal("You modified the substance database. Do you want to save?", Meldungen.Last)
           End Sub)
        Assert.True(Beendet())
        Starte(neueDatenbank:=False)
        UI(Sub()
               ' Answering No left the copy unsaved, so two substances remain.
               Assert.Equal(2, Haupt.SubstanceListBox.Items.Count)
               Haupt.CopyButton.PerformClick()
               ' Yes saves the copy, a second Substance B, as the program ends.
               Antworten.Enqueue("Yes")
               Haupt.ExitButton.PerformClick()
           End Sub)
        Assert.True(Beendet())
        Starte(neueDatenbank:=False)
        UI(Sub()
               Assert.Equal({"Substance B", "Substance C", "Substance B"}, Liste(Haupt.SubstanceListBox))
               Haupt.SubstanceListBox.SelectedIndex = 2
               Assert.Equal({"Wheat (grain)", "Barley (grain)", "Soybean (meal)", "Rapeseed (oil)", "Pea (dry seed)", "Rice (bran)"}, Liste(Haupt.AvailCompListBox))
           End Sub)
    End Sub

    <Fact>
    Public Sub Wiederherstellen_bringt_die_Ausgangsdaten_zurueck()
        Starte()
        UI(Sub()
               ' The deletion is saved first, so the restore has a changed file to undo.
               Haupt.DelButton.PerformClick()
               Haupt.SaveToolStripMenuItem.PerformClick()
               ' Yes answers the message box that restoring shows.
               Antworten.Enqueue("Yes")
               Haupt.RestoreOriginalDataBaseToolStripMenuItem.PerformClick()
           End Sub)
        ' The restart keeps the database file, so the seed data it shows comes from the restore
        ' and not from reseeding.
        Starte(neueDatenbank:=False)
        UI(Sub()
               Assert.Equal({"Substance A", "Substance B", "Substance C"}, Liste(Haupt.SubstanceListBox))
               Assert.Equal(KomponentenVonA, Liste(Haupt.AvailCompListBox))
           End Sub)
    End Sub
End Class
