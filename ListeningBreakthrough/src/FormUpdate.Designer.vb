<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUpdate))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonCheckUpdate = New System.Windows.Forms.Button()
        Me.WebBrowserUpdate = New System.Windows.Forms.WebBrowser()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelTime = New System.Windows.Forms.Label()
        Me.LabelServerMsg = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.BackColor = System.Drawing.Color.Transparent
        Me.ButtonClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonClose.Font = New System.Drawing.Font("方正琥珀简体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonClose.Location = New System.Drawing.Point(259, 150)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonClose.Size = New System.Drawing.Size(100, 36)
        Me.ButtonClose.TabIndex = 5
        Me.ButtonClose.Text = "关 闭"
        Me.ButtonClose.UseVisualStyleBackColor = False
        '
        'ButtonCheckUpdate
        '
        Me.ButtonCheckUpdate.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCheckUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonCheckUpdate.Font = New System.Drawing.Font("方正琥珀简体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCheckUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCheckUpdate.Location = New System.Drawing.Point(57, 150)
        Me.ButtonCheckUpdate.Name = "ButtonCheckUpdate"
        Me.ButtonCheckUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCheckUpdate.Size = New System.Drawing.Size(153, 36)
        Me.ButtonCheckUpdate.TabIndex = 6
        Me.ButtonCheckUpdate.Text = "立即手动检查更新"
        Me.ButtonCheckUpdate.UseVisualStyleBackColor = False
        '
        'WebBrowserUpdate
        '
        Me.WebBrowserUpdate.Dock = System.Windows.Forms.DockStyle.Top
        Me.WebBrowserUpdate.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowserUpdate.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowserUpdate.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserUpdate.Name = "WebBrowserUpdate"
        Me.WebBrowserUpdate.Size = New System.Drawing.Size(466, 139)
        Me.WebBrowserUpdate.TabIndex = 70
        Me.WebBrowserUpdate.TabStop = False
        Me.WebBrowserUpdate.WebBrowserShortcutsEnabled = False
        '
        'Timer1
        '
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.Font = New System.Drawing.Font("方正行楷简体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTime.Location = New System.Drawing.Point(374, 160)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(17, 20)
        Me.LabelTime.TabIndex = 71
        Me.LabelTime.Text = "0"
        '
        'LabelServerMsg
        '
        Me.LabelServerMsg.BackColor = System.Drawing.Color.Transparent
        Me.LabelServerMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelServerMsg.Font = New System.Drawing.Font("方正琥珀简体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelServerMsg.ForeColor = System.Drawing.Color.Red
        Me.LabelServerMsg.Location = New System.Drawing.Point(0, 75)
        Me.LabelServerMsg.Name = "LabelServerMsg"
        Me.LabelServerMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelServerMsg.Size = New System.Drawing.Size(466, 19)
        Me.LabelServerMsg.TabIndex = 88
        Me.LabelServerMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelServerMsg.Visible = False
        '
        'FormUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 194)
        Me.Controls.Add(Me.LabelServerMsg)
        Me.Controls.Add(Me.LabelTime)
        Me.Controls.Add(Me.WebBrowserUpdate)
        Me.Controls.Add(Me.ButtonCheckUpdate)
        Me.Controls.Add(Me.ButtonClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(482, 230)
        Me.MinimumSize = New System.Drawing.Size(482, 230)
        Me.Name = "FormUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "软件名称"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ButtonClose As System.Windows.Forms.Button
    Public WithEvents ButtonCheckUpdate As System.Windows.Forms.Button
    Friend WithEvents WebBrowserUpdate As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Public WithEvents LabelServerMsg As System.Windows.Forms.Label
End Class
