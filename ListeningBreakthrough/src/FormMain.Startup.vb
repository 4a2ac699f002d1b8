Option Explicit On
Option Infer Off

Imports System.IO

Imports System.Timers
Imports System.Text
Imports System.Threading
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

Imports JalsaNixCx64
Imports JalsaNixCS
Imports JalsaNixCWin32
Imports MelveTix

Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography

Imports WMPLib
Imports AxWMPLib

Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Every close request is cancelled and sent to ExitTheApp, so the form closes only through
    ''' that method. If ExitTheApp closed the form the normal way, this handler would cancel
    ''' that close again.
    ''' </summary>
    Private Sub CancelCloseAndExit(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        ExitTheApp()
    End Sub

    ''' <summary>
    ''' Returns the letter of the first ready drive whose type matches the decoded name and
    ''' which is not the InstallFolder drive. Returns an empty string if no drive matches or if
    ''' any error occurs, such as an empty InstallFolder.
    ''' </summary>
    Public Function GetFirstNoneSysDriver() As String
        On Error GoTo GetFNSD_Err
        Dim DriverStr As String = String.Empty
        Dim DriverStr1 As String = String.Empty
        Dim dr As System.IO.DriveInfo
        For Each dr In System.IO.DriveInfo.GetDrives
            DriverStr = dr.Name
            If dr.IsReady _
                   AndAlso LCase(dr.DriveType.ToString()) = StringDecoder.GetString(313379627) _
                   And UCase(DriverStr.Substring(0, 1)) <> UCase(GlobalState.InstallFolder.Substring(0, 1)) Then
                DriverStr1 = DriverStr.Substring(0, 1)
                Exit For
            End If
        Next
        Return DriverStr1
GetFNSD_Err:
        Return String.Empty
    End Function

    Private Sub InitializeForm(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim DWin32 As New CSNOFunction()

        GlobalState.MinHeight = DWin32.GetMaxAddressLength()
        DWin32.GetOSVersion(My.Computer.Info.OSFullName.ToString(), GlobalState.Delimiter, GlobalState.MinWidth)
        GlobalState.Terminator = DWin32.GetEditionIDStr(GlobalState.MinWidth)

        SetEditionSuffix()

        ' InstallFolder must hold the upper-case system drive letter before
        ' GetFirstNoneSysDriver runs, because that function skips the drive with this letter.
        GlobalState.InstallFolder = UCase(Environ("windir").Substring(0, 1))
        GlobalState.InstallFolder = UCase(GlobalState.InstallFolder)
        GlobalState.UpdateUrl = GetFirstNoneSysDriver()
        GlobalState.DownloadUrl = GlobalState.UpdateUrl + StringDecoder.GetString(313382502)

        ' Reduces the startup path to its upper-case drive letter, so a root of "d:\" gives
        ' "D".
        GlobalState.TempFolder = Directory.GetDirectoryRoot(Application.StartupPath)
        GlobalState.TempFolder = GlobalState.TempFolder.Substring(0, 1)
        GlobalState.TempFolder = UCase(GlobalState.TempFolder)

        ' If the program runs from a drive other than the system drive, files are kept beside
        ' the executable. Otherwise the path is built on the system drive from LogPath, so
        ' SetEditionSuffix must run before this line.
        If GlobalState.InstallFolder <> GlobalState.TempFolder Then
            GlobalState.LicenseKey = Application.StartupPath + StringDecoder.GetString(313381256)
        Else
            GlobalState.LicenseKey = GlobalState.InstallFolder + StringDecoder.GetString(313378867) + GlobalState.LogPath + StringDecoder.GetString(313381305)
        End If

        ' ConfigFile holds the type of the startup drive. It decides below which license file
        ' is checked and which prefix UserName gets.
        GlobalState.ConfigFile = DWin32.GetDiskType(GlobalState.TempFolder)

        My.Forms.FormActivate.SetActivatedDatFilePaths()

        _isLoadFinished = False
        _isDictationVisible = True
        _defaultFileName = String.Empty
        labelExpiredDate.Text = String.Empty
        GlobalState.BookmarkFile = String.Empty
        GlobalState.DictationFile = String.Empty
        _currentTrackIndex = -1
        _isLayoutPending = True
        GlobalState.StartPosition = 0
        axWindowsMediaPlayer.settings.volume = 100
        axWindowsMediaPlayer.uiMode = StringDecoder.GetString(313381340)
        axWindowsMediaPlayer.windowlessVideo = True

        If VerifyLicense() <> StringDecoder.GetString(313381321) Then
            Process.Start(GlobalState.VideoPath + StringDecoder.GetString(313381363))
            ExitTheApp()
        End If

        InitializeResourcePaths()
        InitializePaths()

        ' The number is built from character 35 and then character 2 of ConfigStrings.Host.
        ' Host must be at least 36 characters long, or Substring throws.
        If GlobalState.MinHeight = CDbl(ConfigStrings.Host.Substring(35, 1) + ConfigStrings.Host.Substring(2, 1)) Then
            If GlobalState.AppName = StringDecoder.GetString(313381180) Then
                If GetProcessVerdict() <> ConfigStrings.CommentsUrl Then
                    ExitTheApp()
                End If
            End If
        End If


        If ValidateInstallation() <> StringDecoder.GetString(313381321) Then
            Process.Start(GlobalState.VideoPath + StringDecoder.GetString(313381211))
            ExitTheApp()
        End If

        GlobalState.UserName = StringDecoder.GetString(313381222)
        GlobalState.UserName = DWin32.GetDeviceID(GlobalState.ConfigFile, GlobalState.TempFolder)
        ' UserName becomes the MD5 of the device ID, so it does not depend on how long the ID
        ' is.
        GlobalState.UserName = ComputeMd5Hash(GlobalState.UserName)
        If LCase(GlobalState.ConfigFile) = StringDecoder.GetString(313379627) _
            Or LCase(GlobalState.ConfigFile) = StringDecoder.GetString(313379623) Then
            GlobalState.UserName = StringDecoder.GetString(313381055) + GlobalState.UserName

            My.Forms.FormActivate.SetActivatedLicenseKeyPath()
            ' A missing license file and a failed check both leave this at 0, so either case
            ' falls through to the free license check.
            Dim activated As UShort = 0
            If File.Exists(GlobalState.ProxyHost) Then
                Dim licenseResult As String = My.Forms.FormActivate.GetLicense(GlobalState.ProxyHost)
                If licenseResult = StringDecoder.GetString(313379811) Then
                    GlobalState.ToolTipText = StringDecoder.GetString(313380688)
                    Text = GlobalState.Banner
                    activated = 1
                Else
                    activated = 0
                End If
            Else
                activated = 0
            End If
            If activated = 0 Then
                '读取D盘文件激活失败，应该是不存在
                My.Forms.FormActivate.SetActivatedFreePath()
                Dim freeResult As String = My.Forms.FormActivate.GetLicense(GlobalState.ProxyUser)
                If freeResult = StringDecoder.GetString(313379811) Then
                    GlobalState.ToolTipText = StringDecoder.GetString(313380688)
                    Text = GlobalState.Banner
                Else
                    GlobalState.ToolTipText = StringDecoder.GetString(313381047)
                    Text = GlobalState.Caption
                    '转入试用状态
                End If
            End If
        Else
            GlobalState.UserName = StringDecoder.GetString(313381081) + GlobalState.UserName

            My.Forms.FormActivate.SetActivatedUDiskPath()

            Dim uDiskResult As String = My.Forms.FormActivate.GetLicense(GlobalState.ProxyPassword)
            If uDiskResult = StringDecoder.GetString(313379811) Then
                GlobalState.ToolTipText = StringDecoder.GetString(313380688)
                Text = GlobalState.Banner
            Else
                GlobalState.ToolTipText = StringDecoder.GetString(313381047)
                Text = GlobalState.Caption
                '转入试用状态
            End If
        End If

        PopulateItemList()

        ' Minor 86 builds hide the language menu and use a fixed language. Other builds read
        ' the saved choice as UTF-16 text and fall back to a default when the file is missing.
        If VersionInfo.Minor = 86 Then
            menuFileLanguage.Visible = False
            separatorFileTop.Visible = False
            GlobalState.BackupFolder = StringDecoder.GetString(313380727)
        Else
            If Not File.Exists(GlobalState.LicenseKey + StringDecoder.GetString(313381073)) Then
                GlobalState.BackupFolder = StringDecoder.GetString(313384590)
            Else
                GlobalState.BackupFolder = File.ReadAllText(GlobalState.LicenseKey + StringDecoder.GetString(313381073), Encoding.Unicode)
            End If
            menuFileLanguage.Visible = True
            separatorFileTop.Visible = True
        End If

        LanguageUIReadFile(GlobalState.BackupFolder)

        _stopRequest = String.Empty
        If GlobalState.ToolTipText = StringDecoder.GetString(313380688) Then
            menuHelpFreeActivate.Enabled = False
            ' ServerAddress must be at least 18 characters long, or Substring throws.
            If GlobalState.ServerAddress.Substring(0, 18) = StringDecoder.GetString(313379780) Then
                menuHelpActivate.Enabled = True
                menuHelpDeactivate.Enabled = False
            Else
                menuHelpActivate.Enabled = False
                menuHelpDeactivate.Enabled = True
            End If
        Else
            menuHelpActivate.Enabled = True
            menuHelpFreeActivate.Enabled = True
            menuHelpDeactivate.Enabled = False
        End If

        ' Math.Abs makes this apply from 3 days before expiry to 3 days after it. In that
        ' window Activate is enabled even if the branch above disabled it.
        If Math.Abs(DateDiff(StringDecoder.GetString(313381061), Now(), My.Forms.FormActivate.ExpiredDate_Date)) <= 3 Then
            '激活码：还** 剩余的天数有效（3天)
            menuHelpActivate.Enabled = True
        End If

        ' The flag stays False while loading and is set only at the end. Both timers are
        ' started after all state is set, so their ticks never see a partly set up form.
        _isLoadFinished = True

        timerAfterLoad.Enabled = True
        timerAdsCheck.Enabled = True

    End Sub

    ''' <summary>
    ''' Only Minor values 1 and 86 set LogPath. Any other value leaves LogPath as it was.
    ''' </summary>
    Private Sub SetEditionSuffix()
        Select Case VersionInfo.Minor
            Case 1
                GlobalState.LogPath = StringDecoder.GetString(313381117)
            Case 86
                GlobalState.LogPath = StringDecoder.GetString(313381094)
        End Select
    End Sub

#Region "注册码功能"
    ''' <summary>
    ''' ASCII turns every non-ASCII character into "?", so device IDs that differ only in such
    ''' characters hash the same. Returns an empty string on error.
    ''' </summary>
    Private Function ComputeMd5Hash(ByVal EncryptString As String) As String
        On Error GoTo ComputeMd5Hash_Error
        Dim RetVal As String
        Dim by() As Byte = Encoding.ASCII.GetBytes(EncryptString)
        Dim hasher As MD5 = New MD5CryptoServiceProvider()
        Dim output() As Byte = hasher.ComputeHash(by)
        ' For 16 bytes this gives 47 characters, like "D4-1D-8C-...".
        RetVal = BitConverter.ToString(output)
        RetVal = RetVal.Replace(StringDecoder.GetString(313379635), String.Empty)
        Return RetVal
ComputeMd5Hash_Error:
        Return String.Empty
    End Function

#End Region
End Class
