Imports ListeningBreakthrough

' Activation and deactivation refuse what they must refuse. No key is made here: every key is
' malformed or unsigned, and nothing gets past a check.
Public Class ActivationTests
    Implements IDisposable

    Private ReadOnly _saved As New UiKit.Globals()

    Public Sub New()
        CodeTable.Labels(CInt(CodeTable.Code105)) = "t-refused"
        GlobalState.Domain = "t-no-request"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _saved.Dispose()
    End Sub

    <Fact>
    Public Sub Activate_KeyFailingVerifyKey_IsRefusedAndFormReturnsToRawState()
        GlobalState.IsEnabled = False   ' the paid-key mode, where the key is checked
        Using f As New FormActivate()
            f.TextBoxLicenseKey.Text = New String("7"c, 200)
            UiKit.Click(f.ButtonActivate)
            Assert.True(f.ButtonActivate.Enabled)
            Assert.True(f.ButtonClose.Enabled)
            Assert.False(f.Timer1.Enabled)
            Assert.Equal("t-refused", f.LabelWaiting.Text)
            Assert.Equal("t-no-request", GlobalState.Domain)   ' no request was built
        End Using
    End Sub

    <Fact>
    Public Sub Deactivate_KeyOtherThanTheActivatedOne_IsRefusedAndControlsUnlocked()
        GlobalState.ServerAddress = New String("1"c, 200)   ' as an activated start leaves it
        Using f As New FormDeactivate()
            f.LicenseKeyTextBox.Text = New String("2"c, 200)
            UiKit.Click(f.ButtonDeactivate)
            Assert.True(f.LicenseKeyTextBox.Enabled)
            Assert.True(f.ButtonDeactivate.Enabled)
            Assert.True(f.ButtonClose.Enabled)
            Assert.False(f.ProgressTimer.Enabled)
            Assert.Equal("t-refused", f.LabelWaiting.Text)
            Assert.Equal("t-no-request", GlobalState.Domain)
        End Using
    End Sub

    ' Activation keeps a CD-ROM install's licence on the licence-key path (FormActivate.
    ' ButtonActivate_Click: "cdrom" -> SetActivatedLicenseKeyPath, ApiKey = ProxyHost);
    ' deactivation must check it there. ConfigFile is what CSNOFunction.GetDiskType returns.
    <Fact>
    Public Sub Deactivate_OnCdRomInstall_ChecksTheLicenceWhereActivationKeptIt()
        Dim key = New String("1"c, 200)
        GlobalState.ServerAddress = key
        GlobalState.ConfigFile = IO.DriveType.CDRom.ToString()
        GlobalState.UpdateUrl = String.Empty
        GlobalState.ProxyHost = Path.Combine(Path.GetTempPath(), "lb-t-none", "key-path.dat")
        GlobalState.ProxyPassword = Path.Combine(Path.GetTempPath(), "lb-t-none", "udisk-path.dat")
        Using f As New FormDeactivate()
            f.LicenseKeyTextBox.Text = key
            UiKit.Click(f.ButtonDeactivate)
            Assert.Equal(GlobalState.ProxyHost, GlobalState.ApiKey)
            Assert.Equal("t-refused", f.LabelWaiting.Text)   ' no licence file there: refused
        End Using
    End Sub

    ' "Activate" takes a bought key (IsEnabled False: key box shown, key verified);
    ' "Free activate" asks the server for a free one (IsEnabled True: no key box).
    <Theory>
    <InlineData("menuHelpActivate", False)>
    <InlineData("menuHelpFreeActivate", True)>
    Public Sub ActivateMenus_OpenActivationInTheirMode(item As String, free As Boolean)
        Using main As New FormMain()
            Dim f = DirectCast(UiKit.ClickAndCatch(UiKit.Member(main, item), GetType(FormActivate)), FormActivate)
            Assert.NotNull(f)
            Assert.Equal(free, GlobalState.IsEnabled)
            Assert.Equal(Not free, f.TextBoxLicenseKey.Visible)
        End Using
    End Sub
End Class
