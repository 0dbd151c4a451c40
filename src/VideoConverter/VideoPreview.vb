Namespace VideoConverter
''' <summary>
''' The range indicator under the preview: a bar from 0 to the file's length with a start and an
''' end marker. While it is not in its normal (locked) state, dragging a marker reports the new
''' start, end and which marker moved (1 start, 2 end).
''' </summary>
Public Class VideoPreview
    Inherits Control

    Public Event RangeChanged(ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal marker As Integer)

    ''' <summary>
    ''' _start, _end and _maximum share the units of the file's length; _dragging is 0 when no
    ''' marker is held, else 1 or 2 for the marker being dragged.
    ''' </summary>
    Private _start As Integer
    Private _end As Integer = 100
    Private _maximum As Integer = 100
    Private _locked As Boolean = True
    Private _dragging As Integer

    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    ''' <summary>
    ''' True locks the indicator: markers are drawn gray and OnMouseDown ignores the mouse.
    ''' </summary>
    Public Sub normal_indicator(ByVal normal As Boolean)
        _locked = normal
        Invalidate()
    End Sub

    ''' <summary>
    ''' Takes the markers and length as given, without clamping them or raising RangeChanged.
    ''' </summary>
    Public Sub normal_indicator(ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal maximum As Integer)
        _start = startPosition
        _end = endPosition
        _maximum = maximum
        Invalidate()
    End Sub

    ''' <summary>
    ''' Maps a position linearly onto 0 to Width-1 pixels; with Width 201 and _maximum 100, position
    ''' 50 gives 50*200/100 = 100. Math.Max keeps a zero length from dividing by zero.
    ''' </summary>
    Private Function ToX(ByVal position As Integer) As Integer
        Return CInt(position * (ClientSize.Width - 1) / Math.Max(1, _maximum))
    End Function

    ''' <summary>
    ''' Inverse of ToX, clamped to 0.._maximum so a drag past either edge stops at 0 or the length;
    ''' x 100 at Width 201 gives 100*100/200 = 50.
    ''' </summary>
    Private Function ToPosition(ByVal x As Integer) As Integer
        Return Math.Min(Math.Max(CInt(x * _maximum / Math.Max(1, ClientSize.Width - 1)), 0), _maximum)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.Clear(Color.Black)
        e.Graphics.FillRectangle(Brushes.SteelBlue, ToX(_start), 4, Math.Max(ToX(_end) - ToX(_start), 0), ClientSize.Height - 8)
        Dim marker As Brush = If(_locked, Brushes.Gray, Brushes.White)
        e.Graphics.FillRectangle(marker, ToX(_start) - 2, 0, 4, ClientSize.Height)
        e.Graphics.FillRectangle(marker, ToX(_end) - 2, 0, 4, ClientSize.Height)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If _locked Then Return
        ' Grabs whichever marker is nearer the click; a tie, as when both markers sit at one x,
        ' picks the start marker.
        _dragging = If(Math.Abs(e.X - ToX(_start)) <= Math.Abs(e.X - ToX(_end)), 1, 2)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' The start cannot pass the end, nor the end the start.
        If _dragging = 1 Then _start = Math.Min(ToPosition(e.X), _end)
        If _dragging = 2 Then _end = Math.Max(ToPosition(e.X), _start)
        If _dragging <> 0 Then Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If _dragging = 0 Then Return
        ' Raised once per drag, on release, not while the mouse moves.
        RaiseEvent RangeChanged(_start, _end, _dragging)
        _dragging = 0
    End Sub
End Class
End Namespace
