''' <summary>
''' Lets the user check for software updates in an embedded browser. The check button records the
''' start time, starts Timer1, builds a number from the current clock, stores it in
''' GlobalState.Domain, and navigates to the update URL with that number appended. While the page
''' loads, each timer tick shows the elapsed whole seconds. When the page completes, the timer
''' stops, and the page is shown only if its text contains ConfigStrings.BaseUrl; otherwise a
''' message label replaces it.
''' </summary>
Public Class FormUpdate

    '窗体加载
    Private Sub FormUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The elapsed-time label stays blank until a check starts.
        LabelTime.Text = String.Empty
        LabelServerMsg.Visible = False
        ChangeControlText()
    End Sub

    Private CheckStartTime As Date

    '开始检查软件更新
    Private Sub ButtonCheckUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckUpdate.Click
        ' Timer1_Tick reads this start time to show the elapsed seconds.
        CheckStartTime = Now
        Timer1.Enabled = True
        ' Joins millisecond, second, minute, hour and day as text. For example, 5, 7, 3, 14 and 2
        ' give "573142". Month and year are then added numerically, so the value follows the
        ' clock.
        Dim RandomDigits As String = Now.Millisecond
        RandomDigits &= Now.Second & Now.Minute & Now.Hour & Now.Day
        GlobalState.Domain = CStr(CDbl(RandomDigits) + Now.Month + Now.Year)
        GlobalState.Domain = GlobalState.Domain.Replace(".", String.Empty)
        WebBrowserUpdate.Navigate(GlobalState.UpdateCheckUrl & StringDecoder.GetString(313378280) & GlobalState.Domain)
    End Sub

    '更改控件文字信息
    Private Sub ChangeControlText()
        Me.Text = CodeTable.Labels(CodeTable.Code12) & StringDecoder.GetString(313378579) & GlobalState.Banner
        ButtonCheckUpdate.Text = StringDecoder.GetString(313386498) & CodeTable.Labels(CodeTable.Code12)
        ButtonClose.Text = StringDecoder.GetString(313378601) & CodeTable.Labels(CodeTable.Code71)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' DateDiff counts the second boundaries crossed, so a start at 10:00:00.9 and a tick at
        ' 10:00:01.1 shows 1.
        LabelTime.Text = DateDiff(DateInterval.Second, CheckStartTime, Now)
    End Sub

    Private Sub WebBrowserUpdate_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserUpdate.DocumentCompleted
        Dim sWebText As String = WebBrowserUpdate.DocumentText
        Dim iText As Int32 = -1
        iText = sWebText.IndexOf(ConfigStrings.BaseUrl)
        ' If the returned page text lacks the base URL, it is treated as an unexpected response,
        ' and the message is shown instead of the browser.
        If iText < 0 Then
            LabelServerMsg.Text = CodeTable.Labels(CodeTable.Code97)
            LabelServerMsg.Visible = True
            WebBrowserUpdate.Visible = False
        Else
            LabelServerMsg.Visible = False
            WebBrowserUpdate.Visible = True
        End If
        ' Stopping here freezes the label at the last elapsed count.
        Timer1.Enabled = False
    End Sub

    '关闭窗体
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
