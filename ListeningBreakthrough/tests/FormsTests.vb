Imports System.Drawing
Imports System.Reflection
Imports System.Threading
Imports ListeningBreakthrough

' The secondary windows, reached from FormMain's menu the way a user reaches them, and FormMain's
' own layout on resize. FormMain is never shown: its Load runs the licence check.
Public Class FormsTests
    Implements IDisposable

    Private ReadOnly _saved As New UiKit.Globals()

    Public Sub Dispose() Implements IDisposable.Dispose
        _saved.Dispose()
    End Sub

    <Fact>
    Public Sub AboutMenu_ShowsBannerEditionVersionAndCopyright()
        GlobalState.Banner = "t-banner"
        GlobalState.Edition = "t-edition"
        GlobalState.Copyright = "t-copyright"
        Using main As New FormMain()
            Dim about = DirectCast(UiKit.ClickAndCatch(main.menuHelpAbout, GetType(FormAbout)), FormAbout)
            Assert.NotNull(about)
            Assert.Equal("t-banner", about.LabelBanner.Text)
            Assert.Equal("t-edition", about.LabelEdition.Text)
            Assert.Equal("t-copyright", about.LabelCopyright.Text)
            Assert.Equal(VersionInfo.Major & "." & VersionInfo.Minor & "." & VersionInfo.BuildText, about.LabelVersion.Text)
        End Using
    End Sub

    <Theory>
    <InlineData("menuHelpCheckUpdate", GetType(FormUpdate))>
    <InlineData("menuHelpDeactivate", GetType(FormDeactivate))>
    <InlineData("menuFileDownloadDictationMaterial", GetType(FormDownloadDictationMaterial))>
    <InlineData("linkLabelDownloadDictationMaterial", GetType(FormDownloadDictationMaterial))>
    Public Sub MenuItem_OpensItsWindow(item As String, window As Type)
        ' The state an activated start leaves: FormDeactivate's Load shows the activated key.
        GlobalState.ServerAddress = New String("1"c, 200)
        Using main As New FormMain()
            Assert.NotNull(UiKit.ClickAndCatch(UiKit.Member(main, item), window))
        End Using
    End Sub

    <Fact>
    Public Sub CheckUpdate_StartsTheClockAndAsksForThePage()
        GlobalState.Domain = "before"
        Using f As New FormUpdate()
            UiKit.Click(f.ButtonCheckUpdate)
            Assert.True(f.Timer1.Enabled)
            ' The request's cache-busting number: freshly made, digits only.
            Assert.Matches("^[0-9]+$", GlobalState.Domain)
            ' One tick of the clock: the label shows the whole seconds since Check was clicked.
            UiKit.Raise(f.Timer1, "OnTick", EventArgs.Empty)
            Assert.Matches("^[0-9]+$", f.LabelTime.Text)
            f.Timer1.Enabled = False
        End Using
    End Sub

    <Fact>
    Public Sub LanguageMenu_AppliesTheLanguageFileAndSavesTheChoice()
        Dim dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        GlobalState.LicenseKey = dir & Path.DirectorySeparatorChar
        Dim saved = GlobalState.LicenseKey & StringDecoder.GetString(313381073)
        ' The file the program reads for a language name: one label a line, UTF-16.
        Dim languageFile = Function(name As String) Application.StartupPath & StringDecoder.GetString(313387956) & name & StringDecoder.GetString(313387993)
        Dim lines = Enumerable.Range(1, 100).Select(Function(i) "line" & i)
        File.WriteAllLines(languageFile("English"), lines, System.Text.Encoding.Unicode)
        Try
            Using main As New FormMain()
                ' A name with no file leaves the texts as they were and saves nothing.
                Dim before = main.menuFile.Text
                main.LanguageUIReadFile("NoSuchLanguage")
                Assert.Equal(before, main.menuFile.Text)
                Assert.False(File.Exists(saved))

                main.menuFileLanguageEnglish.PerformClick()
                Assert.Equal("line34", main.menuFile.Text)
                Assert.Equal(StringDecoder.GetString(313387335) & "line52", main.buttonRepeat.Text)
                Assert.Equal("English", File.ReadAllText(saved, System.Text.Encoding.Unicode))
            End Using
        Finally
            File.Delete(languageFile("English"))
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub Resize_LaysOutTheWindow()
        Using main As New FormMain()
            main.Size = New Size(800, 600)
            AssertLaidOut(main)
        End Using
    End Sub

    <Fact>
    Public Sub Resize_WhileALayoutIsPending_LeavesItToTheNextPaint()
        Using main As New FormMain(), bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
            UiKit.SetField(main, "_isLayoutPending", True)
            main.Size = New Size(800, 600)
            Assert.NotEqual(main.Width, main.groupBoxBookmark.Right)
            UiKit.Raise(main, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, 1, 1)))
            AssertLaidOut(main)
            Assert.False(CBool(UiKit.GetField(main, "_isLayoutPending")))
        End Using
    End Sub

    Private Shared Sub AssertLaidOut(main As FormMain)
        Dim menu = main.menuMain.Height
        ' The dictation panel spans the bottom, the bookmark group the right edge down to it.
        Assert.Equal(main.Width, main.panelDictation.Width)
        Assert.Equal(main.Height - menu - GlobalState.GetSystemMetrics(69), main.panelDictation.Bottom)
        Assert.Equal(main.Width, main.groupBoxBookmark.Right)
        Assert.Equal(menu, main.groupBoxBookmark.Top)
        Assert.Equal(main.panelDictation.Top, main.groupBoxBookmark.Bottom)
        ' The play bar sits on the dictation panel, left of the bookmarks; the notice strip
        ' ends at the bookmarks and the player ends at the notice strip.
        Assert.Equal(main.panelDictation.Top, main.panelPlay.Bottom)
        Assert.Equal(main.groupBoxBookmark.Left, main.panelPlay.Width)
        Assert.Equal(main.groupBoxBookmark.Left, main.webBrowserAdsCheck.Right)
        Assert.Equal(main.webBrowserAdsCheck.Left, main.axWindowsMediaPlayer.Width)
    End Sub
End Class

''' <summary>Helpers for ActivationTests, FormsTests, StartTests and RulesTests.</summary>
Friend NotInheritable Class UiKit
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A user's click: the control's protected OnClick (OnLinkClicked for a link).</summary>
    Shared Sub Click(target As Object)
        Dim link = TryCast(target, LinkLabel)
        If link IsNot Nothing Then
            Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
        Else
            Raise(target, "OnClick", EventArgs.Empty)
        End If
    End Sub

    Shared Sub Raise(target As Object, onMethod As String, ParamArray args As Object())
        Dim m = target.GetType().GetMethods(Any).First(Function(x) x.Name = onMethod AndAlso x.GetParameters().Length = args.Length)
        Try
            m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    Shared Function Member(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, Any).GetValue(target)
    End Function

    Shared Function GetField(target As Object, name As String) As Object
        Return target.GetType().GetField(name, Any).GetValue(target)
    End Function

    Shared Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, Any).SetValue(target, value)
    End Sub

    ''' <summary>
    ''' Clicks target and returns the window of the given type that it showed (Nothing if none
    ''' within 10 s). A modal dialog is closed from a timer so that ShowDialog returns.
    ''' </summary>
    Shared Function ClickAndCatch(target As Object, window As Type) As Form
        Dim caught As Form = Nothing
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType() Is window AndAlso x.Visible)
                    If f Is Nothing Then Return
                    caught = f
                    timer.Stop()
                    If f.Modal Then f.Close()
                End Sub
            timer.Start()
            Click(target)
            Dim deadline = Date.Now.AddSeconds(10)
            While caught Is Nothing AndAlso Date.Now < deadline
                Application.DoEvents()
                Thread.Sleep(20)
            End While
        End Using
        Return caught
    End Function

    ''' <summary>
    ''' Saves the process-wide module state (GlobalState, CodeTable.Labels) and on Dispose puts it
    ''' back and drops the default form instances a test made (disposing, never closing, FormMain).
    ''' </summary>
    Friend NotInheritable Class Globals
        Implements IDisposable
        Private ReadOnly _fields As FieldInfo() = GetType(GlobalState).GetFields(BindingFlags.Public Or BindingFlags.Static)
        Private ReadOnly _values As Object() = _fields.Select(Function(f) f.GetValue(Nothing)).ToArray()
        Private ReadOnly _labels As String() = CType(CodeTable.Labels.Clone(), String())

        Public Sub Dispose() Implements IDisposable.Dispose
            With ListeningBreakthrough.My.MyProject.Forms
                .FormAbout = Nothing
                .FormActivate = Nothing
                .FormDeactivate = Nothing
                .FormDownloadDictationMaterial = Nothing
                .FormUpdate = Nothing
                .FormMain = Nothing
            End With
            For i = 0 To _fields.Length - 1
                _fields(i).SetValue(Nothing, _values(i))
            Next
            Array.Copy(_labels, CodeTable.Labels, _labels.Length)
        End Sub
    End Class
End Class
