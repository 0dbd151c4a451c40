Namespace VideoConverter
''' <summary>
''' State shared by the forms: the preview player, FFmpeg's output, the output folder choice, the
''' queue limit and the list's last scroll position.
''' </summary>
Friend NotInheritable Class AppState
    Friend Shared Video As VideoShowerLib.Ivideo = New VideoShowerLib.Video
    Friend Shared InfoText As String = String.Empty
    Friend Shared SameFolder As Boolean
    Friend Shared OutputFolder As String = String.Empty
    Friend Shared ShutdownWhenDone As Boolean
    Friend Shared MaxFiles As Integer = 10
    Friend Shared ScrollPosition As Integer

    Friend Structure ScrollInfo
        Public cbSize As Integer
        Public fMask As Integer
        Public nPos As Integer
    End Structure

    ''' <summary>
    ''' Reads the scroll position of the list behind the handle as the index of its top row.
    ''' </summary>
    Friend Shared Function GetScrollInfo(ByVal handle As IntPtr, ByVal bar As Integer, ByRef info As ScrollInfo) As Integer
        Dim list As ListView = CType(Control.FromHandle(handle), ListView)
        If list.TopItem IsNot Nothing Then info.nPos = list.TopItem.Index
        Return 1
    End Function
End Class
End Namespace
