Namespace VideoConverter
''' <summary>
''' A progress bar filled in a colour of choice, from Minimum to Maximum.
''' </summary>
Public Class ColorProgressBar
    Inherits Control

    ''' <summary>
    ''' Paints a bar filled in PbColor to Value's share of the Minimum-to-Maximum span, under a gray
    ''' outline. Only the Value and PbColor setters call Invalidate, so each change to them
    ''' repaints; Progress and BarColor are method-style routes to those two properties.
    ''' </summary>
    Private _value As Integer
    Private _color As Color = Color.Green

    Public Sub New()
        ' ResizeRedraw repaints on every resize, so the fill width is recomputed for the new
        ' client width.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property Minimum As Integer

    Public Property Maximum As Integer = 100

    Public Property Value As Integer
        Get
            Return _value
        End Get
        Set(ByVal value As Integer)
            _value = value
            Invalidate()
        End Set
    End Property

    Public Property PbColor As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
            Invalidate()
        End Set
    End Property

    Public Function Progress() As Integer
        Return Value
    End Function

    Public Sub Progress(ByVal value As Integer)
        Me.Value = value
    End Sub

    Public Sub BarColor(ByVal color As Color)
        PbColor = color
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' Example: width 200, Minimum 0, Maximum 100, Value 25 gives 200 * 25 / 100 = 50 pixels.
        ' Math.Max keeps the divisor at least 1 when Maximum is not above Minimum.
        Dim filled As Integer = CInt(ClientSize.Width * (Value - Minimum) / Math.Max(1, Maximum - Minimum))
        Using brush As New SolidBrush(PbColor)
            e.Graphics.FillRectangle(brush, 0, 0, filled, ClientSize.Height)
        End Using
        e.Graphics.DrawRectangle(Pens.Gray, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
    End Sub
End Class
End Namespace
