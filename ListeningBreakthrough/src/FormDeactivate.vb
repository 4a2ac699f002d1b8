' Runs the license deactivation dialog, where the user confirms the activated key and the server's
' reply decides what happens next. Load fills the captions from CodeTable.Labels. The Deactivate
' click locks the form, checks the typed key and the stored license, then sends a request address
' to the embedded browser. DocumentCompleted reads the reply and moves the form into one of three
' states: deactivated, retry or refund. The Startup flag blocks closing while a request is in
' flight, and ProgressTimer shows the time elapsed since the click.
Partial Public Class FormDeactivate


#Region "PageLoad"
    ''' <summary>
    ''' True from FormDeactivate_Show until the Deactivated, Retry or Refund routine clears it;
    ''' while it is set, the Closing handler cancels any close.
    ''' </summary>
    Private Startup As Boolean
    Private ResponseMessage As String
    Private ResponseCode As String
    Private RequestUrl As String
    Private RetryCount As UShort
    Private LicenseKeyText As String

    ''' <summary>
    ''' Cancelling here keeps the form open during a pending request, so a reply always arrives at a
    ''' live form.
    ''' </summary>
    Private Sub FormDeactivate_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        e.Cancel = Startup
    End Sub

    ''' <summary>
    ''' Labels are blanked first, then captions are filled, and the startup folder is shown last.
    ''' </summary>
    Private Sub FormDeactivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set all the property to blank
        Me.LabelCurrentDir.Text = String.Empty
        Me.LabelWaiting.Text = String.Empty
        Me.LicenseKeyTextBox.Text = String.Empty

        ButtonDeactivate_Bool()

        Me.LabelCurrentDir.Text = Application.StartupPath


    End Sub
#End Region

#Region "DeactivateHelp"
    ''' <summary>
    ''' Each caption joins a CodeTable.Labels entry with fixed strings, and the BackupFolder
    ''' comparison picks which of two string sets surrounds the note and usage labels.
    ''' </summary>
    Private Sub ButtonDeactivate_Bool()
        'Change the Language And Load the button Title

        Me.Text = CodeTable.Labels(CodeTable.Code10) & Chr(32) & GlobalState.Banner

        If GlobalState.BackupFolder = StringDecoder.GetString(313380727) Then
            Me.LabelNote.Text = CodeTable.Labels(CodeTable.Code110) & StringDecoder.GetString(313378598)
            Me.LabelUsage1.Text = StringDecoder.GetString(313378653) & CodeTable.Labels(CodeTable.Code101) & StringDecoder.GetString(313378634)
            Me.LabelUsage2.Text = StringDecoder.GetString(313378625) & CodeTable.Labels(CodeTable.Code109) & StringDecoder.GetString(313378598)
            Me.LabelUsage3.Text = StringDecoder.GetString(313376818) & CodeTable.Labels(CodeTable.Code108) & StringDecoder.GetString(313378598)
        Else
            Me.LabelNote.Text = CodeTable.Labels(CodeTable.Code110) & StringDecoder.GetString(313378671)
            Me.LabelUsage1.Text = StringDecoder.GetString(313378663) & CodeTable.Labels(CodeTable.Code101) & StringDecoder.GetString(313380482)
            Me.LabelUsage2.Text = StringDecoder.GetString(313378462) & CodeTable.Labels(CodeTable.Code109) & StringDecoder.GetString(313378671)
            Me.LabelUsage3.Text = StringDecoder.GetString(313376815) & CodeTable.Labels(CodeTable.Code108) & StringDecoder.GetString(313378671)
        End If

        ' Substring(0, 28) needs ServerAddress to hold at least 28 characters; a shorter value
        ' throws ArgumentOutOfRangeException.
        Me.LicenseKeyLabel.Text = GlobalState.ServerAddress.Substring(0, 28) & StringDecoder.GetString(313376806)
        Me.ButtonDeactivate.Text = StringDecoder.GetString(313376834) & CodeTable.Labels(CodeTable.Code10)
        Me.ButtonHelp.Text = StringDecoder.GetString(313378620) & CodeTable.Labels(CodeTable.Code37)
        Me.ButtonClose.Text = StringDecoder.GetString(313378601) & CodeTable.Labels(CodeTable.Code71)


    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        Process.Start(GlobalState.PluginPath)
    End Sub
    ''' <summary>
    ''' FormDeactivate_Show locks the form first, so every early exit below must call
    ''' FormDeactivate_Retry to unlock it.
    ''' </summary>
    Private Sub ButtonDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeactivate.Click

        FormDeactivate_Show()

        ' The typed license key must match the activated license key
        If Not (Me.LicenseKeyTextBox.Text = GlobalState.ServerAddress) Then
            FormDeactivate_Retry()
            Exit Sub
        End If


        Dim CheckLicenseKey_bool As String
        ' "cdrom" or "dvdrom" in any letter case selects the license-key path setter, and anything
        ' else selects the U-disk setter; GetLicense then reads GlobalState.ApiKey.
        If LCase(GlobalState.ConfigFile) = "cdrom" Or LCase(GlobalState.ConfigFile) = "dvdrom" Then
            FormActivate.SetActivatedLicenseKeyPath()
        Else
            FormActivate.SetActivatedUDiskPath()
        End If
        CheckLicenseKey_bool = FormActivate.GetLicense(GlobalState.ApiKey)

        ' Deactivation goes on only when GetLicense returns this one expected value.
        If Not (CheckLicenseKey_bool = StringDecoder.GetString(313379811)) Then
            FormDeactivate_Retry()
            Exit Sub
        End If
        ' DoEvents lets the disabled controls and the waiting text repaint before navigation
        ' starts.
        Application.DoEvents()
        Dim StrDeactivate As String
        ' The time parts are joined as digits and parsed, then month and year are added. For
        ' example, millisecond 5, second 7, minute 30, hour 9 and day 12 give 5730912, and month 3
        ' raises that to 5730915 before the year is added.
        GlobalState.Domain = CStr(CDbl(Now.Millisecond & Now.Second & Now.Minute & Now.Hour & Now.Day) + CDbl(CStr(Now.Month)) + CDbl(CStr(Now.Year)))
        GlobalState.Domain = GlobalState.Domain.Replace(Chr(47), String.Empty)
        GlobalState.Password = FormMain.GetGMT_Date_Str()

        ' The key sent is the first 28 characters of the trimmed typed text, which must be at
        ' least 28 characters long.
        StrDeactivate = GlobalState.SoundPath & "Page.aspx?p=8bXC0bXJ6IW13s95&dtku=_&s=" & VersionInfo.BuildText & "&exip=_&pid=" & GlobalState.Blank & "&n=" & Me.LicenseKeyTextBox.Text.Trim.Substring(0, 28) & "&d=" & GlobalState.UserName & "&i=" & GlobalState.Password & StringDecoder.GetString(313378280) & GlobalState.Domain

        ' Navigation is asynchronous, and the outcome is handled in
        ' DeactivateBrowser_DocumentCompleted.
        Me.DeactivateBrowser.Navigate(StrDeactivate)


    End Sub

#End Region

#Region "DeleteActivateDataFile_Boolean"
    ''' <summary>
    ''' Sets the same storage paths as the click handler, then deletes the license file, the
    ''' ApiSecret folder and a parent folder. Any exception jumps to the label and returns False, so
    ''' True means every step finished.
    ''' </summary>
    Function DeleteActivateDataFile_Boolean() As Boolean

        On Error GoTo DeteleActivateDataFile_Boolean_Label_Var

        If LCase(GlobalState.ConfigFile) = "cdrom" Or LCase(GlobalState.ConfigFile) = "dvdrom" Then
            FormActivate.SetActivatedLicenseKeyPath()
        Else
            FormActivate.SetActivatedUDiskPath()
        End If

        If IO.File.Exists(GlobalState.ApiKey) Then
            IO.File.Delete(GlobalState.ApiKey)
        End If

        ' Directory.Delete throws when the folder is missing, which skips the remaining deletions
        ' and returns False.
        IO.Directory.Delete(GlobalState.ApiSecret, True)

        Dim dirs() As String
        dirs = IO.Directory.GetDirectories(GlobalState.SupportUrl)

        ' With two or more subfolders, only the ContactEmail folder is removed and its siblings
        ' stay; with one or none, the whole SupportUrl folder goes.
        If dirs.Length > 1 Then
            IO.Directory.Delete(GlobalState.ContactEmail, True)
        Else
            IO.Directory.Delete(GlobalState.SupportUrl, True)
        End If
        Return True
DeteleActivateDataFile_Boolean_Label_Var:
        DeleteActivateDataFile_Boolean = False

    End Function
#End Region

#Region "FormDeactivate_Show"
    Private StartTime As Date

    Private Sub FormDeactivate_Show()

        Me.LabelTime.Text = StringDecoder.GetString(313378010)

        ' StartTime is set before the timer starts, so the first tick measures from this click.
        StartTime = Now
        ProgressTimer.Enabled = True
        Startup = True
        Me.LicenseKeyTextBox.Enabled = False
        Me.ButtonDeactivate.Enabled = False
        Me.ButtonClose.Enabled = False
        Me.LabelWaiting.Text = CodeTable.Labels(CodeTable.Code102) & Chr(46)

    End Sub
    ''' <summary>
    ''' The Boolean from the delete routine is ignored, so FormMain's menus, caption and expiry
    ''' label are updated even when a deletion failed.
    ''' </summary>
    Private Sub FormDeactivate_Deactivated()

        Call DeleteActivateDataFile_Boolean()
        Startup = False
        Me.ButtonClose.Enabled = True
        Me.LabelWaiting.Text = CodeTable.Labels(CodeTable.Code104)

        FormMain.menuHelpActivate.Enabled = True
        FormMain.menuHelpDeactivate.Enabled = False

        FormMain.menuHelpFreeActivate.Enabled = True
        FormMain.Text = GlobalState.Caption

        Dim MyLicenseKey As String
        ' The expiry date shown on FormMain is read before it is cleared, because it is sent in
        ' the launched address below.
        MyLicenseKey = FormMain.labelExpiredDate.Text
        FormMain.labelExpiredDate.Text = String.Empty

        ' The timer stops here because no reply is pending any more.
        Me.ProgressTimer.Enabled = False

        Dim StrEnable As String
        ' The address carries the typed key's first 28 characters, the user name, ConfigFile, the
        ' saved expiry text and ApiKey; Process.Start hands it to the system's default handler.
        StrEnable = GlobalState.ImportPath & StringDecoder.GetString(313377754) & GlobalState.Terminator & "&n=" & Me.LicenseKeyTextBox.Text.Trim.Substring(0, 28) & "&d=" & GlobalState.UserName & StringDecoder.GetString(313379340) & GlobalState.ConfigFile & StringDecoder.GetString(313377837) & MyLicenseKey & StringDecoder.GetString(313377863) & GlobalState.ApiKey
        Process.Start(StrEnable)
    End Sub
    ''' <summary>
    ''' Re-enables the key box, Deactivate and Close so the user can correct the key and try again.
    ''' </summary>
    Private Sub FormDeactivate_Retry()

        Startup = False
        Me.LicenseKeyTextBox.Enabled = True
        Me.ButtonDeactivate.Enabled = True
        Me.ButtonClose.Enabled = True
        Me.LabelWaiting.Text = CodeTable.Labels(CodeTable.Code105)
        Me.ProgressTimer.Enabled = False

    End Sub
    ''' <summary>
    ''' Clears and disables the key box and the Deactivate button, leaving only Close, so this form
    ''' instance cannot make another attempt.
    ''' </summary>
    Private Sub FormDeactivate_Refund()

        Startup = False
        Me.LicenseKeyTextBox.Text = String.Empty
        Me.LicenseKeyTextBox.Enabled = False
        Me.ButtonDeactivate.Enabled = False
        Me.ButtonClose.Enabled = True
        Me.LabelWaiting.Text = CodeTable.Labels(CodeTable.Code105)
        Me.ProgressTimer.Enabled = False

    End Sub
#End Region

    ''' <summary>
    ''' Any runtime error in this handler jumps to Error_Label, which shows the same message as an
    ''' unrecognised reply.
    ''' </summary>
    Private Sub DeactivateBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles DeactivateBrowser.DocumentCompleted
        On Error GoTo Error_Label

        Dim StrResponseText As String
        Dim StartInstr As Integer = -1
        StrResponseText = DeactivateBrowser.DocumentText
        StartInstr = StrResponseText.IndexOf(ConfigStrings.BaseUrl)

        ' A reply without the BaseUrl marker counts as a failed exchange.
        If StartInstr < 0 Then
            Me.LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code97)
            Me.LabelServerMsg.Visible = True
            Me.DeactivateBrowser.Visible = False
            FormDeactivate_Retry()
            Exit Sub
        Else
            Dim StrReadMessageString As String
            ' The prefix is taken from index 0, so a case matches only when the reply begins with
            ' the compared text. For a 10-character BaseUrl, 11 characters are compared, and a
            ' reply exactly 10 characters long throws into Error_Label.
            StrReadMessageString = StrResponseText.Substring(0, (ConfigStrings.BaseUrl.Length + 1))
            Select Case StrReadMessageString
                ' These two replies keep the browser visible so the server's page stays readable
                ' while the form returns to retry.
                Case ConfigStrings.FullUrl
                    Me.LabelServerMsg.Visible = False
                    Me.DeactivateBrowser.Visible = True
                    FormDeactivate_Retry()
                Case ConfigStrings.CommentsUrl
                    Me.LabelServerMsg.Visible = False
                    Me.DeactivateBrowser.Visible = False
                    FormDeactivate_Deactivated()
                Case ConfigStrings.ImageUrl
                    Me.LabelServerMsg.Visible = False
                    Me.DeactivateBrowser.Visible = True
                    FormDeactivate_Retry()
                ' This reply leads to the locked refund state instead of a retry.
                Case ConfigStrings.ArchiveUrl
                    Me.LabelServerMsg.Visible = False
                    Me.DeactivateBrowser.Visible = True
                    FormDeactivate_Refund()
                Case Else
                    Me.LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code97)
                    Me.LabelServerMsg.Visible = True
                    Me.DeactivateBrowser.Visible = False
                    FormDeactivate_Retry()
            End Select
            Exit Sub
        End If
Error_Label:

        Me.LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code97)
        Me.LabelServerMsg.Visible = True
        Me.DeactivateBrowser.Visible = False
        FormDeactivate_Retry()
    End Sub


#Region "Timer"
    Private Sub ProgressTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressTimer.Tick
        ' Shows DateDiff with interval "m" between StartTime and now, followed by the letter m; it
        ' updates only while FormDeactivate_Show has the timer enabled.
        Me.LabelTime.Text = DateDiff(Chr(109), StartTime, Now) & Chr(109)
    End Sub

#End Region

End Class
