Public Class FormOccupancyChart
    Dim GroupedData As IEnumerable(Of IGrouping(Of Object, SalonAndSpaDb2DataSet.tblRoomOccupancyRow))

    Private Sub FormChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TblRoomOccupancyTableAdapter.Fill(Me.SalonAndSpaDb2DataSet.tblRoomOccupancy)
        InitChart()
    End Sub

    Private Sub InitChart()
        'We dont need anything on the axis labels
        C1ChartRoomOccupancy.ChartArea.AxisX.Text = Nothing
        C1ChartRoomOccupancy.ChartArea.AxisY.Text = Nothing

        ' Clear data series
        Dim G0 = C1ChartRoomOccupancy.ChartGroups.Group0
        G0.ChartData.SeriesList.Clear()
        'We are going to be adding a Gantt chart
        G0.ChartType = C1.Win.C1Chart.Chart2DTypeEnum.Gantt

        'Put bookings into groups with the same room
        With SalonAndSpaDb2DataSet.tblRoomOccupancy
            GroupedData = .GroupBy(Function(row) New With {Key .RoomName = row.RoomName})
        End With
        'For each room create the start and end dates
        For Each Group In GroupedData
            'Create a series for each room
            Dim seriesStackedBar = G0.ChartData.SeriesList.AddNewSeries()
            seriesStackedBar.Label = Group.Key.RoomName
            'Create arrays of start and end times
            Dim StartTimes = Group.Select(Function(row) row.StartTime).ToArray()
            Dim EndTimes = Group.Select(Function(row) row.EndTime).ToArray()
            'Copy arrays into a series
            seriesStackedBar.Y.CopyDataIn(StartTimes)
            seriesStackedBar.Y1.CopyDataIn(EndTimes)
        Next

        'To ensure that Y axis has time and vertical bars 
        C1ChartRoomOccupancy.ChartArea.Inverted = True 'To ensure that Y axis has time and flow left to right 
        C1ChartRoomOccupancy.ChartArea.AxisX.Reversed = True 'This is only necessary if saucer has other than 0 angle

        'No bookings: there are no days to put on the time axis, so the chart stays empty
        If SalonAndSpaDb2DataSet.tblRoomOccupancy.Count = 0 Then Exit Sub

        Dim FirstDt As New DateTime(SalonAndSpaDb2DataSet.tblRoomOccupancy.First.StartTime.Year,
                                      SalonAndSpaDb2DataSet.tblRoomOccupancy.First.StartTime.Month,
                                      SalonAndSpaDb2DataSet.tblRoomOccupancy.First.StartTime.Day, 8, 0, 0)
        Dim LastDt As New DateTime(SalonAndSpaDb2DataSet.tblRoomOccupancy.Last.EndTime.Year,
                                      SalonAndSpaDb2DataSet.tblRoomOccupancy.Last.EndTime.Month,
                                      SalonAndSpaDb2DataSet.tblRoomOccupancy.Last.EndTime.Day, 18, 0, 0)
        C1ChartRoomOccupancy.ChartArea.AxisY.Min = FirstDt.ToOADate()
        C1ChartRoomOccupancy.ChartArea.AxisY.Max = LastDt.ToOADate()

        'Display only hourly time marks
        C1ChartRoomOccupancy.ChartArea.AxisY.AutoMinor = False
        C1ChartRoomOccupancy.ChartArea.AxisY.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.ValueLabels
        Dim DtTimeMark As DateTime = FirstDt
        While DtTimeMark <= LastDt
            C1ChartRoomOccupancy.ChartArea.AxisY.ValueLabels.Add(DtTimeMark.ToOADate(), DtTimeMark.ToString("hh:00 tt"))
            DtTimeMark = DtTimeMark.AddHours(1)
        End While

        'Set grid lines
        C1ChartRoomOccupancy.ChartArea.AxisY.GridMajor.Color = Color.Black
        C1ChartRoomOccupancy.ChartArea.AxisY.GridMinor.Visible = True
        C1ChartRoomOccupancy.ChartArea.AxisY.GridMinor.Spacing = 15 / 60 / 24 'One quarter of an hour (15 min) in days units

        'Angle time labels 30 degrees 
        C1ChartRoomOccupancy.ChartArea.AxisY.Rotation = C1.Win.C1Chart.RotationEnum.Angle30
        'Add box arround plot area 
        C1ChartRoomOccupancy.ChartArea.PlotArea.Boxed = True

        'To get tooltips on bars
        C1ChartRoomOccupancy.ToolTip.Enabled = True
        C1ChartRoomOccupancy.ToolTip.SelectAction = C1.Win.C1Chart.SelectActionEnum.None
        AddHandler C1ChartRoomOccupancy.ShowTooltip, AddressOf C1ChartRoomOccupancy_ShowTooltip

    End Sub

    Private Sub C1ChartRoomOccupancy_ShowTooltip(sender As Object, e As C1.Win.C1Chart.ShowTooltipEventArgs)
        If sender.GetType() = GetType(C1.Win.C1Chart.ChartDataSeries) Then
            Dim MousePos As Point = C1ChartRoomOccupancy.PointToClient(MousePosition)
            'Get index of changing point 
            Dim si As Integer = 0
            Dim di As Integer = 0
            Dim oi As Integer = 0
            Me.C1ChartRoomOccupancy.ChartGroups.Group0.CoordToDataIndex(MousePos.X, MousePos.Y, C1.Win.C1Chart.CoordinateFocusEnum.XandYCoord, si, di, oi)
            With GroupedData.ElementAt(si).ElementAt(di)
                e.TooltipText = "Room: " + .RoomName + vbCrLf + "Client: " + .ClientName + vbCrLf + "User: " + .UserName + vbCrLf + "From: " +
                .StartTime.ToString("hh:mm tt") + " - To: " + .EndTime.ToString("hh:mm tt")
            End With
        End If
    End Sub

End Class
