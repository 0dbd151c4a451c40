' Main window of the video converter: it holds the designer's controls, a file list whose rows
' each carry a colored progress bar drawn over one cell, and the device preset menus. On load it
' reads saved settings into AppState.OutputFolder, the same-folder checkbox and the profile combo
' box, after PopulateFormats has filled the profiles. Progress bars live in ItemProgressBars one
' slot above their list row, so adding and removing keep that offset. RepositionProgressBars lays
' the bars out after every add, after removals and when a column width changes. A worker thread
' sizes the columns through the Shared changeSizeColumnThread, which marshals the call onto the
' form's own thread.
Imports System.Threading

Namespace VideoConverter
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents _scanDirectoryMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents _toolStrip As System.Windows.Forms.ToolStrip
  Friend WithEvents _clearButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents _multipleButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents _cancelButton As System.Windows.Forms.ToolStripButton
  Friend WithEvents _statusStrip As System.Windows.Forms.StatusStrip
  Friend WithEvents _dropDownButton As System.Windows.Forms.ToolStripDropDownButton
  Friend WithEvents _translateItMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents _separatorFive As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents _statusLabelFive As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents _statusLabelOne As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents _statusLabelTwo As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents _tableLayoutPanelOne As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents _fileListView As System.Windows.Forms.ListView
  Friend WithEvents _columnHeaderOne As System.Windows.Forms.ColumnHeader
  Friend WithEvents _columnHeaderSix As System.Windows.Forms.ColumnHeader
  Friend WithEvents _columnHeaderSeven As System.Windows.Forms.ColumnHeader
  Friend WithEvents _columnHeaderTwo As System.Windows.Forms.ColumnHeader
  Friend WithEvents _columnHeaderEight As System.Windows.Forms.ColumnHeader
  Friend WithEvents _imageListThree As System.Windows.Forms.ImageList
  Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
  Friend WithEvents _folderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
  Friend WithEvents _contextMenuStrip As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents _cancelMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents _separatorSix As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents _showFfmpegLogMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents _imageListOne As System.Windows.Forms.ImageList
  Friend WithEvents _tableLayoutPanelTwo As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents _tableLayoutPanelThree As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents _tableLayoutPanelFour As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents _labelThree As System.Windows.Forms.Label
  Friend WithEvents _pathTextBox As System.Windows.Forms.TextBox
  Friend WithEvents _buttonFour As System.Windows.Forms.Button
  Friend WithEvents _buttonSix As System.Windows.Forms.Button
  Friend WithEvents _tableLayoutPanelFive As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents _labelOne As System.Windows.Forms.Label
  Friend WithEvents _formatComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents _buttonThree As System.Windows.Forms.Button
  Friend WithEvents _directoryCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _panelOne As System.Windows.Forms.Panel
  Friend WithEvents _pictureBoxTwo As System.Windows.Forms.PictureBox
  Friend WithEvents _labelTwo As System.Windows.Forms.Label
  Friend WithEvents _tableLayoutPanelSix As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents _panelTwo As System.Windows.Forms.Panel
  Friend WithEvents _iconPictureBox As System.Windows.Forms.PictureBox
  Friend WithEvents _labelFour As System.Windows.Forms.Label
  Friend WithEvents _pictureBoxOne As System.Windows.Forms.PictureBox
  Friend WithEvents _containerPanel As System.Windows.Forms.Panel
  Friend WithEvents _convertLayoutPanel As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents _previewCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents _timeLeftLabel As System.Windows.Forms.Label
    Friend WithEvents _columnHeaderThree As System.Windows.Forms.ColumnHeader
    Friend WithEvents _columnHeaderFour As System.Windows.Forms.ColumnHeader
    Friend WithEvents _toolStripButtonOne As System.Windows.Forms.ToolStripButton
    Friend WithEvents _presetMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPodMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPod320x240MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPod320x240MediumMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPod320x240LowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPodSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _iPod640x320MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPod640x480MediumMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPod640x480LowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPodSeparatorTwo As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _iPodTouchMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPhoneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPhone320x240MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPhone480x320MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPhone640x480MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPadMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPad640x480HighMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPad640x480MediumMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _iPad640x480LowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sonyPspPs3MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _ps31920x1080MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _ps31280x720MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _psSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _psp368x208XvidHighMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _psp720x480HighMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _psp480x272MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _psp368x208MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _xboxMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _xbox360MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _xbox360Hd720MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdVideoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdAvi1080MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdAvc1080MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdMpeg2Of1080MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdMpeg4Of1080MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdWmv1080MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _internetVideoMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _flvLowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _flvMediumMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _flvHighMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _internetSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _formatSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _profileSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _customMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _addButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _highDefinition720pMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdAvc720MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdAvi720MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdMpeg2Of720MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hdMpeg4Of720MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _hsWmv720MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _androidMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _lowProfileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mediumProfileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _profileSeparatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _highProfileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _separatorOne As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _separatorTwo As System.Windows.Forms.ToolStripSeparator

  Friend WithEvents _actionTimer As System.Windows.Forms.Timer

  ''' <summary>
  ''' Created hidden; cierra_caseta hides it again, together with _audioPicker, each time the bars
  ''' are laid out.
  ''' </summary>
  Friend WithEvents _durationPicker As New TimeEditor With {.Visible = False}
  ''' <summary>
  ''' Docked to fill whatever holds it; New adds it to panel_middle once InitializeComponent has
  ''' built that panel.
  ''' </summary>
  Friend WithEvents _durationControl As New VideoPreview With {.Dock = DockStyle.Fill}
  Friend WithEvents _audioPicker As New FormatSelector With {.Visible = False}

  ''' <summary>
  ''' Other names the form's parts give the designer's controls; New() points each at the one
  ''' control it stands for.
  ''' </summary>
  Private FileListView As ListView
  Private FormatComboBox As ComboBox
  Private FolderBrowser As FolderBrowserDialog
  Private SameFolderCheckBox As CheckBox
  ''' <summary>
  ''' Slot 0 is never used, so the bar for row i sits at i + 1. With three rows the array has four
  ''' slots: slot 0 plus slots 1 to 3.
  ''' </summary>
  Private ItemProgressBars() As ColorProgressBar

  ''' <summary>
  ''' FromArgb takes alpha first, so each of these colors is partly transparent (alpha 110 or 120
  ''' out of 255). ListView_AddProgressBar gives ActiveColor to each new bar.
  ''' </summary>
  Private ActiveColor As Color = Color.FromArgb(110, 60, 102, 141)
  Private DoneColor As Color = Color.FromArgb(120, 82, 114, 37)
  Private IdleColor As Color = Color.FromArgb(120, 255, 0, 0)

  Private _converterThread As System.Threading.Thread
  Private _scanThread As System.Threading.Thread
  Private _previewThread As System.Threading.Thread

  Private _dialogOpen As Boolean = False
  Private _workerThread As System.Threading.Thread

  Private _isBusy As Boolean
#Region "declaration variable and structure"

  ''' <summary>
  ''' Declared WithEvents so that handlers can attach to the converter's events with Handles
  ''' clauses.
  ''' </summary>
  Friend WithEvents _converter As Converter
  Private _currentIndex As Integer = 0
  Private _stopAfterCurrent As Boolean = False
  Private _isConverting As Boolean = False
  Private _profileNames As Hashtable = New Hashtable

#End Region

    Public Sub New()
        InitializeComponent()
        ' InitializeComponent must run before these lines, because each one copies a reference to
        ' a control it creates; run earlier, the fields would hold Nothing. Each English alias and
        ' its other-named field point at the same control.
        lista = lsv_files
        FileListView = lsv_files
        caracteristicas = cbb_profile
        FormatComboBox = cbb_profile
        icons = img_main
        dialogoAbrir = dlg_loadvid
        FolderBrowser = dlg_output
        labelEstado = lb_jobprogress
        labelTime = lb_duration
        progreso = tlp_target
        SameFolderCheckBox = ckb_same_dir
        panel_middle.Controls.Add(_durationControl)
    End Sub

    ''' <summary>
    ''' Fills the profile list and restores the saved output folder, same-folder choice and last
    ''' profile.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Leaves a one-slot array whose slot 0 stays Nothing, which sets up the row-plus-one
        ' layout that ListView_AddProgressBar grows from.
        ReDim ItemProgressBars(0)
        ' The third argument is the default passed to ReadSetting, here the user's Personal
        ' folder; the two keys come from StringTable.
        AppState.OutputFolder = MessageHelper.ReadSetting(StringTable.GetString(880257259), StringTable.GetString(880257272), Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        Formatter.NormalizePath(AppState.OutputFolder)
        txb_filename.Text = AppState.OutputFolder
        ' The box is checked only when the stored setting equals one particular StringTable
        ' string.
        ckb_same_dir.Checked = MessageHelper.ReadSetting(StringTable.GetString(880255448), StringTable.GetString(880255017), String.Empty) = StringTable.GetString(880249054)
        Dim lastProfile As String = MessageHelper.ReadSetting(StringTable.GetString(880257944), StringTable.GetString(880258023), String.Empty)
        ' The combo box must be filled before FindStringExact runs below, or there would be no
        ' items to match lastProfile against.
        PopulateFormats()
        ' FindStringExact returns -1 when no item matches the saved name, for example a removed
        ' profile; Math.Max turns that into 0, so the first profile is picked. The combo box needs
        ' at least one item, because setting SelectedIndex to 0 on an empty list throws
        ' ArgumentOutOfRangeException.
        FileQueue.formatIndex = Math.Max(cbb_profile.FindStringExact(lastProfile), 0)
        cbb_profile.SelectedIndex = FileQueue.formatIndex
    End Sub

    ''' <summary>
    ''' Hides both cell editors.
    ''' </summary>
    Friend Sub cierra_caseta()
        _durationPicker.Visible = False
        _audioPicker.Visible = False
    End Sub

    ''' <summary>
    ''' Removes the selected rows with their progress bars.
    ''' </summary>
    Friend Sub elimina_item_lista() Handles MenuItem05.Click, lsvm_remove.Click
        ' The loop runs from the last row down, so removing a row never shifts a row that is still
        ' to be checked. With rows 1 and 2 selected, row 2 goes first and row 1 is still at index
        ' 1.
        For index As Integer = lsv_files.Items.Count - 1 To 0 Step -1
            If lsv_files.Items(index).Selected Then
                ' The bar is one slot above its row; disposing it takes the control off the list
                ' before its slot is dropped.
                ItemProgressBars(index + 1).Dispose()
                ' An array cannot drop one element, so it goes through a List. Removing row 1 of
                ' three turns [_, b0, b1, b2] into [_, b0, b2], which keeps each remaining bar one
                ' slot above its row.
                Dim bars As New List(Of ColorProgressBar)(ItemProgressBars)
                bars.RemoveAt(index + 1)
                ItemProgressBars = bars.ToArray()
                ' The row is removed in the same step as its bar, so rows and bars shift together
                ' and stay aligned.
                lsv_files.Items.RemoveAt(index)
            End If
        Next
        ' Layout runs once, after all removals, because every row below a removed one has moved
        ' up.
        RepositionProgressBars()
    End Sub

    ''' <summary>
    ''' Puts a progress bar on the given column of row index; the bar for row i is kept at i + 1.
    ''' </summary>
    Friend Sub ListView_AddProgressBar(ByVal list As ListView, ByVal index As Integer, ByVal column As Integer, ByVal subtitles As Boolean)
        ' ReDim Preserve resizes the array to index + 2 slots and keeps the existing bars. With
        ' index 2 the array has four slots and the new bar goes in slot 3. A smaller index shrinks
        ' the array and drops any bars past it.
        ReDim Preserve ItemProgressBars(index + 1)
        ' Parent = list makes the bar draw inside the list's client area, where the cell bounds
        ' used in RepositionProgressBars are measured. Tag stores the column, which is read back
        ' there.
        ItemProgressBars(index + 1) = New ColorProgressBar With {.Parent = list, .Tag = column, .PbColor = ActiveColor}
        RepositionProgressBars()
    End Sub

    ''' <summary>
    ''' Lays each row's bar over its cell, hides the bars of rows scrolled out of view, and closes
    ''' the cell editors, which no longer sit on their cells. A resize reaches it through the width
    ''' OnListResize gives column 1.
    ''' </summary>
    Friend Sub RepositionProgressBars() Handles lsv_files.ColumnWidthChanged
        ' The editors are closed first, because laying out the cells moves them away from the
        ' editors.
        cierra_caseta()
        ' Every row is visited, so every row must already have a bar: a row whose slot is Nothing
        ' would throw at bar.Bounds. TopItem is read only inside the loop, so an empty list never
        ' touches it.
        For index As Integer = 0 To lsv_files.Items.Count - 1
            Dim bar As ColorProgressBar = ItemProgressBars(index + 1)
            ' Inflate with -1, -1 shrinks the cell by one pixel on each side, so the cell's edges
            ' stay visible. A 100×17 cell at (50, 20) gives a 98×15 bar at (51, 21).
            bar.Bounds = Rectangle.Inflate(lsv_files.Items(index).SubItems(CInt(bar.Tag)).Bounds, -1, -1)
            ' Only rows above the first visible row are hidden. Rows below the view keep Visible
            ' set, but their bounds lie past the bottom of the client area.
            bar.Visible = index >= lsv_files.TopItem.Index
        Next
    End Sub

    ''' <summary>
    ''' Sizes the list's columns on the running form's thread. It is Shared so that a worker thread
    ''' reaches the running form, not a default instance of its own.
    ''' </summary>
    Friend Shared Sub changeSizeColumnThread()
        ' First takes the earliest open MainForm and throws InvalidOperationException if none is
        ' open.
        Dim form As MainForm = Application.OpenForms.OfType(Of MainForm)().First()
        ' Invoke blocks the calling thread until OnListResize has run on the form's thread. The
        ' lambda is wrapped in NoArgAction so that Invoke receives a delegate. Passing
        ' EventArgs.Empty runs the same sizing that a real resize would run.
        form.Invoke(New NoArgAction(Sub() form.OnListResize(form.lsv_files, EventArgs.Empty)))
    End Sub

    ''' <summary>
    ''' The owned components are disposed only when disposing is True, meaning the call came from
    ''' Dispose and not from a finalizer. The Finally makes sure the base form is disposed even if
    ''' disposing the components throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
