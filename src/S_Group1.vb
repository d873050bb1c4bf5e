''' <summary>
''' グループ一括登録（明細表から）：S_Group の画面で明細表の購入者を登録する
''' </summary>
Friend Class S_Group1
    Inherits S_Group
End Class
