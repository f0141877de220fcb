Imports System.Data.SQLite
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Shared state of the forms. Feed components are counted from 1; substance i (0-based, in list
''' order) is row i + 3 of Futtermatrix and Datenmatrix, after lipid (row 1) and protein (row 2).
''' </summary>
Module Allgemein
    ' Substance database, as LoadDatabases reads it
    Public AnzahlFutterkomponenten As Integer
    ''' <summary>
    ''' Column j is feed component j (1 to AnzahlFutterkomponenten). With bounds 0 to 1000, row i +
    ''' 3 must stay at most 1000, so at most 998 substances (i up to 997) fit.
    ''' </summary>
    Public Futtermatrix(1000, 1000) As Double
    ''' <summary>
    ''' Indexed by the substance itself (i, not i + 3) and component j; the value is a position in
    ''' ArtSchadstoffwertName, and SaveDataBase stores it as ResidueInputValue_i.
    ''' </summary>
    Public ArtSchadstoffwert(1000, 1000) As Integer
    Public ArtSchadstoffwertName() As String
    ''' <summary>
    ''' Position in ArtSchadstoffwertName that a newly added substance starts with for component j.
    ''' </summary>
    Public DefaultSchadstoffwert(1000) As Integer
    Public Kategoriematrix(1000) As String
    Public Futternamematrix(1000) As String
    Public Commoditymatrix(1000) As String
    Public Description(1000) As String
    Public Trockenmassematrix(1000) As Double
    Public Restriktionsmatrix(1000, 1) As Double
    Public Bedarfsmatrix(2, 3) As Double
    Public Fischname(3) As String

    Public NumUnloadedComponent As Integer
    Public UnloadedComponent_Name(1000) As String
    Public UnloadedComponent_Commodity(1000) As String
    Public UnloadedComponent_Category(1000) As String
    Public UnloadedComponent_Lipid(1000) As Double
    Public UnloadedComponent_Protein(1000) As Double
    Public UnloadedComponent_Restriction(1000, 1) As Double

    ' Components available for the selected substance, in list order
    Public Datenmatrix(1000, 1000) As Double
    Public UsedDescription(1000) As String
    Public Restriktionsdatenmatrix(1000, 1) As Double
    Public Trockenmassedatenmatrix(1000) As Double
    Public ArtSchadstoffdatenmatrix(1000) As Integer
    Public Kategoriedatenmatrix(1000) As String
    Public Commoditydatenmatrix(1000) As String
    Public Futternamedatenmatrix(1000) As String
    Public IFNCodedatenmatrix(1000) As String

    ' Components in the optimization
    Public AnzahlbenutzteFutterkomponenten As Integer
    Public Kategorie(1000) As String
    Public Commodity(1000) As String
    Public Futtername(1000) As String
    Public IFNCode(1000) As String
    Public BenutzteArtSchadstoff(1000) As Integer
    Public Restriktion(1000) As Double
    Public Trockenmasse(1000) As Double
    Public Bedarf(1000) As Double
    Public Zeilensumme As Double

    ' Simplex
    Public Matrix(1000, 1000) As Double
    Public EMatrix(1000, 1000) As Double
    Public SimplexMatrix(1000, 1000) As Double
    Public Basis(1000) As Integer
    Public Pivotzeile As Integer
    Public Zielfunktion(1000) As Double
    Public Ergebnisvektor(1000) As Double
    Public Schadstoffgehalt As Double
    Public solvable As Boolean

    ' Report
    Public summe As Double
    Public Vektor(1000) As Double
    ''' <summary>
    ''' Starts empty; the report test sets it to a folder before Save all, and all four files are
    ''' written there.
    ''' </summary>
    Public RememberMyLastPath As String = ""

    ' Substance editing
    Public AddSubstance As Boolean
    Public Datenbank_veraendert As Boolean

    ''' <summary>Gives every button of the form, in nested containers too, the hand cursor.</summary>
    Public Sub DesignCursor(ByVal Steuerelement As Control)
        For Each c As Control In Steuerelement.Controls
            If TypeOf c Is Button Then c.Cursor = Cursors.Hand
            ' Recurses into every child, not only containers, so buttons inside panels or tab
            ' pages are reached; a control with no children ends the recursion.
            DesignCursor(c)
        Next
    End Sub

    Public Function Minimum(ByVal a As Double, ByVal b As Double) As Double
        ' On equal values b is returned. Because a comparison with NaN is False, Minimum(NaN, 2)
        ' gives 2 but Minimum(2, NaN) gives NaN.
        If a < b Then Return a Else Return b
    End Function

    Public Function ReplaceSpaces(ByVal Text As String) As String
        ' Only the plain space is replaced, so "Substance A" becomes "Substance_A", as in the
        ' saved report file names; tabs and other characters stay.
        Return Text.Replace(" ", "_")
    End Function

    Public Sub SaveChart(ByVal Diagramm As Chart, ByVal Pfad As String)
        ' FileMode.Create overwrites an existing file, and Using closes the stream even when
        ' SaveImage throws.
        Using fs As New IO.FileStream(Pfad, IO.FileMode.Create)
            Diagramm.SaveImage(fs, ChartImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>
    ''' Writes the substances as listed now, with their residue input types and values, into the
    ''' database that LoadDatabases reads. Feedstuff rows are written in the order they are read.
    ''' </summary>
    Public Sub SaveDataBase()
        ' GetDirectoryName drops the last folder of UserAppDataPath, the version folder that
        ' Windows Forms appends, so every installed version reads and writes the same database.
        Dim path As String = System.IO.Path.GetDirectoryName(Application.UserAppDataPath) & "\Data\DietaryBurdenCalculator.sqlite"
        ' The position of a name in this list is the substance index i, used for the column names
        ' and the matrix rows below.
        Dim Substanzen As ListBox.ObjectCollection = HauptForm.SubstanceListBox.Items
        Try
            Using cn As New SQLiteConnection("Data Source=" & path)
                cn.Open()
                Dim Spalten As New List(Of String)
                ' Existing column names are read before the transaction, so the ALTER statements
                ' below run only for indexes without columns. After a save with 3 substances, a
                ' save with 4 adds only ResidueInputValue_3 and ResidueValue_3.
                Using SQLCmd As New SQLiteCommand("PRAGMA table_info(Feedstuff)", cn), reader = SQLCmd.ExecuteReader()
                    While reader.Read()
                        Spalten.Add(reader("name").ToString)
                    End While
                End Using
                Dim Zeilen As New List(Of Long)
                ' Feed component j is matched to Zeilen(j - 1), the j-th rowid in the order this
                ' query returns rows. The matrices therefore depend on that order being the same
                ' one LoadDatabases used.
                Using SQLCmd As New SQLiteCommand("SELECT rowid FROM Feedstuff", cn), reader = SQLCmd.ExecuteReader()
                    While reader.Read()
                        Zeilen.Add(reader.GetInt64(0))
                    End While
                End Using

                ' Every delete, insert, ALTER and update runs in one transaction. If any of them
                ' throws, Commit is never reached and disposing the transaction rolls back, so the
                ' file keeps its earlier state.
                Using tr = cn.BeginTransaction()
                    ' The table is emptied and refilled in list order, so renamed or removed
                    ' substances do not remain as names.
                    Dim SQLCmd As New SQLiteCommand("DELETE FROM Substances", cn, tr)
                    SQLCmd.ExecuteNonQuery()
                    For i = 0 To Substanzen.Count - 1
                        SQLCmd = New SQLiteCommand("INSERT INTO Substances (Name) VALUES (@Name)", cn, tr)
                        SQLCmd.Parameters.AddWithValue("@Name", Substanzen(i).ToString)
                        SQLCmd.ExecuteNonQuery()
                        If Not Spalten.Contains("ResidueInputValue_" & i) Then
                            ' SQLite only adds a NOT NULL column when it has a default; existing
                            ' rows get 0.
                            SQLCmd = New SQLiteCommand("ALTER TABLE Feedstuff ADD COLUMN ResidueInputValue_" & i & " INTEGER NOT NULL DEFAULT 0", cn, tr)
                            SQLCmd.ExecuteNonQuery()
                        End If
                        If Not Spalten.Contains("ResidueValue_" & i) Then
                            SQLCmd = New SQLiteCommand("ALTER TABLE Feedstuff ADD COLUMN ResidueValue_" & i & " REAL NOT NULL DEFAULT 0", cn, tr)
                            SQLCmd.ExecuteNonQuery()
                        End If
                        ' The column name comes from the index i, never from the substance name,
                        ' and the values are parameters. One command serves every row, with its
                        ' parameters cleared before each use.
                        SQLCmd = New SQLiteCommand("UPDATE Feedstuff SET ResidueInputValue_" & i & " = @Art, ResidueValue_" & i & " = @Wert WHERE rowid = @Zeile", cn, tr)
                        ' Only components that have both an in-memory value and a table row are
                        ' written; with 9 components and 7 rows, j runs from 1 to 7.
                        For j = 1 To Math.Min(AnzahlFutterkomponenten, Zeilen.Count)
                            SQLCmd.Parameters.Clear()
                            SQLCmd.Parameters.AddWithValue("@Art", ArtSchadstoffwert(i, j))
                            ' The residue row is offset by 3 for lipid and protein, while the
                            ' input type above uses i directly.
                            SQLCmd.Parameters.AddWithValue("@Wert", Futtermatrix(i + 3, j))
                            SQLCmd.Parameters.AddWithValue("@Zeile", Zeilen(j - 1))
                            SQLCmd.ExecuteNonQuery()
                        Next
                    Next
                    tr.Commit()
                End Using
            End Using
        Catch ex As Exception
            ' The error is only shown, not rethrown, so the caller cannot tell that the save
            ' failed.
            MsgBox(ex.ToString)
        End Try
    End Sub
End Module
