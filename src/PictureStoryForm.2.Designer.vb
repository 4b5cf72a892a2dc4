Partial Public Class PictureStoryForm
    Inherits System.Windows.Forms.Form

    'Dispose はフォームのコンポーネント一覧をクリーンアップするため、オーバーライドされます。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更してください。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PagePanel = New System.Windows.Forms.Panel
        Me.richBox = New System.Windows.Forms.RichTextBox
        Me.pictBox = New System.Windows.Forms.PictureBox
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.richFontSet = New System.Windows.Forms.Button
        Me.pictImageSet = New System.Windows.Forms.Button
        Me.pictFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.richFontDialog = New System.Windows.Forms.FontDialog
        Me.PagePanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PagePanel
        '
        Me.PagePanel.BackColor = System.Drawing.Color.LightYellow
        Me.PagePanel.Controls.Add(Me.richBox)
        Me.PagePanel.Controls.Add(Me.pictBox)
        Me.PagePanel.Location = New System.Drawing.Point(24, 16)
        Me.PagePanel.Name = "PagePanel"
        Me.PagePanel.Size = New System.Drawing.Size(430, 630)
        Me.PagePanel.TabIndex = 0
        '
        'richBox
        '
        Me.richBox.Location = New System.Drawing.Point(24, 304)
        Me.richBox.Name = "richBox"
        Me.richBox.Size = New System.Drawing.Size(376, 304)
        Me.richBox.TabIndex = 1
        Me.richBox.Text = "RichTextBox1"
        '
        'pictBox
        '
        Me.pictBox.BackColor = System.Drawing.Color.LavenderBlush
        Me.pictBox.Location = New System.Drawing.Point(24, 16)
        Me.pictBox.Name = "pictBox"
        Me.pictBox.Size = New System.Drawing.Size(376, 272)
        Me.pictBox.TabIndex = 0
        Me.pictBox.TabStop = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.AliceBlue
        Me.ButtonPanel.Controls.Add(Me.richFontSet)
        Me.ButtonPanel.Controls.Add(Me.pictImageSet)
        Me.ButtonPanel.Location = New System.Drawing.Point(472, 256)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.TabIndex = 1
        '
        'richFontSet
        '
        Me.richFontSet.Location = New System.Drawing.Point(16, 56)
        Me.richFontSet.Name = "richFontSet"
        Me.richFontSet.TabIndex = 1
        Me.richFontSet.Text = "フォント変更"
        '
        'pictImageSet
        '
        Me.pictImageSet.Location = New System.Drawing.Point(16, 16)
        Me.pictImageSet.Name = "pictImageSet"
        Me.pictImageSet.TabIndex = 0
        Me.pictImageSet.Text = "画像選択"
        '
        'pictFileDialog
        '
        Me.pictFileDialog.Filter = "画像ファイル(*.bmp*.jpg;*.gif)|*.bmp;*.jpg;*.gif|All files (*.*)|*.*"
        '
        'PictureStoryForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(692, 666)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.PagePanel)
        Me.Name = "PictureStoryForm"
        Me.Text = "デジタル紙芝居"
        Me.PagePanel.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
