Imports System.Reflection

''' <summary>
''' Each test starts from SheetWithARow, a 2020/05 sheet whose row 0 holds day 3, purchaser 1 and
''' quantity 100, and opens that row's detail form through WithMeisai.
''' </summary>
Public Class MeisaiTests

    <Fact>
    Public Sub ADetailIsSavedMarkedOnTheSheetAndReopened()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                WithMeisai(sheet, 0,
                    Sub(detail)
                        ' The header joins the sheet's month with the row's day 3 in full-width
                        ' digits, and shows the row's quantity 100 as the total the details should
                        ' reach.
                        Assert.Equal("総括表日付　２０２０年０５月０３日", detail.lblDate.Text)
                        Assert.Equal("100", detail.lblSoukatukei.Text)
                        EnterDetail(detail, 0, "2020/05/01", "1", "50")
                        EnterDetail(detail, 1, "2020/05/02", "2", "30")
                        EnterDetail(detail, 2, "2020/05/03", "3", "20")
                        ' 50 + 30 + 20 = 100 equals the sheet's quantity, so saving asks only the
                        ' save question and reports success, with no mismatch prompt.
                        Assert.Equal("100", detail.LblKei.Text)
                        Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                            detail.CmdSave.PerformClick()
                            Assert.Equal({"明細を保存してもよろしいですか？", "データを保存しました。"}, answers.Texts)
                        End Using
                        ' After a save the detail table is named after the sheet's table plus the
                        ' suffix _001.
                        Assert.Equal("ts_202005_12-3456-78_001", detail.lblTable.Text)
                    End Sub)
                ' The sheet row's column 8 now reads あり and the list table's 明細 value is 1.
                Assert.Equal("あり", sheet.gvList.Item(8, 0).Value)
                Assert.Equal({"1"}, Column("SELECT 明細 FROM t_総括表一覧"))
                Assert.Equal({"2020/05/01", "2020/05/02", "2020/05/03"}, Column("SELECT 日付 FROM [ts_202005_12-3456-78_001]"))
                ' Reopening reads the three rows back from the saved table, with names looked up
                ' by purchaser number and the total recomputed.
                WithMeisai(sheet, 0,
                    Sub(detail)
                        Assert.Equal({"2020/05/01|1|山田太郎|50", "2020/05/02|2|鈴木花子|30", "2020/05/03|3|佐藤次郎|20"},
                                     detail.gvList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CDate(r.Cells(1).Value).ToString("yyyy/MM/dd") & "|" & r.Cells(2).Value & "|" & GetName(r.Cells(3).Value) & "|" & r.Cells(6).Value))
                        Assert.Equal("100", detail.LblKei.Text)
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub ATotalUnlikeTheSheetsIsOfferedAndReplacesItOnYes()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                WithMeisai(sheet, 0,
                    Sub(detail)
                        ' 150 differs from the sheet's 100, so saving raises the mismatch question
                        ' after the save question.
                        EnterDetail(detail, 0, "2020/05/01", "1", "150")
                        ' Yes to saving, then No to replacing the sheet's quantity, abandons the
                        ' save, which leaves the table label empty.
                        Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.No)
                            detail.CmdSave.PerformClick()
                            ' Texts(1) is the mismatch question and Texts(2) the cancel notice,
                            ' answered with OK once the queue is empty.
                            Assert.Equal("総括表の購入数量と明細の購入数量が違います。" & vbCr & "総括表の購入数量を更新しますか？", answers.Texts(1))
                            Assert.Equal("処理を中止します。", answers.Texts(2))
                        End Using
                        Assert.Equal("", detail.lblTable.Text)
                        ' Yes twice replaces the sheet's quantity by the detail total 150, seen in
                        ' the detail header, in the sheet row's column 7 and in the sheet's total
                        ' label.
                        Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Yes)
                            detail.CmdSave.PerformClick()
                        End Using
                        Assert.Equal("150", detail.lblSoukatukei.Text)
                    End Sub)
                Assert.Equal("150", CStr(sheet.gvList.Item(7, 0).Value))
                Assert.Equal("150", sheet.LblKei.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePreviewNamesTheEraDateAndPadsTheRowsToEleven()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                WithMeisai(sheet, 0,
                    Sub(detail)
                        EnterDetail(detail, 0, "2020/05/03", "2", "100")
                        ClickToDialog(detail.CmdPrint, GetType(S_view3),
                            Sub(view)
                                Dim rows As List(Of String) = ReportRows(view, "DataSet1")
                                ' The one entered row is padded with blank rows to eleven in the
                                ' printed data set.
                                Assert.Equal(11, rows.Count)
                                ' The first row joins index 0, month/day, the purchaser's name,
                                ' address and phone, and the quantity.
                                Assert.Equal("0|05/03|鈴木花子|焼津市2|054-2|100", rows(0))
                                ' The header set splits the registration number in three, adds the
                                ' sheet row's purchaser address and name, then the date in the
                                ' Reiwa era with full-width digits and the era name.
                                Assert.Equal("12|3456|78|焼津市1|山田太郎|令和２年０５月０３日|令和", ReportRows(view, "DataSet2").Single())
                            End Sub)
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheDetailDropsItsTable()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                WithMeisai(sheet, 0,
                    Sub(detail)
                        EnterDetail(detail, 0, "2020/05/03", "2", "100")
                        Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                            ' The detail is saved first so that a table exists for the delete to
                            ' drop.
                            detail.CmdSave.PerformClick()
                        End Using
                        Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                            detail.CmdMeisaiDelete.PerformClick()
                        End Using
                        ' Deleting closes the detail form, drops the _001 table and clears the
                        ' sheet row's column 8.
                        Assert.False(detail.Visible)
                    End Sub)
                Assert.Empty(Column("SELECT name FROM sqlite_master WHERE name LIKE 'ts_%_001'"))
                Assert.Equal("", sheet.gvList.Item(8, 0).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub ADealerNameOver42FullWidthCharactersIsRefused()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                WithMeisai(sheet, 0,
                    Sub(detail)
                        ' OnLeave is protected, so it is invoked by reflection to run the length
                        ' check that leaving the textbox triggers.
                        Dim leave As MethodInfo = GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance)
                        Using answers As New MsgBoxAnswers()
                            ' Exactly 42 full-width characters pass silently; one more character,
                            ' even a half-width one, brings the over-limit message.
                            detail.tboxGyousya.Text = New String("あ"c, 42)
                            leave.Invoke(detail.tboxGyousya, {EventArgs.Empty})
                            Assert.Empty(answers.Texts)
                            detail.tboxGyousya.Text = New String("あ"c, 42) & "a"
                            leave.Invoke(detail.tboxGyousya, {EventArgs.Empty})
                            Assert.Equal({"制限文字数を超えています。" & vbLf & "全角４２文字以内で入力してください。"}, answers.Texts)
                        End Using
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub BulkEntryFillsTheDetailWithDatesOfTheMonth()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                WithMeisai(sheet, 0,
                    Sub(detail)
                        ' Not a Using block: these answers cover the question raised before the
                        ' bulk form opens and are disposed inside the callback, so the inner set
                        ' answers the bulk form's own messages.
                        Dim answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                        ToDialog(AddressOf detail.CmdAll.PerformClick, GetType(S_Meisai2),
                            Sub(bulk)
                                answers.Dispose()
                                Dim entry As S_hyou2 = CType(bulk, S_hyou2)
                                ' Row index 2 is purchaser 3; day 7 and quantity 100 there make it
                                ' the only row registered.
                                entry.gvList.Item(5, 2).Value = "7"
                                entry.gvList.Item(6, 2).Value = "100"
                                Using more As New MsgBoxAnswers(MsgBoxResult.Yes)
                                    entry.CmdTouroku.PerformClick()
                                End Using
                            End Sub)
                        ' Bulk rows land in the detail as dates of the sheet's month, so day 7
                        ' becomes 2020/05/07.
                        Assert.Equal({"2020/05/07|3|佐藤次郎|100"},
                                     detail.gvList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CDate(r.Cells(1).Value).ToString("yyyy/MM/dd") & "|" & r.Cells(2).Value & "|" & GetName(r.Cells(3).Value) & "|" & r.Cells(6).Value))
                        Assert.Equal("100", detail.LblKei.Text)
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheGroupFilterNarrowsTheListsOfTheRowBeingEntered()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                ' Group 1 holds purchasers 2 and 3 only, inserted through a second connection
                ' beside the program's own.
                Ui.Sql("INSERT INTO t_グループ一覧 VALUES (1, '焼津')")
                Ui.Sql("INSERT INTO t_グループ登録リスト VALUES (1, 2), (1, 3)")
                WithMeisai(sheet, 0,
                    Sub(detail)
                        ' With no group chosen, the number list of the row being entered offers
                        ' every purchaser.
                        Assert.Equal({"1", "2", "3"}, CType(detail.gvList.Item(2, 0), DataGridViewComboBoxCell).DataSource)
                        EnterDetail(detail, 0, "2020/05/01", "1", "100")
                        ' Choosing the group narrows only the new row's lists: numbers 2 and 3,
                        ' and names carrying their numbers.
                        detail.CmbGroup.SelectedItem = "焼津"
                        Assert.Equal({"2", "3"}, CType(detail.gvList.Item(2, 1), DataGridViewComboBoxCell).DataSource)
                        Assert.Equal({"佐藤次郎   3", "鈴木花子   2"}, CType(detail.gvList.Item(3, 1), DataGridViewComboBoxCell).DataSource)
                        ' 入力済みの行はセルも値もそのまま、グループ外の購入者は自分の選択肢に残る
                        Assert.Equal({"2", "3", "1"}, CType(detail.gvList.Item(2, 0), DataGridViewComboBoxCell).DataSource)
                        ' Row 0 keeps its number, name, address, phone and quantity after the
                        ' filter is applied.
                        Assert.Equal({"1", "山田太郎   1", "焼津市1", "054-1", "100"}, {2, 3, 4, 5, 6}.Select(Function(k) CStr(detail.gvList.Item(k, 0).Value)))
                        Using saved As New MsgBoxAnswers(MsgBoxResult.Yes)
                            detail.CmdSave.PerformClick()
                            Assert.Equal("データを保存しました。", saved.Texts.Last())
                        End Using
                    End Sub)
                ' The saved row keeps purchaser 1 although it lies outside the group, with name
                ' and address taken from the purchaser table.
                Assert.Equal({"2020/05/01|1|山田太郎|焼津市1|100"},
                             Column("SELECT 日付 || '|' || SEQ_購入者 || '|' || 氏名 || '|' || 所在地 || '|' || 購入数量 FROM [ts_202005_12-3456-78_001]"))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheDetailsPurchasersAreRegisteredAsANewGroup()
        Ui.Run(
            Sub()
                Dim sheet As S_hyou = SheetWithARow()
                WithMeisai(sheet, 0,
                    Sub(detail)
                        EnterDetail(detail, 0, "2020/05/03", "2", "100")
                        ' Outside a Using block so it can answer the question the group button
                        ' raises, then disposed once S_Group1 is up so the dialog's messages go to
                        ' the inner set.
                        Dim answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                        ClickToDialog(detail.btnGroup, GetType(S_Group1),
                            Sub(dialog)
                                answers.Dispose()
                                Using more As New MsgBoxAnswers()
                                    ' Registering a new name adds it to the detail's group combo,
                                    ' with the detail rows' purchasers, here only 2, as its
                                    ' members.
                                    CType(dialog, S_Group1).txtGroup.Text = "明細の組"
                                    CType(dialog, S_Group1).CmdTouroku.PerformClick()
                                End Using
                            End Sub)
                        Assert.Contains("明細の組", detail.CmbGroup.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                    End Sub)
                Assert.Equal({"2"}, Column("SELECT SEQ_購入者 FROM t_グループ登録リスト"))
            End Sub)
    End Sub
End Class
