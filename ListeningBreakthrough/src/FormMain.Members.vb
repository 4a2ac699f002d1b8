Partial Public Class FormMain
    Public StrAutoLoginRem As String

    ''' <summary>
    ''' Grabbing the bar starts the drag that OnSliderMouseMove follows and OnSliderMouseUp ends.
    ''' </summary>
    Private Sub OnSliderGrab(sender As Object, e As MouseEventArgs)
        _isDragging = True
        _dragStart = e.Location
    End Sub
End Class
