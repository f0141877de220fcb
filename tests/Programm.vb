Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports DietaryBurdenCalculator.My
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program for each test, by default on the seed database, and
''' answers the modal windows (message boxes, file, folder and print dialogs) that a job opens.
''' </summary>
Public Module Programm
    Public ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "dbc-tests-" & Process.GetCurrentProcess().Id)
    ''' <summary>Where LoadDatabases reads the database in this process.</summary>
    Public Datenbank As String
    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public ReadOnly Meldungen As New List(Of String)
    ''' <summary>Button texts to press in the next message boxes; "OK", "Yes" or the first button when empty.</summary>
    Public ReadOnly Antworten As New Queue(Of String)
    ''' <summary>File name typed into the next file dialog.</summary>
    Public Dateiname As String

    Private Ziel As Control
    Private UIThread As Thread

    Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Ordner)
        Datenbank = Path.Combine(Path.GetDirectoryName(Application.UserAppDataPath), "Data", "DietaryBurdenCalculator.sqlite")
    End Sub

    ''' <summary>Runs the action in the running program's message loop and passes on what it throws.</summary>
    Public Sub UI(ByVal a As Action)
        Dim fehler As Exception = Nothing
        Ziel.Invoke(New MethodInvoker(Sub()
                                          Try
                                              a()
                                          Catch ex As Exception
                                              fehler = ex
                                          End Try
                                      End Sub))
        If fehler IsNot Nothing Then Throw New Exception(fehler.Message, fehler)
    End Sub

    ''' <summary>Ends an earlier run, then starts the program as run.sh does, on its own thread with
    ''' its own message loop: the start screen, then Start.</summary>
    Public Sub Starte(Optional ByVal neueDatenbank As Boolean = True, Optional ByVal start As Boolean = True)
        If UIThread IsNot Nothing AndAlso UIThread.IsAlive Then
            ' Closes the newest window first, as a user does.
            UI(Sub()
                   Datenbank_veraendert = False
                   For Each f In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                       If Not f.IsDisposed Then f.Close()
                   Next
               End Sub)
            Assert.True(Beendet(), "The earlier run did not end.")
        End If
        If neueDatenbank Then
            Directory.CreateDirectory(Path.GetDirectoryName(Datenbank))
            File.Delete(Datenbank)
            Datenbank_aendern(File.ReadAllText(Path.Combine(Quellordner(), "DietaryBurdenCalculator.sql")))
        End If
        ' A new process starts with these at their defaults.
        NumUnloadedComponent = 0
        Datenbank_veraendert = False
        Meldungen.Clear()
        Antworten.Clear()
        Using bereit As New ManualResetEventSlim
            UIThread = New Thread(Sub()
                                      Ziel = New Control()
                                      Ziel.CreateControl()
                                      Dim w As New Windows.Forms.Timer With {.Interval = 50}
                                      AddHandler w.Tick, AddressOf Beantworten
                                      w.Start()
                                      bereit.Set()
                                      MyApplication.Main(New String() {})
                                  End Sub)
            UIThread.SetApartmentState(ApartmentState.STA)
            UIThread.IsBackground = True
            UIThread.Start()
            bereit.Wait()
        End Using
        If start Then UI(Sub() MyProject.Forms.InfoScreen.StartButton.PerformClick())
    End Sub

    ''' <summary>Whether the program has ended: its message loop returned.</summary>
    Public Function Beendet() As Boolean
        Return UIThread.Join(10000)
    End Function

    Public Function Quellordner() As String
        Dim d = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
        While Not File.Exists(Path.Combine(d, "src", "DietaryBurdenCalculator.sql"))
            d = Path.GetDirectoryName(d.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Path.Combine(d, "src")
    End Function

    Public ReadOnly Property Haupt As HauptForm
        Get
            Return MyProject.Forms.HauptForm
        End Get
    End Property

    Public Function Liste(ByVal l As ListBox) As String()
        Return l.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
    End Function

    Private Function Feld(ByVal o As Object, ByVal name As String) As Object
        Dim t = o.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        End While
        Return Nothing
    End Function

    Private Sub Beantworten(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Meldungen.Add(CStr(Feld(f, "msgbox_text")))
                Dim gewuenscht = If(Antworten.Count > 0, Antworten.Dequeue(), "")
                Dim knoepfe = CType(Feld(f, "buttons"), Button()).Where(Function(b) b IsNot Nothing).ToList()
                Dim knopf = If(knoepfe.FirstOrDefault(Function(b) b.Text.Replace("&", "") = gewuenscht),
                               If(knoepfe.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Yes"), knoepfe(0)))
                knopf.PerformClick()
            Else
                Dim dialog = Feld(f, "owner")
                If dialog Is Nothing Then Continue For
                If TypeOf dialog Is FileDialog Then CType(Feld(dialog, "fileNameComboBox"), ComboBox).Text = Dateiname
                For Each name In {"openSaveButton", "okButton", "accept_button"}
                    Dim b = TryCast(Feld(dialog, name), Button)
                    If b IsNot Nothing Then b.PerformClick() : Exit For
                Next
            End If
        Next
    End Sub
End Module

Public Module Hilfen
    ''' <summary>Calls a protected On… method, as a click on the control does.</summary>
    Public Sub Rufe(ByVal o As Object, ByVal methode As String, ByVal e As EventArgs)
        o.GetType().GetMethod(methode, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(o, {e})
    End Sub

    ''' <summary>Runs SQL on the database that the program reads; the values are the statement's ? in order.</summary>
    Public Sub Datenbank_aendern(ByVal sql As String, ByVal ParamArray werte As Object())
        Using cn As New System.Data.SQLite.SQLiteConnection("Data Source=" & Datenbank), cmd As New System.Data.SQLite.SQLiteCommand(sql, cn)
            cn.Open()
            For Each w In werte
                cmd.Parameters.Add(New System.Data.SQLite.SQLiteParameter With {.Value = w})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Prints through the form's print button into a preview and checks that the first page
    ''' shows the grid, at its left edge, down to the bottom of its last row.</summary>
    Public Sub Pruefe_gedruckte_Tabelle(ByVal dokument As Drawing.Printing.PrintDocument, ByVal knopf As ToolStripButton, ByVal g As DataGridView)
        Dim vorschau As New Drawing.Printing.PreviewPrintController
        dokument.PrintController = vorschau
        knopf.PerformClick()
        Dim seite = CType(vorschau.GetPreviewPageInfo()(0).Image, Drawing.Bitmap)
        Dim y = seite.Height - 1
        While y > 0 AndAlso seite.GetPixel(1, y).ToArgb() = Drawing.Color.White.ToArgb()
            y -= 1
        End While
        Assert.True(y + 1 >= g.ColumnHeadersHeight + g.Rows.Cast(Of DataGridViewRow).Sum(Function(z) z.Height), "The printout ends at line " & y & ".")
    End Sub

    Public Function PDFs() As String()
        Dim d = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return If(IO.Directory.Exists(d), IO.Directory.GetFiles(d, "*.pdf"), New String() {})
    End Function

    ''' <summary>Waits for the cups-pdf printer to write a new PDF and returns its text.</summary>
    Public Function GedrucktesPDF(ByVal vorher As String()) As String
        For i = 1 To 100
            Dim neu = PDFs().Except(vorher).ToList()
            If neu.Count > 0 Then
                Threading.Thread.Sleep(1000)
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & neu(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                Return text
            End If
            Threading.Thread.Sleep(200)
        Next
        Throw New Exception("No PDF was printed.")
    End Function
End Module
