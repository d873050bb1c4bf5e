Option Strict Off
Option Explicit On

''' <summary>
''' 事業所情報：登録番号の新規入力／修正／削除
''' </summary>
Friend Class J_List

    Private Shared m_DefInstance As J_List

    Public Shared ReadOnly Property DefInstance() As J_List
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property

    Private Sub J_List_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With gvList
            .Font = New Font("MS UI Gothic", CSng(9))
            ' Loads the listed columns in this order, so index 1 holds the flag as it was stored.
            LoadTable(gvList, "t_登録番号一覧", "登録番号", "新旧フラグ", "名称", "系列名", "直近供給先", "所在地")
            ' 新旧フラグはチェックボックスの列にする
            Dim flag As New DataGridViewCheckBoxColumn
            flag.HeaderText = .Columns(1).HeaderText
            ' The check box column is inserted at index 1, which pushes the stored flag column to
            ' index 2.
            .Columns.Insert(1, flag)
            For i As Integer = 0 To .RowCount - 1
                ' Copies each stored flag into the check box as a Boolean. The placeholder new row
                ' is skipped because it holds no values.
                If Not .Rows(i).IsNewRow Then .Item(1, i).Value = CBool(.Item(2, i).Value)
            Next
            ' Removing the old column puts the remaining columns back at their load positions: 0
            ' 登録番号, 2 名称, 3 系列名, 4 直近供給先 and 5 所在地.
            .Columns.RemoveAt(2)
        End With
    End Sub

    ' 新しい行の新旧フラグは空ではなく False
    Private Sub gvList_DefaultValuesNeeded(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles gvList.DefaultValuesNeeded, gvList.UserAddedRow
        ' Handled on both events so that the check box in column 1 of an added row starts as False
        ' rather than empty.
        e.Row.Cells(1).Value = False
    End Sub

    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave.Click
        If MsgBox("事業所情報を保存してもよろしいですか？", vbYesNo, "データの保存") = vbNo Then Exit Sub
        ' 名称、系列名、所在地は総括表の見出しに使うので必須
        If Not CheckRequired(gvList, 0, 2, 3, 5) Then Exit Sub
        SaveTable(gvList, "t_登録番号一覧")
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdDelete.Click
        DeleteSelectedRows(gvList)
    End Sub

    Private Sub CmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdPrint.Click
        Dim v As New J_view
        v.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        v.Dispose()
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        MainMenu.DefInstance.Show()
        Me.Close()
    End Sub
End Class
