''' <summary>
''' Adds a substance (AddSubstance = True) or edits the selected one: its name and, for every feed
''' component, the residue input type and the residue in mg/kg.
''' </summary>
Public Class SubstanceData
    Private Sub SubstanceData_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        HauptForm.Enabled = True
    End Sub

    Private Sub SubstanceData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DesignCursor(Me)
        Dim Index As Integer = HauptForm.SubstanceListBox.SelectedIndex
        ResidueInputComboBox.Items.AddRange(ArtSchadstoffwertName)

        If AddSubstance = True Then
            NameTextBox.Text = ""
        Else
            NameTextBox.Text = HauptForm.SubstanceListBox.SelectedItem
        End If

        For j = 1 To AnzahlFutterkomponenten
            If AddSubstance = True Then
                ResidueDataGridView.Rows.Add(Futternamematrix(j), Commoditymatrix(j), ArtSchadstoffwertName(DefaultSchadstoffwert(j)), "0")
            Else
                ResidueDataGridView.Rows.Add(Futternamematrix(j), Commoditymatrix(j), ArtSchadstoffwertName(ArtSchadstoffwert(Index, j)), Futtermatrix(Index + 3, j).ToString)
            End If
        Next
        ' Mono makes the first row current while it is added, before its values are set.
        ResidueDataGridView_CurrentCellChanged(sender, e)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim Werte(AnzahlFutterkomponenten) As Double
        Dim Arten(AnzahlFutterkomponenten) As Integer
        Dim i As Integer

        If NameTextBox.Text.Trim = "" Then
            MsgBox("Please enter the name of the substance.", vbInformation)
            Exit Sub
        End If
        ResidueDataGridView.EndEdit()
        For j = 1 To AnzahlFutterkomponenten
            If Not Double.TryParse(ResidueDataGridView(ResidueColumn.Index, j - 1).Value, Werte(j)) Then
                MsgBox("The residue of " & Futternamematrix(j) & " (" & Commoditymatrix(j) & ") is not a number.", vbInformation)
                Exit Sub
            End If
            Arten(j) = Array.IndexOf(ArtSchadstoffwertName, ResidueDataGridView(ResidueInputColumn.Index, j - 1).Value)
            If Arten(j) < 0 Then
                MsgBox("The residue input value of " & Futternamematrix(j) & " (" & Commoditymatrix(j) & ") is not one of " & String.Join(", ", ArtSchadstoffwertName) & ".", vbInformation)
                Exit Sub
            End If
        Next

        With HauptForm.SubstanceListBox
            If AddSubstance = True Then
                i = .Items.Add(NameTextBox.Text)
            Else
                i = .SelectedIndex
                .Items(i) = NameTextBox.Text
            End If
            For j = 1 To AnzahlFutterkomponenten
                Futtermatrix(i + 3, j) = Werte(j)
                ArtSchadstoffwert(i, j) = Arten(j)
            Next
            .SelectedIndex = i
            HauptForm.Futterliste_aktualisieren()
            If .Items.Count > 1 Then
                HauptForm.DelButton.Enabled = True
            Else
                HauptForm.DelButton.Enabled = False
            End If
        End With
        Me.Close()
    End Sub

    ''' <summary>
    ''' The residue input type of the grid's current row is chosen in ResidueInputComboBox: Mono's
    ''' DataGridViewComboBoxCell opens no list and stores an empty value.
    ''' </summary>
    Private Sub ResidueDataGridView_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResidueDataGridView.CurrentCellChanged
        If ResidueDataGridView.CurrentRow IsNot Nothing Then ResidueInputComboBox.SelectedItem = ResidueDataGridView.CurrentRow.Cells(ResidueInputColumn.Index).Value
    End Sub

    Private Sub ResidueInputComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResidueInputComboBox.SelectedIndexChanged
        ' Mono raises SelectionChangeCommitted for a click in the list only, not for the arrow keys.
        If ResidueInputComboBox.SelectedIndex >= 0 Then ResidueDataGridView.CurrentRow.Cells(ResidueInputColumn.Index).Value = ResidueInputComboBox.SelectedItem
    End Sub

    Private Sub DiscardButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscardButton.Click
        Me.Close()
    End Sub
End Class
