Namespace VideoConverter
''' <summary>
''' Time texts, media file types and output folders.
''' </summary>
Friend NotInheritable Class Formatter

    Private Shared ReadOnly MediaExtensions As String() = {".avi", ".mp4", ".m4v", ".mkv", ".mov", ".wmv", ".asf", ".flv", ".webm", ".mpg", ".mpeg", ".vob", ".ts", ".mts", ".m2ts", ".3gp", ".ogv", ".ogg", ".dv", ".divx", ".mp3", ".wav", ".wma", ".m4a", ".aac", ".ac3", ".flac"}

    ''' <summary>
    ''' Reads "HH:MM:SS" as seconds. Text that is no time gives 0.
    ''' </summary>
    Friend Shared Function ParseTime(ByVal text As String) As Integer
        Dim parts As String() = Split(text, ":")
        If parts.Length <> 3 Then Return 0
        Return CInt(Val(parts(0))) * 3600 + CInt(Val(parts(1))) * 60 + CInt(Val(parts(2)))
    End Function

    ''' <summary>
    ''' Writes seconds as "HH:MM:SS".
    ''' </summary>
    Friend Shared Function FormatTime(ByVal seconds As Integer) As String
        Return String.Format("{0:00}:{1:00}:{2:00}", seconds \ 3600, (seconds \ 60) Mod 60, seconds Mod 60)
    End Function

    ''' <summary>
    ''' True for a media file the program takes, judged by its extension.
    ''' </summary>
    Friend Shared Function evalua(ByVal path As String) As Boolean
        Return Array.IndexOf(MediaExtensions, IO.Path.GetExtension(path).ToLowerInvariant()) >= 0
    End Function

    ''' <summary>
    ''' The folder a converted file is written to: beside its source with SameFolder, else the
    ''' chosen output folder.
    ''' </summary>
    Friend Shared Function OutputFolderFor(ByVal source As String) As String
        If Not AppState.SameFolder Then Return AppState.OutputFolder
        Dim folder As String = IO.Path.GetDirectoryName(source)
        NormalizePath(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Ends the folder with a path separator.
    ''' </summary>
    Friend Shared Sub NormalizePath(ByRef folder As String)
        If Not folder.EndsWith(IO.Path.DirectorySeparatorChar) Then folder &= IO.Path.DirectorySeparatorChar
    End Sub
End Class
End Namespace
