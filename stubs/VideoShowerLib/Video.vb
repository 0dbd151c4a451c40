' Stand-in for the VideoShowerLib COM video renderer, which can't be had here. It renders
' nothing: it only keeps the state the program asks about (the open file and the position last
' shown) so that the converter's code runs.

''' <summary>
''' The player as the program calls it.
''' </summary>
Public Interface Ivideo
    Function isOpen() As Integer
    Sub openVideo(ByVal path As String)
    Sub showCurrentVideoAt(ByVal seconds As Integer)
    Sub closeCurrentVideo()
    Sub blankScreen()
End Interface

''' <summary>
''' Keeps the open file, the position shown and whether the screen is blank.
''' </summary>
Public Class Video
    Implements Ivideo

    Public Property FileName As String
    Public Property Position As Integer
    Public Property Blank As Boolean = True

    Public Function isOpen() As Integer Implements Ivideo.isOpen
        If FileName Is Nothing Then Return 0
        Return 1
    End Function

    Public Sub openVideo(ByVal path As String) Implements Ivideo.openVideo
        FileName = path
        Position = 0
    End Sub

    Public Sub showCurrentVideoAt(ByVal seconds As Integer) Implements Ivideo.showCurrentVideoAt
        Position = seconds
        Blank = False
    End Sub

    Public Sub closeCurrentVideo() Implements Ivideo.closeCurrentVideo
        FileName = Nothing
        Blank = True
    End Sub

    Public Sub blankScreen() Implements Ivideo.blankScreen
        Blank = True
    End Sub
End Class
