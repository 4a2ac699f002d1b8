Imports WMPLib.WMPPlayState

''' <summary>
''' A FormMain as the licence check and Load leave it (activated), never shown, with a 10 s recording
''' in a temporary folder. Shared by the player, bookmark and dictation tests.
''' </summary>
Public MustInherit Class FormFixture
    Implements IDisposable

    Protected ReadOnly Form As FormMain
    Protected ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "lb-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Wav As String
    Private ReadOnly _labels As String() = CType(CodeTable.Labels.Clone(), String())
    Private ReadOnly _defaultInstance As Boolean

    Protected Sub New(Optional ByVal defaultInstance As Boolean = False)
        Directory.CreateDirectory(Dir)
        Wav = MakeWav(Path.Combine(Dir, "lesson.wav"), 10)
        GlobalState.ToolTipText = StringDecoder.GetString(313380688)
        GlobalState.LicenseKey = Dir & Path.DirectorySeparatorChar
        GlobalState.BookmarkFile = String.Empty
        GlobalState.DictationFile = String.Empty
        ' The repeat button's idle and looping texts come from the language file's labels.
        CodeTable.Labels(CodeTable.Code52) = "Repeat"
        CodeTable.Labels(CodeTable.Code11) = "Looping"
        _defaultInstance = defaultInstance
        Form = If(defaultInstance, Global.ListeningBreakthrough.My.MyProject.Forms.FormMain, New FormMain())
        Invoke(Form, "InitializePaths")
        Invoke(Form, "PopulateItemList")
        SetField(Form, "_currentTrackIndex", -1)
        SetField(Form, "_stopRequest", String.Empty)
        SetField(Form, "_isLoadFinished", True)
        Form.buttonRepeat.Text = Idle
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Disarm()
        Form.buttonRepeat.Text = Idle
        Form.timerRepeat.Enabled = False
        Player.Ctlcontrols.stop()
        If _defaultInstance Then
            Global.ListeningBreakthrough.My.MyProject.Forms.FormAddNote = Nothing
            Global.ListeningBreakthrough.My.MyProject.Forms.FormMain = Nothing
        Else
            Form.Dispose()
        End If
        GlobalState.ToolTipText = Nothing : GlobalState.LicenseKey = Nothing : GlobalState.DataFolder = Nothing
        GlobalState.BookmarkFile = Nothing : GlobalState.DictationFile = Nothing : GlobalState.MediaFile = Nothing
        GlobalState.StartPosition = 0 : GlobalState.EndPosition = 0 : GlobalState.Theme = Nothing
        GlobalState.SelectedBookmarkIndex = 0 : GlobalState.SelectedBookmark = Nothing : GlobalState.IsEnabled = False
        GlobalState.Connection = Nothing : GlobalState.Placement = Nothing
        Array.Copy(_labels, CodeTable.Labels, _labels.Length)
        Directory.Delete(Dir, True)
    End Sub

    Protected ReadOnly Property Idle As String
        Get
            Return StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code52)
        End Get
    End Property

    Protected ReadOnly Property Looping As String
        Get
            Return StringDecoder.GetString(313387335) & CodeTable.Labels(CodeTable.Code11)
        End Get
    End Property

    Protected ReadOnly Property Player As AxWMPLib.AxWindowsMediaPlayer
        Get
            Return Form.axWindowsMediaPlayer
        End Get
    End Property

    Protected Property Position As Double
        Get
            Return Player.Ctlcontrols.currentPosition
        End Get
        Set(ByVal value As Double)
            Player.Ctlcontrols.currentPosition = value
        End Set
    End Property

    Protected Shared Sub Click(ByVal target As Object)
        If TypeOf target Is ToolStripItem Then DirectCast(target, ToolStripItem).PerformClick() Else Invoke(target, "OnClick", EventArgs.Empty)
    End Sub

    Protected Function Named(ByVal name As String) As Control
        Return Form.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Plays the recording and pauses it, so the position holds still.</summary>
    Protected Sub OpenPaused()
        Form.ToPlay(Wav)
        Player.Ctlcontrols.pause()
    End Sub

    ''' <summary>Marks start and end with the two buttons at the given player positions.</summary>
    Protected Sub Mark(ByVal startAt As Double, ByVal endAt As Double)
        Position = startAt
        Click(Form.buttonStartPosition)
        Position = endAt
        Click(Form.buttonEndPosition)
    End Sub
End Class

Public Class PlayerTests
    Inherits FormFixture

    <Fact>
    Public Sub Open_PlaysChosenRecording()
        ' Mono's file dialog cannot be answered reliably here, so this starts at the open handler's last call.
        Form.ToPlay(Wav)
        Assert.Equal(Wav, Player.URL)
        Assert.Equal(wmppsPlaying, Player.playState)
        Assert.Equal(2, CInt(Form.buttonPlay.Tag))
        Assert.True(Form.timerProgressTop.Enabled)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Open_InTrial_AcceptsOnlyTheExpectedFile(ByVal expectedName As Boolean)
        GlobalState.DataFolder = StringDecoder.GetString(313381669)    ' as InitializeResourcePaths sets it (Minor 86)
        Dim chosen As String = If(expectedName, MakeWav(Path.Combine(Dir, GlobalState.DataFolder), 10), Wav)
        Assert.Equal(expectedName, CBool(Invoke(Form, "IsExpectedTrackFile", chosen)))
    End Sub

    <Fact>
    Public Sub PlayButton_PausesAndResumes()
        Form.ToPlay(Wav)
        Form.buttonPlay.PerformClick()
        Assert.Equal(wmppsPaused, Player.playState)
        Form.buttonPlay.PerformClick()
        Assert.Equal(wmppsPlaying, Player.playState)
    End Sub

    <Fact>
    Public Sub StopButton_StopsEvenWhileLooping()
        Form.ToPlay(Wav)
        Click(Form.buttonRepeat)
        Form.buttonStop.PerformClick()
        Assert.Equal(wmppsStopped, Player.playState)
        Assert.Equal(Idle, Form.buttonRepeat.Text)
        Assert.False(Form.timerRepeat.Enabled)
        Assert.Equal(Form.labelProgressBack.Left, Form.labelProgressTop.Left)
    End Sub

    <Fact>
    Public Sub SpeedBox_SetsRate()
        Form.ToPlay(Wav)
        Form.numericUpDownPlayingSpeed.Value = -3
        Assert.Equal(0.7, Player.settings.rate, 6)
    End Sub

    <Theory>
    <InlineData(True, 30)>
    <InlineData(False, 50)>
    Public Sub VolumeBox_SetsVolumeOnlyAfterLoad(ByVal loaded As Boolean, ByVal expected As Integer)
        SetField(Form, "_isLoadFinished", loaded)
        Player.settings.volume = 50
        Form.numericUpDownVolume.Value = 3
        Assert.Equal(expected, Player.settings.volume)
    End Sub

    <Fact>
    Public Sub ProgressTimer_MovesKnobWithPosition()
        OpenPaused()
        Position = 2.5
        Invoke(Form.timerProgressTop, "OnTick", EventArgs.Empty)
        Assert.Equal(Form.labelProgressBack.Left + 60, Form.labelProgressTop.Left)   ' 240 px * 2.5 / 10
    End Sub

    <Fact>
    Public Sub ClickOnBar_Seeks()
        OpenPaused()
        Invoke(Form.labelProgressBack, "OnMouseDown", Mouse(MouseButtons.Left, 180))
        Invoke(Form.labelProgressBack, "OnMouseUp", Mouse(MouseButtons.Left, 180))
        Assert.Equal(7.5, Position, 3)
    End Sub

    <Theory>
    <InlineData(60, 5.0)>
    <InlineData(1000, 10.0)>
    <InlineData(-1000, 0.0)>
    Public Sub DragKnob_SeeksWithinBar(ByVal moveBy As Integer, ByVal expected As Double)
        OpenPaused()
        Position = 2.5
        Invoke(Form.timerProgressTop, "OnTick", EventArgs.Empty)
        Invoke(Form.labelProgressTop, "OnMouseDown", Mouse(MouseButtons.Left, 4))
        Invoke(Form.labelProgressTop, "OnMouseMove", Mouse(MouseButtons.Left, 4 + moveBy))
        Invoke(Form.labelProgressTop, "OnMouseUp", Mouse(MouseButtons.Left, 4 + moveBy))
        Assert.Equal(expected, Position, 3)
    End Sub

    <Fact>
    Public Sub MarkButtons_TakePlayerPosition()
        OpenPaused()
        Mark(3.0, 6.5)
        Assert.Equal(3.0, GlobalState.StartPosition, 6)
        Assert.Equal(6.5, GlobalState.EndPosition, 6)
        Assert.True(Char.IsDigit(Form.labelStartPosition.Text(0)) And Char.IsDigit(Form.labelEndPosition.Text(0)))
    End Sub

    <Theory>
    <InlineData("buttonStartToLeft", 2.0, 5.0, 1.9, 5.0)>
    <InlineData("buttonStartToLeft", 0.05, 5.0, 0.05, 5.0)>
    <InlineData("buttonStartToRight", 2.0, 5.0, 2.1, 5.0)>
    <InlineData("buttonStartToRight", 5.0, 5.0, 5.0, 5.0)>
    <InlineData("buttonEndToLeft", 2.0, 5.0, 2.0, 4.9)>
    <InlineData("buttonEndToLeft", 2.0, 2.0, 2.0, 2.0)>
    <InlineData("buttonEndToRight", 2.0, 5.0, 2.0, 5.1)>
    <InlineData("buttonEndToRight", 2.0, 9.95, 2.0, 9.95)>
    Public Sub ArrowButtons_NudgeMarksWithinBounds(ByVal button As String, ByVal startAt As Double, ByVal endAt As Double,
                                                   ByVal newStart As Double, ByVal newEnd As Double)
        OpenPaused()
        Mark(startAt, endAt)
        Click(Named(button))
        Assert.Equal(newStart, GlobalState.StartPosition, 6)
        Assert.Equal(newEnd, GlobalState.EndPosition, 6)
    End Sub

    <Theory>
    <InlineData("buttonStartToRight", "labelStartPosition")>
    <InlineData("buttonEndToLeft", "labelEndPosition")>
    Public Sub ArrowButtons_ShowTimeInMarkLayout(ByVal button As String, ByVal box As String)
        OpenPaused()
        Mark(2.0, 5.0)
        Click(Named(button))
        Dim value As Double = If(box = "labelStartPosition", GlobalState.StartPosition, GlobalState.EndPosition)
        Assert.Equal(Invoke(Form, "FormatTime", CDec(value)), Named(box).Text)
    End Sub

    <Theory>
    <InlineData(2.0, 5.0, False)>
    <InlineData(6.0, 3.0, False)>
    <InlineData(2.0, 5.0, True)>
    Public Sub RepeatButton_LoopsFromStartMark(ByVal startAt As Double, ByVal endAt As Double, ByVal stoppedFirst As Boolean)
        OpenPaused()
        Mark(startAt, endAt)
        If stoppedFirst Then Player.Ctlcontrols.stop()
        Click(Form.buttonRepeat)
        Assert.Equal(Looping, Form.buttonRepeat.Text)
        Assert.True(Form.timerRepeat.Enabled)
        Assert.Equal(Math.Min(startAt, endAt), GlobalState.StartPosition, 6)
        Assert.Equal(Math.Max(startAt, endAt), GlobalState.EndPosition, 6)
        Assert.InRange(Position, Math.Min(startAt, endAt), Math.Min(startAt, endAt) + 0.5)
        Click(Form.buttonRepeat)
        Assert.Equal(Idle, Form.buttonRepeat.Text)
        Assert.False(Form.timerRepeat.Enabled)
    End Sub

    ' The count box holds the program's own (hidden) entries, so N passes are set as the timer leaves them.
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub RepeatTimer_AtEndMark_SeeksBackUntilCountReached(ByVal countReached As Boolean)
        OpenPaused()
        Mark(2.0, 5.0)
        Click(Form.buttonRepeat)
        If countReached Then SetField(Form, "_repeatCount", CLng(CInt(Form.comboBoxRepeatTimes.Text)))
        Position = 5.0
        Invoke(Form.timerRepeat, "OnTick", EventArgs.Empty)
        Assert.Equal(Not countReached, Form.timerRepeat.Enabled)
        Assert.Equal(If(countReached, Idle, Looping), Form.buttonRepeat.Text)
        Assert.Equal(If(countReached, 5.0, 2.0), Position, 3)
        If Not countReached Then Assert.Equal("2", Form.labelShowRepeatTimes.Text)
    End Sub

    <Fact>
    Public Sub NextClip_MovesSegmentByItsLength()
        OpenPaused()
        Mark(2.0, 5.0)
        Click(Form.buttonRepeat)
        Click(Form.buttonNextClip)
        Assert.Equal(5.0, GlobalState.StartPosition, 6)
        Assert.Equal(8.0, GlobalState.EndPosition, 6)
        Assert.Equal(Looping, Form.buttonRepeat.Text)
        Assert.Equal(5.0, Position, 3)
    End Sub
End Class
