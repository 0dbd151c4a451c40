Namespace VideoConverter
''' <summary>
''' Drop-down list laid over a row's audio cell. It lists the channel counts the row's file has and
''' reports the one chosen, with the row.
''' </summary>
Public Class FormatSelector
    Inherits ComboBox

    Public Event ChannelsChosen(ByVal channels As Integer, ByVal row As Integer)

    Private _row As Integer

    Public Sub New()
        DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Public Sub ListChannels(ByVal path As String, ByVal value As Integer, ByVal row As Integer)
        _row = row
        Dim reader As New MediaInfoReader
        reader.Open(path)
        Dim channels As Integer = CInt(Val(reader.Get(StreamKind.Audio, 0, "Channel(s)", InfoFlags.Text, InfoFlags.Name)))
        reader.Close()
        Items.Clear()
        For count As Integer = 1 To channels
            Items.Add(count)
        Next
        SelectedItem = value
    End Sub

    ''' <summary>
    ''' Reports the chosen channel count for the row.
    ''' </summary>
    Public Sub actualiza()
        If SelectedItem IsNot Nothing Then RaiseEvent ChannelsChosen(CInt(SelectedItem), _row)
    End Sub

    Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
        MyBase.OnSelectionChangeCommitted(e)
        actualiza()
    End Sub
End Class
End Namespace
