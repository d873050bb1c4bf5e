''' <summary>
''' 明細の一括入力：S_hyou2 の画面で明細テーブル（myTable2）に追加する
''' </summary>
Friend Class S_Meisai2
    Inherits S_hyou2

    Public Sub New()
        ' Set in the constructor, before the form loads, so registering writes to myTable2 with a
        ' full date.
        ForMeisai = True
        Text = "総括表作成支援システム　～明細の一括入力～"
    End Sub
End Class
