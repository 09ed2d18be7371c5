''' <summary>
''' Plain holder pairing a task string with its start and end times.
''' </summary>
Public Class DataItem
    Public Property Task As String
    Public Property StartTime As DateTime
    Public Property EndTime As DateTime
End Class
