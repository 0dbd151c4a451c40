' Manages a queue of video files in a ListView and converts them one row at a time. Files come
' from an open-file dialog or a drag-and-drop into FileQueue.filesSelected and are handed to
' My.Forms.Adder. Start time, end time and channel cells are edited through pickers placed over
' the clicked subitem. A profile combo box is filled by PopulateFormats and sized from
' _profileNames and icons; choosing an entry sets EncodingProfile, and saved settings then
' override its fields. StartConversion starts row 0, and the converter's Started, ProgressChanged
' and Completed events update that row's bar and the status labels. CompleteCurrentItem then moves
' to the next row unless this was the last row or _stopAfterCurrent is set; _isConverting blocks
' list edits and drops while a row runs.
Imports System.IO

Namespace VideoConverter
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled in step with _profileNames by PopulateFormats, so OnMeasureItem can read the image
    ''' and the name for an entry by the same index.
    ''' </summary>
    Friend WithEvents icons As ImageList
    Friend WithEvents caracteristicas As ComboBox
    Friend WithEvents dialogoAbrir As OpenFileDialog
    Friend WithEvents lista As ListView
    Friend WithEvents labelEstado As Label
    Friend WithEvents labelTime As Label
    Friend WithEvents progreso As Panel

    ''' <summary>
    ''' Height is the larger of the icon height and the measured height of the multi-line name, plus
    ''' 5 percent. For example, a 32-pixel icon beside a two-line name measuring 30 pixels gives 32
    ''' × 1.05 = 33.6, which becomes 34 when assigned to the integer ItemHeight.
    ''' </summary>
    Private Sub OnMeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cbb_profile.MeasureItem

        Try
            ' Nothing converts to 0 here, so a negative index returns before _profileNames or the
            ' image list is read.
            If e.Index < Nothing Then Return
            Dim text As String = _profileNames(e.Index)
            ' Joins the lines with no separator, the same single-line form that PopulateFormats
            ' adds to Items.
            Dim flatText As String = Join(Split(text, Environment.NewLine), Nothing)
            Dim icon As Image = Me.icons.Images(e.Index)
            Dim height As Single = Math.Max(icon.Height, e.Graphics.MeasureString(text, caracteristicas.Font).Height) * 1.05
            e.ItemHeight = height
            ' In DropDownList style the box height follows the full multi-line measure; in other
            ' styles it is set from the single-line flattened text.
            If caracteristicas.DropDownStyle = ComboBoxStyle.DropDownList Then
                caracteristicas.ItemHeight = height
            Else
                caracteristicas.ItemHeight = e.Graphics.MeasureString(flatText, caracteristicas.Font).Height * 1.05
            End If
            e.ItemWidth = caracteristicas.Width
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a "major + separator + minor" string from the OS version and matches it against three
    ''' StringTable entries. For the first entry, only the exact four-flag combination counts. For
    ''' the other two, the state must be exactly Focus, Selected or both, so Selected combined with
    ''' NoFocusRect fails. An unmatched version or state reaches End Function and returns the
    ''' default False.
    ''' </summary>
    Private Function IsHighlightedState(ByVal state As DrawItemState) As Boolean
        Dim version As String = System.Environment.OSVersion.Version.Major.ToString() & StringTable.GetString(880249947) & System.Environment.OSVersion.Version.Minor.ToString()
        Select Case version
            Case StringTable.GetString(880256442)
                If state = (DrawItemState.Focus Or DrawItemState.NoAccelerator Or DrawItemState.NoFocusRect Or DrawItemState.Selected) Then
                    Return True
                End If
            Case StringTable.GetString(880256388), StringTable.GetString(880256398)
                If state = (DrawItemState.Focus Or DrawItemState.Selected) Or state = DrawItemState.Selected Or state = DrawItemState.Focus Then
                    Return True
                End If
        End Select
    End Function


#Region "icons combo box"
    ''' <summary>
    ''' Adds each image to icons and each name to _profileNames under keys 0 to 16, so each key
    ''' lines up with the image at the same position. It then rebuilds the combo items from those
    ''' names and selects the saved FileQueue.formatIndex.
    ''' </summary>
    Private Sub PopulateFormats()
        ' DropDownList makes OnMeasureItem take the branch that sizes the box from the full
        ' multi-line height.
        caracteristicas.DropDownStyle = ComboBoxStyle.DropDownList
        Dim images As ImageList.ImageCollection = Me.icons.Images
        images.Add(SystemIcons.Application)
        _profileNames.Add(0, StringTable.GetString(880256408))
        images.Add(SystemIcons.Asterisk)
        _profileNames.Add(1, StringTable.GetString(880257676))
        images.Add(SystemIcons.Error)
        _profileNames.Add(2, StringTable.GetString(880257686))
        images.Add(SystemIcons.Exclamation)
        _profileNames.Add(3, StringTable.GetString(880257766))
        images.Add(SystemIcons.Hand)
        _profileNames.Add(4, StringTable.GetString(880256482))
        images.Add(SystemIcons.Information)
        _profileNames.Add(5, StringTable.GetString(880253528))
        images.Add(SystemIcons.Information)
        _profileNames.Add(6, StringTable.GetString(880251377))
        images.Add(SystemIcons.Information)
        _profileNames.Add(7, StringTable.GetString(880252521))
        images.Add(SystemIcons.Information)
        _profileNames.Add(8, StringTable.GetString(880257754))
        images.Add(SystemIcons.Information)
        _profileNames.Add(9, StringTable.GetString(880256492))
        images.Add(SystemIcons.Information)
        _profileNames.Add(10, StringTable.GetString(880256504))
        images.Add(SystemIcons.Information)
        _profileNames.Add(11, StringTable.GetString(880256452))
        images.Add(SystemIcons.Information)
        _profileNames.Add(12, StringTable.GetString(880256468))
        images.Add(SystemIcons.Information)
        _profileNames.Add(13, StringTable.GetString(880256478))
        images.Add(SystemIcons.Information)
        _profileNames.Add(14, StringTable.GetString(880256040))
        images.Add(SystemIcons.Information)
        _profileNames.Add(15, StringTable.GetString(880256050))
        images.Add(SystemIcons.Information)
        _profileNames.Add(16, StringTable.GetString(880256001))
        images.Add(SystemIcons.Information)
        images = Nothing
        caracteristicas.MaxDropDownItems = 6
        caracteristicas.Items.Clear()
        caracteristicas.Text = String.Empty
        For index As Integer = 0 To 16
            ' Line breaks are removed for the list entry, while _profileNames keeps the multi-line
            ' text for measuring.
            Dim itemText As String = Join(Split(_profileNames(index), Environment.NewLine), Nothing)
            caracteristicas.Items.Add(itemText)
        Next index
        ' SelectedIndex accepts only -1 or an index within the 17 items added above; any other
        ' value throws.
        caracteristicas.SelectedIndex = FileQueue.formatIndex
        caracteristicas.Refresh()
    End Sub
#End Region
#Region "retrieve format"
    '*******************************************************************************************************************************
    'Purpose: Retrieves converter for given selected format.
    '*******************************************************************************************************************************

    Public Sub retrieveFormat() Handles cbb_profile.SelectedIndexChanged
        ' One specific text is replaced by the first profile name, so it is looked up and saved as
        ' that profile.
        If caracteristicas.Text = StringTable.GetString(880256016) Then
            caracteristicas.Text = StringTable.GetString(880256408)
        End If

        EncodingProfile.ProfileName = caracteristicas.Text
        Select Case EncodingProfile.ProfileName.ToUpper
            Case StringTable.GetString(880258036)
                EncodingProfile.ApplyFormat01()
            Case StringTable.GetString(880257676)
                EncodingProfile.ApplyFormat02()
            Case StringTable.GetString(880256352)
                EncodingProfile.ApplyFormat03()
            Case StringTable.GetString(880256292)
                EncodingProfile.ApplyFormat04()
            Case StringTable.GetString(880256304)
                EncodingProfile.ApplyFormat05()
            Case StringTable.GetString(880257754)
                EncodingProfile.ApplyFormat06()
            Case StringTable.GetString(880247462)
                EncodingProfile.ApplyFormat07()
            Case StringTable.GetString(880257783)
                EncodingProfile.ApplyFormat08()
            Case StringTable.GetString(880257730)
                EncodingProfile.ApplyFormat09()
            Case StringTable.GetString(880257741)
                EncodingProfile.ApplyFormat10()
            Case StringTable.GetString(880256278)
                EncodingProfile.ApplyFormat11()
            Case StringTable.GetString(880256268)
                EncodingProfile.ApplyFormat12()
            Case StringTable.GetString(880257686)
                EncodingProfile.ApplyFormat13()
            Case StringTable.GetString(880257766)
                EncodingProfile.ApplyFormat14()
            Case StringTable.GetString(880256362)
                EncodingProfile.ApplyFormat15()
            Case StringTable.GetString(880256427)
                EncodingProfile.ApplyFormat16()
            Case StringTable.GetString(880256316)
                EncodingProfile.ApplyFormat17()
            Case StringTable.GetString(880256024)
                EncodingProfile.ApplyFormat17()
            Case StringTable.GetString(880256105)
                EncodingProfile.ApplyFormat18()
        End Select
        ' Every read uses the same section, made from the combo text plus a fixed suffix; the
        ' String.Empty default means "nothing saved", and the profile default is kept.
        Dim savedContainer As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880258046), String.Empty)
        Dim savedFrameSize As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880257999), String.Empty)
        Dim savedAspectRatio As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880258015), String.Empty)
        Dim savedFrameRate As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880257585), String.Empty)
        Dim savedVideoBitrate As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880257536), String.Empty)
        Dim savedVideoCodec As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880257555), String.Empty)
        Dim savedAudioCodec As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880257636), String.Empty)
        Dim savedAudioChannels As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880257657), String.Empty)
        Dim savedAudioBitrate As String = MessageHelper.ReadSetting(caracteristicas.Text & StringTable.GetString(880257944), StringTable.GetString(880257612), String.Empty)

        If savedContainer <> String.Empty Then EncodingProfile.Container = savedContainer
        If savedVideoCodec <> String.Empty Then EncodingProfile.VideoCodec = savedVideoCodec
        If savedFrameSize <> String.Empty Then EncodingProfile.FrameSize = savedFrameSize
        If savedAspectRatio <> String.Empty Then EncodingProfile.AspectRatio = savedAspectRatio
        If savedFrameRate <> String.Empty Then EncodingProfile.FrameRate = savedFrameRate
        If savedAudioCodec <> String.Empty Then EncodingProfile.AudioCodec = savedAudioCodec
        If savedAudioChannels <> String.Empty Then EncodingProfile.AudioChannels = savedAudioChannels
        ' Val reads leading digits only, so "1500k" gives 1500 and a value with no leading number
        ' gives 0.
        If savedVideoBitrate <> String.Empty Then EncodingProfile.VideoBitrate = Val(savedVideoBitrate)
        If savedAudioBitrate <> String.Empty Then EncodingProfile.AudioBitrate = Val(savedAudioBitrate)

        ' Stored upper-cased, while the reads above use the text as shown in the box.
        MessageHelper.WriteSetting(StringTable.GetString(880257944), StringTable.GetString(880258023), caracteristicas.Text.ToUpper)
    End Sub
#End Region

    ''' <summary>
    ''' _dialogOpen blocks a second entry while the dialog or Adder is open. Finally clears it even
    ''' when the dialog or Adder throws, and the empty Catch swallows those exceptions.
    ''' </summary>
    Private Sub BrowseFiles()
        Try
            If _dialogOpen Then Return
            _dialogOpen = True
            ' Cleared first so the Adder sees only the files picked this time.
            FileQueue.filesSelected.Clear()
            dialogoAbrir.Reset()
            dialogoAbrir.Multiselect = True
            dialogoAbrir.Filter = StringTable.GetString(880256116)
            dialogoAbrir.Filter &= StringTable.GetString(880256866)
            dialogoAbrir.Filter &= StringTable.GetString(880256839)
            dialogoAbrir.Filter &= StringTable.GetString(880256940)
            dialogoAbrir.Filter &= StringTable.GetString(880256994)
            dialogoAbrir.Filter &= StringTable.GetString(880256971)
            dialogoAbrir.Filter &= StringTable.GetString(880256572)
            dialogoAbrir.Filter &= StringTable.GetString(880256614)
            dialogoAbrir.Filter &= StringTable.GetString(880256587)
            dialogoAbrir.Filter &= StringTable.GetString(880256664)
            dialogoAbrir.Filter &= StringTable.GetString(880256765)
            dialogoAbrir.Filter &= StringTable.GetString(880255268)
            dialogoAbrir.Filter &= StringTable.GetString(880255253)
            dialogoAbrir.Filter &= StringTable.GetString(880255352)
            dialogoAbrir.Filter &= StringTable.GetString(880255417)
            dialogoAbrir.Filter &= StringTable.GetString(880255390)
            dialogoAbrir.ShowDialog()
            ' If the dialog is cancelled, FileNames is empty and UBound returns -1. The loop is
            ' skipped, the count stays 0 and the Adder is not shown.
            For index As Integer = Nothing To UBound(dialogoAbrir.FileNames)
                FileQueue.filesSelected.Add(dialogoAbrir.FileNames(index).ToString)
            Next index
            If FileQueue.filesSelected.Count > Nothing Then
                ' The Adder is given this form before it is shown modally.
                My.Forms.Adder.laMain = Me
                My.Forms.Adder.ShowDialog()
            End If
        Catch ex As Exception

        Finally
            _dialogOpen = False
        End Try
    End Sub

    Private Sub OnNoOpClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Column resizes, list resizes, panel presses and OnPlayClick all call cierra_caseta.
    ''' </summary>
    Private Sub OnColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles lsv_files.ColumnWidthChanged
        cierra_caseta()
    End Sub

    ''' <summary>
    ''' FileDrop data is an array of full paths. Only paths that pass Formatter.evalua are queued,
    ''' and each rejected path gets its own message box, so dropping three rejected files shows
    ''' three boxes.
    ''' </summary>
    Private Sub OnListDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsv_files.DragDrop
        ' Drops are ignored during a conversion, just as DragEnter returns before choosing an
        ' effect.
        If _isConverting Then Return
        Dim files As String() = e.Data.GetData(DataFormats.FileDrop)
        FileQueue.filesSelected.Clear()
        For cont As Long = 0 To files.GetUpperBound(0)
            If Formatter.evalua(files(cont)) Then
                FileQueue.filesSelected.Add(files(cont))
            Else
                MsgBox(ResourceStrings.Texts(27) & StringTable.GetString(880255481) & files(cont), MsgBoxStyle.Information, StringTable.GetString(880250747))
            End If
        Next
        If FileQueue.filesSelected.Count > Nothing Then
            My.Forms.Adder.laMain = Me
            My.Forms.Adder.ShowDialog()
        End If
    End Sub

    Private Sub OnListDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsv_files.DragEnter
        If _isConverting Then Return
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+A selects every row and Delete calls elimina_item_lista. The two checks are separate,
    ''' so Ctrl+Delete also deletes.
    ''' </summary>
    Private Sub OnListKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsv_files.KeyDown
        If _isConverting Then Return
        ' The comparison binds tighter than And, so this reads as Control And (KeyCode = A), both
        ' Booleans.
        If e.Control And e.KeyCode = Keys.A Then
            For i As Integer = Nothing To Me.lista.Items.Count - 1
                Me.lista.Items.Item(i).Selected = True
            Next
        End If
        If e.KeyCode = Keys.Delete Then
            elimina_item_lista()
        End If
    End Sub

    Private Sub OnNoOpIdle(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

#Region "funciones combo-text box"
    ''' <summary>
    ''' Clicking panel_image calls actualiza on a visible duration picker before hiding it.
    ''' </summary>
    Private Sub OnOverlayMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panel_image.MouseDown
        If Not Me._durationPicker.Visible Then Return
        Me._durationPicker.actualiza()
        Me._durationPicker.Visible = False
    End Sub

    ''' <summary>
    ''' Finds the column by comparing the clicked subitem's text with each cell of each selected
    ''' row, and the first textual match decides. If two cells show the same text, the lower column
    ''' index wins. Columns 2 and 3 open the duration picker and column 4 opens the audio picker.
    ''' Any other matched column returns.
    ''' </summary>
    Private Sub OnListMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsv_files.MouseUp
        If _isConverting Then Return
        Dim subIndex As Integer
        Dim hit As ListViewHitTestInfo = Me.lista.HitTest(e.X, e.Y)
        ' A click on empty list area has no subitem and returns here.
        If hit.SubItem Is Nothing Then Return
        Dim item As ListViewItem
        Dim column As Integer
        For Each item In Me.lista.Items
            If item.Selected Then
                For subIndex = Nothing To item.SubItems.Count - 1
                    If hit.SubItem.Text = item.SubItems(subIndex).Text Then
                        column = subIndex
                        If column = 2 Or column = 3 Then
                            If Me._durationPicker.Visible Then
                                Me._durationPicker.actualiza()
                            End If
                            Me._durationPicker.Parent = Me.lista
                            Me._durationPicker.Left = Me.lista.Left + hit.SubItem.Bounds.Left
                            Me._durationPicker.Top = Me.lista.Top + hit.SubItem.Bounds.Top - 1
                            Me._durationPicker.Width = hit.SubItem.Bounds.Width
                            ' The range keeps start below end and end within the maximum. For
                            ' start 10, end 60 and Tag 120, editing the start allows 0 to 59 and
                            ' editing the end allows 11 to 120. The last argument is 1 for start
                            ' and 2 for end.
                            If column = 2 Then
                                Me._durationPicker.rango(hit.SubItem.Text, Nothing, Formatter.ParseTime(item.SubItems.Item(3).Text) - 1, column - 1)
                            Else
                                Me._durationPicker.rango(hit.SubItem.Text, Formatter.ParseTime(item.SubItems.Item(2).Text) + 1, Formatter.ParseTime(CType(item.SubItems.Item(3).Tag, String)), column - 1)
                            End If
                            Me._durationPicker.Visible = True
                            Me._durationPicker.Focus()
                            Exit For
                        ElseIf column = 4 Then
                            ' The Tag in column 4 is the value ConvertCurrentItem reads as
                            ' SourceChannels. The picker opens only when it is above 1; otherwise
                            ' a message box is shown.
                            If Val(hit.SubItem.Tag) > 1 Then
                                If Me._audioPicker.Visible Then
                                    Me._audioPicker.Visible = False
                                End If
                                Me._audioPicker.Parent = Me.lista
                                Me._audioPicker.Left = Me.lista.Left + hit.SubItem.Bounds.Left
                                Me._audioPicker.Top = Me.lista.Top + hit.SubItem.Bounds.Top
                                Me._audioPicker.Width = hit.SubItem.Bounds.Width
                                Me._audioPicker.Height = hit.SubItem.Bounds.Height
                                ' Passes the row's ToolTipText, the source path used for
                                ' conversion and playback, along with the current channel count
                                ' and the row index.
                                Me._audioPicker.ListChannels(hit.Item.ToolTipText, CInt(hit.SubItem.Text), hit.Item.Index)
                                Me._audioPicker.Visible = True
                                Me._audioPicker.Focus()
                                Exit For
                            Else
                                MsgBox(ResourceStrings.Texts(28), MsgBoxStyle.Information, StringTable.GetString(880250747))
                                Exit For
                            End If
                        Else
                            Return
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' MouseDown fires before MouseUp, so any open picker gets actualiza and is hidden before
    ''' OnListMouseUp may open one at the new cell.
    ''' </summary>
    Private Sub OnListMouseDownHideEditors(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsv_files.MouseDown
        If Me._durationPicker.Visible Then
            Me._durationPicker.actualiza()
            Me._durationPicker.Visible = False
        End If
        If Me._audioPicker.Visible Then
            Me._audioPicker.actualiza()
            Me._audioPicker.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Pressing the duration picker calls actualiza on a visible audio picker and hides it.
    ''' </summary>
    Private Sub OnTimeEditorMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _durationPicker.MouseDown
        If Me._audioPicker.Visible Then
            Me._audioPicker.actualiza()
            Me._audioPicker.Visible = False
        End If
    End Sub


    Private Sub OnPanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panel_top.MouseDown, panel_bottom.MouseDown, tlp_profile.MouseDown, tlp_misc.MouseDown
        cierra_caseta()
    End Sub

#End Region

    ''' <summary>
    ''' Column 1 takes the width left over after columns 0 and 2 to 6 and a 30-pixel margin. For
    ''' example, an 800-pixel list with the other columns totalling 500 gives column 1 a width of
    ''' 270.
    ''' </summary>
    Private Sub OnListResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsv_files.Resize
        ' If the list has fewer than seven columns, the width line throws and is skipped;
        ' cierra_caseta still runs.
        On Error Resume Next

        Me.lista.Columns.Item(1).Width = Me.lista.Width - Me.lista.Columns.Item(0).Width - Me.lista.Columns.Item(2).Width - Me.lista.Columns.Item(3).Width - Me.lista.Columns.Item(4).Width - Me.lista.Columns.Item(5).Width - Me.lista.Columns.Item(6).Width - 30
        cierra_caseta()
    End Sub

    ''' <summary>
    ''' With no selection, SelectedItems.Item(0) throws ArgumentOutOfRangeException. The Catch then
    ''' calls normal_indicator(True) and normal_indicator(Nothing, 100, 100).
    ''' </summary>
    Private Sub OnPlayClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem08.Click
        If _isConverting Then Return
        cierra_caseta()
        AppState.Video.blankScreen()
        Try
            If Me.lista.SelectedItems.Item(0) IsNot Nothing Then
                Me._durationControl.normal_indicator(True)
                ' A previous video is closed only when isOpen equals 1.
                If AppState.Video.isOpen = 1 Then
                    AppState.Video.closeCurrentVideo()
                End If
                AppState.Video.openVideo(Me.lista.SelectedItems.Item(0).ToolTipText)
                ' A start time of 0 shows the video at 5 instead; any other start time is shown as
                ' is.
                If Formatter.ParseTime(Me.lista.SelectedItems.Item(0).SubItems.Item(2).Text) = Nothing Then
                    AppState.Video.showCurrentVideoAt(5)
                Else
                    AppState.Video.showCurrentVideoAt(Formatter.ParseTime(Me.lista.SelectedItems.Item(0).SubItems.Item(2).Text))
                End If
                ' Passes the row's start, end and maximum, the last taken from the Tag of column
                ' 3.
                Me._durationControl.normal_indicator(Formatter.ParseTime(Me.lista.SelectedItems.Item(0).SubItems.Item(2).Text), Formatter.ParseTime(Me.lista.SelectedItems.Item(0).SubItems.Item(3).Text), Formatter.ParseTime(CType(Me.lista.SelectedItems.Item(0).SubItems.Item(3).Tag, String)))
                Me._durationControl.normal_indicator(False)
            End If
        Catch ex As Exception
            Me._durationControl.normal_indicator(True)
            Me._durationControl.normal_indicator(Nothing, 100, 100)
        End Try
    End Sub

    ''' <summary>
    ''' An empty list returns before the controls are disabled. Otherwise the queue restarts at row
    ''' 0 with _stopAfterCurrent cleared. _isConverting is not set here; the converter's events set
    ''' it.
    ''' </summary>
    Private Sub StartConversion(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._durationPicker.Visible Then
            Me._durationPicker.Visible = False
        End If
        If Me.lista.Items.Count = Nothing Then Return
        _currentIndex = Nothing
        SetControlsEnabled(False)
        _stopAfterCurrent = False
        ConvertCurrentItem()
    End Sub

    Private Sub ConvertCurrentItem()
        If _converter IsNot Nothing Then _converter = Nothing
        ' _converter is bound with Handles, so assigning a new Converter moves the Started,
        ' ProgressChanged and Completed handlers to it. Each row gets its own instance.
        _converter = New Converter

        Dim elTexto As String = Me.lista.Items.Item(_currentIndex).ToolTipText
        Me.lista.Items.Item(_currentIndex).EnsureVisible()

        ' Clears every selection so that only the row being converted stays selected.
        For index As Integer = Nothing To Me.lista.Items.Count - 1
            Me.lista.Items(index).Selected = False
        Next
        Me.lista.Items(_currentIndex).Selected = True

        ' Shared FileQueue values are refreshed from the row before Start. Start time, end time
        ' and maximum come from columns 2 and 3 and the Tag of column 3; channels and source
        ' channels come from the text and Tag of column 4.
        FileQueue.StartTime = Formatter.ParseTime(Me.lista.Items.Item(_currentIndex).SubItems.Item(2).Text)
        FileQueue.EndTime = Formatter.ParseTime(Me.lista.Items.Item(_currentIndex).SubItems.Item(3).Text)
        FileQueue.maxTime = Formatter.ParseTime(CType(Me.lista.Items.Item(_currentIndex).SubItems.Item(3).Tag, String))
        FileQueue.Channels = CType(Me.lista.Items.Item(_currentIndex).SubItems.Item(4).Text, Long)
        FileQueue.SourceChannels = CType(Me.lista.Items.Item(_currentIndex).SubItems.Item(4).Tag, Long)

        _converter.SourceFile = elTexto
        ' The output name is built from Formatter.OutputFolderFor of the source path, the base
        ' name and the extension of EncodingProfile as it stands when the row starts.
        _converter.OutputFile = Formatter.OutputFolderFor(elTexto) + Path.GetFileNameWithoutExtension(elTexto) + EncodingProfile.extension()
        _converter.Start()
    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any failing step and runs the rest. The bar for row r sits at
    ''' ItemProgressBars index r + 1, here and in ShowProgress and CompleteCurrentItem.
    ''' </summary>
    Private Sub UpdateProgress() Handles _converter.ProgressChanged
        On Error Resume Next

        If _converter Is Nothing Then Return

        _isConverting = True
        Me.ItemProgressBars(_currentIndex + 1).Progress(CInt(_converter.Percent))

        Me.labelEstado.Text = ResourceStrings.Texts(29) & StringTable.GetString(880249723) & Formatter.FormatTime(_converter.VideoDuration) & StringTable.GetString(880255427) & _converter.Duration.ToString & StringTable.GetString(880255436)
        Me.labelTime.Text = ResourceStrings.Texts(21) & StringTable.GetString(880249723) & Formatter.FormatTime(CInt(_converter.ProgressTime))
        Dim img As Bitmap = ImageResources.GetBitmap08()
        Dim ch As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(img)
        Dim re As Rectangle
        re.X = Nothing
        re.Y = Nothing
        ' The division gives a fraction, so a 400-pixel image at 25 percent fills 4 × 25 = 100
        ' pixels from the left.
        re.Width = img.Width / 100 * _converter.Percent
        re.Height = img.Height
        ' Alpha 70 makes the green-yellow fill translucent over the fresh bitmap from GetBitmap08.
        Dim sb As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(70, System.Drawing.Color.GreenYellow))
        ch.FillRectangle(sb, re)
        sb.Dispose()
        ch.Dispose()
        ' The old image is disposed only after the panel points to the new one, so the panel never
        ' holds a disposed image.
        Dim replaced As Image = Me.progreso.BackgroundImage
        Me.progreso.BackgroundImage = img
        replaced.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on the converter's Started event. DoEvents lets the panel and the row bar repaint
    ''' before progress events arrive.
    ''' </summary>
    Private Sub ShowProgress() Handles _converter.Started
        _isConverting = True
        Me.progreso.Visible = True
        Me.ItemProgressBars(_currentIndex + 1).BarColor(ActiveColor)
        Application.DoEvents()
    End Sub

    Private Sub OnConversionCompleted() Handles _converter.Completed
        CompleteCurrentItem()
    End Sub

    ''' <summary>
    ''' Runs inside the Completed handler, so the next row's converter is created and started from
    ''' within this event.
    ''' </summary>
    Private Sub CompleteCurrentItem()
        _isConverting = False
        Me.progreso.Visible = False
        ' Progress of 40 or more counts as finished and is set to 100 with DoneColor. A row that
        ' stopped at 38 keeps 38 and gets IdleColor.
        If Me.ItemProgressBars(_currentIndex + 1).Progress() >= 40 Then
            Me.ItemProgressBars(_currentIndex + 1).Progress(100)
            Me.ItemProgressBars(_currentIndex + 1).BarColor(DoneColor)
        Else
            Me.ItemProgressBars(_currentIndex + 1).BarColor(IdleColor)
        End If
        AppState.Video.blankScreen()
        Me.labelEstado.Text = ResourceStrings.Texts(18)
        Me.labelTime.Text = ResourceStrings.Texts(21) & StringTable.GetString(880257179)
        Dim replaced As Image = Me.progreso.BackgroundImage
        Me.progreso.BackgroundImage = ImageResources.GetBitmap08()
        ' Disposed after replacement, in the same order as in UpdateProgress.
        replaced.Dispose()
        Me._durationControl.Visible = True
        Application.DoEvents()
        ' The last row re-enables the controls. With _stopAfterCurrent False the next row starts; with
        ' True the queue stops after the current row.
        If _currentIndex = Me.lista.Items.Count - 1 Then
            SetControlsEnabled(True)
        Else
            If _stopAfterCurrent Then
                SetControlsEnabled(True)
            Else
                ' Moves to the next row before ConvertCurrentItem reads _currentIndex.
                _currentIndex = _currentIndex + 1
                ConvertCurrentItem()
            End If
        End If
        Application.DoEvents()
    End Sub

End Class
End Namespace
