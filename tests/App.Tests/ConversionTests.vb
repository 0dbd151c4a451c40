''' <summary>
''' Drives MainForm through its own controls and checks the files a conversion leaves. Each
''' conversion starts with ToolButton1, which is disabled while the queue runs, and ends when
''' pumping sees it enabled again. The cases cover output into a chosen folder and then beside the
''' sources, handing the output folder to xdg-open as one argument, a failing row that does not stop
''' the queue, and stopping mid-run without starting the next row.
''' </summary>
Public Class ConversionTests

    ''' <summary>
    ''' Records every job-label text seen while pumping, plus "progress strip" whenever tlp_target
    ''' shows, until ToolButton1 is enabled again; the caller's set may be shared across several
    ''' runs.
    ''' </summary>
    Private Shared Sub Convert(ByVal form As MainForm, ByVal seen As HashSet(Of String))
        form.ToolButton1.PerformClick()
        Assert.False(form.ToolButton1.Enabled)
        Pump(Function()
                 seen.Add(form.lb_jobprogress.Text)
                 If form.tlp_target.Visible Then seen.Add("progress strip")
                 Return form.ToolButton1.Enabled
             End Function)
    End Sub

    <Fact>
    Public Sub QueueConvertsIntoTheChosenFolderThenBesideItsSources()
        Dim first As String = MakeClip("conv1.mp4", 2)
        Dim second As String = MakeClip("conv2.mp4", 2)
        Dim target As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "out")).FullName
        Using form As MainForm = OpenMainForm()
            form.dlg_output.SelectedPath = target
            Dialogs(Sub() form.btn_browse_target.PerformClick())
            ' The chosen folder is written into the path box with a trailing separator.
            Assert.Equal(target & IO.Path.DirectorySeparatorChar, form.txb_filename.Text)
            form.cbb_profile.SelectedIndex = 1
            Drop(form, first, second)
            Dim seen As New HashSet(Of String)
            Convert(form, seen)
            Assert.Contains(seen, Function(text) text.StartsWith(ResourceStrings.Texts(29)))
            Assert.Contains("progress strip", seen)
            For Each name As String In {"conv1.avi", "conv2.avi"}
                Dim streams As String = Probe(IO.Path.Combine(target, name))
                Assert.Contains("mpeg4", streams)
                Assert.Contains("mp3|2", streams)
                ' The two-second clip must keep its length, allowing for rounding down to 1.9.
                Assert.Matches("\n(1\.9|2\.0)", streams)
            Next
            Assert.All(form.lsv_files.Controls.OfType(Of ColorProgressBar)(), Sub(bar) Assert.Equal(100, bar.Progress()))
            form.btn_showlog.PerformClick()
            Assert.Contains("conv2.avi", My.Forms.FFmpegLog.TextBox1.Text)
            ' Appending to the log text and then clicking MenuItem09 checks that the log box is
            ' refilled from AppState.InfoText.
            AppState.InfoText &= "more"
            form.MenuItem09.PerformClick()
            Assert.EndsWith("more", My.Forms.FFmpegLog.TextBox1.Text)
            Assert.Equal({StringTable.GetString(880255872)}, Dialogs(Sub() form.MenuItem13.PerformClick()))
            ' With same-folder output checked, the path box is disabled and the second run writes
            ' conv2.avi next to its source in Folder.
            form.ckb_same_dir.Checked = True
            Assert.False(form.txb_filename.Enabled)
            Convert(form, seen)
            Assert.Contains("mpeg4", Probe(IO.Path.Combine(Folder, "conv2.avi")))
        End Using
    End Sub

    <Fact>
    Public Sub OpenFolderHandsTheOutputFolderToXdgOpenWhole()
        ' The space in the folder name checks that the path reaches xdg-open as one argument, not
        ' split in two.
        Dim target As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "my out")).FullName
        Dim bin As String = IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "bin")).FullName
        Dim received As String = IO.Path.Combine(Folder, "xdg-open.args")
        ' A fake xdg-open that writes each argument on its own line; putting bin first in PATH
        ' makes it found before any other.
        IO.File.WriteAllText(IO.Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > """ & received & """" & vbLf)
        Run("chmod", "+x """ & IO.Path.Combine(bin, "xdg-open") & """")
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & path)
        Try
            Using form As MainForm = OpenMainForm()
                form.dlg_output.SelectedPath = target
                Dialogs(Sub() form.btn_browse_target.PerformClick())
                form.btn_target_dir.PerformClick()
                ' Waits until the file ends in a newline, so printf has finished writing it.
                Pump(Function() IO.File.Exists(received) AndAlso IO.File.ReadAllText(received).EndsWith(vbLf), 10)
                Assert.True(form.Visible)
                Assert.Equal({target & IO.Path.DirectorySeparatorChar}, IO.File.ReadAllLines(received))
            End Using
        Finally
            ' Restored in Finally so a failing assert cannot leave later tests with the fake
            ' xdg-open first in PATH.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

    <Fact>
    Public Sub AFailedRowGetsTheFailedColourAndTheQueueGoesOn()
        Dim first As String = MakeClip("bad1.mp4", 1)
        Dim second As String = MakeClip("bad2.mp4", 1)
        Using form As MainForm = OpenMainForm()
            form.ckb_same_dir.Checked = True
            form.cbb_profile.SelectedIndex = 1
            form.btn_profile_option.PerformClick()
            ' An unknown video codec makes each row's conversion fail.
            My.Forms.SettingsForm.VideoCodecBox.Text = "nosuchcodec"
            My.Forms.SettingsForm.OkButton.PerformClick()
            Drop(form, first, second)
            Convert(form, New HashSet(Of String))
            ' The converter reached the second file, so the first failure did not end the queue.
            Assert.Equal(second, form._converter.SourceFile)
            Assert.All(form.lsv_files.Controls.OfType(Of ColorProgressBar)(), Sub(bar) Assert.Equal(Color.FromArgb(120, 255, 0, 0), bar.PbColor))
            Assert.Contains("nosuchcodec", AppState.InfoText)
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsFFmpegAndGivesTheControlsBackWithoutTheNextRow()
        Dim longClip As String = MakeClip("long.mp4", 120)
        Dim other As String = MakeClip("other.mp4", 1)
        Using form As MainForm = OpenMainForm()
            form.ckb_same_dir.Checked = True
            ' A 120-second clip leaves time to press Stop while the converter is busy.
            form.cbb_profile.SelectedIndex = 3
            Drop(form, longClip, other)
            form.ToolButton1.PerformClick()
            Pump(Function() form.tlp_target.Visible)
            ' Dropping other.mp4 again mid-run still leaves two rows.
            Drop(form, other)
            Assert.Equal(2, form.lsv_files.Items.Count)
            Dim converter As Converter = form._converter
            Assert.True(converter.IsBusy)
            form.btn_stop.PerformClick()
            Pump(Function() form.ToolButton1.Enabled AndAlso Not converter.IsBusy, 10)
            Pump(Function() Not form.tlp_target.Visible)
            Assert.Same(converter, form._converter)
            ' No other.ts exists, so Stop did not go on to the next row.
            Assert.False(IO.File.Exists(IO.Path.Combine(Folder, "other.ts")))
        End Using
    End Sub
End Class
