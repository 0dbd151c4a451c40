Namespace VideoConverter
''' <summary>
''' Dialog that reads each queued file on a worker thread, adds one row per file to
''' MainForm.lsv_files, and closes itself when the loop ends.
''' </summary>
Public Class Adder

    Private MyThread As Threading.Thread

    Private videoFile As String
    Private m_duration As String
    ''' <summary>
    ''' Set on the UI thread by Button1 and read by the worker only at the top of each pass, so the
    ''' file in progress still finishes.
    ''' </summary>
    Private userStop As Boolean = False
    Public laMain As MainForm

    'variabili di gestione coda
    Dim nqueue As Integer  'id della coda
    Dim continue_queue As Boolean 'indica se continuare o meno ad aggiungere file
    Dim in_procedure As Boolean 'indica se siamo in procedura o teminata
    ''' <summary>
    ''' m_duration and m_size carry one file's data from AddFile to ItemAdd. ItemAdd runs through
    ''' Invoke, which blocks the worker until the row is built, so the next file cannot overwrite
    ''' them midway.
    ''' </summary>
    Dim m_size As String  'misure

    'Indica la presenza di sottotitoli
    Dim m_subtitles As Boolean = False
    Dim m_noVideo As Boolean = False  'indica se il file non ha traccia video
    ''' <summary>
    ''' Kept between files. A file without an audio channel value leaves 0 here, not 1.
    ''' </summary>
    Dim m_channel As Integer = 1  'N dei canali



    Private Sub Adder_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' SetProgress and ItemAdd wait for the UI thread, so the worker cannot update the dialog until
    ''' Load returns.
    ''' </summary>
    Private Sub Adder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.Enabled = True
        userStop = False
        'carica i filmini sulle robe della coda

        GetDataFileList(laMain)
        Me.LblTitle.Text = ResourceStrings.Texts(51)
        Me.Text = ResourceStrings.Texts(50)
        Me.Button1.Text = ResourceStrings.Texts(52)

    End Sub



    Private Sub GetDataFileList(ByVal laMain As MainForm)

        'Caricamento lista ( o una parte di essa )
        MyThread = New Threading.Thread(AddressOf AddFile)

        'set the name for debugging purposes
        MyThread.Name = "AddFile Thread"

        'Start the thread
        MyThread.Start()
    End Sub


    ''' <summary>
    ''' Shows the current path. DoEvents lets the label repaint while the worker waits.
    ''' </summary>
    Private Sub SetProgress()

        If Me.InvokeRequired Then
            ' the invoke will force the delegate to run on the thread that owns the control's underlying window handle, ie the UI thread
            Me.Invoke(New MethodInvoker(AddressOf SetProgress))
        Else

            LblFiles.Text = videoFile
            Application.DoEvents()
        End If


    End Sub


    ''' <summary>
    ''' Close must run on the UI thread. It is reached after the loop both on completion and on
    ''' cancel.
    ''' </summary>
    Private Sub CloseThread()

        If Me.InvokeRequired Then

            ' the invoke will force the delegate to run on the thread that owns the control's underlying window handle, ie the UI thread
            Me.Invoke(New MethodInvoker(AddressOf CloseThread))
        Else

            Me.Close()


        End If

    End Sub


    ''' <summary>
    ''' Subitems are positional: 0 blank, 1 name, 2 start, 3 duration, 4 channels, 5 size, 6 log.
    ''' Reordering them shifts the 6 passed to ListView_AddProgressBar.
    ''' </summary>
    Private Sub ItemAdd()

        If Me.InvokeRequired Then

            ' the invoke will force the delegate to run on the thread that owns the control's underlying window handle, ie the UI thread
            Me.Invoke(New MethodInvoker(AddressOf ItemAdd))
        Else

            Try

                ' A duration equal to the text a new row's start cell gets refuses the row and
                ' reports it through the message box below.
                If m_duration = StringTable.jy(880248978) Then Throw New Exception(StringTable.jy(880249057))
                Dim MyItem As New ListViewItem
                MyItem.UseItemStyleForSubItems = False
                MyItem.Checked = True
                If (m_noVideo = True) Then
                    MyItem.ImageIndex = 1
                Else
                    MyItem.ImageIndex = 0
                End If
                MyItem.SubItems(0).Text = String.Empty

                MyItem.ToolTipText = videoFile

                Dim newSubitem_name As New ListViewItem.ListViewSubItem
                newSubitem_name.Text = IO.Path.GetFileName(videoFile)
                MyItem.SubItems.Add(newSubitem_name)

                Dim newSubitem_start As New ListViewItem.ListViewSubItem
                newSubitem_start.ForeColor = Color.Green
                newSubitem_start.Text = StringTable.jy(880248978)
                MyItem.SubItems.Add(newSubitem_start)

                'Durata
                Dim newSubitem_duration As New ListViewItem.ListViewSubItem
                newSubitem_duration.ForeColor = Color.Green
                newSubitem_duration.Text = m_duration
                newSubitem_duration.Tag = m_duration
                MyItem.SubItems.Add(newSubitem_duration)

                'Canali audio
                Dim newSubitem_channels As New ListViewItem.ListViewSubItem
                newSubitem_channels.Text = StringTable.jy(880249054)
                If m_channel > 1 Then
                    newSubitem_channels.ForeColor = Color.Green
                End If
                ' The text is fixed, so the channel count survives only in Tag, as an Integer.
                newSubitem_channels.Tag = m_channel  'trucco per salvare il N dei canali di quella traccia
                MyItem.SubItems.Add(newSubitem_channels)

                'Misure
                Dim newSubitem_size As New ListViewItem.ListViewSubItem
                newSubitem_size.Text = m_size
                MyItem.SubItems.Add(newSubitem_size)

                Dim newSubitem_log As New ListViewItem.ListViewSubItem
                newSubitem_log.Text = String.Empty
                MyItem.SubItems.Add(newSubitem_log)

                ' Items.Count - 1 below is only this row while the add stays right before it.
                MainForm.lsv_files.Items.Add(MyItem)


                'aggiunga le barre 
                MainForm.ListView_AddProgressBar(MainForm.lsv_files, MainForm.lsv_files.Items.Count - 1, 6, m_subtitles)

                Application.DoEvents()

            Catch ex As Exception

                MsgBox(StringTable.jy(880249638) + videoFile + StringTable.jy(880250362) + ex.Message.ToString, MsgBoxStyle.Exclamation, Application.ProductName)

            End Try


        End If


    End Sub


    ''' <summary>
    ''' Runs on MyThread. Any exception for a file drops that file silently and moves on.
    ''' </summary>
    Private Sub AddFile()

        continue_queue = False
        in_procedure = True

        'inizializza la progress
        Me.Invoke(New MethodInvoker(Sub() Pbuser1.Maximum = FileQueue.filesSelected.Count))

        'inizializza i colori degli progres 
        Me.Invoke(New MethodInvoker(Sub() Pbuser1.PbColor = Color.FromArgb(110, 60, 102, 141)))


        Dim index As Integer
        For index = 0 To FileQueue.filesSelected.Count - 1

            Me.Invoke(New MethodInvoker(Sub() Me.Pbuser1.Value = index))

            If userStop = True Then Exit For

            videoFile = FileQueue.filesSelected(index)  'SET MAIN LABEL VIDEOFILE PROPERTY 


            'CALLA FUNZIOZIONE SETPROGRESS
            SetProgress()

            Dim myFile As MediaInfoReader


            Try


                myFile = New MediaInfoReader
                'assegna il percorso del file ogg
                myFile.Open(videoFile)

                Dim buffer As String = String.Empty

                m_duration = myFile.Get(StreamKind.General, 0, StringTable.jy(880249612), InfoFlags.Text, InfoFlags.Name)

                ' Val reads the leading number, so "90500" gives 90.5, which CLng rounds to 90
                ' (banker's rounding). Text that is not numeric gives 0.
                Dim duration As Long = CLng(Val(m_duration) / 1000)
                m_duration = Formatter.FormatTime(duration)

                'lunghezza del filmato e dimensioni default (usare le MediaInfo)
                m_size = String.Empty


                buffer = myFile.Get(StreamKind.Video, 0, StringTable.jy(880249627), InfoFlags.Text, InfoFlags.Name)

                ' The second key is tried only when the first returns nothing.
                If buffer = String.Empty Then buffer = myFile.Get(StreamKind.Video, 0, StringTable.jy(880249710), InfoFlags.Text, InfoFlags.Name)
                If buffer <> String.Empty Then
                    m_noVideo = False
                    m_size = buffer + StringTable.jy(880249723)
                    buffer = myFile.Get(StreamKind.Video, 0, StringTable.jy(880249667), InfoFlags.Text, InfoFlags.Name)
                    m_size += buffer + StringTable.jy(880249679)
                    buffer = myFile.Get(StreamKind.Video, 0, StringTable.jy(880249687), InfoFlags.Text, InfoFlags.Name)
                    m_size += buffer + StringTable.jy(880249723)
                    buffer = myFile.Get(StreamKind.Video, 0, StringTable.jy(880249764), InfoFlags.Text, InfoFlags.Name)

                    duration = CLng(Val(buffer) / 1000)
                    m_size += duration.ToString + StringTable.jy(880249778)
                Else
                    ' With no video part, m_size starts directly with the audio part.
                    m_noVideo = True

                End If


                'Audio track 
                buffer = myFile.Get(StreamKind.Audio, 0, StringTable.jy(880249627), InfoFlags.Text, InfoFlags.Name)
                If buffer = String.Empty Then buffer = myFile.Get(StreamKind.Audio, 0, StringTable.jy(880249710), InfoFlags.Text, InfoFlags.Name)
                m_size += buffer + StringTable.jy(880249723)

                buffer = myFile.Get(StreamKind.Audio, 0, StringTable.jy(880249764), InfoFlags.Text, InfoFlags.Name)

                duration = CLng(Val(buffer) / 1000)
                m_size += duration.ToString + StringTable.jy(880249791)

                buffer = myFile.Get(StreamKind.Audio, 0, StringTable.jy(880249738), InfoFlags.Text, InfoFlags.Name)

                m_size += StringTable.jy(880249723) + buffer + StringTable.jy(880249755)

                'Canali audio 

                Dim channelBuffer As String = myFile.Get(StreamKind.Audio, 0, StringTable.jy(880249828), InfoFlags.Text, InfoFlags.Name)

                ' An empty value gives 0 channels, which also leaves the cell uncoloured.
                m_channel = Val(channelBuffer)

                'Subtitles
                buffer = myFile.Get(StreamKind.General, 0, StringTable.jy(880249846), InfoFlags.Text, InfoFlags.Name)
                ' Any non-empty text counts as subtitles; m_subtitles is passed on with the row's bar.
                If buffer.Length > 0 Then
                    m_subtitles = True
                Else
                    m_subtitles = False
                End If

                myFile.Close()

                ItemAdd()

            Catch ex As Exception

            End Try

        Next

        Try
            ' Errors here are ignored so the dialog still closes.
            Call MainForm.changeSizeColumnThread()
        Catch Myex As Exception

        End Try


        in_procedure = False

        CloseThread()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Disabled so cancel is taken once. The worker stops before the next file.
        Button1.Enabled = False
        userStop = True
        'finisci la coda
        continue_queue = True
    End Sub

    Private Sub LblFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblFiles.Click

    End Sub
End Class
End Namespace
