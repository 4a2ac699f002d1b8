<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormActivate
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormActivate))
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.ButtonActivate = New System.Windows.Forms.Button
        Me.TextBoxLicenseKey = New System.Windows.Forms.TextBox
        Me.LabelNote = New System.Windows.Forms.Label
        Me.LabelUsage1 = New System.Windows.Forms.Label
        Me.LabelUsage2 = New System.Windows.Forms.Label
        Me.LabelWaiting = New System.Windows.Forms.Label
        Me.ButtonHelp = New System.Windows.Forms.Button
        Me.LabelPCDate = New System.Windows.Forms.Label
        Me.ButtonBuyNow = New System.Windows.Forms.Button
        Me.LabelCurrentDir = New System.Windows.Forms.Label
        Me.WebBrowserActivate = New System.Windows.Forms.WebBrowser
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelTime = New System.Windows.Forms.Label
        Me.LabelServerMsg = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonClose.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonClose.Location = New System.Drawing.Point(369, 203)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonClose.Size = New System.Drawing.Size(100, 36)
        Me.ButtonClose.TabIndex = 4
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonActivate
        '
        Me.ButtonActivate.BackColor = System.Drawing.Color.Transparent
        Me.ButtonActivate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonActivate.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonActivate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonActivate.Location = New System.Drawing.Point(15, 206)
        Me.ButtonActivate.Name = "ButtonActivate"
        Me.ButtonActivate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonActivate.Size = New System.Drawing.Size(121, 36)
        Me.ButtonActivate.TabIndex = 1
        Me.ButtonActivate.Text = "Activate &Now"
        Me.ButtonActivate.UseVisualStyleBackColor = False
        '
        'TextBoxLicenseKey
        '
        Me.TextBoxLicenseKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBoxLicenseKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLicenseKey.Location = New System.Drawing.Point(16, 57)
        Me.TextBoxLicenseKey.MaxLength = 200
        Me.TextBoxLicenseKey.Multiline = True
        Me.TextBoxLicenseKey.Name = "TextBoxLicenseKey"
        Me.TextBoxLicenseKey.Size = New System.Drawing.Size(453, 112)
        Me.TextBoxLicenseKey.TabIndex = 0
        '
        'LabelNote
        '
        Me.LabelNote.AutoSize = True
        Me.LabelNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNote.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNote.ForeColor = System.Drawing.Color.Black
        Me.LabelNote.Location = New System.Drawing.Point(15, 3)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNote.Size = New System.Drawing.Size(311, 19)
        Me.LabelNote.TabIndex = 59
        Me.LabelNote.Text = "Required Information (All information are required)"
        Me.LabelNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUsage1
        '
        Me.LabelUsage1.AutoSize = True
        Me.LabelUsage1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUsage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUsage1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUsage1.ForeColor = System.Drawing.Color.Black
        Me.LabelUsage1.Location = New System.Drawing.Point(12, 31)
        Me.LabelUsage1.Name = "LabelUsage1"
        Me.LabelUsage1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUsage1.Size = New System.Drawing.Size(418, 18)
        Me.LabelUsage1.TabIndex = 60
        Me.LabelUsage1.Text = "Once activated, the software CD is not required to run the software."
        Me.LabelUsage1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelUsage1.Visible = False
        '
        'LabelUsage2
        '
        Me.LabelUsage2.AutoSize = True
        Me.LabelUsage2.BackColor = System.Drawing.Color.Transparent
        Me.LabelUsage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelUsage2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUsage2.ForeColor = System.Drawing.Color.Black
        Me.LabelUsage2.Location = New System.Drawing.Point(13, 172)
        Me.LabelUsage2.Name = "LabelUsage2"
        Me.LabelUsage2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelUsage2.Size = New System.Drawing.Size(187, 18)
        Me.LabelUsage2.TabIndex = 61
        Me.LabelUsage2.Text = "Activation is a once-only process."
        Me.LabelUsage2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelWaiting
        '
        Me.LabelWaiting.AutoSize = True
        Me.LabelWaiting.BackColor = System.Drawing.Color.Transparent
        Me.LabelWaiting.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelWaiting.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWaiting.ForeColor = System.Drawing.Color.Black
        Me.LabelWaiting.Location = New System.Drawing.Point(255, 245)
        Me.LabelWaiting.Name = "LabelWaiting"
        Me.LabelWaiting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelWaiting.Size = New System.Drawing.Size(72, 19)
        Me.LabelWaiting.TabIndex = 62
        Me.LabelWaiting.Text = "Waiting..."
        '
        'ButtonHelp
        '
        Me.ButtonHelp.BackColor = System.Drawing.Color.Transparent
        Me.ButtonHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonHelp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonHelp.Location = New System.Drawing.Point(259, 203)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonHelp.Size = New System.Drawing.Size(100, 36)
        Me.ButtonHelp.TabIndex = 3
        Me.ButtonHelp.Text = "&Help..."
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'LabelPCDate
        '
        Me.LabelPCDate.AutoSize = True
        Me.LabelPCDate.BackColor = System.Drawing.Color.Transparent
        Me.LabelPCDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPCDate.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPCDate.ForeColor = System.Drawing.Color.Red
        Me.LabelPCDate.Location = New System.Drawing.Point(11, 248)
        Me.LabelPCDate.Name = "LabelPCDate"
        Me.LabelPCDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPCDate.Size = New System.Drawing.Size(71, 19)
        Me.LabelPCDate.TabIndex = 64
        Me.LabelPCDate.Text = "Today: "
        Me.LabelPCDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonBuyNow
        '
        Me.ButtonBuyNow.BackColor = System.Drawing.Color.Transparent
        Me.ButtonBuyNow.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonBuyNow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBuyNow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBuyNow.Location = New System.Drawing.Point(146, 205)
        Me.ButtonBuyNow.Name = "ButtonBuyNow"
        Me.ButtonBuyNow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonBuyNow.Size = New System.Drawing.Size(100, 36)
        Me.ButtonBuyNow.TabIndex = 2
        Me.ButtonBuyNow.Text = "&Buy Now"
        Me.ButtonBuyNow.UseVisualStyleBackColor = False
        Me.ButtonBuyNow.Visible = False
        '
        'LabelCurrentDir
        '
        Me.LabelCurrentDir.AutoSize = True
        Me.LabelCurrentDir.BackColor = System.Drawing.Color.Transparent
        Me.LabelCurrentDir.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCurrentDir.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurrentDir.ForeColor = System.Drawing.Color.Black
        Me.LabelCurrentDir.Location = New System.Drawing.Point(11, 277)
        Me.LabelCurrentDir.Name = "LabelCurrentDir"
        Me.LabelCurrentDir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCurrentDir.Size = New System.Drawing.Size(83, 19)
        Me.LabelCurrentDir.TabIndex = 66
        Me.LabelCurrentDir.Text = "Directory: "
        Me.LabelCurrentDir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WebBrowserActivate
        '
        Me.WebBrowserActivate.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowserActivate.Location = New System.Drawing.Point(-5, 299)
        Me.WebBrowserActivate.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserActivate.Name = "WebBrowserActivate"
        Me.WebBrowserActivate.ScrollBarsEnabled = False
        Me.WebBrowserActivate.Size = New System.Drawing.Size(474, 126)
        Me.WebBrowserActivate.TabIndex = 69
        Me.WebBrowserActivate.TabStop = False
        Me.WebBrowserActivate.Visible = False
        Me.WebBrowserActivate.WebBrowserShortcutsEnabled = False
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.BackColor = System.Drawing.Color.Transparent
        Me.LabelTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTime.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTime.ForeColor = System.Drawing.Color.Black
        Me.LabelTime.Location = New System.Drawing.Point(380, 245)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTime.Size = New System.Drawing.Size(0, 19)
        Me.LabelTime.TabIndex = 70
        Me.LabelTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelServerMsg
        '
        Me.LabelServerMsg.BackColor = System.Drawing.Color.Transparent
        Me.LabelServerMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelServerMsg.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelServerMsg.ForeColor = System.Drawing.Color.Red
        Me.LabelServerMsg.Location = New System.Drawing.Point(-5, 311)
        Me.LabelServerMsg.Name = "LabelServerMsg"
        Me.LabelServerMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelServerMsg.Size = New System.Drawing.Size(474, 19)
        Me.LabelServerMsg.TabIndex = 71
        Me.LabelServerMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelServerMsg.Visible = False
        '
        'FormActivate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 433)
        Me.Controls.Add(Me.LabelServerMsg)
        Me.Controls.Add(Me.LabelTime)
        Me.Controls.Add(Me.WebBrowserActivate)
        Me.Controls.Add(Me.LabelCurrentDir)
        Me.Controls.Add(Me.ButtonBuyNow)
        Me.Controls.Add(Me.LabelPCDate)
        Me.Controls.Add(Me.ButtonHelp)
        Me.Controls.Add(Me.LabelWaiting)
        Me.Controls.Add(Me.LabelUsage2)
        Me.Controls.Add(Me.LabelUsage1)
        Me.Controls.Add(Me.LabelNote)
        Me.Controls.Add(Me.TextBoxLicenseKey)
        Me.Controls.Add(Me.ButtonActivate)
        Me.Controls.Add(Me.ButtonClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(540, 469)
        Me.MinimumSize = New System.Drawing.Size(490, 469)
        Me.Name = "FormActivate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ButtonClose As System.Windows.Forms.Button
    Public WithEvents ButtonActivate As System.Windows.Forms.Button
    Friend WithEvents TextBoxLicenseKey As System.Windows.Forms.TextBox
    Public WithEvents LabelNote As System.Windows.Forms.Label
    Public WithEvents LabelUsage1 As System.Windows.Forms.Label
    Public WithEvents LabelUsage2 As System.Windows.Forms.Label
    Public WithEvents LabelWaiting As System.Windows.Forms.Label
    Public WithEvents ButtonHelp As System.Windows.Forms.Button
    Public WithEvents LabelPCDate As System.Windows.Forms.Label
    Public WithEvents ButtonBuyNow As System.Windows.Forms.Button
    Public WithEvents LabelCurrentDir As System.Windows.Forms.Label
    Friend WithEvents WebBrowserActivate As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents LabelTime As System.Windows.Forms.Label
    Public WithEvents LabelServerMsg As System.Windows.Forms.Label
End Class
