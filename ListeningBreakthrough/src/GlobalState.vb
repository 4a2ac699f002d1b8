''' <summary>
''' Holds process-wide settings, paths, credentials, display texts and window data as shared mutable
''' fields that any module can read or write. IsInDocFolder reads the Connection structure, so
''' Connection.DataPath has to be assigned before that function is called. GetSystemMetrics exposes
''' the Win32 call of that name.
''' </summary>
Module GlobalState
    Public Blank As String = String.Empty
    Public LogPath As String
    Public IsEnabled As Boolean
    Public ServerAddress As String
    Public UserName As String
    Public Password As String
    Public Domain As String
    Public ProxyHost As String
    Public ProxyUser As String
    Public ProxyPassword As String
    Public ApiKey As String
    Public ApiSecret As String
    Public ContactEmail As String
    Public SupportUrl As String
    Public UpdateUrl As String
    Public DownloadUrl As String
    Public InstallFolder As String
    Public TempFolder As String
    Public ConfigFile As String
    Public LicenseKey As String
    Public LicenseOwner As String
    Public Language As String
    Public AppName As String = ""
    Public Theme As String
    Public SelectedBookmark As String
    Public SelectedBookmarkIndex As Integer
    Public StartPosition As Double
    Public EndPosition As Double
    Public DataFolder As String
    Public BackupFolder As String
    Public ImagePath As String
    Public CompanyUrl As String
    Public SoundPath As String
    Public VideoPath As String
    Public AppSiteUrl As String
    Public UpdateCheckUrl As String
    Public ImportPath As String
    Public ReportPath As String
    Public CachePath As String
    Public OnlineHelpUrl As String
    Public ResourcePath As String
    Public ModulePath As String
    Public PluginPath As String
    Public ForumUrl As String
    Public AdsCheckUrl As String
    Public AdsPlayUrl As String
    ''' <summary>
    ''' DefaultLimit is the only number here with a nonzero start. String fields start as Nothing
    ''' except Blank, AppName and MediaFileFilter, so Is Nothing checks differ between them.
    ''' </summary>
    Public DefaultLimit As Integer = 200
    Public Copyright As String
    Public Edition As String
    Public Banner As String
    Public Caption As String
    Public Tagline As String
    Public Footer As String
    Public Header As String
    Public Greeting As String
    Public Farewell As String
    Public Notice As String
    Public WarningText As String
    Public ErrorText As String
    Public StatusText As String
    Public ToolTipText As String
    Public MediaFileFilter As String = ""
    ''' <summary>
    ''' Placement and Connection are structures, so copying one into a local gives an independent
    ''' copy; to change the shared value, assign through the module field itself, as
    ''' Connection.DataPath = value.
    ''' </summary>
    Public Placement As WindowPlacementData
    Public Connection As ConnectionInfo
    Public BookmarkFile As String
    Public DictationFile As String
    Public MediaFile As String
    Public Delimiter As String
    Public Terminator As String
    ''' <summary>
    ''' UShort limits these to 0 through 65535; assigning an out-of-range Integer throws
    ''' OverflowException.
    ''' </summary>
    Public MinWidth As UShort
    Public MinHeight As UShort

    ''' <summary>
    ''' Declare binds to the user32 function, which returns the system metric or setting selected by
    ''' nIndex as an Integer; it is available only on Windows.
    ''' </summary>
    Public Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer

    ''' <summary>
    ''' A case-insensitive ordinal prefix test: with DataPath C:\Data, both c:\data\a.mp3 and
    ''' C:\DataOld\a.mp3 give True. A Nothing path throws NullReferenceException, and a Nothing
    ''' DataPath makes StartsWith throw ArgumentNullException.
    ''' </summary>
    Public Function IsInDocFolder(ByVal path As String) As Boolean
        Return path.StartsWith(Connection.DataPath, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Structure WindowPlacementData
        Public X As Integer
        Public Y As Integer
        Public Width As UInteger
        Public Height As UInteger
        Public IsMaximized As Boolean
        Public Flags As UInteger
        Public Title As String
        Public FileName As String
    End Structure

    Public Structure ConnectionInfo
        Public Server As String
        Public Username As String
        Public Secret As String
        Public Endpoint As String
        Public ProductName As String
        Public FullTitle As String
        Public AppPath As String
        Public DataPath As String
    End Structure
End Module
