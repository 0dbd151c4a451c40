Namespace VideoConverter
''' <summary>
''' Edits the live profile's nine values; OK stores them in EncodingProfile.
''' </summary>
Public Class SettingsForm
    Inherits Form

    ''' <summary>
    ''' Declared before the nine boxes because field initializers run in declaration order and
    ''' AddField adds to this table; placed after them, Fields would still be Nothing when the first
    ''' AddField ran.
    ''' </summary>
    Private ReadOnly Fields As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoSize = True}
    ''' <summary>
    ''' Each AddField call appends a label and then its box, filling the two columns row by row, so
    ''' the fields take rows 0 to 8 in the order declared here.
    ''' </summary>
    Friend ReadOnly ContainerBox As TextBox = AddField("Container")
    Friend ReadOnly VideoCodecBox As TextBox = AddField("Video codec")
    Friend ReadOnly FrameSizeBox As TextBox = AddField("Frame size")
    Friend ReadOnly AspectRatioBox As TextBox = AddField("Aspect ratio")
    Friend ReadOnly FrameRateBox As TextBox = AddField("Frame rate")
    Friend ReadOnly AudioCodecBox As TextBox = AddField("Audio codec")
    Friend ReadOnly AudioChannelsBox As TextBox = AddField("Audio channels")
    Friend ReadOnly VideoBitrateBox As TextBox = AddField("Video bitrate (kbit/s)")
    Friend ReadOnly AudioBitrateBox As TextBox = AddField("Audio bitrate (kbit/s)")
    Friend WithEvents OkButton As New Button With {.Text = "OK"}

    Public Sub New()
        Text = "Settings"
        FormBorderStyle = FormBorderStyle.FixedDialog
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        ' Row 9, column 1 puts OK under the boxes, one row past the ninth field.
        Fields.Controls.Add(OkButton, 1, 9)
        Controls.Add(Fields)
        AcceptButton = OkButton
    End Sub

    Private Function AddField(ByVal label As String) As TextBox
        Dim box As New TextBox With {.Width = 160}
        Fields.Controls.Add(New Label With {.Text = label, .AutoSize = True, .Anchor = AnchorStyles.Left})
        Fields.Controls.Add(box)
        Return box
    End Function

    ''' <summary>
    ''' Runs on each Load, so the boxes show the profile's current values; the two bitrates are
    ''' integers shown as text.
    ''' </summary>
    Private Sub SettingsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ContainerBox.Text = EncodingProfile.Container
        VideoCodecBox.Text = EncodingProfile.VideoCodec
        FrameSizeBox.Text = EncodingProfile.FrameSize
        AspectRatioBox.Text = EncodingProfile.AspectRatio
        FrameRateBox.Text = EncodingProfile.FrameRate
        AudioCodecBox.Text = EncodingProfile.AudioCodec
        AudioChannelsBox.Text = EncodingProfile.AudioChannels
        VideoBitrateBox.Text = EncodingProfile.VideoBitrate.ToString()
        AudioBitrateBox.Text = EncodingProfile.AudioBitrate.ToString()
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkButton.Click
        EncodingProfile.Container = ContainerBox.Text
        EncodingProfile.VideoCodec = VideoCodecBox.Text
        EncodingProfile.FrameSize = FrameSizeBox.Text
        EncodingProfile.AspectRatio = AspectRatioBox.Text
        EncodingProfile.FrameRate = FrameRateBox.Text
        EncodingProfile.AudioCodec = AudioCodecBox.Text
        EncodingProfile.AudioChannels = AudioChannelsBox.Text
        ' Val reads only the leading number, so "800k" gives 800 and text starting with a letter
        ' gives 0; CInt then rounds a fraction, so "128.6" gives 129.
        EncodingProfile.VideoBitrate = CInt(Val(VideoBitrateBox.Text))
        EncodingProfile.AudioBitrate = CInt(Val(AudioBitrateBox.Text))
        ' Only this handler writes to EncodingProfile; closing the window any other way leaves the
        ' profile as it was.
        Close()
    End Sub
End Class
End Namespace
