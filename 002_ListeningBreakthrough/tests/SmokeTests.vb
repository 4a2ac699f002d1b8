Public Class SmokeTests
    <Fact>
    Public Sub FormMainBuilds()
        Dim form As New ListeningBreakthrough.FormMain()
        Assert.NotNull(form.listBoxBookmarks)
    End Sub
End Class
