' Stand-in for System.Windows.Forms.DataVisualization.Charting. Mono's build of that assembly
' throws NotImplementedException in ChartAreas.Add and has no Titles.Add(String), and no package
' registry serves Microsoft's, so SummaryFT8 references this small control instead. It holds only
' the members that SummaryFT8 calls: it binds its series to the first table of a DataSet, paints
' them as stacked columns or stacked bars with a legend, and raises GetToolTipText over a point.
' Drawing styles, fonts, grids and label auto-fit settings are kept but not used.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        StackedBar = 12
        StackedColumn = 13
    End Enum

    Public Enum ChartElementType
        DataPoint = 16
    End Enum

    <Flags>
    Public Enum LabelAutoFitStyles
        IncreaseFont = 1
        DecreaseFont = 2
    End Enum

    Public Enum AxisEnabled
        [True] = 1
    End Enum

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property TitleForeColor As Color = Color.Black
        Public Property Enabled As AxisEnabled
        Public Property MajorGrid As New Grid
        Public Property MinorGrid As New Grid With {.Enabled = False}
        Public Property Interval As Double
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitMinFontSize As Integer = 6
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property AxisY2 As New Axis
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Title
        Public Property Text As String
    End Class

    Public Class TitleCollection
        Inherits Collection(Of Title)

        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double() = {0}
    End Class

    Public Class Series
        Private ReadOnly customProperties As New Dictionary(Of String, String)

        Public Property Name As String
        ''' <summary>
        ''' A new series starts as StackedColumn in this stub, whereas in the library a new series
        ''' defaults to Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.StackedColumn
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property Label As String
        Public Property Font As Font
        Public Property XValueMember As String
        Public Property YValueMembers As String
        Public ReadOnly Property Points As New List(Of DataPoint)

        ' Custom properties such as "DrawingStyle".
        Default Public Property Item(name As String) As String
            Get
                Dim value As String = Nothing
                customProperties.TryGetValue(name, value)
                Return value
            End Get
            Set(value As String)
                customProperties(name) = value
            End Set
        End Property
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                For Each s As Series In Me
                    If s.Name = name Then Return s
                Next
                Throw New ArgumentException("No series named " & name)
            End Get
        End Property
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property PointIndex As Integer = -1
        Public Property Series As Series
    End Class

    Public Class ToolTipEventArgs
        Inherits EventArgs

        Public Sub New(result As HitTestResult)
            HitTestResult = result
        End Sub

        Public ReadOnly Property HitTestResult As HitTestResult
        Public Property Text As String = ""
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly palette As Color() = {Color.SteelBlue, Color.Orange, Color.ForestGreen, Color.Firebrick,
            Color.MediumPurple, Color.SaddleBrown, Color.HotPink, Color.Gray}
        Private ReadOnly drawn As New List(Of KeyValuePair(Of RectangleF, HitTestResult))
        Private ReadOnly tip As New ToolTip
        Private tipShown As RectangleF

        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Titles As New TitleCollection
        Public Property DataSource As Object

        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Makes each series' points from the rows of DataSource's first table: XValueMember gives
        ''' the point's label, YValueMembers its value.
        ''' </summary>
        Public Sub DataBind()
            ' Only a DataSet is accepted here, and only its first table is read, so any other
            ' DataSource fails this cast with InvalidCastException; the library's chart also binds
            ' DataTables, DataViews, data readers and other enumerables.
            Dim table As DataTable = CType(DataSource, DataSet).Tables(0)
            For Each s As Series In Series
                s.Points.Clear()
                For Each row As DataRow In table.Rows
                    s.Points.Add(New DataPoint With {
                        .AxisLabel = row(s.XValueMember).ToString(),
                        .YValues = {Convert.ToDouble(row(s.YValueMembers))}})
                Next
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            drawn.Clear()
            If Series.Count = 0 Then Return
            Dim g As Graphics = e.Graphics
            Dim labelFont As Font = Font
            Dim top As Single = 8
            Dim title As String = String.Join(" ", Titles.Select(Function(t) t.Text)).Trim()
            If title <> "" Then
                g.DrawString(title, labelFont, Brushes.Black, 8, top)
                top += labelFont.Height + 4
            End If

            ' Legend on the right, one line per series.
            Dim legendWidth As Single = Series.Max(Function(s) g.MeasureString(s.Name, labelFont).Width) + 24
            For n As Integer = 0 To Series.Count - 1
                Dim y As Single = top + n * (labelFont.Height + 2)
                Using b As New SolidBrush(palette(n Mod palette.Length))
                    g.FillRectangle(b, Width - legendWidth, y + 2, 10, labelFont.Height - 4)
                End Using
                g.DrawString(Series(n).Name, labelFont, Brushes.Black, Width - legendWidth + 14, y)
            Next

            Dim count As Integer = Series.Max(Function(s) s.Points.Count)
            If count = 0 Then Return
            Dim totals(count - 1) As Double
            For Each s As Series In Series
                For p As Integer = 0 To s.Points.Count - 1
                    ' Negative values are clamped to zero here, so they add nothing to a stack and
                    ' draw nothing; the library's stacked charts draw negative values below the
                    ' zero line.
                    totals(p) += Math.Max(0, s.Points(p).YValues(0))
                Next
            Next
            Dim maxTotal As Double = Math.Max(1, totals.Max())
            Dim labels As String() = Enumerable.Range(0, count).Select(Function(p) Series.First(Function(s) s.Points.Count > p).Points(p).AxisLabel).ToArray()
            Dim bars As Boolean = Series(0).ChartType = SeriesChartType.StackedBar
            Dim labelSize As Single = If(bars, labels.Max(Function(l) g.MeasureString(l, labelFont).Width) + 6, labelFont.Height + 6)
            Dim plot As New RectangleF(If(bars, 8 + labelSize, 40), top,
                                       Width - legendWidth - If(bars, 16 + labelSize, 48), Height - top - 8 - If(bars, labelFont.Height + 4, labelSize))
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Black, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            Dim maxText As String = maxTotal.ToString()
            If bars Then
                g.DrawString(maxText, labelFont, Brushes.Black, plot.Right - g.MeasureString(maxText, labelFont).Width, plot.Bottom + 2)
            Else
                g.DrawString(maxText, labelFont, Brushes.Black, 2, plot.Top)
            End If

            Dim slot As Single = If(bars, plot.Height, plot.Width) / count
            For p As Integer = 0 To count - 1
                Dim start As Single = If(bars, plot.Top, plot.Left) + p * slot + slot * 0.15F
                Dim thickness As Single = slot * 0.7F
                Dim base As Double = 0
                For n As Integer = 0 To Series.Count - 1
                    If p >= Series(n).Points.Count Then Continue For
                    Dim v As Double = Math.Max(0, Series(n).Points(p).YValues(0))
                    Dim r As RectangleF
                    If bars Then
                        r = New RectangleF(plot.Left + CSng(base / maxTotal * plot.Width), start, CSng(v / maxTotal * plot.Width), thickness)
                    Else
                        Dim h As Single = CSng(v / maxTotal * plot.Height)
                        r = New RectangleF(start, plot.Bottom - CSng(base / maxTotal * plot.Height) - h, thickness, h)
                    End If
                    If v > 0 Then
                        Using b As New SolidBrush(palette(n Mod palette.Length))
                            g.FillRectangle(b, r)
                        End Using
                        drawn.Add(New KeyValuePair(Of RectangleF, HitTestResult)(r, New HitTestResult With {
                            .ChartElementType = ChartElementType.DataPoint, .PointIndex = p, .Series = Series(n)}))
                    End If
                    base += v
                Next
                Dim size As SizeF = g.MeasureString(labels(p), labelFont)
                If bars Then
                    g.DrawString(labels(p), labelFont, Brushes.Black, plot.Left - size.Width - 3, start + (thickness - size.Height) / 2)
                Else
                    g.DrawString(labels(p), labelFont, Brushes.Black, start + (thickness - size.Width) / 2, plot.Bottom + 3)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Over a drawn point, asks GetToolTipText for the text and sets it as the tip.
        ''' </summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hit = drawn.FirstOrDefault(Function(d) d.Key.Contains(e.X, e.Y))
            If hit.Key = tipShown Then Return
            tipShown = hit.Key
            Dim args As ToolTipEventArgs = Nothing
            ' Only drawn data points raise GetToolTipText in this stub; the library's chart also
            ' raises it over other elements, such as axes and legend items, with the matching
            ' ChartElementType.
            If hit.Value IsNot Nothing Then
                args = New ToolTipEventArgs(hit.Value)
                RaiseEvent GetToolTipText(Me, args)
            End If
            tip.SetToolTip(Me, args?.Text)
        End Sub
    End Class

End Namespace
