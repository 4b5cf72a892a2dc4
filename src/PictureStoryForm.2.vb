Imports System.Drawing.Text
Imports System.Windows.Forms

Public Class PictureStoryForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加

    End Sub

    ''' <summary>
    ''' Runs the message loop until this form closes.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New PictureStoryForm())
    End Sub

    Private Sub pictImageSet_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles pictImageSet.Click

        ' Cancel leaves the current picture unchanged.
        If (pictFileDialog.ShowDialog() = DialogResult.OK) Then

            ' Image.FromFile keeps the file open while the image lives, and throws if the chosen
            ' file is not a readable image.
            pictBox.Image = Image.FromFile(pictFileDialog.FileName)

        End If

    End Sub

    Private Sub richFontSet_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles richFontSet.Click

        ' 現在のフォントを初期設定してフォント変更ダイアログ表示
        richFontDialog.Font = richBox.Font
        If (richFontDialog.ShowDialog() = DialogResult.OK) Then

            ' OKの場合、変更したフォントを設定
            richBox.Font = richFontDialog.Font

        End If

    End Sub

End Class
