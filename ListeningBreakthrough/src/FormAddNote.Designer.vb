<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddNote
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAddNote))
        Me.LabelNote = New System.Windows.Forms.Label
        Me.BookmarkLabel = New System.Windows.Forms.Label
        Me.NoteTextBox = New System.Windows.Forms.TextBox
        Me.NoteToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BookmarkTextLabel = New System.Windows.Forms.Label
        Me.OkButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelNote
        '
        Me.LabelNote.AutoSize = True
        Me.LabelNote.Location = New System.Drawing.Point(13, 53)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.Size = New System.Drawing.Size(30, 13)
        Me.LabelNote.TabIndex = 92
        Me.LabelNote.Text = "Note"
        '
        'BookmarkLabel
        '
        Me.BookmarkLabel.AutoSize = True
        Me.BookmarkLabel.Location = New System.Drawing.Point(13, 16)
        Me.BookmarkLabel.Name = "LabelBookmark"
        Me.BookmarkLabel.Size = New System.Drawing.Size(55, 13)
        Me.BookmarkLabel.TabIndex = 90
        Me.BookmarkLabel.Text = "Bookmark"
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Location = New System.Drawing.Point(82, 53)
        Me.NoteTextBox.Name = "TextNote"
        Me.NoteTextBox.Size = New System.Drawing.Size(150, 20)
        Me.NoteTextBox.TabIndex = 0
        '
        'BookmarkTextLabel
        '
        Me.BookmarkTextLabel.AutoSize = True
        Me.BookmarkTextLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookmarkTextLabel.Location = New System.Drawing.Point(79, 16)
        Me.BookmarkTextLabel.Name = "LabelBookmarkText"
        Me.BookmarkTextLabel.Size = New System.Drawing.Size(89, 16)
        Me.BookmarkTextLabel.TabIndex = 91
        Me.BookmarkTextLabel.Text = "BookmarkText"
        '
        'OkButton
        '
        Me.OkButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkButton.Location = New System.Drawing.Point(12, 88)
        Me.OkButton.Name = "ButtonOK"
        Me.OkButton.Size = New System.Drawing.Size(120, 30)
        Me.OkButton.TabIndex = 1
        Me.OkButton.Text = "ButtonOK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(160, 88)
        Me.CloseButton.Name = "ButtonClose"
        Me.CloseButton.Size = New System.Drawing.Size(120, 30)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "ButtonClose"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.Location = New System.Drawing.Point(299, 88)
        Me.ApplyButton.Name = "ButtonApply"
        Me.ApplyButton.Size = New System.Drawing.Size(120, 30)
        Me.ApplyButton.TabIndex = 3
        Me.ApplyButton.Text = "ButtonApply"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'RefreshTimer
        '
        '
        'FormAddNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(443, 130)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.BookmarkTextLabel)
        Me.Controls.Add(Me.LabelNote)
        Me.Controls.Add(Me.BookmarkLabel)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(459, 166)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(459, 166)
        Me.Name = "FormAddNote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormAddNote"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelNote As System.Windows.Forms.Label
    Friend WithEvents BookmarkLabel As System.Windows.Forms.Label
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BookmarkTextLabel As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
End Class
