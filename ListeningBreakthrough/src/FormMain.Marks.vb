' Sets and nudges the begin and end marks of a repeat clip against the Windows Media Player
' control's position, keeping the two time labels, GlobalState.StartPosition/EndPosition and the
' current bookmark row in step. Each of the four step routines works the same way. If its label
' does not yet start with a digit, it captures the play position. Otherwise it moves the mark 0.1
' second within a limit, then rewrites the row at _currentTrackIndex when both labels hold times.
' FormatTime and ParseTime convert between seconds and the label text, and new rows are built from
' that text. The remaining members set up paths and localized captions and open forms or URLs from
' menu handlers.
Imports System.Text
Imports WMPLib.WMPPlayState
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Moves the begin mark 0.1 second earlier, or takes the current play position when no begin
    ''' time is shown yet, then refreshes the bookmark row if the repeat conditions hold.
    ''' </summary>
    Private Sub RetractStart()

        ' Only the paused, playing and stopped states are handled; in any other player state the
        ' marks and labels stay as they are.
        If axWindowsMediaPlayer.playState = wmppsPaused Or axWindowsMediaPlayer.playState = wmppsPlaying Or axWindowsMediaPlayer.playState = wmppsStopped Then
            ' A label whose first character is not a digit still shows its caption instead of a
            ' time, so this press captures the play position and returns without stepping or
            ' touching the list.
            If Not IsNumeric(labelStartPosition.Text.Substring(0, 1)) Then
                GlobalState.StartPosition = axWindowsMediaPlayer.Ctlcontrols.currentPosition
                labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
                Exit Sub
            End If
            ' The 0.1 threshold keeps the begin time from going below zero: at 0.05 nothing
            ' changes, while 0.15 becomes about 0.05.
            If GlobalState.StartPosition >= 0.1 Then
                GlobalState.StartPosition = GlobalState.StartPosition - 0.1
                labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
            End If

            ' The row is rewritten only when both labels hold times, the repeat button shows the
            ' prefix plus CodeTable.Labels(CodeTable.Code11), and a track index is set. The first
            ' three tests use And, so all of them are evaluated; only the index test is
            ' short-circuited.
            If IsNumeric(labelStartPosition.Text.Substring(0, 1)) And IsNumeric(labelEndPosition.Text.Substring(0, 1)) And buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 Then
                ' The row must be selected first because listBoxBookmarks.Text returns the selected
                ' item's text.
                listBoxBookmarks.SelectedIndex = _currentTrackIndex
                ' _rowText holds the row's text while it is rebuilt.
                _rowText = listBoxBookmarks.Text
                ' all records whether the row starts with the three-character marker prefix, so
                ' the rewritten row keeps the same prefix it had.
                Dim all As Boolean
                If _rowText.Substring(0, 3) = Space(1) + StringDecoder.GetString(313387388) + Space(1) Then
                    all = True
                Else
                    all = False
                End If
                ' The first 24 characters are treated as prefix and times and are replaced;
                ' anything after them is the row's tail and is appended unchanged after the new
                ' times.
                If _rowText.Length > 24 Then
                    _rowText = _rowText.Substring(24)
                    If all = True Then
                        ' When _isBookmarkPlaying is False, the boxes change but the list row keeps its
                        ' old times.
                        If _isBookmarkPlaying = True Then

                            ' The marker prefix is written back in front of the current label
                            ' times, followed by the tail taken from the old row.
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            ' Unmarked rows get three spaces as prefix, so the 24-character cut
                            ' stays aligned with marked rows.
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If

                    End If
                Else
                    ' A row of 24 characters or fewer has no tail, so only the prefix and the two
                    ' times are written.
                    If all = True Then
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If

                    End If
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicks go to AdvanceStart with mode 0, the only mode value that actually moves the begin
    ''' time.
    ''' </summary>
    Private Sub OnAdvanceStartClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdvanceStart(0)
    End Sub

    ''' <summary>
    ''' Key presses are handled the same as clicks; the key pressed is not inspected.
    ''' </summary>
    Private Sub OnAdvanceStartKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        AdvanceStart(0)
    End Sub
    ''' <summary>
    ''' Moves the begin mark 0.1 second later when the step still fits. With mode other than 0, a
    ''' fitting step only reformats the label from StartPosition and leaves the value as it is.
    ''' </summary>
    Private Sub AdvanceStart(ByVal mode As Int16)
        If axWindowsMediaPlayer.playState = wmppsPaused Or axWindowsMediaPlayer.playState = wmppsPlaying Or axWindowsMediaPlayer.playState = wmppsStopped Then
            If Not IsNumeric(labelStartPosition.Text.Substring(0, 1)) Then
                GlobalState.StartPosition = axWindowsMediaPlayer.Ctlcontrols.currentPosition
                labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
                Exit Sub
            End If
            ' With an end time set, the begin time advances only while the step keeps it at or below
            ' the end time. Without one, the media duration is the limit.
            If IsNumeric(labelEndPosition.Text.Substring(0, 1)) Then
                ' With begin at 10.0 and end at 10.05, the step would give 10.1, which is past the
                ' end, so nothing changes. Begin may reach end but not pass it.
                If GlobalState.StartPosition + 0.1 <= GlobalState.EndPosition Then

                    If mode = 0 Then
                        GlobalState.StartPosition += 0.1
                    End If
                    labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
                End If
            Else
                ' Without an end mark, the loaded media's duration is the upper limit for the
                ' begin time.
                If GlobalState.StartPosition + 0.1 <= axWindowsMediaPlayer.currentMedia.duration Then
                    If mode = 0 Then
                        GlobalState.StartPosition += 0.1
                    End If
                    labelStartPosition.Text = FormatTime(CDec(GlobalState.StartPosition))
                End If

            End If

            ' Same row rebuild as in RetractStart, run after the step even when the step was
            ' refused.
            If IsNumeric(labelStartPosition.Text.Substring(0, 1)) And IsNumeric(labelEndPosition.Text.Substring(0, 1)) And buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 Then
                listBoxBookmarks.SelectedIndex = _currentTrackIndex
                ' The row must be selected first, because ListBox.Text returns the selected item's
                ' text.
                _rowText = listBoxBookmarks.Text
                Dim all As Boolean
                If _rowText.Substring(0, 3) = Space(1) + StringDecoder.GetString(313387388) + Space(1) Then
                    all = True
                Else
                    all = False
                End If
                ' Rows longer than 24 characters keep their tail; shorter ones are rebuilt from
                ' the prefix and times only.
                If _rowText.Length > 24 Then
                    _rowText = _rowText.Substring(24)
                    If all = True Then
                        If _isBookmarkPlaying = True Then

                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If

                    End If
                Else
                    If all = True Then
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If

                    End If
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' Click handler for stepping the end mark back.
    ''' </summary>
    Private Sub OnRetractEndClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RetractEnd()
    End Sub

    ''' <summary>
    ''' Key presses step the end mark back exactly like a click, whatever key was pressed.
    ''' </summary>
    Private Sub OnRetractEndKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        RetractEnd()
    End Sub
    ''' <summary>
    ''' Moves the end mark 0.1 second earlier, or captures the current play position when no end
    ''' time is shown, then refreshes the current bookmark row.
    ''' </summary>
    Private Sub RetractEnd()

        If axWindowsMediaPlayer.playState = wmppsPaused Or axWindowsMediaPlayer.playState = wmppsPlaying Or axWindowsMediaPlayer.playState = wmppsStopped Then
            ' A caption instead of a time means this is the first press, so the end is set to the
            ' play position and the routine returns.
            If Not IsNumeric(labelEndPosition.Text.Substring(0, 1)) Then
                GlobalState.EndPosition = axWindowsMediaPlayer.Ctlcontrols.currentPosition
                labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
                Exit Sub
            End If
            ' With a begin time set, the end time only moves back while the step keeps it at or
            ' above the begin time.
            If IsNumeric(labelStartPosition.Text.Substring(0, 1)) Then
                ' With begin at 5.0 and end at 5.05, the step would give 4.95, which is below
                ' begin, so the end stays. The two marks may meet but not cross.
                If GlobalState.EndPosition - 0.1 >= GlobalState.StartPosition Then

                    GlobalState.EndPosition -= 0.1
                    labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))

                End If
            Else
                ' Without a begin mark, the strict comparison keeps the end above zero: 0.1 itself
                ' does not step, while 0.15 becomes about 0.05.
                If GlobalState.EndPosition > 0.1 Then

                    GlobalState.EndPosition -= 0.1
                    labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))

                End If
            End If

            ' Same repeat-mode row rebuild as the other step routines, using the label text just
            ' written.
            If IsNumeric(labelStartPosition.Text.Substring(0, 1)) And IsNumeric(labelEndPosition.Text.Substring(0, 1)) And buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 Then
                listBoxBookmarks.SelectedIndex = _currentTrackIndex
                _rowText = listBoxBookmarks.Text
                Dim all As Boolean
                If _rowText.Substring(0, 3) = Space(1) + StringDecoder.GetString(313387388) + Space(1) Then
                    all = True
                Else
                    all = False
                End If
                ' The 24-character cut separates the prefix and times from the tail that is kept.
                If _rowText.Length > 24 Then
                    _rowText = _rowText.Substring(24)
                    If all = True Then
                        If _isBookmarkPlaying = True Then

                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If

                    End If
                Else
                    If all = True Then
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If

                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Click handler for stepping the end mark forward.
    ''' </summary>
    Private Sub OnAdvanceEndClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AdvanceEnd()
    End Sub

    ''' <summary>
    ''' Key presses step the end mark forward exactly like a click.
    ''' </summary>
    Private Sub OnAdvanceEndKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        AdvanceEnd()
    End Sub
    ''' <summary>
    ''' Moves the end mark 0.1 second later, up to the media duration. No check against the begin
    ''' mark is needed, because moving the end later cannot cross it.
    ''' </summary>
    Private Sub AdvanceEnd()

        If axWindowsMediaPlayer.playState = wmppsPaused Or axWindowsMediaPlayer.playState = wmppsPlaying Or axWindowsMediaPlayer.playState = wmppsStopped Then
            ' The first press captures the play position as the end time, then the routine
            ' returns.
            If Not IsNumeric(labelEndPosition.Text.Substring(0, 1)) Then
                GlobalState.EndPosition = axWindowsMediaPlayer.Ctlcontrols.currentPosition
                labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
                Exit Sub
            End If
            ' With a 60-second medium and end at 59.95, the step would give 60.05, which is past
            ' the duration, so the end stays.
            If GlobalState.EndPosition + 0.1 <= axWindowsMediaPlayer.currentMedia.duration Then
                GlobalState.EndPosition += 0.1
                labelEndPosition.Text = FormatTime(CDec(GlobalState.EndPosition))
            End If

            ' Rewrites the current row with the new end time under the same conditions used by the
            ' other three step routines.
            If IsNumeric(labelStartPosition.Text.Substring(0, 1)) And IsNumeric(labelEndPosition.Text.Substring(0, 1)) And buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code11) AndAlso _currentTrackIndex > -1 Then
                listBoxBookmarks.SelectedIndex = _currentTrackIndex
                _rowText = listBoxBookmarks.Text
                Dim all As Boolean
                If _rowText.Substring(0, 3) = Space(1) + StringDecoder.GetString(313387388) + Space(1) Then
                    all = True
                Else
                    all = False
                End If
                If _rowText.Length > 24 Then
                    _rowText = _rowText.Substring(24)
                    If all = True Then
                        If _isBookmarkPlaying = True Then

                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text + _rowText

                        End If

                    End If
                Else
                    If all = True Then
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(1) + StringDecoder.GetString(313387388) + Space(1) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If
                    Else
                        If _isBookmarkPlaying = True Then
                            listBoxBookmarks.Items(_currentTrackIndex) = Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text

                        End If

                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills GlobalState.Connection with product name, full title, application path and data path,
    ''' and picks a theme text. On Error Resume Next skips any failing statement and runs the rest.
    ''' </summary>
    Private Sub InitializePaths()
        On Error Resume Next
        GlobalState.Connection.ProductName = GlobalState.Banner
        ' The theme is Footer unless ToolTipText equals the decoded string, in which case it is
        ' Tagline.
        If GlobalState.ToolTipText <> StringDecoder.GetString(313380688) Then

            GlobalState.Theme = GlobalState.Footer
        Else

            GlobalState.Theme = GlobalState.Tagline
        End If

        ' FullTitle is built from ProductName, so ProductName must be assigned above before this
        ' line runs.
        GlobalState.Connection.FullTitle = GlobalState.Connection.ProductName + StringDecoder.GetString(313387238) + VersionInfo.BuildText


        GlobalState.Connection.AppPath = System.Windows.Forms.Application.StartupPath

        ' If StartupPath ends in the decoded character, that one trailing character is removed, so
        ' DataPath is formed by appending directly to AppPath.
        If GlobalState.Connection.AppPath.Substring(GlobalState.Connection.AppPath.Length - 1, 1) = StringDecoder.GetString(313387037) Then

            GlobalState.Connection.AppPath = GlobalState.Connection.AppPath.Substring(0, GlobalState.Connection.AppPath.Length - 1)
        End If
        ' DataPath depends on AppPath, so it has to come after the trimming step.
        GlobalState.Connection.DataPath = GlobalState.Connection.AppPath + StringDecoder.GetString(313387029)

    End Sub
    Private Sub OnCheckUpdateClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' ShowDialog is modal: the main form waits until the update form is closed.
        FormUpdate.ShowDialog()
    End Sub
    Private Sub OnHelpOnlineClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Process.Start with a URL hands it to the shell's default handler; failures are not
        ' caught here.
        System.Diagnostics.Process.Start(GlobalState.OnlineHelpUrl)
    End Sub

    Private Sub OnForumClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start(GlobalState.ForumUrl)
    End Sub
    Private Sub OnDeactivateClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the deactivation form modally, unlike the activation form, which is shown
        ' non-modally.
        FormDeactivate.ShowDialog()
    End Sub

    Private Sub OnAppSiteClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start(GlobalState.AppSiteUrl)
    End Sub
    Private Sub OnBuyNowClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Buy-now handling is delegated to buynow.
        buynow()
    End Sub


    Private Sub OnRegisterClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This is the only difference from OnFreeActivateClick: both open FormActivate, so the flag must be
        ' set before Show.
        GlobalState.IsEnabled = False
        ' Show is non-modal, so this handler returns while FormActivate stays open.
        FormActivate.Show()

    End Sub
    Private Sub OnDownloadDictationMaterialClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Show is non-modal, so the download form stays open while the main form remains usable.
        FormDownloadDictationMaterial.Show()
    End Sub
    Private Sub OnFreeActivateClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        GlobalState.IsEnabled = True
        FormActivate.Show()
    End Sub
    Private Sub OnCompanyNameClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens GlobalState.CompanyUrl through the shell, like the other link handlers.
        System.Diagnostics.Process.Start(GlobalState.CompanyUrl)
    End Sub
    ''' <summary>
    ''' Writes every menu, button, label and tooltip caption from CodeTable.Labels, some with a
    ''' decoded prefix. Calling it again re-applies whatever the table holds at that moment.
    ''' </summary>
    Private Sub ApplyLabelTexts()
        menuFile.Text = CodeTable.Labels(CodeTable.Code34)
        menuFileOpenDictationMaterial.Text = CodeTable.Labels(CodeTable.Code49)
        menuFileImportBookmark.Text = CodeTable.Labels(CodeTable.Code29)
        menuBookmarkRepeat.Text = CodeTable.Labels(CodeTable.Code40)
        menuFileOpenDictation.Text = CodeTable.Labels(CodeTable.Code32) + StringDecoder.GetString(313378002)
        menuFileExit.Text = CodeTable.Labels(CodeTable.Code55) + StringDecoder.GetString(313378002)
        menuFileSaveDictationAs.Text = CodeTable.Labels(CodeTable.Code48)
        menuHelp.Text = CodeTable.Labels(CodeTable.Code37)
        menuHelpOnline.Text = CodeTable.Labels(CodeTable.Code38)
        menuFileLanguage.Text = CodeTable.Labels(CodeTable.Code35)
        menuHelpCheckUpdate.Text = CodeTable.Labels(CodeTable.Code12)
        menuHelpForum.Text = CodeTable.Labels(CodeTable.Code80)
        menuHelpAppSite.Text = CodeTable.Labels(CodeTable.Code68)
        menuFileDownloadDictationMaterial.Text = CodeTable.Labels(CodeTable.Code26)
        linkLabelDownloadDictationMaterial.Text = CodeTable.Labels(CodeTable.Code26)
        toolTip.SetToolTip(linkLabelDownloadDictationMaterial, CodeTable.Labels(CodeTable.Code20))
        menuHelpBuyNow.Text = CodeTable.Labels(CodeTable.Code9)
        menuHelpActivate.Text = CodeTable.Labels(CodeTable.Code51)
        menuHelpDeactivate.Text = CodeTable.Labels(CodeTable.Code10)
        menuFileExportBookmarkAs.Text = CodeTable.Labels(CodeTable.Code36)
        ' The company menu item shows GlobalState.Edition instead of a table label.
        menuCompanyName.Text = GlobalState.Edition
        buttonStartPosition.Text = StringDecoder.GetString(313387013) + CodeTable.Labels(CodeTable.Code61)
        toolTip.SetToolTip(buttonStartPosition, CodeTable.Labels(CodeTable.Code18))
        buttonEndPosition.Text = StringDecoder.GetString(313387058) + CodeTable.Labels(CodeTable.Code28)
        toolTip.SetToolTip(buttonEndPosition, CodeTable.Labels(CodeTable.Code19))
        ' buttonRepeat gets the Code52 caption, not the Code11 one the step routines compare
        ' against. Unless those labels are equal, bookmark rows are not rewritten until the
        ' button's text is changed again.
        buttonRepeat.Text = StringDecoder.GetString(313387335) + CodeTable.Labels(CodeTable.Code52)
        toolTip.SetToolTip(comboBoxRepeatTimes, CodeTable.Labels(CodeTable.Code53) + StringDecoder.GetString(313378671) + CodeTable.Labels(CodeTable.Code2))
        buttonNextClip.Text = StringDecoder.GetString(313378570) + CodeTable.Labels(CodeTable.Code3)
        toolTip.SetToolTip(buttonNextClip, CodeTable.Labels(CodeTable.Code5))
        buttonClearAll.Text = StringDecoder.GetString(313378601) + CodeTable.Labels(CodeTable.Code16)
        toolTip.SetToolTip(buttonClearAll, CodeTable.Labels(CodeTable.Code16))
        toolTip.SetToolTip(listBoxBookmarks, CodeTable.Labels(CodeTable.Code24))
        toolTip.SetToolTip(labelShowRepeatTimes, CodeTable.Labels(CodeTable.Code44))
        toolTip.SetToolTip(buttonStartToRight, CodeTable.Labels(CodeTable.Code45))
        toolTip.SetToolTip(buttonEndToLeft, CodeTable.Labels(CodeTable.Code42))
        toolTip.SetToolTip(buttonStartToLeft, CodeTable.Labels(CodeTable.Code43))
        ' Resetting both time labels to captions means the next step press captures the play
        ' position again, unless a caption begins with a digit.
        labelStartPosition.Text = CodeTable.Labels(CodeTable.Code59)
        labelEndPosition.Text = CodeTable.Labels(CodeTable.Code27)
        buttonAddBookmark.Text = CodeTable.Labels(CodeTable.Code7)
        buttonPlay.Text = CodeTable.Labels(CodeTable.Code52)
        groupBoxBookmark.Text = CodeTable.Labels(CodeTable.Code15)
        labelDictationMaterial.Text = CodeTable.Labels(CodeTable.Code4)
        menuBookmarkUp.Text = CodeTable.Labels(CodeTable.Code62)
        menuBookmarkClear.Text = CodeTable.Labels(CodeTable.Code25)
        menuHelpAbout.Text = CodeTable.Labels(CodeTable.Code40)
        labelPlayingTime.Text = CodeTable.Labels(CodeTable.Code31)
        buttonImportBookmark.Text = StringDecoder.GetString(313387055) + CodeTable.Labels(CodeTable.Code39)
        toolTip.SetToolTip(buttonImportBookmark, CodeTable.Labels(CodeTable.Code41))
        buttonExportBookmark.Text = StringDecoder.GetString(313387058) + CodeTable.Labels(CodeTable.Code30)
        toolTip.SetToolTip(buttonExportBookmark, CodeTable.Labels(CodeTable.Code31))
        labelVolume.Text = CodeTable.Labels(CodeTable.Code63)
        toolTip.SetToolTip(labelProgressBack, CodeTable.Labels(CodeTable.Code14))
        LabelSpeed.Text = CodeTable.Labels(CodeTable.Code58)
        toolTip.SetToolTip(numericUpDownPlayingSpeed, CodeTable.Labels(CodeTable.Code13))
        buttonPlay.ToolTipText = CodeTable.Labels(CodeTable.Code50)
        buttonStop.ToolTipText = CodeTable.Labels(CodeTable.Code60)
        toolTip.SetToolTip(numericUpDownPlayingSpeed, CodeTable.Labels(CodeTable.Code13))
        buttonOpenDictation.Text = StringDecoder.GetString(313387044) + CodeTable.Labels(CodeTable.Code47)
        toolTip.SetToolTip(buttonOpenDictation, CodeTable.Labels(CodeTable.Code48))
        buttonSaveDictation.Text = StringDecoder.GetString(313387089) + CodeTable.Labels(CodeTable.Code54)
        toolTip.SetToolTip(buttonSaveDictation, CodeTable.Labels(CodeTable.Code56))
        toolTip.SetToolTip(labelTextBoxDictationVisible, CodeTable.Labels(CodeTable.Code57))
        ' An empty dictation box gets the default two-part text, and that trimmed text is
        ' remembered in _lastDefaultText.
        If textBoxDictation.Text.Length = 0 Then
            textBoxDictation.Text = CodeTable.Labels(CodeTable.Code64) + StringDecoder.GetString(313387086) + CodeTable.Labels(CodeTable.Code65)
            _lastDefaultText = textBoxDictation.Text.Trim()
        End If
        ' A box still holding the last default text, ignoring surrounding spaces, is refreshed to
        ' the current labels; text the user typed is left alone.
        If textBoxDictation.Text.Trim() = _lastDefaultText Then
            textBoxDictation.Text = CodeTable.Labels(CodeTable.Code64) + StringDecoder.GetString(313387086) + CodeTable.Labels(CodeTable.Code65)
            _lastDefaultText = textBoxDictation.Text.Trim()
        End If
    End Sub
    ''' <summary>
    ''' Turns a count of seconds into hours, minutes, two-digit seconds and one fraction digit,
    ''' joined by decoded separators. The intermediate values live in form fields, so they are
    ''' overwritten on every call.
    ''' </summary>
    Private Function FormatTime(ByVal strTime As Decimal) As String
        ' Int floors the quotient. With 3725.46 the hours are 1, and 125.46 seconds remain after
        ' the subtraction below.
        _hours = Convert.ToInt64(Int(strTime / 3600))
        _hoursText = CStr(_hours)
        _hoursText = StringDecoder.GetString(313377947) + _hoursText
        ' Prefixing the decoded string and keeping the last two characters gives a two-character
        ' field. Hours above 99 keep only their last two digits.
        _hoursText = _hoursText.Substring(_hoursText.Length - 2, 2)


        strTime = strTime - _hours * 3600

        ' The minutes come from what is left after the hours: 125.46 gives 2 minutes and 5.46
        ' seconds.
        _minutes = Convert.ToInt64(Int(strTime / 60))
        _minutesText = CStr(_minutes)
        _minutesText = StringDecoder.GetString(313377947) + _minutesText
        _minutesText = _minutesText.Substring(_minutesText.Length - 2, 2)

        ' Seconds are taken with Mod on the Decimal, so any fraction survives into the text split
        ' below, written with a period whatever the locale.
        _seconds = strTime Mod 60
        _secondsText = _seconds.ToString(Globalization.CultureInfo.InvariantCulture)
        ' The search tells whole seconds apart from values that carry a fraction, so the text can
        ' be split into whole and fractional parts.
        Dim dotIndex As Integer = _secondsText.IndexOf(StringDecoder.GetString(313378671))
        If (dotIndex > -1) Then
            _secondsParts = _secondsText.Split(".")
        Else
            ' This branch writes into the existing _secondsParts array, so that array must already
            ' hold at least two elements.
            _secondsParts(0) = _secondsText
            _secondsParts(1) = StringDecoder.GetString(313377947)
        End If
        _secondsParts(0) = StringDecoder.GetString(313377947) + _secondsParts(0)
        _secondsParts(0) = _secondsParts(0).Substring(_secondsParts(0).Length - 2, 2)
        ' Appending the decoded string and keeping the first character gives exactly one fraction
        ' digit, which is truncated, not rounded: 5.46 gives 4.
        _secondsParts(1) = _secondsParts(1) + StringDecoder.GetString(313378010)
        _secondsParts(1) = _secondsParts(1).Substring(0, 1)
        FormatTime = _hoursText + StringDecoder.GetString(313380482) + _minutesText + StringDecoder.GetString(313380482) + _secondsParts(0) + StringDecoder.GetString(313378671) + _secondsParts(1)
    End Function
    ''' <summary>
    ''' Reads label text by fixed positions: hours at 0–1, minutes at 3–4, seconds from 6 to the
    ''' end. An input such as 01:02:05.4 gives 3600 + 120 + 5.4 = 3725.4.
    ''' </summary>
    Private Function ParseTime(ByVal strTime As String) As Decimal

        Dim hourSeconds As Integer
        Dim hoursText As String
        hoursText = strTime.Substring(0, 2)

        hourSeconds = CInt(hoursText) * 3600

        Dim minuteSeconds As Integer
        Dim minutesText As String
        minutesText = strTime.Substring(3, 2)

        minuteSeconds = CInt(minutesText) * 60

        Dim secondsValue As Decimal
        Dim secondsText As String
        ' Everything from position 6 on is parsed with the invariant culture, so the fraction must
        ' use a period.
        secondsText = strTime.Substring(6)

        secondsValue = Decimal.Parse(secondsText, Globalization.CultureInfo.InvariantCulture)

        ParseTime = hourSeconds + minuteSeconds + secondsValue
    End Function
    ''' <summary>
    ''' Adds a row for the current marks only when both labels hold times. The new row has a
    ''' three-space prefix and no tail, and duplicate rows are not checked for.
    ''' </summary>
    Private Sub OnAddEntryClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not IsNumeric(labelStartPosition.Text.Substring(0, 1)) Or Not IsNumeric(labelEndPosition.Text.Substring(0, 1)) Then
            Exit Sub
        End If

        listBoxBookmarks.Items.Add(Space(3) + labelStartPosition.Text + StringDecoder.GetString(313379635) + labelEndPosition.Text)

    End Sub

    Private Sub OnListBoxClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A click on the list replays the selected row through PlaySelectedTrack, passing the list
        ' box as sender.
        PlaySelectedTrack(listBoxBookmarks, New System.EventArgs())
    End Sub
End Class
