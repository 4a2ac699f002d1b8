Public Class DictationTests
    Inherits FormFixture

    ''' <summary>
    ''' FormMain is never shown (its Load runs the licence check), and a control of a hidden form never
    ''' reads as visible. The dictation panel is therefore hosted in a shown form, so the text box
    ''' reads as visible as it does in the running program; the form height is still FormMain's.
    ''' </summary>
    <Fact>
    Public Sub PanelLabel_HidesAndShowsDictationText()
        Using host As New Form()
            host.Controls.Add(Form.panelDictation)
            host.Show()
            Dim height As Integer = Form.Height
            Click(Form.labelTextBoxDictationVisible)
            Assert.False(Form.textBoxDictation.Visible)
            Assert.False(Form.buttonSaveDictation.Enabled Or Form.buttonOpenDictation.Enabled)
            Assert.Equal(32, Form.panelDictation.Height)
            Assert.Equal(height - Form.textBoxDictation.Height, Form.Height)
            Click(Form.labelTextBoxDictationVisible)
            Assert.True(Form.textBoxDictation.Visible)
            Assert.True(Form.buttonSaveDictation.Enabled And Form.buttonOpenDictation.Enabled)
            Assert.Equal(199, Form.panelDictation.Height)
            Assert.Equal(height, Form.Height)
        End Using
    End Sub
End Class
