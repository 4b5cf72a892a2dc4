Partial Class PictureStoryForm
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

    Friend WithEvents PagePanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents pictBox As System.Windows.Forms.PictureBox
    Friend WithEvents richBox As System.Windows.Forms.RichTextBox
    Friend WithEvents pictImageSet As System.Windows.Forms.Button
    Friend WithEvents richFontSet As System.Windows.Forms.Button
    Friend WithEvents pictFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents richFontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents selectObjCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents sizeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents locationRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents layoutEndButton As System.Windows.Forms.Button
    Friend WithEvents ButtonPanel2 As System.Windows.Forms.Panel
    Friend WithEvents layoutStartButton As System.Windows.Forms.Button
    Friend WithEvents layoutHandle As System.Windows.Forms.Panel
    Friend WithEvents layoutPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents priorPageButton As System.Windows.Forms.Button
    Friend WithEvents nextPageButton As System.Windows.Forms.Button
    Friend WithEvents insertPageButton As System.Windows.Forms.Button
    Friend WithEvents deletePageButton As System.Windows.Forms.Button
    Friend WithEvents pageViewLabel As System.Windows.Forms.Label
    Friend WithEvents templateButton As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents newFileButton As System.Windows.Forms.Button
    Friend WithEvents printButton As System.Windows.Forms.Button
    Friend WithEvents saveFileButton As System.Windows.Forms.Button
    Friend WithEvents openFileButton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents closeButton As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PagePanel = New System.Windows.Forms.Panel()
        Me.layoutHandle = New System.Windows.Forms.Panel()
        Me.richBox = New System.Windows.Forms.RichTextBox()
        Me.pictBox = New System.Windows.Forms.PictureBox()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.richFontSet = New System.Windows.Forms.Button()
        Me.pictImageSet = New System.Windows.Forms.Button()
        Me.pictFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.richFontDialog = New System.Windows.Forms.FontDialog()
        Me.layoutPanel = New System.Windows.Forms.Panel()
        Me.layoutEndButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.locationRadioButton = New System.Windows.Forms.RadioButton()
        Me.sizeRadioButton = New System.Windows.Forms.RadioButton()
        Me.selectObjCombo = New System.Windows.Forms.ComboBox()
        Me.ButtonPanel2 = New System.Windows.Forms.Panel()
        Me.templateButton = New System.Windows.Forms.Button()
        Me.layoutStartButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.deletePageButton = New System.Windows.Forms.Button()
        Me.insertPageButton = New System.Windows.Forms.Button()
        Me.nextPageButton = New System.Windows.Forms.Button()
        Me.priorPageButton = New System.Windows.Forms.Button()
        Me.pageViewLabel = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.openFileButton = New System.Windows.Forms.Button()
        Me.saveFileButton = New System.Windows.Forms.Button()
        Me.printButton = New System.Windows.Forms.Button()
        Me.newFileButton = New System.Windows.Forms.Button()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.closeButton = New System.Windows.Forms.Button()
        Me.PagePanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.layoutPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ButtonPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PagePanel
        '
        Me.PagePanel.BackColor = System.Drawing.Color.LightYellow
        Me.PagePanel.Controls.Add(Me.layoutHandle)
        Me.PagePanel.Controls.Add(Me.richBox)
        Me.PagePanel.Controls.Add(Me.pictBox)
        Me.PagePanel.Location = New System.Drawing.Point(16, 16)
        Me.PagePanel.Name = "PagePanel"
        Me.PagePanel.Size = New System.Drawing.Size(392, 630)
        Me.PagePanel.TabIndex = 0
        '
        'layoutHandle
        '
        Me.layoutHandle.BackColor = System.Drawing.Color.Black
        Me.layoutHandle.Location = New System.Drawing.Point(368, 288)
        Me.layoutHandle.Name = "layoutHandle"
        Me.layoutHandle.Size = New System.Drawing.Size(16, 16)
        Me.layoutHandle.TabIndex = 2
        Me.layoutHandle.Visible = False
        '
        'richBox
        '
        Me.richBox.Location = New System.Drawing.Point(8, 304)
        Me.richBox.Name = "richBox"
        Me.richBox.Size = New System.Drawing.Size(376, 304)
        Me.richBox.TabIndex = 1
        Me.richBox.Text = "RichTextBox1"
        '
        'pictBox
        '
        Me.pictBox.BackColor = System.Drawing.Color.LavenderBlush
        Me.pictBox.Location = New System.Drawing.Point(8, 16)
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
        Me.ButtonPanel.Location = New System.Drawing.Point(432, 256)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(120, 80)
        Me.ButtonPanel.TabIndex = 1
        '
        'richFontSet
        '
        Me.richFontSet.Location = New System.Drawing.Point(16, 40)
        Me.richFontSet.Name = "richFontSet"
        Me.richFontSet.Size = New System.Drawing.Size(88, 24)
        Me.richFontSet.TabIndex = 1
        Me.richFontSet.Text = "フォント変更"
        '
        'pictImageSet
        '
        Me.pictImageSet.Location = New System.Drawing.Point(16, 8)
        Me.pictImageSet.Name = "pictImageSet"
        Me.pictImageSet.Size = New System.Drawing.Size(88, 24)
        Me.pictImageSet.TabIndex = 0
        Me.pictImageSet.Text = "画像選択"
        '
        'pictFileDialog
        '
        Me.pictFileDialog.Filter = "画像ファイル(*.bmp*.jpg;*.gif)|*.bmp;*.jpg;*.gif|All files (*.*)|*.*"
        '
        'layoutPanel
        '
        Me.layoutPanel.BackColor = System.Drawing.Color.Gold
        Me.layoutPanel.Controls.Add(Me.layoutEndButton)
        Me.layoutPanel.Controls.Add(Me.GroupBox1)
        Me.layoutPanel.Controls.Add(Me.selectObjCombo)
        Me.layoutPanel.Location = New System.Drawing.Point(432, 120)
        Me.layoutPanel.Name = "layoutPanel"
        Me.layoutPanel.Size = New System.Drawing.Size(248, 120)
        Me.layoutPanel.TabIndex = 2
        Me.layoutPanel.Visible = False
        '
        'layoutEndButton
        '
        Me.layoutEndButton.Location = New System.Drawing.Point(144, 88)
        Me.layoutEndButton.Name = "layoutEndButton"
        Me.layoutEndButton.Size = New System.Drawing.Size(88, 24)
        Me.layoutEndButton.TabIndex = 2
        Me.layoutEndButton.Text = "変更完了"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Pink
        Me.GroupBox1.Controls.Add(Me.locationRadioButton)
        Me.GroupBox1.Controls.Add(Me.sizeRadioButton)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(96, 64)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'locationRadioButton
        '
        Me.locationRadioButton.Location = New System.Drawing.Point(8, 32)
        Me.locationRadioButton.Name = "locationRadioButton"
        Me.locationRadioButton.TabIndex = 1
        Me.locationRadioButton.Text = "位置"
        '
        'sizeRadioButton
        '
        Me.sizeRadioButton.Checked = True
        Me.sizeRadioButton.Location = New System.Drawing.Point(8, 8)
        Me.sizeRadioButton.Name = "sizeRadioButton"
        Me.sizeRadioButton.TabIndex = 0
        Me.sizeRadioButton.TabStop = True
        Me.sizeRadioButton.Text = "大きさ"
        '
        'selectObjCombo
        '
        Me.selectObjCombo.Items.AddRange(New Object() {"画像エリア", "文書エリア"})
        Me.selectObjCombo.Location = New System.Drawing.Point(24, 8)
        Me.selectObjCombo.Name = "selectObjCombo"
        Me.selectObjCombo.Size = New System.Drawing.Size(176, 20)
        Me.selectObjCombo.TabIndex = 0
        Me.selectObjCombo.Text = "ComboBox1"
        '
        'ButtonPanel2
        '
        Me.ButtonPanel2.BackColor = System.Drawing.Color.Gold
        Me.ButtonPanel2.Controls.Add(Me.templateButton)
        Me.ButtonPanel2.Controls.Add(Me.layoutStartButton)
        Me.ButtonPanel2.Location = New System.Drawing.Point(568, 256)
        Me.ButtonPanel2.Name = "ButtonPanel2"
        Me.ButtonPanel2.Size = New System.Drawing.Size(112, 80)
        Me.ButtonPanel2.TabIndex = 3
        '
        'templateButton
        '
        Me.templateButton.Location = New System.Drawing.Point(8, 8)
        Me.templateButton.Name = "templateButton"
        Me.templateButton.Size = New System.Drawing.Size(88, 23)
        Me.templateButton.TabIndex = 1
        Me.templateButton.Text = "テンプレート"
        '
        'layoutStartButton
        '
        Me.layoutStartButton.Location = New System.Drawing.Point(8, 40)
        Me.layoutStartButton.Name = "layoutStartButton"
        Me.layoutStartButton.Size = New System.Drawing.Size(88, 24)
        Me.layoutStartButton.TabIndex = 0
        Me.layoutStartButton.Text = "レイアウト変更"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.GreenYellow
        Me.Panel1.Controls.Add(Me.deletePageButton)
        Me.Panel1.Controls.Add(Me.insertPageButton)
        Me.Panel1.Controls.Add(Me.nextPageButton)
        Me.Panel1.Controls.Add(Me.priorPageButton)
        Me.Panel1.Location = New System.Drawing.Point(432, 344)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(248, 72)
        Me.Panel1.TabIndex = 4
        '
        'deletePageButton
        '
        Me.deletePageButton.Location = New System.Drawing.Point(144, 40)
        Me.deletePageButton.Name = "deletePageButton"
        Me.deletePageButton.Size = New System.Drawing.Size(88, 24)
        Me.deletePageButton.TabIndex = 3
        Me.deletePageButton.Text = "ページ削除"
        '
        'insertPageButton
        '
        Me.insertPageButton.Location = New System.Drawing.Point(16, 40)
        Me.insertPageButton.Name = "insertPageButton"
        Me.insertPageButton.Size = New System.Drawing.Size(88, 24)
        Me.insertPageButton.TabIndex = 2
        Me.insertPageButton.Text = "ページ挿入"
        '
        'nextPageButton
        '
        Me.nextPageButton.Location = New System.Drawing.Point(144, 8)
        Me.nextPageButton.Name = "nextPageButton"
        Me.nextPageButton.Size = New System.Drawing.Size(88, 24)
        Me.nextPageButton.TabIndex = 1
        Me.nextPageButton.Text = "次ページ"
        '
        'priorPageButton
        '
        Me.priorPageButton.Location = New System.Drawing.Point(16, 8)
        Me.priorPageButton.Name = "priorPageButton"
        Me.priorPageButton.Size = New System.Drawing.Size(88, 24)
        Me.priorPageButton.TabIndex = 0
        Me.priorPageButton.Text = "前ページ"
        '
        'pageViewLabel
        '
        Me.pageViewLabel.Location = New System.Drawing.Point(432, 32)
        Me.pageViewLabel.Name = "pageViewLabel"
        Me.pageViewLabel.Size = New System.Drawing.Size(208, 16)
        Me.pageViewLabel.TabIndex = 5
        Me.pageViewLabel.Text = "Label1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PeachPuff
        Me.Panel2.Controls.Add(Me.openFileButton)
        Me.Panel2.Controls.Add(Me.saveFileButton)
        Me.Panel2.Controls.Add(Me.printButton)
        Me.Panel2.Controls.Add(Me.newFileButton)
        Me.Panel2.Location = New System.Drawing.Point(432, 424)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(248, 72)
        Me.Panel2.TabIndex = 6
        '
        'openFileButton
        '
        Me.openFileButton.Location = New System.Drawing.Point(144, 40)
        Me.openFileButton.Name = "openFileButton"
        Me.openFileButton.Size = New System.Drawing.Size(88, 23)
        Me.openFileButton.TabIndex = 3
        Me.openFileButton.Text = "ファイルを開く"
        '
        'saveFileButton
        '
        Me.saveFileButton.Location = New System.Drawing.Point(16, 40)
        Me.saveFileButton.Name = "saveFileButton"
        Me.saveFileButton.Size = New System.Drawing.Size(88, 23)
        Me.saveFileButton.TabIndex = 2
        Me.saveFileButton.Text = "ファイルを保存"
        '
        'printButton
        '
        Me.printButton.Location = New System.Drawing.Point(144, 8)
        Me.printButton.Name = "printButton"
        Me.printButton.Size = New System.Drawing.Size(88, 23)
        Me.printButton.TabIndex = 1
        Me.printButton.Text = "印刷"
        '
        'newFileButton
        '
        Me.newFileButton.Location = New System.Drawing.Point(16, 8)
        Me.newFileButton.Name = "newFileButton"
        Me.newFileButton.Size = New System.Drawing.Size(88, 23)
        Me.newFileButton.TabIndex = 0
        Me.newFileButton.Text = "新規文書"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "文書ファイル(*.psb)|*.psb|All files (*.*)|*.*"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "文書ファイル(*.psb)|*.psb|All files (*.*)|*.*"
        '
        'PrintDialog
        '
        Me.PrintDialog.Document = Me.PrintDocument
        '
        'closeButton
        '
        Me.closeButton.Location = New System.Drawing.Point(592, 520)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.Size = New System.Drawing.Size(88, 24)
        Me.closeButton.TabIndex = 7
        Me.closeButton.Text = "終了"
        '
        'PictureStoryForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(692, 666)
        Me.Controls.Add(Me.closeButton)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pageViewLabel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ButtonPanel2)
        Me.Controls.Add(Me.layoutPanel)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.PagePanel)
        Me.Name = "PictureStoryForm"
        Me.Text = "デジタル紙芝居"
        Me.PagePanel.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.layoutPanel.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ButtonPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
