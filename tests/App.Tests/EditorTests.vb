''' <summary>
''' Tests the list's inline editors for a row's start, finish and audio channels, and checks that
''' the edited values reach the player, the preview drawing and the finished conversion. Each test
''' opens the main form and adds one clip made with ffmpeg through AddRow. It then drives the form
''' with raised mouse events and clicks, and checks the cells, AppState.Video and the drawn
''' VideoPreview. AddRow always returns item 0, so it expects the dropped clip to become the first
''' row.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Gives the row the times MediaInfo's real duration parameter would give it.
    ''' </summary>
    Private Shared Function AddRow(ByVal form As MainForm, ByVal clip As String, ByVal start As String, ByVal finish As String) As ListViewItem
        Drop(form, clip)
        Dim row As ListViewItem = form.lsv_files.Items(0)
        ' Sub item 2 holds the start and sub item 3 the finish; the finish also goes into that
        ' cell's Tag.
        row.SubItems(2).Text = start
        row.SubItems(3).Text = finish
        row.SubItems(3).Tag = finish
        Return row
    End Function

    Private Shared Sub LeaveEditor(ByVal form As MainForm)
        ' A left mouse-down on the list closes any open editor and commits its text, as the first
        ' test checks.
        Raise(form.lsv_files, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    <Fact>
    Public Sub EditingTheStartMovesTheCellTheIndicatorAndThePreview()
        Using form As MainForm = OpenMainForm()
            Dim row As ListViewItem = AddRow(form, MakeClip("edit.mp4", 10), "00:00:00", "00:00:10")
            row.Selected = True
            ' A mouse-up near the bottom of the list, away from any cell, must not open the picker
            ' even with the row selected.
            Raise(form.lsv_files, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, form.lsv_files.ClientSize.Height - 5, 0))
            Assert.False(form._durationPicker.Visible)
            ' Column 2 is the start cell, so clicking it opens the duration picker.
            ClickCell(form, 0, 2)
            Assert.True(form._durationPicker.Visible)
            form._durationPicker.Text = "00:00:04"
            LeaveEditor(form)
            Assert.False(form._durationPicker.Visible)
            Assert.Equal("00:00:04", row.SubItems(2).Text)
            ' Committing the start loads the row's file, whose full path is the row's ToolTipText,
            ' and seeks to the new start.
            Dim video As VideoShowerLib.Video = CType(AppState.Video, VideoShowerLib.Video)
            Assert.Equal(row.ToolTipText, video.FileName)
            Assert.Equal(4, video.Position)
            Using picture As New Bitmap(form._durationControl.Width, form._durationControl.Height)
                form._durationControl.DrawToBitmap(picture, New Rectangle(Point.Empty, picture.Size))
                ' On a 10 s clip with the start at 4 s, the pixel at 4/10 of the width is not
                ' black, while the one at 2/10 is. With a 101 px picture these are x = 40 and x =
                ' 20, so the part before the start is drawn black.
                Assert.NotEqual(Color.Black.ToArgb(), picture.GetPixel(CInt(4 * (picture.Width - 1) / 10), 1).ToArgb())
                Assert.Equal(Color.Black.ToArgb(), picture.GetPixel(CInt(2 * (picture.Width - 1) / 10), 1).ToArgb())
            End Using
            ClickCell(form, 0, 2)
            form._durationPicker.Text = "00:00:30"
            LeaveEditor(form)
            ' Entering 30 s on a clip that ends at 10 s gives 9 s, one second below the finish.
            Assert.Equal("00:00:09", row.SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PlaySourceOpensTheRowAtItsStartAndDraggingAMarkerMovesItsTime()
        Using form As MainForm = OpenMainForm()
            Dim row As ListViewItem = AddRow(form, MakeClip("play.mp4", 10), "00:00:03", "00:00:10")
            row.Selected = True
            ' MenuItem08 opens the selected row in the player at its 3 s start.
            form.MenuItem08.PerformClick()
            Dim video As VideoShowerLib.Video = CType(AppState.Video, VideoShowerLib.Video)
            Assert.Equal(row.ToolTipText, video.FileName)
            Assert.Equal(3, video.Position)
            Dim preview As VideoPreview = form._durationControl
            Dim last As Integer = preview.ClientSize.Width - 1
            ' Pressing at the last pixel grabs the finish marker at 10 s; releasing at 6/10 of the
            ' width sets the finish to 6 s, leaves the start unchanged and seeks to 6 s.
            Raise(preview, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, last, 5, 0))
            Raise(preview, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, CInt(6 * last / 10), 5, 0))
            Raise(preview, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, CInt(6 * last / 10), 5, 0))
            Assert.Equal("00:00:06", row.SubItems(3).Text)
            Assert.Equal("00:00:03", row.SubItems(2).Text)
            Assert.Equal(6, video.Position)
        End Using
    End Sub

    <Fact>
    Public Sub ChosenChannelsAndTrimReachTheConversion()
        Using form As MainForm = OpenMainForm()
            ' With ckb_same_dir checked, the output is written next to the source in Folder, where
            ' Probe later looks; profile 1 gives ".avi".
            form.ckb_same_dir.Checked = True
            form.cbb_profile.SelectedIndex = 1
            Dim row As ListViewItem = AddRow(form, MakeClip("stereo.mp4", 4, 2), "00:00:01", "00:00:03")
            ' Before the channels cell's Tag holds a count, clicking it shows exactly one message
            ' box, which must contain Texts(28).
            Assert.Contains(ResourceStrings.Texts(28), Dialogs(Sub() ClickCell(form, 0, 4)).Single())
            ' A Tag of 2 makes the picker offer 1 and 2 channels.
            row.SubItems(4).Tag = 2
            ClickCell(form, 0, 4)
            Assert.True(form._audioPicker.Visible)
            Assert.Equal({1, 2}, form._audioPicker.Items.Cast(Of Integer)())
            form._audioPicker.SelectedIndex = 0
            ' Committing the choice writes "1" into the cell and hides the picker.
            Raise(form._audioPicker, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Equal("1", row.SubItems(4).Text)
            Assert.False(form._audioPicker.Visible)
            form.ToolButton1.PerformClick()
            ' Waits, by default up to 60 s, until ToolButton1 is enabled again, which marks the
            ' end of the conversion.
            Pump(Function() form.ToolButton1.Enabled)
            Dim streams As String = Probe(IO.Path.Combine(Folder, "stereo.avi"))
            ' Probe's compact output gives "codec|channels" for each stream and then the duration.
            ' The trim from 1 s to 3 s should leave about 2 s, and the pattern accepts 1.9 or 2.0
            ' at the start of a line.
            Assert.Contains("mp3|1", streams)
            Assert.Matches("\n(1\.9|2\.0)", streams)
        End Using
    End Sub
End Class
