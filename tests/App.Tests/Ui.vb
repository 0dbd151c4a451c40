<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms the way a user does, under Xvfb, and makes the media the tests use
''' with Debian's ffmpeg.
''' </summary>
Friend Module Ui

    Friend ReadOnly Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "vc-" & Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>
    ''' Shows the main form as the program starts it: its default instance, the one the Adder
    ''' reaches. By default the saved settings and the choice they restore are cleared first, as
    ''' for a new user.
    ''' </summary>
    Friend Function OpenMainForm(Optional ByVal newUser As Boolean = True) As MainForm
        If newUser Then
            Try
                DeleteSetting("VideoConverter")
            Catch ex As ArgumentException
            End Try
            AppState.SameFolder = False
        End If
        Dim form As MainForm = Global.My.MyProject.Forms.MainForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Friend Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        While Not done() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(done(), "timed out")
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as Windows Forms does.
    ''' </summary>
    Friend Sub Raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        control.GetType().GetMethod(method, flags, Nothing, New Type() {args.GetType()}, Nothing).Invoke(control, New Object() {args})
    End Sub

    Friend Sub Drop(ByVal form As MainForm, ByVal ParamArray files As String())
        Dim data As New DataObject(DataFormats.FileDrop, files)
        Raise(form.lsv_files, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' Clicks the middle of a cell of the list.
    ''' </summary>
    Friend Sub ClickCell(ByVal form As MainForm, ByVal row As Integer, ByVal column As Integer)
        form.lsv_files.Items(row).Selected = True
        Dim cell As Rectangle = form.lsv_files.Items(row).SubItems(column).Bounds
        Raise(form.lsv_files, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0))
    End Sub

    ''' <summary>
    ''' Runs the action, closing each message box and other dialog it opens; returns the message
    ''' boxes' texts.
    ''' </summary>
    Friend Function Dialogs(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using closer As New Timer With {.Interval = 50}
            AddHandler closer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal AndAlso Not TypeOf f Is Adder).ToList()
                        Dim message As Reflection.PropertyInfo = dialog.GetType().GetProperty("UIAMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        If message IsNot Nothing Then texts.Add(CStr(message.GetValue(dialog)))
                        dialog.Close()
                    Next
                End Sub
            closer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' A clip of test pattern and tone, made with ffmpeg.
    ''' </summary>
    Friend Function MakeClip(ByVal name As String, ByVal seconds As Integer, Optional ByVal channels As Integer = 1) As String
        Dim path As String = IO.Path.Combine(Folder, name)
        Run("ffmpeg", "-y -loglevel error -f lavfi -i testsrc=size=160x120:rate=10:duration=" & seconds & " -f lavfi -i sine=duration=" & seconds & " -ac " & channels & " -c:v mpeg4 -c:a aac -shortest """ & path & """")
        Return path
    End Function

    ''' <summary>
    ''' The codec names, audio channels and duration that ffprobe reads in a file.
    ''' </summary>
    Friend Function Probe(ByVal path As String) As String
        Return Run("ffprobe", "-v error -show_entries stream=codec_name,channels:format=duration -of compact=p=0:nk=1 """ & path & """")
    End Function

    Friend Function Run(ByVal program As String, ByVal arguments As String) As String
        Using process As Process = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Return output
        End Using
    End Function
End Module
