''' <summary>
''' Holds an in-memory copy of the room bookings table and the adapter that loads it. The DataSet's
''' constructor registers its single tblRoomOccupancy table. That table's constructor defines three
''' text columns and two date-time columns. Its row factory yields tblRoomOccupancyRow, so rows can
''' be read through typed properties. tblRoomOccupancyTableAdapter.Fill connects through the
''' configured provider, runs one SELECT sorted by StartTime and loads the result into the table
''' passed in, emptying that table first if ClearBeforeFill is set.
''' </summary>
Public Class SalonAndSpaDb2DataSet
    Inherits DataSet

    Public ReadOnly Property tblRoomOccupancy As New tblRoomOccupancyDataTable()

    Public Sub New()
        Tables.Add(tblRoomOccupancy)
    End Sub

    Public Class tblRoomOccupancyDataTable
        Inherits TypedTableBase(Of tblRoomOccupancyRow)

        Public Sub New()
            TableName = "tblRoomOccupancy"
            ' The column names match those in Fill's SELECT, which is how the adapter maps result
            ' columns onto these columns by default.
            For Each Name In {"RoomName", "ClientName", "UserName"}
                Columns.Add(Name, GetType(String))
            Next
            Columns.Add("StartTime", GetType(DateTime))
            Columns.Add("EndTime", GetType(DateTime))
        End Sub

        ''' <summary>
        ''' The table calls this for NewRow and during a fill, so every row in this table is a
        ''' tblRoomOccupancyRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(builder As DataRowBuilder) As DataRow
            Return New tblRoomOccupancyRow(builder)
        End Function
    End Class

    Public Class tblRoomOccupancyRow
        Inherits DataRow

        Friend Sub New(builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property RoomName As String
            Get
                ' A DBNull in the column makes CStr throw InvalidCastException, so each of these
                ' getters needs a filled field.
                Return CStr(Me("RoomName"))
            End Get
        End Property

        Public ReadOnly Property ClientName As String
            Get
                Return CStr(Me("ClientName"))
            End Get
        End Property

        Public ReadOnly Property UserName As String
            Get
                Return CStr(Me("UserName"))
            End Get
        End Property

        Public ReadOnly Property StartTime As DateTime
            Get
                Return CDate(Me("StartTime"))
            End Get
        End Property

        Public ReadOnly Property EndTime As DateTime
            Get
                Return CDate(Me("EndTime"))
            End Get
        End Property
    End Class
End Class

Namespace SalonAndSpaDb2DataSetTableAdapters

    Public Class tblRoomOccupancyTableAdapter
        Inherits System.ComponentModel.Component

        Public Property ClearBeforeFill As Boolean

        'Reads the bookings, earliest first, on the connection and provider that the config names
        Public Function Fill(dataTable As SalonAndSpaDb2DataSet.tblRoomOccupancyDataTable) As Integer
            Dim Setting = ConfigurationManager.ConnectionStrings("Salon_and_Spa_Studio_2019.My.MySettings.SalonAndSpaDb2ConnectionString")
            Dim Factory = DbProviderFactories.GetFactory(Setting.ProviderName)
            Using Connection = Factory.CreateConnection(), Adapter = Factory.CreateDataAdapter()
                Connection.ConnectionString = Setting.ConnectionString
                Adapter.SelectCommand = Connection.CreateCommand()
                Adapter.SelectCommand.CommandText = "SELECT RoomName, ClientName, UserName, StartTime, EndTime FROM tblRoomOccupancy ORDER BY StartTime"
                ' Without clearing, a second Fill appends the rows again rather than replacing
                ' them.
                If ClearBeforeFill Then dataTable.Clear()
                ' Fill opens the closed connection itself, closes it again and returns the number
                ' of rows it added.
                Return Adapter.Fill(dataTable)
            End Using
        End Function
    End Class
End Namespace
