Imports System.Drawing.Printing

Public Class PictureStoryForm

#Region " Windows Form デザイナで生成されたコード "

    <STAThread()> Public Shared Sub Main()
        Application.Run(New PictureStoryForm())
    End Sub

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Loads the file's bytes into a MemoryStream before decoding, so the image does not keep the
    ''' file open. The previous image is disposed only after the new one has loaded; if the read or
    ''' decode throws, the catch shows an error and the box keeps its old image.
    ''' </summary>
    Private Sub pictImageSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictImageSet.Click
        If (pictFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Try
                Dim oldImage As Image = pictBox.Image
                pictBox.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(pictFileDialog.FileName)))
                oldImage.Dispose()
            Catch
                MessageBox.Show("画像ファイルの読込ができませんでした", "画像選択", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts from the text box's current font. After a change, setPage copies the new
    ''' font into the current page entry, so paging, saving and printing use it.
    ''' </summary>
    Private Sub richFontSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles richFontSet.Click
        richFontDialog.Font = richBox.Font
        If (richFontDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            richBox.Font = richFontDialog.Font
            Call setPage(nowPageNum)
        End If
    End Sub

    Private Sub layoutPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles layoutPanel.Paint
    End Sub

    Private Sub PagePanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PagePanel.Paint
    End Sub

    ''' <summary>
    ''' The template window is prepared before newPages runs, because newPages calls setTemplate,
    ''' which reads the window's templateArray and selectedTemplateNum.
    ''' </summary>
    Private Sub PictureStoryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        selectObjCombo.SelectedIndex = 0
        selectObjCombo.DropDownStyle = ComboBoxStyle.DropDownList

        templateWindow.viewForm(Me)
        templateWindow.Hide()

        newPages()
    End Sub

    Private Sub pictureStoryForm_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        page = Nothing
        templateWindow.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the selected template's picture-box and text-box bounds and the text font to the
    ''' controls. The image and text are left as they are, and nothing is written to the page list
    ''' until setPage runs.
    ''' </summary>
    Public Sub setTemplate()
        Dim t As PageLoan
        t = templateWindow.templateArray(templateWindow.selectedTemplateNum)
        pictBox.Left = t.pictBoxLeft
        pictBox.Top = t.pictBoxTop
        pictBox.Width = t.pictBoxWidth
        pictBox.Height = t.pictBoxHeight
        richBox.Left = t.richBoxLeft
        richBox.Top = t.richBoxTop
        richBox.Width = t.richBoxWidth
        richBox.Height = t.richBoxHeight
        richBox.Font = t.richBoxFont
        t = Nothing
    End Sub

#Region "layout"

    ''' <summary>
    ''' True only between MouseDown and MouseUp on the layout handle. MouseMove resizes or moves an
    ''' area only while it is set.
    ''' </summary>
    Dim lhDown As Boolean = False
    ''' <summary>
    ''' Point where the handle was grabbed, in the handle's own client coordinates.
    ''' </summary>
    Dim lhPos As Point

    ''' <summary>
    ''' Places the handle at the selected area's bottom-right corner in size mode, or at its centre
    ''' in location mode, offset by half the handle size. For example, with Left 10, Width 100 and
    ''' an 8-wide handle, size mode gives 10+100-4=106 and location mode gives 10+50-4=56. The "/"
    ''' gives a Double that is rounded when assigned to the Integer property.
    ''' </summary>
    Public Sub setHandle()
        If selectObjCombo.SelectedItem = "画像エリア" Then
            If sizeRadioButton.Checked = True Then
                layoutHandle.Left = pictBox.Left + pictBox.Width - layoutHandle.Width / 2
                layoutHandle.Top = pictBox.Top + pictBox.Height - layoutHandle.Height / 2
            Else
                layoutHandle.Left = pictBox.Left + pictBox.Width / 2 - layoutHandle.Width / 2
                layoutHandle.Top = pictBox.Top + pictBox.Height / 2 - layoutHandle.Height / 2
            End If
        ElseIf selectObjCombo.SelectedItem = "文書エリア" Then
            If sizeRadioButton.Checked = True Then
                layoutHandle.Left = richBox.Left + richBox.Width - layoutHandle.Width / 2
                layoutHandle.Top = richBox.Top + richBox.Height - layoutHandle.Height / 2
            Else
                layoutHandle.Left = richBox.Left + richBox.Width / 2 - layoutHandle.Width / 2
                layoutHandle.Top = richBox.Top + richBox.Height / 2 - layoutHandle.Height / 2
            End If
        End If
    End Sub

    Public Sub clearHandle()
        layoutHandle.Visible = False
    End Sub

    Private Sub layoutStartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles layoutStartButton.Click
        layoutPanel.Visible = True
        setHandle()
        layoutHandle.Visible = True
    End Sub

    Private Sub layoutEndButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles layoutEndButton.Click
        layoutHandle.Visible = False
        clearHandle()
        layoutPanel.Visible = False
    End Sub

    ''' <summary>
    ''' One handler serves three events: the area choice and both mode radio buttons. Each of them
    ''' repositions the handle for the new target or mode.
    ''' </summary>
    Private Sub selectObjCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectObjCombo.SelectedIndexChanged, locationRadioButton.CheckedChanged, sizeRadioButton.CheckedChanged
        setHandle()
    End Sub

    Private Sub layoutHandle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles layoutHandle.MouseDown
        lhDown = True
        lhPos.X = e.X
        lhPos.Y = e.Y
    End Sub

    Private Sub layoutHandle_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles layoutHandle.MouseUp
        lhDown = False
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the handle. The handle is moved by the same delta through
    ''' setHandle after each step, so the grab point stays under the cursor. For example, grabbed at
    ''' (5,5) and dragged to (8,5), the area grows or moves by 3 in X, then the handle shifts 3
    ''' right so the cursor is again at (5,5) inside it.
    ''' </summary>
    Private Sub layoutHandle_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles layoutHandle.MouseMove
        If lhDown = True Then
            If selectObjCombo.SelectedItem = "画像エリア" Then
                If sizeRadioButton.Checked = True Then
                    pictBox.Width = pictBox.Width + (e.X - lhPos.X)
                    pictBox.Height = pictBox.Height + (e.Y - lhPos.Y)
                Else
                    pictBox.Left = pictBox.Left + (e.X - lhPos.X)
                    pictBox.Top = pictBox.Top + (e.Y - lhPos.Y)
                End If
            ElseIf selectObjCombo.SelectedItem = "文書エリア" Then
                If sizeRadioButton.Checked = True Then
                    richBox.Width = richBox.Width + (e.X - lhPos.X)
                    richBox.Height = richBox.Height + (e.Y - lhPos.Y)
                Else
                    richBox.Left = richBox.Left + (e.X - lhPos.X)
                    richBox.Top = richBox.Top + (e.Y - lhPos.Y)
                End If
            End If
            setHandle()
        End If
    End Sub
#End Region

#Region "page"


    ''' <summary>
    ''' One PageLoan per page, read through late binding. newPages always leaves at least one entry,
    ''' and the delete button never removes the last one.
    ''' </summary>
    Dim page As New ArrayList
    ''' <summary>
    ''' Zero-based index of the page shown in the controls.
    ''' </summary>
    Dim nowPageNum As Integer
    Dim templateWindow As New TemplateForm

    ''' <summary>
    ''' Shows the one-based page number and the total; index 2 of 5 pages shows "3ページ目/5ページ中".
    ''' </summary>
    Private Sub viewPageNum()
        pageViewLabel.Text = CStr(nowPageNum + 1) & "ページ目/" & CStr(page.Count) & "ページ中"
    End Sub

    ''' <summary>
    ''' Resets to a single blank page: a 1x1 bitmap, empty text and the selected template's layout.
    ''' </summary>
    Public Sub newPages()
        page.Clear()
        page.Add(New PageLoan)
        nowPageNum = 0
        Call viewPageNum()

        pictBox.Image = New Bitmap(1, 1)
        richBox.Text = ""
        Call setTemplate()
    End Sub


    ''' <summary>
    ''' Copies the controls' bounds, image, text and font into the page entry. Callers run it before
    ''' changing nowPageNum, saving or printing, so edits on screen are kept. The image and font
    ''' objects are stored, not copied.
    ''' </summary>
    Private Sub setPage(ByVal pageNum As Integer)

        page.Item(pageNum).pictBoxLeft = pictBox.Left
        page.Item(pageNum).pictBoxTop = pictBox.Top
        page.Item(pageNum).pictBoxWidth = pictBox.Width
        page.Item(pageNum).pictBoxHeight = pictBox.Height
        page.Item(pageNum).pictBoxImage = pictBox.Image
        page.Item(pageNum).richBoxLeft = richBox.Left
        page.Item(pageNum).richBoxTop = richBox.Top
        page.Item(pageNum).richBoxWidth = richBox.Width
        page.Item(pageNum).richBoxHeight = richBox.Height
        page.Item(pageNum).richBoxText = richBox.Text
        page.Item(pageNum).richBoxFont = richBox.Font

    End Sub

    ''' <summary>
    ''' Clamps an out-of-range index to the first or last page and keeps nowPageNum in step. So
    ''' pressing previous on page 1, or next on the last page, just reloads the same page.
    ''' </summary>
    Private Sub getPage(ByVal pageNum As Integer)
        If pageNum < 0 Then
            pageNum = 0
            nowPageNum = 0
        ElseIf pageNum >= page.Count() Then
            pageNum = page.Count() - 1
            nowPageNum = page.Count() - 1
        End If

        pictBox.Left = page.Item(pageNum).pictBoxLeft
        pictBox.Top = page.Item(pageNum).pictBoxTop
        pictBox.Width = page.Item(pageNum).pictBoxWidth
        pictBox.Height = page.Item(pageNum).pictBoxHeight
        pictBox.Image = page.Item(pageNum).pictBoxImage
        richBox.Left = page.Item(pageNum).richBoxLeft
        richBox.Top = page.Item(pageNum).richBoxTop
        richBox.Width = page.Item(pageNum).richBoxWidth
        richBox.Height = page.Item(pageNum).richBoxHeight
        richBox.Text = page.Item(pageNum).richBoxText
        richBox.Font = page.Item(pageNum).richBoxFont

    End Sub

    Private Sub priorPageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles priorPageButton.Click
        Call setPage(nowPageNum)

        nowPageNum -= 1
        Call getPage(nowPageNum)

        Call viewPageNum()
    End Sub

    Private Sub nextPageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nextPageButton.Click
        Call setPage(nowPageNum)

        nowPageNum += 1
        Call getPage(nowPageNum)

        Call viewPageNum()
    End Sub

    ''' <summary>
    ''' Stores the current page, then inserts a new PageLoan after it and makes it current. The
    ''' blank image, template layout and empty text go only to the controls; the new entry gets them
    ''' at the next setPage.
    ''' </summary>
    Private Sub insertPageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles insertPageButton.Click
        Call setPage(nowPageNum)

        nowPageNum += 1
        page.Insert(nowPageNum, New PageLoan)
        pictBox.Image = New Bitmap(1, 1)
        Call setTemplate()
        richBox.Text = ""

        Call viewPageNum()
    End Sub

    ''' <summary>
    ''' After RemoveAt, the same index shows the page that followed. If the last page was deleted,
    ''' getPage clamps to the new last index.
    ''' </summary>
    Private Sub deletePageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deletePageButton.Click
        If page.Count > 1 Then
            page.RemoveAt(nowPageNum)
            Call getPage(nowPageNum)

            Call viewPageNum()
        End If
    End Sub


    Private Sub templateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles templateButton.Click
        templateWindow.Show()
    End Sub

    Private Sub newFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newFileButton.Click
        Call newPages()
    End Sub

#End Region

#Region "file"

    ''' <summary>
    ''' Stores the current page first so on-screen edits are included. FileMode.Create overwrites an
    ''' existing file, and the whole page list is serialized in one call.
    ''' </summary>
    Private Sub saveFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveFileButton.Click
        Call setPage(nowPageNum)

        If (SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim fs As System.IO.FileStream
            Dim f As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

            Try
                fs = New System.IO.FileStream(SaveFileDialog.FileName, System.IO.FileMode.Create)
                f = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()

                f.Serialize(fs, page)
            Catch
                MessageBox.Show("ファイルの書き込みができませんでした", "ファイル保存", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Not fs Is Nothing Then fs.Close()
                fs = Nothing
                f = Nothing
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Only a successful Deserialize replaces the page list; a failure is caught and shows a
    ''' message. The stream is closed in Finally whether or not it succeeded.
    ''' </summary>
    Private Sub openFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openFileButton.Click

        If (OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim fs As System.IO.FileStream
            Dim f As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

            Try
                fs = New System.IO.FileStream(OpenFileDialog.FileName, System.IO.FileMode.Open)
                f = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                f.Binder = New PageBinder

                page = CType(f.Deserialize(fs), ArrayList)
                nowPageNum = 0
                Call getPage(nowPageNum)
                Call viewPageNum()
            Catch
                MessageBox.Show("ファイルの読込ができませんでした", "ファイル開く", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Not fs Is Nothing Then fs.Close()
                fs = Nothing
                f = Nothing
            End Try
        End If

    End Sub

    ' .psb ファイルに書かれる型のほかは、オブジェクトを作らずに読込をやめる
    Private Class PageBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Matches only on the full type name; the assembly name is ignored. Any other type throws
        ''' SerializationException, which openFileButton_Click catches and reports.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each t As Type In New Type() {GetType(ArrayList), GetType(PageLoan), GetType(Image), GetType(Bitmap), GetType(Font), GetType(FontStyle), GetType(GraphicsUnit)}
                If t.FullName = typeName Then Return t
            Next
            Throw New System.Runtime.Serialization.SerializationException(typeName)
        End Function
    End Class
#End Region

#Region "print"
    ''' <summary>
    ''' Zero-based index of the next page to print; each PrintPage call advances it by one.
    ''' </summary>
    Dim printPageNum As Integer
    Dim printStartPageNum As Integer
    ''' <summary>
    ''' One-based last page from the print dialog. Because printPageNum is zero-based, printing goes
    ''' on while printPageNum is below it.
    ''' </summary>
    Dim printEndPageNum As Integer

    ''' <summary>
    ''' Prints one page per call. The page panel's layout is centred on the paper: the leftover
    ''' paper size is halved and added to each stored position. For example, paper width 850 and
    ''' panel width 600 give a 125 offset.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim printbrush As New System.Drawing.SolidBrush(Color.Black)
        Dim printPo As System.Drawing.RectangleF

        Dim strLeftMargin As Integer
        Dim strTopMargin As Integer

        Dim nowLoan As PageLoan

        strLeftMargin = (PrintDocument.DefaultPageSettings.PaperSize.Width - PagePanel.Width) / 2
        strTopMargin = (PrintDocument.DefaultPageSettings.PaperSize.Height - PagePanel.Height) / 2

        nowLoan = CType(page.Item(printPageNum), PageLoan)

        printPo = New System.Drawing.RectangleF(nowLoan.richBoxLeft + strLeftMargin, nowLoan.richBoxTop + strTopMargin, nowLoan.richBoxWidth, nowLoan.richBoxHeight)

        e.Graphics.DrawImage(nowLoan.pictBoxImage, nowLoan.pictBoxLeft + strLeftMargin, nowLoan.pictBoxTop + strTopMargin, nowLoan.pictBoxWidth, nowLoan.pictBoxHeight)
        e.Graphics.DrawString(nowLoan.richBoxText, nowLoan.richBoxFont, printbrush, printPo)

        printPageNum += 1

        ' For pages 2 to 4 of 5, printPageNum starts at 1, so indexes 1, 2 and 3 are printed.
        ' After the third page it reaches 4, which is not below 4, and printing ends.
        If printPageNum < printEndPageNum Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

        printbrush.Dispose()
        printPo = Nothing
    End Sub

    ''' <summary>
    ''' Stores the current page, then limits the dialog to pages 1 through page.Count and preselects
    ''' all of them.
    ''' </summary>
    Private Sub printButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printButton.Click
        Call setPage(nowPageNum)

        PrintDialog.PrinterSettings.MinimumPage = 1
        PrintDialog.PrinterSettings.MaximumPage = page.Count
        PrintDialog.AllowSelection = False
        PrintDialog.PrinterSettings.FromPage = 1
        PrintDialog.PrinterSettings.ToPage = page.Count
        PrintDialog.AllowSomePages = True

        If (PrintDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            If PrintDialog.AllowSomePages = True Then
                printStartPageNum = PrintDialog.PrinterSettings.FromPage
                printEndPageNum = PrintDialog.PrinterSettings.ToPage
            Else
                printStartPageNum = 0
                printEndPageNum = page.Count
            End If
            ' Turns the one-based FromPage into a zero-based page index before PrintDocument.Print
            ' raises PrintPage.
            printPageNum = printStartPageNum - 1
            PrintDocument.Print()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Close raises the Closed event, whose handler releases the page list and disposes the
    ''' template window.
    ''' </summary>
    Private Sub closeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeButton.Click
        Me.Close()
    End Sub
End Class
