Public Class ClassStudyTimeCommand
    Public Shared StateDictation As String
End Class
