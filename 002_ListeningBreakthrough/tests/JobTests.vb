Imports System.Reflection
Imports ListeningBreakthrough

''' <summary>
''' One short test a job, through the handler each control calls. The licence check stays in force:
''' FormMain is never shown (its Load runs the check); the tests set only what the check would leave.
''' </summary>
Public Class JobTests
    Private Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    Private Shared Function Wav(seconds As Integer) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".wav")
        Dim rate As Integer = 8000, data As Integer = rate * seconds
        Using w As New BinaryWriter(File.Create(path))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + data) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(data) : w.Write(New Byte(data - 1) {})
        End Using
        Return path
    End Function

    Private Shared Function Playing(seconds As Integer) As FormMain
        Dim form As New FormMain()
        form.ToPlay(Wav(seconds))
        Return form
    End Function

    <Fact>
    Public Sub PlayPauseAndStop()
        Dim form As FormMain = Playing(5)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, form.axWindowsMediaPlayer.playState)
        Assert.Equal(2, CInt(form.buttonPlay.Tag))
        Raise(form.buttonPlay, "OnClick", EventArgs.Empty)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, form.axWindowsMediaPlayer.playState)
        Raise(form.buttonPlay, "OnClick", EventArgs.Empty)
        Raise(form.buttonStop, "OnClick", EventArgs.Empty)
        Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, form.axWindowsMediaPlayer.playState)
        Assert.Equal(1, CInt(form.buttonPlay.Tag))
    End Sub

    <Fact>
    Public Sub SpeedSetsTheRate()
        Dim form As FormMain = Playing(5)
        form.numericUpDownPlayingSpeed.Value = 5
        Assert.Equal(1.5, form.axWindowsMediaPlayer.settings.rate, 3)
    End Sub

    <Fact>
    Public Sub MarksAndNudgesStayWithinBounds()
        Dim form As FormMain = Playing(5)
        form.axWindowsMediaPlayer.Ctlcontrols.currentPosition = 2
        Raise(form.buttonStartPosition, "OnClick", EventArgs.Empty)
        form.axWindowsMediaPlayer.Ctlcontrols.currentPosition = 2.05
        Raise(form.buttonEndPosition, "OnClick", EventArgs.Empty)
        Raise(form.buttonStartToRight, "OnClick", EventArgs.Empty)
        Assert.InRange(GlobalState.TimeoutSeconds, 2.09, 2.11)
        Raise(form.buttonStartToRight, "OnClick", EventArgs.Empty)
        Assert.InRange(GlobalState.TimeoutSeconds, 2.09, 2.11)
        Raise(form.buttonEndToLeft, "OnClick", EventArgs.Empty)
        Assert.InRange(GlobalState.DelaySeconds, 2.04, 2.06)
    End Sub

    <Fact>
    Public Sub AddBookmarkFromTheMarks()
        Dim form As FormMain = Playing(5)
        Raise(form.buttonStartPosition, "OnClick", EventArgs.Empty)
        Raise(form.buttonEndPosition, "OnClick", EventArgs.Empty)
        Raise(form.buttonAddBookmark, "OnClick", EventArgs.Empty)
        Assert.Equal(1, form.listBoxBookmarks.Items.Count)
        Assert.StartsWith(Space(3) & form.labelStartPosition.Text, CStr(form.listBoxBookmarks.Items(0)))
    End Sub

    <Fact>
    Public Sub BookmarksMoveUpAndDown()
        Dim form As New FormMain()
        form.listBoxBookmarks.Items.AddRange(New Object() {"   a", "   b", "   c"})
        form.listBoxBookmarks.SelectedIndex = 2
        Raise(form.menuBookmarkUp, "OnClick", EventArgs.Empty)
        Assert.Equal("   c", form.listBoxBookmarks.Items(1))
        Raise(form.menuBookmarkDown, "OnClick", EventArgs.Empty)
        Assert.Equal("   c", form.listBoxBookmarks.Items(2))
    End Sub

    ''' <summary>
    ''' An unshown form reports its controls hidden, so the click takes the show branch.
    ''' </summary>
    <Fact>
    Public Sub DictationPanelShows()
        Dim form As New FormMain()
        form.panelDictation.Height = 32
        Dim height As Integer = form.Height
        Raise(form.labelTextBoxDictationVisible, "OnClick", EventArgs.Empty)
        Assert.Equal(199, form.panelDictation.Height)
        Assert.Equal(height + form.textBoxDictation.Height, form.Height)
        Assert.True(form.buttonOpenDictation.Enabled And form.buttonSaveDictation.Enabled)
    End Sub
End Class
