Imports System.Data.SQLite

Public Class HauptForm
    Dim NumSubstance As Integer = 0

    Private Sub HauptForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Datenbank_veraendert = True Then
            Dim Reaktion As MsgBoxResult
            Reaktion = MsgBox("You modified the substance database. Do you want to save?", MsgBoxStyle.YesNo)
            If Reaktion = MsgBoxResult.Yes Then
                SaveDataBase()
            End If
            Datenbank_veraendert = False
        End If
        ' Mono's Application.Exit raises FormClosing again on this form, so it is called only once.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    Private Sub HauptForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DesignCursor(Me)
        LoadDatabases()

        ' Delete is enabled only while more than one substance is listed, so the list never loses
        ' its last entry through this button.
        If SubstanceListBox.Items.Count > 1 Then
            DelButton.Enabled = True
        Else
            DelButton.Enabled = False
        End If

    End Sub
    Public Sub LoadDatabases()
        Dim SQLQ As String
        ' Substance Database
        Dim path As String = System.IO.Path.GetDirectoryName(Application.UserAppDataPath) & "\Data\DietaryBurdenCalculator.sqlite"
        Dim cn As New SQLiteConnection("Data Source=" & path)
        Dim SQLCmd As New SQLiteCommand
        Dim da As SQLiteDataAdapter
        Dim dt As New DataTable

        Try
            da = New SQLiteDataAdapter()
            dt.Clear()
            cn.Open()
            SQLCmd = New SQLiteCommand("SELECT Name from Substances", cn)
            da.SelectCommand = SQLCmd
            da.Fill(dt)
            SQLCmd.Dispose()
            cn.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        For Each row In dt.Rows
            NumSubstance = NumSubstance + 1
            SubstanceListBox.Items.Add(row("Name"))
        Next
        dt.Clear()

        SubstanceListBox.SelectedIndex = 0
        If SubstanceListBox.Items.Count > 1 Then
            DelButton.Enabled = True
        End If

        Try
            da = New SQLiteDataAdapter()
            dt.Clear()
            cn.Open()
            SQLQ = "SELECT Name, Target_Lipid, Target_Protein FROM Species"
            SQLCmd = New SQLiteCommand(SQLQ, cn)
            da.SelectCommand = SQLCmd
            da.Fill(dt)
            SQLCmd.Dispose()
            cn.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Dim j As Integer = -1
        ' Room for four species rows. A fifth row would overrun these arrays.
        Dim Target_Lipid(3) As Double
        Dim Target_Protein(3) As Double

        For Each Row In dt.Rows
            j = j + 1
            Fischname(j) = Row("Name")
            Target_Lipid(j) = Row("Target_Lipid")
            Target_Protein(j) = Row("Target_Protein")
        Next

        ' The upper bound is read once when the loop starts, so this copies rows 0 to the last
        ' index read. Column 0 is carp and column 1 is trout, so the order of the Species rows
        ' decides which species is which.
        For j = 0 To j
            Bedarfsmatrix(1, j) = Target_Lipid(j)
            Bedarfsmatrix(2, j) = Target_Protein(j)
        Next
        dt.Clear()

        Dim SQLAbfrage As String = ""
        Dim hilf As String = ""

        SQLAbfrage = "SELECT Category, Crop , Commodity, Description, Lipid_content, Protein_content, Dry_matter_content, Max_carp , Max_trout "

        ' Feedstuff needs a ResidueInputValue_i and ResidueValue_i column pair for every listed
        ' substance index from 0 up. If one is missing, the whole query fails and only the error
        ' is shown.
        For i = 0 To SubstanceListBox.Items.Count - 1
            hilf = hilf & ",ResidueInputValue_" & i.ToString & ", ResidueValue_" & i.ToString
        Next

        SQLAbfrage = SQLAbfrage & hilf & " FROM Feedstuff"

        Try
            da = New SQLiteDataAdapter()
            dt.Clear()
            cn.Open()
            SQLCmd = New SQLiteCommand(SQLAbfrage, cn)
            da.SelectCommand = SQLCmd
            da.Fill(dt)
            SQLCmd.Dispose()
            cn.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
            cn.Close()
        End Try

        AnzahlFutterkomponenten = 0

        For Each Row In dt.Rows
            AnzahlFutterkomponenten = AnzahlFutterkomponenten + 1

            Kategoriematrix(AnzahlFutterkomponenten) = Row("Category")
            Futternamematrix(AnzahlFutterkomponenten) = Row("Crop")
            Commoditymatrix(AnzahlFutterkomponenten) = Row("Commodity")
            Description(AnzahlFutterkomponenten) = Row("Description")
            Trockenmassematrix(AnzahlFutterkomponenten) = Row("Dry_matter_content")
            Futtermatrix(1, AnzahlFutterkomponenten) = Row("Lipid_content")
            Futtermatrix(2, AnzahlFutterkomponenten) = Row("Protein_content")
            Restriktionsmatrix(AnzahlFutterkomponenten, 0) = Row("Max_carp")
            Restriktionsmatrix(AnzahlFutterkomponenten, 1) = Row("Max_trout")

            'Schadstoffe
            For i = 0 To SubstanceListBox.Items.Count - 1
                ArtSchadstoffwert(i, AnzahlFutterkomponenten) = Row("ResidueInputValue_" & i.ToString)
                ' Futtermatrix row 1 is lipid, row 2 is protein and row 3+i is the residue of
                ' substance i. Feed components are counted from 1.
                Futtermatrix(i + 3, AnzahlFutterkomponenten) = Row("ResidueValue_" & i.ToString)
            Next
        Next
        dt.Clear()

        ' Setting the first substance above already triggered a refresh before the feed data was
        ' read, so the list is rebuilt here.
        Futterliste_aktualisieren()

        'Unloaded feed components
        ArtSchadstoffwertName = New String() {"STMR-P", "STMR", "MRL", "HR-P", "HR"}
        Try
            da = New SQLiteDataAdapter()
            dt.Clear()
            cn.Open()
            SQLCmd = New SQLiteCommand("SELECT Category, Name, Commodity, Lipid_Content, Protein_Content,Max_carp, Max_trout FROM UnloadedFeedcomponents ", cn)
            da.SelectCommand = SQLCmd
            da.Fill(dt)
            SQLCmd.Dispose()
            cn.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        For Each row In dt.Rows
            NumUnloadedComponent = NumUnloadedComponent + 1
            UnloadedComponent_Name(NumUnloadedComponent) = row("Name")
            UnloadedComponent_Commodity(NumUnloadedComponent) = row("Commodity")
            UnloadedComponent_Restriction(NumUnloadedComponent, 0) = row("Max_carp")
            UnloadedComponent_Restriction(NumUnloadedComponent, 1) = row("Max_trout")
            UnloadedComponent_Lipid(NumUnloadedComponent) = row("Lipid_Content")
            UnloadedComponent_Protein(NumUnloadedComponent) = row("Protein_Content")
            UnloadedComponent_Category(NumUnloadedComponent) = row("Category")
        Next

        'Default residues
        SQLAbfrage = "SELECT ResidueInputValue_0 FROM Feedstuff_original"
        Try
            da = New SQLiteDataAdapter()
            dt.Clear()
            cn.Open()
            SQLCmd = New SQLiteCommand(SQLAbfrage, cn)
            da.SelectCommand = SQLCmd
            da.Fill(dt)
            SQLCmd.Dispose()
            cn.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Default residues are counted from 1, one per Feedstuff_original row in row order.
        j = 0
        For Each row In dt.Rows
            j = j + 1
            DefaultSchadstoffwert(j) = row("ResidueInputValue_0")
        Next
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        ' Closing asks to save a changed database in HauptForm_FormClosing before the program ends.
        ' Under Mono, Application.Exit would close the start screen first, and the message loop
        ' then no longer ends once the question was asked.
        Me.Close()
    End Sub

    Private Sub SubstanceListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubstanceListBox.SelectedIndexChanged
        Futterliste_aktualisieren()
    End Sub

    Public Sub Futterliste_aktualisieren()
        AvailCompListBox.Items.Clear()
        OptCompListBox.Items.Clear()
        Dim Zeiger As Integer = 0
        Dim j As Integer = 0
        ' No substance is selected while one is being deleted.
        If SubstanceListBox.SelectedIndex < 0 Then Exit Sub

        Zeiger = SubstanceListBox.SelectedIndex + 3
        j = 0
        For i = 1 To AnzahlFutterkomponenten
            ' Only components with a positive residue for the selected substance are listed. They
            ' are packed into Datenmatrix in list order, so list index k matches Datenmatrix index
            ' k+1, which Laden relies on.
            If Futtermatrix(Zeiger, i) > 0 Then
                j = j + 1
                AvailCompListBox.Items.Add(Futternamematrix(i) & " (" & Commoditymatrix(i) & ")")
                UsedDescription(j) = Description(i)
                Datenmatrix(1, j) = Futtermatrix(1, i)
                Datenmatrix(2, j) = Futtermatrix(2, i)
                ' Only the residue row of the selected substance is copied. Rows of other
                ' substances in Datenmatrix keep whatever they held before.
                Datenmatrix(Zeiger, j) = Futtermatrix(Zeiger, i)
                Restriktionsdatenmatrix(j, 0) = Restriktionsmatrix(i, 0)
                Restriktionsdatenmatrix(j, 1) = Restriktionsmatrix(i, 1)
                Trockenmassedatenmatrix(j) = Trockenmassematrix(i)
                ArtSchadstoffdatenmatrix(j) = ArtSchadstoffwert(SubstanceListBox.SelectedIndex, i)
                Kategoriedatenmatrix(j) = Kategoriematrix(i)
                Commoditydatenmatrix(j) = Commoditymatrix(i)
                Futternamedatenmatrix(j) = Futternamematrix(i)
            End If
        Next
    End Sub

    Private Sub All_inButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles All_inButton.Click
        Dim i As Integer = 0

        For i = 0 To AvailCompListBox.Items.Count - 1
            AvailCompListBox.SetSelected(i, True)
        Next

        ReportButton.Visible = False
        inButton.PerformClick()
    End Sub

    Private Sub inButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inButton.Click
        Dim hinzufuegen As Boolean
        For i = 0 To AvailCompListBox.Items.Count - 1
            If AvailCompListBox.GetSelected(i) = True Then
                hinzufuegen = True
                For j = 0 To OptCompListBox.Items.Count - 1
                    ' Duplicates are found by comparing display text, so an entry already in the
                    ' optimisation list is not added again.
                    If OptCompListBox.Items.Item(j) = AvailCompListBox.Items.Item(i) Then
                        hinzufuegen = False
                        Exit For
                    End If
                Next
                If hinzufuegen = True Then
                    OptCompListBox.Items.Add(AvailCompListBox.Items.Item(i))
                End If
            End If
        Next
        If OptCompListBox.Items.Count > 0 Then
            OutButton.Enabled = True
            All_outButton.Enabled = True
        End If
    End Sub

    Private Sub OutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton.Click
        Dim j As Integer
        If OptCompListBox.SelectedItems.Count <= 0 Then
            Exit Sub
        End If

        j = OptCompListBox.Items.Count - 1
        ' Only SelectedItem, the first selected entry, is removed, even when several entries are
        ' selected.
        OptCompListBox.Items.Remove(OptCompListBox.SelectedItem)
        If OptCompListBox.Items.Count > 1 Then
            OptCompListBox.SetSelected(Minimum(j, OptCompListBox.Items.Count - 1), True)
        End If
        ReportButton.Visible = False

        If OptCompListBox.Items.Count = 0 Then
            inButton.Enabled = True
            OutButton.Enabled = False
            All_outButton.Enabled = False
        End If
        ReportButton.Visible = False
        ResultRichTextBox.Visible = False

    End Sub

    Private Sub All_outButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles All_outButton.Click
        OptCompListBox.Items.Clear()
        OutButton.Enabled = False
        All_outButton.Enabled = False
        ReportButton.Visible = False
        ResultRichTextBox.Visible = False
    End Sub

    Private Sub OptimizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptimizeButton.Click
        EinfacheOptimierung()
    End Sub

    Public Sub EinfacheOptimierung()
        If OptCompListBox.Items.Count = 0 Then
            MsgBox("Please add components.", vbInformation)
            Exit Sub
        End If
        Laden()
        If Zeilensumme = 0 Then
            MsgBox("The residue values of substances are possiblibly all zero. Check the pollutants value and try again.", MsgBoxStyle.Information)
            ResultRichTextBox.Visible = False
            ReportButton.Visible = False
            Exit Sub
        End If
        Rechnen()

        If solvable = False Then
            MsgBox("The problem is not solvable. Add more or try different components.", vbInformation)
            ResultRichTextBox.Visible = False
            ReportButton.Visible = False
            Exit Sub
        End If

        ResultRichTextBox.Clear()

        ' A burden above 0.1 mg/kg is shown in red and anything else in black. The figure is the
        ' optimum for the chosen substance and species.
        If Schadstoffgehalt > 0.1 Then
            ResultRichTextBox.Text = "Maximum dietary burden based on " & SubstanceListBox.SelectedItem.ToString & " is " & Format(Schadstoffgehalt, "0.000") & " mg/kg."
            ResultRichTextBox.Select(0, ResultRichTextBox.TextLength)
            ResultRichTextBox.ForeColor = Color.Red
        Else
            ResultRichTextBox.Text = "Maxium dietary burden based on " & SubstanceListBox.SelectedItem.ToString & " is " & Format(Schadstoffgehalt, "0.000") & " mg/kg."
            ResultRichTextBox.Select(0, ResultRichTextBox.TextLength)
            ResultRichTextBox.ForeColor = Color.Black
        End If

        ResultRichTextBox.Visible = True

        ReportButton.Visible = True

    End Sub

    Public Sub Laden()
        Dim Zeiger, i As Integer
        Zeilensumme = 0
        ' Clears indices 1 to 1000. The tableau needs n+5 rows and 2n+4 columns, so it stays
        ' inside the cleared area only while n is at most 498.
        For i = 1 To 1000
            Restriktion(i) = 0
            For Zeiger = 1 To 1000
                Matrix(i, Zeiger) = 0
                EMatrix(i, Zeiger) = 0
                SimplexMatrix(i, Zeiger) = 0
                Basis(i) = 0
                Bedarf(i) = 0
            Next
        Next

        Dim Schadstoffnummer As Integer = 0

        For i = 0 To OptCompListBox.Items.Count - 1
            For Zeiger = 0 To AvailCompListBox.Items.Count - 1
                ' Matching is by display text. When several available entries share a text, each
                ' match overwrites the same slot and the last one wins.
                If OptCompListBox.Items.Item(i) = AvailCompListBox.Items.Item(Zeiger) Then
                    Kategorie(i + 1) = Kategoriedatenmatrix(Zeiger + 1)
                    Commodity(i + 1) = Commoditydatenmatrix(Zeiger + 1)
                    Futtername(i + 1) = Futternamedatenmatrix(Zeiger + 1)
                    BenutzteArtSchadstoff(i + 1) = ArtSchadstoffdatenmatrix(Zeiger + 1)
                    For j = 1 To 2
                        Matrix(j, i + 1) = Datenmatrix(j, Zeiger + 1)
                    Next

                    Schadstoffnummer = SubstanceListBox.SelectedIndex + 3
                    Matrix(3, i + 1) = Datenmatrix(Schadstoffnummer, Zeiger + 1)
                    If CarpRadioButton.Checked = True Then
                        Restriktion(i + 1) = Restriktionsdatenmatrix(Zeiger + 1, 0)
                    Else
                        Restriktion(i + 1) = Restriktionsdatenmatrix(Zeiger + 1, 1)
                    End If
                    Trockenmasse(i + 1) = Trockenmassedatenmatrix(Zeiger + 1)
                    IFNCode(i + 1) = IFNCodedatenmatrix(Zeiger + 1)
                End If
            Next
        Next

        'Bedarfsmatrix
        For i = 1 To 2
            If CarpRadioButton.Checked = True Then
                Bedarf(i) = Bedarfsmatrix(i, 0)
            Else
                Bedarf(i) = Bedarfsmatrix(i, 1)
            End If
        Next
        AnzahlbenutzteFutterkomponenten = OptCompListBox.Items.Count

        ' The unloaded components are appended after the selected ones. Their residue row stays at
        ' the zero set above, so they add lipid, protein and a cap but no burden.
        For i = 1 To NumUnloadedComponent
            Matrix(1, AnzahlbenutzteFutterkomponenten + i) = UnloadedComponent_Lipid(i)
            Matrix(2, AnzahlbenutzteFutterkomponenten + i) = UnloadedComponent_Protein(i)
            If CarpRadioButton.Checked = True Then
                restriktion(AnzahlbenutzteFutterkomponenten + i) = UnloadedComponent_Restriction(i, 0)
            Else
                restriktion(AnzahlbenutzteFutterkomponenten + i) = UnloadedComponent_Restriction(i, 1)
            End If
        Next
        AnzahlbenutzteFutterkomponenten = AnzahlbenutzteFutterkomponenten + NumUnloadedComponent


        'Zeilensumme
        For i = 1 To AnzahlbenutzteFutterkomponenten
            ' The sum is taken before the dry-matter adjustment. Only whether it is zero is
            ' checked later.
            Zeilensumme = Zeilensumme + Matrix(3, i)
        Next

        'Anpassung Schadstoffmatrixwerte an Trockenmasse
        For j = 1 To AnzahlbenutzteFutterkomponenten
            If Not Trockenmasse(j) = 0 Then
                ' Turns residues into dry-matter values. For example, 2 mg/kg at 88 % dry matter
                ' gives 2 / 88 * 100 ≈ 2.273. A zero dry-matter content leaves the value as it is.
                Matrix(3, j) = Matrix(3, j) / Trockenmasse(j) * 100
            End If
        Next

    End Sub
    Public Sub Rechnen()
        ErstelleEinheitsmatrix()
        ErstelleSimplextableau1()
        Hilfsproblemloesen()
    End Sub

    Sub ErstelleEinheitsmatrix()
        Dim I As Integer = 0
        Dim J As Integer = 0

        For I = 1 To AnzahlbenutzteFutterkomponenten + 2
            For J = 1 To AnzahlbenutzteFutterkomponenten + 2
                If I = J Then
                    EMatrix(I, J) = 1
                Else
                    EMatrix(I, J) = 0
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Builds the two-phase simplex tableau. With n = AnzahlbenutzteFutterkomponenten, rows 1 and 2
    ''' hold the lipid and protein targets, row 3 forces the shares to sum to 1, rows 4 to n+3 cap
    ''' each share, row n+4 is the residue objective and row n+5 the auxiliary objective. Columns 1
    ''' to n are the shares, n+1 to 2n the slacks of the caps, 2n+1 to 2n+3 the artificial variables
    ''' of rows 1 to 3, and 2n+4 the right-hand side.
    ''' </summary>
    Sub ErstelleSimplextableau1()
        Dim Zeiger As Integer = 0
        Dim I As Integer = 0
        Dim j As Integer = 0

        'Schreibe Matrixvektoren ins Simplextableau1
        For I = 1 To 2
            For j = 1 To AnzahlbenutzteFutterkomponenten
                SimplexMatrix(I, j) = Matrix(I, j)
            Next
        Next

        'Schreibe Schadstoffvektor ins Simplextableau1
        For j = 1 To AnzahlbenutzteFutterkomponenten
            SimplexMatrix(3, j) = 1
        Next

        For i = 1 To 3
            For j = 1 To 3
                SimplexMatrix(i, 2 * AnzahlbenutzteFutterkomponenten + j) = EMatrix(i, j)
            Next
        Next

        For i = 1 To AnzahlbenutzteFutterkomponenten
            For j = 1 To AnzahlbenutzteFutterkomponenten
                SimplexMatrix(i + 3, j) = EMatrix(i, j)
                SimplexMatrix(i + 3, j + AnzahlbenutzteFutterkomponenten) = EMatrix(i, j)
            Next
        Next

        For i = 1 To 3
            ' Starting basis: the artificial columns for rows 1 to 3 and the slack columns for the
            ' cap rows. For n = 4, rows 1 to 3 start on columns 9, 10 and 11, and rows 4 to 7 on
            ' columns 5 to 8.
            Basis(i) = 2 * AnzahlbenutzteFutterkomponenten + i
        Next

        For i = 4 To AnzahlbenutzteFutterkomponenten + 3
            Basis(i) = AnzahlbenutzteFutterkomponenten + i - 3
        Next

        For i = 1 To 2
            SimplexMatrix(i, 2 * AnzahlbenutzteFutterkomponenten + 3 + 1) = Bedarf(i)
        Next

        SimplexMatrix(3, 2 * AnzahlbenutzteFutterkomponenten + 3 + 1) = 1

        For i = 1 To AnzahlbenutzteFutterkomponenten
            ' Caps are stored in percent but shares are fractions of 1, so a cap of 30 becomes
            ' 0.3.
            SimplexMatrix(i + 3, 2 * AnzahlbenutzteFutterkomponenten + 3 + 1) = Restriktion(i) / 100
        Next

        Zeiger = 3 + AnzahlbenutzteFutterkomponenten + 1

        For i = 1 To AnzahlbenutzteFutterkomponenten
            SimplexMatrix(Zeiger, i) = Matrix(3, i)
        Next

        For i = 1 To AnzahlbenutzteFutterkomponenten
            For L = 1 To 3
                ' The auxiliary row is the sum of rows 1 to 3. Its positive entries mark the
                ' columns that still reduce the artificial variables.
                SimplexMatrix(AnzahlbenutzteFutterkomponenten + 4 + 1, i) = SimplexMatrix(L, i) + SimplexMatrix(AnzahlbenutzteFutterkomponenten + 4 + 1, i)
            Next
        Next

        Zeiger = 2 * AnzahlbenutzteFutterkomponenten + 4
        For L = 1 To 3
            SimplexMatrix(AnzahlbenutzteFutterkomponenten + 4 + 1, Zeiger) = SimplexMatrix(L, Zeiger) + SimplexMatrix(AnzahlbenutzteFutterkomponenten + 4 + 1, Zeiger)
        Next

        For i = 1 To AnzahlbenutzteFutterkomponenten
            Zielfunktion(i) = Matrix(3, i)
        Next

    End Sub

    Sub Hilfsproblemloesen()
        solvable = True
        Dim iZeiger, Zeiger As Integer

        ' Phase one runs a fixed 2n-1 sweeps, pivoting on every column whose auxiliary entry is
        ' positive. There is no separate convergence test; success is judged only afterwards.
        For iZeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten - 1
            For Zeiger = 1 To (2 * AnzahlbenutzteFutterkomponenten + 3)
                If SimplexMatrix(AnzahlbenutzteFutterkomponenten + 1 + 4, Zeiger) > 0 Then
                    Pivotsuche(Zeiger)
                End If
            Next
        Next

        ' The artificial variables have left the basis only if the auxiliary right-hand side has
        ' fallen to about zero. Any larger remainder means no diet meets the targets and caps.
        If Math.Abs(SimplexMatrix(AnzahlbenutzteFutterkomponenten + 1 + 4, 2 * AnzahlbenutzteFutterkomponenten + 3 + 1)) < 0.0000000001 Then
            ErstelleSimplextableau2()
        Else
            solvable = False
        End If

    End Sub

    Sub Pivotsuche(ByVal Pivotspalte)

        Dim pivotelem As Double
        Dim minquotient As Double
        Dim anzbmoeglplz As Integer = 0
        Dim hilf As Double
        Dim Zeiger As Integer
        Dim iZeiger As Integer

        For Zeiger = 1 To (AnzahlbenutzteFutterkomponenten + 3)
            ' Rows with a negative right-hand side are negated before the ratio test, so the
            ' ratios below compare non-negative values.
            If (SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 4)) < 0 Then
                For iZeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten + 3 + 1
                    SimplexMatrix(Zeiger, iZeiger) = -SimplexMatrix(Zeiger, iZeiger)
                Next
            End If
        Next

        anzbmoeglplz = 0
        Pivotzeile = 1
        ' 10000 works as "no row found". Rows whose ratio is 10000 or more are never chosen. Ties
        ' go to the lowest row, because the comparison is strict.
        minquotient = 10000

        For Zeiger = 1 To AnzahlbenutzteFutterkomponenten + 3
            If SimplexMatrix(Zeiger, Pivotspalte) > 0 Then
                If SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 4) / SimplexMatrix(Zeiger, Pivotspalte) < minquotient Then
                    minquotient = SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 4) / SimplexMatrix(Zeiger, Pivotspalte)
                    Pivotzeile = Zeiger
                    anzbmoeglplz = anzbmoeglplz + 1
                End If
            End If
        Next

        ' End stops the whole application, not just this calculation.
        If minquotient = 10000 Then
            MsgBox("geht nicht", vbInformation)
            End
        End If

        pivotelem = SimplexMatrix(Pivotzeile, Pivotspalte)

        For Zeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten + 3 + 1
            SimplexMatrix(Pivotzeile, Zeiger) = SimplexMatrix(Pivotzeile, Zeiger) / pivotelem
        Next

        ' Elimination also covers the objective row and the auxiliary row, so both stay consistent
        ' with the new basis.
        For Zeiger = 1 To AnzahlbenutzteFutterkomponenten + 5
            If Not Zeiger = Pivotzeile Then
                hilf = SimplexMatrix(Zeiger, Pivotspalte)
                For iZeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten + 3 + 1
                    If Not hilf = 0 Then
                        SimplexMatrix(Zeiger, iZeiger) = SimplexMatrix(Pivotzeile, iZeiger) * (-hilf) + SimplexMatrix(Zeiger, iZeiger)
                    End If
                Next
            End If
        Next

        Basis(Pivotzeile) = Pivotspalte

        For Zeiger = 1 To AnzahlbenutzteFutterkomponenten + 3
            If SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 4) < 0 Then
                For iZeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten + 4
                    SimplexMatrix(Zeiger, iZeiger) = -SimplexMatrix(Zeiger, iZeiger)
                Next
            End If
        Next

    End Sub

    Sub ErstelleSimplextableau2()
        Dim Zeiger As Integer
        Dim iZeiger As Integer

        For Zeiger = 1 To AnzahlbenutzteFutterkomponenten + 3 + 1
            ' Phase two drops the artificial columns. The right-hand side is copied into column
            ' 2n+1, and from here on only columns 1 to 2n+1 are used.
            SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 1) = SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 4)
        Next

        ' The objective row is negated when its right-hand side is positive. The burden is then
        ' read as minus that value once phase two ends.
        If SimplexMatrix(AnzahlbenutzteFutterkomponenten + 3 + 1, 2 * AnzahlbenutzteFutterkomponenten + 1) > 0 Then
            For Zeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten + 1
                SimplexMatrix(AnzahlbenutzteFutterkomponenten + 3 + 1, Zeiger) = -SimplexMatrix(AnzahlbenutzteFutterkomponenten + 3 + 1, Zeiger)
            Next
        End If

        For iZeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten - 1
            For Zeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten
                If SimplexMatrix(AnzahlbenutzteFutterkomponenten + 1 + 3, Zeiger) > 0 Then
                    Pivotsuche2(Zeiger)
                End If
            Next
        Next

        For Zeiger = 1 To AnzahlbenutzteFutterkomponenten + 3
            Ergebnisvektor(Zeiger) = 0
        Next

        For Zeiger = 1 To AnzahlbenutzteFutterkomponenten + 3
            ' Ergebnisvektor is indexed by column, so entries 1 to n are the diet shares.
            ' Multiplying by 100 turns them back into percent: 0.3 becomes 30.
            Ergebnisvektor(Basis(Zeiger)) = SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 1) * 100
        Next

        ' This is the maximum burden in mg/kg on a dry-matter basis for the chosen components.
        Schadstoffgehalt = -SimplexMatrix(AnzahlbenutzteFutterkomponenten + 3 + 1, 2 * AnzahlbenutzteFutterkomponenten + 1)

    End Sub

    Sub Pivotsuche2(ByVal Pivotspalte)
        Dim minquotient As Double
        Dim pivotelem As Double
        Dim hilf As Double
        Dim Zeiger As Integer
        Dim iZeiger As Integer

        Dim anzbmoeglplz As Integer = 0
        Pivotzeile = 1

        minquotient = 10000

        For Zeiger = 1 To (AnzahlbenutzteFutterkomponenten + 3)
            If SimplexMatrix(Zeiger, Pivotspalte) > 0 Then
                If SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 1) / SimplexMatrix(Zeiger, Pivotspalte) < minquotient Then
                    minquotient = SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 1) / SimplexMatrix(Zeiger, Pivotspalte)
                    Pivotzeile = Zeiger
                    anzbmoeglplz = anzbmoeglplz + 1
                End If
            End If
        Next

        If minquotient = 10000 Then
            MsgBox("geht nicht 2", vbInformation)
            End
        End If

        pivotelem = SimplexMatrix(Pivotzeile, Pivotspalte)

        For Zeiger = 1 To (2 * AnzahlbenutzteFutterkomponenten + 1)
            SimplexMatrix(Pivotzeile, Zeiger) = SimplexMatrix(Pivotzeile, Zeiger) / pivotelem
        Next

        For Zeiger = 1 To (AnzahlbenutzteFutterkomponenten + 4)
            If Not Zeiger = Pivotzeile Then
                hilf = SimplexMatrix(Zeiger, Pivotspalte)
                For iZeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten + 1
                    If Not hilf = 0 Then
                        SimplexMatrix(Zeiger, iZeiger) = SimplexMatrix(Pivotzeile, iZeiger) * (-hilf) + SimplexMatrix(Zeiger, iZeiger)
                    End If
                Next
            End If
        Next

        Basis(Pivotzeile) = Pivotspalte

        For Zeiger = 1 To AnzahlbenutzteFutterkomponenten + 3
            If SimplexMatrix(Zeiger, 2 * AnzahlbenutzteFutterkomponenten + 1) < 0 Then
                For iZeiger = 1 To 2 * AnzahlbenutzteFutterkomponenten + 1
                    SimplexMatrix(Zeiger, iZeiger) = -SimplexMatrix(Zeiger, iZeiger)
                Next
            End If
        Next

    End Sub

    Private Sub ReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportButton.Click
        Me.Enabled = False
        Report.Show()
    End Sub

    Private Sub DetailsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsButton.Click
        Me.Enabled = False
        FeedComponents.Show()
    End Sub


    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' The optimisation list is cleared because its entries refer to the component list of the
        ' current substance.
        OptCompListBox.Items.Clear()
        AddSubstance = True
        ReportButton.Visible = False
        ResultRichTextBox.Visible = False
        ' The database is marked as changed as soon as the dialog opens, whether or not anything
        ' is saved there.
        Datenbank_veraendert = True
        Me.Enabled = False
        SubstanceData.Show()
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        OptCompListBox.Items.Clear()
        AddSubstance = False
        ReportButton.Visible = False
        ResultRichTextBox.Visible = False
        Datenbank_veraendert = True
        Me.Enabled = False
        SubstanceData.Show()
    End Sub

    Private Sub DelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelButton.Click
        OptCompListBox.Items.Clear()
        ' The residues of the substances after the deleted one move up with their names.
        Dim Index As Integer = SubstanceListBox.SelectedIndex
        For i = Index To SubstanceListBox.Items.Count - 2
            For j = 1 To AnzahlFutterkomponenten
                Futtermatrix(i + 3, j) = Futtermatrix(i + 4, j)
                ArtSchadstoffwert(i, j) = ArtSchadstoffwert(i + 1, j)
            Next
        Next
        SubstanceListBox.Items.RemoveAt(Index)
        Datenbank_veraendert = True
        ReportButton.Visible = False
        ResultRichTextBox.Visible = False

        If SubstanceListBox.Items.Count > 1 Then
            DelButton.Enabled = True
            ' After a delete, the selection moves to the last substance, which rebuilds the
            ' component list.
            SubstanceListBox.SelectedIndex = SubstanceListBox.Items.Count - 1
        Else
            DelButton.Enabled = False
            SubstanceListBox.SelectedIndex = 0
        End If
    End Sub

    Private Sub CopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyButton.Click
        OptCompListBox.Items.Clear()

        Dim Index As Integer = SubstanceListBox.SelectedIndex
        ' The copy gets the next index, and the residue and input values of the source substance
        ' are copied into that index.
        SubstanceListBox.Items.Add(SubstanceListBox.SelectedItem)
        Dim i As Integer = SubstanceListBox.Items.Count - 1
        For j = 1 To AnzahlFutterkomponenten
            Futtermatrix(i + 3, j) = Futtermatrix(Index + 3, j)
            ArtSchadstoffwert(SubstanceListBox.Items.Count - 1, j) = ArtSchadstoffwert(Index, j)
        Next

        SubstanceListBox.SelectedIndex = i

        If SubstanceListBox.Items.Count > 1 Then
            DelButton.Enabled = True
        Else
            DelButton.Enabled = False
        End If

        Datenbank_veraendert = True

        ReportButton.Visible = False
        ResultRichTextBox.Visible = False
    End Sub

    Private Sub CarpRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CarpRadioButton.CheckedChanged
        ReportButton.Visible = False
        ResultRichTextBox.Visible = False
    End Sub

    Private Sub OptionsGroupBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsGroupBox.Enter

    End Sub

    Private Sub TroutRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TroutRadioButton.CheckedChanged
        ReportButton.Visible = False
        ResultRichTextBox.Visible = False
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click

    End Sub
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Help.ShowHelp(Me, System.IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Help.chm", HelpNavigator.Index)
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        InfoScreen.StartButton.Text = "OK"
        InfoScreen.ExitButton.Visible = False
        InfoScreen.Show()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitButton.PerformClick()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveDataBase()
        ' The flag is reset after saving, so closing the form no longer asks to save.
        Datenbank_veraendert = False
    End Sub

    Private Sub RestoreOriginalDataBaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreOriginalDataBaseToolStripMenuItem.Click
        OptCompListBox.Items.Clear()
        Dim Reaktion As MsgBoxResult
        Reaktion = MsgBox("You want to restore the original substance database?", MsgBoxStyle.YesNo)
        If Reaktion = MsgBoxResult.Yes Then
            RestoreDataBase()
        End If
    End Sub

    Sub RestoreDataBase()
        Dim SQLAbfrage As String = ""
        ' The working tables are replaced by copies of the _original tables. Only the file changes
        ' here; the lists and arrays in memory keep the data they hold.
        SQLAbfrage = SQLAbfrage & "DROP TABLE IF EXISTS Substances; DROP TABLE IF EXISTS Feedstuff;"
        SQLAbfrage = SQLAbfrage & "CREATE TABLE Feedstuff AS SELECT * FROM Feedstuff_original; "
        SQLAbfrage = SQLAbfrage & "CREATE TABLE Substances AS SELECT * FROM Substances_original; "

        Dim path As String = System.IO.Path.GetDirectoryName(Application.UserAppDataPath) & "\Data\DietaryBurdenCalculator.sqlite"
        Dim SQLCmd As New SQLiteCommand
        Dim da As New SQLiteDataAdapter()
        Dim cn As New SQLiteConnection("Data Source=" & path)
        Dim dt As New DataTable

        Try
            dt.Clear()
            cn.Open()
            SQLCmd = New SQLiteCommand(SQLAbfrage, cn)
            da.SelectCommand = SQLCmd
            da.Fill(dt)
            SQLCmd.Dispose()
            cn.Close()
            cn.Dispose()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub CheckUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUpdatesToolStripMenuItem.Click

        InfoUpdate.Show()

    End Sub

    Private Sub SpeciesInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeciesInfo.Click
        Dim output As String = ""
        output = "The two species differ in their dietary needs:" & vbCr
        output = output & "Target content for Common carp: " & Bedarfsmatrix(1, 0).ToString("0") & " % crude fat and " _
               & Bedarfsmatrix(2, 0).ToString("0") & "% protein." & vbCr
        output = output & "Target content for Rainbow trout: " & Bedarfsmatrix(1, 1).ToString("0") & " % crude fat and " _
               & Bedarfsmatrix(2, 1).ToString("0") & "% protein."

        MsgBox(output, MsgBoxStyle.Information)
    End Sub
End Class
