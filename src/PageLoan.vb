' Holds the position, size and content of one picture box and one rich text box as public fields,
' marked serializable so an instance can be stored whole with its image and font.
Imports System
Imports System.Drawing
<Serializable()> _
Public Class PageLoan

    Public pictBoxLeft As Integer = 0
    Public pictBoxTop As Integer = 0
    Public pictBoxWidth As Integer = 0
    Public pictBoxHeight As Integer = 0
    Public pictBoxImage As Image

    Public richBoxLeft As Integer = 0
    Public richBoxTop As Integer = 0
    Public richBoxWidth As Integer = 0
    Public richBoxHeight As Integer = 0
    Public richBoxText As String = ""
    Public richBoxFont As Font
    ''' <summary>
    ''' Gives a new instance a 1x1 bitmap and a 12-point font, so the image and font fields start
    ''' non-Nothing.
    ''' </summary>
    Public Sub New()

        ' 新しい ビットマップ (コンストラクタ) 
        pictBoxImage = New Bitmap(1, 1)

        'フォント 
        richBoxFont = New Font("ＭＳ ゴシック", 12)

    End Sub
End Class
