' Handles the main window's commands: stopping and resetting the conversion queue, choosing and
' opening the output folder, trimming the selected file through the preview range controls,
' choosing audio channels per row, capping how many files can be added, and filling the encoding
' profile from 38 fixed presets. The handlers share state through AppState, EncodingProfile and
' FileListView, whose columns 2, 3 and 4 hold each row's start, end and channel values and whose
' column-3 Tag is read as the third value for the range indicator. Every preset assigns all the
' EncodingProfile fields before it calls LogProfileSettings, because that method persists whatever
' the fields hold at that moment. A timer compares the list's scroll position on each tick and
' moves the per-row progress bars only when it has changed.
Imports System.Runtime.InteropServices

Namespace VideoConverter
Partial Public Class MainForm
    Inherits Form

#Region "File"

    ''' <summary>
    ''' Sets the start button, log, preferences, format, advanced, remove and menu controls from one
    ''' flag, so they are locked and unlocked together. Separator1 is set to the opposite of the
    ''' flag.
    ''' </summary>
    Private Sub SetControlsEnabled(ByVal enabled As Boolean)
        ToolButton1.Enabled = enabled
        btn_showlog.Enabled = enabled
        btn_preference.Enabled = enabled
        Separator1.Enabled = Not enabled
        FormatComboBox.Enabled = enabled
        btn_adv.Enabled = enabled
        lsvm_remove.Enabled = enabled
        MenuItem01.Enabled = enabled
    End Sub

    ''' <summary>
    ''' The flag is set first, so completing the current item while the task is still busy stops
    ''' the queue there instead of starting the next row, and anything triggered by the abort
    ''' already sees it. Any exception here is swallowed, so a stop click never shows an error.
    ''' </summary>
    Private Sub OnStopClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_stop.Click, MenuItem07.Click, lsvm_stop.Click
        Try
            ' With no converter there is nothing to stop, so the stop-after-current flag is left
            ' as it is and the click does nothing.
            If _converter IsNot Nothing Then
                _stopAfterCurrent = True
                If _converter.IsBusy = True Then
                    CompleteCurrentItem()
                End If
                ' Abort is called whether or not the task reported busy, so a converter that is
                ' idle still gets the call.
                _converter.Abort()
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it acts only if it is attached to an event elsewhere. It does
    ''' nothing beyond ResetQueue.
    ''' </summary>
    Private Sub OnReloadClick(ByVal sender As Object, ByVal e As EventArgs)
        ResetQueue()
    End Sub

    ''' <summary>
    ''' Empties the queue and returns the preview, progress labels, target panel and range indicator
    ''' to their starting state. It can be called from any thread because it re-enters itself on the
    ''' list's UI thread.
    ''' </summary>
    Private Sub ResetQueue()
        If FileListView.InvokeRequired Then
            ' Invoke runs ResetQueue again on the UI thread and waits until it finishes. Exit Sub
            ' keeps this worker-thread call from running the reset a second time.
            FileListView.Invoke(New RefreshDelegate(AddressOf ResetQueue))
            Exit Sub
        End If
        ' From here on a statement that throws is skipped and the next one runs, so a bar that
        ' fails to dispose or a control that fails to update does not stop the rest of the reset.
        On Error Resume Next
        ' Disposes each per-row progress bar control and clears its slot, so no bar from the old
        ' queue stays on screen after the rows are removed.
        For index As Integer = 0 To ItemProgressBars.Length - 1
            If ItemProgressBars(index) IsNot Nothing Then
                ItemProgressBars(index).Dispose()
                ItemProgressBars(index) = Nothing
            End If
        Next
        ' ReDim without Preserve makes a new one-element array whose only slot is Nothing. The
        ' disposal loop above and any later loop over Length then see one empty slot rather than
        ' the old bars.
        ReDim ItemProgressBars(0)
        FileListView.Items.Clear()
        ' Checkboxes are turned off on the empty list, so rows added later start without them
        ' until something turns them back on.
        FileListView.CheckBoxes = False
        AppState.Video.blankScreen()
        lb_jobprogress.Text = ResourceStrings.Texts(18)
        lb_duration.Text = ResourceStrings.Texts(21) + StringTable.GetString(880257179)
        tlp_target.BackgroundImage = ImageResources.GetBitmap08()
        ' The three-argument call below has the same form SeekSelectedItem uses, with start, end
        ' and the value from column 3's Tag. Here it is given 0, 100 and 100, so the indicator
        ' spans its full range with no row selected.
        _durationControl.normal_indicator(True)
        _durationControl.normal_indicator(0, 100, 100)
        ' The target panel is hidden only if it is showing, so an already hidden panel is not set
        ' again.
        If tlp_target.Visible = True Then
            tlp_target.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Both the toolbar start button and the start menu item go through StartConversion with the
    ''' same sender and event arguments.
    ''' </summary>
    Private Sub OnStartClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton1.Click, MenuItem06.Click
        StartConversion(sender, e)
    End Sub

    ''' <summary>
    ''' Copies AppState.InfoText into the log form's text box and puts the caret after the last
    ''' character before showing the form. The form is the My.Forms default instance, so the text
    ''' replaces what that same window showed before.
    ''' </summary>
    Private Sub OnOpenInfoClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem09.Click
        My.Forms.FFmpegLog.TextBox1.Text = AppState.InfoText
        My.Forms.FFmpegLog.TextBox1.SelectionStart = My.Forms.FFmpegLog.TextBox1.Text.Length
        My.Forms.FFmpegLog.Show()
    End Sub

    ''' <summary>
    ''' Saves the same-folder choice under one section and key, with one of two fixed values for
    ''' checked and unchecked. While the box is checked, the output path box and browse button are
    ''' disabled because the output folder is not picked by hand.
    ''' </summary>
    Private Sub OnSameFolderChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckb_same_dir.CheckedChanged
        AppState.SameFolder = SameFolderCheckBox.Checked
        If AppState.SameFolder = True Then
            MessageHelper.WriteSetting(StringTable.GetString(880255448), StringTable.GetString(880255017), StringTable.GetString(880249054))
        Else
            MessageHelper.WriteSetting(StringTable.GetString(880255448), StringTable.GetString(880255017), StringTable.GetString(880254979))
        End If
        txb_filename.Enabled = Not SameFolderCheckBox.Checked
        btn_browse_target.Enabled = Not SameFolderCheckBox.Checked
    End Sub

    ''' <summary>
    ''' The dialog's result is not checked. Only a non-empty SelectedPath updates
    ''' AppState.OutputFolder, writes it to settings and puts it in the path box. Any exception is
    ''' swallowed, so a failed dialog or write leaves the old folder in place with no message.
    ''' </summary>
    Private Sub OnBrowseFolderClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_browse_target.Click
        Try
            FolderBrowser.ShowDialog()
            If FolderBrowser.SelectedPath <> String.Empty Then
                AppState.OutputFolder = FolderBrowser.SelectedPath
                Formatter.NormalizePath(AppState.OutputFolder)
                MessageHelper.WriteSetting(StringTable.GetString(880257259), StringTable.GetString(880257272), AppState.OutputFolder)
                txb_filename.Text = AppState.OutputFolder
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' xdg-open opens the folder in the desktop's file window; quoted, a folder whose name has a
    ''' space reaches it as one argument.
    ''' </summary>
    Private Sub OnOpenFolderClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_target_dir.Click
        Process.Start("xdg-open", """" & AppState.OutputFolder & """")
    End Sub

#End Region

    ''' <summary>
    ''' The preferences button and the profile option button open the same SettingsForm default
    ''' instance.
    ''' </summary>
    Private Sub OnShowSettingsClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_preference.Click, btn_profile_option.Click
        My.Forms.SettingsForm.Show()
    End Sub


    ''' <summary>
    ''' Copies the checkbox straight into AppState.ShutdownWhenDone on every change. Nothing else is
    ''' saved here.
    ''' </summary>
    Private Sub OnShutdownChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckb_shutdown.CheckedChanged
        AppState.ShutdownWhenDone = ckb_shutdown.Checked
    End Sub

    ''' <summary>
    ''' Runs when the duration picker moves a marker. marker 1 sets the selected row's start (column
    ''' 2) and marker 2 sets its end (column 3), and the preview jumps to that position. Any other
    ''' marker value changes no column, but the indicator is still refreshed. The video is opened
    ''' from the row's ToolTipText only when isOpen is 0, so repeated moves reuse the open file.
    ''' With no row selected, SelectedItems(0) throws and the Catch ends the call without a message.
    ''' </summary>
    Private Sub SeekSelectedItem(ByVal position As Integer, ByVal marker As Integer) Handles _durationPicker.TimeChanged
        Try
            If FileListView.SelectedItems(0) IsNot Nothing Then
                If AppState.Video.isOpen = 0 Then
                    AppState.Video.openVideo(FileListView.SelectedItems(0).ToolTipText)
                End If
                Select Case marker
                    Case 1
                        FileListView.SelectedItems(0).SubItems(2).Text = Formatter.FormatTime(position)
                        AppState.Video.showCurrentVideoAt(position)
                    Case 2
                        FileListView.SelectedItems(0).SubItems(3).Text = Formatter.FormatTime(position)
                        AppState.Video.showCurrentVideoAt(position)
                End Select
                ' The indicator is rebuilt from the stored text rather than from position, so it
                ' shows what ParseTime reads back from columns 2 and 3, with column 3's Tag as the
                ' third value. For example, after marker 2 moves to position p, column 3 holds
                ' FormatTime(p) and the indicator's second argument is ParseTime of that text.
                _durationControl.normal_indicator(Formatter.ParseTime(FileListView.SelectedItems(0).SubItems(2).Text), Formatter.ParseTime(FileListView.SelectedItems(0).SubItems(3).Text), Formatter.ParseTime(CStr(FileListView.SelectedItems(0).SubItems(3).Tag)))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the range control moves a marker. Both ends arrive, but only the one matching
    ''' marker is applied: marker 1 writes startPosition to column 2 and marker 2 writes endPosition
    ''' to column 3, and the preview jumps to that value. Unlike SeekSelectedItem, it does not call
    ''' normal_indicator afterwards. Exceptions, including the one thrown when no row is selected,
    ''' are swallowed.
    ''' </summary>
    Private Sub SeekSelectedRange(ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal marker As Integer) Handles _durationControl.RangeChanged
        Try
            If FileListView.SelectedItems(0) IsNot Nothing Then
                If AppState.Video.isOpen = 0 Then
                    AppState.Video.openVideo(FileListView.SelectedItems(0).ToolTipText)
                End If
                Select Case marker
                    Case 1
                        FileListView.SelectedItems(0).SubItems(2).Text = Formatter.FormatTime(startPosition)
                        AppState.Video.showCurrentVideoAt(startPosition)
                    Case 2
                        FileListView.SelectedItems(0).SubItems(3).Text = Formatter.FormatTime(endPosition)
                        AppState.Video.showCurrentVideoAt(endPosition)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The channel selector is hidden first, so it goes away even if index is outside the list and
    ''' the write throws. The channel count goes into column 4 as a plain integer string, not
    ''' through FormatTime like columns 2 and 3.
    ''' </summary>
    Private Sub UpdateItemChannels(ByVal channels As Integer, ByVal index As Integer) Handles _audioPicker.ChannelsChosen
        _audioPicker.Visible = False
        FileListView.Items(index).SubItems(4).Text = channels.ToString()
    End Sub

    ''' <summary>
    ''' Refuses to open the file browser once the list holds AppState.MaxFiles rows or more. For
    ''' example, with MaxFiles 20 and 20 rows the message is shown, and with 19 rows BrowseFiles
    ''' runs. The message puts MaxFiles between two copies of the same table string and two resource
    ''' texts.
    ''' </summary>
    Private Sub OnAddClickLimit(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem30.Click
        If FileListView.Items.Count >= AppState.MaxFiles Then
            MsgBox(ResourceStrings.Texts(30) + StringTable.GetString(880249723) + AppState.MaxFiles.ToString + StringTable.GetString(880249723) + ResourceStrings.Texts(31))
        Else
            BrowseFiles()
        End If
    End Sub

    ''' <summary>
    ''' Writes the nine encoding fields to settings under one section, made from the upper-cased
    ''' ProfileName plus a fixed suffix, with one key per field. It runs from the save-profile menu
    ''' item and at the end of every preset, so it must come after the fields are assigned. The
    ''' presets do not set ProfileName, so the section is whatever profile name is current.
    ''' </summary>
    Private Sub LogProfileSettings() Handles stsm_d_save_profile.Click
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880258046), EncodingProfile.Container)
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880257999), EncodingProfile.FrameSize)
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880258015), EncodingProfile.AspectRatio)
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880257585), EncodingProfile.FrameRate)
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880257536), Trim(Str(EncodingProfile.VideoBitrate)))
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880257555), EncodingProfile.VideoCodec)
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880257636), EncodingProfile.AudioCodec)
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880257657), EncodingProfile.AudioChannels)
        MessageHelper.WriteSetting(EncodingProfile.ProfileName.ToUpper() + StringTable.GetString(880257944), StringTable.GetString(880257612), Trim(Str(EncodingProfile.AudioBitrate)))
    End Sub

#Region "Scripts"

    ''' <summary>
    ''' Each preset below follows the same order: select a format index, set the seven string fields
    ''' from StringTable, set both bitrates, persist through LogProfileSettings, then refresh the
    ''' combo. The index is set first, so any handler raised by the selection change runs before the
    ''' preset values are written. These have no Handles clause and act only if attached to events
    ''' elsewhere. This one uses index 0 with bitrates 9000 and 160.
    ''' </summary>
    Private Sub ApplyPreset01(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 0
        EncodingProfile.Container = StringTable.GetString(880254987)
        EncodingProfile.VideoCodec = StringTable.GetString(880254998)
        EncodingProfile.FrameSize = StringTable.GetString(880255072)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 9000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 8, container 880255066 and video codec 880255142, with the same size, aspect, rate and
    ''' audio keys and bitrates as ApplyPreset01.
    ''' </summary>
    Private Sub ApplyPreset02(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255072)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 9000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 10, with a different container, video codec and audio codec from ApplyPreset01 and an
    ''' audio bitrate of 448 instead of 160.
    ''' </summary>
    Private Sub ApplyPreset03(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 10
        EncodingProfile.Container = StringTable.GetString(880256304)
        EncodingProfile.VideoCodec = StringTable.GetString(880255152)
        EncodingProfile.FrameSize = StringTable.GetString(880255072)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255162)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 9000
        EncodingProfile.AudioBitrate = 448
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Identical to ApplyPreset02 except for the container, 880257754 instead of 880255066.
    ''' </summary>
    Private Sub ApplyPreset04(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880257754)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255072)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 9000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 14, with its own container and video codec. The other fields and the 9000/160 bitrates
    ''' are the same as ApplyPreset01.
    ''' </summary>
    Private Sub ApplyPreset05(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 14
        EncodingProfile.Container = StringTable.GetString(880255110)
        EncodingProfile.VideoCodec = StringTable.GetString(880255121)
        EncodingProfile.FrameSize = StringTable.GetString(880255072)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 9000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 4, with frame size 880255131, aspect 880255211, audio codec 880255221 and channels
    ''' 880249054. The video and audio bitrates are 386 and 64.
    ''' </summary>
    Private Sub ApplyPreset06(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 4
        EncodingProfile.Container = StringTable.GetString(880247462)
        EncodingProfile.VideoCodec = StringTable.GetString(880254998)
        EncodingProfile.FrameSize = StringTable.GetString(880255131)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255221)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 386
        EncodingProfile.AudioBitrate = 64
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Every field and the index are the same as ApplyPreset06. Only the bitrates differ: 540 and
    ''' 96.
    ''' </summary>
    Private Sub ApplyPreset07(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 4
        EncodingProfile.Container = StringTable.GetString(880247462)
        EncodingProfile.VideoCodec = StringTable.GetString(880254998)
        EncodingProfile.FrameSize = StringTable.GetString(880255131)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255221)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 540
        EncodingProfile.AudioBitrate = 96
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 4, like ApplyPreset06, but with frame size 880255169 and the common audio codec and
    ''' channel keys. The bitrates are 716 and 128.
    ''' </summary>
    Private Sub ApplyPreset08(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 4
        EncodingProfile.Container = StringTable.GetString(880247462)
        EncodingProfile.VideoCodec = StringTable.GetString(880254998)
        EncodingProfile.FrameSize = StringTable.GetString(880255169)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 716
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Same as ApplyPreset02 except for frame size 880255185 and a video bitrate of 4000.
    ''' </summary>
    Private Sub ApplyPreset09(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255185)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 4000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset01 with frame size 880255185 and a video bitrate of 4000.
    ''' </summary>
    Private Sub ApplyPreset10(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 0
        EncodingProfile.Container = StringTable.GetString(880254987)
        EncodingProfile.VideoCodec = StringTable.GetString(880254998)
        EncodingProfile.FrameSize = StringTable.GetString(880255185)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 4000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset03 with frame size 880255185 and a video bitrate of 4000. It keeps the 448 audio
    ''' bitrate.
    ''' </summary>
    Private Sub ApplyPreset11(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 10
        EncodingProfile.Container = StringTable.GetString(880256304)
        EncodingProfile.VideoCodec = StringTable.GetString(880255152)
        EncodingProfile.FrameSize = StringTable.GetString(880255185)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255162)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 4000
        EncodingProfile.AudioBitrate = 448
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset04 with frame size 880255185 and a video bitrate of 4000.
    ''' </summary>
    Private Sub ApplyPreset12(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880257754)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255185)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 4000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset05 with frame size 880255185 and a video bitrate of 4000.
    ''' </summary>
    Private Sub ApplyPreset13(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 14
        EncodingProfile.Container = StringTable.GetString(880255110)
        EncodingProfile.VideoCodec = StringTable.GetString(880255121)
        EncodingProfile.FrameSize = StringTable.GetString(880255185)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 4000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Same fields as ApplyPreset02, but selects index 12 and uses a video bitrate of 6000.
    ''' </summary>
    Private Sub ApplyPreset14(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 12
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255072)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 6000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Same fields as ApplyPreset09, but selects index 12 and uses a video bitrate of 2000.
    ''' </summary>
    Private Sub ApplyPreset15(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 12
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255185)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 2000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 13, with container 880255778, frame size 880255789, rate 880255805 and audio codec
    ''' 880255753. The bitrates are 512 and 64.
    ''' </summary>
    Private Sub ApplyPreset16(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 13
        EncodingProfile.Container = StringTable.GetString(880255778)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255789)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255753)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 512
        EncodingProfile.AudioBitrate = 64
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Like ApplyPreset16, but with frame size 880255765, aspect 880255211 and a video bitrate of
    ''' 216.
    ''' </summary>
    Private Sub ApplyPreset17(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 13
        EncodingProfile.Container = StringTable.GetString(880255778)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255765)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255753)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 216
        EncodingProfile.AudioBitrate = 64
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 13, with container 880255066, frame size 880255845, aspect 880255861 and channels
    ''' 880249054. The bitrates are 768 and 80.
    ''' </summary>
    Private Sub ApplyPreset18(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 13
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255845)
        EncodingProfile.AspectRatio = StringTable.GetString(880255861)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255753)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 768
        EncodingProfile.AudioBitrate = 80
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset18 with frame size 880255871 and bitrates of 512 and 64.
    ''' </summary>
    Private Sub ApplyPreset19(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 13
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255871)
        EncodingProfile.AspectRatio = StringTable.GetString(880255861)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255753)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 512
        EncodingProfile.AudioBitrate = 64
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 13, with frame size 880255789 and aspect 880255090 as in ApplyPreset16, but container
    ''' 880255066, channels 880249054 and bitrates of 400 and 80.
    ''' </summary>
    Private Sub ApplyPreset20(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 13
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255789)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255753)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 400
        EncodingProfile.AudioBitrate = 80
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 8, with frame size 880255169, aspect 880255211 and channels 880249054. The bitrates
    ''' are 1500 and 128.
    ''' </summary>
    Private Sub ApplyPreset21(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255169)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 1500
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset09 with channels 880249054 and a video bitrate of 3000.
    ''' </summary>
    Private Sub ApplyPreset22(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255185)
        EncodingProfile.AspectRatio = StringTable.GetString(880255090)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 3000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 5, with frame size 880255169, aspect 880255211 and rate 880255805. The bitrates are
    ''' 1000 and 160, and this is the base for the next presets.
    ''' </summary>
    Private Sub ApplyPreset23(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 5
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255169)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1000
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub


    ''' <summary>
    ''' Index 5, with frame size 880255131 in place of ApplyPreset23's. The bitrates are 712 and 96.
    ''' </summary>
    Private Sub ApplyPreset24(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 5
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255131)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 712
        EncodingProfile.AudioBitrate = 96
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Identical to ApplyPreset24 except for the bitrates, 400 and 64.
    ''' </summary>
    Private Sub ApplyPreset25(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 5
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255131)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 400
        EncodingProfile.AudioBitrate = 64
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset23 with a video bitrate of 1500.
    ''' </summary>
    Private Sub ApplyPreset26(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 5
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255169)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1500
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset23 with an audio bitrate of 128.
    ''' </summary>
    Private Sub ApplyPreset27(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 5
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255169)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1000
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset24 with channels 880249054 and a video bitrate of 512.
    ''' </summary>
    Private Sub ApplyPreset28(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 5
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255131)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255805)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880249054)
        EncodingProfile.VideoBitrate = 512
        EncodingProfile.AudioBitrate = 96
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset26 with frame rate 880255101 instead of 880255805 and an audio bitrate of 128.
    ''' </summary>
    Private Sub ApplyPreset29(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 5
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255169)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1500
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 7, with frame size 880255823, aspect 880255211 and rate 880255101. The bitrates are
    ''' 1000 and 128.
    ''' </summary>
    Private Sub ApplyPreset30(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 7
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255823)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1000
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset30 with frame size 880255839 and a video bitrate of 2000.
    ''' </summary>
    Private Sub ApplyPreset31(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 7
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255839)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 2000
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset30 with frame size 880255919 and bitrates of 2500 and 160.
    ''' </summary>
    Private Sub ApplyPreset32(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 7
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255919)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 2500
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 6, with frame size 880255169, aspect 880255211 and rate 880255101. The bitrates are
    ''' 1400 and 160.
    ''' </summary>
    Private Sub ApplyPreset33(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 6
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255169)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1400
        EncodingProfile.AudioBitrate = 160
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Writes exactly the same profile fields as ApplyPreset30 and differs only in selecting index
    ''' 6 instead of 7.
    ''' </summary>
    Private Sub ApplyPreset34(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 6
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255823)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1000
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 6, with frame size 880255131 and rate 880255101. The bitrates are 712 and 96.
    ''' </summary>
    Private Sub ApplyPreset35(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 6
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255131)
        EncodingProfile.AspectRatio = StringTable.GetString(880255211)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 712
        EncodingProfile.AudioBitrate = 96
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Index 8, with frame size 880255823 and aspect 880255861. The bitrates are 712 and 96.
    ''' </summary>
    Private Sub ApplyPreset36(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255823)
        EncodingProfile.AspectRatio = StringTable.GetString(880255861)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 712
        EncodingProfile.AudioBitrate = 96
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset36 with bitrates of 1200 and 128.
    ''' </summary>
    Private Sub ApplyPreset37(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255823)
        EncodingProfile.AspectRatio = StringTable.GetString(880255861)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1200
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' ApplyPreset36 with frame size 880255845 and bitrates of 1500 and 128.
    ''' </summary>
    Private Sub ApplyPreset38(ByVal sender As Object, ByVal e As EventArgs)
        FormatComboBox.SelectedIndex = 8
        EncodingProfile.Container = StringTable.GetString(880255066)
        EncodingProfile.VideoCodec = StringTable.GetString(880255142)
        EncodingProfile.FrameSize = StringTable.GetString(880255845)
        EncodingProfile.AspectRatio = StringTable.GetString(880255861)
        EncodingProfile.FrameRate = StringTable.GetString(880255101)
        EncodingProfile.AudioCodec = StringTable.GetString(880255046)
        EncodingProfile.AudioChannels = StringTable.GetString(880255058)
        EncodingProfile.VideoBitrate = 1500
        EncodingProfile.AudioBitrate = 128
        LogProfileSettings()
        FormatComboBox.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' Shows the log window's default instance without changing its text, unlike OnOpenInfoClick,
    ''' which first loads AppState.InfoText.
    ''' </summary>
    Private Sub OnShowLogClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_showlog.Click
        My.Forms.FFmpegLog.Show()
    End Sub

    Private Sub OnShowAboutClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem13.Click
        MsgBox(StringTable.GetString(880255872))
    End Sub

    ''' <summary>
    ''' On each tick, reads the list's scroll state through AppState.GetScrollInfo and moves the
    ''' progress bars only when nPos differs from the stored AppState.ScrollPosition. cbSize is
    ''' filled from Marshal.SizeOf because the native call reads the structure's size from that
    ''' field.
    ''' </summary>
    Private Sub OnPollTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles tm_ShutDown.Tick
        Dim info As New AppState.ScrollInfo
        info.cbSize = Marshal.SizeOf(info)
        info.fMask = 7
        AppState.GetScrollInfo(FileListView.Handle, 1, info)
        ' Both statements after Then belong to the single-line If, so RepositionProgressBars runs
        ' only on a change. For example, if ScrollPosition is 3 and nPos is 5, the stored value
        ' becomes 5 and the bars move once; the next tick with nPos still 5 does nothing.
        If AppState.ScrollPosition <> info.nPos Then AppState.ScrollPosition = info.nPos : RepositionProgressBars()
    End Sub

    ''' <summary>
    ''' A parameterless Sub delegate with the same shape as RefreshDelegate.
    ''' </summary>
    Private Delegate Sub NoArgAction()

    ''' <summary>
    ''' Matches the signature of ResetQueue so that method can be passed to Invoke.
    ''' </summary>
    Private Delegate Sub RefreshDelegate()

End Class
End Namespace
