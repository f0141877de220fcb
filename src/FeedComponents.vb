''' <summary>
''' The form lists one row per entry of the main form's available-components list, filling each row
''' from shared data arrays and from the substance chosen on the main form. Load builds the grid
''' through WriteTable, and the print, save and copy handlers then read that grid back. Printing and
''' copying hide the Info button column for the duration and restore it afterwards. Clicking an Info
''' button shows that row's stored description. Closing the form by any route re-enables the main
''' form.
''' </summary>
Public Class FeedComponents
    Private Sub FeedComponents_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Done also sets this before calling Close, so it runs twice on that path, which has no
        ' further effect.
        HauptForm.Enabled = True
    End Sub

    Private Sub FeedComponents_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call DesignCursor(Me)
        ' WriteTable adds columns without clearing any, so it is run once per form instance.
        Call WriteTable()
    End Sub

    Private Sub DruckenToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DruckenToolStripButton.Click
        ' Set before the dialog opens so that the dialog shows landscape as the current choice.
        PrintDocument1.DefaultPageSettings.Landscape = True
        PrintDialog1.Document = PrintDocument1

        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

    End Sub
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        With ComponentsDataGridView
            ' Hidden so the buttons are not drawn into the page image. It is made visible again at
            ' the end.
            .Columns("Info").Visible = False
            Dim cols As Integer = .Columns.Count
            Dim rws As Integer = .Rows.Count

            Dim h As Integer
            Dim w As Integer = 0

            For i As Integer = 0 To cols - 1
                w += .Columns(i).Width
            Next i

            For j As Integer = 0 To rws - 1
                ' h starts at zero, because an Integer declared without a value is zero.
                h = h + .Rows(j).Height
            Next j
            ' The bitmap is the sum of column widths, and of the header and row heights, plus a
            ' 10 px margin, e.g. a 24 px header and three 24 px rows give h = 106.
            h = h + .ColumnHeadersHeight + 10
            w = w + 10
            Dim bm As New Bitmap(w, h)
            ' The grid is rendered as it looks on screen into a single bitmap. That bitmap is
            ' placed at the page origin, and HasMorePages is never set, so printing produces one
            ' page.
            .DrawToBitmap(bm, New Rectangle(0, 0, w, h))

            e.Graphics.DrawImage(bm, 0, 0)
            ' The bitmap is released as soon as it has been drawn, since each printed page
            ' allocates a new one.
            bm.Dispose()
            .Columns("Info").Visible = True
        End With
    End Sub


    ''' <summary>
    ''' Columns are added in the same order as the values passed to Rows.Add. The data arrays are
    ''' indexed from one, so list item i reads index i+1.
    ''' </summary>
    Public Sub WriteTable()
        With ComponentsDataGridView
            .Columns.Add("Cat", "Category")
            .Columns.Add("Crop", "Crop (commodity)")
            .Columns.Add("Lipid", "CL (%)")
            .Columns.Add("Protein", "CP (%)")
            .Columns.Add("DM", "DM (%)")
            .Columns.Add("MaxCarp", "Carp (max % of diet)")
            .Columns.Add("MaxTrout", "Trout (max % of diet)")
            .Columns.Add("ResidueInput", "Residue input value")
            .Columns.Add("Residue", "Residue (mg/kg)")

            Dim iconColumn As New DataGridViewButtonColumn()
            iconColumn.Name = "Info"
            iconColumn.HeaderText = "Information"
            iconColumn.Text = "Information"

            iconColumn.UseColumnTextForButtonValue = True

            .Columns.Add(iconColumn)

            For i As Integer = 0 To HauptForm.AvailCompListBox.Items.Count - 1
                ' Datenmatrix rows 1 and 2 hold lipid and protein, and substance residues start at
                ' row 3. For example, substance index 0 reads row 3.
                .Rows.Add(Kategoriedatenmatrix(i + 1), HauptForm.AvailCompListBox.Items(i), Format(Datenmatrix(1, i + 1), "0.00"), Format(Datenmatrix(2, i + 1), "0.00"), Format(Trockenmassedatenmatrix(i + 1), "0.00"), _
                           Format(Restriktionsdatenmatrix(i + 1, 0), "0.00"), Format(Restriktionsdatenmatrix(i + 1, 1), "0.00"), _
                           ArtSchadstoffwertName(ArtSchadstoffdatenmatrix(i + 1)), Format(Datenmatrix(HauptForm.SubstanceListBox.SelectedIndex + 3, i + 1), ""))
            Next i
            ' Set after the rows are added, so users cannot edit the values that are later
            ' printed, saved or copied.
            .ReadOnly = True
        End With
    End Sub

    Private Sub DoneButton_Click(sender As System.Object, e As System.EventArgs) Handles DoneButton.Click
        HauptForm.Enabled = True
        Me.Close()
    End Sub

    Private Sub SpeichernToolStripButton_Click(sender As Object, e As System.EventArgs) Handles SpeichernToolStripButton.Click
        Dim f As New SaveFileDialog
        f.Filter = "txt files (*.txt)|*.txt"
        f.FilterIndex = 2
        f.FileName = "Feedcomponents.txt"
        If f.ShowDialog() = DialogResult.OK Then
            Using writer As New System.IO.StreamWriter(System.IO.Path.GetFullPath(f.FileName))
                ' The loop stops at ColumnCount - 2, which leaves out the Info button column
                ' because it is the last column added.
                For i As Integer = 0 To ComponentsDataGridView.ColumnCount - 2
                    writer.Write(ComponentsDataGridView.Columns(i).HeaderText + vbTab)
                Next

                writer.WriteLine()
                For i As Integer = 0 To ComponentsDataGridView.RowCount - 1
                    For j As Integer = 0 To ComponentsDataGridView.ColumnCount - 2
                        ' Each cell is followed by a tab, including the last one, so every line
                        ' ends with a tab before its line break.
                        writer.Write(ComponentsDataGridView(j, i).Value.ToString + vbTab)

                    Next
                    writer.WriteLine()
                Next
            End Using
            ' The folder of the saved file is kept in RememberMyLastPath, but only after a
            ' successful save.
            RememberMyLastPath = IO.Path.GetDirectoryName(f.FileName)
        End If
    End Sub

    Private Sub KopierenToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles KopierenToolStripButton.Click
        With ComponentsDataGridView
            ' Hidden so that GetClipboardContent, which takes only visible cells, leaves out the
            ' button column.
            .Columns("Info").Visible = False
            .MultiSelect = True
            .SelectAll()
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            ' Passing True keeps the copied data on the clipboard after the application exits.
            Clipboard.SetDataObject(.GetClipboardContent, True)
            ' This clears the selection that SelectAll left behind, so the grid no longer looks
            ' selected.
            For Each cell In .SelectedCells
                cell.selected() = False
            Next
            .Columns("Info").Visible = True

        End With
    End Sub

    Private Sub HilfeToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles HilfeToolStripButton.Click
        Dim InformationText As String = "A feed component is characterized by its percentages of protein and lipid concentrate (in dry matter), its dry matter contents and the maximum percentages of diet in feed for common carp respectively rainbow trout, as well as the residue input value and residue value. This table contains all feed components that have a positive residue value entry (greater than zero) with respect to the selected substance " + HauptForm.SubstanceListBox.SelectedItem + "."
        Dim InformationCaption As String = "Information"
        Dim InformationButtons As MessageBoxButtons = MessageBoxButtons.OK
        MessageBox.Show(InformationText, InformationCaption, InformationButtons)
    End Sub

    Private Sub ComponentsDataGridView_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ComponentsDataGridView.CellClick
        ' Clicks on the header row, where RowIndex is -1, or on any column other than Info do
        ' nothing.
        If e.RowIndex < 0 Or Not e.ColumnIndex = ComponentsDataGridView.Columns("Info").Index Then
        Else
            Dim InformationText As String
            ' UsedDescription is indexed from one, matching the i+1 offset WriteTable uses for
            ' rows.
            InformationText = UsedDescription(e.RowIndex + 1)
            Dim InformationCaption As String = "Information"
            Dim InformationButtons As MessageBoxButtons = MessageBoxButtons.OK
            ' If a component has an empty description, no message box is shown.
            If InformationText.Length > 0 Then
                MessageBox.Show(InformationText, InformationCaption, InformationButtons)
            End If

        End If
    End Sub

End Class
