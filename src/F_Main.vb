Option Strict Off
Option Explicit On

''' <summary>
''' データのダウンロード・アップロード：このシステムのデータベースの写しを保存し、
''' 前バージョンのデータベースの表をこのシステムに取り込む
''' </summary>
Friend Class F_Main

    ' このシステムのデータベース
    Private ReadOnly dbPath As String = IO.Path.Combine(Application.StartupPath, "KOKU-A-DB4.mdb")

    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownload.Click
        If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' The database is closed before the copy so that DAO does not hold the file open while it
        ' is read.
        DB.Close()
        ' True replaces a file that already exists at the chosen path.
        IO.File.Copy(dbPath, SaveFileDialog1.FileName, True)
        ' A new Database object is opened on the same file and put back into the shared DB,
        ' because every other screen reads from that variable.
        DB = DAODBEngine_definst.OpenDatabase(dbPath)
        MsgBox("データのダウンロードが完了しました。" & vbLf & SaveFileDialog1.FileName, , "データのダウンロード")
    End Sub

    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpload.Click
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If MsgBox("選択したデータベースのデータを取り込みます。" & vbLf _
                  & "同じ表のデータは置き換えられ、元に戻すことはできません。" & vbLf _
                  & "よろしいですか？", vbYesNo, "データのアップロード") = vbNo Then Exit Sub

        Dim src As DAO.Database = DAODBEngine_definst.OpenDatabase(OpenFileDialog1.FileName)
        ' Collects the current table names so that each source table can be sorted into replace or
        ' create.
        Dim tables As New List(Of String)
        For i As Integer = 0 To DB.TableDefs.Count - 1
            tables.Add(DB.TableDefs(i).Name)
        Next
        Dim count As Integer = 0
        For i As Integer = 0 To src.TableDefs.Count - 1
            Dim tdf As DAO.TableDef = src.TableDefs(i)
            If tables.Contains(tdf.Name) Then
                ' An existing table is emptied first, so the rows copied below replace its
                ' contents instead of adding to them.
                DB.Execute("DELETE * FROM [" & tdf.Name & "];")
            Else
                '総括表・明細の表など、このシステムにない表は同じ項目で作る
                Dim made As DAO.TableDef = DB.CreateTableDef(tdf.Name)
                For j As Integer = 0 To tdf.Fields.Count - 1
                    ' Only each field's name, type and size are copied; the table is created with
                    ' no other field settings.
                    made.Fields.Append(made.CreateField(tdf.Fields(j).Name, tdf.Fields(j).Type, tdf.Fields(j).Size))
                Next
                DB.TableDefs.Append(made)
            End If

            '両方にある項目を行ごとに写す
            Dim r As DAO.Recordset = src.OpenRecordset(tdf.Name)
            Dim w As DAO.Recordset = DB.OpenRecordset(tdf.Name)
            ' Only fields present in both tables are copied. Fields only in the source are
            ' dropped, and fields only in the target keep their defaults.
            Dim names As New List(Of String)
            For j As Integer = 0 To w.Fields.Count - 1
                For k As Integer = 0 To r.Fields.Count - 1
                    If r.Fields(k).Name = w.Fields(j).Name Then names.Add(w.Fields(j).Name)
                Next
            Next
            Do Until r.EOF
                w.AddNew()
                For Each n As String In names
                    w.Fields(n).Value = r.Fields(n).Value
                Next
                ' 1 is a regular update, which commits the new row before the source moves on.
                w.Update(1)
                r.MoveNext()
            Loop
            r.Close()
            w.Close()
            ' Counts every source table, whether it was replaced or newly created.
            count += 1
        Next
        src.Close()
        MsgBox(count & " 個の表のデータを取り込みました。", , "データのアップロード")
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        MainMenu.DefInstance.Show()
        Me.Close()
    End Sub
End Class
