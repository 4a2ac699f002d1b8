Imports System.IO
Partial Public Class FormMain
    Inherits Form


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
        GlobalState.CompanyUrl = GlobalState.SoundPath & StringDecoder.GetString(313381490) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388483) & GlobalState.StatusText
        GlobalState.VideoPath = GlobalState.SoundPath & StringDecoder.GetString(313388313) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313379543) & GlobalState.Terminator & StringDecoder.GetString(313388382) & CStr(GlobalState.MinHeight) & StringDecoder.GetString(313388401) & CStr(GlobalState.MinWidth)
        GlobalState.AppSiteUrl = GlobalState.SoundPath & StringDecoder.GetString(313381490) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.UpdateCheckUrl = GlobalState.SoundPath & StringDecoder.GetString(313388169) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388382) & CStr(GlobalState.MinHeight) & StringDecoder.GetString(313388401) & CStr(GlobalState.MinWidth)
        GlobalState.ImportPath = GlobalState.SoundPath & StringDecoder.GetString(313388238) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388382) & CStr(GlobalState.MinHeight) & StringDecoder.GetString(313388401) & CStr(GlobalState.MinWidth)
        GlobalState.ReportPath = GlobalState.SoundPath & StringDecoder.GetString(313388033) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.CachePath = GlobalState.SoundPath & StringDecoder.GetString(313388152) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.OnlineHelpUrl = GlobalState.SoundPath & StringDecoder.GetString(313388981) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText

        GlobalState.ResourcePath = GlobalState.SoundPath & StringDecoder.GetString(313388811) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.ModulePath = GlobalState.SoundPath & StringDecoder.GetString(313388899) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.PluginPath = GlobalState.SoundPath & StringDecoder.GetString(313388797) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.ForumUrl = GlobalState.SoundPath & StringDecoder.GetString(313388631) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText
        GlobalState.AdsCheckUrl = GlobalState.SoundPath & StringDecoder.GetString(313387405) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388483) & GlobalState.StatusText
        GlobalState.AdsPlayUrl = GlobalState.SoundPath & StringDecoder.GetString(313387470) & GlobalState.Blank & StringDecoder.GetString(313388456) & VersionInfo.BuildText & StringDecoder.GetString(313388483) & GlobalState.StatusText
    End Sub
    '下拉列表
    Private Sub PopulateItemList()
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387272))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387271))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387327))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387319))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387311))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387303))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387359))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387351))
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313387343))
        ' OnPlaybackTick reads this text with CInt, so every entry must be whole-number text. The
        ' last entry is also the default.
        comboBoxRepeatTimes.Items.Add(StringDecoder.GetString(313378010))
        comboBoxRepeatTimes.Text = StringDecoder.GetString(313378010)
    End Sub
    Public Sub ToPlay(ByRef tmpFileURL As String)
        On Error Resume Next
        ' The path is kept so OnPlayToggleClick can restart the file after playback stops.
        GlobalState.MediaFile = tmpFileURL
        axWindowsMediaPlayer.Visible = True
        axWindowsMediaPlayer.URL = tmpFileURL
        axWindowsMediaPlayer.Ctlcontrols.play()
        ' The rate is set after play(). Speed value 5 gives 1.5 and -3 gives 0.7. With On
        ' Error Resume Next, a failing step is skipped and the rest still run.
        axWindowsMediaPlayer.settings.rate = 1 + (numericUpDownPlayingSpeed.Value / 10)
    End Sub
    '播放器
    Private Sub OnStartPositionClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' currentPosition is read only while paused or playing.
        If axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Or axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            GlobalState.StartPosition = axWindowsMediaPlayer.Ctlcontrols.currentPosition
            labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
            '同步
            If IsNumeric(labelStartPosition.Text.Substring(0, 1)) And IsNumeric(labelEndPosition.Text.Substring(0, 1)) = True And buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 AndAlso _isBookmarkPlaying = True Then
                listBoxBookmarks.SelectedIndex = _currentTrackIndex   '同步
                ' Saving drops the first three characters of each entry with Substring(3), so the
                ' times must start after that prefix.
                listBoxBookmarks.Items(_currentTrackIndex) = Space(1) & StringDecoder.GetString(313387388) & Space(1) & labelStartPosition.Text & StringDecoder.GetString(313379635) & labelEndPosition.Text '内容
            End If
        End If
    End Sub
    Private Sub OnEndPositionClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Or axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Then
            GlobalState.EndPosition = axWindowsMediaPlayer.Ctlcontrols.currentPosition
            labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
            '同步
            If IsNumeric(labelStartPosition.Text.Substring(0, 1)) And IsNumeric(labelEndPosition.Text.Substring(0, 1)) = True And buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 AndAlso _isBookmarkPlaying = True Then
                listBoxBookmarks.SelectedIndex = _currentTrackIndex   '同步
                listBoxBookmarks.Items(_currentTrackIndex) = Space(1) & StringDecoder.GetString(313387388) & Space(1) & labelStartPosition.Text & StringDecoder.GetString(313379635) & labelEndPosition.Text '内容
            End If
        End If
    End Sub
    '反复播放
    Private Sub OnPlaybackTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '再听
        If axWindowsMediaPlayer.Ctlcontrols.currentPosition >= GlobalState.EndPosition Then
            '重复
            _repeatCount = _repeatCount + 1
            ' 0 means repeat without limit. With "3", passes 1 to 3 seek back, so the segment
            ' plays 4 times, and pass 4 hands off to OnPlayToggleClick, which switches the button
            ' back to its idle label.
            If CInt(comboBoxRepeatTimes.Text) > 0 And _repeatCount > CInt(comboBoxRepeatTimes.Text) Then
                OnPlayToggleClick(buttonRepeat, New EventArgs)
            Else
                labelShowRepeatTimes.Text = _repeatCount.ToString
                ' Seeking back puts the position below the end mark, so each pass is counted only
                ' once.
                axWindowsMediaPlayer.Ctlcontrols.currentPosition = GlobalState.StartPosition
            End If
        End If

    End Sub
    Private Sub OnPlayToggleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '开始播放
        If axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsUndefined Then Exit Sub
        ' A box that does not start with a digit counts as unset: the start defaults to 0 and the
        ' end to the media duration.
        If IsNumeric(labelStartPosition.Text.Substring(0, 1)) = False Then
            GlobalState.StartPosition = 0
            labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
        End If

        If IsNumeric(labelEndPosition.Text.Substring(0, 1)) = False Then
            GlobalState.EndPosition = (axWindowsMediaPlayer.currentMedia.duration)
            labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
        End If
        If axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPlaying Or axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsPaused Then
            ' Marks set in the wrong order are swapped, so 12.5 and 4.0 become start 4.0 and end
            ' 12.5. OnPlaybackTick relies on start < end.
            If GlobalState.StartPosition > GlobalState.EndPosition Then
                _swapSeconds = GlobalState.StartPosition
                GlobalState.StartPosition = GlobalState.EndPosition
                GlobalState.EndPosition = _swapSeconds
                labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
                labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
            End If
            ' The button text is the loop state: the Code52 label means idle and the Code11 label
            ' means looping.
            If buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52) Then
                buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11)
                axWindowsMediaPlayer.Ctlcontrols.currentPosition = GlobalState.StartPosition
                ' The repeat count restarts from zero for each new loop.
                ResetRepeatCount()
                timerRepeat.Enabled = True
            Else
                buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
                timerRepeat.Enabled = False
            End If
        End If
        '-
        If axWindowsMediaPlayer.playState = WMPLib.WMPPlayState.wmppsStopped And File.Exists(GlobalState.MediaFile) = True Then
            If GlobalState.StartPosition > GlobalState.EndPosition Then
                _swapSeconds = GlobalState.StartPosition
                GlobalState.StartPosition = GlobalState.EndPosition
                GlobalState.EndPosition = _swapSeconds
                labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
                labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
            End If
            If buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52) Then
                buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11)
                ToPlay(GlobalState.MediaFile)
                axWindowsMediaPlayer.Ctlcontrols.currentPosition = GlobalState.StartPosition
                ResetRepeatCount()
                timerRepeat.Enabled = True
            Else
                buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
                timerRepeat.Enabled = False
            End If
        End If
        '-
        If buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52) Then
            buttonRepeat.BackColor = System.Drawing.Color.Transparent
            buttonRepeat.ForeColor = System.Drawing.Color.Black
            For kk3 As Integer = 0 To listBoxBookmarks.Items.Count - 1
                listBoxBookmarks.Items(kk3) = Space(3) & listBoxBookmarks.Items(kk3).ToString.Substring(3)
            Next kk3
        Else
            ' Cleared so the marker ticks stop rewriting list entries until it is set again.
            _isBookmarkPlaying = False
            buttonRepeat.BackColor = System.Drawing.Color.Blue
            buttonRepeat.ForeColor = System.Drawing.Color.Yellow
        End If
    End Sub
    '退出
    Private Sub OnExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Public Sub ExitTheApp()
        ' With no list file path yet, or a path whose file is gone, there is nothing to compare
        ' against, so only Save As is offered.
        If GlobalState.BookmarkFile = String.Empty And listBoxBookmarks.Items.Count > 0 Then
            If MessageBox.Show(CodeTable.Labels(CodeTable.Code22), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                OnSavePlaylistAsClick(menuFileOpenDictation, New EventArgs)
            End If
        End If
        If Not File.Exists(GlobalState.BookmarkFile) And Not GlobalState.BookmarkFile = String.Empty And listBoxBookmarks.Items.Count > 0 Then
            If MessageBox.Show(CodeTable.Labels(CodeTable.Code22), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                OnSavePlaylistAsClick(menuFileOpenDictation, New EventArgs)
            End If
        End If
        '保存已处理文件，处理顺序已变，提示是否保存
        Dim vQ As Integer
        ' The saved list file holds one header line, then one entry per line without the
        ' three-character display prefix. A different line count or any differing line counts as a
        ' change and offers to overwrite the file.
        If File.Exists(GlobalState.BookmarkFile) And listBoxBookmarks.Items.Count > 0 Then
            Dim s1 As String
            Dim s2 As String
            Dim saveN3 As Boolean = False
            Using sReader1 As New StreamReader(GlobalState.BookmarkFile)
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
            If vQ - 2 <> listBoxBookmarks.Items.Count Then
                If MessageBox.Show(CodeTable.Labels(CodeTable.Code8) & StringDecoder.GetString(313387380), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Using sWriter3 As New StreamWriter(GlobalState.BookmarkFile)
                        vQ = 0
                        sWriter3.WriteLine(StringDecoder.GetString(313387372))
                        For vQ = 0 To listBoxBookmarks.Items.Count - 1
                            sWriter3.WriteLine(listBoxBookmarks.Items(vQ).ToString.Substring(3))
                        Next vQ
                        sWriter3.Close()
                    End Using
                End If
            Else
                '保存
                vQ = 0
                Dim sR4 As New StreamReader(GlobalState.BookmarkFile)
                Try
                    ' Skips the header so that entry vQ is compared with file line vQ + 1,
                    ' stopping at the first mismatch.
                    s2 = sR4.ReadLine
                    For vQ = 0 To listBoxBookmarks.Items.Count - 1
                        s1 = listBoxBookmarks.Items(vQ)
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
                            Dim sWrite5 As New StreamWriter(GlobalState.BookmarkFile)
                            Try
                                vQ = 0
                                sWrite5.WriteLine(StringDecoder.GetString(313387372))
                                For vQ = 0 To listBoxBookmarks.Items.Count - 1
                                    sWrite5.WriteLine(listBoxBookmarks.Items(vQ).ToString.Substring(3))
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
        OpenFileDialog7.Filter = GlobalState.MediaFileFilter
        If OpenFileDialog7.ShowDialog() = DialogResult.OK Then
            ' Unless ToolTipText has that value, a file failing IsExpectedTrackFile aborts the
            ' open, after optionally showing FormActivate.
            If Not GlobalState.ToolTipText = StringDecoder.GetString(313380688) Then
                If Not IsExpectedTrackFile(OpenFileDialog7.FileName) Then
                    '提示是否恢复
                    If MessageBox.Show(GlobalState.Copyright, GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        GlobalState.IsEnabled = True
                        My.Forms.FormActivate.Show()
                    End If
                    Exit Sub
                End If
            End If
            GlobalState.MediaFile = Trim(Replace(OpenFileDialog7.FileName, StringDecoder.GetString(313387216), String.Empty))
            Dim fileInfo As New FileInfo(OpenFileDialog7.FileName)
            _defaultFileName = fileInfo.Name
            ' Removes the extension: "lesson.mp3" minus ".mp3" (4 characters) gives "lesson".
            _defaultFileName = _defaultFileName.Substring(0, _defaultFileName.Length - fileInfo.Extension.Length)
            If Not GlobalState.IsInDocFolder(GlobalState.MediaFile) Then   '如果文件不在Doc文件夹中
                ' Dir returns an empty string when nothing matches. Files in the Doc folder skip
                ' this existence check.
                If Dir(Trim(GlobalState.MediaFile), FileAttribute.Normal) = String.Empty Then  '文件不存在
                    MessageBox.Show(GlobalState.ErrorText & StringDecoder.GetString(313387208) & Trim(GlobalState.MediaFile), GlobalState.Banner)
                    Exit Sub
                End If
            End If
            timerRepeat.Enabled = False
            buttonRepeat.Text = StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
            buttonRepeat.BackColor = System.Drawing.Color.Transparent
            buttonRepeat.ForeColor = System.Drawing.Color.Black
            For kk3 As Integer = 0 To listBoxBookmarks.Items.Count - 1
                listBoxBookmarks.Items(kk3) = Space(3) & listBoxBookmarks.Items(kk3).ToString.Substring(3)
            Next kk3
            If listBoxBookmarks.Items.Count > 0 Then listBoxBookmarks.SelectedIndex = -1
            GlobalState.Placement.FileName = My.Computer.FileSystem.GetFileInfo(OpenFileDialog7.FileName).DirectoryName
            '显示文件名到完整
            GlobalState.MediaFile = Trim(GlobalState.MediaFile)
            labelDictationMaterial.Text = GlobalState.MediaFile
            ' Scans back for the last marker character and compares the tail, marker included.
            ' Index 0 is never checked. If no marker is found, numericUpDownPlayingSpeed keeps its current
            ' state.
            For charIndex = GlobalState.MediaFile.Length - 1 To 1 Step -1
                folderForFile = GlobalState.MediaFile.Substring(charIndex, 1)
                If folderForFile = StringDecoder.GetString(313378671) Then
                    folderForFile = GlobalState.MediaFile.Substring(charIndex, GlobalState.MediaFile.Length - charIndex)
                    Select Case folderForFile
                        Case StringDecoder.GetString(313387207), StringDecoder.GetString(313387260), StringDecoder.GetString(313387241)
                            numericUpDownPlayingSpeed.Enabled = True
                        Case Else
                            ' Speed is reset to 0 before disabling, so ToPlay then uses rate 1.
                            numericUpDownPlayingSpeed.Value = 0
                            numericUpDownPlayingSpeed.Enabled = False
                    End Select
                    Exit For
                End If
            Next charIndex
            ' The result is ignored, so failing to remember the folder never stops playback.
            Call TryWriteTextFile(GlobalState.LicenseKey & StringDecoder.GetString(313387143), Path.GetDirectoryName(OpenFileDialog7.FileName))  '保存路径
            ToPlay(GlobalState.MediaFile)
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
    Private Sub ShowDownloadDictationMaterial()
        My.Forms.FormDownloadDictationMaterial.Show()
    End Sub
    Private Sub OnPaintPendingLayout(ByVal e As Object, ByVal s As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' _isLayoutPending marks a pending layout. Resize skips layout while it is set, and the next
        ' Paint lays out once and clears it.
        If _isLayoutPending = True Then
            LayoutControls()
            _isLayoutPending = False
        End If
    End Sub
    Private Sub OnResizeLayout(ByVal e As Object, ByVal s As System.EventArgs) Handles Me.Resize
        If _isLayoutPending = True Then Exit Sub
        LayoutControls()
    End Sub
    Private Sub LayoutControls()
        '状态栏定位
        panelDictation.Top = Me.Height - panelDictation.Height - menuMain.Height - GlobalState.GetSystemMetrics(69) * 1
        panelDictation.Width = Me.Width
        '状态内容占位
        textBoxDictation.Width = panelDictation.Width - 10
        '信息窗占位
        labelTextBoxDictationVisible.Left = textBoxDictation.Right - labelTextBoxDictationVisible.Width
        '状态栏之间空隙自占位
        labelDictationMaterial.Width = panelDictation.Width - labelTextBoxDictationVisible.Width - 20
        '命令窗定位
        groupBoxBookmark.Top = menuMain.Height
        groupBoxBookmark.Left = Me.Width - groupBoxBookmark.Width
        '命令窗高度
        groupBoxBookmark.Height = panelDictation.Top - menuMain.Height
        listBoxBookmarks.Height = groupBoxBookmark.Height - listBoxBookmarks.Top

        '播放选择窗
        panelPlay.Top = Me.Height - panelPlay.Height - panelDictation.Height - menuMain.Height - GlobalState.GetSystemMetrics(69) * 1
        panelPlay.Width = groupBoxBookmark.Left
        labelSpeed.Left = toolStrip.Right + 1
        labelVolume.Left = labelSpeed.Left
        numericUpDownPlayingSpeed.Left = labelSpeed.Right + 1
        numericUpDownVolume.Left = numericUpDownPlayingSpeed.Right + 1
        labelProgressBack.Left = panelPlay.Width - webBrowserAdsCheck.Width
        labelProgressTop.Left = panelPlay.Width - labelProgressBack.Width - 2
        '声明条
        Me.webBrowserAdsCheck.Top = Me.groupBoxBookmark.Top
        ' webBrowserAdsCheck.Left sets the player width, so webBrowserAdsCheck must be positioned first.
        Me.webBrowserAdsCheck.Left = Me.Width - Me.webBrowserAdsCheck.Width - Me.groupBoxBookmark.Width
        Me.webBrowserAdsCheck.Height = Me.panelPlay.Top
        '播放器
        Me.axWindowsMediaPlayer.Top = Me.groupBoxBookmark.Top
        Me.axWindowsMediaPlayer.Height = Me.panelPlay.Top
        Me.axWindowsMediaPlayer.Width = Me.webBrowserAdsCheck.Left
        Me.labelPlayingTime.Left = Me.axWindowsMediaPlayer.Width - Me.labelPlayingTime.Width
        Me.labelPlayingTime.Top = Me.axWindowsMediaPlayer.Top
        Me.linkLabelDownloadDictationMaterial.Left = Me.labelTextBoxDictationVisible.Left - Me.linkLabelDownloadDictationMaterial.Width
        Me.webBrowserAdsPlay.Left = GlobalState.DefaultLimit
    End Sub
    Private Sub OnRetractStartClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RetractStart()
    End Sub
    Private Sub OnRetractStartKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        RetractStart()
    End Sub
End Class
