''' <summary>
''' Shows the application's title in the caption and a label, and its version string in another
''' label, when the form loads.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' アプリケーションのタイトルとバージョンを表示
        Me.Text = My.Application.Info.Title & " のバージョン情報"
        LabelTitle.Text = My.Application.Info.Title
        LabelVersion.Text = "バージョン " & My.Application.Info.Version.ToString
    End Sub

End Class
