''' <summary>
''' Holds a fixed set of page layouts, each a PageLoan with picture-area and text-area bounds, and
''' adds the layout's name to templateList at the same time, so a list index is also an index into
''' templateArray. viewForm must hand over the main window before the decide button is used.
''' Deciding stores the selected index in selectedTemplateNum, calls storyForm.setTemplate and hides
''' the window. A close request is cancelled and turned into a hide, so the same instance can be
''' shown again.
''' </summary>
Public Class TemplateForm

    ' テンプレート (PageLoan) の一覧
    Public templateArray As New ArrayList
    ' 選択中のテンプレート番号
    Public selectedTemplateNum As Integer = 0

    ' テンプレートを適用するメインウィンドウ
    Dim storyForm As PictureStoryForm

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' テンプレート (名前, 画像エリア, 文書エリア)
        addTemplate("標準", 8, 16, 376, 272, 8, 304, 376, 304)
        addTemplate("文書が上", 8, 336, 376, 272, 8, 16, 376, 304)
        addTemplate("大きな画像", 8, 16, 376, 480, 8, 512, 376, 96)
        ' This runs after the three items are added, because setting an index on an empty ListBox
        ' is out of range.
        templateList.SelectedIndex = selectedTemplateNum
    End Sub

    Private Sub addTemplate(ByVal name As String, ByVal pl As Integer, ByVal pt As Integer, ByVal pw As Integer, ByVal ph As Integer, ByVal rl As Integer, ByVal rt As Integer, ByVal rw As Integer, ByVal rh As Integer)
        Dim t As New PageLoan
        t.pictBoxLeft = pl
        t.pictBoxTop = pt
        t.pictBoxWidth = pw
        t.pictBoxHeight = ph
        t.richBoxLeft = rl
        t.richBoxTop = rt
        t.richBoxWidth = rw
        t.richBoxHeight = rh
        templateArray.Add(t)
        templateList.Items.Add(name)
    End Sub

    Public Sub viewForm(ByVal f As PictureStoryForm)
        storyForm = f
    End Sub

    Private Sub decideButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles decideButton.Click
        selectedTemplateNum = templateList.SelectedIndex
        ' storyForm is still Nothing until viewForm has been called.
        storyForm.setTemplate()
        Me.Hide()
    End Sub

    ' 閉じるボタンでは破棄せずに隠す (メインウィンドウが閉じるときに破棄)
    Private Sub TemplateForm_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

End Class
