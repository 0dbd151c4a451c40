Namespace VideoConverter
''' <summary>
''' Converts one file with FFmpeg, with the live EncodingProfile and the row's start, end and audio
''' channel choice from FileQueue. Its events are raised on the thread that created it.
''' </summary>
Public Class Converter

    Public Event Started()
    Public Event ProgressChanged()
    Public Event Completed()

    Public SourceFile As String
    Public OutputFile As String
    ''' <summary>Percent of the part to convert that is done.</summary>
    Public Percent As Double
    ''' <summary>Length of the source, in seconds.</summary>
    Public VideoDuration As Integer
    ''' <summary>Length of the part to convert, in seconds.</summary>
    Public Duration As Integer
    ''' <summary>Seconds of the part converted so far.</summary>
    Public ProgressTime As Double

    Private ReadOnly _context As Threading.SynchronizationContext = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext)
    Private _process As Process

    Public ReadOnly Property IsBusy As Boolean
        Get
            Return _process IsNot Nothing AndAlso Not _process.HasExited
        End Get
    End Property

    ''' <summary>
    ''' Starts FFmpeg. With no end past the start the file converts to its end; the row's channel
    ''' count is used when the source has that many, else the profile's.
    ''' </summary>
    Public Sub Start()
        Dim reader As New MediaInfoReader
        reader.Open(SourceFile)
        VideoDuration = CInt(Val(reader.Get(StreamKind.General, 0, "Duration", InfoFlags.Text, InfoFlags.Name)) / 1000)
        reader.Close()
        Dim arguments As String = "-y -nostdin -ss " & FileQueue.StartTime & " -i """ & SourceFile & """"
        If FileQueue.EndTime > FileQueue.StartTime Then
            Duration = FileQueue.EndTime - FileQueue.StartTime
            arguments &= " -t " & Duration
        Else
            Duration = VideoDuration - FileQueue.StartTime
        End If
        If EncodingProfile.VideoCodec = String.Empty Then
            arguments &= " -vn"
        Else
            arguments &= " -c:v " & EncodingProfile.VideoCodec & " -s " & EncodingProfile.FrameSize & " -aspect " & EncodingProfile.AspectRatio & " -r " & EncodingProfile.FrameRate & " -b:v " & EncodingProfile.VideoBitrate & "k"
        End If
        Dim channels As String = EncodingProfile.AudioChannels
        If FileQueue.Channels >= 1 AndAlso FileQueue.Channels <= FileQueue.SourceChannels Then channels = FileQueue.Channels.ToString()
        arguments &= " -c:a " & EncodingProfile.AudioCodec & " -ac " & channels & " -b:a " & EncodingProfile.AudioBitrate & "k -nostats -progress pipe:1 """ & OutputFile & """"
        _process = New Process With {.EnableRaisingEvents = True}
        _process.StartInfo = New ProcessStartInfo("ffmpeg", arguments) With {.UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        AddHandler _process.OutputDataReceived, AddressOf OnProgressLine
        AddHandler _process.ErrorDataReceived, AddressOf OnLogLine
        AddHandler _process.Exited, AddressOf OnExited
        _process.Start()
        _process.BeginOutputReadLine()
        _process.BeginErrorReadLine()
        _context.Post(Sub(state) RaiseEvent Started(), Nothing)
    End Sub

    ''' <summary>
    ''' Ends FFmpeg; the end of the conversion is then reported as usual.
    ''' </summary>
    Public Sub Abort()
        _process.Kill()
    End Sub

    Private Sub OnProgressLine(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        If e.Data Is Nothing OrElse Not e.Data.StartsWith("out_time_us=") Then Return
        ProgressTime = Val(e.Data.Substring(12)) / 1000000
        Percent = Math.Min(100, ProgressTime * 100 / Math.Max(1, Duration))
        _context.Post(Sub(state) RaiseEvent ProgressChanged(), Nothing)
    End Sub

    Private Sub OnLogLine(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        If e.Data IsNot Nothing Then AppState.InfoText &= e.Data & Environment.NewLine
    End Sub

    Private Sub OnExited(ByVal sender As Object, ByVal e As EventArgs)
        _process.WaitForExit()
        _context.Post(Sub(state) RaiseEvent Completed(), Nothing)
    End Sub
End Class
End Namespace
