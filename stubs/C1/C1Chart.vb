' Stand-in for ComponentOne's C1.Win.C1Chart.C1Chart, which cannot be had here. It makes one chart group
' with one series for each <ChartDataSeries> named in its PropBag, and draws each series as a bar of the
' sum of its Y values (rows whose X or Y cell is empty are skipped) read from the first table of its
' DataSource, with the series' data label and tooltip.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace C1.Win.C1Chart

    Public Enum LabelCompassEnum
        North = 0
        South = 1
        East = 2
        West = 3
    End Enum

    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Colors As Color() = {Color.SteelBlue, Color.Goldenrod, Color.SeaGreen, Color.Firebrick, Color.SlateGray}
        Private _propBag As String = ""
        Private _dataSource As Object
        Private ReadOnly _tip As New System.Windows.Forms.ToolTip()
        Private _bars As New List(Of KeyValuePair(Of Rectangle, ChartDataSeries))

        Public Event Load As EventHandler

        Public ReadOnly Property ChartGroups As New List(Of ChartGroup) From {New ChartGroup()}
        Public ReadOnly Property ToolTip As New ChartToolTip

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Property PropBag As String
            Get
                Return _propBag
            End Get
            Set(ByVal value As String)
                ' The library restores the chart's whole saved layout from this XML; here only the
                ' <ChartDataSeries> tags are counted, and the series list is cleared and refilled
                ' with that many blank series whose fields, labels and tooltips are left at their
                ' defaults.
                _propBag = If(value, "")
                Dim list = ChartGroups(0).ChartData.SeriesList
                list.Clear()
                For i = 1 To Regex.Matches(_propBag, "<ChartDataSeries\b").Count
                    list.Add(New ChartDataSeries())
                Next
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(ByVal value As Object)
                _dataSource = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The sum of the series' Y values over the rows where both its X and Y cells hold a value.</summary>
        Public Function SeriesValue(ByVal series As ChartDataSeries) As Double
            Dim ds = TryCast(_dataSource, DataSet)
            Dim table = If(ds IsNot Nothing AndAlso ds.Tables.Count > 0, ds.Tables(0), TryCast(_dataSource, DataTable))
            If table Is Nothing OrElse Not table.Columns.Contains(series.X.DataField) OrElse Not table.Columns.Contains(series.Y.DataField) Then Return 0
            Dim total As Double = 0
            For Each row As DataRow In table.Rows
                If Not row.IsNull(series.X.DataField) AndAlso Not row.IsNull(series.Y.DataField) Then total += Convert.ToDouble(row(series.Y.DataField))
            Next
            Return total
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim list = ChartGroups(0).ChartData.SeriesList
            _bars.Clear()
            If list.Count = 0 Then Return
            Dim values = list.Select(Function(s) SeriesValue(s)).ToList()
            Dim top = Math.Max(1.0, values.Max())
            Dim slot = (ClientSize.Width - 40) \ list.Count
            Dim height = ClientSize.Height - 40
            For i = 0 To list.Count - 1
                Dim h = CInt(height * values(i) / top)
                Dim bar As New Rectangle(20 + i * slot + slot \ 6, 20 + height - h, slot * 2 \ 3, Math.Max(h, 1))
                Using brush As New SolidBrush(Colors(i Mod Colors.Length))
                    e.Graphics.FillRectangle(brush, bar)
                End Using
                _bars.Add(New KeyValuePair(Of Rectangle, ChartDataSeries)(bar, list(i)))
                Dim label = list(i).DataLabel
                If label.Visible Then
                    Using brush As New SolidBrush(label.Style.ForeColor), format As New StringFormat With {.Alignment = StringAlignment.Center}
                        Dim y = If(label.Compass = LabelCompassEnum.South, bar.Bottom - Font.Height, bar.Top)
                        e.Graphics.DrawString(label.Text, Font, brush, New RectangleF(bar.X, y, bar.Width, Font.Height + 2), format)
                    End Using
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not ToolTip.Enabled Then Return
            Dim hit = _bars.FirstOrDefault(Function(b) b.Key.Contains(e.Location))
            Dim text = If(hit.Value Is Nothing, "", hit.Value.TooltipText)
            If _tip.GetToolTip(Me) <> text Then _tip.SetToolTip(Me, text)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ChartToolTip
        Public Property Enabled As Boolean
    End Class

    Public Class ChartGroup
        Public ReadOnly Property ChartData As New ChartData
    End Class

    Public Class ChartData
        Public ReadOnly Property SeriesList As New List(Of ChartDataSeries)
    End Class

    Public Class ChartDataSeries
        Public ReadOnly Property X As New ChartDataArray
        Public ReadOnly Property Y As New ChartDataArray
        Public Property TooltipText As String = ""
        Public ReadOnly Property DataLabel As New ChartDataLabel
    End Class

    Public Class ChartDataArray
        Public Property DataField As String = ""
    End Class

    Public Class ChartDataLabel
        Public Property Text As String = ""
        Public Property Visible As Boolean
        Public Property Compass As LabelCompassEnum
        Public ReadOnly Property Style As New ChartLabelStyle
    End Class

    Public Class ChartLabelStyle
        Public Property ForeColor As Color = Color.Black
    End Class

End Namespace
