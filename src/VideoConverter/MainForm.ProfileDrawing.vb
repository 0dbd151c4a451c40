Namespace VideoConverter
Partial Public Class MainForm
    Inherits Form

#Region "Functions"

#Region "ListBox DrawItem"

    ''' <summary>
    ''' Draws one row of cbb_profile. The row index selects three things that must stay in step: the
    ''' text in _profileNames, the icon in img_main, and the settings section and EncodingProfile
    ''' defaults method in the Select below. Rows 0 to 14 get a video and audio summary, and rows 15
    ''' and 16 an audio-only one. Any higher index reads no settings and leaves the summary Nothing.
    ''' </summary>
    Private Sub DrawListItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cbb_profile.DrawItem

        ' Everything from here down to the disposals runs inside one Try. Any exception on the way
        ' jumps to the empty Catch, so the row keeps whatever pixels it already had and no message
        ' is shown. Examples are an index past the end of _profileNames or img_main, an ItemHeight
        ' the list rejects, or a settings read that throws.
        Try

            ' Windows Forms can raise DrawItem with Index -1, for example to paint focus on an
            ' empty list. Leaving here keeps -1 from reaching _profileNames and img_main.
            If e.Index < 0 Then Exit Sub
            ' _profileNames, img_main and the Case numbers are all indexed by e.Index. Reordering,
            ' inserting or removing a profile means changing all three together, or rows show
            ' another profile's icon or summary.
            Dim text As String = CStr(_profileNames(e.Index))
            ' All painting goes through the Graphics passed in e. Every position below is an
            ' offset from e.Bounds, so the same code serves any row wherever it sits in the list.
            Dim g As Graphics = e.Graphics
            ' Blue is used only as the background of a highlighted row.
            Dim selected As New SolidBrush(Color.Blue)
            ' White has two jobs: the background of an unselected row and the name text on a
            ' highlighted row. Changing this colour changes both at once.
            Dim nonSelected As New SolidBrush(Color.White)
            ' Black is used only for the bold name in an unselected row.
            Dim foreText As New SolidBrush(Color.Black)
            ' Gray is used only for the one-line settings summary under the name in an unselected
            ' row.
            Dim mutedText As New SolidBrush(Color.Gray)
            ' Both fonts use one family taken from StringTable; only size and weight differ. They
            ' are built on every draw, like the brushes.
            Dim foreFont As New Font(StringTable.jy(880250091), 10, FontStyle.Bold)
            ' The 8 pt regular font is used only for the summary line drawn 17 px below the row
            ' top. A larger size here needs a taller row, or the summary no longer fits inside it.
            Dim mutedFont As New Font(StringTable.jy(880250091), 8)
            ' myImage is used only to size the row. The branches below fetch the same image again
            ' for drawing.
            Dim myImage As Image = img_main.Images(e.Index)

            ' In fixed mode ItemHeight is one value for the whole list, and each draw overwrites
            ' it from the row being painted. With icons of different heights, the last row drawn
            ' therefore sets the height of every row. In any other DrawMode the height is left as
            ' it was.
            If cbb_profile.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed Then
                ' Example: a 32 px icon and a 15 px text height give Max(32, 15) * 1.05 = 33.6.
                ' Assigning that Single to the Integer ItemHeight rounds it to 34. The 5% adds a
                ' little space between rows.
                Dim height As Single = Math.Max(myImage.Height, e.Graphics.MeasureString(text, cbb_profile.Font).Height) * 1.05
                ' ListBox accepts an ItemHeight of at most 255. A taller icon makes this
                ' assignment throw, and the Catch at the end then leaves the row undrawn.
                cbb_profile.ItemHeight = height
            End If

            ' The result chooses between the selected style, with no summary, and the unselected
            ' style, with summary.
            Dim selectedItem As Boolean = IsHighlightedState(e.State)

            ' Both branches repeat the fill, icon and name steps, with different colours and
            ' fonts. Only the Else branch reads settings, so painting a highlighted row makes no
            ' MessageHelper calls at all.
            If selectedItem Then
                ' The blue fill covers the full row bounds before the icon and text go on top.
                ' Without it, earlier content would show through.
                g.FillRectangle(selected, e.Bounds)
                ' This second fetch of the same index is the image that is actually painted. Its
                ' Width, not myImage's, sets where the name text begins.
                Dim newImage As Image = img_main.Images(e.Index)
                ' The icon is always drawn at x = 5 and centred vertically with integer division.
                ' Example: a 34 px row and a 32 px icon give Top + (34 - 32) \ 2 = Top + 1.
                g.DrawImage(newImage, 5, e.Bounds.Top + (e.Bounds.Height - newImage.Height) \ 2)
                ' A selected row shows only the name, in white on blue, at the row top in the
                ' list's own font. The settings summary is drawn only for unselected rows.
                g.DrawString(text, cbb_profile.Font, nonSelected, e.Bounds.Left + newImage.Width + 5, e.Bounds.Top)
                ' Disposed right after its last use. This image belongs only to the selected
                ' branch, and the Else branch fetches and disposes its own.
                newImage.Dispose()
            Else
                ' The white fill clears the full row, including any blue left from when the row
                ' was selected.
                g.FillRectangle(nonSelected, e.Bounds)
                ' The Else branch keeps its image until after the summary line, because that last
                ' DrawString also reads newImage.Width for its x position. Example: list scrolled
                ' to the top, 34 px rows, Left 0 and a 32 px icon. Row 2 then has Top 68, its name
                ' is drawn at y 71 and its summary at y 85, both starting at x 37.
                Dim newImage As Image = img_main.Images(e.Index)
                ' Same x and centring formula as the selected branch, so the icon stays in place
                ' when a row gains or loses the selection.
                g.DrawImage(newImage, 5, e.Bounds.Top + (e.Bounds.Height - newImage.Height) \ 2)
                ' The name sits 3 px below the row top in bold 10 pt, and the summary sits
                ' 17 px below it in 8 pt. Both start 5 px past the icon's right edge, so a wider
                ' icon shifts the text and a shorter row clips the summary.
                g.DrawString(text, foreFont, foreText, e.Bounds.Left + newImage.Width + 5, e.Bounds.Top + 3)
                ' These are declared inside the unselected branch, so each draw starts with every
                ' value Nothing. No row can show values left over from an earlier row.
                Dim sectionKey As String = Nothing
                ' userDefinedMode ends up holding the whole summary line for this row. It is the
                ' only value from the Select that is drawn afterwards.
                Dim userDefinedMode As String = Nothing
                ' For rows 0 to 14 an empty nameValue selects the defaults. For rows 15 and 16 it
                ' is still read, but it does not choose the branch.
                Dim nameValue As String = Nothing
                ' In a saved video summary the video codec fills the slot right after the name and
                ' the first separator.
                Dim videoCodecValue As String = Nothing
                Dim qualityValue As String = Nothing
                Dim extraValue As String = Nothing
                ' sizeValue fills the third slot of a saved video summary, the one followed by a
                ' separator unlike the other two.
                Dim sizeValue As String = Nothing
                ' In video rows audioCodecValue is the fourth slot of the summary. In rows 15 and
                ' 16 it is both the value tested to pick saved or default text and the first slot.
                Dim audioCodecValue As String = Nothing
                ' sampleValue reaches the screen only in the saved audio-only summary, between the
                ' bitrate and the channels.
                Dim sampleValue As String = Nothing
                ' channelValue is the last slot of the saved audio-only summary, just before its
                ' closing text.
                Dim channelValue As String = Nothing
                ' bitrateValue is the last slot of a video summary and the second slot of an
                ' audio-only one.
                Dim bitrateValue As String = Nothing

                ' Every case follows one pattern: set the section key, read the saved fields under
                ' that key plus a shared suffix with String.Empty as the fallback, then build the
                ' summary from either the saved or the default values. Only the key and the
                ' EncodingProfile method differ between rows.
                Select Case e.Index

                    ' "Case = 0" is the comparison form of Case and matches the same value as
                    ' "Case 0".
                    Case = 0

                        ' Row 0's section key, which every read in this case is built from. Two
                        ' cases given the same key would show the same saved values, and each of
                        ' the seventeen cases passes a different StringTable entry here.
                        sectionKey = StringTable.jy(880258036)

                        ' The lookup key is the section key joined to a shared suffix. The field
                        ' name is the second argument, and String.Empty is passed as the third.
                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        ' The nine reads differ only in their second argument, the field name. The
                        ' same nine field names and the same suffix recur in every case, so
                        ' renaming a stored field means editing all seventeen cases.
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        ' Size is kept as text. The later ToString on a String gives back the same
                        ' text, and a Nothing value there would throw and end the draw in the
                        ' Catch.
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        ' In row 0 the audio codec is only displayed; whether saved or default
                        ' text is shown depends on the name alone.
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        ' This bitrate read is the last of nine. Every unselected draw of row 0
                        ' makes all nine calls, whichever branch follows.
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        ' An empty saved name counts as nothing saved for this profile, and the
                        ' defaults are shown instead. Visual Basic string "=" treats Nothing as
                        ' equal to String.Empty, so a missing value and an empty one both take
                        ' this branch.
                        If nameValue = String.Empty Then

                            ' The summary below reads EncodingProfile's shared members straight
                            ' after this call. Whatever the call leaves in them is what this row
                            ' shows, so the call must stay before the concatenation. Each row
                            ' calls its own method.
                            EncodingProfile.SummarizeFormat01()

                            ' The default summary has the same layout and separators as the saved
                            ' one below. The summary slots fill the places the saved name,
                            ' video codec, size, audio codec and bitrate fill there, so both kinds
                            ' of row look alike.
                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            ' Only the name, video codec, size, audio codec and bitrate appear in
                            ' a video row. Changing a separator or prefix here without the same
                            ' change in the default summary makes saved and default rows differ in layout.
                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        ' Visual Basic cases never fall through. This only leaves the Select
                        ' early, as reaching End Select would.
                        Exit Select

                    ' Same pattern as row 0, with its own section key and format's defaults.
                    Case 1

                        ' Row 1's key. From here the case body matches row 0 line for line, except
                        ' for this key and the EncodingProfile method it calls.
                        sectionKey = StringTable.jy(880257676)

                        ' If this read comes back empty, row 1 falls back to its defaults even
                        ' when the other eight fields below hold saved values.
                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        ' Example: a saved name with an empty video codec still takes the Else
                        ' branch. The row then shows the name followed by an empty slot between
                        ' two separators.
                        If nameValue = String.Empty Then

                            ' Row 1 pairs with SummarizeFormat02. As in row 0, the method number
                            ' is one more than the row index, but that pattern stops at row 2.
                            EncodingProfile.SummarizeFormat02()

                            ' The same text as row 0's default line. Only the EncodingProfile
                            ' values left by the call above make it differ.
                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            ' The saved summary for row 1, built only from this row's reads. Just
                            ' one case runs per draw, and the locals are declared afresh each
                            ' time.
                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        ' Leaves the Select; the summary is drawn right after End Select.
                        Exit Select

                    ' Row 2 pairs with SummarizeFormat13, not 03. From this row on the method
                    ' number cannot be worked out from the row index, so the pairing of Case and
                    ' method has to be carried by hand when rows move.
                    Case = 2

                        ' Row 2's key, with the same shared suffix appended in each of the nine
                        ' reads below.
                        sectionKey = StringTable.jy(880257686)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        ' The same test as in rows 0 and 1: only an empty saved name brings in the
                        ' defaults.
                        If nameValue = String.Empty Then

                            ' SummarizeFormat13 has to run before the default line below is built,
                            ' because that line reads the EncodingProfile members at once.
                            EncodingProfile.SummarizeFormat13()

                            ' The default line for row 2 reads the same six EncodingProfile
                            ' members in the same order as every video row.
                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            ' The saved line for row 2 uses five of the nine values read above.
                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        ' Leaving here goes straight to the summary DrawString, with
                        ' userDefinedMode now holding either the default or the saved line.
                        Exit Select

                    ' Row 3 pairs with SummarizeFormat14, the next method number after row 2's.
                    Case = 3

                        ' Row 3's own key; the nine reads below differ from row 2's only through
                        ' this value.
                        sectionKey = StringTable.jy(880257766)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        ' Example: row 3 with no saved name calls SummarizeFormat14 and shows its
                        ' values, whatever the other eight fields hold.
                        If nameValue = String.Empty Then

                            ' Row 3's defaults come from SummarizeFormat14. Swapping this call
                            ' with another case's call would show another profile's defaults under
                            ' this row's name and icon.
                            EncodingProfile.SummarizeFormat14()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        ' End of row 3.
                        Exit Select

                    ' Row 4 pairs with SummarizeFormat07. Rows 4 to 7 use methods 07 to 10 in
                    ' order.
                    Case = 4

                        ' Row 4's key comes from a StringTable entry far from the others in
                        ' number, but it is used exactly like them.
                        sectionKey = StringTable.jy(880247462)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 4's defaults come from SummarizeFormat07.
                            EncodingProfile.SummarizeFormat07()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            ' The saved line for row 4 has the same layout as every other video
                            ' row, so a layout change has to be made in all fifteen video cases.
                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 5 pairs with SummarizeFormat08.
                    Case = 5

                        ' Row 5's key for all nine reads.
                        sectionKey = StringTable.jy(880257783)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 5's defaults come from SummarizeFormat08 and must be in place
                            ' before the next line reads them.
                            EncodingProfile.SummarizeFormat08()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 6 pairs with SummarizeFormat09.
                    Case = 6

                        ' Row 6's key for all nine reads.
                        sectionKey = StringTable.jy(880257730)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 6's defaults come from SummarizeFormat09.
                            EncodingProfile.SummarizeFormat09()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 7 pairs with SummarizeFormat10, the last of the run that started at row
                    ' 4.
                    Case = 7

                        ' Row 7's key for all nine reads.
                        sectionKey = StringTable.jy(880257741)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 7's defaults come from SummarizeFormat10.
                            EncodingProfile.SummarizeFormat10()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 8 pairs with SummarizeFormat06, a lower number than any of the four rows
                    ' before it.
                    Case = 8

                        ' Row 8's key for all nine reads.
                        sectionKey = StringTable.jy(880257754)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        ' As in every video row, a saved name takes the Else branch even if all
                        ' the other saved fields are empty.
                        If nameValue = String.Empty Then

                            ' Row 8's defaults come from SummarizeFormat06.
                            EncodingProfile.SummarizeFormat06()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 9 pairs with SummarizeFormat04.
                    Case = 9

                        ' Row 9's key for all nine reads.
                        sectionKey = StringTable.jy(880256292)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 9's defaults come from SummarizeFormat04.
                            EncodingProfile.SummarizeFormat04()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 10 pairs with SummarizeFormat05.
                    Case = 10

                        ' Row 10's key for all nine reads.
                        sectionKey = StringTable.jy(880256304)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 10's defaults come from SummarizeFormat05.
                            EncodingProfile.SummarizeFormat05()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 11 pairs with SummarizeFormat17, the highest method number called here,
                    ' although row 11 is not the last row.
                    Case = 11

                        ' Row 11's key for all nine reads.
                        sectionKey = StringTable.jy(880256316)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 11's defaults come from SummarizeFormat17.
                            EncodingProfile.SummarizeFormat17()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 12 pairs with SummarizeFormat12, one of the few rows whose method number
                    ' does not follow the pattern of rows 0 and 1.
                    Case = 12

                        ' Row 12's key for all nine reads.
                        sectionKey = StringTable.jy(880256268)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 12's defaults come from SummarizeFormat12.
                            EncodingProfile.SummarizeFormat12()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 13 pairs with SummarizeFormat11.
                    Case = 13

                        ' Row 13's key for all nine reads.
                        sectionKey = StringTable.jy(880256278)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 13's defaults come from SummarizeFormat11.
                            EncodingProfile.SummarizeFormat11()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        Exit Select

                    ' Row 14 is the last video row and pairs with SummarizeFormat03. All seventeen
                    ' calls use different method numbers, 01 to 17.
                    Case = 14

                        ' Row 14's key for all nine reads.
                        sectionKey = StringTable.jy(880256352)

                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        If nameValue = String.Empty Then

                            ' Row 14's defaults come from SummarizeFormat03.
                            EncodingProfile.SummarizeFormat03()

                            userDefinedMode = StringTable.jy(880257631) & EncodingProfile.SummaryContainer & StringTable.jy(880249723) & EncodingProfile.SummaryFrameSize & StringTable.jy(880249723) & EncodingProfile.SummaryVideoBitrate.ToString & StringTable.jy(880257709) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880257665)
                        Else

                            ' This is the last saved video line; rows 15 and 16 build their
                            ' summary to a different layout.
                            userDefinedMode = StringTable.jy(880257631) & nameValue & StringTable.jy(880249723) & videoCodecValue & StringTable.jy(880249723) & sizeValue.ToString & StringTable.jy(880257709) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880257665)

                        End If

                        ' End of the video rows.
                        Exit Select

                    Case = 15

                        ' Row 15 is the first audio-only row. From here on the test and summary
                        ' change, while the reads above them stay the same.
                        sectionKey = StringTable.jy(880256362)

                        ' For row 15 the name is read like any other field, but the test below
                        ' does not look at it.
                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        ' This audio codec read decides the branch for row 15. Example: an empty
                        ' codec brings SummarizeFormat15's defaults even when a bitrate, sample
                        ' rate and channels were saved.
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        ' Audio-only rows have no name slot in their summary, so here the saved
                        ' audio codec decides between saved values and defaults. A profile with a
                        ' saved name but an empty audio codec still shows defaults.
                        If audioCodecValue = String.Empty Then

                            ' Row 15 pairs with SummarizeFormat15, and its values are read at once
                            ' by the default audio line.
                            EncodingProfile.SummarizeFormat15()

                            ' The audio default summary puts its summary slots where the saved
                            ' codec, bitrate, sample rate and channels go below. It has its own
                            ' prefix and separators, apart from the video rows.
                            userDefinedMode = StringTable.jy(880256377) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880256327) & EncodingProfile.SummaryAudioCodec.ToString & StringTable.jy(880256341) & EncodingProfile.SummaryAudioChannels & StringTable.jy(880256417)

                        Else

                            ' Sample rate and channels appear only in the audio-only summary. The
                            ' video rows read them but do not display them.
                            userDefinedMode = StringTable.jy(880256377) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880256327) & sampleValue.ToString & StringTable.jy(880256341) & channelValue & StringTable.jy(880256417)

                        End If

                        ' End of row 15.
                        Exit Select

                    ' Audio-only like row 15, with its own section key and format's defaults.
                    Case = 16

                        ' Row 16 reads the same fields as every other row under its own key. Only
                        ' the audio ones reach the summary.
                        sectionKey = StringTable.jy(880256427)

                        ' Row 16's name is read but, as in row 15, it plays no part in the choice
                        ' below.
                        nameValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258046), String.Empty)
                        videoCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257999), String.Empty)
                        qualityValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880258015), String.Empty)
                        extraValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257585), String.Empty)
                        sizeValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257536), String.Empty)
                        ' Row 16's audio codec read: empty means defaults, anything else means the
                        ' saved audio line.
                        audioCodecValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257555), String.Empty)
                        sampleValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257636), String.Empty)
                        channelValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257657), String.Empty)
                        bitrateValue = MessageHelper.es(sectionKey & StringTable.jy(880257944), StringTable.jy(880257612), String.Empty)

                        ' The same test as in row 15. A row placed after this one would need its
                        ' own Case, because no Case Else exists to give a summary.
                        If audioCodecValue = String.Empty Then

                            ' Row 16's defaults come from SummarizeFormat16.
                            EncodingProfile.SummarizeFormat16()

                            ' The same text as row 15's default audio line; only the values left
                            ' by SummarizeFormat16 make it differ.
                            userDefinedMode = StringTable.jy(880256377) & EncodingProfile.SummaryVideoCodec & StringTable.jy(880249723) & EncodingProfile.SummaryAudioBitrate.ToString & StringTable.jy(880256327) & EncodingProfile.SummaryAudioCodec.ToString & StringTable.jy(880256341) & EncodingProfile.SummaryAudioChannels & StringTable.jy(880256417)

                        Else

                            ' The saved audio line for row 16, in the same order as row 15's:
                            ' codec, bitrate, sample rate, channels.
                            userDefinedMode = StringTable.jy(880256377) & audioCodecValue & StringTable.jy(880249723) & bitrateValue.ToString & StringTable.jy(880256327) & sampleValue.ToString & StringTable.jy(880256341) & channelValue & StringTable.jy(880256417)

                        End If

                        ' End of the last case; execution goes on to the summary DrawString.
                        Exit Select

                End Select

                ' newImage here is the one declared in this Else branch. If the index matched no
                ' case, userDefinedMode is still Nothing at this point.
                g.DrawString(userDefinedMode, mutedFont, mutedText, e.Bounds.Left + newImage.Width + 5, e.Bounds.Top + 17)
                ' Disposed after the summary line, its last reader. The selected branch disposed
                ' its own fetched image earlier.
                newImage.Dispose()
            End If

            ' The four brushes, the two fonts and the sizing image are created anew on every draw.
            ' Each is disposed here so they do not pile up as rows repaint.
            selected.Dispose()
            ' Each brush and font is disposed once, after the branch that used it has finished.
            nonSelected.Dispose()
            foreText.Dispose()
            mutedText.Dispose()
            foreFont.Dispose()
            mutedFont.Dispose()
            ' myImage, fetched only for sizing, is disposed last among the drawing objects,
            ' separately from the image each branch fetched from the same index.
            myImage.Dispose()
            ' Only the brush variables are set to Nothing here. The fonts and myImage are disposed
            ' but not cleared, and all of them go out of scope when the handler returns.
            selected = Nothing
            nonSelected = Nothing
            foreText = Nothing
            mutedText = Nothing
        Catch ex As Exception
        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
