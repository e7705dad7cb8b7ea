Option Explicit On 

''' <summary>
''' メールチェックで新着・未読メールを知らせるウィンドウ
''' </summary>
Public Class notice

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

End Class
