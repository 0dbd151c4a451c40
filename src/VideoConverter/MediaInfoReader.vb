Namespace VideoConverter
''' <summary>
''' The kinds of stream MediaInfo reports on, numbered as the library numbers them.
''' </summary>
Friend Enum StreamKind
    General
    Video
    Audio
End Enum

''' <summary>
''' What to return of a parameter, and how to look it up, numbered as the library numbers them.
''' </summary>
Friend Enum InfoFlags
    Name
    Text
End Enum

''' <summary>
''' Reads a media file's properties with the MediaInfo library (mapped for Mono in App.config).
''' </summary>
Friend Class MediaInfoReader

    Private Declare Ansi Function MediaInfoA_New Lib "MediaInfo.dll" () As IntPtr
    Private Declare Ansi Function MediaInfoA_Open Lib "MediaInfo.dll" (ByVal handle As IntPtr, ByVal fileName As String) As IntPtr
    Private Declare Ansi Function MediaInfoA_Get Lib "MediaInfo.dll" (ByVal handle As IntPtr, ByVal kind As StreamKind, ByVal number As IntPtr, ByVal parameter As String, ByVal info As InfoFlags, ByVal search As InfoFlags) As IntPtr
    Private Declare Ansi Sub MediaInfoA_Close Lib "MediaInfo.dll" (ByVal handle As IntPtr)
    Private Declare Ansi Sub MediaInfoA_Delete Lib "MediaInfo.dll" (ByVal handle As IntPtr)

    Private handle As IntPtr

    ''' <summary>
    ''' Opens the file; returns 1 when MediaInfo could read it, else 0.
    ''' </summary>
    Friend Function Open(ByVal fileName As String) As Integer
        handle = MediaInfoA_New()
        Return MediaInfoA_Open(handle, fileName).ToInt32()
    End Function

    ''' <summary>
    ''' The value of a parameter of the given stream, or an empty string.
    ''' </summary>
    Friend Function [Get](ByVal kind As StreamKind, ByVal number As Integer, ByVal parameter As String, ByVal info As InfoFlags, ByVal search As InfoFlags) As String
        Return Runtime.InteropServices.Marshal.PtrToStringAnsi(MediaInfoA_Get(handle, kind, New IntPtr(number), parameter, info, search))
    End Function

    ''' <summary>
    ''' Closes the file and frees the library's handle.
    ''' </summary>
    Friend Sub Close()
        MediaInfoA_Close(handle)
        MediaInfoA_Delete(handle)
    End Sub
End Class
End Namespace
