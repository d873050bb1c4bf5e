Option Strict Off
Option Explicit On

''' <summary>
''' 総括表の一覧：事業所の総括表の新規作成／修正／削除
''' </summary>
Friend Class S_List

    Private Shared m_DefInstance As S_List

    Public Shared ReadOnly Property DefInstance() As S_List
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property

    Private Sub S_List_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Both values come from the module globals that S_Menu sets before opening this screen.
        LblTouroku.Text = myTouroku
        LblInputer.Text = myInputer
        With gvList
            .Font = New Font("MS UI Gothic", CSng(9))
            .ColumnCount = 4
            .Columns(0).HeaderText = "作成年"
            .Columns(1).HeaderText = "作成月"
            .Columns(2).HeaderText = "入力担当者"
            .Columns(3).HeaderText = "テーブル名"
            Dim r As DAO.Recordset = DB.OpenRecordset("t_総括表一覧")
            Do Until r.EOF
                ' The whole index table is scanned, and only sheets for the chosen registration
                ' number are listed.
                If r.Fields("登録番号").Value = myTouroku Then
                    .Rows.Add(r.Fields("作成年").Value, r.Fields("作成月").Value, r.Fields("入力担当者").Value, r.Fields("テーブル名").Value)
                End If
                r.MoveNext()
            Loop
            r.Close()
            ' Table names embed a zero-padded year and month, so sorting them as text gives
            ' chronological order.
            .Sort(.Columns(3), System.ComponentModel.ListSortDirection.Ascending)
            .AutoResizeColumns()
        End With
    End Sub

    ' 選択された総括表の t_総括表一覧 の行（なければ Nothing）
    Private Function SelectedSheet() As DAO.Recordset
        ' CurrentRow is Nothing when the grid has no rows.
        If gvList.CurrentRow Is Nothing Then
            MsgBox("総括表を選択してください。", , "未選択データの確認")
            Return Nothing
        End If
        Dim r As DAO.Recordset = DB.OpenRecordset("t_総括表一覧")
        Do Until r.EOF
            ' Returns the recordset still positioned on the matching row, and the caller must
            ' close it. When no row matches, Nothing is returned without a message.
            If r.Fields("テーブル名").Value = gvList.CurrentRow.Cells(3).Value Then Return r
            r.MoveNext()
        Loop
        Return Nothing
    End Function

    ' 総括表を開く
    Private Sub OpenSheet(ByVal year As Short, ByVal month As Short, ByVal table As String, ByVal meisai As Short)
        ' The globals are filled in before S_hyou.DefInstance.Show, so they are set when that form
        ' appears.
        myYear = year
        myMonth = month
        myTable = table
        myMeisai = meisai
        ' Both detail numbers start from the value stored in t_総括表一覧.
        myMeisai2 = meisai
        S_hyou.DefInstance.Show()
        Me.Close()
    End Sub

    Private Sub CmdNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNew.Click
        ' IsNumeric is checked first so that Val only reads numbers. The Int checks reject
        ' fractions such as 4.5, and the range checks keep the year at 1900–9999 and the month at
        ' 1–12.
        If Not IsNumeric(txtYear.Text) OrElse Not IsNumeric(txtMonth.Text) OrElse Val(txtYear.Text) < 1900 OrElse Val(txtYear.Text) > 9999 _
            OrElse Val(txtMonth.Text) < 1 OrElse Val(txtMonth.Text) > 12 OrElse Val(txtYear.Text) <> Int(Val(txtYear.Text)) OrElse Val(txtMonth.Text) <> Int(Val(txtMonth.Text)) Then
            MsgBox("作成年と作成月を正しく入力してください。", , "入力エラー")
            txtYear.Focus()
            Exit Sub
        End If
        ' The month is padded to two digits, for example 4 becomes 04. The year is already four
        ' digits because of the range check, so each office and month gets a single table name.
        Dim table As String = "ts_" & Format(CInt(txtYear.Text), "0000") & Format(CInt(txtMonth.Text), "00") & "_" & myTouroku
        For Each row As DataGridViewRow In gvList.Rows
            ' Only this office's sheets are in the grid, and the office number is part of the
            ' name, so checking the grid is enough to find a duplicate.
            If row.Cells(3).Value = table Then
                MsgBox("この年月の総括表は作成済みです。" & vbLf & "一覧から選択して修正してください。", , "総括表の新規作成")
                Exit Sub
            End If
        Next
        If MsgBox(txtYear.Text & "年" & txtMonth.Text & "月の総括表を作成してもよろしいですか？", vbYesNo, "総括表の新規作成") = vbNo Then Exit Sub

        '総括表のテーブル作成（項目の順は総括表の読み込みと同じ）
        Dim tdf As DAO.TableDef = DB.CreateTableDef(table)
        ' 日付 holds only the day of the month as an integer, because the year and month are in the
        ' table name.
        tdf.Fields.Append(tdf.CreateField("日付", DAO.DataTypeEnum.dbInteger))
        tdf.Fields.Append(tdf.CreateField("SEQ_購入者", DAO.DataTypeEnum.dbInteger))
        tdf.Fields.Append(tdf.CreateField("氏名", DAO.DataTypeEnum.dbText, 255))
        tdf.Fields.Append(tdf.CreateField("所在地", DAO.DataTypeEnum.dbText, 255))
        tdf.Fields.Append(tdf.CreateField("電話番号", DAO.DataTypeEnum.dbText, 20))
        tdf.Fields.Append(tdf.CreateField("所属農林漁協等組合名", DAO.DataTypeEnum.dbText, 255))
        tdf.Fields.Append(tdf.CreateField("購入数量", DAO.DataTypeEnum.dbLong))
        tdf.Fields.Append(tdf.CreateField("明細の有無", DAO.DataTypeEnum.dbText, 10))
        tdf.Fields.Append(tdf.CreateField("明細テーブル名", DAO.DataTypeEnum.dbText, 255))
        tdf.Fields.Append(tdf.CreateField("明細氏名", DAO.DataTypeEnum.dbText, 255))
        tdf.Fields.Append(tdf.CreateField("明細住所", DAO.DataTypeEnum.dbText, 255))
        DB.TableDefs.Append(tdf)

        Dim r As DAO.Recordset = DB.OpenRecordset("t_総括表一覧")
        r.AddNew()
        r.Fields("作成年").Value = CShort(txtYear.Text)
        r.Fields("作成月").Value = CShort(txtMonth.Text)
        r.Fields("登録番号").Value = myTouroku
        r.Fields("入力担当者").Value = myInputer
        r.Fields("テーブル名").Value = table
        ' A new sheet starts with no detail tables.
        r.Fields("明細").Value = 0
        r.Update(1)
        r.Close()

        OpenSheet(CShort(txtYear.Text), CShort(txtMonth.Text), table, 0)
    End Sub

    Private Sub CmdEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdEdit.Click
        Dim r As DAO.Recordset = SelectedSheet()
        If r Is Nothing Then Exit Sub
        OpenSheet(r.Fields("作成年").Value, r.Fields("作成月").Value, r.Fields("テーブル名").Value, r.Fields("明細").Value)
        ' OpenSheet has already closed this form, but the handler still runs to the end and closes
        ' the recordset.
        r.Close()
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdDelete.Click
        Dim r As DAO.Recordset = SelectedSheet()
        If r Is Nothing Then Exit Sub
        If MsgBox(r.Fields("作成年").Value & "年" & r.Fields("作成月").Value & "月の総括表を削除してもよろしいですか？" & vbLf _
                  & "明細も削除され、元に戻すことはできません。", vbYesNo, "総括表の削除") = vbNo Then Exit Sub

        '明細のテーブル、総括表のテーブル、一覧の行を削除
        Dim table As String = CStr(r.Fields("テーブル名").Value)
        Dim s As DAO.Recordset = DB.OpenRecordset(table)
        Do Until s.EOF
            ' Every detail table named in a row of the sheet is dropped before the sheet itself,
            ' because once the sheet is deleted those names cannot be found.
            If Not IsDBNull(s.Fields("明細テーブル名").Value) AndAlso s.Fields("明細テーブル名").Value <> "" Then
                DB.TableDefs.Delete(CStr(s.Fields("明細テーブル名").Value))
            End If
            s.MoveNext()
        Loop
        s.Close()
        DB.TableDefs.Delete(table)
        ' SelectedSheet left r on the selected sheet's row, so that row is the one deleted.
        r.Delete()
        r.Close()
        ' The grid row is removed directly instead of reloading the list.
        gvList.Rows.Remove(gvList.CurrentRow)
        MsgBox("総括表を削除しました。", , "総括表の削除")
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        S_Menu.DefInstance.Show()
        Me.Close()
    End Sub
End Class
