Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection

''' <summary>Generic helpers shared by the test files.</summary>
Friend Module TestSupport
    Private Const AnyMember As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Writes a silent 8-bit mono PCM WAV of the given length (1000 bytes a second).</summary>
    Function MakeWav(ByVal path As String, ByVal seconds As Double) As String
        Dim size As Integer = CInt(seconds * 1000)
        Using w As New BinaryWriter(File.Create(path))
            w.Write("RIFF".ToCharArray()) : w.Write(36 + size) : w.Write("WAVE".ToCharArray())
            w.Write("fmt ".ToCharArray()) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
            w.Write(1000) : w.Write(1000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write("data".ToCharArray()) : w.Write(size) : w.Write(New Byte(size - 1) {})
        End Using
        Return path
    End Function

    ''' <summary>Calls a non-public (or public) instance method, e.g. a control's protected OnClick.</summary>
    Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim types As Type() = args.Select(Function(a) a.GetType()).ToArray()
        Dim t As Type = target.GetType()
        Dim m As MethodInfo = Nothing
        Do While m Is Nothing AndAlso t IsNot Nothing
            m = t.GetMethod(name, AnyMember, Nothing, types, Nothing)
            t = t.BaseType
        Loop
        If m Is Nothing Then Throw New MissingMethodException(target.GetType().Name, name)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    Private Function FindField(ByVal target As Object, ByVal name As String) As FieldInfo
        Dim t As Type = target.GetType()
        Do While t IsNot Nothing
            Dim f As FieldInfo = t.GetField(name, AnyMember)
            If f IsNot Nothing Then Return f
            t = t.BaseType
        Loop
        Throw New MissingFieldException(target.GetType().Name, name)
    End Function

    Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return FindField(target, name).GetValue(target)
    End Function

    Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        FindField(target, name).SetValue(target, value)
    End Sub

    Function Mouse(ByVal button As MouseButtons, ByVal x As Integer) As MouseEventArgs
        Return New MouseEventArgs(button, 1, x, 1, 0)
    End Function

    Private ReadOnly Armed As New List(Of Timer)

    ''' <summary>
    ''' Before a call that shows a modal dialog: a timer waits for an open form matching the predicate
    ''' and answers it as a user would. (Xvfb has no active form, so open forms are searched.)
    ''' </summary>
    Sub WhenOpen(ByVal match As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim t As New Timer() With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                If f Is Nothing Then Return
                t.Stop()
                answer(f)
            End Sub
        Armed.Add(t)
        t.Start()
    End Sub

    ''' <summary>Stops waiting answers, so none answers a later test's dialog.</summary>
    Sub Disarm()
        For Each t As Timer In Armed
            t.Dispose()
        Next
        Armed.Clear()
    End Sub

    Function FindControl(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            Dim hit As T = TryCast(c, T)
            If hit IsNot Nothing AndAlso match(hit) Then Return hit
            hit = FindControl(c, match)
            If hit IsNot Nothing Then Return hit
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks the button with the given text (e.g. "Yes") in the next message box.</summary>
    Sub AnswerMessageBox(ByVal buttonText As String)
        WhenOpen(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f) FindControl(Of Button)(f, Function(b) b.Text.Replace("&", "") = buttonText).PerformClick())
    End Sub
End Module
