Imports System.IO
Imports System.Windows.Forms
Imports DietaryBurdenCalculator.My
Imports Xunit

''' <summary>
''' Each test drives the Report form through the main form's buttons with PerformClick, inside UI,
''' starting from the seed database.
''' </summary>
Public Class Bericht
    ''' <summary>Substance A, common carp, all components, then Report.</summary>
    Private Function OeffneBericht() As Report
        ' All_in moves every available component of the first substance into the optimization;
        ' without an optimization the report would have no result to show.
        Haupt.All_inButton.PerformClick()
        Haupt.OptimizeButton.PerformClick()
        Haupt.ReportButton.PerformClick()
        ' The default instance from My.Forms is returned. After the form has been closed and
        ' disposed, a later call gets a new one, which the last test relies on.
        Return MyProject.Forms.Report
    End Function

    <Fact>
    Public Sub Bericht_zeigt_Text_Diagramme_und_Tabelle()
        Starte()
        UI(Sub()
               Dim r = OeffneBericht()
               ' The report keeps the main form disabled while it is open.
               Assert.False(Haupt.Enabled)
               Assert.Equal("Substance A", r.SubstanceTextBox.Text)
               Assert.Equal("Common carp", r.SpeciesTextBox.Text)
               Dim text = r.ReportRichTextBox.Text
               ' Shares are printed with two decimals, dry matter with one and residues with three
               ' plus mg/kg. The 0.771 must match the burden checked on the main form.
               For Each teil In {"Version 1.", "Target content for Common carp:", " Crude fat" & vbTab & "7.00%", " Crude protein" & vbTab & "32.00%",
                                 " Barley (grain)" & vbTab & "30.00%", " Fish(meal)" & vbTab & "30.00%", " Wheat (grain)" & vbTab & "88.0%",
                                 " Alfalfa (meal)" & vbTab & "2.000 mg/kg", "is 0.771 mg/kg (dry matter).", " Barley (grain)" & vbTab & "30.00%",
                                 "caused by the individual components is:"}
                   Assert.Contains(teil, text)
               Next
               ' Exactly these two chart choices, in this order. Only Titles(0) is checked, so
               ' switching the choice must leave the new title first.
               Assert.Equal({"Feed composition", "Dietary load"}, r.ChartResultComboBox.Items.Cast(Of String))
               Assert.Equal("Feed composition", r.ResultChart.Titles(0).Text)
               r.ChartResultComboBox.SelectedIndex = 1
               Assert.Equal("Dietary load", r.ResultChart.Titles(0).Text)
               ' 7 components and the 2 unloaded ones; the table's composition adds up to 100 %.
               Assert.Equal(9, r.ResultDataGridView.Rows.Count)
               ' The precision of 1 rounds both sides to one decimal place, so a sum of 99.96
               ' still passes as 100.0. CDbl needs every Composition cell to hold a number.
               Assert.Equal(100, r.ResultDataGridView.Rows.Cast(Of DataGridViewRow).Sum(Function(z) CDbl(z.Cells("Composition").Value)), 1)
           End Sub)
    End Sub

    <Fact>
    Public Sub Rueckstandsart_jeder_Komponente_in_Details_Bericht_und_Tabelle()
        ' One residue input type per seed component, in list order; the details grid and the first
        ' 7 report rows must show the same sequence.
        Dim arten = {"STMR", "STMR", "MRL", "STMR-P", "HR-P", "HR", "MRL"}
        Starte()
        UI(Sub()
               Haupt.DetailsButton.PerformClick()
               Dim g = MyProject.Forms.FeedComponents.ComponentsDataGridView
               Assert.Equal(arten, g.Rows.Cast(Of DataGridViewRow).Select(Function(z) z.Cells("ResidueInput").Value))
               ' Column 0 of these grids is the category.
               Assert.Equal("Pulses", g(0, 5).Value)
               MyProject.Forms.FeedComponents.Close()
               Dim r = OeffneBericht()
               ' Take(7) leaves out the rows of the unloaded components, which follow the loaded
               ' ones.
               Assert.Equal(arten, r.ResultDataGridView.Rows.Cast(Of DataGridViewRow).Take(7).Select(Function(z) z.Cells("ResidueInput").Value))
               Assert.Contains(" Pea (dry seed)" & vbTab & "0.150 mg/kg (HR)", r.ReportRichTextBox.Text)
               Assert.Contains(" Pea (dry seed)" & vbTab & "0.170 mg/kg (HR)", r.ReportRichTextBox.Text)
               Assert.Equal("Pulses", r.ResultDataGridView(0, 5).Value)
           End Sub)
    End Sub

    <Fact>
    Public Sub Tabelle_zeigt_die_Werte_jeder_gewaehlten_Komponente()
        Starte()
        UI(Sub()
               ' Substance B lists 6 components, and indexes 0, 2 and 4 are Wheat, Soybean and
               ' Pea, so those three rows come first, in that order.
               Haupt.SubstanceListBox.SelectedIndex = 1
               For Each k In {0, 2, 4}
                   Haupt.AvailCompListBox.SetSelected(k, True)
               Next
               Haupt.inButton.PerformClick()
               Haupt.OptimizeButton.PerformClick()
               Haupt.ReportButton.PerformClick()
               Dim zeilen = MyProject.Forms.Report.ResultDataGridView.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(z) String.Join(" ", z.Cells("Crop").Value, z.Cells("Lipid").Value, z.Cells("Protein").Value, z.Cells("Residue").Value))
               ' Lipid and protein show two decimals, while the residue appears without padding
               ' (0.4, not 0.40).
               Assert.Equal({"Wheat (grain) 2.00 13.00 0.02", "Soybean (meal) 2.00 50.00 0.4", "Pea (dry seed) 1.50 24.00 0.2"}, zeilen)
           End Sub)
    End Sub

    <Fact>
    Public Sub Hoechstanteil_der_unbelasteten_Komponenten_fuer_Forelle()
        Starte()
        UI(Sub()
               ' Trout changes the caps on the unloaded components: fish meal may reach 60 % here,
               ' against the 30 % seen for carp.
               Haupt.TroutRadioButton.Checked = True
               Dim text = OeffneBericht().ReportRichTextBox.Text
               Assert.Contains(" Fish(meal)" & vbTab & "60.00%", text)
               Assert.Contains(" Fish(oil)" & vbTab & "20.00%", text)
           End Sub)
    End Sub

    <Fact>
    Public Sub Speichern_auf_jedem_Reiter_und_Alles_speichern()
        Starte()
        UI(Sub()
               Dim r = OeffneBericht()
               For Each reiter In {0, 1, 2}
                   r.ResultTabControl.SelectedIndex = reiter
                   ' The tab index picks the extension from the inline array: 0 gives .txt, 1 (the
                   ' chart) gives .jpeg and 2 gives .txt. The test then reads the file at that
                   ' path.
                   Dateiname = Path.Combine(Ordner, "Reiter" & reiter & {".txt", ".jpeg", ".txt"}(reiter))
                   r.SpeichernToolStripButton.PerformClick()
               Next
               Assert.Contains("Dietary Burden Calculation concerning Substance A", File.ReadAllText(Path.Combine(Ordner, "Reiter0.txt")))
               Using bild = Drawing.Image.FromFile(Path.Combine(Ordner, "Reiter1.jpeg"))
                   ' ImageFormat compares by its Guid, so a JPEG loaded from disk equals
                   ' ImageFormat.Jpeg.
                   Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg, bild.RawFormat)
               End Using
               Assert.Contains("Feed Composition (%)", File.ReadAllText(Path.Combine(Ordner, "Reiter2.txt")))

               Dim alle = Path.Combine(Ordner, "alle")
               Directory.CreateDirectory(alle)
               ' Save all writes into RememberMyLastPath.
               RememberMyLastPath = alle
               r.SaveAllToolStripButton1.PerformClick()
               ' The names are ReplaceSpaces of substance, species and chart title, with an empty
               ' title for the text files, hence "__". The ordinal sort puts D (68) before F (70)
               ' before _ (95).
               Assert.Equal({"Substance_A_Common_carp_Dietary_load.jpeg", "Substance_A_Common_carp_Feed_composition.jpeg", "Substance_A_Common_carp__Report.txt", "Substance_A_Common_carp__Table.txt"},
                            Directory.GetFiles(alle).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
           End Sub)
    End Sub

    <Fact>
    Public Sub Kopieren_auf_jedem_Reiter()
        Starte()
        UI(Sub()
               Dim r = OeffneBericht()
               ' Tab 0 copies the report text exactly, tab 1 an image and tab 2 the table as text
               ' with its header.
               r.KopierenToolStripButton.PerformClick()
               Assert.Equal(r.ReportRichTextBox.Text, Clipboard.GetText())
               r.ResultTabControl.SelectedIndex = 1
               r.KopierenToolStripButton.PerformClick()
               Assert.True(Clipboard.ContainsImage())
               r.ResultTabControl.SelectedIndex = 2
               r.KopierenToolStripButton.PerformClick()
               Assert.Contains("Dietary Load (%)", Clipboard.GetText())
           End Sub)
    End Sub

    <Fact>
    Public Sub Drucken_auf_jedem_Reiter()
        Starte()
        UI(Sub() OeffneBericht())
        ' Each print has its own UI call, with the PDF list taken before it, so the file that
        ' print produced can be picked out; only the report tab's text is checked.
        For Each reiter In {0, 1, 2}
            Dim vorher = PDFs()
            UI(Sub()
                   MyProject.Forms.Report.ResultTabControl.SelectedIndex = reiter
                   MyProject.Forms.Report.DruckenToolStripButton.PerformClick()
               End Sub)
            Dim gedruckt = GedrucktesPDF(vorher)
            If reiter = 0 Then Assert.Contains("Dietary Burden Calculation", gedruckt)
        Next
        UI(Sub() Pruefe_gedruckte_Tabelle(MyProject.Forms.Report.PrintDocument1, MyProject.Forms.Report.DruckenToolStripButton, MyProject.Forms.Report.ResultDataGridView))
    End Sub

    <Fact>
    Public Sub Hilfe_Fertig_und_Schliessen()
        Starte()
        UI(Sub()
               Dim r = OeffneBericht()
               r.HilfeToolStripButton.PerformClick()
               ' Help shows a message; only its opening words are compared.
               Assert.StartsWith("This report contains the result", Meldungen.Last)
               r.DoneButton.PerformClick()
               Assert.True(Haupt.Enabled)
               ' The report is reopened after Done and closed by Close instead; that path must
               ' also enable the main form again.
               OeffneBericht().Close()
               Assert.True(Haupt.Enabled)
           End Sub)
    End Sub
End Class
