''' <summary>
''' Stand-in for the program's hidden strings: every string stays behind its number, and the
''' number comes back as text. Nothing is decoded.
''' </summary>
Friend NotInheritable Class StringTable

    Friend Shared Function GetString(ByVal id As Integer) As String
        Return id.ToString()
    End Function

    Friend Shared Function jy(ByVal id As Integer) As String
        Return GetString(id)
    End Function
End Class
