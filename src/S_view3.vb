''' <summary>
''' 明細の印刷プレビュー：S_view1 の画面で p_明細 と p_明細ヘッダ を表示する
''' </summary>
Public Class S_view3
    Inherits S_view1

    Public Sub New()
        ReportFile = "Meisai.rdlc"
        PrintTable = "p_明細"
        Text = "総括表作成支援システム　～明細の印刷プレビュー～"
    End Sub
End Class
