Option Explicit On 

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D


''' <summary>
''' Shows version.bmp as the window background. The window closes when clicked or when Timer1 ticks.
''' </summary>
Public Class VerInfo

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後で追加します。

    End Sub


    Private Sub VerInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'イメージの透過を有効にする
        Try
            Dim image As Bitmap
            ' The relative path resolves against the current working directory. If the file is
            ' missing or unreadable, a warning appears and the form opens without the image.
            image = Bitmap.FromFile("version.bmp")
            image.MakeTransparent()

            MyBase.BackgroundImage = image
        Catch ex As Exception
            MessageBox.Show("version.bmpが開けませんでした。", "UsefulMailer", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub VerInfo_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Not MyBase.BackgroundImage Is Nothing Then
            ' A bitmap loaded with FromFile keeps its file open until it is disposed, so the image
            ' is released here when the form closes.
            MyBase.BackgroundImage.Dispose()
        End If
    End Sub

    Private Sub VerInfo_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
        ' Disabling the timer stops any further ticks once the form has closed.
        Timer1.Enabled = False
    End Sub

End Class
