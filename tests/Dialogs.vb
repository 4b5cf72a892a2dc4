Imports System.Reflection

' ダイアログを開くテストが Windows フォームを取り合わないよう、順に実行する
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Dialogs

    ' 次に開くダイアログ (Mono では Application.OpenForms の一番上のフォーム) を、
    ' prepare で操作してから AcceptButton で閉じる。クリックの前に呼ぶ。
    Sub AcceptNextDialog(Optional ByVal prepare As Action(Of Form) = Nothing)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing while the modal dialog
        ' opened by the next click runs its own message loop, and it checks for that dialog every
        ' 100 ms.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                               ' Ticks that come before the dialog is shown, or before it has an
                               ' accept button, do nothing and the timer waits for the next tick.
                               If top.AcceptButton Is Nothing OrElse Not top.Visible Then Return
                               ' The timer stops before prepare runs, so one call handles exactly
                               ' one dialog.
                               t.Stop()
                               If prepare IsNot Nothing Then prepare(top)
                               top.AcceptButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

    ' button でファイルのダイアログを開いて file を選び、続いて出るメッセージを閉じて、その見出しを返す
    Function MessageCaptionAfterChoosing(ByVal dialog As FileDialog, ByVal file As String, ByVal button As Button) As String
        Dim caption As String = Nothing
        dialog.FileName = file
        ' The file dialog's handler arms a second watcher before accepting, so the message box
        ' that follows the choice is caught and its caption is read. Both modal dialogs are closed
        ' by the time PerformClick returns and caption is read.
        AcceptNextDialog(Sub(fileDialog) AcceptNextDialog(Sub(message) caption = message.Text))
        button.PerformClick()
        Return caption
    End Function

    ' ダイアログの中のコントロール (入れ子も含む) から、型と表示文字列で探す
    Function FindControl(Of T As Control)(ByVal parent As Control, Optional ByVal text As String = Nothing) As T
        For Each c As Control In parent.Controls
            ' The search is depth-first, checking a control before its children, and the first
            ' match in Controls order wins. A text of Nothing matches any text.
            If TypeOf c Is T AndAlso (text Is Nothing OrElse c.Text = text) Then Return CType(c, T)
            Dim found As T = FindControl(Of T)(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ' マウス操作 (OnMouseDown / OnMouseMove / OnMouseUp) をコントロールに送る
    Sub SendMouse(ByVal c As Control, ByVal eventName As String, ByVal x As Integer, ByVal y As Integer)
        ' OnMouseDown, OnMouseMove and OnMouseUp are protected on Control, so they are reached
        ' through reflection. The arguments give the left button, one click, no wheel delta, and
        ' x, y in the control's own coordinates.
        GetType(Control).GetMethod("OnMouse" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(c, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    Function NewShownStory() As PictureStoryForm
        Dim f As New PictureStoryForm
        f.Show()
        Return f
    End Function

    ' 1ページ目に text1、2ページ目に text2 を書き、2ページ目を画面に出した物語
    Function TwoPageStory(ByVal text1 As String, ByVal text2 As String) As PictureStoryForm
        Dim f As PictureStoryForm = NewShownStory()
        f.richBox.Text = text1
        ' Inserting from page 1 shows the new blank page 2, so text2 is written to page 2.
        f.insertPageButton.PerformClick()
        f.richBox.Text = text2
        Return f
    End Function

    Function OpenTemplateWindow(ByVal f As PictureStoryForm) As TemplateForm
        f.templateButton.PerformClick()
        ' Single throws unless exactly one TemplateForm is visible. Hidden instances are ignored.
        Return Application.OpenForms.OfType(Of TemplateForm)().Single(Function(w) w.Visible)
    End Function

End Module
