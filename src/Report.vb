' Shows the results of a dietary burden calculation for the selected substance and fish species in
' three tabs: a text report, a pie chart and a table. The user can save, copy or print whichever
' tab is open. On load, Berichtschreiben builds the report text from shared global arrays and sets
' summe, the total of share times residue over all components. DrawChart and WriteTable divide by
' summe, so Berichtschreiben must run before them. Components listed in OptCompListBox fill the
' first slots of the 1-based arrays, and the unloaded components fill the last
' NumUnloadedComponent slots.
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Report
    Private iPageNum As Integer
    ''' <summary>
    ''' Index in sData of the next report line to print. BeginPrint resets it, and it carries over
    ''' from one PrintPage call to the next so that each page resumes where the previous one
    ''' stopped.
    ''' </summary>
    Private iOffset As Integer
    ''' <summary>
    ''' Line buffer for printing, with slots 0 to 10000, filled by BeginPrint from the rich text
    ''' box's Lines.
    ''' </summary>
    Dim sData(10000) As String
    ''' <summary>
    ''' Number of lines BeginPrint put into sData; report printing stops when iOffset reaches it.
    ''' </summary>
    Dim iArraySize As Integer

    ''' <summary>
    ''' Re-enables the main form before closing; Close also raises FormClosing, which does the same
    ''' again.
    ''' </summary>
    Private Sub DoneButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoneButton.Click
        HauptForm.Enabled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' FormClosing runs whichever way the window is closed, including the title bar button, so the
    ''' main form is enabled again in each of those cases.
    ''' </summary>
    Private Sub Report_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        HauptForm.Enabled = True
    End Sub

    Private Sub Report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DesignCursor(Me)

        ' DrawChart depends on this item order: it tests SelectedIndex 0 for composition and 1 for
        ' load share. Setting index 0 raises SelectedIndexChanged, which draws the composition
        ' view even before summe is set; that view does not divide by summe.
        ChartResultComboBox.Items.Add("Feed composition")
        ChartResultComboBox.Items.Add("Dietary load")
        ChartResultComboBox.SelectedIndex = 0

        SubstanceTextBox.Text = HauptForm.SubstanceListBox.SelectedItem
        ' The species and substance text boxes supply the prefix of every suggested file name when
        ' saving.
        If HauptForm.CarpRadioButton.Checked = True Then SpeciesTextBox.Text = "Common carp" Else SpeciesTextBox.Text = "Rainbow trout"

        ReportRichTextBox.Text = ""
        ' Tab stops at 500, 700 and 800 pixels align the values that Berichtschreiben separates
        ' from their names with vbTab.
        ReportRichTextBox.SelectionTabs = New Integer() {500, 700, 800}
        ' Berichtschreiben also sets summe, which DrawChart and WriteTable divide by, so it has to
        ' run before those two calls.
        ReportRichTextBox.Text = Berichtschreiben.ToString

        ' Selecting all text lets the monospaced font reach every line, and a fixed-width font
        ' keeps the dashed rules and columns aligned.
        ReportRichTextBox.SelectAll()
        ReportRichTextBox.SelectionFont = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)

        DrawChart()
        WriteTable()

        DoneButton.Select()
    End Sub

    ''' <summary>
    ''' Builds the full report text from the main form's selections and the shared calculation
    ''' arrays. It writes a header, an INPUT section (target contents, maximum contents, dry matter
    ''' and residues) and a RESULTS section (maximum burden, feed composition and load shares). As a
    ''' side effect it recomputes summe.
    ''' </summary>
    Public Function Berichtschreiben() As StringBuilder

        Dim Bericht As StringBuilder = New StringBuilder
        Dim Komponente As Integer
        Dim Index_unloaded As Integer

        '  Kopfdaten einfügen

        Bericht.AppendLine("----------------------------------------------------------------------")
        Bericht.AppendLine("Dietary Burden Calculation" + " concerning " + HauptForm.SubstanceListBox.SelectedItem)
        Bericht.AppendLine()
        Bericht.AppendLine(InfoScreen.ApplicationTitle.Text)
        Bericht.AppendLine(InfoScreen.Version.Text)
        Bericht.AppendLine(InfoScreen.ImeLabel.Text)
        Bericht.Append("----------------------------------------------------------------------")
        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.Append("INPUT")
        Bericht.AppendLine()
        Bericht.Append("=====")
        Bericht.AppendLine()
        Bericht.AppendLine()

        ' Bedarfswerte einfügen

        If HauptForm.CarpRadioButton.Checked = True Then
            Bericht.Append("Target content for Common" + " " + "carp" + ":")
            Bericht.AppendLine()
        Else
            Bericht.Append("Target content for Rainbow trout" + ":")
            Bericht.AppendLine()
        End If

        Bericht.Append(" " + "Crude fat" + vbTab + Format(Bedarf(1), "0.00") + "%")
        Bericht.AppendLine()
        Bericht.Append(" " + "Crude protein" + vbTab + Format(Bedarf(2), "0.00") + "%")

        Bericht.AppendLine()
        Bericht.AppendLine()

        ' Restriktionen einfügen

        Bericht.Append("Maximum principal content of components in the diet" + ":")
        Bericht.AppendLine()

        ' List items are 0-based, while Restriktion, Trockenmasse, Zielfunktion and Ergebnisvektor
        ' are 1-based, hence Komponente + 1.
        For Komponente = 0 To HauptForm.OptCompListBox.Items.Count - 1
            Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + Format(Restriktion(Komponente + 1), "0.00") + "%")
            Bericht.AppendLine()
        Next Komponente

        ' Unloaded components sit at the end of the 1-based arrays. With
        ' AnzahlbenutzteFutterkomponenten 7 and NumUnloadedComponent 2, Index_unloaded 1 reads
        ' slot 6 and Index_unloaded 2 reads slot 7. They have no OptCompListBox item, so their
        ' name and commodity come from the UnloadedComponent arrays.
        For Index_unloaded = 1 To NumUnloadedComponent
            Bericht.Append(" " + UnloadedComponent_Name(Index_unloaded) + "(" + UnloadedComponent_Commodity(Index_unloaded) + ")" + vbTab + Format(Restriktion(AnzahlbenutzteFutterkomponenten - (NumUnloadedComponent - Index_unloaded)), "0.00") + "%")
            Bericht.AppendLine()
        Next

        ' Trockenmasse einfügen

        Bericht.AppendLine()
        Bericht.Append("Percent dry matter of components" + ":")
        Bericht.AppendLine()

        ' A dry matter of 0 is shown as a dash rather than as 0.0%.
        For Komponente = 0 To HauptForm.OptCompListBox.Items.Count - 1
            If Trockenmasse(Komponente + 1) <> 0 Then
                Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + Format(Trockenmasse(Komponente + 1), "0.0") + "%")
                Bericht.AppendLine()
            Else
                Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + "-")
                Bericht.AppendLine()
            End If
        Next Komponente

        Bericht.AppendLine()
        Bericht.Append(HauptForm.SubstanceListBox.SelectedItem + " residues in the components" + ":")
        Bericht.AppendLine()

        For Komponente = 0 To HauptForm.OptCompListBox.Items.Count - 1
            ' Converts the dry-matter residue to an as-fed value by scaling it with the dry-matter
            ' percent; for example, 0.5 mg/kg at 88% dry matter gives 0.440 mg/kg. Without a
            ' dry-matter value, the residue is printed unscaled.
            If Trockenmasse(Komponente + 1) <> 0 Then
                Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + Format(Zielfunktion(Komponente + 1) * Trockenmasse(Komponente + 1) / 100, "0.000") + " mg/kg " + "(" + ArtSchadstoffwertName(BenutzteArtSchadstoff(Komponente + 1)) + ")")
                Bericht.AppendLine()
            Else
                Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + Format(Zielfunktion(Komponente + 1), "0.000") + " mg/kg " + "(" + ArtSchadstoffwertName(BenutzteArtSchadstoff(Komponente + 1)) + ")")
                Bericht.AppendLine()
            End If
        Next Komponente

        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.Append(HauptForm.SubstanceListBox.SelectedItem + " residues in the components (dry matter)" + ":")
        Bericht.AppendLine()

        For Komponente = 0 To HauptForm.OptCompListBox.Items.Count - 1
            Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + Format(Zielfunktion(Komponente + 1), "0.000") + " mg/kg " + "(" + ArtSchadstoffwertName(BenutzteArtSchadstoff(Komponente + 1)) + ")")
            Bericht.AppendLine()
        Next Komponente

        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.Append("RESULTS")
        Bericht.AppendLine()
        Bericht.Append("=======")
        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.Append(" " + "Maximum dietary" + " " + "burden based on" + " " + HauptForm.SubstanceListBox.SelectedItem + " is " + Format(Schadstoffgehalt, "0.000") + " mg/kg" + " " + "(dry matter)" + ".")
        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.Append("The respective composition of the feed" + " " + "is" + ":")
        Bericht.AppendLine()
        ' summe is reset here and then accumulated over every component, listed and unloaded, as
        ' share times dry-matter residue. It is the denominator of the load percentages here, in
        ' DrawChart and in WriteTable.
        summe = 0
        For Komponente = 0 To HauptForm.OptCompListBox.Items.Count - 1
            Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + Format(Ergebnisvektor(Komponente + 1), "0.00") + "%")
            Bericht.AppendLine()
            summe = summe + Ergebnisvektor(Komponente + 1) * Zielfunktion(Komponente + 1)
        Next Komponente

        For Index_unloaded = 1 To NumUnloadedComponent
            Bericht.Append(" " + UnloadedComponent_Name(Index_unloaded) + "(" + UnloadedComponent_Commodity(Index_unloaded) + ")" + vbTab + Format(Ergebnisvektor(AnzahlbenutzteFutterkomponenten - (NumUnloadedComponent - Index_unloaded)), "0.00") + "%")
            Bericht.AppendLine()
            summe = summe + Ergebnisvektor(AnzahlbenutzteFutterkomponenten - (NumUnloadedComponent - Index_unloaded)) * Zielfunktion(AnzahlbenutzteFutterkomponenten - (NumUnloadedComponent - Index_unloaded))
        Next
        Bericht.AppendLine()
        Bericht.AppendLine()
        Bericht.Append("The" + " " + "dietary load" + " " + "of" + " " + HauptForm.SubstanceListBox.SelectedItem + " " + "caused by the individual components" + " " + "is" + ":")
        Bericht.AppendLine()

        ' Each load share is a component's share times residue over summe, as a percent. For
        ' example, shares of 60% and 40% with residues of 2 and 0.5 mg/kg give summe 140 and loads
        ' of 85.71% and 14.29%. Listed and unloaded lines together add up to 100%.
        For Komponente = 0 To HauptForm.OptCompListBox.Items.Count - 1
            Bericht.Append(" " + HauptForm.OptCompListBox.Items(Komponente) + vbTab + Format(Ergebnisvektor(Komponente + 1) * Zielfunktion(Komponente + 1) / summe * 100, "0.00") + "%")
            Bericht.AppendLine()
        Next

        For Index_unloaded = 1 To NumUnloadedComponent
            Bericht.Append(" " + UnloadedComponent_Name(Index_unloaded) + "(" + UnloadedComponent_Commodity(Index_unloaded) + ")" + vbTab + Format(Ergebnisvektor(AnzahlbenutzteFutterkomponenten - (NumUnloadedComponent - Index_unloaded)) * Zielfunktion(AnzahlbenutzteFutterkomponenten - (NumUnloadedComponent - Index_unloaded)) / summe * 100, "0.00") + "%")
            Bericht.AppendLine()
        Next

        Return Bericht

    End Function

    ''' <summary>
    ''' Fills Vektor with the values for the chosen view and redraws ResultChart as a single pie. It
    ''' runs on load and on every ChartResultComboBox change.
    ''' </summary>
    Public Sub DrawChart()

        Dim Komponente As Integer
        Dim nindex, nindex_unloaded As Integer

        ' Index 0 plots the feed composition directly. Index 1 plots each component's percent of
        ' the dietary load using the report's formula, so it relies on summe from
        ' Berichtschreiben.
        If ChartResultComboBox.SelectedIndex = 0 Then
            For Komponente = 1 To AnzahlbenutzteFutterkomponenten Step 1
                Vektor(Komponente) = Ergebnisvektor(Komponente)
            Next
        End If

        If ChartResultComboBox.SelectedIndex = 1 Then
            For Komponente = 1 To AnzahlbenutzteFutterkomponenten Step 1
                Vektor(Komponente) = Ergebnisvektor(Komponente) * Zielfunktion(Komponente) / summe * 100
            Next
        End If

        With ResultChart

            ' The chart is rebuilt from scratch each time, so switching views leaves no old
            ' series, titles or areas behind.
            If .Series.Count > 0 Then .Series.Clear()
            If .Titles.Count > 0 Then .Titles.Clear()
            .ChartAreas.Clear()
            .ChartAreas.Add("0")

            ' A single series is added and is addressed as Series(0) from here on.
            .Series.Add(1)
            .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
            .Titles.Add(ChartResultComboBox.SelectedItem)
            .Titles(0).Font = New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold)

            ' Listed components take slots 1 to AnzahlbenutzteFutterkomponenten minus
            ' NumUnloadedComponent, and slot nindex maps to list item nindex - 1. Slices are added
            ' only for positive values, so absent components get no empty slice.
            For nindex = 1 To (AnzahlbenutzteFutterkomponenten - NumUnloadedComponent) Step 1
                If Vektor(nindex) > 0 Then
                    .Series(0).Points.AddXY(HauptForm.OptCompListBox.Items(nindex - 1), Vektor(nindex))
                End If
            Next nindex

            ' Unloaded components are read from the slots after the listed items, and their labels
            ' come from UnloadedComponent_Name.
            For nindex_unloaded = 1 To NumUnloadedComponent Step 1
                If Vektor(HauptForm.OptCompListBox.Items.Count + nindex_unloaded) > 0 Then
                    .Series(0).Points.AddXY(UnloadedComponent_Name(nindex_unloaded), Vektor(HauptForm.OptCompListBox.Items.Count + nindex_unloaded))
                End If
            Next
            ' Disable the automatic pie labels.
            .Series(0)("PieLabelStyle") = "Disabled"
        End With

    End Sub

    ''' <summary>
    ''' Builds the results table with one row per listed component and then one row per unloaded
    ''' component. The columns are category, name, lipid, protein, maximum, residue input type,
    ''' residue, composition and load share. Columns are added on every call, and Report_Load calls
    ''' this once per form.
    ''' </summary>
    Public Sub WriteTable()

        Dim NumFeedComp, component, nindex_unloaded, Spalte As Integer

        With ResultDataGridView

            .Columns.Add("Cat", "Category")
            .Columns.Add("Crop", "Crop (commodity)")
            .Columns.Add("Lipid", "CL (%)")
            .Columns.Add("Protein", "CP (%)")
            .Columns.Add("Max", "Max (%)")
            .Columns.Add("ResidueInput", "Residue input value")
            .Columns.Add("Residue", "Residue (mg/kg)")
            .Columns.Add("Composition", "Feed Composition (%)")
            .Columns.Add("Load", "Dietary Load (%)")

            For component = 0 To HauptForm.OptCompListBox.Items.Count - 1 Step 1
                ' Datenmatrix row 1 holds lipid and row 2 holds protein. The residue row is the
                ' selected substance's list index + 3, so the first substance reads row 3.
                ' Datenmatrix is in the order of AvailCompListBox, so the column is found there by
                ' text, as Laden does.
                Spalte = HauptForm.AvailCompListBox.Items.IndexOf(HauptForm.OptCompListBox.Items(component)) + 1
                ' The load column uses the same share-times-residue-over-summe formula as the
                ' report.
                .Rows.Add(Kategorie(component + 1), HauptForm.OptCompListBox.Items(component), Format(Datenmatrix(1, Spalte), "0.00"), Format(Datenmatrix(2, Spalte), "0.00"), Format(Restriktion(component + 1), "0.00"), ArtSchadstoffwertName(BenutzteArtSchadstoff(component + 1)), Format(Datenmatrix(HauptForm.SubstanceListBox.SelectedIndex + 3, Spalte), ""), Format(Ergebnisvektor(component + 1), "0.00"), Format(Ergebnisvektor(component + 1) * Zielfunktion(component + 1) / summe * 100, "0.00"))
            Next
            ' Unloaded rows follow the listed ones, so each unloaded row's array slot is its
            ' 1-based position plus the listed count.
            NumFeedComp = HauptForm.OptCompListBox.Items.Count

            For nindex_unloaded = 1 To NumUnloadedComponent Step 1
                ' Lipid and protein for unloaded components come from the UnloadedComponent
                ' arrays, and the residue cell holds the literal 0.
                .Rows.Add(UnloadedComponent_Category(nindex_unloaded), UnloadedComponent_Name(nindex_unloaded) + " (" + UnloadedComponent_Commodity(nindex_unloaded) + ")", Format(UnloadedComponent_Lipid(nindex_unloaded), "0.00"), Format(UnloadedComponent_Protein(nindex_unloaded), "0.00"), Format(Restriktion(nindex_unloaded + NumFeedComp), "0.00"), ArtSchadstoffwertName(BenutzteArtSchadstoff(nindex_unloaded)), "0", Format(Ergebnisvektor(nindex_unloaded + NumFeedComp), "0.00"), Format(Ergebnisvektor(nindex_unloaded + NumFeedComp) * Zielfunktion(nindex_unloaded + NumFeedComp) / summe * 100, "0.00"))
            Next

            ' Read-only, so cells cannot be edited before the table is exported, copied or
            ' printed.
            .ReadOnly = True
        End With

    End Sub

    ''' <summary>
    ''' Redraws on each selection change; SaveAllToolStripButton1_Click relies on this to save one
    ''' image per chart view.
    ''' </summary>
    Private Sub ChartResultComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartResultComboBox.SelectedIndexChanged
        DrawChart()
    End Sub

    ''' <summary>
    ''' Saves whatever the open tab shows: tab 0 the report as plain text, tab 1 the chart as a JPEG
    ''' and tab 2 the table as tab-separated text. Each successful save stores the folder in
    ''' RememberMyLastPath, which the save-all button uses as its starting folder.
    ''' </summary>
    Private Sub SpeichernToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripButton.Click

        Dim saveDialog As New System.Windows.Forms.SaveFileDialog
        Dim candidate As String = ""

        candidate = SubstanceTextBox.Text + "_" + SpeciesTextBox.Text + "_"

        Select Case ResultTabControl.SelectedIndex

            Case 0

                saveDialog.Filter = "txt files (*.txt)|*.txt"
                saveDialog.FilterIndex = 2

                saveDialog.FileName = candidate + "_Report"

                If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    ReportRichTextBox.SaveFile(saveDialog.FileName, RichTextBoxStreamType.PlainText)
                    RememberMyLastPath = Path.GetDirectoryName(saveDialog.FileName)

                End If

            Case 1

                saveDialog.Filter = "jpeg files (*.jpeg)|*.jpeg"
                saveDialog.FilterIndex = 2

                ' The chart file name ends with the current view's title, so composition and load
                ' images get different names.
                candidate = candidate + ChartResultComboBox.SelectedItem.ToString
                saveDialog.FileName = ReplaceSpaces(candidate)

                If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    ' The chart is rendered to JPEG in memory and loaded into a Bitmap, which
                    ' writes the file. The Using blocks dispose of the stream and the bitmap.
                    Using ms As New MemoryStream
                        ResultChart.SaveImage(ms, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Jpeg)
                        Using bm As New Bitmap(ms)
                            bm.Save(saveDialog.FileName)
                        End Using
                    End Using

                    RememberMyLastPath = Path.GetDirectoryName(saveDialog.FileName)

                End If

            Case 2
                saveDialog.Filter = "txt files (*.txt)|*.txt"
                saveDialog.FilterIndex = 2

                'Generate the target path file name.
                saveDialog.FileName = candidate + "_Table"

                If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                    Dim strm As StreamWriter
                    Dim iCol As Integer
                    Dim iRow As Integer

                    ' Writes the header texts and then each row's cell values, each value followed
                    ' by a tab and one line per row. The Using block closes the file even if a
                    ' write fails.
                    strm = New StreamWriter(Path.GetFullPath(saveDialog.FileName))

                    Using (strm)
                        For iCol = 0 To ResultDataGridView.ColumnCount - 1
                            strm.Write(ResultDataGridView.Columns(iCol).HeaderText & vbTab)
                        Next iCol
                        strm.WriteLine()

                        For iRow = 0 To ResultDataGridView.RowCount - 1
                            For iCol = 0 To ResultDataGridView.ColumnCount - 1
                                strm.Write(ResultDataGridView.Item(iCol, iRow).Value.ToString & vbTab)
                            Next iCol
                            strm.WriteLine()
                        Next iRow

                    End Using

                    RememberMyLastPath = Path.GetDirectoryName(saveDialog.FileName)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Copies the open tab to the clipboard: the report text, the chart image or the whole table
    ''' with headers. The clipboard is cleared first so nothing from an earlier copy remains.
    ''' </summary>
    Private Sub KopierenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopierenToolStripButton.Click
        Dim feld As Object
        Clipboard.Clear()

        Select Case ResultTabControl.SelectedIndex

            Case 0
                Clipboard.SetText(ReportRichTextBox.Text)

            Case 1

                Using ms As New MemoryStream
                    ResultChart.SaveImage(ms, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Jpeg)
                    Using bm As New Bitmap(ms)
                        ' Mono's clipboard keeps the image itself, so it gets a copy that outlives bm.
                        Clipboard.SetImage(New Bitmap(bm))
                    End Using
                End Using

            Case 2

                With ResultDataGridView

                    .MultiSelect = True
                    .SelectAll()

                    ' EnableAlwaysIncludeHeaderText puts the column headers into the copied data,
                    ' and the True argument keeps the data on the clipboard after the application
                    ' exits.
                    .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText

                    Clipboard.SetDataObject(.GetClipboardContent(), True)

                    ' Each cell is deselected again so the grid looks unchanged after copying.
                    ' Because feld is an Object, the Selected property is set late bound at run
                    ' time.
                    For Each feld In ResultDataGridView.SelectedCells
                        feld.selected = False
                    Next
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Prints in landscape once the user confirms the print dialog; Print raises BeginPrint once
    ''' and then PrintPage for each page.
    ''' </summary>
    Private Sub DruckenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripButton.Click

        PrintDocument1.DefaultPageSettings.Landscape = True
        PrintDialog1.Document = PrintDocument1

        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Takes a snapshot of the report lines and resets iOffset, so each print job starts from the
    ''' first line.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        iArraySize = 0
        iOffset = 0
        Dim sText As String
        For Each sText In ReportRichTextBox.Lines
            sData(iArraySize) = sText
            iArraySize = iArraySize + 1
        Next
    End Sub

    ''' <summary>
    ''' Draws one page for the open tab. The chart and the table each print on one page from the top
    ''' left corner of the page, not inside the margins. The report text is split over as many pages
    ''' as needed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal Sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        'Prints the chart, the table or the report text, depending on the selected tab.
        If ResultTabControl.SelectedIndex = 1 Then

            ' Mono's clipboard gives no image back, so the image is copied directly instead of
            ' through the clipboard. Chart and table print on a single page only.
            Dim newBm As Bitmap
            Using ms As New MemoryStream
                ResultChart.SaveImage(ms, System.Windows.Forms.DataVisualization.Charting.ChartImageFormat.Jpeg)
                Using bm As New Bitmap(ms)
                    newBm = New Bitmap(bm)
                End Using
            End Using

            e.Graphics.DrawImage(newBm, 0, 0)
            newBm.Dispose()

        End If

        If ResultTabControl.SelectedIndex = 2 Then

            ' Takes the table as the input and prints it out.
            With ResultDataGridView
                Dim iColCount As Integer = .Columns.Count
                Dim iRowCount As Integer = .Rows.Count
                Dim iColIdx As Integer
                Dim iRowIdx As Integer
                Dim iImageWidth As Integer = 0
                Dim iImageHeight As Integer = 0

                ' The bitmap is sized to the sum of column widths, and of the header and row
                ' heights, plus 10 for padding.
                For iColIdx = 0 To iColCount - 1
                    iImageWidth += .Columns(iColIdx).Width
                Next
                For iRowIdx = 0 To iRowCount - 1
                    iImageHeight += .Rows(iRowIdx).Height
                Next

                'Increase the width and height of the area to compensate for padding.
                iImageWidth += 10
                ' The header row height is added separately because the Rows loop covers only data
                ' rows.
                iImageHeight += .ColumnHeadersHeight + 10

                'Calculate and store the size of the resulting image.
                Dim resultBitmap As New Drawing.Bitmap(iImageWidth, iImageHeight)

                'Draw the contents of the DataGridView to the specified bitmap.
                .DrawToBitmap(resultBitmap, _
                              New System.Drawing.Rectangle(0, 0, _
                                                           iImageWidth, _
                                                           iImageHeight))

                e.Graphics.DrawImage(resultBitmap, 0, 0)
                resultBitmap.Dispose()
            End With

        End If

        If ResultTabControl.SelectedIndex = 0 Then

            Dim marginBounds As RectangleF
            Dim leftMargin As Single
            Dim topMargin As Single
            Dim myBrush As Brush
            Dim fontHeight As Single

            With ReportRichTextBox
                marginBounds = e.MarginBounds
                leftMargin = marginBounds.Left
                topMargin = marginBounds.Top
                myBrush = New SolidBrush(.ForeColor)
                fontHeight = .Font.GetHeight(e.Graphics)

                iPageNum = iPageNum + 1

                'Print each line of the file.
                Do While (topMargin + fontHeight) < marginBounds.Bottom And iOffset < iArraySize
                    e.Graphics.DrawString(sData(iOffset), .Font, myBrush, _
                        leftMargin, topMargin)

                    iOffset = iOffset + 1
                    topMargin = topMargin + fontHeight
                Loop

                'If more lines exist, print another page.
                If iOffset < iArraySize Then
                    e.HasMorePages = True
                End If
                myBrush.Dispose()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Saves every output at once into a chosen folder: one JPEG per chart view, the table as
    ''' tab-separated text and the report as plain text. The file names are built from the substance
    ''' and the species.
    ''' </summary>
    Private Sub SaveAllToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAllToolStripButton1.Click

        Dim saveFolder As New System.Windows.Forms.FolderBrowserDialog
        Dim myCandidate As String = ""
        Dim myActualItem As Integer

        Dim i, icol, irow As Integer

        saveFolder.SelectedPath = RememberMyLastPath
        ' The current chart view is remembered so it can be restored after the loop switches
        ' through all views.
        myActualItem = ChartResultComboBox.SelectedIndex

        Dim candidate As String = ""
        candidate = ReplaceSpaces(SubstanceTextBox.Text) + "_" + ReplaceSpaces(SpeciesTextBox.Text) + "_"

        If saveFolder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            For i = 0 To ChartResultComboBox.Items.Count - 1
                ' Setting SelectedIndex raises SelectedIndexChanged, which redraws ResultChart, so
                ' SaveChart receives the chart for view i.
                ChartResultComboBox.SelectedIndex = i
                myCandidate = saveFolder.SelectedPath + "\" + candidate + ReplaceSpaces(ChartResultComboBox.SelectedItem.ToString) + ".jpeg"
                SaveChart(ResultChart, myCandidate)
            Next i

            myCandidate = saveFolder.SelectedPath + "\" + candidate + "_" + "Table" + ".txt"

            Dim strm As StreamWriter

            strm = New StreamWriter(myCandidate)

            ' Uses the same tab-separated layout as the single-table save.
            Using (strm)
                For icol = 0 To ResultDataGridView.ColumnCount - 1
                    strm.Write(ResultDataGridView.Columns(icol).HeaderText & vbTab)
                Next icol
                strm.WriteLine()

                For irow = 0 To ResultDataGridView.RowCount - 1
                    For icol = 0 To ResultDataGridView.ColumnCount - 1
                        strm.Write(ResultDataGridView.Item(icol, irow).Value.ToString & vbTab)
                    Next icol
                    strm.WriteLine()
                Next irow
            End Using

            myCandidate = saveFolder.SelectedPath + "\" + candidate + "_" + "Report" + ".txt"
            ReportRichTextBox.SaveFile(myCandidate, RichTextBoxStreamType.PlainText)

            RememberMyLastPath = saveFolder.SelectedPath
            ' Restoring the index raises SelectedIndexChanged again and redraws the view the user
            ' had open.
            ChartResultComboBox.SelectedIndex = myActualItem

        End If

    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Shows a short help text that names the selected substance and the fish species chosen on the
    ''' main form.
    ''' </summary>
    Private Sub HilfeToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HilfeToolStripButton.Click
        Dim messageText As String
        Dim messageCaption As String
        Dim messageButton As MessageBoxButtons

        messageText = "This report contains the result of the maximum dietary burden calculation based on the residues on " & HauptForm.SubstanceListBox.SelectedItem & " considering the target needs of the aquaculture fish species "
        If HauptForm.CarpRadioButton.Checked = True Then
            messageText = messageText + "common carp."
        Else
            messageText = messageText + "rainbow trout."
        End If
        messageText = messageText + " It is possible to save, copy or print the results by clicking at the respective tool strip items."

        messageCaption = "Information"
        messageButton = MessageBoxButtons.OK

        MessageBox.Show(messageText, messageCaption, messageButton)
    End Sub
End Class
