Namespace VideoConverter
''' <summary>
''' Text box laid over a row's start or end cell. It keeps the range the time may take and which
''' marker it edits (1 start, 2 end), and reports the edited time when it is left.
''' </summary>
Public Class TimeEditor
    Inherits TextBox

    Public Event TimeChanged(ByVal position As Integer, ByVal marker As Integer)

    Private _minimum As Integer
    Private _maximum As Integer
    Private _marker As Integer

    Public Sub rango(ByVal time As String, ByVal minimum As Integer, ByVal maximum As Integer, ByVal marker As Integer)
        Text = time
        _minimum = minimum
        _maximum = maximum
        _marker = marker
    End Sub

    ''' <summary>
    ''' Reports the time written in the box, held within its range.
    ''' </summary>
    Public Sub actualiza()
        RaiseEvent TimeChanged(Math.Max(Math.Min(Formatter.ParseTime(Text), _maximum), _minimum), _marker)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        MyBase.OnLeave(e)
        actualiza()
    End Sub
End Class
End Namespace
