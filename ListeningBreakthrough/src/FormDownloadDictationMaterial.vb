Public Class FormDownloadDictationMaterial

    '构建URL
    Private Sub BuildURL()
        ' The time parts are joined as digits without zero-padding before month and year are
        ' added, so two different times can give the same number.
        GlobalState.Domain = CStr(CDbl(Now.Millisecond & Now.Second & Now.Minute & Now.Hour & Now.Day) + CDbl(CStr(Now.Month)) + CDbl(CStr(Now.Year)))
        GlobalState.Password = FormMain.GetGMT_Date_Str()
        Dim Param As String
        If GlobalState.ToolTipText = ClassStudyTimeCommand.StateDictation Then
            '听写学习的时候用另外的页面
            Param = GlobalState.SoundPath & FormMain.StrAutoLoginRem & "&type=" & "1" & VersionInfo.BuildText & "&showtype=dictation" & GlobalState.Blank & "&Date=" & GlobalState.Password & "&random=" & GlobalState.Domain

        Else
            Param = GlobalState.SoundPath & FormMain.StrAutoLoginRem & "&type=" & "1" & VersionInfo.BuildText & "&showtype=standard" & GlobalState.Blank & "&Date=" & GlobalState.Password & "&random=" & GlobalState.Domain
        End If
        ' Each call rebuilds Date and random, so Refresh requests a new address.
        WebBrowserDownloadDictationMaterial.Navigate(Param)
    End Sub

    Private Sub FormDownloadDictationMaterial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLanguage()
        BuildURL()
    End Sub

    Private str_Save As String

    Private Sub SetLanguage()
        Me.Text = CodeTable.Labels(CodeTable.Code26)
        ButtonRefresh.Text = str_Save & CodeTable.Labels(CodeTable.Code91)
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        BuildURL()
    End Sub

    Private Sub FormDownloadDictationMaterial_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The browser is docked to the top and does not stretch, so its height is set to end where
        ' the docked button begins.
        WebBrowserDownloadDictationMaterial.Height = ButtonRefresh.Top
    End Sub
End Class
