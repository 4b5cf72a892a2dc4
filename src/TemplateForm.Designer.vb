Partial Class TemplateForm
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドして、コンポーネント一覧をクリーンアップします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents templateList As System.Windows.Forms.ListBox
    Friend WithEvents decideButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.templateList = New System.Windows.Forms.ListBox()
        Me.decideButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'templateList
        '
        Me.templateList.ItemHeight = 12
        Me.templateList.Location = New System.Drawing.Point(16, 16)
        Me.templateList.Name = "templateList"
        Me.templateList.Size = New System.Drawing.Size(176, 100)
        Me.templateList.TabIndex = 0
        '
        'decideButton
        '
        Me.decideButton.Location = New System.Drawing.Point(104, 128)
        Me.decideButton.Name = "decideButton"
        Me.decideButton.Size = New System.Drawing.Size(88, 24)
        Me.decideButton.TabIndex = 1
        Me.decideButton.Text = "決定"
        '
        'TemplateForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(208, 168)
        Me.Controls.Add(Me.templateList)
        Me.Controls.Add(Me.decideButton)
        Me.Name = "TemplateForm"
        Me.Text = "テンプレート"
        Me.ResumeLayout(False)

    End Sub

End Class
