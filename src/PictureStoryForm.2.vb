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

            ' The picture is read into memory, so the file is not kept open; a file that is not
            ' a readable image shows an error and leaves the picture unchanged.
            Try
                Dim oldImage As Image = pictBox.Image
                pictBox.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(pictFileDialog.FileName)))
                If Not oldImage Is Nothing Then oldImage.Dispose()
            Catch
                MessageBox.Show("画像ファイルの読込ができませんでした", "画像選択", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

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
