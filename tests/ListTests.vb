Public Class ListTests

    <Fact>
    Public Sub OfficesAreEnteredEditedDeletedSavedAndPreviewed()
        Ui.Run(
            Sub()
                Dim menu As MainMenu = MainMenu.DefInstance
                menu.Show()
                menu._Cmd_0.PerformClick()
                Dim list As J_List = J_List.DefInstance
                list.gvList.Rows.Add("12-3456-78", True, "東西石油", "東西系列", "", "東京都千代田区1")
                list.gvList.Rows.Add("12-3456-79", False, "南北燃料", "南北系列", "北港", "大阪府北区2")
                list.gvList.Item(2, 0).Value = "東西石油販売"
                list.gvList.ClearSelection()
                list.gvList.Item(0, 1).Selected = True
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Yes, MsgBoxResult.Ok)
                    list.CmdDelete.PerformClick()
                    list.CmdSave.PerformClick()
                    Assert.Equal("データを保存しました。", answers.Texts.Last())
                End Using
                Assert.Equal({"12-3456-78"}, Column("SELECT 登録番号 FROM t_登録番号一覧 WHERE 新旧フラグ=True AND 名称='東西石油販売'"))

                ClickToDialog(list.CmdPrint, GetType(J_view),
                    Sub(view) Assert.Equal({"12-3456-78|東西石油販売|東西系列||東京都千代田区1"}, ReportRows(view, "DataSet1")))
                Assert.NotNull(DB)
                list.CmdReturn.PerformClick()
                Assert.True(menu.Visible)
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
                list.gvList.Rows.Add("12-3456-79", False, "南北燃料", "", "", "大阪府")
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    list.CmdSave.PerformClick()
                    Assert.Equal("未入力の個所があります。" & vbLf & "入力をしてください。", answers.Texts.Last())
                End Using
                Assert.True(list.gvList.Item(3, 1).Selected)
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
                Assert.Equal({"1", "2"}, list.gvList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                Assert.True(list.gvList.Columns(0).ReadOnly)

                list.gvList.Item(3, 0).Value = "新しい住所"
                list.gvList.ClearSelection()
                list.gvList.Item(1, 1).Selected = True
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes, MsgBoxResult.Yes)
                    list.CmdDelete.PerformClick()
                    list.CmdSave.PerformClick()
                End Using
                ClickToDialog(list.CmdPrint, GetType(K_view),
                    Sub(view) Assert.Equal({"1|山田太郎||新しい住所|000-0000|"}, ReportRows(view, "DataSet1")))
                list.CmdReturn.PerformClick()
                Assert.True(menu.Visible)
            End Sub)
    End Sub
End Class
