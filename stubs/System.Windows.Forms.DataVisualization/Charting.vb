' Stand-in for the chart control of the framework's System.Windows.Forms.DataVisualization, whose Mono
' build cannot even be created (ChartAreas.Add throws, TitleCollection.Add(String) is missing). It holds
' only the members that Report calls and draws what they describe: a pie of the first series' Y values,
' a legend with the X labels, and the first title, on screen and in SaveImage.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Pie = 17
    End Enum

    Public Enum ChartImageFormat
        Jpeg = 0
    End Enum

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Title
        Public Property Text As String
        ''' <summary>
        ''' Titles here default to GenericSansSerif at 10 points, while the library's default title
        ''' font is Microsoft Sans Serif at 8 points.
        ''' </summary>
        Public Property Font As Font = New Font(FontFamily.GenericSansSerif, 10)
    End Class

    Public Class DataPointCollection
        Friend ReadOnly Labels As New List(Of String)
        Friend ReadOnly Values As New List(Of Double)
        Friend Owner As Chart

        Public Sub AddXY(ByVal xValue As Object, ByVal yValue As Object)
            Labels.Add(Convert.ToString(xValue))
            Values.Add(Convert.ToDouble(yValue))
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Private ReadOnly customProperties As New Dictionary(Of String, String)
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        ''' <summary>
        ''' A new series defaults to Pie here, while the library defaults to Column; Draw ignores
        ''' ChartType anyway and always draws a pie.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Pie
        Public ReadOnly Property Points As New DataPointCollection

        Default Public Property Item(ByVal name As String) As String
            Get
                Dim value As String = Nothing
                customProperties.TryGetValue(name, value)
                Return value
            End Get
            Set(ByVal value As String)
                customProperties(name) = value
            End Set
        End Property
    End Class

    ''' <summary>A collection of the chart that repaints the chart whenever it changes.</summary>
    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)
        Friend Owner As Chart

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            Owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner.Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartElementCollection(Of ChartArea)

        Public Overloads Function Add(ByVal name As String) As ChartArea
            Dim area As New ChartArea With {.Name = name}
            Add(area)
            Return area
        End Function
    End Class

    Public Class SeriesCollection
        Inherits ChartElementCollection(Of Series)

        ''' <summary>Points added to the series repaint the chart too.</summary>
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Points.Owner = Owner
            MyBase.InsertItem(index, item)
        End Sub

        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function
    End Class

    Public Class TitleCollection
        Inherits ChartElementCollection(Of Title)

        Public Overloads Function Add(ByVal text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection With {.Owner = Me}
        Public ReadOnly Property Legends As New ChartElementCollection(Of Legend) With {.Owner = Me}
        Public ReadOnly Property Series As New SeriesCollection With {.Owner = Me}
        Public ReadOnly Property Titles As New TitleCollection With {.Owner = Me}

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' The format argument is ignored and the image is always JPEG, whereas the library writes
        ''' whichever format is requested.
        ''' </summary>
        Public Sub SaveImage(ByVal imageStream As Stream, ByVal format As ChartImageFormat)
            Using bm As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g = Graphics.FromImage(bm)
                    Draw(g, New Rectangle(0, 0, bm.Width, bm.Height))
                End Using
                bm.Save(imageStream, ImageFormat.Jpeg)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick,
            Color.MediumPurple, Color.SaddleBrown, Color.HotPink, Color.Gray, Color.Olive, Color.DarkCyan}

        ''' <summary>Title on top, pie on the left, legend on the right.</summary>
        Private Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.Clear(BackColor)
            Dim top As Single = bounds.Top + 5
            If Titles.Count > 0 Then
                Dim size = g.MeasureString(Titles(0).Text, Titles(0).Font)
                g.DrawString(Titles(0).Text, Titles(0).Font, Brushes.Black, bounds.Left + (bounds.Width - size.Width) / 2, top)
                top += size.Height + 5
            End If
            If Series.Count = 0 Then Return
            Dim points = Series(0).Points
            Dim total As Double = points.Values.Where(Function(v) v > 0).Sum()

            Dim legendWidth As Single = 0
            For Each label In points.Labels
                legendWidth = Math.Max(legendWidth, g.MeasureString(label, Font).Width + 20)
            Next
            Dim diameter As Single = Math.Min(bounds.Width - legendWidth - 30, bounds.Bottom - top - 10)
            If total > 0 AndAlso diameter > 0 Then
                Dim angle As Single = -90
                For i = 0 To points.Values.Count - 1
                    If points.Values(i) <= 0 Then Continue For
                    Dim sweep = CSng(points.Values(i) / total * 360)
                    Using brush As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillPie(brush, bounds.Left + 10, top, diameter, diameter, angle, sweep)
                    End Using
                    angle += sweep
                Next
            End If

            Dim y As Single = top
            Dim x As Single = bounds.Right - legendWidth - 10
            For i = 0 To points.Labels.Count - 1
                Using brush As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillRectangle(brush, x, y + 2, 12, 12)
                End Using
                g.DrawString(points.Labels(i), Font, Brushes.Black, x + 18, y)
                y += Font.GetHeight(g) + 4
            Next
        End Sub
    End Class

End Namespace
