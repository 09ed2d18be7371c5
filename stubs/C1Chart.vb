' Stand-in for ComponentOne's C1Chart (C1.Win.C1Chart), which no registry serves here.
' It holds only the members that FormOccupancyChart calls and draws its Gantt chart plainly:
' the time axis (AxisY) runs across the plot as the form's inverted chart asks, one row of bars
' per series from Y to Y1, with the series labels, value labels, grid lines and box.
' It hit-tests the bars with the same geometry, for CoordToDataIndex and the tooltip.

Public Enum Chart2DTypeEnum
    Gantt
End Enum

Public Enum AnnotationMethodEnum
    ValueLabels
End Enum

Public Enum RotationEnum
    Horizontal = 0
    Angle30 = 30
End Enum

Public Enum SelectActionEnum
    None
End Enum

Public Enum CoordinateFocusEnum
    XandYCoord
End Enum

Public Class C1Chart
    Inherits Control
    Implements ComponentModel.ISupportInitialize

    Private Const LabelsWidth = 150, LabelsHeight = 80, PlotMargin = 20
    Private ReadOnly Tip As New System.Windows.Forms.ToolTip()

    Public Property DataSource As Object
    ''' <summary>
    ''' PropBag is only stored here. C1Chart restores the chart's saved layout from it, which this
    ''' stub never does.
    ''' </summary>
    Public Property PropBag As String
    Public ReadOnly Property ChartArea As New ChartArea()
    Public ReadOnly Property ChartGroups As New ChartGroups(Me)
    Public ReadOnly Property ToolTip As New ChartToolTip()
    Public Event ShowTooltip(sender As Object, e As ShowTooltipEventArgs)

    Public Sub New()
        DoubleBuffered = True
        ResizeRedraw = True
    End Sub

    Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
    End Sub

    Private ReadOnly Property SeriesList As ChartDataSeriesCollection
        Get
            Return ChartGroups.Group0.ChartData.SeriesList
        End Get
    End Property

    Private ReadOnly Property PlotRectangle As Rectangle
        Get
            Return Rectangle.FromLTRB(LabelsWidth, PlotMargin, ClientSize.Width - PlotMargin, ClientSize.Height - LabelsHeight)
        End Get
    End Property

    Private Function TimeToX(value As Double) As Single
        Dim Axis = ChartArea.AxisY
        Return CSng(PlotRectangle.Left + (value - Axis.Min) / (Axis.Max - Axis.Min) * PlotRectangle.Width)
    End Function

    'The band of series si; the first series is at the bottom unless AxisX is reversed
    Private Function Row(si As Integer) As RectangleF
        Dim Height = PlotRectangle.Height / Math.Max(1, SeriesList.Count)
        Dim Slot = If(ChartArea.AxisX.Reversed, si, SeriesList.Count - 1 - si)
        Return New RectangleF(PlotRectangle.Left, PlotRectangle.Top + Slot * Height, PlotRectangle.Width, Height)
    End Function

    Friend Function Bar(si As Integer, di As Integer) As RectangleF
        Dim Band = Row(si), Series = SeriesList(si)
        Dim Left = TimeToX(Series.Y.Values(di))
        Return New RectangleF(Left, Band.Top + Band.Height * 0.2F, TimeToX(Series.Y1.Values(di)) - Left, Band.Height * 0.6F)
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim G = e.Graphics, Plot = PlotRectangle, Axis = ChartArea.AxisY
        Dim MinorPen As New Pen(Axis.GridMinor.Color), MajorPen As New Pen(Axis.GridMajor.Color)
        If Axis.GridMinor.Visible Then
            For Value = Axis.Min To Axis.Max Step Axis.GridMinor.Spacing
                G.DrawLine(MinorPen, TimeToX(Value), Plot.Top, TimeToX(Value), Plot.Bottom)
            Next
        End If
        Dim Far As New StringFormat() With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
        For Each Label In Axis.ValueLabels
            Dim X = TimeToX(Label.Key)
            If Axis.GridMajor.Visible Then G.DrawLine(MajorPen, X, Plot.Top, X, Plot.Bottom)
            G.TranslateTransform(X, Plot.Bottom + 8)
            G.RotateTransform(-CInt(Axis.Rotation))
            G.DrawString(Label.Value, Font, Brushes.Black, 0, 0, Far)
            G.ResetTransform()
        Next
        For si = 0 To SeriesList.Count - 1
            Dim Band = Row(si)
            G.DrawString(SeriesList(si).Label, Font, Brushes.Black, New RectangleF(0, Band.Top, Plot.Left - 8, Band.Height), Far)
            For di = 0 To SeriesList(si).Y.Values.Length - 1
                Dim Box = Bar(si, di)
                G.FillRectangle(Brushes.SteelBlue, Box)
                G.DrawRectangle(Pens.Black, Box.X, Box.Y, Box.Width, Box.Height)
            Next
        Next
        If ChartArea.PlotArea.Boxed Then G.DrawRectangle(Pens.Black, Plot)
    End Sub

    'Asks the handlers of ShowTooltip for the text under the pointer, with the series under it as sender
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Not ToolTip.Enabled Then Return
        Dim si, di, oi As Integer
        Dim Hit = ChartGroups.Group0.CoordToDataIndex(e.X, e.Y, CoordinateFocusEnum.XandYCoord, si, di, oi)
        Dim Args As New ShowTooltipEventArgs()
        RaiseEvent ShowTooltip(If(Hit, CObj(SeriesList(si)), Me), Args)
        If String.IsNullOrEmpty(Args.TooltipText) Then
            Tip.Hide(Me)
        Else
            Tip.Show(Args.TooltipText, Me, e.X + 16, e.Y + 16)
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)
        Tip.Hide(Me)
    End Sub
End Class

Public Class ShowTooltipEventArgs
    Inherits EventArgs
    Public Property TooltipText As String
End Class

Public Class ChartToolTip
    Public Property Enabled As Boolean
    Public Property SelectAction As SelectActionEnum
End Class

Public Class ChartArea
    Public ReadOnly Property AxisX As New Axis()
    Public ReadOnly Property AxisY As New Axis()
    Public ReadOnly Property PlotArea As New PlotArea()
    ''' <summary>
    ''' Inverted is stored but never read, so the time axis runs across the plot whatever its value.
    ''' In C1Chart, False draws AxisY vertically.
    ''' </summary>
    Public Property Inverted As Boolean
End Class

Public Class PlotArea
    Public Property Boxed As Boolean
End Class

Public Class Axis
    ''' <summary>
    ''' Axis titles set through Text are never drawn here, unlike C1Chart, which shows them beside
    ''' the axis.
    ''' </summary>
    Public Property Text As String
    Public Property Reversed As Boolean
    Public Property Min As Double
    Public Property Max As Double
    Public Property AutoMinor As Boolean
    Public Property AnnoMethod As AnnotationMethodEnum
    Public Property Rotation As RotationEnum
    'Label text by axis value, in the order added
    Public ReadOnly Property ValueLabels As New Dictionary(Of Double, String)()
    Public ReadOnly Property GridMajor As New ChartGridStyle() With {.Visible = True}
    Public ReadOnly Property GridMinor As New ChartGridStyle() With {.Color = Color.LightGray}
End Class

Public Class ChartGridStyle
    Public Property Color As Color = Color.Gray
    Public Property Visible As Boolean
    Public Property Spacing As Double
End Class

Public Class ChartGroups
    Public ReadOnly Property Group0 As ChartGroup

    Friend Sub New(chart As C1Chart)
        Group0 = New ChartGroup(chart)
    End Sub
End Class

Public Class ChartGroup
    Private ReadOnly Chart As C1Chart

    Public ReadOnly Property ChartData As New ChartData()
    Public Property ChartType As Chart2DTypeEnum

    Friend Sub New(chart As C1Chart)
        Me.Chart = chart
    End Sub

    'Finds the bar drawn under the client point (x, y); the distance is 0 on a bar
    Public Function CoordToDataIndex(x As Integer, y As Integer, focus As CoordinateFocusEnum, ByRef seriesIndex As Integer, ByRef pointIndex As Integer, ByRef distance As Integer) As Boolean
        For si = 0 To ChartData.SeriesList.Count - 1
            For di = 0 To ChartData.SeriesList(si).Y.Values.Length - 1
                If Chart.Bar(si, di).Contains(x, y) Then
                    seriesIndex = si
                    pointIndex = di
                    distance = 0
                    Return True
                End If
            Next
        Next
        Return False
    End Function
End Class

Public Class ChartData
    Public ReadOnly Property SeriesList As New ChartDataSeriesCollection()
End Class

Public Class ChartDataSeriesCollection
    Inherits List(Of ChartDataSeries)

    Public Function AddNewSeries() As ChartDataSeries
        Add(New ChartDataSeries())
        Return Me(Count - 1)
    End Function
End Class

Public Class ChartDataSeries
    Public Property Label As String
    Public ReadOnly Property Y As New ChartDataArray()
    Public ReadOnly Property Y1 As New ChartDataArray()
End Class

Public Class ChartDataArray
    Friend Values As Double() = {}

    'Takes numbers, or dates as OLE Automation dates
    Public Sub CopyDataIn(data As Object)
        Values = CType(data, IEnumerable).Cast(Of Object)().Select(Function(v) If(TypeOf v Is DateTime, CDate(v).ToOADate(), CDbl(v))).ToArray()
    End Sub
End Class
