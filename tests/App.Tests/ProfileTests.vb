''' <summary>
''' Tests the owner-drawn profile combo box, how choosing a row sets EncodingProfile's shared
''' values, and that settings saved for a profile come back after the form is reopened. DrawRow
''' raises OnDrawItem into an off-screen 400×40 bitmap and returns it as PNG bytes, so two drawings
''' of one row can be compared byte for byte.
''' </summary>
Public Class ProfileTests

    ''' <summary>
    ''' Draws a row of the profile list as the list does, unselected, and returns the picture.
    ''' </summary>
    Private Shared Function DrawRow(ByVal form As MainForm, ByVal row As Integer) As Byte()
        Using picture As New Bitmap(400, 40), graphics As Graphics = Graphics.FromImage(picture), stream As New IO.MemoryStream
            Raise(form.cbb_profile, "OnDrawItem", New DrawItemEventArgs(graphics, form.cbb_profile.Font, New Rectangle(0, 0, 400, 40), row, DrawItemState.None))
            picture.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub RowsAreTallEnoughForNameAndSummary()
        Using form As MainForm = OpenMainForm(), graphics As Graphics = form.CreateGraphics()
            ' Rows 0 to 16 are the 17 profiles the list holds.
            For row As Integer = 0 To 16
                Dim measure As New MeasureItemEventArgs(graphics, row, 0)
                Raise(form.cbb_profile, "OnMeasureItem", measure)
                Assert.True(measure.ItemHeight >= 30, "row " & row & " is " & measure.ItemHeight & " px")
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingARowAppliesItsFormatOnlyWhereItsCaseMatches()
        Using form As MainForm = OpenMainForm()
            form.cbb_profile.SelectedIndex = 1
            Assert.Equal(StringTable.GetString(880257676), EncodingProfile.ProfileName)
            Assert.Equal(".avi", EncodingProfile.extension())
            Assert.Equal("mpeg4", EncodingProfile.VideoCodec)
            For row As Integer = 0 To 16
                ' Drawing every row must not apply that row's format: afterwards the codec and
                ' bitrate are still those of row 1.
                DrawRow(form, row)
            Next
            Assert.Equal("mpeg4", EncodingProfile.VideoCodec)
            Assert.Equal(1200, EncodingProfile.VideoBitrate)
            ' Row 4 has its own name but keeps the same video codec "mpeg4".
            form.cbb_profile.SelectedIndex = 4
            Assert.Equal(StringTable.GetString(880256482), EncodingProfile.ProfileName)
            Assert.Equal("mpeg4", EncodingProfile.VideoCodec)
            form.cbb_profile.SelectedIndex = 2
            Assert.Equal("vob", EncodingProfile.Container)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsSavedWithSaveProfileComeBackAfterARestart()
        Dim before As Byte()
        Using form As MainForm = OpenMainForm()
            form.cbb_profile.SelectedIndex = 3
            ' Drawing row 3 before the edits shows, after saving, that the row's drawing reflects
            ' the new settings.
            before = DrawRow(form, 3)
            ' btn_preference opens SettingsForm filled from the chosen profile, which is "ts" for
            ' row 3.
            form.btn_preference.PerformClick()
            Dim settings As SettingsForm = My.Forms.SettingsForm
            Assert.Equal("ts", settings.ContainerBox.Text)
            settings.ContainerBox.Text = "mkv"
            settings.VideoCodecBox.Text = "libx264"
            settings.VideoBitrateBox.Text = "900"
            settings.OkButton.PerformClick()
            Assert.Equal("mkv", EncodingProfile.Container)
            Assert.Equal(900, EncodingProfile.VideoBitrate)
            ' stsm_d_save_profile stores the edited values under the chosen profile.
            form.stsm_d_save_profile.PerformClick()
            Assert.NotEqual(before, DrawRow(form, 3))
        End Using
        ' ApplyFormat01 runs between the two forms, so the values checked after reopening must
        ' come from what was saved rather than from what the first form left behind.
        EncodingProfile.ApplyFormat01()
        ' newUser:=False skips DeleteSetting, so the saved choice and settings survive.
        Using form As MainForm = OpenMainForm(newUser:=False)
            Assert.Equal(3, form.cbb_profile.SelectedIndex)
            Assert.Equal("mkv", EncodingProfile.Container)
            Assert.Equal("libx264", EncodingProfile.VideoCodec)
            Assert.Equal(900, EncodingProfile.VideoBitrate)
            ' The audio codec was never edited, so "mp2" comes from profile 3's own settings.
            Assert.Equal("mp2", EncodingProfile.AudioCodec)
        End Using
    End Sub
End Class
