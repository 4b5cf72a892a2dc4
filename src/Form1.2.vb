Imports System.Drawing.Text
Imports System.Windows.Forms

''' <summary>
''' Empty form with no event handlers; it only runs designer setup.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加

    End Sub

End Class
