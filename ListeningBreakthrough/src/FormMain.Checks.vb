Option Strict Off
Option Explicit On
Imports WMPLib
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


    Private Structure ProcessEntry
        Public Size As Integer
        Public UsageCount As Integer
        Public ProcessId As Integer
        Public DefaultHeapId As Integer
        Public ModuleId As Integer
        Public ThreadCount As Integer
        Public ParentProcessId As Integer
        Public PriorityClassBase As Integer
        Public Flags As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1024), VBFixedString(1024)> Public ExeFile() As Char
    End Structure

    Private Function ValidateInstallation() As String
        On Error GoTo L0
        If Not File.Exists(Application.StartupPath & StringDecoder.GetString(313387611)) Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313387591))
            ExitTheApp()
        End If
        If Not File.Exists(Application.StartupPath & StringDecoder.GetString(313386378)) Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386423))
            ExitTheApp()
        End If
        If Not File.Exists(Application.StartupPath & StringDecoder.GetString(313386491)) Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386469))
            ExitTheApp()
        End If
        If Not File.Exists(Application.StartupPath & StringDecoder.GetString(313386278)) Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386306))
            ExitTheApp()
        End If
        If Not File.Exists(Application.StartupPath & StringDecoder.GetString(313386125)) Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386153))
            ExitTheApp()
        End If
        If Not File.Exists(Application.StartupPath & StringDecoder.GetString(313386228)) Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386002))
            ExitTheApp()
        End If
        If Not File.Exists(Application.StartupPath & StringDecoder.GetString(313386079)) Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386060))
            ExitTheApp()
        End If
        Dim fileHashes As String
        Dim hashBytes As Byte()
        Dim signatureText As String
        Dim signature As Byte()
        Dim licenseText As String = File.ReadAllText(Application.StartupPath & StringDecoder.GetString(313386378), Encoding.ASCII)
        If licenseText.Length <> 396 Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386896))
            ExitTheApp()
        End If
        fileHashes = licenseText.Substring(0, 224)
        If fileHashes <> GetFilesMD5() Then
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386963))
            ExitTheApp()
        End If
        signatureText = licenseText.Substring(224, 172)
        signatureText = signatureText.Replace(StringDecoder.GetString(313378811), StringDecoder.GetString(313378755))
        signatureText = signatureText.Replace(StringDecoder.GetString(313378795), StringDecoder.GetString(313378803))
        signatureText = signatureText.Replace(StringDecoder.GetString(313379635), StringDecoder.GetString(313378787))
        signatureText = signatureText.Replace(StringDecoder.GetString(313378587), StringDecoder.GetString(313380643))
        signature = Convert.FromBase64String(signatureText)
        _rsaProvider = New RSACryptoServiceProvider()
        _rsaProvider.KeySize = 384
        _rsaProvider.FromXmlString(ConfigStrings.[Namespace])
        _rsaSignatureDeformatter = New RSAPKCS1SignatureDeformatter(_rsaProvider)
        _rsaSignatureDeformatter.SetHashAlgorithm(StringDecoder.GetString(313378774))
        _sha1Hasher = New SHA1Managed()
        hashBytes = _sha1Hasher.ComputeHash(Encoding.ASCII.GetBytes(fileHashes))
        If _rsaSignatureDeformatter.VerifySignature(hashBytes, signature) Then
            ValidateInstallation = StringDecoder.GetString(313381321)
        Else
            Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386981))
            ExitTheApp()
        End If
        _rsaProvider = Nothing
        _rsaSignatureDeformatter = Nothing
        _sha1Hasher = Nothing
        Exit Function
L0:
        Process.Start(GlobalState.VideoPath & StringDecoder.GetString(313386798))
        ExitTheApp()
    End Function

    Public Function GetFilesMD5() As String
        Dim path1 As String
        Dim stream1 As Stream
        Dim path5 As String
        Dim stream5 As Stream
        Dim path4 As String
        Dim stream4 As Stream
        Dim path2 As String
        Dim stream2 As Stream
        Dim path3 As String
        Dim stream3 As Stream
        Dim exePath As String
        Dim exeStream As Stream
        Dim path6 As String
        Dim stream6 As Stream
        Dim md5Provider As New MD5CryptoServiceProvider()
        exePath = Process.GetCurrentProcess().MainModule.FileName
        exeStream = File.OpenRead(exePath)
        Dim allHashes, file1Hash As String
        Dim bytes1, bytes5 As Byte()
        Dim file5Hash As String
        Dim bytes4 As Byte()
        Dim file4Hash As String
        Dim bytes2 As Byte()
        Dim file2Hash As String
        Dim bytes3 As Byte()
        Dim file3Hash As String
        Dim exeBytes As Byte() = md5Provider.ComputeHash(exeStream)
        Dim exeHash As String = BitConverter.ToString(exeBytes)
        exeStream.Close()
        exeHash = exeHash.Replace(StringDecoder.GetString(313379635), String.Empty)
        path1 = Application.StartupPath & StringDecoder.GetString(313387611)
        stream1 = File.OpenRead(path1)
        bytes1 = md5Provider.ComputeHash(stream1)
        file1Hash = BitConverter.ToString(bytes1)
        stream1.Close()
        file1Hash = file1Hash.Replace(StringDecoder.GetString(313379635), String.Empty)
        path2 = Application.StartupPath & StringDecoder.GetString(313386491)
        stream2 = File.OpenRead(path2)
        bytes2 = md5Provider.ComputeHash(stream2)
        file2Hash = BitConverter.ToString(bytes2)
        stream2.Close()
        file2Hash = file2Hash.Replace(StringDecoder.GetString(313379635), String.Empty)
        path3 = Application.StartupPath & StringDecoder.GetString(313386278)
        stream3 = File.OpenRead(path3)
        bytes3 = md5Provider.ComputeHash(stream3)
        file3Hash = BitConverter.ToString(bytes3)
        stream3.Close()
        file3Hash = file3Hash.Replace(StringDecoder.GetString(313379635), String.Empty)
        path4 = Application.StartupPath & StringDecoder.GetString(313386125)
        stream4 = File.OpenRead(path4)
        bytes4 = md5Provider.ComputeHash(stream4)
        file4Hash = BitConverter.ToString(bytes4)
        stream4.Close()
        file4Hash = file4Hash.Replace(StringDecoder.GetString(313379635), String.Empty)
        path5 = Application.StartupPath & StringDecoder.GetString(313386228)
        stream5 = File.OpenRead(path5)
        bytes5 = md5Provider.ComputeHash(stream5)
        file5Hash = BitConverter.ToString(bytes5)
        stream5.Close()
        file5Hash = file5Hash.Replace(StringDecoder.GetString(313379635), String.Empty)
        path6 = Application.StartupPath & StringDecoder.GetString(313386079)
        stream6 = File.OpenRead(path6)
        Dim file6Hash As String
        Dim bytes6 As Byte() = md5Provider.ComputeHash(stream6)
        file6Hash = BitConverter.ToString(bytes6)
        stream6.Close()
        file6Hash = file6Hash.Replace(StringDecoder.GetString(313379635), String.Empty)
        allHashes = exeHash & file1Hash & file2Hash & file3Hash & file4Hash & file5Hash & file6Hash
        Return allHashes
    End Function

    Private Function FormatTimestamp(ByVal value As DateTime) As String
        Dim dayText, hourText, minuteText, monthText, secondText As String
        Dim result As String = String.Empty
        Dim yearText As String = CStr(CDbl(StringDecoder.GetString(313378158)) + value.Year)
        monthText = StringDecoder.GetString(313377947) & CStr(value.Month)
        dayText = StringDecoder.GetString(313377947) & CStr(value.Day)
        hourText = StringDecoder.GetString(313377947) & CStr(value.Hour)
        minuteText = StringDecoder.GetString(313377947) & CStr(value.Minute)
        secondText = StringDecoder.GetString(313377947) & CStr(value.Second)
        yearText = yearText.Substring(yearText.Length - 4, 4)
        monthText = monthText.Substring(monthText.Length - 2, 2)
        dayText = dayText.Substring(dayText.Length - 2, 2)
        hourText = hourText.Substring(hourText.Length - 2, 2)
        minuteText = minuteText.Substring(minuteText.Length - 2, 2)
        secondText = secondText.Substring(secondText.Length - 2, 2)
        result = yearText & monthText & dayText & hourText & minuteText & secondText
        Return result
    End Function

    Private Function GetProcessVerdict() As String
        On Error GoTo L0
        GlobalState.LicenseOwner = LCase(Environment.GetEnvironmentVariable(StringDecoder.GetString(313386876)) & StringDecoder.GetString(313386851))
        GlobalState.Language = LCase(Environment.GetFolderPath(Environment.SpecialFolder.System) & StringDecoder.GetString(313386647))
        Dim parentPath As String
        Dim parentId As Integer = FindOwnProcessId()
        If parentId <= 0 Then
            Return ConfigStrings.ArchiveUrl
        End If
        parentPath = LCase(GetProcessPath(parentId))
        If Not (parentPath = GlobalState.LicenseOwner) And Not (parentPath = GlobalState.Language) Then
            Return ConfigStrings.ArchiveUrl
        End If
        Return ConfigStrings.CommentsUrl
L0:
        Return ConfigStrings.ArchiveUrl
    End Function

    Private Function FindOwnProcessId() As Integer
        Dim moduleHandle As Integer
        Dim nulPosition As Short
        Dim snapshot As Integer = CreateToolhelp32Snapshot(2, 0)
        Dim closeResult As Integer
        Dim processName As String
        Dim entry As ProcessEntry
        Dim parentId As Integer
        If snapshot <> 0 Then
            entry.Size = 1060
            If Process32First(snapshot, entry) <> 0 Then
                Do
                    nulPosition = CShort(InStr(1, New String(entry.ExeFile), StringDecoder.GetString(313387216), CompareMethod.Binary))
                    processName = LCase(Strings.Left(New String(entry.ExeFile), nulPosition - 1))
                    If processName = LCase(My.Application.Info.AssemblyName & StringDecoder.GetString(313386624)) Then
                        parentId = entry.ParentProcessId
                    End If
                Loop While Process32Next(snapshot, entry) >= 1
            End If
            CloseHandle(moduleHandle)
            closeResult = CloseHandle(snapshot)
        End If
        Return parentId
    End Function

    Private Function GetProcessPath(ByRef processId As Integer) As String
        Dim bytesNeeded As Integer
        On Error GoTo L0
        Dim processHandle, bufferSize As Integer
        Dim result As Integer
        Dim modules(1024) As Integer
        GetProcessPath = String.Empty
        processHandle = OpenProcess(1040, 0, processId)
        If processHandle <> 0 Then
            result = EnumProcessModules(processHandle, modules(0), 1024, bytesNeeded)
            If result <> 0 Then
                Dim fileName As String = Space(1024)
                bufferSize = 1024
                result = GetModuleFileNameExA(processHandle, modules(0), fileName, bufferSize)
                GetProcessPath = Strings.Left(fileName, result)
            End If
        End If
        result = CloseHandle(processHandle)
        If GetProcessPath = String.Empty Then
            GetProcessPath = StringDecoder.GetString(313386685)
        End If
        GetProcessPath = LCase(GetProcessPath)
        Exit Function
L0:
        Return StringDecoder.GetString(313386685)
    End Function

    Public Function GetGMT_Date_Str() As String
        Dim dayText, result As String
        Dim gmtNow As DateTime = My.Computer.Clock.GmtTime
        Dim monthText As String
        Dim yearText As String = StringDecoder.GetString(313378158) & CStr(gmtNow.Year)
        yearText = yearText.Substring(yearText.Length - 4, 4)
        monthText = StringDecoder.GetString(313377947) & CStr(gmtNow.Month)
        monthText = monthText.Substring(monthText.Length - 2, 2)
        dayText = StringDecoder.GetString(313377947) & CStr(gmtNow.Day)
        dayText = dayText.Substring(dayText.Length - 2, 2)
        result = yearText & StringDecoder.GetString(313379635) & monthText & StringDecoder.GetString(313379635) & dayText
        Return result
    End Function

    Private Sub OnPlayStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If axWindowsMediaPlayer.playState = WMPPlayState.wmppsStopped Then
            If buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11) And Not (_stopRequest = StringDecoder.GetString(313382550)) Then
                axWindowsMediaPlayer.Ctlcontrols.currentPosition = GlobalState.StartPosition
                axWindowsMediaPlayer.settings.rate = CDbl(1 + numericUpDownPlayingSpeed.Value / 10)
                axWindowsMediaPlayer.Ctlcontrols.play()
                _repeatCount += 1
                labelShowRepeatTimes.Text = _repeatCount.ToString()
                Return
            End If
            _stopRequest = String.Empty
            buttonPlay.Tag = 1
            timerProgressTop.Enabled = False
            labelProgressTop.Left = labelProgressBack.Left
            labelPlayingTime.Text = String.Empty
            buttonStop.Image = ImageResources.LoadBitmap12()
            buttonPlay.Image = ImageResources.LoadBitmap14()
            timerRepeat.Enabled = False
            buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
            buttonRepeat.BackColor = Color.Transparent
            buttonRepeat.ForeColor = Color.Black
            If listBoxBookmarks.Items.Count > 0 Then
                Dim index As Integer
                For index = 0 To listBoxBookmarks.Items.Count - 1
                    listBoxBookmarks.Items(index) = Space(3) & listBoxBookmarks.Items(index).ToString().Substring(3)
                Next
            End If
        End If
        If axWindowsMediaPlayer.playState = WMPPlayState.wmppsPlaying Then
            buttonPlay.Tag = 2
            timerProgressTop.Enabled = True
            buttonStop.Image = ImageResources.LoadBitmap11()
            buttonPlay.Image = ImageResources.LoadBitmap15()
        End If
        If axWindowsMediaPlayer.playState = WMPPlayState.wmppsPaused Then
            timerProgressTop.Enabled = False
            buttonStop.Image = ImageResources.LoadBitmap12()
        End If
    End Sub

    Private Sub PositionBrowserFromDocument(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs)
        On Error GoTo L0
        Dim marker As String
        Dim boxHeight As Integer
        Dim heightText, leftText As String
        Dim documentText As String = Trim(webBrowserAdsCheck.DocumentText)
        marker = documentText.Substring(0, 8)
        If marker = StringDecoder.GetString(313386664) Then
            leftText = documentText.Substring(9, 4)
            Dim dashPosition As Integer = InStr(leftText, StringDecoder.GetString(313379635), CompareMethod.Binary)
            If dashPosition > 0 Then
                leftText = leftText.Substring(dashPosition - 1)
            End If
            GlobalState.DefaultLimit = CInt(leftText)
            Dim boxTop As Integer
            Dim topText As String = documentText.Substring(14, 4)
            dashPosition = InStr(topText, StringDecoder.GetString(313379635), CompareMethod.Binary)
            If dashPosition > 0 Then
                topText = topText.Substring(dashPosition - 1)
            End If
            boxTop = CInt(topText)
            Dim boxWidth As Integer
            Dim widthText As String = documentText.Substring(19, 4)
            dashPosition = InStr(widthText, StringDecoder.GetString(313379635), CompareMethod.Binary)
            If dashPosition > 0 Then
                widthText = widthText.Substring(dashPosition - 1)
            End If
            boxWidth = CInt(widthText)
            heightText = documentText.Substring(24, 4)
            dashPosition = InStr(heightText, StringDecoder.GetString(313379635), CompareMethod.Binary)
            If dashPosition > 0 Then
                heightText = heightText.Substring(dashPosition - 1)
            End If
            boxHeight = CInt(heightText)
            webBrowserAdsPlay.Left = GlobalState.DefaultLimit
            webBrowserAdsPlay.Top = boxTop
            webBrowserAdsPlay.Width = boxWidth
            webBrowserAdsPlay.Height = boxHeight
            webBrowserAdsPlay.Navigate(GlobalState.AdsPlayUrl)
            webBrowserAdsPlay.Visible = True
            Exit Sub
        End If
        webBrowserAdsPlay.Visible = False
        Exit Sub
L0:
        webBrowserAdsPlay.Visible = False
    End Sub

    Private Sub OnNavigateTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        timerAdsCheck.Enabled = False
        webBrowserAdsCheck.Navigate(GlobalState.AdsCheckUrl)
    End Sub

    Private Sub OnNextClipClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11) Then
            OnPlayToggleClick(buttonRepeat, New System.EventArgs)
        End If
        If GlobalState.EndPosition + 0.1 >= axWindowsMediaPlayer.currentMedia.duration Then
            GlobalState.EndPosition = axWindowsMediaPlayer.currentMedia.duration - 1
        End If
        Dim nextPosition As Double = GlobalState.EndPosition + (GlobalState.EndPosition - GlobalState.StartPosition)
        labelStartPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
        labelEndPosition.Text = FormatTime(CDec(nextPosition))
        GlobalState.StartPosition = GlobalState.EndPosition
        GlobalState.EndPosition = nextPosition
        OnPlayToggleClick(buttonRepeat, New System.EventArgs)
    End Sub

    Private Sub OnDelayTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        timerAfterLoad.Enabled = False
        OnTogglePanelClick(labelTextBoxDictationVisible, New System.EventArgs)
    End Sub

End Class
