<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDownloadDictationMaterial
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDownloadDictationMaterial))
        Me.WebBrowserDownloadDictationMaterial = New System.Windows.Forms.WebBrowser
        Me.ButtonRefresh = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'WebBrowserDownloadDictationMaterial
        '
        Me.WebBrowserDownloadDictationMaterial.Dock = System.Windows.Forms.DockStyle.Top
        Me.WebBrowserDownloadDictationMaterial.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowserDownloadDictationMaterial.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserDownloadDictationMaterial.Name = "WebBrowserDownloadDictationMaterial"
        Me.WebBrowserDownloadDictationMaterial.Size = New System.Drawing.Size(611, 266)
        Me.WebBrowserDownloadDictationMaterial.TabIndex = 0
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonRefresh.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.ButtonRefresh.Location = New System.Drawing.Point(0, 274)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(611, 30)
        Me.ButtonRefresh.TabIndex = 2
        Me.ButtonRefresh.Text = "刷新下载窗口"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'FormDownloadDictationMaterial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 304)
        Me.Controls.Add(Me.ButtonRefresh)
        Me.Controls.Add(Me.WebBrowserDownloadDictationMaterial)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormDownloadDictationMaterial"
        Me.Text = "下载听写材料"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowserDownloadDictationMaterial As System.Windows.Forms.WebBrowser
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
End Class
