Imports System.Reflection

Public Class DataTransferTests

    ''' <summary>
    ''' CommonDialog nests this form type as non-public, so it is found by reflection; ChooseFile
    ''' passes it to ToDialog together with the click that opens the dialog.
    ''' </summary>
    Private Shared ReadOnly FileDialogForm As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)

    ' Opens F_Main from the main menu.
    Private Shared Function OpenTransfer() As F_Main
        MainMenu.DefInstance.Show()
        MainMenu.DefInstance.btnDataImpExp.PerformClick()
        ' Single fails the test unless the click left exactly one F_Main open.
        Return Application.OpenForms.OfType(Of F_Main).Single()
    End Function

    ' Clicks the button and answers its file dialog with the file (OK), or cancels it (Nothing).
    Private Shared Sub ChooseFile(ByVal button As Button, ByVal dialog As FileDialog, ByVal file As String)
        ToDialog(AddressOf button.PerformClick, FileDialogForm,
            Sub(f)
                If file IsNot Nothing Then
                    ' FileDialog exposes neither its name box nor its open or save button, so both
                    ' are reached through their private fields: the path is typed and the button
                    ' pressed as a user would.
                    CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox).Text = file
                    CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button).PerformClick()
                End If
            End Sub)
    End Sub

    <Fact>
    Public Sub ADownloadWritesACopyThatHoldsTheOffices()
        Ui.Run(
            Sub()
                Ui.Sql("INSERT INTO t_登録番号一覧 (登録番号, 名称) VALUES ('12-3456-78', '東西石油'), ('12-3456-79', '南北燃料')")
                Dim target As String = IO.Path.Combine(IO.Path.GetTempPath(), "download-test.mdb")
                ' A copy left by an earlier run is removed so the checks below can only pass on
                ' what this download writes; File.Delete does nothing when the file is absent.
                IO.File.Delete(target)
                Dim transfer As F_Main = OpenTransfer()
                Using answers As New MsgBoxAnswers()
                    ChooseFile(transfer.btnDownload, transfer.SaveFileDialog1, target)
                    ' Single also asserts that the download shows exactly one message box.
                    Assert.StartsWith("データのダウンロードが完了しました。", answers.Texts.Single())
                End Using
                Dim copy As DAO.Database = DAODBEngine_definst.OpenDatabase(target)
                Dim r As DAO.Recordset = copy.OpenRecordset("t_登録番号一覧")
                Dim names As New List(Of String)
                Do Until r.EOF
                    names.Add(r.Fields("名称").Value)
                    r.MoveNext()
                Loop
                copy.Close()
                Assert.Equal({"東西石油", "南北燃料"}, names)
                ' The offices stay in the working database, so the download copies them rather
                ' than moving them.
                Assert.NotEmpty(Column("SELECT 名称 FROM t_登録番号一覧"))
                transfer.CmdReturn.PerformClick()
                Assert.True(MainMenu.DefInstance.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnUploadReplacesTheOfficesAndAddsTheSheetTables()
        Ui.Run(
            Sub()
                Ui.Sql("INSERT INTO t_登録番号一覧 (登録番号, 名称) VALUES ('99-9999-99', '旧事業所')")
                Dim source As String = IO.Path.Combine(IO.Path.GetTempPath(), "upload-test.mdb")
                MakeDatabase(source)
                ' The source file gets one office, one 総括表一覧 row naming the sheet table
                ' ts_201904_12-3456-78, and that table with a single row of 500.
                Ui.Sql("INSERT INTO t_登録番号一覧 VALUES ('12-3456-78', 1, '東西石油', '東西系列', '', '東京都')", source)
                Ui.Sql("INSERT INTO t_総括表一覧 VALUES (2019, 4, '12-3456-78', '田中', 'ts_201904_12-3456-78', 0)", source)
                Ui.Sql("CREATE TABLE [ts_201904_12-3456-78] (日付 SMALLINT, SEQ_購入者 SMALLINT, 購入数量 INT)", source)
                Ui.Sql("INSERT INTO [ts_201904_12-3456-78] VALUES (9, 1, 500)", source)
                Dim transfer As F_Main = OpenTransfer()
                Using answers As New MsgBoxAnswers(MsgBoxResult.Yes)
                    ChooseFile(transfer.btnUpload, transfer.OpenFileDialog1, source)
                    Assert.Equal("11 個の表のデータを取り込みました。", answers.Texts.Last())
                End Using
                ' The old office 旧事業所 is gone, so the upload replaces t_登録番号一覧 instead of adding
                ' to it.
                Assert.Equal({"東西石油"}, Column("SELECT 名称 FROM t_登録番号一覧"))
                Assert.Equal({"500"}, Column("SELECT 購入数量 FROM [ts_201904_12-3456-78]"))
                ' TableDefs lists tables in creation order, so this checks that the table made
                ' last has three fields, as the sheet table does.
                Assert.Equal(3, DB.TableDefs(DB.TableDefs.Count - 1).Fields.Count)

                transfer.CmdReturn.PerformClick()
                MainMenu.DefInstance._Cmd_2.PerformClick()
                S_Menu.DefInstance.CmbTouroku.SelectedIndex = 0
                S_Menu.DefInstance.txtInputer.Text = "田中"
                S_Menu.DefInstance.CmdNext.PerformClick()
                ' Column 3 of S_List holds the sheet table's name, so the imported 総括表一覧 row for
                ' 田中 shows up under the first office.
                Assert.Equal({"ts_201904_12-3456-78"}, S_List.DefInstance.gvList.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(3).Value)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ACancelledDialogChangesNothing()
        Ui.Run(
            Sub()
                Ui.Sql("INSERT INTO t_登録番号一覧 (登録番号, 名称) VALUES ('99-9999-99', '旧事業所')")
                Dim transfer As F_Main = OpenTransfer()
                Using answers As New MsgBoxAnswers()
                    ChooseFile(transfer.btnUpload, transfer.OpenFileDialog1, Nothing)
                    ChooseFile(transfer.btnDownload, transfer.SaveFileDialog1, Nothing)
                    ' Cancelling either dialog shows no message box, and the offices below stay as
                    ' they were.
                    Assert.Empty(answers.Texts)
                End Using
                Assert.Equal({"旧事業所"}, Column("SELECT 名称 FROM t_登録番号一覧"))
            End Sub)
    End Sub
End Class
