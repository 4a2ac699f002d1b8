Public Class FormAbout

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GlobalState.Banner
        LabelBanner.Text = GlobalState.Banner
        LabelEdition.Text = GlobalState.Edition
        LabelVersion.Text = VersionInfo.Major & "." & VersionInfo.Minor & "." & VersionInfo.BuildText
        LabelCopyright.Text = GlobalState.Copyright
        ButtonClose.Text = StringDecoder.GetString(313378601) & CodeTable.Labels(CodeTable.Code71)
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
