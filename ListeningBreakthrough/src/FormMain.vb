' Main dictation form's declarations half: WithEvents fields for its menus, playback toolbar,
' repeat and bookmark controls, media player and timers, plus plain fields for time text, bookmark
' notes, repeat and drag state. It also holds RSA and SHA-1 objects and native process and module
' enumeration imports. The constructor builds every control through InitializeComponent, and
' Dispose tears down the component container before the base form. Because the fields are
' WithEvents, any handler with a Handles clause on them attaches when the designer assigns the
' control and moves to a new instance if the field is reassigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each control field stays Nothing until InitializeComponent runs, so touching one before the
    ''' constructor finishes raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents panelDictation As System.Windows.Forms.Panel
    Friend WithEvents timerRepeat As System.Windows.Forms.Timer
    Friend WithEvents menuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileOpenDictationMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpOnline As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpForum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpAppSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents bookmarkContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuBookmarkClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBookmarkImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBookmarkExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBookmarkAddNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBookmarkRepeat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labelProgressTop As System.Windows.Forms.Label
    Friend WithEvents labelProgressBack As System.Windows.Forms.Label
    Friend WithEvents timerProgressTop As System.Windows.Forms.Timer
    Friend WithEvents textBoxDictation As System.Windows.Forms.TextBox
    Friend WithEvents separatorAfterTextBox As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonStartPosition As System.Windows.Forms.Button
    Friend WithEvents buttonStartToLeft As System.Windows.Forms.Button
    Friend WithEvents labelStartPosition As System.Windows.Forms.Label
    Friend WithEvents buttonStartToRight As System.Windows.Forms.Button
    Friend WithEvents buttonEndPosition As System.Windows.Forms.Button
    Friend WithEvents panelRepeat As System.Windows.Forms.Panel
    Friend WithEvents buttonEndToLeft As System.Windows.Forms.Button
    Friend WithEvents labelEndPosition As System.Windows.Forms.Label
    Friend WithEvents buttonEndToRight As System.Windows.Forms.Button
    Friend WithEvents buttonRepeat As System.Windows.Forms.Button
    Friend WithEvents comboBoxRepeatTimes As System.Windows.Forms.ComboBox
    Friend WithEvents labelShowRepeatTimes As System.Windows.Forms.Label
    Friend WithEvents labelDictationMaterial As System.Windows.Forms.Label
    Friend WithEvents groupBoxBookmark As System.Windows.Forms.GroupBox
    Friend WithEvents buttonImportBookmark As System.Windows.Forms.Button
    Friend WithEvents buttonExportBookmark As System.Windows.Forms.Button
    Friend WithEvents buttonAddBookmark As System.Windows.Forms.Button
    Friend WithEvents buttonClearAll As System.Windows.Forms.Button
    Friend WithEvents listBoxBookmarks As System.Windows.Forms.ListBox
    Friend WithEvents panelPlay As System.Windows.Forms.Panel
    Friend WithEvents labelSpeed As System.Windows.Forms.Label
    Friend WithEvents numericUpDownPlayingSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents toolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonPlay As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonOpenDictation As System.Windows.Forms.Button
    Friend WithEvents buttonSaveDictation As System.Windows.Forms.Button
    Friend WithEvents numericUpDownVolume As System.Windows.Forms.NumericUpDown
    Friend WithEvents labelVolume As System.Windows.Forms.Label
    Friend WithEvents labelTextBoxDictationVisible As System.Windows.Forms.Label
    Friend WithEvents menuFileImportBookmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileExportBookmarkAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileOpenDictation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileSaveDictationAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileLanguageEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileLanguageSimplifiedChinese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileLanguageSpanish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileLanguageTraditionalChinese As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separatorFileLanguage As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separatorFileExit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents separatorFileTop As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuBookmarkUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuBookmarkDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFileDownloadDictationMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents linkLabelDownloadDictationMaterial As System.Windows.Forms.LinkLabel
    Friend WithEvents menuCompanyName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents labelExpiredDate As System.Windows.Forms.Label
    Friend WithEvents separatorHelpTop As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuHelpBuyNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpActivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpDeactivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents separatorHelpBottom As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuHelpCheckUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHelpFreeActivate As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' An ActiveX wrapper around the Windows Media Player COM control, so it needs the WMPLib
    ''' interop assemblies and a registered player on the machine.
    ''' </summary>
    Friend WithEvents axWindowsMediaPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents webBrowserAdsCheck As System.Windows.Forms.WebBrowser
    Friend WithEvents webBrowserAdsPlay As System.Windows.Forms.WebBrowser
    Friend WithEvents timerAdsCheck As System.Windows.Forms.Timer
    Friend WithEvents buttonNextClip As System.Windows.Forms.Button
    Friend WithEvents timerAfterLoad As System.Windows.Forms.Timer
    Friend WithEvents labelPlayingTime As System.Windows.Forms.Label

#Region " Public -variables- "

    ''' <summary>
    ''' The provider holds the RSA key, and the PKCS#1 deformatter checks a signature against a
    ''' precomputed hash. The deformatter needs its key and hash algorithm set before
    ''' VerifySignature is called.
    ''' </summary>
    Dim _rsaProvider As System.Security.Cryptography.RSACryptoServiceProvider
    Dim _rsaSignatureDeformatter As System.Security.Cryptography.RSAPKCS1SignatureDeformatter
    ''' <summary>
    ''' SHA-1 produces the 20-byte digest that a PKCS#1 signature check compares against, so the
    ''' deformatter's hash algorithm must also be SHA1.
    ''' </summary>
    Dim _sha1Hasher As System.Security.Cryptography.SHA1Managed
    ''' <summary>
    ''' Time split into hours, minutes and seconds, each kept beside its text form. Seconds is a
    ''' Decimal so a fractional value such as 12.5 stays exact instead of picking up binary
    ''' rounding.
    ''' </summary>
    Dim _swapSeconds As Double
    Dim _hours As Long
    Dim _hoursText As String
    Dim _minutes As Long
    Dim _minutesText As String
    Dim _seconds As Decimal
    Dim _secondsText As String
    ''' <summary>
    ''' The upper bound is 2, so this holds three parts, indexed 0 to 2.
    ''' </summary>
    Dim _secondsParts() As String = New String(2) {}
    ''' <summary>
    ''' The upper bound is 1000, so the array holds 1001 slots indexed 0 to 1000, and every slot
    ''' starts as Nothing until a note is stored.
    ''' </summary>
    Dim _bookmarkNotes() As String = New String(1000) {}
    Dim _currentTrackIndex As Integer
    Dim _isLayoutPending As Boolean
    Dim _defaultFileName As String
    Dim _rowText As String
    Dim _isBookmarkPlaying As Boolean
    Dim _repeatCount As Long
    ''' <summary>
    ''' Setting False explicitly matches the Boolean default; the flag starts cleared either way.
    ''' </summary>
    Dim _isStartMarked As Boolean = False
    ''' <summary>
    ''' Structure fields, so they begin at (0, 0) rather than Nothing and can't be told apart from a
    ''' real origin point unless a flag such as the one beside them is checked.
    ''' </summary>
    Dim _startPoint As System.Drawing.Point
    Dim _isDragging As Boolean = False
    Dim _dragStart As System.Drawing.Point
    Dim _isRepeating As Boolean
    Dim _stopRequest As String
    Dim _languageFilePath As String
    Dim _isLoadFinished As Boolean
    Dim _isDictationVisible As Boolean
    Dim _lastDefaultText As String
#End Region


#Region " API "

    ''' <summary>
    ''' Declare statements without Ansi or Unicode marshal strings as ANSI, which fits the "A" entry
    ''' points here. Handles and process IDs come back as Integer, and a zero result marks failure.
    ''' </summary>
    Private Declare Function CreateToolhelp32Snapshot Lib "kernel32" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
    ''' <summary>
    ''' The ProcessEntry size field must hold the structure's byte size before Process32First is
    ''' called, or the call fails. Process32Next then walks the same snapshot one entry per call
    ''' until it returns zero.
    ''' </summary>
    Private Declare Function Process32First Lib "kernel32" (ByVal p0 As Integer, ByRef p1 As ProcessEntry) As Integer
    Private Declare Function Process32Next Lib "kernel32" (ByVal p0 As Integer, ByRef p1 As ProcessEntry) As Integer
    ''' <summary>
    ''' Releases a snapshot or process handle; each handle from CreateToolhelp32Snapshot or
    ''' OpenProcess needs one matching call or it leaks.
    ''' </summary>
    Private Declare Function CloseHandle Lib "kernel32" (ByVal p0 As Integer) As Integer
    ''' <summary>
    ''' The Alias binds this name to the same GetModuleFileNameExA export as the declaration below,
    ''' so both names call one function. The String argument must be preallocated to the length
    ''' given in the last argument, because the path is written into that buffer.
    ''' </summary>
    Private Declare Function GetModuleFileNameExA2 Lib "psapi" Alias "GetModuleFileNameExA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String, ByVal p3 As Integer) As Integer
    ''' <summary>
    ''' The arguments are the access rights, an inherit flag and the process ID; the result is zero
    ''' when the process can't be opened with those rights.
    ''' </summary>
    Private Declare Function OpenProcess Lib "kernel32.dll" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer) As Integer
    ''' <summary>
    ''' With the module array passed as one ByRef Integer, the buffer holds a single handle, which
    ''' receives the process's main module. The last argument reports how many bytes a full list
    ''' would need.
    ''' </summary>
    Private Declare Function EnumProcessModules Lib "psapi.dll" (ByVal p0 As Integer, ByRef p1 As Integer, ByVal p2 As Integer, ByRef p3 As Integer) As Integer
    Private Declare Function GetModuleFileNameExA Lib "psapi.dll" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String, ByVal p3 As Integer) As Integer

#End Region

    ''' <summary>
    ''' Calls InitializeComponent, which creates, configures and lays out every control and assigns
    ''' the WithEvents fields, hooking their handlers. No control exists before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form dispose its window and child controls even if disposing
        ' the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched. The container is Nothing when the designer created no components
            ' that need one.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base Form disposes its child controls and releases the window handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
