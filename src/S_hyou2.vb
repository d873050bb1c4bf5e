Option Strict Off
Option Explicit On

''' <summary>
''' 一括入力：購入者（全員またはグループ）ごとに日付と購入数量を入力し、数量のある行を総括表に追加する。
''' 明細の一括入力（S_Meisai2）もこの画面で行う。
''' </summary>
Friend Class S_hyou2

    Private Shared m_DefInstance As S_hyou2

    Public Shared ReadOnly Property DefInstance() As S_hyou2
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property

    ' 明細（myTable2）への一括入力のとき True
    Protected ForMeisai As Boolean = False

    Private Sub S_hyou2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LblTouroku.Text = myTouroku
        LblYearMonth.Text = myYear & "年" & myMonth & "月"
        With gvList
            .Font = New Font("MS UI Gothic", CSng(9))
            .ColumnCount = 7
            .Columns(0).HeaderText = "Ｎｏ"
            .Columns(1).HeaderText = "氏名"
            .Columns(2).HeaderText = "所在地"
            .Columns(3).HeaderText = "電話番号"
            .Columns(4).HeaderText = "所属農林漁協等組合名"
            .Columns(5).HeaderText = "日付"
            .Columns(6).HeaderText = "購入数量（㍑）"
            ' Only the date and quantity columns (5 and 6) can be edited.
            For j As Integer = 0 To 4
                .Columns(j).ReadOnly = True
                .Columns(j).DefaultCellStyle.BackColor = SystemColors.Control
            Next
        End With
        ' The blank first item selects all purchasers.
        CmbGroup.Items.Add("")
        Dim r As DAO.Recordset = DB.OpenRecordset("t_グループ一覧")
        Do Until r.EOF
            ' The second field of the group table is shown, and its text is later matched against
            ' グループ名.
            CmbGroup.Items.Add(r.Fields(1).Value)
            r.MoveNext()
        Loop
        r.Close()
        ShowKounyu("")
    End Sub

    ' 購入者の一覧（グループ名が空なら全員）
    Private Sub ShowKounyu(ByVal group As String)
        ' Nothing means no filter, so every listed purchaser is shown.
        Dim members As List(Of String) = Nothing
        If group <> "" Then
            Dim number As Object = Nothing
            Dim r As DAO.Recordset = DB.OpenRecordset("t_グループ一覧")
            Do Until r.EOF
                If r.Fields("グループ名").Value = group Then number = r.Fields("グループ番号").Value
                r.MoveNext()
            Loop
            r.Close()
            members = New List(Of String)
            r = DB.OpenRecordset("t_グループ登録リスト")
            Do Until r.EOF
                If r.Fields("グループ番号").Value = number Then members.Add(CStr(r.Fields("SEQ_購入者").Value))
                r.MoveNext()
            Loop
            r.Close()
        End If
        ' Changing the group clears every row, including dates and quantities not yet registered.
        gvList.Rows.Clear()
        ' The purchaser list is in SEQ order and excludes marked rows. A second query per
        ' purchaser fetches the address and contact fields.
        Dim s As DAO.Recordset = DB.OpenRecordset(GetKounyuSQL("0"))
        Do Until s.EOF
            If members Is Nothing OrElse members.Contains(CStr(s.Fields(0).Value)) Then
                Dim k As DAO.Recordset = DB.OpenRecordset(GetSEQKounyuSQL(CStr(s.Fields(0).Value)))
                gvList.Rows.Add(k.Fields("SEQ_購入者").Value, k.Fields("氏名").Value, k.Fields("所在地").Value, k.Fields("電話番号").Value, k.Fields("所属農林漁協等組合名").Value)
                k.Close()
            End If
            s.MoveNext()
        Loop
        s.Close()
        gvList.AutoResizeColumns()
    End Sub

    Private Sub CmbGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbGroup.SelectedIndexChanged
        ShowKounyu(CStr(CmbGroup.SelectedItem))
    End Sub

    Private Sub CmdTouroku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdTouroku.Click
        Dim i As Integer
        With gvList
            .ClearSelection()
            'データチェック（総括表と同じ）：日付はその月の日、購入数量は０以外の整数
            For i = 0 To .RowCount - 1
                Dim day As Object = .Item(5, i).Value, qty As Object = .Item(6, i).Value
                ' A row with no quantity is skipped entirely, so its date is not checked and
                ' nothing is written for it.
                If IsNothing(qty) OrElse CStr(qty) = "" Then Continue For
                ' The day must be a whole number from 1 to the length of the month; for a 30-day
                ' month, 31 is rejected.
                If Not IsNumeric(day) OrElse Val(day) < 1 OrElse Val(day) > Date.DaysInMonth(myYear, myMonth) OrElse Val(day) <> Int(Val(day)) Then
                    MsgBox("日付が間違っています。ご確認ください。", , "入力エラー")
                    .Item(5, i).Selected = True
                    ' The first bad cell is selected and the handler stops, so nothing is written
                    ' until every row passes.
                    Exit Sub
                ElseIf Not IsNumeric(qty) OrElse CDbl(qty) <> Int(CDbl(qty)) Then
                    MsgBox("購入数量（㍑）は整数で入力してください", , "入力エラー")
                    .Item(6, i).Selected = True
                    Exit Sub
                ElseIf CDbl(qty) = 0 Then
                    MsgBox("０（ゼロ）と入力されています。ご確認ください。", , "入力エラー")
                    .Item(6, i).Selected = True
                    Exit Sub
                End If
            Next i
            If MsgBox("入力したデータを登録してもよろしいですか？", vbYesNo, "一括入力の登録") = vbNo Then Exit Sub

            ' S_Meisai2 writes to the detail table, and this screen itself writes to the summary
            ' table.
            Dim r As DAO.Recordset = DB.OpenRecordset(If(ForMeisai, myTable2, myTable))
            Dim count As Integer = 0
            For i = 0 To .RowCount - 1
                If IsNothing(.Item(6, i).Value) OrElse CStr(.Item(6, i).Value) = "" Then Continue For
                r.AddNew()
                If ForMeisai Then
                    ' The detail table stores a full date, for example day 15 of month 4 becomes
                    ' DateSerial(myYear, 4, 15). The summary table stores only the day number, and
                    ' only the summary table gets the union name.
                    r.Fields("日付").Value = DateSerial(myYear, myMonth, CInt(.Item(5, i).Value))
                Else
                    r.Fields("日付").Value = CInt(.Item(5, i).Value)
                    r.Fields("所属農林漁協等組合名").Value = .Item(4, i).Value
                End If
                r.Fields("SEQ_購入者").Value = .Item(0, i).Value
                r.Fields("氏名").Value = .Item(1, i).Value
                r.Fields("所在地").Value = .Item(2, i).Value
                r.Fields("電話番号").Value = .Item(3, i).Value
                r.Fields("購入数量").Value = CLng(.Item(6, i).Value)
                r.Update(1)
                ' The entered cells are cleared after each write, so pressing register again does
                ' not add the same rows twice.
                .Item(5, i).Value = Nothing
                .Item(6, i).Value = Nothing
                count += 1
            Next i
            r.Close()
            MsgBox(count & " 件のデータを登録しました。", , "一括入力の登録")
        End With
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        ' Only the summary screen is reopened. When ForMeisai is True the form just closes.
        If Not ForMeisai Then S_hyou.DefInstance.Show()
        Me.Close()
    End Sub
End Class
