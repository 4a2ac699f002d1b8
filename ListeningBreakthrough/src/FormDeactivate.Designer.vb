<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDeactivate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDeactivate))
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.LabelWaiting = New System.Windows.Forms.Label()
        Me.LabelNote = New System.Windows.Forms.Label()
        Me.ButtonDeactivate = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.LabelUsage1 = New System.Windows.Forms.Label()
        Me.LabelUsage3 = New System.Windows.Forms.Label()
        Me.LicenseKeyLabel = New System.Windows.Forms.Label()
        Me.LicenseKeyTextBox = New System.Windows.Forms.TextBox()
        Me.LabelCurrentDir = New System.Windows.Forms.Label()
        Me.ProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LabelTime = New System.Windows.Forms.Label()
        Me.LabelServerMsg = New System.Windows.Forms.Label()
        Me.DeactivateBrowser = New System.Windows.Forms.WebBrowser()
        Me.LabelUsage2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonHelp
        '
        Me.ButtonHelp.BackColor = System.Drawing.Color.Transparent
        Me.ButtonHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonHelp.Location = New System.Drawing.Point(228, 260)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonHelp.Size = New System.Drawing.Size(100, 36)
        Me.ButtonHelp.TabIndex = 2
        Me.ButtonHelp.Text = "&Help"
        Me.ButtonHelp.UseVisualStyleBackColor = False
        Me.ButtonHelp.Visible = False
        '
        'LabelWaiting
        '
        Me.LabelWaiting.BackColor = System.Drawing.Color.Transparent
        Me.LabelWaiting.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelWaiting.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWaiting.ForeColor = System.Drawing.Color.Black
        Me.LabelWaiting.Location = New System.Drawing.Point(22, 310)
        Me.LabelWaiting.Name = "LabelWaiting"
        Me.LabelWaiting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelWaiting.Size = New System.Drawing.Size(205, 21)
        Me.LabelWaiting.TabIndex = 72
        Me.LabelWaiting.Text = StringDecoder.GetString(313379133)
        '
        'LabelNote
        '
        Me.LabelNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNote.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNote.ForeColor = System.Drawing.Color.Black
        Me.LabelNote.Location = New System.Drawing.Point(12, 0)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNote.Size = New System.Drawing.Size(432, 45)
        Me.LabelNote.TabIndex = 69
        Me.LabelNote.Text = StringDecoder.GetString(313377201)
        '
        'ButtonDeactivate
        '
        Me.ButtonDeactivate.BackColor = System.Drawing.Color.Transparent
        Me.ButtonDeactivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonDeactivate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDeactivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonDeactivate.Location = New System.Drawing.Point(5, 260)
        Me.ButtonDeactivate.Name = "ButtonDeactivate"
        Me.ButtonDeactivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonDeactivate.Size = New System.Drawing.Size(200, 36)
        Me.ButtonDeactivate.TabIndex = 1
        Me.ButtonDeactivate.Text = "&Deactivate"
        Me.ButtonDeactivate.UseVisualStyleBackColor = False
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonClose.Location = New System.Drawing.Point(337, 260)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonClose.Size = New System.Drawing.Size(100, 36)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'LabelUsage1
        '
        Me.LabelUsage1.AutoSize = True
        Me.LabelUsage1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUsage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUsage1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUsage1.ForeColor = System.Drawing.Color.Black
        Me.LabelUsage1.Location = New System.Drawing.Point(9, 68)
        Me.LabelUsage1.Name = "LabelUsage1"
        Me.LabelUsage1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUsage1.Size = New System.Drawing.Size(418, 18)
        Me.LabelUsage1.TabIndex = 78
        Me.LabelUsage1.Text = StringDecoder.GetString(313379257)
        Me.LabelUsage1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUsage3
        '
        Me.LabelUsage3.AutoSize = True
        Me.LabelUsage3.BackColor = System.Drawing.Color.Transparent
        Me.LabelUsage3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUsage3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUsage3.ForeColor = System.Drawing.Color.Black
        Me.LabelUsage3.Location = New System.Drawing.Point(9, 235)
        Me.LabelUsage3.Name = "LabelUsage3"
        Me.LabelUsage3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUsage3.Size = New System.Drawing.Size(206, 18)
        Me.LabelUsage3.TabIndex = 79
        Me.LabelUsage3.Text = StringDecoder.GetString(313377098)
        Me.LabelUsage3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LicenseKeyLabel
        '
        Me.LicenseKeyLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LicenseKeyLabel.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.LicenseKeyLabel.Location = New System.Drawing.Point(20, 40)
        Me.LicenseKeyLabel.Name = "LabelLicenseKey"
        Me.LicenseKeyLabel.Size = New System.Drawing.Size(415, 23)
        Me.LicenseKeyLabel.TabIndex = 80
        Me.LicenseKeyLabel.Text = StringDecoder.GetString(313376914)
        '
        'LicenseKeyTextBox
        '
        Me.LicenseKeyTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LicenseKeyTextBox.Font = New System.Drawing.Font(StringDecoder.GetString(313380353), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseKeyTextBox.Location = New System.Drawing.Point(20, 92)
        Me.LicenseKeyTextBox.MaxLength = 200
        Me.LicenseKeyTextBox.Multiline = True
        Me.LicenseKeyTextBox.Name = "TextBoxYourLicenseKey"
        Me.LicenseKeyTextBox.Size = New System.Drawing.Size(414, 112)
        Me.LicenseKeyTextBox.TabIndex = 0
        '
        'LabelCurrentDir
        '
        Me.LabelCurrentDir.AutoSize = True
        Me.LabelCurrentDir.BackColor = System.Drawing.Color.Transparent
        Me.LabelCurrentDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCurrentDir.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurrentDir.ForeColor = System.Drawing.Color.Black
        Me.LabelCurrentDir.Location = New System.Drawing.Point(22, 335)
        Me.LabelCurrentDir.Name = "LabelCurrentDir"
        Me.LabelCurrentDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCurrentDir.Size = New System.Drawing.Size(83, 19)
        Me.LabelCurrentDir.TabIndex = 83
        Me.LabelCurrentDir.Text = "Current Dir"
        Me.LabelCurrentDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressTimer
        '
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.BackColor = System.Drawing.Color.Transparent
        Me.LabelTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTime.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTime.ForeColor = System.Drawing.Color.Black
        Me.LabelTime.Location = New System.Drawing.Point(333, 299)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTime.Size = New System.Drawing.Size(0, 19)
        Me.LabelTime.TabIndex = 85
        Me.LabelTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelServerMsg
        '
        Me.LabelServerMsg.BackColor = System.Drawing.Color.Transparent
        Me.LabelServerMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelServerMsg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelServerMsg.ForeColor = System.Drawing.Color.Red
        Me.LabelServerMsg.Location = New System.Drawing.Point(0, 372)
        Me.LabelServerMsg.Name = "LabelServerMsg"
        Me.LabelServerMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelServerMsg.Size = New System.Drawing.Size(474, 19)
        Me.LabelServerMsg.TabIndex = 87
        Me.LabelServerMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelServerMsg.Visible = False
        '
        'DeactivateBrowser
        '
        Me.DeactivateBrowser.IsWebBrowserContextMenuEnabled = False
        Me.DeactivateBrowser.Location = New System.Drawing.Point(0, 360)
        Me.DeactivateBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.DeactivateBrowser.Name = "WebBrowserDeactivate"
        Me.DeactivateBrowser.ScrollBarsEnabled = False
        Me.DeactivateBrowser.Size = New System.Drawing.Size(474, 126)
        Me.DeactivateBrowser.TabIndex = 86
        Me.DeactivateBrowser.TabStop = False
        Me.DeactivateBrowser.Visible = False
        Me.DeactivateBrowser.WebBrowserShortcutsEnabled = False
        '
        'LabelUsage2
        '
        Me.LabelUsage2.AutoSize = True
        Me.LabelUsage2.BackColor = System.Drawing.Color.Transparent
        Me.LabelUsage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUsage2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUsage2.ForeColor = System.Drawing.Color.Black
        Me.LabelUsage2.Location = New System.Drawing.Point(9, 207)
        Me.LabelUsage2.Name = "LabelUsage2"
        Me.LabelUsage2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUsage2.Size = New System.Drawing.Size(282, 18)
        Me.LabelUsage2.TabIndex = 88
        Me.LabelUsage2.Text = StringDecoder.GetString(313376970)
        Me.LabelUsage2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormDeactivate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 494)
        Me.Controls.Add(Me.LabelUsage2)
        Me.Controls.Add(Me.LabelServerMsg)
        Me.Controls.Add(Me.DeactivateBrowser)
        Me.Controls.Add(Me.LabelTime)
        Me.Controls.Add(Me.LabelCurrentDir)
        Me.Controls.Add(Me.LicenseKeyTextBox)
        Me.Controls.Add(Me.LicenseKeyLabel)
        Me.Controls.Add(Me.LabelUsage3)
        Me.Controls.Add(Me.LabelUsage1)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.LabelWaiting)
        Me.Controls.Add(Me.LabelNote)
        Me.Controls.Add(Me.ButtonDeactivate)
        Me.Controls.Add(Me.ButtonClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(490, 530)
        Me.MinimumSize = New System.Drawing.Size(490, 530)
        Me.Name = "FormDeactivate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deactivate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ButtonHelp As System.Windows.Forms.Button
    Public WithEvents LabelWaiting As System.Windows.Forms.Label
    Public WithEvents LabelNote As System.Windows.Forms.Label
    Public WithEvents ButtonDeactivate As System.Windows.Forms.Button
    Public WithEvents ButtonClose As System.Windows.Forms.Button
    Public WithEvents LabelUsage1 As System.Windows.Forms.Label
    Public WithEvents LabelUsage3 As System.Windows.Forms.Label
    Friend WithEvents LicenseKeyLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseKeyTextBox As System.Windows.Forms.TextBox
    Public WithEvents LabelCurrentDir As System.Windows.Forms.Label
    Friend WithEvents ProgressTimer As System.Windows.Forms.Timer
    Public WithEvents LabelTime As System.Windows.Forms.Label
    Public WithEvents LabelServerMsg As System.Windows.Forms.Label
    Friend WithEvents DeactivateBrowser As System.Windows.Forms.WebBrowser
    Public WithEvents LabelUsage2 As System.Windows.Forms.Label
End Class
