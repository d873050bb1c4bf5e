''' <summary>
''' Drives the monthly sheet form S_hyou through the program's own menus on a fresh database per
''' test: SampleData loads one office and three purchasers, and NewSheet walks MainMenu, S_Menu and
''' S_List to a new sheet of the given month. Message boxes are answered in order by MsgBoxAnswers,
''' whose recorded texts the tests compare, and modal dialogs are handled with ClickToDialog. What
''' the forms store is read back with Column and set up beside the program with Ui.Sql, so the tests
''' check both the grids and the ts_ tables that hold each sheet and its details.
''' </summary>
Public Class SheetTests

    <Fact>
    Public Sub ASheetIsCreatedEnteredSavedAndReopenedWithItsTotals()
        Ui.Run(
            Sub()
                SampleData()
                Dim sheet As S_hyou = NewSheet("2020", "5")
                ' The new 2020/05 sheet is listed under a table name built from year, month and
                ' the office's registration number, with 明細 0 while it has no detail.
                Assert.Equal({"ts_202005_12-3456-78"}, Column("SELECT テーブル名 FROM t_総括表一覧 WHERE 作成年=2020 AND 作成月=5 AND 明細=0"))
                Assert.Equal("東西石油", sheet.LblJigyousyo.Text)
                EnterRow(sheet, 0, "3", "1", "100")
                ' A negative quantity is accepted and drawn in red; the total is 100 - 20 + 300 =
                ' 380.
                EnterRow(sheet, 1, "10", "2", "-20")
                EnterRow(sheet, 2, "31", "3", "300")
                Assert.Equal(System.Drawing.Color.Red, sheet.gvList.Item(7, 1).Style.ForeColor)
                Assert.Equal("380", sheet.LblKei.Text)
                Assert.Equal("鈴木花子", GetName(sheet.gvList.Item(3, 1).Value))
                ' Yes to saving, OK to the saved notice, then Yes to returning, which disposes the
                ' sheet.
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Yes)
                    sheet.CmdSave.PerformClick()
                    Assert.Equal("データを保存しました。", answers.Texts(1))
                    sheet.CmdReturn.PerformClick()
                End Using
                Assert.True(sheet.IsDisposed)

                Dim list As S_List = S_List.DefInstance
                ' The list shows the saved sheet; editing it opens a fresh DefInstance because the
                ' old one is disposed.
                Assert.Equal({"ts_202005_12-3456-78"}, list.gvList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)))
                list.CmdEdit.PerformClick()
                sheet = S_hyou.DefInstance
                Assert.Equal({"3|1|山田太郎|100", "10|2|鈴木花子|-20", "31|3|佐藤次郎|300"}, SheetRows(sheet.gvList))
                Assert.Equal("380", sheet.LblKei.Text)
                ' The registered count 3 matches the rows read back.
                Assert.Equal("3", sheet.lblTourokuKensuu.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ADayOutsideTheMonthAndAFractionalQuantityAreRefused()
        Ui.Run(
            Sub()
                SampleData()
                Dim sheet As S_hyou = NewSheet("2020", "4")
                Using answers As New MsgBoxAnswers()
                    ' April has 30 days, so day 31 is refused while 30 passes; moving on to
                    ' another column is what runs the validation.
                    TypeCell(sheet.gvList, 1, 0, "31", 2)
                    Assert.Equal({"日付が間違っています。ご確認ください。"}, answers.Texts)
                    TypeCell(sheet.gvList, 1, 0, "30", 2)
                    ' A quantity must be whole, so 12.5 brings the integer message.
                    TypeCell(sheet.gvList, 7, 0, "12.5", 1)
                    Assert.Equal("購入数量（㍑）は整数で入力してください", answers.Texts.Last())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub FebruaryAllowsThe29thOnlyInALeapYear()
        Ui.Run(
            Sub()
                SampleData()
                ' 2023 is not a leap year, so February 29 is refused; 2024 is, so the same day
                ' raises no message.
                Dim sheet As S_hyou = NewSheet("2023", "2")
                Using answers As New MsgBoxAnswers()
                    TypeCell(sheet.gvList, 1, 0, "29", 2)
                    Assert.Equal({"日付が間違っています。ご確認ください。"}, answers.Texts)
                End Using
                ' The first sheet is closed so NewSheet reaches a new DefInstance.
                sheet.Close()
                sheet = NewSheet("2024", "2")
                Using answers As New MsgBoxAnswers()
                    TypeCell(sheet.gvList, 1, 0, "29", 2)
                    Assert.Empty(answers.Texts)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePrintPreviewPadsTheRowsToElevenAndNamesTheEraYear()
        Ui.Run(
            Sub()
                SampleData()
                Dim sheet As S_hyou = NewSheet("2020", "5")
                EnterRow(sheet, 0, "3", "1", "100")
                ' The preview must still come up with the current directory moved off the startup
                ' folder that Ui.Run set.
                Environment.CurrentDirectory = IO.Path.GetTempPath()
                ClickToDialog(sheet.CmdPrint, GetType(S_view1),
                    Sub(view)
                        Dim rows As List(Of String) = ReportRows(view, "DataSet1")
                        Assert.Equal(11, rows.Count)
                        ' The first of eleven rows: index, day, name, address, phone, the
                        ' purchaser's last column, and the quantity.
                        Assert.Equal("0|3|山田太郎|焼津市1|054-1|焼津漁協|100", rows(0))
                        ' The header splits the registration number in three, gives the date as
                        ' Reiwa 2 May in full-width digits and the era, then the office's
                        ' remaining fields from t_登録番号一覧.
                        Assert.Equal("12|3456|78|令和２年５月|令和|東西系列|北港|東京都千代田区1|東西石油", ReportRows(view, "DataSet2").Single())
                        ' 帳票は版数のラベルより手前にある
                        Assert.Equal(0, view.Controls.GetChildIndex(CType(view, S_view1).ReportViewer1))
                    End Sub)
                sheet.Close()
                ' 2019/05 falls in Reiwa's first year, so the year reads 元年 instead of a digit.
                sheet = NewSheet("2019", "5")
                EnterRow(sheet, 0, "3", "1", "100")
                ClickToDialog(sheet.CmdPrint, GetType(S_view1), Sub(view) Assert.Contains("|令和元年５月|", ReportRows(view, "DataSet2").Single()))
            End Sub)
    End Sub

    <Fact>
    Public Sub BulkEntryAddsTheRowsOfAGroup()
        Ui.Run(
            Sub()
                SampleData()
                ' Group 1 holds purchasers 2 and 3.
                Ui.Sql("INSERT INTO t_グループ一覧 VALUES (1, '焼津')")
                Ui.Sql("INSERT INTO t_グループ登録リスト VALUES (1, 2), (1, 3)")
                Dim sheet As S_hyou = NewSheet("2020", "5")
                ' Yes answers the question the bulk button raises before S_hyou2 is shown.
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    sheet.CmdAll.PerformClick()
                End Using
                Dim bulk As S_hyou2 = S_hyou2.DefInstance
                bulk.CmbGroup.SelectedItem = "焼津"
                ' Choosing the group lists only its purchasers, one per row, in number order.
                Assert.Equal({"2", "3"}, bulk.gvList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                ' Row 1 is purchaser 3; day 7 and quantity 50 make it the one row registered.
                bulk.gvList.Item(5, 1).Value = "7"
                bulk.gvList.Item(6, 1).Value = "50"
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    bulk.CmdTouroku.PerformClick()
                    Assert.Equal("1 件のデータを登録しました。", answers.Texts.Last())
                End Using
                bulk.CmdReturn.PerformClick()
                ' After returning, the sheet holds just the registered row.
                Assert.Equal({"7|3|佐藤次郎|50"}, SheetRows(S_hyou.DefInstance.gvList))
            End Sub)
    End Sub

    <Fact>
    Public Sub ANewGroupRegisteredFromTheSheetAppearsInTheGroupCombo()
        Ui.Run(
            Sub()
                SampleData()
                Dim sheet As S_hyou = NewSheet("2020", "5")
                EnterRow(sheet, 0, "3", "1", "100")
                EnterRow(sheet, 1, "4", "3", "100")
                ' Outside a Using block so it keeps answering while the modal S_Group dialog runs,
                ' and disposed only after that dialog has closed.
                Dim answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Ok)
                ClickToDialog(sheet.btnGroup, GetType(S_Group),
                    Sub(dialog)
                        Dim group As S_Group = CType(dialog, S_Group)
                        group.CmdTouroku.PerformClick()
                        Assert.Equal("グループ名を入力してください。", answers.Texts.Last())
                        group.txtGroup.Text = "港"
                        group.CmdTouroku.PerformClick()
                    End Sub)
                answers.Dispose()
                Assert.Contains("港", sheet.CmbGroup.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                ' The new group is number 1 and its members are the sheet's purchasers, 1 and 3.
                Assert.Equal({"1", "3"}, Column("SELECT SEQ_購入者 FROM t_グループ登録リスト WHERE グループ番号=1"))
                EnterRow(sheet, 2, "5", "2", "30")
                sheet.CmbGroup.SelectedItem = "港"
                ' With 港 chosen, only the new last row is narrowed, to 1 and 3.
                Assert.Equal({"1", "3"}, CType(sheet.gvList.Item(2, sheet.gvList.RowCount - 1), DataGridViewComboBoxCell).DataSource)
                ' 入力済みの行はセルも値もそのまま、グループ外の購入者は自分の選択肢に残る
                Assert.Equal({"3|1|山田太郎|100", "4|3|佐藤次郎|100", "5|2|鈴木花子|30"}, SheetRows(sheet.gvList))
                ' Row 2 holds purchaser 2, outside the group, so its own list keeps 2 after the
                ' group's numbers.
                Assert.Equal({"1", "3", "2"}, CType(sheet.gvList.Item(2, 2), DataGridViewComboBoxCell).DataSource)
                Using saved As New MsgBoxAnswers(MsgBoxResult.Yes)
                    sheet.CmdSave.PerformClick()
                    Assert.Equal("データを保存しました。", saved.Texts.Last())
                End Using
                ' All three rows are saved to the sheet's table, with names and addresses from the
                ' purchaser table.
                Assert.Equal({"3|1|山田太郎|焼津市1|100", "4|3|佐藤次郎|焼津市3|100", "5|2|鈴木花子|焼津市2|30"},
                             Column("SELECT 日付 || '|' || SEQ_購入者 || '|' || 氏名 || '|' || 所在地 || '|' || 購入数量 FROM [" & myTable & "]"))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletingTheSheetDropsItsTablesAndItsRow()
        Ui.Run(
            Sub()
                SampleData()
                Dim sheet As S_hyou = NewSheet("2020", "5")
                ' Returning from the empty new sheet with Yes leaves it listed, so the list's
                ' delete finds it.
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    sheet.CmdReturn.PerformClick()
                End Using
                ' A detail table and a sheet row pointing at it are made by hand, so the delete
                ' must drop both the sheet's table and its detail's.
                Ui.Sql("CREATE TABLE [ts_202005_12-3456-78_001] (日付 VARCHAR(255))")
                Ui.Sql("INSERT INTO [ts_202005_12-3456-78] (日付, 明細の有無, 明細テーブル名) VALUES (1, 'あり', 'ts_202005_12-3456-78_001')")
                Dim list As S_List = S_List.DefInstance
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    list.CmdDelete.PerformClick()
                End Using
                ' No ts_ table is left, the list table has no row and the list grid is empty.
                Assert.Empty(Column("SELECT name FROM sqlite_master WHERE name LIKE 'ts_%'"))
                Assert.Empty(Column("SELECT テーブル名 FROM t_総括表一覧"))
                Assert.Equal(0, list.gvList.RowCount)
            End Sub)
    End Sub
    <Fact>
    Public Sub DeletingARowDropsItsDetailAndReturnWaitsForTheSave()
        Ui.Run(
            Sub()
                SampleData()
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    NewSheet("2020", "5").CmdReturn.PerformClick()
                End Using
                Ui.Sql("CREATE TABLE [ts_202005_12-3456-78_001] (日付 VARCHAR(255))")
                ' Day 3 has a detail table and day 4 has none; 明細 1 marks the sheet as having
                ' details.
                Ui.Sql("INSERT INTO [ts_202005_12-3456-78] VALUES (3, 1, '', '', '', '', 100, 'あり', 'ts_202005_12-3456-78_001', '', ''), (4, 2, '', '', '', '', 200, NULL, NULL, NULL, NULL)")
                Ui.Sql("UPDATE t_総括表一覧 SET 明細=1")
                S_List.DefInstance.CmdEdit.PerformClick()
                Dim sheet As S_hyou = S_hyou.DefInstance
                ' A selected cell in each row makes the delete take both rows.
                sheet.gvList.ClearSelection()
                sheet.gvList.Item(1, 0).Selected = True
                sheet.gvList.Item(1, 1).Selected = True
                ' Two Yes answers let the delete go through; the grid empties, the total drops to
                ' 0 and the _001 table is dropped.
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Yes)
                    sheet.CmdDelete.PerformClick()
                End Using
                Assert.Empty(SheetRows(sheet.gvList))
                Assert.Equal("0", sheet.LblKei.Text)
                Assert.Empty(Column("SELECT name FROM sqlite_master WHERE name LIKE 'ts_%_001'"))
                ' The row entered after the delete is unsaved, so returning only asks for a save
                ' and leaves the sheet open.
                EnterRow(sheet, 0, "5", "3", "300")
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    sheet.CmdReturn.PerformClick()
                    Assert.Equal("明細が追加されているようですので、保存ボタンをクリックしてください。", answers.Texts.Last())
                End Using
                Assert.False(sheet.IsDisposed)
                ' Each close route asks once, two texts in all, and each No keeps the sheet open.
                Using answers As New MsgBoxAnswers(MsgBoxResult.No, MsgBoxResult.No)
                    Dim wndProc As Reflection.MethodInfo = GetType(S_hyou).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Dim closeBox As Message = Message.Create(sheet.Handle, 274, New IntPtr(61536), IntPtr.Zero)
                    ' The close box as Mono's window manager sends it: SC_CLOSE, then WM_CLOSE;
                    ' then as on Windows: the SC_CLOSE alone, and the queue moves on.
                    wndProc.Invoke(sheet, {closeBox})
                    sheet.Close()
                    wndProc.Invoke(sheet, {closeBox})
                    ' DoEvents runs the queued messages so the second question has been raised
                    ' before the count is checked.
                    Application.DoEvents()
                    Assert.Equal(2, answers.Texts.Count)
                End Using
                Assert.False(sheet.IsDisposed)
                ' Saving, then returning, finally disposes the sheet, and the list's 明細 value then
                ' reads 1.
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Ok, MsgBoxResult.Yes)
                    sheet.CmdSave.PerformClick()
                    sheet.CmdReturn.PerformClick()
                End Using
                Assert.True(sheet.IsDisposed)
                Assert.Equal({"1"}, Column("SELECT 明細 FROM t_総括表一覧"))
            End Sub)
    End Sub

    <Fact>
    Public Sub InsertedRowsAndSortedColumnsAreRenumbered()
        Ui.Run(
            Sub()
                SampleData()
                Dim sheet As S_hyou = NewSheet("2020", "5")
                EnterRow(sheet, 0, "3", "1", "300")
                EnterRow(sheet, 1, "9", "2", "20")
                ' Inserting adds a blank row, and the number column is renumbered 1 to 3.
                sheet.CmdInsert.PerformClick()
                Assert.Equal({"1", "2", "3"}, sheet.gvList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                ' Sorting by quantity puts 20 before 300 with the blank row last, and the numbers
                ' follow the new order.
                sheet.gvList.Sort(sheet.gvList.Columns(7), System.ComponentModel.ListSortDirection.Ascending)
                Assert.Equal({"9|2|鈴木花子|20", "3|1|山田太郎|300", ""}, SheetRows(sheet.gvList).Select(Function(r) r.TrimEnd("|"c)))
                Assert.Equal({"1", "2", "3"}, sheet.gvList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ANewPurchaserIsEnteredFromTheSheetWhichStaysOpen()
        Ui.Run(
            Sub()
                SampleData()
                Dim sheet As S_hyou = NewSheet("2020", "5")
                ' The question raised by the purchaser button is answered No, and the entry form
                ' still opens.
                Using answers As New MsgBoxAnswers(MsgBoxResult.No)
                    sheet.CmdKounyu.PerformClick()
                End Using
                Dim entry As K_shinki = K_shinki.DefInstance
                entry.txtName.Text = "高橋三郎"
                entry.txtAdr.Text = "焼津市4"
                entry.txtTel.Text = "054-4"
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    entry.CmdTouroku.PerformClick()
                    ' The new purchaser gets number 4, the next after the three sample ones.
                    Assert.Equal("購入者Ｎｏ．4 で登録しました。", answers.Texts.Last())
                End Using
                ' Returning disposes the entry form and shows the sheet again, not the purchaser
                ' list.
                entry.CmdReturn.PerformClick()
                Assert.True(entry.IsDisposed)
                Assert.True(sheet.Visible)
                Assert.False(K_List.DefInstance.Visible)
            End Sub)
    End Sub
End Class
