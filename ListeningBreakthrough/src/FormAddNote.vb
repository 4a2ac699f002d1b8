''' <summary>
''' Edits the note part of one entry in the main form's bookmark list. On load it splits
''' GlobalState.SelectedBookmark into a fixed 24-character label and a trimmed note, fills captions
''' and tooltips from CodeTable.Labels, and starts a timer whose first tick moves focus to the note
''' box. OK and Apply both rebuild the entry as label, two spaces and trimmed note, and write it
''' over the item at GlobalState.SelectedBookmarkIndex. OK closes the dialog only if the write
''' succeeds; Apply keeps the dialog open and disables itself until the note is edited again.
''' </summary>
Public Class FormAddNote

    ''' <summary>
    ''' GlobalState.SelectedBookmark must hold at least 24 characters: the first 24 are the bookmark text, the
    ''' rest is the note, trimmed.
    ''' </summary>
    Private Sub FormAddNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BookmarkTextLabel.Text = String.Empty
        NoteTextBox.Text = String.Empty
        ' Substring throws if the entry is shorter than 24 characters, so the summary's
        ' precondition must hold.
        BookmarkTextLabel.Text = GlobalState.SelectedBookmark.Substring(0, 24)
        If GlobalState.SelectedBookmark.Length > 24 Then
            ' For a 30-character entry, the label gets characters 0 to 23 and the note gets the
            ' last 6, trimmed; a 24-character entry leaves the note empty.
            NoteTextBox.Text = Trim$(GlobalState.SelectedBookmark.Substring(24))
        End If
        Set_FormAddNote_Language()
        ' The timer turns itself off on its first tick, so focus is set only once.
        RefreshTimer.Enabled = True
    End Sub

    Private Sub Set_FormAddNote_Language()
        Me.Text = CodeTable.Labels(CodeTable.Code83)
        BookmarkLabel.Text = CodeTable.Labels(CodeTable.Code7)
        LabelNote.Text = CodeTable.Labels(CodeTable.Code85)
        OkButton.Text = CodeTable.Labels(CodeTable.Code86)
        NoteToolTip.SetToolTip(OkButton, CodeTable.Labels(CodeTable.Code88))
        CloseButton.Text = CodeTable.Labels(CodeTable.Code71)
        NoteToolTip.SetToolTip(CloseButton, CodeTable.Labels(CodeTable.Code72))
        ApplyButton.Text = CodeTable.Labels(CodeTable.Code84)
        NoteToolTip.SetToolTip(ApplyButton, CodeTable.Labels(CodeTable.Code87))
    End Sub

    Private Sub NoteTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoteTextBox.TextChanged
        ApplyButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the entry back at index GlobalState.SelectedBookmarkIndex; on error shows it and returns False.
    ''' </summary>
    Private Function WriteNoteToBookmarkList() As Boolean
        ' Return True On Success
        Dim LabelText As String
        Dim NoteText As String
        ' Default Return Value
        WriteNoteToBookmarkList = True
        On Error GoTo ErrorHandler
        LabelText = BookmarkTextLabel.Text
        NoteText = Trim$(NoteTextBox.Text)
        ' Load trims the note's leading spaces, so a reopened entry splits back into the same
        ' label and note.
        FormMain.listBoxBookmarks.Items(GlobalState.SelectedBookmarkIndex) = _
         LabelText & Space(2) & NoteText
        Exit Function
ErrorHandler:
        ' Return False
        WriteNoteToBookmarkList = False
        MessageBox.Show(Err.Number & " - " & Err.Description, GlobalState.Banner)
    End Function

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If WriteNoteToBookmarkList() Then Me.Close()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Just close the dialog
        Me.Close()
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        If WriteNoteToBookmarkList() Then ApplyButton.Enabled = False Else ApplyButton.Enabled = True
    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshTimer.Tick
        ' Set The focus
        RefreshTimer.Enabled = False
        NoteTextBox.Focus()
    End Sub
End Class
