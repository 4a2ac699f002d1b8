''' <summary>
''' Holds shared address and name strings. Each URL field joins BaseUrl only once, when the module
''' initializes, so a later change to BaseUrl does not reach them.
''' </summary>
Module ConfigStrings
    Public BaseUrl As String = ""
    Public FullUrl As String = BaseUrl & ""
    Public CommentsUrl As String = BaseUrl & ""
    Public ImageUrl As String = BaseUrl & ""
    Public ArchiveUrl As String = BaseUrl & ""
    Public MediaUrl As String = BaseUrl & ""
    Public Scheme As String = ""
    Public Marker As Object = ""
    Public Tag As Object = ""
    Public Host As String = ""
    Public Protocol As String = ""
    Public Heading As String
    Public Identifier As String = ""
    Public [Namespace] As String = ""
End Module
