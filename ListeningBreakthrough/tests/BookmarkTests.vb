Imports System.Linq

Public Class BookmarkTests
    Inherits FormFixture

    Private ReadOnly Property List As ListBox
        Get
            Return Form.listBoxBookmarks
        End Get
    End Property

    Private Function Rows() As String()
        Return List.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>Three bookmarks made from marks with the Add button.</summary>
    Private Sub AddThree()
        OpenPaused()
        For Each s As Double In {1.0, 3.0, 5.0}
            Mark(s, s + 1)
            Click(Form.buttonAddBookmark)
        Next
    End Sub

    <Theory>
    <InlineData(True, 1)>
    <InlineData(False, 0)>
    Public Sub AddButton_AddsRowFromMarks_OnlyWhenBothAreTimes(ByVal endMarked As Boolean, ByVal count As Integer)
        OpenPaused()
        Position = 2.0
        Click(Form.buttonStartPosition)
        If endMarked Then Position = 4.0 : Click(Form.buttonEndPosition)
        Click(Form.buttonAddBookmark)
        Assert.Equal(count, List.Items.Count)
        If count = 1 Then
            Assert.Equal(Space(3) & Form.labelStartPosition.Text & StringDecoder.GetString(313379635) & Form.labelEndPosition.Text, Rows()(0))
        End If
    End Sub

    <Fact>
    Public Sub ClickOnBookmark_WithoutRecording_ChangesNothing()
        AddThree()
        GlobalState.MediaFile = Path.Combine(Dir, "gone.wav")
        List.SelectedIndex = 0
        Invoke(List, "OnClick", EventArgs.Empty)
        Assert.Equal(5.0, GlobalState.StartPosition, 6)
        Assert.Equal(Idle, Form.buttonRepeat.Text)
    End Sub

    <Theory>
    <InlineData("Yes", 2, 0, 2, 1)>
    <InlineData("Yes", 1, 1, 2, -1)>
    <InlineData("No", 2, 0, 3, 2)>
    Public Sub DelKey_RemovesSelectedRowAfterQuestion(ByVal answer As String, ByVal current As Integer, ByVal selected As Integer,
                                                      ByVal count As Integer, ByVal newCurrent As Integer)
        AddThree()
        Dim before As String() = Rows()
        SetField(Form, "_currentTrackIndex", current)   ' as playing that bookmark leaves it
        List.SelectedIndex = selected
        AnswerMessageBox(answer)
        Invoke(List, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal(count, List.Items.Count)
        Assert.Equal(count = 3, Rows().Contains(before(selected)))
        Assert.Equal(newCurrent, CInt(GetField(Form, "_currentTrackIndex")))
    End Sub

    <Theory>
    <InlineData("Yes", 0)>
    <InlineData("No", 3)>
    Public Sub ClearButton_EmptiesListAfterQuestion(ByVal answer As String, ByVal count As Integer)
        AddThree()
        SetField(Form, "_currentTrackIndex", 2)          ' as playing the last bookmark leaves it
        AnswerMessageBox(answer)
        Click(Form.buttonClearAll)
        Assert.Equal(count, List.Items.Count)
        If count > 0 Then Return
        ' A shorter list made after clearing: its first row deletes cleanly.
        Click(Form.buttonAddBookmark) : Click(Form.buttonAddBookmark)
        List.SelectedIndex = 0
        AnswerMessageBox("Yes")
        Invoke(List, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal(1, List.Items.Count)
    End Sub

    <Theory>
    <InlineData(True, 1, "1,0,2", 0)>
    <InlineData(False, 1, "0,2,1", 2)>
    <InlineData(True, 0, "0,1,2", 0)>
    <InlineData(False, 2, "0,1,2", 2)>
    Public Sub MoveMenus_MoveSelectedRow(ByVal up As Boolean, ByVal selected As Integer, ByVal order As String, ByVal newSelected As Integer)
        AddThree()
        Dim before As String() = Rows()
        Form.buttonRepeat.Text = Looping                 ' the moved row is the one playing
        SetField(Form, "_currentTrackIndex", selected)
        List.SelectedIndex = selected
        Click(If(up, Form.menuBookmarkUp, Form.menuBookmarkDown))
        Assert.Equal(order.Split(","c).Select(Function(i) before(CInt(i))), Rows())
        Assert.Equal(newSelected, List.SelectedIndex)
        Assert.Equal(newSelected, CInt(GetField(Form, "_currentTrackIndex")))
    End Sub

    <Fact>
    Public Sub SaveMenu_RewritesImportedFileBesideRecording()
        AddThree()
        Form.labelDictationMaterial.Text = Wav                         ' as opening the recording leaves it
        GlobalState.BookmarkFile = Path.ChangeExtension(Wav, ".txt")         ' as importing this file leaves it
        File.WriteAllText(GlobalState.BookmarkFile, "old")
        WhenOpen(Function(f) f.GetType().Name = "DialogForm", Sub(f) f.Close())   ' a Save As dialog fails the test
        Form.menuBookmarkExport.PerformClick()
        Dim expected As String() = {StringDecoder.GetString(313387372)}.Concat(Rows().Select(Function(r) r.Substring(3))).ToArray()
        Assert.Equal(expected, File.ReadAllLines(GlobalState.BookmarkFile))
    End Sub

    <Theory>
    <InlineData(40333.0, False, "11:12:13.")>
    <InlineData(8680333.0, True, "100:11:12:13")>
    Public Sub FormatTime_PutsFieldsInOrder(ByVal seconds As Double, ByVal withDays As Boolean, ByVal layout As String)
        ' ":" and "." stand for the program's own separators, taken from StringDecoder.
        Dim expected As String = layout.Replace(":", StringDecoder.GetString(313380482)).Replace(".", StringDecoder.GetString(313378671))
        Dim text As String = CStr(If(withDays, Invoke(Form, "FormatTime", seconds), Invoke(Form, "FormatTime", CDec(seconds))))
        Assert.StartsWith(expected, text)
    End Sub

    <Fact>
    Public Sub ParseTime_ReadsFixedPositionsOnly()
        Assert.Equal(40333D, CDec(Invoke(Form, "ParseTime", "11 12 13")))
    End Sub

    <Fact>
    Public Sub MarkTimes_DoNotFollowACommaLocale()
        Dim thread As Threading.Thread = Threading.Thread.CurrentThread
        Dim before As Globalization.CultureInfo = thread.CurrentCulture
        Try
            thread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
            Dim pointText As String = CStr(Invoke(Form, "FormatTime", 5.4D))
            thread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Assert.Equal(pointText, CStr(Invoke(Form, "FormatTime", 5.4D)))
            Assert.Equal(5.4D, CDec(Invoke(Form, "ParseTime", "00:00:05.4")))
        Finally
            thread.CurrentCulture = before
        End Try
    End Sub
End Class

''' <summary>FormAddNote writes into the default FormMain instance, so this uses My.Forms.FormMain.</summary>
Public Class BookmarkNoteTests
    Inherits FormFixture

    Public Sub New()
        MyBase.New(defaultInstance:=True)
    End Sub

    <Fact>
    Public Sub NoteMenu_ApplyAndOk_AppendNoteToRow()
        OpenPaused()
        For Each s As Double In {1.0, 3.0}
            Mark(s, s + 1)
            Click(Form.buttonAddBookmark)
        Next
        Dim first As String = Form.listBoxBookmarks.Items(0).ToString()
        Dim bookmark As String = Form.listBoxBookmarks.Items(1).ToString().Substring(0, 24)
        Form.listBoxBookmarks.SelectedIndex = 1
        Invoke(Form.listBoxBookmarks, "OnMouseUp", Mouse(MouseButtons.Right, 5))
        Dim applied As String = Nothing, applyEnabled As Boolean = True, stillOpen As Boolean
        WhenOpen(Function(f) TypeOf f Is FormAddNote,
                 Sub(f)
                     Dim d As FormAddNote = DirectCast(f, FormAddNote)
                     d.NoteTextBox.Text = "first note"
                     d.ApplyButton.PerformClick()
                     applied = Form.listBoxBookmarks.Items(1).ToString()
                     applyEnabled = d.ApplyButton.Enabled
                     stillOpen = d.Visible
                     d.NoteTextBox.Text = "second note"
                     d.OkButton.PerformClick()
                 End Sub)
        Form.menuBookmarkAddNote.PerformClick()
        Assert.Equal(bookmark & "  first note", applied)
        Assert.False(applyEnabled)
        Assert.True(stillOpen)
        Assert.Equal(bookmark & "  second note", Form.listBoxBookmarks.Items(1).ToString())
        Assert.Equal(first, Form.listBoxBookmarks.Items(0).ToString())
        Assert.False(Global.ListeningBreakthrough.My.MyProject.Forms.FormAddNote.Visible)
    End Sub
End Class
