Imports System.Diagnostics
Imports System.Text
Imports System.Threading
Imports ListeningBreakthrough

' The program's own start, in a process of its own: with no key file it stops at the licence check.
' Under Mono the check's Process.Start(page) throws before End, so the exception, printed with
' its stack, shows where the start stopped.
Public Class StartTests
    <Fact>
    Public Sub Start_WithoutKeyFile_StopsInTheLicenceCheck()
        Dim exe = GetType(FormMain).Assembly.Location
        Assert.False(File.Exists(Path.GetDirectoryName(exe) & StringDecoder.GetString(313387784)))
        Dim runtime = Process.GetCurrentProcess().MainModule.FileName
        If Not Path.GetFileNameWithoutExtension(runtime).StartsWith("mono") Then runtime = "mono"
        Dim psi As New ProcessStartInfo(runtime, """" & exe & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = Path.GetDirectoryName(exe)}
        psi.EnvironmentVariables("windir") = "C:\Windows"
        psi.EnvironmentVariables("MONO_IOMAP") = "all"

        Dim output As New StringBuilder()
        Using stopped As New ManualResetEventSlim(False), p As New Process With {.StartInfo = psi}
            Dim collect As DataReceivedEventHandler =
                Sub(s, e)
                    If e.Data Is Nothing Then Return
                    SyncLock output
                        output.AppendLine(e.Data)
                        If e.Data.Contains("at ListeningBreakthrough.FormMain.InitializeForm") Then stopped.Set()
                    End SyncLock
                End Sub
            AddHandler p.OutputDataReceived, collect
            AddHandler p.ErrorDataReceived, collect
            p.Start()
            p.BeginOutputReadLine()
            p.BeginErrorReadLine()
            Try
                Dim seen = stopped.Wait(TimeSpan.FromSeconds(30))
                Dim text As String
                SyncLock output
                    text = output.ToString()
                End SyncLock
                Assert.True(seen, "no stack from FormMain's Load within 30 s:" & vbLf & text)
                ' The failure left Load from inside VerifyLicense, before anything after it ran.
                Dim trace = text.Substring(0, text.IndexOf("at ListeningBreakthrough.FormMain.InitializeForm"))
                Assert.Contains("at ListeningBreakthrough.FormMain.VerifyLicense", trace)
                Assert.DoesNotContain("InitializeResourcePaths", text)
            Finally
                If Not p.HasExited Then p.Kill()
                p.WaitForExit(10000)
            End Try
        End Using
    End Sub
End Class
