Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Dispose はフォームのコンポーネント一覧をクリーンアップするため、オーバーライドされます。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

End Class
