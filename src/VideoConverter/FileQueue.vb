Namespace VideoConverter
''' <summary>
''' The files waiting for the Adder, the chosen profile row, and the row that converts now: its
''' start and end, its length, and its chosen and original channel counts.
''' </summary>
Friend NotInheritable Class FileQueue
    Friend Shared filesSelected As New List(Of String)
    Friend Shared formatIndex As Integer
    Friend Shared StartTime As Integer
    Friend Shared EndTime As Integer
    Friend Shared maxTime As Integer
    Friend Shared Channels As Long
    Friend Shared SourceChannels As Long
End Class
End Namespace
