''' <summary>
''' Checks that the built App.exe starts under mono and stays running, and that the main form opens
''' with 17 profiles, the first selected, and its list, toolbar and bottom panel visible.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ProgramStartsUnderMonoAndStaysOpen()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.exe")
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            Threading.Thread.Sleep(6000)
            Dim running As Boolean = Not program.HasExited
            If running Then program.Kill()
            ' After 6 s a still-running program is killed; if it has exited, its standard error
            ' becomes the failure message.
            Assert.True(running, program.StandardError.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub MainWindowShowsQueueProfilesToolbarAndBottomPanel()
        Using form As MainForm = OpenMainForm()
            Assert.Equal(17, form.cbb_profile.Items.Count)
            Assert.Equal(0, form.cbb_profile.SelectedIndex)
            Assert.True(form.lsv_files.Visible AndAlso form.ToolStrip1.Visible AndAlso form.panel_bottom.Visible)
        End Using
    End Sub
End Class
