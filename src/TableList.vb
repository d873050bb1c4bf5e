Option Strict Off
Option Explicit On

''' <summary>
''' 事業所情報・購入者情報の一覧：表の内容をグリッドに表示し、グリッドの内容で表を書き直す
''' </summary>
Module TableList

    ' 見出しを付けて列を用意し、表の全行をグリッドに表示する
    Public Sub LoadTable(ByVal grid As DataGridView, ByVal table As String, ByVal ParamArray headers() As String)
        grid.ColumnCount = headers.Length
        For k As Integer = 0 To headers.Length - 1
            grid.Columns(k).HeaderText = headers(k)
        Next
        ' Field k goes into column k, so the table must have no more fields than there are
        ' headers; rows arrive in the recordset's order.
        Dim r As DAO.Recordset = DB.OpenRecordset(table)
        Do Until r.EOF
            Dim i As Integer = grid.Rows.Add()
            For k As Integer = 0 To r.Fields.Count - 1
                grid.Item(k, i).Value = r.Fields(k).Value
            Next
            r.MoveNext()
        Loop
        r.Close()
        grid.AutoResizeColumns()
    End Sub

    ' 必須の列に未入力のセルがあれば、そのセルを選択して False を返す
    Public Function CheckRequired(ByVal grid As DataGridView, ByVal ParamArray columns() As Integer) As Boolean
        grid.ClearSelection()
        For Each row As DataGridViewRow In grid.Rows
            If row.IsNewRow Then Continue For
            For Each j As Integer In columns
                ' A Null cell, a Nothing cell (CStr gives "") or a blank-only cell counts as
                ' empty; rows are checked top down and, within a row, in argument order, so only
                ' the first gap found is selected and reported.
                If IsDBNull(row.Cells(j).Value) OrElse Trim(CStr(row.Cells(j).Value)) = "" Then
                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                    row.Cells(j).Selected = True
                    Return False
                End If
            Next
        Next
        Return True
    End Function

    ' 表をグリッドの内容で書き直す
    Public Sub SaveTable(ByVal grid As DataGridView, ByVal table As String)
        ' Every row is deleted first, then each grid row except the new-row line is added with
        ' cell k written to field k, so grid column order must match field order and rows removed
        ' from the grid are gone from the table.
        DB.Execute("DELETE * FROM [" & table & "];")
        Dim r As DAO.Recordset = DB.OpenRecordset(table)
        For Each row As DataGridViewRow In grid.Rows
            If row.IsNewRow Then Continue For
            r.AddNew()
            For k As Integer = 0 To r.Fields.Count - 1
                r.Fields(k).Value = row.Cells(k).Value
            Next
            r.Update(1)
        Next
        r.Close()
        MsgBox("データを保存しました。", , "データの保存の確認")
    End Sub

    ' 選択されたセルの行をグリッドから削除する（保存で表に反映）
    Public Sub DeleteSelectedRows(ByVal grid As DataGridView)
        If MsgBox("選択されたデータを削除してもよろしいですか？", vbYesNo, "データの削除") = vbNo Then Exit Sub
        Dim rowList As New List(Of DataGridViewRow)
        For Each c As DataGridViewCell In grid.SelectedCells
            ' A row with several selected cells is listed once, and the new-row line is never
            ' removed.
            If Not grid.Rows(c.RowIndex).IsNewRow AndAlso Not rowList.Contains(grid.Rows(c.RowIndex)) Then
                rowList.Add(grid.Rows(c.RowIndex))
            End If
        Next
        For Each r As DataGridViewRow In rowList
            grid.Rows.Remove(r)
        Next
    End Sub
End Module
