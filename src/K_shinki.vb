Option Strict Off
Option Explicit On

''' <summary>
''' 新規購入者情報入力：次のSEQ_購入者で登録し、戻るで呼び出し元（myForm）へ戻る
''' </summary>
Friend Class K_shinki

    Private Shared m_DefInstance As K_shinki

    Public Shared ReadOnly Property DefInstance() As K_shinki
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property

    Private Sub CmdTouroku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdTouroku.Click
        ' Only name, address and phone are checked, so フリガナ and the union name may be left empty.
        For Each t As TextBox In {txtName, txtAdr, txtTel}
            If Trim(t.Text) = "" Then
                MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                t.Focus()
                Exit Sub
            End If
        Next
        If MsgBox("購入者を登録してもよろしいですか？", vbYesNo, "新規購入者の登録") = vbNo Then Exit Sub

        Dim r As DAO.Recordset = DB.OpenRecordset("SELECT Max(SEQ_購入者) FROM t_購入者一覧;")
        ' The next number is the highest SEQ plus one, for example 41 becomes 42. On an empty
        ' table Max returns Null, so numbering starts at 1.
        Dim seq As Integer = If(IsDBNull(r.Fields(0).Value), 1, CInt(r.Fields(0).Value) + 1)
        r.Close()
        ' Reopens the table itself as the recordset to append to, because the aggregate query
        ' above cannot take new rows.
        r = DB.OpenRecordset("t_購入者一覧")
        r.AddNew()
        r.Fields("SEQ_購入者").Value = seq
        r.Fields("氏名").Value = txtName.Text
        r.Fields("フリガナ").Value = txtKana.Text
        r.Fields("所在地").Value = txtAdr.Text
        r.Fields("電話番号").Value = txtTel.Text
        r.Fields("所属農林漁協等組合名").Value = txtKumiai.Text
        r.Update(1)
        r.Close()

        MsgBox("購入者Ｎｏ．" & seq & " で登録しました。", , "新規購入者の登録")
        ' The fields are cleared and focus returns to the name, so several purchasers can be
        ' registered without leaving the form.
        For Each t As TextBox In {txtName, txtKana, txtAdr, txtTel, txtKumiai}
            t.Text = ""
        Next
        txtName.Focus()
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        ' 総括表（S_hyou）は開いたままなので、購入者情報から来たときだけ一覧を開き直す
        If myForm = "K_List" Then K_List.DefInstance.Show()
        Me.Close()
    End Sub
End Class
