''' <summary>
''' Checks the occupancy form end to end against a database built for each ShowForm call. ShowForm
''' writes the shipped schema and the given bookings into a fresh data directory, then shows the
''' form and pumps messages so its load runs. The tests read the chart that the form holds as its
''' first control. They check that rooms become series and that the time axis spans the booked days.
''' They also check that a form with no bookings still shows an empty chart, and that hovering
''' raises ShowTooltip with the booking's text over a bar and with no text elsewhere.
''' </summary>
Public Class FormOccupancyChartTests

    'Bookings for two rooms over two days, the last day's stored first: the form must get them earliest first
    Private Shared ReadOnly Bookings As Object()() = {
        New Object() {"Palm Beach", "Ann Lee", "Kim", #12/17/2026 2:00:00 PM#, #12/17/2026 3:00:00 PM#},
        New Object() {"Whale Beach", "Bo Chan", "Sam", #12/16/2026 11:00:00 AM#, #12/16/2026 12:30:00 PM#},
        New Object() {"Palm Beach", "Cy Dunn", "Kim", #12/16/2026 9:00:00 AM#, #12/16/2026 10:30:00 AM#}}

    'Makes a database of these bookings from the shipped schema in a new data directory and shows the form, which loads it
    Private Shared Function ShowForm(Rows As Object()()) As FormOccupancyChart
        Dim Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        ' Repoints DataDirectory for this AppDomain, so a connection string using it resolves into
        ' the new folder and each call gets its own database.
        AppDomain.CurrentDomain.SetData("DataDirectory", Folder)
        Dim Setting = ConfigurationManager.ConnectionStrings("Salon_and_Spa_Studio_2019.My.MySettings.SalonAndSpaDb2ConnectionString")
        Dim Factory = DbProviderFactories.GetFactory(Setting.ProviderName)
        Using Connection = Factory.CreateConnection()
            Connection.ConnectionString = Setting.ConnectionString
            Connection.Open()
            Dim Command = Connection.CreateCommand()
            ' Sends the whole schema script as one command, so the provider has to accept the
            ' script as a single batch.
            Command.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SalonAndSpaDb2.sql"))
            Command.ExecuteNonQuery()
            Command.CommandText = "INSERT INTO tblRoomOccupancy (RoomName, ClientName, UserName, StartTime, EndTime) VALUES (@p0, @p1, @p2, @p3, @p4)"
            For Each Booking In Rows
                ' The parameters are rebuilt for each booking. @p0 to @p4 follow each row's order
                ' of room, client, user, start and end.
                Command.Parameters.Clear()
                For i = 0 To Booking.Length - 1
                    Dim Parameter = Command.CreateParameter()
                    Parameter.ParameterName = "@p" & i
                    Parameter.Value = Booking(i)
                    Command.Parameters.Add(Parameter)
                Next
                Command.ExecuteNonQuery()
            Next
        End Using
        Dim Form As New FormOccupancyChart()
        Form.Show()
        ' Lets queued messages run, including the form's load, before the test reads the chart.
        Application.DoEvents()
        Return Form
    End Function

    <Fact>
    Public Sub LoadDrawsOneRowPerRoomOverTheBookedDays()
        Using Form = ShowForm(Bookings)
            Dim Chart = CType(Form.Controls(0), C1.Win.C1Chart.C1Chart)
            Assert.Equal({"Palm Beach", "Whale Beach"}, Chart.ChartGroups.Group0.ChartData.SeriesList.Select(Function(s) s.Label))
            Dim Axis = Chart.ChartArea.AxisY
            Assert.Equal(#12/16/2026 8:00:00 AM#.ToOADate(), Axis.Min)
            Assert.Equal(#12/17/2026 6:00:00 PM#.ToOADate(), Axis.Max)
            ' 35 is one label per hour over the 34 hours from Min to Max, with both ends counted.
            Assert.Equal(35, Axis.ValueLabels.Count)
            Assert.Equal("08:00 AM", Axis.ValueLabels(Axis.Min))
        End Using
    End Sub

    <Fact>
    Public Sub LoadWithNoBookingsShowsAnEmptyChart()
        Using Form = ShowForm({})
            Assert.True(Form.Visible)
            Assert.Empty(CType(Form.Controls(0), C1.Win.C1Chart.C1Chart).ChartGroups.Group0.ChartData.SeriesList)
        End Using
    End Sub

    <Fact>
    Public Sub TooltipShowsTheBookingUnderThePointerAndNothingElsewhere()
        Using Form = ShowForm(Bookings)
            Dim Chart = CType(Form.Controls(0), C1.Win.C1Chart.C1Chart)
            Dim Shown As String = Nothing
            AddHandler Chart.ShowTooltip, Sub(sender, e) Shown = e.TooltipText
            Dim PointTo = Function(At As Point) As String
                              ' A sentinel that the handler never sets, so the loop can tell a
                              ' raised event from none, giving up after five seconds.
                              Shown = "(no event)"
                              Cursor.Position = Chart.PointToScreen(At)
                              Dim Deadline = DateTime.Now.AddSeconds(5)
                              While Shown = "(no event)" AndAlso DateTime.Now < Deadline
                                  Application.DoEvents()
                              End While
                              Return Shown
                          End Function
            'A point on the bar of the 09:00 booking in Palm Beach, the first series' first point
            Dim OnBar = Enumerable.Range(0, Chart.Width * Chart.Height).Select(Function(i) New Point(i Mod Chart.Width, i \ Chart.Width)).First(
                Function(p)
                    Dim si = -1, di = -1, oi = 0
                    ' The scan runs row by row from the top left, so the first hit is the bar's
                    ' top-left corner pixel.
                    Return Chart.ChartGroups.Group0.CoordToDataIndex(p.X, p.Y, C1.Win.C1Chart.CoordinateFocusEnum.XandYCoord, si, di, oi) AndAlso si = 0 AndAlso di = 0
                End Function)
            Assert.Equal("Room: Palm Beach" & vbCrLf & "Client: Cy Dunn" & vbCrLf & "User: Kim" & vbCrLf & "From: 09:00 AM - To: 10:30 AM",
                         PointTo(OnBar + New Size(2, 2)))
            ' The plot centre is expected to hit no bar, and there the form's handler leaves
            ' TooltipText as Nothing.
            Assert.Null(PointTo(New Point(Chart.Width \ 2, Chart.Height \ 2)))
        End Using
    End Sub
End Class
