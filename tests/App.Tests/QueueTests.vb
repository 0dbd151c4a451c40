''' <summary>
''' Tests how files enter the queue list and how the ColorProgressBar controls track the rows: each
''' bar must lie inside its row's sub item 6. Files arrive through Drop, which raises the list's
''' drag-drop handler, with clips made by ffmpeg. The tests cover MediaInfoReader's duration,
''' refusal of unsupported files, the file limit, cancelling in the Adder, deleting rows and
''' scrolling. Bars finds the bars as child controls of the list, and Drawn checks on screen that a
''' bar has really been painted.
''' </summary>
Public Class QueueTests

    Private Shared Function Bars(ByVal form As MainForm) As List(Of ColorProgressBar)
        Return form.lsv_files.Controls.OfType(Of ColorProgressBar)().ToList()
    End Function

    Private Shared Sub AssertBarOnRow(ByVal form As MainForm, ByVal bar As ColorProgressBar, ByVal row As Integer)
        ' Both rectangles are in the list's client coordinates, so the bar must fit wholly inside
        ' the cell.
        Assert.True(form.lsv_files.Items(row).SubItems(6).Bounds.Contains(bar.Bounds), "bar off its row")
    End Sub

    ''' <summary>
    ''' Whether the screen shows the bar's gray border at its left edge.
    ''' </summary>
    Private Shared Function Drawn(ByVal form As MainForm, ByVal bar As ColorProgressBar) As Boolean
        ' Copies a 1-pixel-wide strip at the bar's left edge from the screen and looks for an
        ' exact Color.Gray pixel. This only passes once the bar is shown and painted.
        Using shot As New Bitmap(1, bar.Height)
            Using graphics As Graphics = Graphics.FromImage(shot)
                graphics.CopyFromScreen(form.lsv_files.PointToScreen(bar.Location), Point.Empty, shot.Size)
            End Using
            Return Enumerable.Range(0, bar.Height).Any(Function(y) shot.GetPixel(0, y).ToArgb() = Color.Gray.ToArgb())
        End Using
    End Function

    <Fact>
    Public Sub MediaInfoReaderReadsTheClipsDuration()
        Dim reader As New MediaInfoReader
        ' Open returns 1 for a file it can read.
        Assert.Equal(1, reader.Open(MakeClip("two.mp4", 2)))
        ' Duration is read in milliseconds, so a 2 s clip must give 1900 to 2100; Val takes the
        ' leading number of the text.
        Assert.InRange(CInt(Val(reader.Get(StreamKind.General, 0, "Duration", InfoFlags.Text, InfoFlags.Name))), 1900, 2100)
        reader.Close()
    End Sub

    <Fact>
    Public Sub DroppedFilesBecomeRowsWithTheirBars()
        Dim first As String = MakeClip("first.mp4", 1)
        Dim second As String = MakeClip("second.mp4", 1)
        Dim adderBar As ColorProgressBar = My.Forms.Adder.Pbuser1
        Dim offThread As Boolean = False
        ' Records whether the Adder's bar was ever invalidated from a thread that would need
        ' Invoke.
        AddHandler adderBar.Invalidated, Sub() offThread = offThread OrElse adderBar.InvokeRequired
        Using form As MainForm = OpenMainForm()
            Drop(form, first, second)
            Raise(form.lsv_files, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A))
            form.lsvm_remove.PerformClick()
            ' Dropping again after select-all and remove checks that a cleared list accepts the
            ' same files a second time.
            Drop(form, first, second)
            Assert.False(My.Forms.Adder.Visible)
            Assert.False(offThread, "the Adder's bar changed off the UI thread")
            ' Sub item 1 shows only the file name, while ToolTipText keeps the full path.
            Assert.Equal({"first.mp4", "second.mp4"}, form.lsv_files.Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(1).Text))
            Assert.Equal(second, form.lsv_files.Items(1).ToolTipText)
            Dim rows As List(Of ColorProgressBar) = Bars(form).OrderBy(Function(bar) bar.Top).ToList()
            Assert.Equal(2, rows.Count)
            AssertBarOnRow(form, rows(0), 0)
            AssertBarOnRow(form, rows(1), 1)
            ' Waits up to 5 s for both bars to be painted on screen.
            Pump(Function() rows.All(Function(bar) Drawn(form, bar)), 5)
        End Using
    End Sub

    <Fact>
    Public Sub UnsupportedFileIsRefusedAndTheLimitIsKept()
        Dim text As String = IO.Path.Combine(Folder, "notes.txt")
        IO.File.WriteAllText(text, "not a video")
        Dim clip As String = MakeClip("limit.mp4", 1)
        Using form As MainForm = OpenMainForm()
            Dim messages As List(Of String) = Dialogs(Sub() Drop(form, text))
            ' The text file yields exactly one message box containing Texts(27), and no row is
            ' added.
            Assert.Contains(ResourceStrings.Texts(27), messages.Single())
            Assert.Equal(0, form.lsv_files.Items.Count)
            Drop(form, clip)
            Dim limit As Integer = AppState.MaxFiles
            AppState.MaxFiles = 1
            messages = Dialogs(Sub() form.MenuItem30.PerformClick())
            ' The limit is restored before the asserts, so a failing assert cannot leave MaxFiles
            ' at 1 for later tests.
            AppState.MaxFiles = limit
            Assert.Contains(ResourceStrings.Texts(30), messages.Single())
            Assert.Equal(1, form.lsv_files.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AdderCancelStopsBeforeTheNextFile()
        Dim clip As String = MakeClip("cancel.mp4", 1)
        Using form As MainForm = OpenMainForm()
            ' ControlAdded fires when the first row's bar is added; clicking the Adder's Button1
            ' then cancels, so only one of the three drops becomes a row.
            AddHandler form.lsv_files.ControlAdded, Sub() My.Forms.Adder.Button1.PerformClick()
            Drop(form, clip, clip, clip)
            Assert.Equal(1, form.lsv_files.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAndSelectAllRemoveRowsWithTheirBars()
        Dim clip As String = MakeClip("delete.mp4", 1)
        Using form As MainForm = OpenMainForm()
            Drop(form, clip, clip, clip)
            form.lsv_files.Items(0).Selected = True
            Raise(form.lsv_files, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Equal(2, form.lsv_files.Items.Count)
            Assert.Equal(2, Bars(form).Count)
            For Each bar As ColorProgressBar In Bars(form)
                ' Each remaining bar is matched to row 0 or 1 by comparing its top with row 1's
                ' top edge.
                AssertBarOnRow(form, bar, If(bar.Top < form.lsv_files.Items(1).Bounds.Top, 0, 1))
            Next
            Raise(form.lsv_files, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A))
            Assert.Equal(2, form.lsv_files.SelectedItems.Count)
            form.lsvm_remove.PerformClick()
            Assert.Equal(0, form.lsv_files.Items.Count)
            Assert.Empty(Bars(form))
        End Using
    End Sub

    <Fact>
    Public Sub BarsStayOnTheirRowsWhenTheListScrolls()
        Dim clip As String = MakeClip("scroll.mp4", 1)
        Using form As MainForm = OpenMainForm()
            Drop(form, Enumerable.Repeat(clip, 30).ToArray())
            form.lsv_files.Items(29).EnsureVisible()
            Dim top As Integer = form.lsv_files.TopItem.Index
            ' A top item above 0 shows that the list has scrolled.
            Assert.True(top > 0)
            ' Waits until AppState.ScrollPosition has followed the list to the new top item.
            Pump(Function() AppState.ScrollPosition = top)
            Dim shown As List(Of ColorProgressBar) = Bars(form).Where(Function(bar) bar.Visible).ToList()
            ' Only the bars of rows top to 29 should be visible; with top 12 that is 18 bars.
            Assert.Equal(30 - top, shown.Count)
            AssertBarOnRow(form, shown.OrderBy(Function(bar) bar.Top).First(), top)
        End Using
    End Sub
End Class
