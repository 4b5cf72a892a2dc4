''' <summary>
''' Checks that a new story lays out its page by template 0, that a template chosen in the template
''' window is applied to the shown page and to pages inserted later, and that closing the template
''' window only hides it.
''' </summary>
Public Class TemplateFormTests

    <Fact>
    Sub StartShowsOnePageLaidOutByTemplateZero()
        Dim f As PictureStoryForm = NewShownStory()
        Assert.Equal("1ページ目/1ページ中", f.pageViewLabel.Text)
        ' These are the bounds from the first addTemplate call in TemplateForm.
        Assert.Equal(New Rectangle(8, 16, 376, 272), f.pictBox.Bounds)
        Assert.Equal(New Rectangle(8, 304, 376, 304), f.richBox.Bounds)
        f.Close()
    End Sub

    <Fact>
    Sub ChosenTemplateLaysOutThePageAndInsertedPages()
        Dim f As PictureStoryForm = NewShownStory()
        Dim w As TemplateForm = OpenTemplateWindow(f)
        ' The expected bounds are read from the window's own template 1, so they follow its data.
        Dim t As PageLoan = w.templateArray(1)

        w.templateList.SelectedIndex = 1
        w.decideButton.PerformClick()
        Assert.False(w.Visible)
        Assert.Equal(New Rectangle(t.pictBoxLeft, t.pictBoxTop, t.pictBoxWidth, t.pictBoxHeight), f.pictBox.Bounds)
        Assert.Equal(New Rectangle(t.richBoxLeft, t.richBoxTop, t.richBoxWidth, t.richBoxHeight), f.richBox.Bounds)

        ' 画面上で配置を変えても、挿入したページは選んだテンプレートになる
        f.pictBox.Width = 100
        f.insertPageButton.PerformClick()
        Assert.Equal(New Rectangle(t.pictBoxLeft, t.pictBoxTop, t.pictBoxWidth, t.pictBoxHeight), f.pictBox.Bounds)

        ' 閉じるボタンでは隠すだけで、もう一度開ける
        f.templateButton.PerformClick()
        ' TemplateForm cancels the close and hides itself, so w is not disposed and templateButton
        ' can show it again.
        w.Close()
        Assert.False(w.IsDisposed)
        Assert.False(w.Visible)
        f.templateButton.PerformClick()
        Assert.True(w.Visible)
        f.Close()
    End Sub

End Class
