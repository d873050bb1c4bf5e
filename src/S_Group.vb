Option Strict Off
Option Explicit On

''' <summary>
''' グループ一括登録：呼び出し元の表に記載された購入者（Ｎｏ列）を新しいグループとして登録する
''' </summary>
Friend Class S_Group

    ''' <summary>
    ''' Must be set before showing. The opener needs a DataGridView named gvList directly in its
    ''' Controls, with the purchaser SEQ in column 2.
    ''' </summary>
    Public Opener As Form

    Private Sub CmdTouroku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdTouroku.Click
        Dim name As String = Trim(txtGroup.Text)
        If name = "" Then
            MsgBox("グループ名を入力してください。", , "未入力データの確認")
            txtGroup.Focus()
            Exit Sub
        End If
        Dim number As Integer = 0
        Dim r As DAO.Recordset = DB.OpenRecordset("t_グループ一覧")
        ' One pass over the group table rejects a duplicate name and finds the highest group
        ' number. The new number is that maximum plus one, or 1 when the table is empty.
        Do Until r.EOF
            If r.Fields("グループ名").Value = name Then
                MsgBox("そのグループ名は登録済みです。" & vbLf & "別のグループ名を入力してください。", , "グループ名の確認")
                txtGroup.Focus()
                Exit Sub
            End If
            number = Math.Max(number, CInt(r.Fields("グループ番号").Value))
            r.MoveNext()
        Loop
        number += 1
        ' The same recordset is reused for the insert once the scan reaches EOF.
        r.AddNew()
        r.Fields("グループ番号").Value = number
        r.Fields("グループ名").Value = name
        r.Update(1)
        r.Close()

        Dim members As New List(Of String)
        r = DB.OpenRecordset("t_グループ登録リスト")
        For Each row As DataGridViewRow In CType(Opener.Controls("gvList"), DataGridView).Rows
            Dim seq As Object = row.Cells(2).Value
            ' Skips the new row, empty cells and SEQs already seen, so each purchaser is
            ' registered once and members.Count is the number added.
            If row.IsNewRow OrElse IsNothing(seq) OrElse IsDBNull(seq) OrElse CStr(seq) = "" OrElse members.Contains(CStr(seq)) Then Continue For
            members.Add(CStr(seq))
            r.AddNew()
            r.Fields("グループ番号").Value = number
            r.Fields("SEQ_購入者").Value = CInt(seq)
            r.Update(1)
        Next
        r.Close()
        MsgBox("グループ「" & name & "」に " & members.Count & " 人の購入者を登録しました。", , "新規グループの登録")
        Me.Close()
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        Me.Close()
    End Sub
End Class
