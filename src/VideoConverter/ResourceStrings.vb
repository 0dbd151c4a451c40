Namespace VideoConverter
''' <summary>
''' The language table of the labels, by number.
''' </summary>
Friend NotInheritable Class ResourceStrings

    Private Shared ReadOnly Table As New Dictionary(Of Integer, String) From {
        {18, "Ready"}, {21, "Elapsed time"}, {27, "This file type is not supported"},
        {28, "The file has one audio channel only"}, {29, "Converting"},
        {30, "The queue holds at most"}, {31, "files"},
        {50, "Adding files"}, {51, "Adding:"}, {52, "Cancel"}}

    Friend Shared Function Texts(ByVal id As Integer) As String
        ' The Dictionary indexer throws KeyNotFoundException for an id absent from the table, such
        ' as 19 or 53, rather than returning Nothing or an empty string.
        Return Table(id)
    End Function
End Class
End Namespace
