Namespace VideoConverter
''' <summary>
''' The live encoding profile that a conversion uses, the defaults of each format, and the summary
''' slots that the profile list draws for a row without touching the live profile.
''' </summary>
Friend NotInheritable Class EncodingProfile

    ''' <summary>
    ''' Holds the profile a conversion reads, loaded one row of the Formats table at a time.
    ''' ApplyFormatNN copies row NN into the live fields, while SummarizeFormatNN copies it into the
    ''' Summary slots only, so the list can show a format's defaults without changing what will be
    ''' converted. The shared constructor applies row 1 before any member is first used, so the live
    ''' fields start filled. MainForm's presets also assign the live fields one by one, without
    ''' going through the table.
    ''' </summary>
    Friend Shared ProfileName As String = String.Empty
    Friend Shared Container As String
    Friend Shared VideoCodec As String
    Friend Shared FrameSize As String
    Friend Shared AspectRatio As String
    Friend Shared FrameRate As String
    Friend Shared AudioCodec As String
    Friend Shared AudioChannels As String
    ''' <summary>
    ''' Both bitrates are in kbit/s, and Converter appends "k" to them. A video bitrate of 0 appears
    ''' only on the audio-only rows, whose empty VideoCodec makes Converter send -vn and no -b:v.
    ''' </summary>
    Friend Shared VideoBitrate As Integer
    Friend Shared AudioBitrate As Integer

    ' Summary slots, named after the key each stands beside in the list's summary.
    Friend Shared SummaryContainer As String
    Friend Shared SummaryFrameSize As String
    Friend Shared SummaryVideoBitrate As Integer
    Friend Shared SummaryVideoCodec As String
    Friend Shared SummaryAudioBitrate As Integer
    Friend Shared SummaryAudioCodec As String
    Friend Shared SummaryAudioChannels As String

    ' One row per format, ApplyFormat01 first: container, video codec, frame size, aspect ratio,
    ' frame rate, audio codec, audio channels, video and audio bitrate (kbit/s). An empty video
    ' codec makes the format audio only.
    Private Shared ReadOnly Formats As String()() = {
        New String() {"mp4", "libx264", "640x480", "4:3", "25", "aac", "2", "1000", "128"},
        New String() {"avi", "mpeg4", "640x480", "4:3", "25", "libmp3lame", "2", "1200", "128"},
        New String() {"mkv", "libx264", "1280x720", "16:9", "25", "aac", "2", "2500", "160"},
        New String() {"flv", "flv", "320x240", "4:3", "25", "aac", "2", "500", "96"},
        New String() {"webm", "libvpx", "640x360", "16:9", "25", "libvorbis", "2", "1000", "128"},
        New String() {"mov", "mpeg4", "640x480", "4:3", "25", "aac", "2", "1200", "128"},
        New String() {"3gp", "h263", "176x144", "4:3", "15", "aac", "1", "200", "32"},
        New String() {"wmv", "wmv2", "640x480", "4:3", "25", "wmav2", "2", "1000", "128"},
        New String() {"mpg", "mpeg2video", "720x576", "4:3", "25", "mp2", "2", "4000", "192"},
        New String() {"mpg", "mpeg1video", "352x288", "4:3", "25", "mp2", "2", "1150", "224"},
        New String() {"ogv", "libtheora", "640x480", "4:3", "25", "libvorbis", "2", "1000", "128"},
        New String() {"mp4", "libx264", "480x320", "3:2", "30", "aac", "2", "700", "128"},
        New String() {"vob", "mpeg2video", "720x480", "4:3", "30000/1001", "ac3", "2", "4000", "192"},
        New String() {"ts", "mpeg2video", "1280x720", "16:9", "25", "mp2", "2", "5000", "192"},
        New String() {"mp3", "", "", "", "", "libmp3lame", "2", "0", "192"},
        New String() {"wav", "", "", "", "", "pcm_s16le", "2", "0", "1411"},
        New String() {"mkv", "libx264", "1920x1080", "16:9", "25", "aac", "2", "8000", "192"},
        New String() {"avi", "msmpeg4", "640x480", "4:3", "25", "libmp3lame", "2", "1000", "128"}}

    ''' <summary>
    ''' Runs before the first use of any shared member, so the live fields start as row 1: mp4 with
    ''' libx264 and aac.
    ''' </summary>
    Shared Sub New()
        ApplyFormat01()
    End Sub

    ''' <summary>
    ''' The output file's extension, from the container.
    ''' </summary>
    Friend Shared Function extension() As String
        ' Container "mkv" gives ".mkv"; rows 9 and 10 both give ".mpg", just as rows 1 and 12 both
        ' give ".mp4".
        Return "." & Container
    End Function

    Private Shared Sub ApplyFormat(ByVal number As Integer)
        ' number is 1-based: ApplyFormat(15) reads Formats(14), the mp3 row, leaving VideoCodec
        ' and FrameSize empty and VideoBitrate 0. Numbers outside 1 to 18 throw
        ' IndexOutOfRangeException.
        Dim values As String() = Formats(number - 1)
        Container = values(0)
        VideoCodec = values(1)
        FrameSize = values(2)
        AspectRatio = values(3)
        FrameRate = values(4)
        AudioCodec = values(5)
        AudioChannels = values(6)
        ' CInt parses the bitrate text; every row has digits in both bitrate columns, so neither
        ' conversion fails.
        VideoBitrate = CInt(values(7))
        AudioBitrate = CInt(values(8))
    End Sub

    ''' <summary>
    ''' Copies the same row as ApplyFormat but skips aspect ratio and frame rate, which have no
    ''' summary slot, and never touches the live fields.
    ''' </summary>
    Private Shared Sub Summarize(ByVal number As Integer)
        Dim values As String() = Formats(number - 1)
        SummaryContainer = values(0)
        SummaryVideoCodec = values(1)
        SummaryFrameSize = values(2)
        SummaryAudioCodec = values(5)
        SummaryAudioChannels = values(6)
        SummaryVideoBitrate = CInt(values(7))
        SummaryAudioBitrate = CInt(values(8))
    End Sub

    ''' <summary>
    ''' This is also the row the shared constructor applies, so calling it brings the nine format
    ''' fields back to their startup values.
    ''' </summary>
    Friend Shared Sub ApplyFormat01()
        ApplyFormat(1)
    End Sub

    Friend Shared Sub ApplyFormat02()
        ApplyFormat(2)
    End Sub

    Friend Shared Sub ApplyFormat03()
        ApplyFormat(3)
    End Sub

    Friend Shared Sub ApplyFormat04()
        ApplyFormat(4)
    End Sub

    Friend Shared Sub ApplyFormat05()
        ApplyFormat(5)
    End Sub

    Friend Shared Sub ApplyFormat06()
        ApplyFormat(6)
    End Sub

    ''' <summary>
    ''' Row 7 is the only row with one audio channel and a frame rate of 15.
    ''' </summary>
    Friend Shared Sub ApplyFormat07()
        ApplyFormat(7)
    End Sub

    Friend Shared Sub ApplyFormat08()
        ApplyFormat(8)
    End Sub

    Friend Shared Sub ApplyFormat09()
        ApplyFormat(9)
    End Sub

    Friend Shared Sub ApplyFormat10()
        ApplyFormat(10)
    End Sub

    Friend Shared Sub ApplyFormat11()
        ApplyFormat(11)
    End Sub

    Friend Shared Sub ApplyFormat12()
        ApplyFormat(12)
    End Sub

    ''' <summary>
    ''' Row 13 keeps its frame rate as the fraction text 30000/1001, which reaches FFmpeg's -r
    ''' unchanged.
    ''' </summary>
    Friend Shared Sub ApplyFormat13()
        ApplyFormat(13)
    End Sub

    Friend Shared Sub ApplyFormat14()
        ApplyFormat(14)
    End Sub

    Friend Shared Sub ApplyFormat15()
        ApplyFormat(15)
    End Sub

    ''' <summary>
    ''' Rows 15 and 16 are the only audio-only rows; this one gives a .wav output.
    ''' </summary>
    Friend Shared Sub ApplyFormat16()
        ApplyFormat(16)
    End Sub

    Friend Shared Sub ApplyFormat17()
        ApplyFormat(17)
    End Sub

    Friend Shared Sub ApplyFormat18()
        ApplyFormat(18)
    End Sub

    ' SummarizeFormatNN fills the summary slots with the defaults of the format ApplyFormatNN
    ' applies, in the order the profile list's rows call them.

    Friend Shared Sub SummarizeFormat01()
        Summarize(1)
    End Sub

    Friend Shared Sub SummarizeFormat02()
        Summarize(2)
    End Sub

    Friend Shared Sub SummarizeFormat13()
        Summarize(13)
    End Sub

    Friend Shared Sub SummarizeFormat14()
        Summarize(14)
    End Sub

    Friend Shared Sub SummarizeFormat07()
        Summarize(7)
    End Sub

    Friend Shared Sub SummarizeFormat08()
        Summarize(8)
    End Sub

    Friend Shared Sub SummarizeFormat09()
        Summarize(9)
    End Sub

    Friend Shared Sub SummarizeFormat10()
        Summarize(10)
    End Sub

    Friend Shared Sub SummarizeFormat06()
        Summarize(6)
    End Sub

    Friend Shared Sub SummarizeFormat04()
        Summarize(4)
    End Sub

    Friend Shared Sub SummarizeFormat05()
        Summarize(5)
    End Sub

    Friend Shared Sub SummarizeFormat17()
        Summarize(17)
    End Sub

    Friend Shared Sub SummarizeFormat12()
        Summarize(12)
    End Sub

    Friend Shared Sub SummarizeFormat11()
        Summarize(11)
    End Sub

    Friend Shared Sub SummarizeFormat03()
        Summarize(3)
    End Sub

    Friend Shared Sub SummarizeFormat15()
        ' For the audio-only rows 15 and 16, the summary gets an empty video codec and frame size
        ' and a video bitrate of 0.
        Summarize(15)
    End Sub

    Friend Shared Sub SummarizeFormat16()
        Summarize(16)
    End Sub
End Class
End Namespace
