' Runs the main form's bookmark playlist, playback controls, dictation text files, interface
' language and license check. Playlist rows live in listBoxBookmarks as a three-character prefix
' followed by the saved row text, and _currentTrackIndex marks the row being repeated; the delete,
' clear, move and play handlers keep it aligned with the list. Playlist and dictation text are
' saved in place when their folder matches the folder in labelDictationMaterial, otherwise through
' a save dialog. A two-label progress bar is moved by a timer and by mouse handlers that seek the
' player. GlobalState carries paths, positions and captions between these handlers.
Imports System.IO
Imports System.Security.Cryptography
Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Asks before removing the selected row, then keeps _currentTrackIndex pointing at the same
    ''' playing row. Example: current row 3, row 1 removed, so current becomes 2 and is reselected.
    ''' Removing the current row itself, or emptying the list, resets it to -1 with no selection.
    ''' After a reset the second test compares against -1 and cannot match, so at most one
    ''' adjustment runs. The caller must make sure a row is selected, as OnPlaylistKeyDown does.
    ''' </summary>
    Private Sub ConfirmDeleteTrack(sender As Object, e As EventArgs)
        Dim ListItem_RemoveIndex As Integer
        Dim RemoveString(4) As String
        ' The prompt joins five parts: a label, a decoded string, the selected row text, a second
        ' decoded string and 100 spaces of padding.
        RemoveString(0) = CodeTable.Labels(CodeTable.Code21)
        RemoveString(1) = StringDecoder.GetString(313380643)
        RemoveString(2) = listBoxBookmarks.Text
        RemoveString(3) = StringDecoder.GetString(313387077)
        RemoveString(4) = Space(100)
        If MessageBox.Show(String.Concat(RemoveString), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ListItem_RemoveIndex = listBoxBookmarks.SelectedIndex
            listBoxBookmarks.Items.RemoveAt(ListItem_RemoveIndex)
            If listBoxBookmarks.Items.Count = 0 Or ListItem_RemoveIndex = _currentTrackIndex Then
                _currentTrackIndex = -1
                listBoxBookmarks.SelectedIndex = (-1)
            End If
            If ListItem_RemoveIndex < _currentTrackIndex Then
                _currentTrackIndex = _currentTrackIndex - 1
                listBoxBookmarks.SelectedIndex = _currentTrackIndex
            End If
        End If
    End Sub
    Private Sub OnLoadButtonClick(sender As Object, e As EventArgs)
        ' Forwards to the load handler. That handler ignores its arguments, so the substituted
        ' sender has no effect.
        OnLoadPlaylistClick(buttonImportBookmark, New System.EventArgs)
    End Sub
    Private Sub OnSaveButtonClick(sender As Object, e As EventArgs)
        OnSavePlaylistAsClick(menuFileOpenDictation, New System.EventArgs)
    End Sub
    Private Sub ConfirmClearPlaylist(sender As Object, e As EventArgs)
        ' An empty list shows no prompt at all.
        If listBoxBookmarks.Items.Count <= 0 Then Exit Sub
        If MessageBox.Show(CodeTable.Labels(CodeTable.Code6), GlobalState.Banner, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            listBoxBookmarks.Items.Clear()
            _currentTrackIndex = -1
        End If
    End Sub
    Private Sub OnAddNoteClick(sender As Object, e As EventArgs)
        FormAddNote.ShowDialog()
    End Sub
    ''' <summary>
    ''' Plays the selected bookmark. It parses the start and end times from the row, marks that row
    ''' as current, starts the media and enables the repeat timer. It does nothing unless the media
    ''' file exists and a row is selected.
    ''' </summary>
    Private Sub PlaySelectedTrack(sender As Object, e As EventArgs)
        If File.Exists(GlobalState.MediaFile) = False Then Exit Sub
        If listBoxBookmarks.Items.Count = 0 Then Exit Sub
        If listBoxBookmarks.SelectedIndex < 0 Then Exit Sub
        Dim rowTimes As String
        rowTimes = listBoxBookmarks.Text
        ' The row text is expected to hold a three-character prefix and then a 21-character
        ' "start, separator, end" field. For example, if the separator sits at index 10 of that
        ' slice, characters 0 to 9 are the start text and 11 to 20 are the end text.
        rowTimes = rowTimes.Substring(3, 21)
        Dim separatorIndex As Integer
        Dim startText As String
        Dim endText As String
        separatorIndex = rowTimes.IndexOf(StringDecoder.GetString(313379635))
        startText = rowTimes.Substring(0, separatorIndex)
        endText = rowTimes.Substring(separatorIndex + 1)
        GlobalState.StartPosition = Convert.ToDouble(ParseTime(startText))
        labelStartPosition.Text = startText
        GlobalState.EndPosition = Convert.ToDouble(ParseTime(endText))
        labelEndPosition.Text = endText
        ' PlaySelectedTrack sets this exact button text, and OnMoveUpClick and OnMoveDownClick
        ' compare against it to tell whether a bookmark is active.
        buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code11)
        buttonRepeat.BackColor = Color.Blue
        buttonRepeat.ForeColor = Color.Yellow
        axWindowsMediaPlayer.Ctlcontrols.currentPosition = GlobalState.StartPosition
        _currentTrackIndex = listBoxBookmarks.SelectedIndex
        Dim rowIndex As Integer
        ' Every row's prefix is first reset to three spaces, so only one row carries the marker.
        ' Saving and playing both strip the first three characters, so every row must keep a
        ' prefix of exactly three characters.
        For rowIndex = 0 To listBoxBookmarks.Items.Count - 1
            listBoxBookmarks.Items(rowIndex) = Space(3) + listBoxBookmarks.Items(rowIndex).ToString.Substring(3)
        Next
        ' Writing the selection back from _currentTrackIndex keeps the played row selected after
        ' the rows are rewritten.
        listBoxBookmarks.SelectedIndex = _currentTrackIndex
        listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + listBoxBookmarks.Items(_currentTrackIndex).ToString.Substring(3)
        _isBookmarkPlaying = True
        ToPlay(GlobalState.MediaFile)
        ' The position is applied again after ToPlay, so playback starts at StartPosition whatever
        ' position ToPlay leaves.
        axWindowsMediaPlayer.Ctlcontrols.currentPosition = GlobalState.StartPosition
        ResetRepeatCount()
        ' The count is reset to 1 before the repeat timer is enabled.
        timerRepeat.Enabled = True
    End Sub
    ''' <summary>
    ''' On a right click, enables the context menu entries that fit the current selection. Up is off
    ''' for the first row and Down is off for the last row. Repeat, Export, Up and Down are all off
    ''' when nothing is selected.
    ''' </summary>
    Private Sub OnPlaylistMouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If listBoxBookmarks.SelectedIndex < 0 Then
                menuBookmarkRepeat.Enabled = False
                menuBookmarkExport.Enabled = False
                menuBookmarkUp.Enabled = False
                menuBookmarkDown.Enabled = False
            Else
                menuBookmarkRepeat.Enabled = True
                menuBookmarkExport.Enabled = True
                If listBoxBookmarks.SelectedIndex = 0 Then
                    menuBookmarkUp.Enabled = True
                End If
                ' This test alone decides Up's final state: index 0 or less disables it, and any
                ' higher index enables it.
                If listBoxBookmarks.SelectedIndex <= 0 Then
                    menuBookmarkUp.Enabled = False
                Else
                    menuBookmarkUp.Enabled = True
                End If
                If listBoxBookmarks.SelectedIndex + 1 = listBoxBookmarks.Items.Count Then
                    menuBookmarkDown.Enabled = False
                Else
                    menuBookmarkDown.Enabled = True
                End If
            End If
            ' Add Note needs at least one row. The selected index and row text are copied into
            ' GlobalState here; with no selection these are -1 and the empty list text.
            If listBoxBookmarks.Items.Count < 1 Then
                menuBookmarkAddNote.Enabled = False
            Else
                menuBookmarkAddNote.Enabled = True
                GlobalState.SelectedBookmarkIndex = listBoxBookmarks.SelectedIndex
                GlobalState.SelectedBookmark = listBoxBookmarks.Text
            End If
        End If
    End Sub
    Private Sub ResetRepeatCount()
        ' The repeat count restarts at 1, not 0.
        _repeatCount = 1
        labelShowRepeatTimes.Text = _repeatCount.ToString
    End Sub
    Private Sub OnStopClick(sender As Object, e As EventArgs)
        ' A Tag of 2 is the only state this acts on, and the stop sets it back to 1. _stopRequest
        ' is set before the player is stopped.
        If buttonPlay.Tag = 2 Then
            _stopRequest = StringDecoder.GetString(313382550)
            axWindowsMediaPlayer.Ctlcontrols.stop()
            buttonPlay.Tag = 1
            ' The progress thumb returns to the left end of the track.
            labelProgressTop.Left = labelProgressBack.Left
        End If
    End Sub
    ''' <summary>
    ''' While dragging, moves the thumb label by the horizontal distance from _dragStart, then
    ''' clamps it to the track. Example: track Left 10 and Width 200 keep the thumb Left within 10
    ''' to 210.
    ''' </summary>
    Private Sub OnSliderMouseMove(sender As Object, e As MouseEventArgs)
        If _isDragging Then
            Dim delta As Integer = _dragStart.X - e.X
            If labelProgressTop.Left >= labelProgressBack.Left And labelProgressTop.Left <= labelProgressBack.Left + labelProgressBack.Width Then
                labelProgressTop.Location = New Point(labelProgressTop.Location.X - delta, labelProgressTop.Location.Y)
            End If
            If labelProgressTop.Left < labelProgressBack.Left Then
                labelProgressTop.Left = labelProgressBack.Left
            End If
            If labelProgressTop.Left > labelProgressBack.Left + labelProgressBack.Width Then
                labelProgressTop.Left = labelProgressBack.Left + labelProgressBack.Width
            End If
        End If
    End Sub
    Private Sub OnSliderMouseUp(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        _isDragging = False
        ' Seeks to the same fraction of the duration as the thumb's offset along the track.
        ' Example: thumb at 110, track Left 10, Width 200 and duration 240 s give 240 × 100 / 200
        ' = 120 s. On Error Resume Next swallows any player error, such as when no media is
        ' loaded.
        axWindowsMediaPlayer.Ctlcontrols.currentPosition = axWindowsMediaPlayer.currentMedia.duration * (labelProgressTop.Left - labelProgressBack.Left) / labelProgressBack.Width
    End Sub
    Private Sub OnSliderMouseDown(sender As Object, e As MouseEventArgs)
        ' Jumps the thumb to the click point, offset by the track's Left, and only when the media
        ' has a positive duration. Any error skips to the end.
        On Error GoTo 100
        If axWindowsMediaPlayer.currentMedia.duration > 0 Then
            labelProgressTop.Left = e.X + labelProgressBack.Left
        End If
100:
    End Sub
    Private Sub OnSliderSeek(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        ' Uses the same thumb-to-position formula as OnSliderMouseUp, with errors ignored.
        axWindowsMediaPlayer.Ctlcontrols.currentPosition = axWindowsMediaPlayer.currentMedia.duration * (labelProgressTop.Left - labelProgressBack.Left) / labelProgressBack.Width
    End Sub
    Private Sub OnPositionTimerTick(sender As Object, e As EventArgs)
        ' CLng rounds the position to whole seconds before it is formatted, so FormatTime receives
        ' whole-second values from here.
        labelPlayingTime.Text = FormatTime(CDbl(CLng(axWindowsMediaPlayer.Ctlcontrols.currentPosition)))
        If axWindowsMediaPlayer.currentMedia.duration > 0 Then
            ' Maps position to pixels, which is the inverse of the seek formula. Example: Width
            ' 200, position 60 s and duration 240 s put the thumb 50 px right of the track's Left.
            ' The duration check avoids dividing by zero.
            labelProgressTop.Left = labelProgressBack.Left + CInt(labelProgressBack.Width * axWindowsMediaPlayer.Ctlcontrols.currentPosition / axWindowsMediaPlayer.currentMedia.duration)
        End If
    End Sub
    ''' <summary>
    ''' Splits a count of seconds into days, hours, minutes and seconds. Each part is built with Fix
    ''' and then Mod, padded with a decoded prefix when below 10, and followed by a decoded
    ''' separator, except for seconds. Example: 3725 gives min 62, hour 1 and day 0, then sec 5, min
    ''' 2 and hour 1.
    ''' </summary>
    Private Function FormatTime(e As Double) As String
        Dim sec, min, hour, day As Double
        Dim hour_str, min_str, sec_str, day_str As String
        Dim time_str As String

        min = Fix(e / 60)
        hour = Fix(min / 60)
        day = Fix(hour / 24)

        sec = e Mod 60
        min = min Mod 60
        hour = hour Mod 24

        If sec < 10 Then
            sec_str = StringDecoder.GetString(313378010) + CStr(sec)
        Else
            sec_str = CStr(sec)
        End If
        If min < 10 Then
            min_str = StringDecoder.GetString(313378010) + CStr(min) + StringDecoder.GetString(313380482)
        Else
            min_str = CStr(min) + StringDecoder.GetString(313380482)
        End If
        If hour < 10 Then
            hour_str = StringDecoder.GetString(313378010) + CStr(hour)
        Else
            hour_str = CStr(hour)
        End If
        hour_str = hour_str + StringDecoder.GetString(313380482)
        If day < 10 Then
            day_str = StringDecoder.GetString(313378010) + CStr(day)
        Else
            day_str = CStr(day)
        End If
        ' The day part gets one more prefix when it is still shorter than three characters, so it
        ' can be wider than the other fields.
        If day_str.Length < 3 Then
            day_str = StringDecoder.GetString(313378010) + day_str
        End If
        day_str = day_str + StringDecoder.GetString(313380482)
        time_str = day_str + hour_str + min_str + sec_str
        Return time_str
    End Function
    Private Sub OnPlayPauseClick(sender As Object, e As EventArgs)
        ' Toggles between playing and paused. Stopped media also resumes; any other player state
        ' is ignored.
        Select Case axWindowsMediaPlayer.playState
            Case WMPLib.WMPPlayState.wmppsPlaying 'E.G.播放状态
                axWindowsMediaPlayer.Ctlcontrols.pause()
            Case WMPLib.WMPPlayState.wmppsStopped, WMPLib.WMPPlayState.wmppsPaused
                axWindowsMediaPlayer.Ctlcontrols.play()
        End Select
    End Sub
    Private Sub OnRateChanged(sender As Object, e As EventArgs)
        ' Each step of the spinner changes the rate by 0.1 from normal speed. A value of 0 gives
        ' 1.0, 5 gives 1.5 and -5 gives 0.5.
        axWindowsMediaPlayer.settings.rate = Convert.ToDouble(1 + numericUpDownPlayingSpeed.Value / 10)
    End Sub
    Private Sub OnLoadPlaylistClick(sender As Object, e As EventArgs)
        LoadPlaylistFromFile()
    End Sub
    ''' <summary>
    ''' Appends rows from a chosen playlist file to the list; it does not clear the list first.
    ''' Blank lines are skipped. The first stored line must match one of two accepted header
    ''' strings, and at least one row must follow it. Each row gets a three-space prefix to fit the
    ''' row layout used elsewhere.
    ''' </summary>
    Private Sub LoadPlaylistFromFile()
        Dim OpenFileDialogReadOnly As New OpenFileDialog()
        Dim Myarray(9999) As String
        Dim myString As String = String.Empty
        Dim LinearRead As Integer = 0
        Dim RowStop As Integer
        OpenFileDialogReadOnly.Title = GlobalState.Greeting
        OpenFileDialogReadOnly.Filter = StringDecoder.GetString(313387132)
        If OpenFileDialogReadOnly.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' BookmarkFile is recorded as soon as the dialog is accepted, before the header is
            ' checked.
            GlobalState.BookmarkFile = OpenFileDialogReadOnly.FileName
            Using sr As New StreamReader(OpenFileDialogReadOnly.FileName)
                Do
                    myString = sr.ReadLine
                    ' Trim of Nothing returns an empty string, so the final Nothing read at end of
                    ' file is never stored.
                    If Trim(myString).Length > 0 Then
                        Myarray(LinearRead) = myString
                        LinearRead = LinearRead + 1
                    End If
                Loop Until myString Is Nothing
                sr.Close()
            End Using
        End If
        If (Myarray(0) <> StringDecoder.GetString(313387372)) And (Myarray(0) <> StringDecoder.GetString(313387104)) Then Exit Sub
        ' A file with only a header adds no rows.
        If LinearRead < 2 Then Exit Sub
        For RowStop = 1 To LinearRead - 1
            listBoxBookmarks.Items.Add(Space(3) + Myarray(RowStop))
        Next RowStop
    End Sub
    Private Sub OnSavePlaylistAsClick(sender As Object, e As EventArgs)
        SavePlaylistAs()
    End Sub
    Private Sub OnOpenLyricsClick(sender As Object, e As EventArgs)
        OpenLyricsFile()
    End Sub
    Private Sub OpenLyricsFile()
        Dim OpenLyricDialog As New OpenFileDialog()
        OpenLyricDialog.FileName = _defaultFileName
        OpenLyricDialog.Filter = StringDecoder.GetString(313387904)
        OpenLyricDialog.Title = GlobalState.Notice
        If OpenLyricDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GlobalState.DictationFile = OpenLyricDialog.FileName
            ' The whole file is read as UTF-16 (Encoding.Unicode), the same encoding
            ' SaveLyricsFile writes.
            textBoxDictation.Text = IO.File.ReadAllText(OpenLyricDialog.FileName, System.Text.Encoding.Unicode)
        End If
        OpenLyricDialog = Nothing
    End Sub
    Private Sub OnSaveLyricsClick(sender As Object, e As EventArgs)
        SaveLyricsFile()
    End Sub
    Private Sub SaveLyricsFile()
        Dim WriteAsFileDialogSaveFlie As New SaveFileDialog()
        WriteAsFileDialogSaveFlie.FileName = _defaultFileName
        WriteAsFileDialogSaveFlie.Filter = StringDecoder.GetString(313387904)
        WriteAsFileDialogSaveFlie.Title = GlobalState.WarningText
        If WriteAsFileDialogSaveFlie.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GlobalState.DictationFile = WriteAsFileDialogSaveFlie.FileName
            ' The text is trimmed before it is written, and DictationFile is updated to the chosen
            ' path.
            IO.File.WriteAllText(WriteAsFileDialogSaveFlie.FileName, textBoxDictation.Text.Trim, System.Text.Encoding.Unicode)
        End If
        WriteAsFileDialogSaveFlie = Nothing
    End Sub
    ''' <summary>
    ''' Loads interface labels for a language from a UTF-16 file under the startup folder. Lines
    ''' fill CodeTable.Labels from index 1 upward, leaving index 0 untouched. The labels are then
    ''' applied and the controls laid out. The language name is written to a file in the
    ''' GlobalState.LicenseKey folder, which is created if missing. Any error jumps to the end, so
    ''' labels already read stay in place and the later steps are skipped.
    ''' </summary>
    Public Sub LanguageUIReadFile(ByVal languageName As String)
        On Error GoTo ERRORHAPPEND
        _languageFilePath = Application.StartupPath + StringDecoder.GetString(313387956) + languageName + StringDecoder.GetString(313387993)
        Dim i As Integer
        i = 1
        Dim languageReader As New System.IO.StreamReader(_languageFilePath, System.Text.Encoding.Unicode)
        ' Peek returns -1 at end of file, so the loop stops there. It also stops at a character
        ' with code 0.
        While languageReader.Peek() > 0
            CodeTable.Labels(i) = languageReader.ReadLine
            i = i + 1
        End While
        languageReader.Close()
        languageReader = Nothing
        ApplyLabelTexts()
        LayoutControls()
        If Not Directory.Exists(GlobalState.LicenseKey) Then Directory.CreateDirectory(GlobalState.LicenseKey)
        File.WriteAllText(GlobalState.LicenseKey + StringDecoder.GetString(313381073), languageName, System.Text.Encoding.Unicode)
ERRORHAPPEND:
    End Sub
    Private Sub OnLanguageEnglishClick(sender As Object, e As EventArgs)
        ' The sender's ToString supplies the language name; a ToolStripItem returns its Text,
        ' which must match a language file name. The other three language handlers work the same
        ' way.
        LanguageUIReadFile(sender.ToString)
    End Sub
    Private Sub OnLanguageSimplifiedChineseClick(sender As Object, e As EventArgs)
        LanguageUIReadFile(sender.ToString)
    End Sub
    Private Sub OnLanguageSpanishClick(sender As Object, e As EventArgs)
        LanguageUIReadFile(sender.ToString)
    End Sub
    Private Sub OnLanguageTraditionalChineseClick(sender As Object, e As EventArgs)
        LanguageUIReadFile(sender.ToString)
    End Sub
    Private Sub OnOpenLyricsMenuClick(sender As Object, e As EventArgs)
        OpenLyricsFile()
    End Sub
    ''' <summary>
    ''' Saves the dictation text. When DictationFile exists and its folder equals the folder of the
    ''' labelDictationMaterial path, it overwrites through SaveLyricsCopy; otherwise it opens the
    ''' save dialog. Empty or whitespace-only text saves nothing.
    ''' </summary>
    Private Sub OnSaveLyricsAutoClick(sender As Object, e As EventArgs)
        If textBoxDictation.Text.Trim.Length = 0 Then Exit Sub
        If (File.Exists(GlobalState.DictationFile) = True) And (labelDictationMaterial.Text.Length > 0) Then
            Dim str1Path, str2Path As String
            str1Path = String.Empty
            str2Path = String.Empty
            Dim LinearRead As Integer = 0
            LinearRead = 0
            ' Scans backwards, down to index 1, for the last separator character and keeps the
            ' text before it as the folder. If neither path contains that character, both folders
            ' stay String.Empty and count as equal.
            For LinearRead = GlobalState.DictationFile.Length - 1 To 1 Step -1
                If GlobalState.DictationFile.Substring(LinearRead, 1) = StringDecoder.GetString(313378671) Then
                    str1Path = GlobalState.DictationFile.Substring(0, LinearRead)
                    Exit For
                End If
            Next LinearRead
            LinearRead = labelDictationMaterial.Text.Length - 1
            For LinearRead = labelDictationMaterial.Text.Length - 1 To 1 Step -1
                If labelDictationMaterial.Text.Substring(LinearRead, 1) = StringDecoder.GetString(313378671) Then
                    str2Path = labelDictationMaterial.Text.Substring(0, LinearRead)
                    Exit For
                End If
            Next LinearRead
            If str1Path = str2Path Then
                SaveLyricsCopy()
            Else
                SaveLyricsFile()
            End If
        Else
            SaveLyricsFile()
        End If
    End Sub
    ''' <summary>
    ''' Writes the trimmed dictation text, in UTF-16, to the labelDictationMaterial folder plus a
    ''' decoded suffix. DictationFile is not updated.
    ''' </summary>
    Private Sub SaveLyricsCopy()
        If textBoxDictation.Text.Trim.Length = 0 Then Exit Sub
        Dim LinearRead As Integer
        Dim FileString As String = String.Empty
        LinearRead = 1
        For LinearRead = labelDictationMaterial.Text.Length - 1 To 1 Step -1
            If labelDictationMaterial.Text.Substring(LinearRead, 1) = StringDecoder.GetString(313378671) Then
                FileString = labelDictationMaterial.Text.Substring(0, LinearRead)
                Exit For
            End If
        Next LinearRead
        FileString = FileString + StringDecoder.GetString(313387990)
        File.WriteAllText(FileString, textBoxDictation.Text.Trim, System.Text.Encoding.Unicode)
    End Sub
    Private Sub OnLoadPlaylistShortcutClick(sender As Object, e As EventArgs)
        LoadPlaylistFromFile()
    End Sub
    ''' <summary>
    ''' Same folder comparison as OnSaveLyricsAutoClick, applied to BookmarkFile. A match overwrites
    ''' it directly; otherwise Save As runs. An empty list saves nothing.
    ''' </summary>
    Private Sub OnSavePlaylistClick(sender As Object, e As EventArgs)
        If listBoxBookmarks.Items.Count <= 0 Then Exit Sub
        If (File.Exists(GlobalState.BookmarkFile) = True) And (labelDictationMaterial.Text.Length > 0) Then
            Dim str1Path, str2Path As String
            str1Path = String.Empty
            str2Path = String.Empty
            Dim LinearRead As Integer = 0
            LinearRead = 0
            For LinearRead = GlobalState.BookmarkFile.Length - 1 To 1 Step -1
                If GlobalState.BookmarkFile.Substring(LinearRead, 1) = StringDecoder.GetString(313378671) Then
                    str1Path = GlobalState.BookmarkFile.Substring(0, LinearRead)
                    Exit For
                End If
            Next LinearRead
            LinearRead = labelDictationMaterial.Text.Length - 1
            For LinearRead = labelDictationMaterial.Text.Length - 1 To 1 Step -1
                If labelDictationMaterial.Text.Substring(LinearRead, 1) = StringDecoder.GetString(313378671) Then
                    str2Path = labelDictationMaterial.Text.Substring(0, LinearRead)
                    Exit For
                End If
            Next LinearRead
            If str1Path = str2Path Then
                SavePlaylistToFile()
            Else
                SavePlaylistAs()
            End If
        Else
            SavePlaylistAs()
        End If
    End Sub
    ''' <summary>
    ''' Overwrites BookmarkFile with a header line and then each row minus its three-character
    ''' prefix. This is the format LoadPlaylistFromFile accepts. The Finally block disposes the
    ''' writer even if a write throws.
    ''' </summary>
    Private Sub SavePlaylistToFile()
        Dim mywrite As StreamWriter = New StreamWriter(GlobalState.BookmarkFile)
        Try
            mywrite.WriteLine(StringDecoder.GetString(313387372))
            Dim mystringi As Integer
            For mystringi = 0 To listBoxBookmarks.Items.Count - 1
                mywrite.WriteLine(listBoxBookmarks.Items(mystringi).ToString.Substring(3))
            Next
            mywrite.Close()
        Finally
            If Not (mywrite) Is Nothing Then
                mywrite.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same file format as SavePlaylistToFile, written to a path chosen in a dialog. A cancelled
    ''' dialog writes nothing.
    ''' </summary>
    Private Sub SavePlaylistAs()
        If listBoxBookmarks.Items.Count = 0 Then Exit Sub
        Dim mystringi As Integer
        Dim WriteAsBOSaveFileDialogSaveFile As New SaveFileDialog()
        WriteAsBOSaveFileDialogSaveFile.FileName = _defaultFileName
        WriteAsBOSaveFileDialogSaveFile.Filter = StringDecoder.GetString(313387132)
        WriteAsBOSaveFileDialogSaveFile.Title = GlobalState.Farewell
        If WriteAsBOSaveFileDialogSaveFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim mywrite As StreamWriter = New StreamWriter(WriteAsBOSaveFileDialogSaveFile.FileName)
            Try
                mywrite.WriteLine(StringDecoder.GetString(313387372))
                For mystringi = 0 To listBoxBookmarks.Items.Count - 1
                    mywrite.WriteLine(listBoxBookmarks.Items(mystringi).ToString.Substring(3))
                Next
                mywrite.Close()
                ' BookmarkFile changes to the new file only after every line has been written, so later
                ' plain saves target this file.
                GlobalState.BookmarkFile = WriteAsBOSaveFileDialogSaveFile.FileName
            Finally
                If Not (mywrite) Is Nothing Then
                    mywrite.Dispose()
                End If
            End Try
        End If
    End Sub
    Private Sub OnVolumeChanged(sender As Object, e As EventArgs)
        ' Volume changes are ignored while _isLoadFinished is False.
        If _isLoadFinished = False Then Exit Sub
        ' Scales the spinner by 10 to the player's volume. Example: 5 gives 50.
        axWindowsMediaPlayer.settings.volume = Convert.ToInt32(numericUpDownVolume.Value * 10)
    End Sub
    ''' <summary>
    ''' Collapses or expands the dictation panel between heights of 32 and 199, and disables or
    ''' enables its open and save buttons. The form shrinks or grows by the text box's own height,
    ''' which does not change, so a collapse followed by an expand restores the original form
    ''' height.
    ''' </summary>
    Private Sub OnTogglePanelClick(sender As Object, e As EventArgs)
        If textBoxDictation.Visible = True Then
            textBoxDictation.Visible = False
            buttonSaveDictation.Enabled = False
            buttonOpenDictation.Enabled = False
            ' _isDictationVisible mirrors the text box visibility. The lyric timers run only while the box
            ' is shown.
            _isDictationVisible = textBoxDictation.Visible
            labelTextBoxDictationVisible.Text = StringDecoder.GetString(313387971)
            panelDictation.Height = 32
            Me.Height = Me.Height - textBoxDictation.Height
        Else
            textBoxDictation.Visible = True
            buttonSaveDictation.Enabled = True
            buttonOpenDictation.Enabled = True
            _isDictationVisible = textBoxDictation.Visible
            labelTextBoxDictationVisible.Text = StringDecoder.GetString(313384216)
            panelDictation.Height = 199
            Me.Height = Me.Height + textBoxDictation.Height
        End If
    End Sub
    Private Sub OnPlaylistKeyDown(sender As Object, e As KeyEventArgs)
        If listBoxBookmarks.Items.Count <= 0 Then Exit Sub
        If listBoxBookmarks.SelectedIndex < 0 Then Exit Sub
        ' The guards above ensure a row is selected before ConfirmDeleteTrack removes it.
        If e.KeyCode = Keys.Delete Then
            ConfirmDeleteTrack(menuBookmarkRepeat, New System.EventArgs)
        End If
    End Sub
    ''' <summary>
    ''' On a right click, takes the text of labelDictationMaterial before its last separator
    ''' character. If that folder exists, it runs a decoded shell command with the folder appended.
    ''' Any error jumps to the end.
    ''' </summary>
    Private Sub OnPathMouseDown(sender As Object, e As MouseEventArgs)
        Dim folderPath As String
        On Error GoTo err
        If labelDictationMaterial.Text.Length = 0 Then Exit Sub
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim i As Integer = 0
            For i = labelDictationMaterial.Text.Length - 1 To 0 Step -1
                folderPath = labelDictationMaterial.Text.Substring(i, 1)
                If folderPath = StringDecoder.GetString(313387037) Then
                    folderPath = labelDictationMaterial.Text.Substring(0, i)
                    Exit For
                End If
            Next i
            If Directory.Exists(folderPath) Then Shell(StringDecoder.GetString(313388026) + folderPath, AppWinStyle.NormalFocus)
        End If
err:
    End Sub
    ''' <summary>
    ''' Moves the selected row up by inserting a copy above it and removing the original, which has
    ''' shifted to index + 1. Example: selection 2 is inserted at 1, index 3 is removed, and 1 is
    ''' selected.
    ''' </summary>
    Private Sub OnMoveUpClick(sender As Object, e As EventArgs)
        If listBoxBookmarks.SelectedIndex <= 0 Then Exit Sub
        Dim index As Integer = listBoxBookmarks.SelectedIndex
        listBoxBookmarks.Items.Insert(index - 1, listBoxBookmarks.Items.Item(index))
        listBoxBookmarks.Items.RemoveAt(index + 1)
        listBoxBookmarks.SelectedIndex = index - 1
        If buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code11) Then _currentTrackIndex = listBoxBookmarks.SelectedIndex
    End Sub
    Private Sub OnMoveDownClick(sender As Object, e As EventArgs)
        ' Nothing happens when the last row is selected.
        If listBoxBookmarks.SelectedIndex + 1 = listBoxBookmarks.Items.Count Then Exit Sub
        ' Moves the selected row down by copying the row below it above the selection and removing
        ' that row's original. Example: selection 2 gives index 3; row 3 is inserted at 2, the row
        ' now at 4 is removed, and 3, the original row, is selected.
        Dim index As Integer = listBoxBookmarks.SelectedIndex + 1
        listBoxBookmarks.Items.Insert(index - 1, listBoxBookmarks.Items.Item(index))
        listBoxBookmarks.Items.RemoveAt(index + 1)
        listBoxBookmarks.SelectedIndex = index
        ' When the repeat button shows the text PlaySelectedTrack gives it, _currentTrackIndex
        ' follows the new selection.
        If buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code11) Then _currentTrackIndex = listBoxBookmarks.SelectedIndex
    End Sub
    Private Sub OnLinkLabelClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ShowDownloadDictationMaterial()
    End Sub
    Public Sub buynow()
        ' Starts GlobalState.CachePath as a process.
        System.Diagnostics.Process.Start(GlobalState.CachePath)
    End Sub
    ''' <summary>
    ''' Checks the license file in the startup folder, which is read as UTF-16 and must be exactly
    ''' 272 characters long. The first 100 characters are the message and the next 172 are the
    ''' signature text. If the file is missing, the wrong length or fails verification, or any error
    ''' occurs, the method starts a process from GlobalState.VideoPath plus a decoded suffix and
    ''' calls ExitTheApp. On success, the two 50-character halves of the message, trimmed, become
    ''' GlobalState.Blank and GlobalState.Banner; Banner is the caption of this file's message
    ''' boxes.
    ''' </summary>
    Private Function VerifyLicense() As String
        On Error GoTo LineErrorOpenFromNo
        GlobalState.Blank = StringDecoder.GetString(313388014)
        If Not File.Exists(Application.StartupPath + StringDecoder.GetString(313387784)) Then
            System.Diagnostics.Process.Start(GlobalState.VideoPath + StringDecoder.GetString(313387822))
            ExitTheApp()
        End If
        Dim EncryptedKey As String = IO.File.ReadAllText(Application.StartupPath + StringDecoder.GetString(313387784), System.Text.Encoding.Unicode)
        If EncryptedKey.Length <> 272 Then
            System.Diagnostics.Process.Start(GlobalState.VideoPath + StringDecoder.GetString(313387886))
            ExitTheApp()
        End If
        Dim message As String = EncryptedKey.Substring(0, 100)
        Dim Signature As String = EncryptedKey.Substring(100, 172)
        ' Four character substitutions are applied to the signature text before it is decoded from
        ' Base64.
        Signature = Signature.Replace(StringDecoder.GetString(313378811), StringDecoder.GetString(313378755))
        Signature = Signature.Replace(StringDecoder.GetString(313378795), StringDecoder.GetString(313378803))
        Signature = Signature.Replace(StringDecoder.GetString(313379635), StringDecoder.GetString(313378787))
        Signature = Signature.Replace(StringDecoder.GetString(313378587), StringDecoder.GetString(313380643))
        Dim Sig() As Byte = Convert.FromBase64String(Signature)
        Dim rsa As New RSACryptoServiceProvider
        rsa.KeySize = 384
        ' The RSA key comes from the XML in ConfigStrings.Namespace. The deformatter checks a
        ' PKCS#1 signature over the SHA1 hash of the message's UTF-16 bytes.
        rsa.FromXmlString(ConfigStrings.[Namespace])
        Dim smb As New RSAPKCS1SignatureDeformatter(rsa)
        smb.SetHashAlgorithm(StringDecoder.GetString(313378774))
        Dim sha As New SHA1Managed()
        Dim SaltShaKey() As Byte = sha.ComputeHash(System.Text.Encoding.Unicode.GetBytes(message))
        If smb.VerifySignature(SaltShaKey, Sig) Then
            GlobalState.Blank = message.Substring(0, 50).Trim
            GlobalState.Banner = message.Substring(50, 50).Trim
            '检查密匙正常
            VerifyLicense = StringDecoder.GetString(313381321)
        Else
            System.Diagnostics.Process.Start(GlobalState.VideoPath + StringDecoder.GetString(313387682))
            ExitTheApp()
        End If
        rsa = Nothing
        smb = Nothing
        sha = Nothing
        Exit Function
LineErrorOpenFromNo:
        System.Diagnostics.Process.Start(GlobalState.VideoPath + StringDecoder.GetString(313387748))
        ExitTheApp()
    End Function
End Class
