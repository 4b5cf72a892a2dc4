Imports System.Drawing.Printing

Public Class PrintTests

    ' 2ページの物語を作り、2ページ目を画面に出したまま印刷して、印刷されたページの画像を返す
    Private Function PrintTwoPages(ByVal prepare As Action(Of Form)) As PreviewPageInfo()
        Dim f As PictureStoryForm = TwoPageStory("Page one text", "Page two text")

        ' The preview controller draws each page to an image instead of a printer, and
        ' GetPreviewPageInfo returns one entry per printed page.
        Dim preview As New PreviewPrintController
        f.PrintDocument.PrintController = preview
        ' The print dialog opens on the click, and it is accepted only after prepare has set its
        ' options.
        AcceptNextDialog(prepare)
        f.printButton.PerformClick()
        f.Close()
        Return preview.GetPreviewPageInfo()
    End Function

    ' 文字の部分 (黒い画素) があるか
    Private Function HasText(ByVal page As PreviewPageInfo) As Boolean
        Dim b As New Bitmap(page.Image)
        ' Every second pixel in each direction is checked. A pixel counts as text when its
        ' brightness is below 0.5 and it is not fully transparent.
        For y As Integer = 0 To b.Height - 1 Step 2
            For x As Integer = 0 To b.Width - 1 Step 2
                If b.GetPixel(x, y).GetBrightness() < 0.5 AndAlso b.GetPixel(x, y).A > 0 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Sub PrintsEveryPageWithThePageOnScreen()
        Dim pages As PreviewPageInfo() = PrintTwoPages(Nothing)
        ' Both pages are printed even though page 2 is on screen, and page 1's text appears too.
        Assert.Equal(2, pages.Length)
        Assert.True(HasText(pages(0)))
        Assert.True(HasText(pages(1)))
    End Sub

    <Fact>
    Sub PrintsOnlyTheChosenRange()
        Dim pages As PreviewPageInfo() = PrintTwoPages(
            Sub(dialog)
                ' "&" marks the mnemonic letter. The first two text boxes in the range group are
                ' set to 2, so only page 2 is printed.
                FindControl(Of RadioButton)(dialog, "Pa&ges").Checked = True
                Dim range As GroupBox = FindControl(Of GroupBox)(dialog, "Print range")
                Dim boxes As TextBox() = range.Controls.OfType(Of TextBox)().ToArray()
                boxes(0).Text = "2"
                boxes(1).Text = "2"
            End Sub)
        Assert.Equal(1, pages.Length)
        Assert.True(HasText(pages(0)))
    End Sub

End Class
