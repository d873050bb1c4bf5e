''' <summary>
''' Drives the office and purchaser list screens from the main menu inside Ui.Run, answering each
''' message box in order through MsgBoxAnswers and checking what was saved with SQL through Column.
''' The office test enters, edits, deletes and saves rows, then opens the J_view preview with the
''' working folder moved away from the start folder and reads its DataSet1 rows. Another test checks
''' that a blank required cell blocks saving and leaves the table as it was. The purchaser test adds
''' two entries through K_shinki, checks their sequence numbers, then edits one, deletes the other
''' and previews the result.
''' </summary>
Public Class ListTests

    <Fact>
    Public Sub OfficesAreEnteredEditedDeletedSavedAndPreviewed()
        Ui.Run(
            Sub()
                Dim menu As MainMenu = MainMenu.DefInstance
                menu.Show()
                menu._Cmd_0.PerformClick()
                Dim list As J_List = J_List.DefInstance
                ' 新しい行に入力し、新旧フラグには触れない
                Dim office() As String = {"12-3456-78", "", "東西石油", "東西系列", "", "東京都千代田区1"}
                ' Row 0 is the new-row line; columns 1 (新旧フラグ) and 4 stay untouched, and the save
                ' below must store that flag as False.
                For Each k As Integer In {0, 2, 3, 5}
                    TypeCell(list.gvList, k, 0, office(k))
                Next
                list.gvList.Rows.Add("12-3456-79", True, "南北燃料", "南北系列", "北港", "大阪府北区2")
                list.gvList.Rows.Add("12-3456-80", False, "西東燃料", "西東系列", "", "京都府3")
                list.gvList.Item(2, 0).Value = "東西石油販売"
                list.gvList.ClearSelection()
                ' Only row 2, 12-3456-80, is selected, so the delete removes it; the three answers
                ' go in order to the delete prompt and to the two message boxes of saving, the
                ' last being the notice checked below.
                list.gvList.Item(0, 2).Selected = True
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Yes, MsgBoxResult.Ok)
                    list.CmdDelete.PerformClick()
                    list.CmdSave.PerformClick()
                    Assert.Equal("データを保存しました。", answers.Texts.Last())
                End Using
                Assert.Equal({"12-3456-78"}, Column("SELECT 登録番号 FROM t_登録番号一覧 WHERE 新旧フラグ=False AND 名称='東西石油販売'"))
                ' Only 12-3456-79 was entered as True, and 12-3456-80 is no longer in the table.
                Assert.Equal({"12-3456-79"}, Column("SELECT 登録番号 FROM t_登録番号一覧 WHERE 新旧フラグ=True"))

                ' 作業フォルダが起動フォルダと違っても帳票を開ける
                Environment.CurrentDirectory = IO.Path.GetTempPath()
                ' The preview row joins the five shown fields with |; the blank fourth column
                ' gives the empty part between 東西系列 and the address, and the flag is not among
                ' them.
                ClickToDialog(list.CmdPrint, GetType(J_view),
                    Sub(view) Assert.Equal("12-3456-78|東西石油販売|東西系列||東京都千代田区1", ReportRows(view, "DataSet1")(0)))
                Assert.NotNull(DB)
                list.CmdReturn.PerformClick()
                Assert.True(menu.Visible)
                ' 事業所情報も総括表作成も両方の事業所を開ける
                menu._Cmd_0.PerformClick()
                ' Two saved offices plus the grid's new-row line give 3.
                Assert.Equal(3, J_List.DefInstance.gvList.RowCount)
                J_List.DefInstance.CmdReturn.PerformClick()
                menu._Cmd_2.PerformClick()
                ' One entry per saved office.
                Assert.Equal(2, S_Menu.DefInstance.CmbTouroku.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyRequiredCellIsRefusedAndNothingIsWritten()
        Ui.Run(
            Sub()
                Ui.Sql("INSERT INTO t_登録番号一覧 VALUES ('12-3456-78', 0, '東西石油', '東西系列', '', '東京都')")
                DB = DAODBEngine_definst.OpenDatabase(Application.StartupPath & "\KOKU-A-DB4.mdb")
                J_List.DefInstance.Show()
                Dim list As J_List = J_List.DefInstance
                ' Column 3 of this row is blank, while column 4 may stay empty.
                list.gvList.Rows.Add("12-3456-79", False, "南北燃料", "", "", "大阪府")
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    list.CmdSave.PerformClick()
                    Assert.Equal("未入力の個所があります。" & vbLf & "入力をしてください。", answers.Texts.Last())
                End Using
                Assert.True(list.gvList.Item(3, 1).Selected)
                ' Saving stopped before any rows were deleted, so the table holds only the row
                ' inserted at the start.
                Assert.Equal({"12-3456-78"}, Column("SELECT 登録番号 FROM t_登録番号一覧"))
            End Sub)
    End Sub

    <Fact>
    Public Sub PurchasersAddedThroughKShinkiGetTheNextSeqAndArePreviewed()
        Ui.Run(
            Sub()
                Dim menu As MainMenu = MainMenu.DefInstance
                menu.Show()
                menu._Cmd_1.PerformClick()
                K_List.DefInstance.CmdNew.PerformClick()
                Dim entry As K_shinki = K_shinki.DefInstance
                Assert.True(entry.Visible)
                For Each name As String In {"山田太郎", "鈴木花子"}
                    entry.txtName.Text = name
                    entry.txtAdr.Text = name & "の住所"
                    entry.txtTel.Text = "000-0000"
                    Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                        entry.CmdTouroku.PerformClick()
                    End Using
                Next
                entry.CmdReturn.PerformClick()
                Dim list As K_List = K_List.DefInstance
                Assert.True(list.Visible)
                ' Sequence numbers follow entry order: 山田太郎 gets 1 and 鈴木花子 gets 2.
                Assert.Equal({"1", "2"}, list.gvList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                Assert.True(list.gvList.Columns(0).ReadOnly)

                list.gvList.Item(3, 0).Value = "新しい住所"
                list.gvList.ClearSelection()
                ' Row 1, 鈴木花子, is deleted and row 0's address has changed, so the preview below
                ' shows one row with 新しい住所.
                list.gvList.Item(1, 1).Selected = True
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Yes)
                    list.CmdDelete.PerformClick()
                    list.CmdSave.PerformClick()
                End Using
                ' 作業フォルダが起動フォルダと違っても帳票を開ける
                Environment.CurrentDirectory = IO.Path.GetTempPath()
                ClickToDialog(list.CmdPrint, GetType(K_view),
                    Sub(view) Assert.Equal({"1|山田太郎||新しい住所|000-0000|"}, ReportRows(view, "DataSet1")))
                list.CmdReturn.PerformClick()
                Assert.True(menu.Visible)
            End Sub)
    End Sub
End Class
