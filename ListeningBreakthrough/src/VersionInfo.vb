''' <summary>
''' Version numbers; BuildText copies Build as text once at initialization.
''' </summary>
Module VersionInfo
    Public Major As UShort = 32
    Public Minor As UShort = 86
    Public Build As Integer = 20100603
    Public BuildText As String = CStr(Build)
End Module
