' Stands in for the program's string-hiding runtime (StringDecoder.GetString).
' It decodes nothing: each id answers its own digits.
Public Module StringDecoder
    Public Function GetString(ByVal id As Integer) As String
        Return CStr(id)
    End Function
End Module
