Imports System.IO
Partial Public Class FormMain
    Inherits Form

    '获取该文件的完整路径和文件名
    Private Declare Function GetModuleFileNameExA2 Lib "psapi" Alias "GetModuleFileNameExA" (ByVal hProcess As Integer, ByVal hModule As Integer, ByVal ModuleName As String, ByVal nSize As Integer) As Integer

    Private Sub InitializeResourcePaths()
        ' Only Minor values 1 and 86 set these fields. For any other value they keep their
        ' previous contents, yet the paths below are still built from them.
        Select Case VersionInfo.Minor
            Case 1
                GlobalState.DataFolder = StringDecoder.GetString(313380879)
                GlobalState.Copyright = StringDecoder.GetString(313380925)
                GlobalState.Edition = StringDecoder.GetString(313380965)
                ' Banner must already be set, since Caption is built on top of it.
                GlobalState.Caption = GlobalState.Banner & StringDecoder.GetString(313381770)
                GlobalState.Tagline = StringDecoder.GetString(313380014)
                GlobalState.Footer = StringDecoder.GetString(313380014)
                GlobalState.Header = StringDecoder.GetString(313381820)
                GlobalState.Greeting = StringDecoder.GetString(313384835)
                GlobalState.Farewell = StringDecoder.GetString(313381795)
                GlobalState.Notice = StringDecoder.GetString(313381845)
                GlobalState.WarningText = StringDecoder.GetString(313381875)
                GlobalState.ErrorText = StringDecoder.GetString(313381657)
                GlobalState.StatusText = StringDecoder.GetString(313381646)
                GlobalState.ImagePath = StringDecoder.GetString(313381691)
            Case 86
                GlobalState.DataFolder = StringDecoder.GetString(313381669)
                GlobalState.Copyright = StringDecoder.GetString(313381706)
                GlobalState.Edition = StringDecoder.GetString(313381521)
                GlobalState.Caption = GlobalState.Banner & StringDecoder.GetString(313381506)
                GlobalState.Tagline = StringDecoder.GetString(313381553)
                GlobalState.Footer = StringDecoder.GetString(313381553)
                GlobalState.Header = StringDecoder.GetString(313381599)
                GlobalState.Greeting = StringDecoder.GetString(313381578)
                GlobalState.Farewell = StringDecoder.GetString(313381627)
                GlobalState.Notice = StringDecoder.GetString(313381620)
                GlobalState.WarningText = StringDecoder.GetString(313381401)
                GlobalState.ErrorText = StringDecoder.GetString(313381390)
                GlobalState.StatusText = StringDecoder.GetString(313381433)
                GlobalState.ImagePath = StringDecoder.GetString(313381430)
        End Select
        ' SoundPath is built first because every following path starts with it.
        GlobalState.SoundPath = GlobalState.ImagePath & StringDecoder.GetString(313381456)
        GlobalState.IconPath = GlobalState.SoundPath & StringDecoder.GetString(313381490) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388483) & GlobalState.StatusText
        GlobalState.VideoPath = GlobalState.SoundPath & StringDecoder.GetString(313388313) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313379543) & GlobalState.Terminator & StringDecoder.GetString(313388382) & CStr(GlobalState.MinHeight) & StringDecoder.GetString(313388401) & CStr(GlobalState.MinWidth)
        GlobalState.DocumentPath = GlobalState.SoundPath & StringDecoder.GetString(313381490) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.ExportPath = GlobalState.SoundPath & StringDecoder.GetString(313388169) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388382) & CStr(GlobalState.MinHeight) & StringDecoder.GetString(313388401) & CStr(GlobalState.MinWidth)
        GlobalState.ImportPath = GlobalState.SoundPath & StringDecoder.GetString(313388238) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388382) & CStr(GlobalState.MinHeight) & StringDecoder.GetString(313388401) & CStr(GlobalState.MinWidth)
        GlobalState.ReportPath = GlobalState.SoundPath & StringDecoder.GetString(313388033) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.CachePath = GlobalState.SoundPath & StringDecoder.GetString(313388152) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.ArchivePath = GlobalState.SoundPath & StringDecoder.GetString(313388981) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText

        GlobalState.ResourcePath = GlobalState.SoundPath & StringDecoder.GetString(313388811) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.ModulePath = GlobalState.SoundPath & StringDecoder.GetString(313388899) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.PluginPath = GlobalState.SoundPath & StringDecoder.GetString(313388797) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.HelpPath = GlobalState.SoundPath & StringDecoder.GetString(313388631) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.ReadmePath = GlobalState.SoundPath & StringDecoder.GetString(313387405) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388483) & GlobalState.StatusText
        GlobalState.AboutText = GlobalState.SoundPath & StringDecoder.GetString(313387470) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388483) & GlobalState.StatusText
    End Sub
    '下拉列表
    Private Sub PopulateItemList()
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387272))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387271))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387327))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387319))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387311))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387303))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387359))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387351))
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313387343))
        ' OnPlaybackTick reads this text with CInt, so every entry must be whole-number text. The
        ' last entry is also the default.
        SelectedTimeCombo.Items.Add(StringDecoder.GetString(313378010))
        SelectedTimeCombo.Text = StringDecoder.GetString(313378010)
    End Sub
    Public Sub ToPlay(ByRef tmpFileURL As String)
        On Error Resume Next
        If 1 = 1 Then
            ' The path is kept so OnPlayToggleClick can restart the file after playback stops.
            GlobalState.Separator = tmpFileURL
            GetMediaPlayer.Visible = True
            GetMediaPlayer.URL = tmpFileURL
            GetMediaPlayer.Ctlcontrols.play()
            ' The rate is set after play(). Speed value 5 gives 1.5 and -3 gives 0.7. With On
            ' Error Resume Next, a failing step is skipped and the rest still run.
            GetMediaPlayer.settings.rate = 1 + (SpeedUpDown.Value / 10)
        End If
    End Sub
    '播放器
    Private Sub OnStartMarkerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' currentPosition is read only while paused or playing.
        If GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Or GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            GlobalState.TimeoutSeconds = GetMediaPlayer.Ctlcontrols.currentPosition
            TextBox4.Text = FormatTime(CDec(GlobalState.TimeoutSeconds))
            '同步
            If IsNumeric(TextBox4.Text.Substring(0, 1)) And IsNumeric(TextBox5.Text.Substring(0, 1)) = True And Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 AndAlso _isActivated = True Then
                SearchIsOk.SelectedIndex = _currentTrackIndex   '同步
                ' Saving drops the first three characters of each entry with Substring(3), so the
                ' times must start after that prefix.
                SearchIsOk.Items(_currentTrackIndex) = Space(1) & StringDecoder.GetString(313387388) & Space(1) & TextBox4.Text & StringDecoder.GetString(313379635) & TextBox5.Text '内容
            End If
        End If
    End Sub
    Private Sub OnEndMarkerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Or GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            GlobalState.DelaySeconds = GetMediaPlayer.Ctlcontrols.currentPosition
            TextBox5.Text = FormatTime(CDec(GlobalState.DelaySeconds))
            '同步
            If IsNumeric(TextBox4.Text.Substring(0, 1)) And IsNumeric(TextBox5.Text.Substring(0, 1)) = True And Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 AndAlso _isActivated = True Then
                SearchIsOk.SelectedIndex = _currentTrackIndex   '同步
                SearchIsOk.Items(_currentTrackIndex) = Space(1) & StringDecoder.GetString(313387388) & Space(1) & TextBox4.Text & StringDecoder.GetString(313379635) & TextBox5.Text '内容
            End If
        End If
    End Sub
    '反复播放
    Private Sub OnPlaybackTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '再听
        If GetMediaPlayer.Ctlcontrols.currentPosition >= GlobalState.DelaySeconds Then
            '重复
            _elapsedSeconds = _elapsedSeconds + 1
            ' 0 means repeat without limit. With "3", passes 1 to 3 seek back, so the segment
            ' plays 4 times, and pass 4 hands off to OnPlayToggleClick, which switches the button
            ' back to its idle label.
            If CInt(SelectedTimeCombo.Text) > 0 And _elapsedSeconds > CInt(SelectedTimeCombo.Text) Then
                OnPlayToggleClick(Button1, New EventArgs)
            Else
                labTime.Text = _elapsedSeconds.ToString
                ' Seeking back puts the position below the end mark, so each pass is counted only
                ' once.
                GetMediaPlayer.Ctlcontrols.currentPosition = GlobalState.TimeoutSeconds
            End If
        End If

    End Sub
    Private Sub OnPlayToggleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '开始播放
        If GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsUndefined Then Exit Sub
        ' A box that does not start with a digit counts as unset: the start defaults to 0 and the
        ' end to the media duration.
        If IsNumeric(TextBox4.Text.Substring(0, 1)) = False Then
            GlobalState.TimeoutSeconds = 0
            TextBox4.Text = FormatTime(CDec(GlobalState.TimeoutSeconds))
        End If

        If IsNumeric(TextBox5.Text.Substring(0, 1)) = False Then
            GlobalState.DelaySeconds = (GetMediaPlayer.currentMedia.duration)
            TextBox5.Text = FormatTime(CDec(GlobalState.DelaySeconds))
        End If
        If GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Or GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Then
            ' Marks set in the wrong order are swapped, so 12.5 and 4.0 become start 4.0 and end
            ' 12.5. OnPlaybackTick relies on start < end.
            If GlobalState.TimeoutSeconds > GlobalState.DelaySeconds Then
                _positionSeconds = GlobalState.TimeoutSeconds
                GlobalState.TimeoutSeconds = GlobalState.DelaySeconds
                GlobalState.DelaySeconds = _positionSeconds
                TextBox4.Text = FormatTime(CDec(GlobalState.TimeoutSeconds))
                TextBox5.Text = FormatTime(CDec(GlobalState.DelaySeconds))
            End If
            ' The button text is the loop state: the Code52 label means idle and the Code11 label
            ' means looping.
            If Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52) Then
                Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11)
                GetMediaPlayer.Ctlcontrols.currentPosition = GlobalState.TimeoutSeconds
                ' The repeat count restarts from zero for each new loop.
                ResetElapsedSeconds()
                TrackBar1.Enabled = True
            Else
                Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
                TrackBar1.Enabled = False
            End If
        End If
        '-
        If GetMediaPlayer.playState = WMPLib.WMPPlayState.wmppsStopped And File.Exists(GlobalState.Separator) = True Then
            If GlobalState.TimeoutSeconds > GlobalState.DelaySeconds Then
                _positionSeconds = GlobalState.TimeoutSeconds
                GlobalState.TimeoutSeconds = GlobalState.DelaySeconds
                GlobalState.DelaySeconds = _positionSeconds
                TextBox4.Text = FormatTime(CDec(GlobalState.TimeoutSeconds))
                TextBox5.Text = FormatTime(CDec(GlobalState.DelaySeconds))
            End If
            If Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52) Then
                Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11)
                ToPlay(GlobalState.Separator)
                GetMediaPlayer.Ctlcontrols.currentPosition = GlobalState.TimeoutSeconds
                ResetElapsedSeconds()
                TrackBar1.Enabled = True
            Else
                Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
                TrackBar1.Enabled = False
            End If
        End If
        '-
        If Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52) Then
            Button1.BackColor = System.Drawing.Color.Transparent
            Button1.ForeColor = System.Drawing.Color.Black
            For kk3 As Integer = 0 To SearchIsOk.Items.Count - 1
                SearchIsOk.Items(kk3) = Space(3) & SearchIsOk.Items(kk3).ToString.Substring(3)
            Next kk3
        Else
            ' Cleared so the marker ticks stop rewriting list entries until it is set again.
            _isActivated = False
            Button1.BackColor = System.Drawing.Color.Blue
            Button1.ForeColor = System.Drawing.Color.Yellow
        End If
    End Sub
    '退出
    Private Sub OnExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Public Sub ExitTheApp()
        ' With no list file path yet, or a path whose file is gone, there is nothing to compare
        ' against, so only Save As is offered.
        If GlobalState.Prefix = String.Empty And SearchIsOk.Items.Count > 0 Then
            If MessageBox.Show(CodeTable.Labels(CodeTable.Code22), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                OnSavePlaylistAsClick(GetOpenMenuItem, New EventArgs)
            End If
        End If
        If Not File.Exists(GlobalState.Prefix) And Not GlobalState.Prefix = String.Empty And SearchIsOk.Items.Count > 0 Then
            If MessageBox.Show(CodeTable.Labels(CodeTable.Code22), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                OnSavePlaylistAsClick(GetOpenMenuItem, New EventArgs)
            End If
        End If
        '保存已处理文件，处理顺序已变，提示是否保存
        Dim vQ As Integer
        ' The saved list file holds one header line, then one entry per line without the
        ' three-character display prefix. A different line count or any differing line counts as a
        ' change and offers to overwrite the file.
        If File.Exists(GlobalState.Prefix) And SearchIsOk.Items.Count > 0 Then
            Dim s1 As String
            Dim s2 As String
            Dim saveN3 As Boolean = False
            Using sReader1 As New StreamReader(GlobalState.Prefix)
                Do
                    s2 = sReader1.ReadLine
                    vQ = vQ + 1
                Loop Until s2 Is Nothing
                sReader1.Close()
            End Using
            ' vQ ends one higher than the number of lines, because the loop also counts the final
            ' read that returns Nothing. Subtracting the header line as well gives the entry
            ' count. For example, a header plus 3 entries is 4 lines, the loop runs 5 times, and 5
            ' - 2 = 3 matches 3 list items.
            If vQ - 2 <> SearchIsOk.Items.Count Then
                If MessageBox.Show(CodeTable.Labels(CodeTable.Code8) & StringDecoder.GetString(313387380), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Using sWriter3 As New StreamWriter(GlobalState.Prefix)
                        vQ = 0
                        sWriter3.WriteLine(StringDecoder.GetString(313387372))
                        For vQ = 0 To SearchIsOk.Items.Count - 1
                            sWriter3.WriteLine(SearchIsOk.Items(vQ).ToString.Substring(3))
                        Next vQ
                        sWriter3.Close()
                    End Using
                End If
            Else
                '保存
                vQ = 0
                Dim sR4 As New StreamReader(GlobalState.Prefix)
                Try
                    ' Skips the header so that entry vQ is compared with file line vQ + 1,
                    ' stopping at the first mismatch.
                    s2 = sR4.ReadLine
                    For vQ = 0 To SearchIsOk.Items.Count - 1
                        s1 = SearchIsOk.Items(vQ)
                        s1 = s1.Substring(3)
                        s2 = sR4.ReadLine
                        If s1 <> s2 Then
                            saveN3 = True
                            Exit For
                        End If
                    Next vQ
                    sR4.Close()
                    If saveN3 = True Then
                        If MessageBox.Show(CodeTable.Labels(CodeTable.Code8), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            Dim sWrite5 As New StreamWriter(GlobalState.Prefix)
                            Try
                                vQ = 0
                                sWrite5.WriteLine(StringDecoder.GetString(313387372))
                                For vQ = 0 To SearchIsOk.Items.Count - 1
                                    sWrite5.WriteLine(SearchIsOk.Items(vQ).ToString.Substring(3))
                                Next vQ
                                sWrite5.Close()
                            Finally
                                If sWrite5 IsNot Nothing Then
                                    CType(sWrite5, IDisposable).Dispose()
                                End If
                            End Try
                        End If
                    End If
                Finally
                    If sR4 IsNot Nothing Then
                        CType(sR4, IDisposable).Dispose()
                    End If
                End Try
            End If
        End If
        End
    End Sub
    '打开文件
    Private Sub OnOpenFileClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any error in opening ends the handler without a message.
        On Error GoTo cwcw2
        Dim OpenFileDialog7 As New OpenFileDialog       ' 新建对象
        Dim charIndex As Short
        Dim folderForFile As String                      '文件夹
        ' The last used folder is read from a UTF-16 text file. If it is missing or stale, the
        ' startup subfolder is used, then a fixed path.
        If Not File.Exists(GlobalState.LicenseKey & StringDecoder.GetString(313387143)) Then
            folderForFile = Application.StartupPath & StringDecoder.GetString(313387178)
        Else
            folderForFile = File.ReadAllText(GlobalState.LicenseKey & StringDecoder.GetString(313387143), System.Text.Encoding.Unicode)
            If Not IO.Directory.Exists(folderForFile) Then
                folderForFile = Application.StartupPath & StringDecoder.GetString(313387178)
            End If
        End If
        If Not Directory.Exists(folderForFile) Then
            folderForFile = StringDecoder.GetString(313387226)
        End If
        GlobalState.Placement.FileName = folderForFile
        OpenFileDialog7.InitialDirectory = GlobalState.Placement.FileName      '文件夹的当前项设置
        OpenFileDialog7.Title = CodeTable.Labels(CodeTable.Code49)
        OpenFileDialog7.Filter = GlobalState.DefaultLocale
        If OpenFileDialog7.ShowDialog() = DialogResult.OK Then
            ' Unless ToolTipText has that value, a file failing IsExpectedTrackFile aborts the
            ' open, after optionally showing FormInfo.
            If Not GlobalState.ToolTipText = StringDecoder.GetString(313380688) Then
                If Not IsExpectedTrackFile(OpenFileDialog7.FileName) Then
                    '提示是否恢复
                    If MessageBox.Show(GlobalState.Copyright, GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        GlobalState.IsEnabled = True
                        My.Forms.FormInfo.Show()
                    End If
                    Exit Sub
                End If
            End If
            GlobalState.Separator = Trim(Replace(OpenFileDialog7.FileName, StringDecoder.GetString(313387216), String.Empty))
            Dim fileInfo As New FileInfo(OpenFileDialog7.FileName)
            _defaultFileName = fileInfo.Name
            ' Removes the extension: "lesson.mp3" minus ".mp3" (4 characters) gives "lesson".
            _defaultFileName = _defaultFileName.Substring(0, _defaultFileName.Length - fileInfo.Extension.Length)
            If Not GlobalState.IsInDocFolder(GlobalState.Separator) Then   '如果文件不在Doc文件夹中
                ' Dir returns an empty string when nothing matches. Files in the Doc folder skip
                ' this existence check.
                If Dir(Trim(GlobalState.Separator), FileAttribute.Normal) = String.Empty Then  '文件不存在
                    MessageBox.Show(GlobalState.ErrorText & StringDecoder.GetString(313387208) & Trim(GlobalState.Separator), GlobalState.Banner)
                    Exit Sub
                End If
            End If
            TrackBar1.Enabled = False
            Button1.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
            Button1.BackColor = System.Drawing.Color.Transparent
            Button1.ForeColor = System.Drawing.Color.Black
            For kk3 As Integer = 0 To SearchIsOk.Items.Count - 1
                SearchIsOk.Items(kk3) = Space(3) & SearchIsOk.Items(kk3).ToString.Substring(3)
            Next kk3
            If SearchIsOk.Items.Count > 0 Then SearchIsOk.SelectedIndex = -1
            GlobalState.Placement.FileName = My.Computer.FileSystem.GetFileInfo(OpenFileDialog7.FileName).DirectoryName
            '显示文件名到完整
            GlobalState.Separator = Trim(GlobalState.Separator)
            TextBox6.Text = GlobalState.Separator
            ' Scans back for the last marker character and compares the tail, marker included.
            ' Index 0 is never checked. If no marker is found, SpeedUpDown keeps its current
            ' state.
            For charIndex = GlobalState.Separator.Length - 1 To 1 Step -1
                folderForFile = GlobalState.Separator.Substring(charIndex, 1)
                If folderForFile = StringDecoder.GetString(313378671) Then
                    folderForFile = GlobalState.Separator.Substring(charIndex, GlobalState.Separator.Length - charIndex)
                    Select Case folderForFile
                        Case StringDecoder.GetString(313387207), StringDecoder.GetString(313387260), StringDecoder.GetString(313387241)
                            SpeedUpDown.Enabled = True
                        Case Else
                            ' Speed is reset to 0 before disabling, so ToPlay then uses rate 1.
                            SpeedUpDown.Value = 0
                            SpeedUpDown.Enabled = False
                    End Select
                    Exit For
                End If
            Next charIndex
            ' The result is ignored, so failing to remember the folder never stops playback.
            Call TryWriteTextFile(GlobalState.LicenseKey & StringDecoder.GetString(313387143), Path.GetDirectoryName(OpenFileDialog7.FileName))  '保存路径
            ToPlay(GlobalState.Separator)
        End If
        Exit Sub '跳出
cwcw2:
    End Sub
    '保存路径
    Private Function TryWriteTextFile(ByVal filePath As String, ByVal content As String) As Boolean
        ' Any failure returns False instead of raising.
        On Error GoTo cwcw3
        If File.Exists(filePath) Then
            ' The old file is deleted first, so a failed write leaves no file behind.
            File.Delete(filePath)
        End If
        ' Written as UTF-16, matching the encoding OnOpenFileClick uses to read it back.
        File.WriteAllText(filePath, content, System.Text.Encoding.Unicode)        '现在的格式
        Return True
cwcw3:
        Return False
    End Function
    '文件处理
    Private Function IsExpectedTrackFile(ByVal filePath As String) As Boolean
        IsExpectedTrackFile = False
        Dim sizeKb As Integer = CInt(Int(FileLen(filePath) / 1024))
        If sizeKb > 10000 And sizeKb < 10650 Then
            IsExpectedTrackFile = True
        Else
            IsExpectedTrackFile = False
        End If
        ' Only the bare file name is compared, not the folder.
        filePath = Path.GetFileName(filePath)
        If filePath = GlobalState.DataFolder Then
            IsExpectedTrackFile = True
        Else
            IsExpectedTrackFile = False
        End If
    End Function
    '打开文本窗体
    Private Sub OnAboutMenuClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Forms.FormAbout.Show()
    End Sub
    Private Sub ShowAboutWindow()
        My.Forms.FormAbout.Show()
    End Sub
    Private Sub OnPaintPendingLayout(ByVal e As Object, ByVal s As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' _isPlaying marks a pending layout. Resize skips layout while it is set, and the next
        ' Paint lays out once and clears it.
        If _isPlaying = True Then
            LayoutControls()
            _isPlaying = False
        End If
    End Sub
    Private Sub OnResizeLayout(ByVal e As Object, ByVal s As System.EventArgs) Handles Me.Resize
        If _isPlaying = True Then Exit Sub
        LayoutControls()
    End Sub
    Private Sub LayoutControls()
        '状态栏定位
        Panel1.Top = Me.Height - Panel1.Height - MenuStrip1.Height - GlobalState.GetSystemMetrics(69) * 1
        Panel1.Width = Me.Width
        '状态内容占位
        Label7.Width = Panel1.Width - 10
        '信息窗占位
        GetTitleLabel.Left = Label7.Right - GetTitleLabel.Width
        '状态栏之间空隙自占位
        ToolStripStatusLabel10.Width = Panel1.Width - GetTitleLabel.Width - 20
        '命令窗定位
        TextBoxCommand.Top = MenuStrip1.Height
        TextBoxCommand.Left = Me.Width - TextBoxCommand.Width
        '命令窗高度
        TextBoxCommand.Height = Panel1.Top - MenuStrip1.Height
        SearchIsOk.Height = TextBoxCommand.Height - SearchIsOk.Top

        '播放选择窗
        TextBox1.Top = Me.Height - TextBox1.Height - Panel1.Height - MenuStrip1.Height - GlobalState.GetSystemMetrics(69) * 1
        TextBox1.Width = TextBoxCommand.Left
        GetStatusLabel.Left = ComboChoose.Right + 1
        CheckBox8.Left = GetStatusLabel.Left
        SpeedUpDown.Left = GetStatusLabel.Right + 1
        TextBox3.Left = SpeedUpDown.Right + 1
        TextBox7.Left = TextBox1.Width - Label8.Width
        TextBox8.Left = TextBox1.Width - TextBox7.Width - 2
        '声明条
        Me.Label8.Top = Me.TextBoxCommand.Top
        ' Label8.Left sets the player width, so Label8 must be positioned first.
        Me.Label8.Left = Me.Width - Me.Label8.Width - Me.TextBoxCommand.Width
        Me.Label8.Height = Me.TextBox1.Top
        '播放器
        Me.GetMediaPlayer.Top = Me.TextBoxCommand.Top
        Me.GetMediaPlayer.Height = Me.TextBox1.Top
        Me.GetMediaPlayer.Width = Me.Label8.Left
        Me.GetNoticeLabel.Left = Me.GetMediaPlayer.Width - Me.GetNoticeLabel.Width
        Me.GetNoticeLabel.Top = Me.GetMediaPlayer.Top
        Me.GetSupportLink.Left = Me.GetTitleLabel.Left - Me.GetSupportLink.Width
        Me.GetPreviewBrowser.Left = GlobalState.DefaultLimit
    End Sub
    Private Sub OnPlaylistOpenClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RetractStart()
    End Sub
    Private Sub OnKeyPressOpen(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        RetractStart()
    End Sub
End Class
