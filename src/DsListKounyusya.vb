' 購入者一覧リストのデータセット（列は p_購入者一覧 から）
Public Class DsListKounyusya
    Inherits DataSet
    Public ReadOnly DataTable1 As DataTable = Tables.Add("DataTable1")
End Class
