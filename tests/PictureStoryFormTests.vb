Imports System.IO

Public Class PictureStoryFormTests

    Private Function TempFile(ByVal name As String) As String
        ' Each call makes its own random folder, so files with the same name don't clash.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    Private Function PictureFile() As String
        Dim file As String = TempFile("picture.bmp")
        ' A 40x30 bitmap differs from the 1x1 image shown on a page without a picture, so the
        ' image size tells which picture is on screen.
        Using b As New Bitmap(40, 30)
            b.Save(file, Imaging.ImageFormat.Bmp)
        End Using
        Return file
    End Function

    <Fact>
    Sub NewFileLeavesOneBlankPage()
        Dim f As PictureStoryForm = TwoPageStory("one", "two")
        f.newFileButton.PerformClick()
        Assert.Equal("1ページ目/1ページ中", f.pageViewLabel.Text)
        Assert.Equal("", f.richBox.Text)
        f.Close()
    End Sub

    <Fact>
    Sub PriorAndNextKeepEachPageAndStopAtTheEnds()
        Dim f As PictureStoryForm = TwoPageStory("one", "two")
        f.nextPageButton.PerformClick()
        Assert.Equal("2ページ目/2ページ中", f.pageViewLabel.Text)
        Assert.Equal("two", f.richBox.Text)
        f.priorPageButton.PerformClick()
        ' The second click on page 1 stays on page 1. Each page's text comes back after moving
        ' away, so leaving a page keeps its text.
        f.priorPageButton.PerformClick()
        Assert.Equal("1ページ目/2ページ中", f.pageViewLabel.Text)
        Assert.Equal("one", f.richBox.Text)
        f.nextPageButton.PerformClick()
        Assert.Equal("two", f.richBox.Text)
        f.Close()
    End Sub

    <Fact>
    Sub InsertAddsABlankPageAfterTheCurrentOne()
        Dim f As PictureStoryForm = TwoPageStory("one", "two")
        f.priorPageButton.PerformClick()
        ' From page 1 of 2, a blank page goes in at position 2 and is shown, and the old page 2
        ' becomes page 3.
        f.insertPageButton.PerformClick()
        Assert.Equal("2ページ目/3ページ中", f.pageViewLabel.Text)
        Assert.Equal("", f.richBox.Text)
        f.nextPageButton.PerformClick()
        Assert.Equal("two", f.richBox.Text)
        f.Close()
    End Sub

    <Fact>
    Sub DeleteRemovesThePageOnScreenButNotTheLastOne()
        Dim f As PictureStoryForm = TwoPageStory("one", "two")
        f.priorPageButton.PerformClick()
        ' Deleting page 1 shows the page that followed it. With one page left, the next delete
        ' changes nothing.
        f.deletePageButton.PerformClick()
        Assert.Equal("1ページ目/1ページ中", f.pageViewLabel.Text)
        Assert.Equal("two", f.richBox.Text)
        f.deletePageButton.PerformClick()
        Assert.Equal("1ページ目/1ページ中", f.pageViewLabel.Text)
        Assert.Equal("two", f.richBox.Text)
        f.Close()
    End Sub

    <Fact>
    Sub ChosenPictureStaysWithItsPage()
        Dim f As PictureStoryForm = TwoPageStory("one", "two")
        f.priorPageButton.PerformClick()
        f.pictFileDialog.FileName = PictureFile()
        ' This is armed before the click because PerformClick blocks until the modal file dialog
        ' closes.
        AcceptNextDialog()
        f.pictImageSet.PerformClick()
        Assert.Equal(New Size(40, 30), f.pictBox.Image.Size)
        f.nextPageButton.PerformClick()
        ' The page without a chosen picture shows a 1x1 image, not Nothing.
        Assert.Equal(New Size(1, 1), f.pictBox.Image.Size)
        f.priorPageButton.PerformClick()
        Assert.Equal(New Size(40, 30), f.pictBox.Image.Size)

        ' 画像でないファイル: エラーを表示し、画像はそのまま
        Dim text As String = TempFile("notes.txt")
        File.WriteAllText(text, "not a picture")
        ' The caption belongs to the error message shown for the text file.
        Assert.Equal("画像選択", MessageCaptionAfterChoosing(f.pictFileDialog, text, f.pictImageSet))
        Assert.Equal(New Size(40, 30), f.pictBox.Image.Size)
        f.Close()
    End Sub

    <Fact>
    Sub ChosenFontStaysWithItsPage()
        Dim f As PictureStoryForm = TwoPageStory("one", "two")
        f.priorPageButton.PerformClick()
        AcceptNextDialog(Sub(dialog)
                             Dim sizes As ListBox = FindControl(Of ListBox)(dialog, "12")
                             sizes.SelectedIndex = sizes.FindStringExact("20")
                         End Sub)
        f.richFontSet.PerformClick()
        Assert.Equal(20, f.richBox.Font.Size)
        f.nextPageButton.PerformClick()
        Assert.Equal(12, f.richBox.Font.Size)
        f.priorPageButton.PerformClick()
        Assert.Equal(20, f.richBox.Font.Size)
        f.Close()
    End Sub

    <Fact>
    Sub LayoutHandleResizesAndMovesTheAreas()
        Dim f As PictureStoryForm = NewShownStory()
        Dim pict As Rectangle = f.pictBox.Bounds
        Dim rich As Rectangle = f.richBox.Bounds
        ' The handle is centred on the area's bottom-right corner. For example, a 10-pixel handle
        ' gives a half of 5, so its top-left sits 5 pixels up and left of the corner. CInt rounds
        ' a half such as 3.5 to even.
        Dim half As Double = f.layoutHandle.Width / 2

        f.layoutStartButton.PerformClick()
        Assert.True(f.layoutPanel.Visible)
        Assert.True(f.layoutHandle.Visible)
        Assert.Equal(New Point(CInt(pict.Right - half), CInt(pict.Bottom - half)), f.layoutHandle.Location)

        ' 画像エリアの大きさ
        SendMouse(f.layoutHandle, "Down", 8, 8)
        ' The drag from (8,8) to (28,18) is +20 by +10 in handle coordinates, and it grows the
        ' picture area by that amount in the default mode.
        SendMouse(f.layoutHandle, "Move", 28, 18)
        SendMouse(f.layoutHandle, "Up", 28, 18)
        Assert.Equal(New Rectangle(pict.X, pict.Y, pict.Width + 20, pict.Height + 10), f.pictBox.Bounds)
        Assert.Equal(New Point(CInt(f.pictBox.Right - half), CInt(f.pictBox.Bottom - half)), f.layoutHandle.Location)

        ' 文書エリアの位置
        f.selectObjCombo.SelectedItem = "文書エリア"
        f.locationRadioButton.Checked = True
        SendMouse(f.layoutHandle, "Down", 8, 8)
        SendMouse(f.layoutHandle, "Move", 18, 28)
        SendMouse(f.layoutHandle, "Up", 18, 28)
        Assert.Equal(New Rectangle(rich.X + 10, rich.Y + 20, rich.Width, rich.Height), f.richBox.Bounds)

        f.layoutEndButton.PerformClick()
        Assert.False(f.layoutPanel.Visible)
        Assert.False(f.layoutHandle.Visible)
        f.Close()
    End Sub

    <Fact>
    Sub SavedStoryOpensAgainAndABadFileKeepsThePages()
        Dim story As String = TempFile("story.psb")
        Dim f As PictureStoryForm = TwoPageStory("one", "two")
        f.pictFileDialog.FileName = PictureFile()
        AcceptNextDialog()
        f.pictImageSet.PerformClick()
        f.SaveFileDialog.FileName = story
        AcceptNextDialog()
        ' The story is saved with the picture on page 2, the page on screen, and then opened in a
        ' fresh window.
        f.saveFileButton.PerformClick()
        f.Close()

        Dim g As PictureStoryForm = NewShownStory()
        g.OpenFileDialog.FileName = story
        AcceptNextDialog()
        g.openFileButton.PerformClick()
        ' After opening, the window shows page 1 of the loaded story.
        Assert.Equal("1ページ目/2ページ中", g.pageViewLabel.Text)
        Assert.Equal("one", g.richBox.Text)
        g.nextPageButton.PerformClick()
        Assert.Equal("two", g.richBox.Text)
        Assert.Equal(New Size(40, 30), g.pictBox.Image.Size)

        ' 物語でないファイル: エラーを表示し、ページはそのまま
        Dim bad As String = TempFile("bad.psb")
        File.WriteAllText(bad, "not a story")
        Assert.Equal("ファイル開く", MessageCaptionAfterChoosing(g.OpenFileDialog, bad, g.openFileButton))
        ' A failed open leaves the earlier pages and the current page as they were.
        Assert.Equal("2ページ目/2ページ中", g.pageViewLabel.Text)
        Assert.Equal("two", g.richBox.Text)

        ' ページのほかの型のオブジェクトを持つファイルも読まない
        Dim other As String = TempFile("other.psb")
        Using fs As New FileStream(other, FileMode.Create)
            ' The list starts with a valid PageLoan and then holds a Version, so the file is
            ' rejected even though its first element is a page.
            Dim pages As New ArrayList From {New PageLoan With {.richBoxText = "other"}, New Version(1, 0)}
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, pages)
        End Using
        Assert.Equal("ファイル開く", MessageCaptionAfterChoosing(g.OpenFileDialog, other, g.openFileButton))
        Assert.Equal("two", g.richBox.Text)
        g.Close()
    End Sub

    <Fact>
    Sub CloseButtonClosesTheWindowAndTheTemplateWindow()
        Dim f As PictureStoryForm = NewShownStory()
        Dim w As TemplateForm = OpenTemplateWindow(f)
        ' Unlike the template window's own close, which only hides it, the close button disposes
        ' both windows.
        f.closeButton.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(w.IsDisposed)
    End Sub

End Class
