' 事業所一覧リストのデータセット（列は p_登録番号一覧 から）
Public Class DsListJigyosyo
    Inherits DataSet
    Public ReadOnly DataTable1 As DataTable = Tables.Add("DataTable1")
End Class
