' Edits the purchase detail list for the row currently selected in the calling S_hyou grid. Load
' reads that row, builds a seven-column grid with a calendar column and two combo columns filled
' from purchaser lists, and loads the rows of the DAO table whose name sits in column 9 of that
' row. CmdSave and CmdAll validate every non-new row, create a "ts_" table when lblTable is empty,
' rewrite all its records from the grid, and write the table name and marker text back into
' columns 8 to 11 of the opener's current row. Cell validation and the delete handler keep the
' running total in LblKei and the count of non-zero rows in lblTourokuKensuu. The group combo
' swaps the combo lists to one group's members, and CmdPrint fills the p_明細 work tables before
' showing a preview; Opener must be an S_hyou and be set before the form loads.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class S_Meisai
    Inherits BaseForm
    ''' <summary>
    ''' Calling form. Load, CmdAll, CmdSave and CmdMeisaiDelete each cast it with CType to S_hyou
    ''' and read or write its gvList, so it must be set to an S_hyou before any of them run.
    ''' </summary>
    Public Opener As Form

#Region "Constructor&DefInstance"
    ''' <summary>
    ''' Shared default instance. The constructor fills it only while DefInstance is building a form
    ''' or when this class is the entry point's declaring type; any other New leaves it unchanged.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As S_Meisai
    ''' <summary>
    ''' True only while the DefInstance getter is calling New, so the constructor knows to register
    ''' itself.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' The registration check runs before InitializeComponent, so the shared field can point at
    ''' this form before its controls exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Any exception from the entry-point lookup is swallowed, and the form is then
                ' simply not registered as the default instance.
                Try
                    'スタートアップ フォームの場合は、既定のインスタンスとして設定する
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch ex As System.Exception
                End Try
            End If
        End If
        'この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Lazy accessor. A missing or disposed instance is replaced by a new one, so a form that was
    ''' closed comes back fresh, with none of its old grid contents.
    ''' </summary>
    Public Shared Property DefInstance() As S_Meisai
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New S_Meisai()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As S_Meisai)
            ' The setter only swaps the reference; the form it held before is neither closed nor
            ' disposed here.
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

#Region "Event&Method&Function"
    ''' <summary>
    ''' Everything here reads the opener's row at its current cell, so the opener's CurrentCell must
    ''' not be Nothing when this form loads. The row index stays in myR for the reads below.
    ''' </summary>
    Private Sub S_Meisai_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '呼び出し元フォーム
        Dim adtHyou As S_hyou = CType(Opener, S_hyou)

        '呼び出し元フォームの明細表一覧のカレントセルの行数を保持
        myR = CShort(adtHyou.gvList.CurrentCell.RowIndex)       '例）1
        ' Column index of the opener's current cell, kept in myC; nothing else in this handler
        ' reads it.
        myC = CShort(adtHyou.gvList.CurrentCell.ColumnIndex)    '例）1

        ' Day of month for the summary, taken from column 1 of the opener's row.
        Dim hyousyo As Short

        '表示データの取得
        hyousyo = CShort(adtHyou.gvList.Item(1, myR).Value)

        ' Registration text shown on the form; CmdPrint later slices it by character position and
        ' both save handlers build the table name from it.
        LblTouroku.Text = myTouroku

        ' Each part is zero-padded to two digits and converted to full width, e.g. month 4 and day
        ' 7 give "０４月０７日". CmdPrint reads this label back by position (year from character 7 for
        ' four characters, month from 12, day from 15), so that parsing only works with a
        ' four-digit year and this exact prefix.
        lblDate.Text = "総括表日付　" & StrConv(Format(myYear, "00"), _
                        VbStrConv.Wide, 0) & "年" & StrConv(Format(myMonth, "00"), VbStrConv.Wide, 0) & "月" & StrConv(Format(hyousyo, "00"), _
                        VbStrConv.Wide, 0) & "日"

        ' Column 7 holds the summary's quantity. A Nothing value shows as 0 so that CmdSave can
        ' still convert the label with CLng.
        If IsNothing(adtHyou.gvList.Item(7, myR).Value) = True Then
            lblSoukatukei.Text = CStr(0)
        Else
            lblSoukatukei.Text = CStr(adtHyou.gvList.Item(7, myR).Value)
        End If

        ' Column 9 holds the name of this detail's table. When it is empty, null or DBNull,
        ' lblTable is left unchanged, and both save handlers treat an empty lblTable as meaning no
        ' table exists yet.
        If IsDBNull(adtHyou.gvList.Item(9, myR).Value) = True OrElse IsNothing(adtHyou.gvList.Item(9, myR).Value) = True OrElse adtHyou.gvList.Item(9, myR).Value = "" Then
            '物件名が未入力の場合
        Else
            lblTable.Text = CStr(adtHyou.gvList.Item(9, myR).Value)

        End If
        ' Dealer name comes from column 3 passed through GetName, and the address comes from
        ' column 4 as stored.
        tboxGyousya.Text = GetName(CStr(adtHyou.gvList.Item(3, myR).Value))
        tboxAddr.Text = CStr(adtHyou.gvList.Item(4, myR).Value)

        ' Columns 0 to 6 are sequence, date, purchaser number, name, address, phone and quantity.
        ' Every other handler reads the grid by these indexes.
        With gvList
            'データグリッドビュー初期設定
            'コントロールの初期設定

            '列数の指定を行う
            .ColumnCount = 7

            'フォントを指定を行う
            .Font = New Font("MS UI Gothic", 9)

            'ヘッダーのフォントを中央揃えに設定する
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            '日付とナンバーの列を型変換する
            .Columns(1).ValueType = GetType(System.DateTime) '日付
            ' Number and quantity start as Int32 columns. The number column is replaced below by a
            ' string combo column, so only the quantity column keeps this type.
            .Columns(2).ValueType = GetType(System.Int32)
            .Columns(6).ValueType = GetType(System.Int32)


            ' Names are given to columns 1 to 3 so that each original text column can be removed
            ' by name after its replacement has been inserted at the same index.
            With .Columns
                '各列のヘッダーを設定する
                .Item(0).HeaderText = "SEQ"              'SEQ_明細
                .Item(1).HeaderText = "日付"   'Calender用の日付
                .Item(1).Name = "日付"
                .Item(2).HeaderText = "Ｎｏ"             '購入者番号
                .Item(2).Name = "Ｎｏ"
                .Item(3).HeaderText = "氏名"             '氏名
                .Item(3).Name = "氏名"
                .Item(4).HeaderText = "所在地"           '所在地
                .Item(5).HeaderText = "電話番号"         '電話番号
                .Item(6).HeaderText = "購入数量（㍑）"  '購入数量

                '列を固定する
                .Item(0).Frozen = True
                .Item(0).DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control

                ' 列を読み取り専用にする
                .Item(0).ReadOnly = True
                .Item(4).ReadOnly = True
                .Item(5).ReadOnly = True

                '列を入れ替え
                Dim cal_kind As New CalendarColumn
                cal_kind.HeaderText = .Item(1).HeaderText
                ' The new column goes in at index 1 and pushes the old text column to index 2.
                ' Remove("日付") then drops the old one. The name is assigned only after that
                ' removal, so the lookup by name cannot hit the new column. The same three steps
                ' repeat for the two combo columns.
                .Insert(1, cal_kind)
                .Remove("日付")
                cal_kind.Name = "日付"

                Dim combo_kind As New DataGridViewComboBoxColumn
                combo_kind.HeaderText = .Item(2).HeaderText
                ' Combo values are strings, so the number lists below hold SEQ values as text and
                ' lookups compare text, e.g. "12" rather than 12.
                combo_kind.ValueType = GetType(System.String)
                .Insert(2, combo_kind)
                .Remove("Ｎｏ")
                combo_kind.Name = "Ｎｏ"

                Dim combo_kind2 As New DataGridViewComboBoxColumn
                combo_kind2.HeaderText = .Item(3).HeaderText
                combo_kind2.ValueType = GetType(System.String)
                .Insert(3, combo_kind2)
                .Remove("氏名")
                combo_kind2.Name = "氏名"

            End With

            '日付と数値の列の文字の位置を右寄せにする
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Column 1 keeps the right alignment on the calendar column, because the style is set
            ' after the swap.
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            'コンボボックス列のデータを文字（カナ）ソートする
            .Columns(2).SortMode = DataGridViewColumnSortMode.Automatic
            ' Automatic sort mode makes a header click raise gvList_SortCompare, which orders
            ' these columns numerically.
            .Columns(3).SortMode = DataGridViewColumnSortMode.Automatic

            'ヘッダー行の高さを手動で変更できなくする
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

            '-- データグリッドビューにデータセット
            'グループのSEQのみリスト取得
            Dim kounyu_rs As DAO.Recordset = DB.OpenRecordset(GetKounyuSQL("0"))
            ' GetKounyuSQL("0") yields purchasers with SEQ in field 0, and those SEQs become the
            ' items of the number combo.
            Dim SEQ_list As New List(Of String)
            While Not kounyu_rs.EOF
                'リストにSEQをまとめる
                SEQ_list.Add(CStr(kounyu_rs.Fields(0).Value))
                kounyu_rs.MoveNext()
            End While
            kounyu_rs.Close()
            kounyu_rs = Nothing

            'グループの名前のリスト取得
            kounyu_rs = DB.OpenRecordset(GetKounyuSQL("1"))
            Dim name_list As New List(Of String)
            While Not kounyu_rs.EOF
                'リストに名前をまとめる
                name_list.Add(CStr(kounyu_rs.Fields(1).Value & "   " & kounyu_rs.Fields(0).Value))
                kounyu_rs.MoveNext()
            End While
            kounyu_rs.Close()
            kounyu_rs = Nothing

            'コンボボックスのデータ設定
            DirectCast(.Columns.Item(2), DataGridViewComboBoxColumn).DataSource = SEQ_list
            DirectCast(.Columns.Item(3), DataGridViewComboBoxColumn).DataSource = name_list
            ' Mono's column DataSource reaches only the cells made after it: the new row's cells get the lists too.
            DirectCast(.Item(2, 0), DataGridViewComboBoxCell).DataSource = SEQ_list
            DirectCast(.Item(3, 0), DataGridViewComboBoxCell).DataSource = name_list

            ' Only a stored table name loads data. In VB a Nothing value compares equal to "", so
            ' a Nothing name is skipped as well.
            If Not IsDBNull(adtHyou.gvList.Item(9, myR).Value) AndAlso adtHyou.gvList.Item(9, myR).Value <> "" Then

                Dim Tablename As String = CStr(adtHyou.gvList.Item(9, myR).Value)
                ' The table is opened directly by the name held in the opener's column 9.
                Dim konyu_rs As DAO.Recordset = DB.OpenRecordset(Tablename)
                Dim konyu_rs2 As DAO.Recordset
                Dim I1 As Short
                Dim I2 As Short
                I1 = 0
                ' One grid row per record. Column 0 gets a 1-based sequence number, so the first
                ' record is numbered 1.
                Do Until konyu_rs.EOF
                    .Rows.Add()
                    .Item(0, I1).Value = I1 + 1
                    ' Field mapping: field 0 (date text) goes to column 1 only if it parses as a
                    ' date. Field 1 (SEQ) goes to column 2, and a purchaser lookup fills columns 3
                    ' to 5. Stored fields 2 to 4 are skipped because the lookup has already filled
                    ' name, address and phone. Field 5 (quantity) lands in column 6 through I2 +
                    ' 1.
                    For I2 = 0 To (konyu_rs.Fields.Count - 1)
                        Select Case I2
                            Case 0
                                If IsDate(konyu_rs.Fields(I2).Value) = True Then
                                    .Item(I2 + 1, I1).Value = CDate(konyu_rs.Fields(I2).Value)
                                End If
                            Case 1
                                ' Name, address and phone come from the purchaser table at load
                                ' time, not from the copies stored in this detail table.
                                konyu_rs2 = DB.OpenRecordset(GetSEQKounyuSQL(CStr(konyu_rs.Fields(I2).Value)))
                                .Item(I2 + 1, I1).Value = konyu_rs.Fields(I2).Value
                                ' Column 3 is built in the "name   SEQ" form so that it matches an
                                ' entry of the name combo list.
                                .Item(I2 + 2, I1).Value = konyu_rs2.Fields("氏名").Value & "   " & konyu_rs2.Fields("SEQ_購入者").Value
                                .Item(I2 + 3, I1).Value = konyu_rs2.Fields("所在地").Value
                                .Item(I2 + 4, I1).Value = konyu_rs2.Fields("電話番号").Value
                                konyu_rs2.Close()
                                konyu_rs2 = Nothing
                            Case 2, 3, 4
                                Continue For
                            Case Else
                                .Item(I2 + 1, I1).Value = konyu_rs.Fields(I2).Value
                        End Select
                    Next
                    konyu_rs.MoveNext()
                    ' I1 is a Short, so CShort raises an overflow once the row index passes 32767.
                    I1 = CShort(I1 + 1)
                Loop
                konyu_rs.Close()
                konyu_rs = Nothing
            End If

            '列の幅を内容に合わせて自動調整する。
            For I1 = 0 To 6
                'ItemsにColumnのインデックス番号を指定する
                .AutoResizeColumn(I1)
                ' Date and the two combo columns get 30 pixels beyond their auto-fit width; the
                ' other handlers add 20 instead.
                If I1 = 1 Or I1 = 2 Or I1 = 3 Then
                    .Columns(I1).Width = .Columns(I1).Width + 30
                End If

            Next
        End With

        '---------------グループのコンボボックス設定(使用は"S_Meisai2_Load"まで！！)----------------

        Dim group_RS As DAO.Recordset = DB.OpenRecordset("t_グループ一覧")
        'グループ名の表示
        '先に空文字を追加(全員登録時用)
        Me.CmbGroup.Items.Add("")
        ' The list starts with an empty entry, and choosing it makes CmbGroup_SelectedIndexChanged
        ' restore the full purchaser lists. Group names come from field 1 of t_グループ一覧.
        While Not group_RS.EOF
            Me.CmbGroup.Items.Add(group_RS.Fields(1).Value)
            group_RS.MoveNext()
        End While
        group_RS.Close()


        '-----------------------------------------------------------------------------

        Dim TotalSuuryo2 As Long
        ' Count of rows whose quantity is non-zero, so a row with quantity 0 adds nothing to
        ' either figure.
        Dim TouroukuCnt2 As Long
        With gvList
            '合計数量、登録件数を計算
            For I1 = 0 To .RowCount - 1
                ' The loop includes the new row, whose empty value converts to 0. Example:
                ' quantities 10, 0 and 5 give a total of 15 and a count of 2.
                TotalSuuryo2 += CLng(.Item(6, I1).Value)
                If CLng(.Item(6, I1).Value) <> 0 Then
                    TouroukuCnt2 += 1
                End If
            Next
            LblKei.Text = CStr(TotalSuuryo2)     '合計数量
            lblTourokuKensuu.Text = CStr(TouroukuCnt2)   '登録件数
        End With
    End Sub

    ''' <summary>
    ''' Saves the grid the same way CmdSave does, opens S_Meisai2 modally, then rebuilds the grid
    ''' from the saved table. Unlike CmdSave, it does not compare totals or update t_総括表一覧.
    ''' </summary>
    Private Sub CmdAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAll.Click
        Dim iRow As Short
        Dim iCol As Short

        Dim res As Object
        ' The reply is held as Object and compared with MsgBoxResult.Yes. Any other reply exits
        ' before validation starts, so nothing is saved.
        res = MsgBox("一括入力の画面へ移る前に現在の内容を保存します。" & vbLf & "よろしいですか？" & vbLf & "保存して移動する場合は【はい】" & vbLf & "移動しない場合は【いいえ】" & vbLf & "をクリックしてください。", MsgBoxStyle.YesNo, "入力データの保存の確認")

        '呼び出し元フォーム
        Dim adtHyou As S_hyou = CType(Opener, S_hyou)

        If Not res = MsgBoxResult.Yes Then
            Exit Sub
        End If

        With gvList
            '未入力行のチェック
            .ClearSelection()

            ' Every non-new row is checked column by column. The first failure selects the
            ' offending cell and leaves the handler before any table is touched.
            For iRow = 0 To CShort(.RowCount - 1)
                Select Case .Rows(iRow).IsNewRow
                    Case False

                        '未入力項目のチェック（空白行）
                        '2013/11/05 購入数量は0は表示
                        For iCol = 1 To CShort(.ColumnCount - 1)
                            Select Case iCol
                                Case 1  '日付の場合
                                    ' A date cell holding either Nothing or DBNull counts as
                                    ' empty.
                                    If IsNothing(.Item(iCol, iRow).Value) = True Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    ElseIf IsDBNull(.Item(iCol, iRow).Value) = True Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    End If

                                Case 2, 6 ' ナンバーと購入数量の場合
                                    ' For number and quantity, Nothing or a numeric zero counts as
                                    ' missing, and a non-numeric value is reported and blanked.
                                    If IsNothing(.Item(iCol, iRow).Value) = True OrElse (IsNumeric(.Item(iCol, iRow).Value) AndAlso CLng(.Item(iCol, iRow).Value) = 0) Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    ElseIf IsNumeric(.Item(iCol, iRow).Value) = False Then
                                        MsgBox("文字が混在しています。ご確認ください。", , "入力エラー")
                                        .Item(iCol, iRow).Value = ""
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    End If

                                Case 3 To 5 '氏名、所在地、電話の場合
                                    ' In VB a Nothing cell compares equal to "", so both empty and
                                    ' unset name, address or phone cells fail here.
                                    If .Item(iCol, iRow).Value = "" Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    End If
                            End Select

                        Next

                        ' A second quantity check runs after the column loop. "2.5" fails because
                        ' CDbl gives 2.5 while CLng rounds to 2, and "3" passes.
                        If IsNumeric(.Item(6, iRow).Value) = False Then
                            '購入数量が数値以外の場合
                            MsgBox("文字が混在しています。ご確認ください。", , "入力エラー")
                            .Item(6, iRow).Selected = True
                            Exit Sub
                        ElseIf CDbl(.Item(6, iRow).Value) <> CLng(.Item(6, iRow).Value) Then
                            '購入数量が数値(小数点などあり)の場合
                            MsgBox("購入数量は整数で入力してください。", , "購入数量エラー")
                            .Item(6, iRow).Selected = True
                            Exit Sub

                        End If

                    Case Else
                End Select
            Next
            '-------------チェック終了------------------

            '----ここからテーブルの新規作成と更新(データはデータグリッドビューから取得)------

            myTable2 = lblTable.Text

            ' A table is created only when lblTable is empty. myMeisai is incremented first, so
            ' with myYear 2024, myMonth 4, registration text T and myMeisai moving from 2 to 3,
            ' the name is "ts_202404_T_003".
            If myTable2 = "" Then
                'テーブルが作成されていない場合のみテーブルを新規作成

                ' 明細に追加
                myMeisai += 1

                ' SQL文
                myTable2 = "ts_" & Format(myYear, "0000") & Format(myMonth, "00") & "_" & LblTouroku.Text & "_" & Format(myMeisai, "000")

                '同名のテーブルが存在する場合には削除する
                For iRow = 0 To CShort(DB.TableDefs.Count - 1)
                    ' An existing table with the same name is dropped. The loop exits right after
                    ' Delete because the TableDefs indexes shift once an entry is removed.
                    If DB.TableDefs(iRow).Name = myTable2 Then
                        DB.TableDefs.Delete(myTable2)
                        Exit For
                    End If
                Next

                Dim TDF2 As DAO.TableDef
                'テーブル作成
                TDF2 = DB.CreateTableDef(myTable2)

                ' Six fields in this exact order. Load and the reload below read them by index: 0
                ' date as text, 1 SEQ as a 16-bit integer, 2 to 4 name, address and phone, 5
                ' quantity as a Long.
                TDF2.Fields.Append(TDF2.CreateField("日付", DAO.DataTypeEnum.dbText, 255))
                TDF2.Fields.Append(TDF2.CreateField("SEQ_購入者", DAO.DataTypeEnum.dbInteger))
                TDF2.Fields.Append(TDF2.CreateField("氏名", DAO.DataTypeEnum.dbText, 255))
                TDF2.Fields.Append(TDF2.CreateField("所在地", DAO.DataTypeEnum.dbText, 255))
                TDF2.Fields.Append(TDF2.CreateField("電話番号", DAO.DataTypeEnum.dbText, 20))
                TDF2.Fields.Append(TDF2.CreateField("購入数量", DAO.DataTypeEnum.dbLong))


                ' Appending the definition creates the table. lblTable then receives the name, so
                ' later saves reuse this table instead of making another.
                DB.TableDefs.Append(TDF2)
                lblTable.Text = myTable2
            End If

            ' 総括データ入力（ワークテーブル保存）
            Dim VRS2 As DAO.Recordset
            ' Existing records are removed one at a time before the grid is written back, so the
            ' table ends up mirroring the grid exactly; CmdSave clears it with a DELETE statement
            ' instead.
            VRS2 = DB.OpenRecordset(myTable2)

            With VRS2
                Do Until VRS2.EOF
                    VRS2.Delete()
                    VRS2.MoveNext()
                Loop
            End With
            VRS2.Close()

            '更新処理

            VRS2 = DB.OpenRecordset(myTable2)
            With VRS2
                ' One record per non-new row. The date is cut to its date part and stored into a
                ' text field, and the name column is stored after GetName. Update(1, False) is the
                ' regular, non-forced DAO update.
                For iRow = 0 To CShort(gvList.RowCount - 1)
                    Select Case gvList.Rows(iRow).IsNewRow
                        Case False
                            .AddNew()
                            .Fields("日付").Value = CDate(gvList.Item(1, iRow).Value).Date
                            .Fields("SEQ_購入者").Value = gvList.Item(2, iRow).Value

                            'ナンバーのコンボボックスなくなる為
                            .Fields("氏名").Value = GetName(CStr(gvList.Item(3, iRow).Value))

                            .Fields("所在地").Value = gvList.Item(4, iRow).Value
                            .Fields("電話番号").Value = gvList.Item(5, iRow).Value
                            .Fields("購入数量").Value = gvList.Item(6, iRow).Value
                            .Update(1, False)

                        Case Else

                    End Select
                Next
            End With
            VRS2.Close()

        End With
        'データの保存ついでに持ってくる値
        '日付、Noのコンボボックス、氏名のコンボボックス、所在地、電話、購入数量を合計して3面へ

        '明細の保存の場合
        CType(adtHyou.gvList(8, adtHyou.gvList.CurrentCell.RowIndex), DataGridViewButtonCell).UseColumnTextForButtonValue = False
        ' Writes go to the opener's row at its current cell, not to myR. Column 8 switches its
        ' button to show its own value "あり", column 9 gets the table name, and columns 10 and 11
        ' get the dealer name and address.
        adtHyou.gvList(8, adtHyou.gvList.CurrentCell.RowIndex).Value = "あり"
        adtHyou.gvList(9, adtHyou.gvList.CurrentCell.RowIndex).Value = Me.lblTable.Text
        adtHyou.gvList(10, adtHyou.gvList.CurrentCell.RowIndex).Value = Me.tboxGyousya.Text
        adtHyou.gvList(11, adtHyou.gvList.CurrentCell.RowIndex).Value = Me.tboxAddr.Text

        MsgBox("データの保存が完了しました。" & vbLf & "一括入力画面へと移動します。", , "データ保存の確認")

        '一括入力へと移る
        Dim KounyuList_RS As DAO.Recordset

        '購入者グループ分け

        'Seqのリスト
        KounyuList_RS = DB.OpenRecordset(GetKounyuSQL("0"))
        ' The same two purchaser lists that Load builds, rebuilt so the combo columns reflect
        ' current data before the dialog opens.
        Dim SEQ_list As New List(Of String)
        While Not KounyuList_RS.EOF
            'リストにSEQをまとめる
            SEQ_list.Add(CStr(KounyuList_RS.Fields(0).Value))
            KounyuList_RS.MoveNext()
        End While
        KounyuList_RS.Close()
        KounyuList_RS = Nothing
        'グループの名前のリスト取得
        KounyuList_RS = DB.OpenRecordset(GetKounyuSQL("1"))
        Dim name_list As New List(Of String)
        While Not KounyuList_RS.EOF
            'リストに名前をまとめる
            name_list.Add(CStr(KounyuList_RS.Fields(1).Value & "   " & KounyuList_RS.Fields(0).Value))
            KounyuList_RS.MoveNext()
        End While
        KounyuList_RS.Close()
        KounyuList_RS = Nothing
        '----


        '---------------------------------------
        'コンボボックスに設定する値の小規模辞書
        Dim ComboDic As New Dictionary(Of Integer, ComboItem)
        ' Keyed by row index. It gathers rows whose number and name are both set but at least one
        ' of them is not an item of the fresh lists.
        With gvList
            .ClearSelection()
            'データグリッドのイテレート
            For Each row As DataGridViewRow In .Rows
                If row.IsNewRow Then
                    Continue For
                Else
                    Dim linenumber As String = CStr(.Item(2, row.Index).Value)
                    Dim linename As String = GetName(CStr(.Item(3, row.Index).Value))
                    'コンボボックスの値にしたいものはないか
                    If linenumber <> "" AndAlso linename <> "" AndAlso _
                        (SEQ_list.Contains(linenumber) = False OrElse name_list.Contains(linename) = False) Then
                        ' Each row index is added at most once, because the grid is visited one
                        ' row at a time.
                        ComboDic.Add(row.Index, New ComboItem(linenumber, linename))
                    End If
                End If
            Next
            'コンボボックスのデータ変更(ComboItem用)
            DirectCast(.Columns.Item(2), DataGridViewComboBoxColumn).DataSource = SEQ_list
            DirectCast(.Columns.Item(3), DataGridViewComboBoxColumn).DataSource = name_list

            'ComboDicからコンボボックスセルを作って値をいれる
            For Each item In ComboDic
                ' Each collected row gets its own cells with copies of the lists plus its own
                ' values. For example, SEQ "57" with name "佐藤" adds "57" and "佐藤   57" when
                ' absent, so the row's values are valid items of its cells.
                Dim numberCmb As New DataGridViewComboBoxCell
                Dim nameCmb As New DataGridViewComboBoxCell
                Dim number_list As New List(Of String)(SEQ_list)
                Dim name2_list As New List(Of String)(name_list)
                If number_list.Contains(item.Value.Number) = False Then
                    number_list.Add(item.Value.Number)
                End If
                If name2_list.Contains(item.Value.Name & "   " & item.Value.Number) = False Then
                    name2_list.Add(item.Value.Name & "   " & item.Value.Number)
                End If
                numberCmb.DataSource = number_list
                nameCmb.DataSource = name2_list
                numberCmb.Value = item.Value.Number
                nameCmb.Value = item.Value.Name & "   " & item.Value.Number
                .Item(2, item.Key) = numberCmb
                .Item(3, item.Key) = nameCmb
            Next
        End With

        '---------------------------------------

        'グループのコンボボックス初期化[の続き(データの中身変わってるかも)]
        Me.CmbGroup.Items.Clear()
        ' The group combo is refilled because the group table may have changed since Load.
        Dim group_RS As DAO.Recordset = DB.OpenRecordset("t_グループ一覧")
        'グループ名の表示
        '先に空文字を追加(全員登録時用)
        Me.CmbGroup.Items.Add("")
        While Not group_RS.EOF
            Me.CmbGroup.Items.Add(group_RS.Fields(1).Value)
            group_RS.MoveNext()
        End While
        group_RS.Close()

        ' データグリッドの初期化　（行削除）
        myTable2 = lblTable.Text
        Dim sakuseiD As S_Meisai2

        ' Modal: the code below runs only after the dialog has closed and been disposed, so the
        ' reload sees whatever that dialog wrote.
        sakuseiD = New S_Meisai2
        '一括登録画面をモーダル表示
        sakuseiD.ShowDialog()
        sakuseiD.Dispose()

        With gvList
            .Rows.Clear()
        End With

        Dim konyu2_rs As DAO.Recordset
        Dim I1 As Short
        Dim I2 As Short
        konyu2_rs = DB.OpenRecordset(myTable2)
        I1 = 0
        ' Reload mapping differs from Load: there is no purchaser lookup. Field 2 (stored name) is
        ' joined with "   " and field 1 (SEQ) into column 3, and every other field n goes to
        ' column n + 1.
        Do Until konyu2_rs.EOF
            gvList.Rows.Add()
            gvList.Item(0, I1).Value = I1 + 1
            For I2 = 0 To CShort(konyu2_rs.Fields.Count - 1)
                '購入者SEQとその他を分離処理する
                If I2 = 0 Then
                    If IsDate(konyu2_rs.Fields(I2).Value) = True Then
                        gvList.Item(I2 + 1, I1).Value = CDate(konyu2_rs.Fields(I2).Value)
                    End If
                ElseIf I2 = 2 Then
                    'コンボボックスにput
                    gvList.Item(I2 + 1, I1).Value = konyu2_rs.Fields(I2).Value & "   " & konyu2_rs.Fields(I2 - 1).Value

                Else '通常処理
                    gvList.Item(I2 + 1, I1).Value = konyu2_rs.Fields(I2).Value
                End If
            Next
            konyu2_rs.MoveNext()
            I1 = CShort(I1 + 1)
        Loop
        konyu2_rs.Close()
        konyu2_rs = Nothing

        ' 列幅自動調整
        For I2 = 0 To 6
            '通常通りサイズ設定
            gvList.AutoResizeColumn(I2)
            ' Date and combo columns get 20 extra pixels here.
            If I2 = 1 Or I2 = 2 Or I2 = 3 Then
                gvList.Columns(I2).Width = gvList.Columns(I2).Width + 20
            End If
        Next

        ' 合計数量、登録件数算出
        Dim TotalSuuryo2 As Long
        Dim TouroukuCnt2 As Long
        For I2 = 0 To gvList.RowCount - 1
            ' Non-numeric quantities add 0 and do not count as registered.
            TotalSuuryo2 += IIf(IsNumeric(gvList.Item(6, I2).Value), CLng(gvList.Item(6, I2).Value), 0)
            If IsNumeric(gvList.Item(6, I2).Value) AndAlso CLng(gvList.Item(6, I2).Value) <> 0 Then
                TouroukuCnt2 = TouroukuCnt2 + 1
            End If
        Next

        LblKei.Text = CStr(TotalSuuryo2) '合計数量
        lblTourokuKensuu.Text = CStr(TouroukuCnt2) '登録件数

        '---ここまで

    End Sub

    ''' <summary>
    ''' Rows are first gathered from the selected cells and removed afterwards, because removing
    ''' rows while walking SelectedCells would change that collection. A row with several selected
    ''' cells is added only once, and the new row is never removed.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        If MsgBox("選択されたデータを削除してもよろしいですか？", MsgBoxStyle.YesNo, "データの削除") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim i As Short
        Dim deleteTarget As List(Of DataGridViewRow)
        With gvList
            deleteTarget = New List(Of DataGridViewRow)
            For Each cell As DataGridViewCell In .SelectedCells
                Select Case .Rows(cell.RowIndex).IsNewRow
                    Case False
                        If deleteTarget.Contains(.Rows(cell.RowIndex)) = False Then
                            deleteTarget.Add(.Rows(cell.RowIndex))
                        End If
                    Case Else
                        Continue For
                End Select
            Next
            For Each row In deleteTarget
                If row.IsNewRow = False Then
                    .Rows.Remove(row)
                End If
            Next

            ' Renumbers column 0 from 1 in display order; the new row, when present, gets a number
            ' too.
            For i = 0 To CShort(.Rows.Count - 1)
                .Item(0, i).Value = i + 1
            Next

            ' 合計数量、登録件数算出
            Dim TotalSuuryo2 As Long
            Dim TouroukuCnt2 As Long
            For i = 0 To CShort(.RowCount - 1)
                ' If() evaluates only one branch, so CLng is applied only to numeric values.
                TotalSuuryo2 += If(IsNumeric(.Item(6, i).Value), CLng(.Item(6, i).Value), 0)
                If IsNumeric(.Item(6, i).Value) AndAlso CLng(.Item(6, i).Value) <> 0 Then
                    TouroukuCnt2 = TouroukuCnt2 + 1
                End If
            Next
            LblKei.Text = CStr(TotalSuuryo2) '合計数量
            lblTourokuKensuu.Text = CStr(TouroukuCnt2) '登録件数

        End With
    End Sub

    ''' <summary>
    ''' Rows.Add places the row before the grid's new row when there is one, and then every row is
    ''' renumbered from 1.
    ''' </summary>
    Private Sub CmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdInsert.Click
        gvList.Rows.Add()

        Dim i As Short
        For i = 0 To CShort(gvList.RowCount - 1)
            gvList.Item(0, i).Value = i + 1
        Next

    End Sub

    ''' <summary>
    ''' Clears p_明細, writes one record per non-new row, pads the records to an 11-row boundary,
    ''' rebuilds p_明細ヘッダ, then shows S_view3 modally. Nothing is written to the detail table here.
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPrint.Click
        ' 印刷テーブルクリア
        DB.Execute("DELETE * FROM p_明細;")

        ' データ更新（ワークテーブル）
        Dim VRS2 As DAO.Recordset
        VRS2 = DB.OpenRecordset("p_明細")

        'リストレコードの登録（ワークテーブル保存）
        Dim iRow As Short
        Dim nendo As String
        Dim gengoRs As DAO.Recordset

        With gvList

            ' Row 0 being the new row means there are no data rows, so the handler closes the
            ' recordset and stops.
            If .Rows(0).IsNewRow = True Then
                '元(空白行)　新規行しかない場合
                MsgBox("データがありません。", , "未入力データの確認")
                .Item(1, 0).Selected = True
                VRS2.Close()
                Exit Sub
            End If

            For iRow = 0 To CShort(.RowCount - 1)
                Select Case .Rows(iRow).IsNewRow
                    Case False
                        VRS2.AddNew()
                        ' Print SEQ is the grid row index starting at 0, so print order follows
                        ' the current grid order, including any sort.
                        VRS2.Fields("Print SEQ").Value = iRow

                        ' -----　　購入総括表の日付⇒明細の日付　設定　-----
                        If Strings.Len(.Item(1, iRow).Value) <> 0 Then
                            ' Characters 6 to 10 of the date text are kept; for a value rendered
                            ' as "2024/04/07" that gives "04/07".
                            VRS2.Fields("日付").Value = _
                                    VB.Strings.Mid(CStr(.Item(1, iRow).Value), 6, 5)
                        End If

                        If Strings.Len(.Item(3, iRow).Value) <> 0 Then
                            ' Name, after GetName, is cut to 26 characters and the address to 42.
                            VRS2.Fields("氏名").Value = _
                                        VB.Strings.Mid(GetName(CStr(.Item(3, iRow).Value)), 1, 26)
                        End If

                        If Strings.Len(.Item(4, iRow).Value) <> 0 Then
                            VRS2.Fields("所在地").Value = _
                                        VB.Strings.Mid(CStr(.Item(4, iRow).Value), 1, 42)
                        End If

                        If Strings.Len(.Item(5, iRow).Value) <> 0 Then
                            VRS2.Fields("電話番号").Value = .Item(5, iRow).Value
                        End If

                        'IsDBNull⇒空白行を出力させないため追加 2013-09-17
                        '2013/11/05 購入数量は０の場合表示
                        If Not IsDBNull(.Item(6, iRow).Value) Then
                            VRS2.Fields("購入数量").Value = .Item(6, iRow).Value
                        End If

                        VRS2.Update(1, False)

                    Case Else

                End Select
            Next

            '空白行追加

            Dim iRow_rest As Short 'SQLの項目数から引いた余り
            Dim iRow_inc As Short 'iRow += 1するカウント
            Dim iRow_add As Short 'ループ終わり（何番目まで入れるか）
            ' RowCount - 1 is the data row count when the grid shows its new row. Example: 5 data
            ' rows give a remainder of 5, and blank records with Print SEQ 5 through 11 are added.
            ' A multiple of 11 adds nothing.
            iRow_rest = CShort((.RowCount - 1) Mod 11)

            '11項目まで足りない数決定
            iRow_inc = CShort((.RowCount - 1) + 1)
            iRow_add = CShort((.RowCount - 1) + (11 - iRow_rest))

            If iRow_rest <> 0 Then
                For iRow_inc = iRow_inc To iRow_add
                    VRS2.AddNew()
                    VRS2.Fields("Print SEQ").Value = iRow_inc
                    VRS2.Update(1, False)
                Next
            End If

            VRS2.Close()
            VRS2 = Nothing

            'ヘッダー情報作成
            DB.Execute("DELETE * FROM p_明細ヘッダ;")

            'Start SQL追加：２画面目保存テーブル作成ロジックコピー

            '-----
            ' データ更新（ワークテーブル）
            VRS2 = DB.OpenRecordset("p_明細ヘッダ")

            With VRS2
                .AddNew()
                ' The registration text is split by position into three codes: characters 1 to 2,
                ' 4 to 7 and 9 to 10.
                .Fields("県コード").Value = VB.Strings.Mid(LblTouroku.Text, 1, 2)
                .Fields("業者番号").Value = VB.Strings.Mid(LblTouroku.Text, 4, 4)
                .Fields("元売コード").Value = VB.Strings.Mid(LblTouroku.Text, 9, 2)
                ' Dealer address is cut to 48 characters and the name to 30.
                .Fields("販売業者住所").Value = VB.Strings.Mid(Me.tboxAddr.Text, 1, 48)
                .Fields("販売業者氏名").Value = VB.Strings.Mid(Me.tboxGyousya.Text, 1, 30)
                '購入総括表の日付から元年判定⇒登録年月の取得&登録年月の前年との比較で元年判定を実施

                gengoRs = DB.OpenRecordset("SELECT TOP 1 * FROM(t_元号) WHERE 年月 <= #" & _
                    CStr(CDate(StrConv(VB.Strings.Mid(Me.lblDate.Text, 7, 4) & "/" & VB.Strings.Mid(Me.lblDate.Text, 12, 2), VbStrConv.Narrow) & "/1")) & _
                    "# ORDER BY 年月 DESC;")

                '元年判定文字作成
                nendo = CStr(CInt(StrConv(VB.Strings.Mid(Me.lblDate.Text, 7, 4), VbStrConv.Narrow)) - CInt(VB.Strings.Mid(CStr(gengoRs.Fields("年月").Value), 1, 4)) + 1)
                ' The era row is the latest t_元号 row whose 年月 is on or before the first day of the
                ' label's month. nendo is the label year minus that row's start year plus 1, e.g.
                ' an era starting five years earlier gives "6", and a value of 1 becomes "元".
                If nendo = "1" Then
                    '初年度の場合
                    nendo = "元"
                End If
                '-----

                .Fields("処理年月").Value = gengoRs.Fields("元号").Value & VB.Strings.StrConv(nendo, VbStrConv.Wide) & "年" & VB.Strings.StrConv(VB.Strings.Mid(Me.lblDate.Text, 12, 2), VbStrConv.Wide) & "月" & VB.Strings.StrConv(VB.Strings.Mid(Me.lblDate.Text, 15, 2), VbStrConv.Wide) & "日"
                ' 処理年月 is built from the era name, the full-width year, and the label's month and
                ' day. 日付欄 holds the era name alone.
                .Fields("日付欄").Value = gengoRs.Fields("元号").Value

                gengoRs.Close()
                gengoRs = Nothing

                .Update(1, False)

            End With

            VRS2.Close()
            VRS2 = Nothing
            'End SQL追加

            '【後処理】画面プレビュー=========================================================================================
            'プレビュー画面表示
            Dim preview As S_view3

            ' The preview runs modally and is disposed once it closes.
            preview = New S_view3
            preview.ShowDialog()
            preview.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Only asks for confirmation and saves nothing, so unsaved grid changes are lost. WndProc
    ''' routes the window's close box through this handler.
    ''' </summary>
    Private Sub CmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdReturn.Click
        '保存が完了している場合に見終わらす　2013/11/20
        If MsgBox("保存はされましたか？" & vbLf & _
                  "新たに入力されたデータ、または修正されたデータがあった場合、" & vbLf & _
                  "保存ボタンをクリックしないと保存されません。" & vbLf & _
                  "総括表入力画面に戻りますか。", MsgBoxStyle.YesNo, "一括入力終了の確認") = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Shows the default S_List instance, creating it anew if it was disposed, before this form
        ' closes.
        S_List.DefInstance.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates, reconciles the total with the summary, writes the detail table and the opener
    ''' row, then stores myMeisai in the matching t_総括表一覧 row.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click
        Dim iRow As Short
        Dim iCol As Short
        Dim VRS1 As DAO.Recordset

        If MsgBox("明細を保存してもよろしいですか？", MsgBoxStyle.YesNo, "明細の保存の確認") = MsgBoxResult.No Then
            Exit Sub
        End If

        '呼び出し元フォーム
        Dim adtHyou As S_hyou = CType(Opener, S_hyou)

        Dim iDATACHK As Short
        iDATACHK = 0

        With gvList
            ' Row 0 being the new row means there is nothing to save.
            If .Rows(0).IsNewRow = True Then
                '元(空白行)　新規行しかない場合
                MsgBox("データがありません。", , "未入力データの確認")
                .Item(1, 0).Selected = True
                Exit Sub
            End If
            '未入力行のチェック
            .ClearSelection()

            For iRow = 0 To CShort(.RowCount - 1)
                Select Case .Rows(iRow).IsNewRow
                    Case False
                        ' Set as soon as any non-new row is seen; it stays 0 only when the grid
                        ' has no data rows.
                        iDATACHK = 999
                        '未入力項目のチェック（空白行）
                        '2013/11/05 購入数量は０の場合登録
                        For iCol = 1 To CShort(.ColumnCount - 1)
                            Select Case iCol
                                Case 1  '日付の場合
                                    ' A date that is unset or does not parse as a date stops the
                                    ' save.
                                    If IsNothing(.Item(iCol, iRow).Value) = True OrElse Not IsDate(.Item(iCol, iRow).Value) Then
                                        MsgBox("日付が未入力です。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    End If

                                Case 2, 6 ' ナンバーと購入数量の場合
                                    ' Unset, non-numeric and zero values all show the
                                    ' missing-entry message, because OrElse reaches the CLng test
                                    ' only for a set numeric value.
                                    If (IsNothing(.Item(iCol, iRow).Value) = False AndAlso IsNumeric(.Item(iCol, iRow).Value)) = False OrElse CLng(.Item(iCol, iRow).Value) = 0 Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    ElseIf IsNumeric(.Item(iCol, iRow).Value) = False Then
                                        MsgBox("文字が混在しています。ご確認ください。", , "入力エラー")
                                        .Item(iCol, iRow).Value = ""
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    End If

                                Case 3 To 5 '氏名、所在地、電話の場合
                                    ' An empty name, address or phone is blanked and selected
                                    ' before the handler exits.
                                    If IsNothing(.Item(iCol, iRow).Value) = True OrElse .Item(iCol, iRow).Value = "" Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(iCol, iRow).Value = ""
                                        .Item(iCol, iRow).Selected = True
                                        Exit Sub
                                    End If
                            End Select
                        Next
                    Case Else
                        '以後新規追加行

                End Select
            Next


            ' Guard against a grid with no data rows.
            If iDATACHK = 0 Then
                MsgBox("データが入力されていません。" & vbCr & "処理を中止します。", MsgBoxStyle.Critical, "データエラー")
                Exit Sub
            End If

            '購入数量の比較
            If CLng(lblSoukatukei.Text) <> CLng(LblKei.Text) Then
                If MsgBox("総括表の購入数量と明細の購入数量が違います。" & vbCr & "総括表の購入数量を更新しますか？", MsgBoxStyle.YesNo, "購入数量の確認") = MsgBoxResult.No Then
                    MsgBox("処理を中止します。")
                    Exit Sub

                Else
                    'YESの場合は、明細の購入数量が総括表の購入数量に更新される
                    lblSoukatukei.Text = LblKei.Text

                End If

            End If

            '明細の保存の場合
            adtHyou.gvList(7, adtHyou.gvList.CurrentCell.RowIndex).Value = LblKei.Text

            'ここからDAOで保存
            '各店舗のテーブルがない場合は作成
            myTable2 = lblTable.Text

            ' Same naming and creation as in CmdAll. The two blocks must build identical names and
            ' schemas, because either handler may save first.
            If myTable2 = "" Then
                myMeisai = myMeisai + 1

                ' SQL文
                myTable2 = "ts_" & Format(myYear, "0000") & Format(myMonth, "00") & "_" & LblTouroku.Text & "_" & Format(myMeisai, "000")

                ' 同テーブル名が存在している場合、一度削除する
                For iRow = 0 To CShort(DB.TableDefs.Count - 1)
                    ' Exit For follows Delete so the loop never indexes the shrunk TableDefs
                    ' collection.
                    If DB.TableDefs(iRow).Name = myTable2 Then
                        DB.TableDefs.Delete(myTable2)
                        Exit For
                    End If
                Next

                Dim TDF1 As DAO.TableDef
                'テーブル作成
                TDF1 = DB.CreateTableDef(myTable2)

                ' The field order must match what Load and the CmdAll reload read by index.
                TDF1.Fields.Append(TDF1.CreateField("日付", DAO.DataTypeEnum.dbText, 255))
                TDF1.Fields.Append(TDF1.CreateField("SEQ_購入者", DAO.DataTypeEnum.dbInteger))
                TDF1.Fields.Append(TDF1.CreateField("氏名", DAO.DataTypeEnum.dbText, 255))
                TDF1.Fields.Append(TDF1.CreateField("所在地", DAO.DataTypeEnum.dbText, 255))
                TDF1.Fields.Append(TDF1.CreateField("電話番号", DAO.DataTypeEnum.dbText, 20))
                TDF1.Fields.Append(TDF1.CreateField("購入数量", DAO.DataTypeEnum.dbLong))


                DB.TableDefs.Append(TDF1)
                lblTable.Text = myTable2

            End If

            ' 総括データ入力（ワークテーブル保存）
            ' データクリア
            DB.Execute("DELETE * FROM [" & myTable2 & "];")

            ' データ更新（ワークテーブル）
            VRS1 = DB.OpenRecordset(myTable2)

            ' One record per non-new row. The date is reduced to its date part, and the name
            ' column is stored after GetName.
            For iRow = 0 To CShort(gvList.RowCount - 1)
                Select Case gvList.Rows(iRow).IsNewRow
                    Case False
                        With VRS1
                            .AddNew()
                            .Fields("日付").Value = CDate(gvList.Item(1, iRow).Value).Date
                            .Fields("SEQ_購入者").Value = gvList.Item(2, iRow).Value   'ナンバーのコンボボックスなくなる為

                            .Fields("氏名").Value = GetName(CStr(gvList.Item(3, iRow).Value))

                            .Fields("所在地").Value = gvList.Item(4, iRow).Value
                            .Fields("電話番号").Value = gvList.Item(5, iRow).Value
                            .Fields("購入数量").Value = gvList.Item(6, iRow).Value
                            .Update(1, False)

                        End With
                    Case Else

                End Select
            Next

            VRS1.Close()
            VRS1 = Nothing

        End With

        '明細の保存の場合
        CType(adtHyou.gvList(8, adtHyou.gvList.CurrentCell.RowIndex), DataGridViewButtonCell).UseColumnTextForButtonValue = False
        ' Marks the opener's current row as having a detail and records the table name, dealer
        ' name and address there.
        adtHyou.gvList(8, adtHyou.gvList.CurrentCell.RowIndex).Value = "あり"
        adtHyou.gvList(9, adtHyou.gvList.CurrentCell.RowIndex).Value = Me.lblTable.Text
        adtHyou.gvList(10, adtHyou.gvList.CurrentCell.RowIndex).Value = Me.tboxGyousya.Text
        adtHyou.gvList(11, adtHyou.gvList.CurrentCell.RowIndex).Value = Me.tboxAddr.Text

        '明細の保存の場合

        VRS1 = DB.OpenRecordset("SELECT *, 作成年, 作成月, 登録番号 " &
            "FROM(t_総括表一覧)" &
            " WHERE (((作成年)=" & myYear & ") AND ((作成月)=" & myMonth & ")" &
            " AND ((登録番号)='" & Replace(myTouroku, "'", "''") & "'));")

        ' Edits the first row matching myYear, myMonth and myTouroku, with quotes in the
        ' registration doubled for the SQL. Such a row must exist for Edit to succeed.
        VRS1.Edit()
        VRS1.Fields("明細").Value = myMeisai
        VRS1.Update(1, False)
        VRS1.Close()

        MsgBox("データを保存しました。", , "データの保存")

        'データ保存のみ行う
    End Sub

    ''' <summary>
    ''' Runs whenever a cell is left. Column 0 of that row is reset to its 1-based position, so a
    ''' row moved by sorting or removal gets its number corrected.
    ''' </summary>
    Private Sub gvList_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvList.CellValidating
        '行数を自動で入力
        If IsNothing(gvList.Item(0, e.RowIndex).Value) = True Then
            '0列目が空の場合行番号を入力
            gvList.Item(0, e.RowIndex).Value = e.RowIndex + 1
        ElseIf CLng(gvList.Item(0, e.RowIndex).Value) <> e.RowIndex + 1 Then
            '0列目がカウントと違う場合
            gvList.Item(0, e.RowIndex).Value = e.RowIndex + 1
        End If
        Select Case e.ColumnIndex
            ' Number chosen: a purchaser lookup by SEQ fills the name as "name   SEQ", the address
            ' and the phone.
            Case 2  'ナンバー入力の場合
                '空白時・空白文字時はエラーを出さない
                If IsNothing(e.FormattedValue) = False AndAlso e.FormattedValue <> "" Then
                    'なんらかの文字が入力されている場合はSEQの値が検索値なのでifは不要
                    Dim kounyu_rs As DAO.Recordset = DB.OpenRecordset(GetSEQKounyuSQL(CStr(e.FormattedValue)))
                    '購入者名,所在地,電話番号をput
                    gvList.Item(3, e.RowIndex).Value = kounyu_rs.Fields("氏名").Value & "   " & kounyu_rs.Fields("SEQ_購入者").Value
                    gvList.Item(4, e.RowIndex).Value = kounyu_rs.Fields("所在地").Value
                    gvList.Item(5, e.RowIndex).Value = kounyu_rs.Fields("電話番号").Value
                    kounyu_rs.Close()
                    kounyu_rs = Nothing
                End If
            ' Name chosen: GetSEQ of the selected text feeds the same lookup, and it fills the
            ' number, address and phone.
            Case 3 '氏名の場合
                '空白時・空白文字時はエラーを出さない
                If IsNothing(e.FormattedValue) = False AndAlso e.FormattedValue <> "" Then
                    'なんらかの文字が入力されている場合はSEQの値が検索値なのでifは不要
                    Dim kounyu_rs As DAO.Recordset = DB.OpenRecordset(GetSEQKounyuSQL(GetSEQ(CStr(e.FormattedValue))))
                    '購入者番号,所在地,電話番号をput
                    gvList.Item(2, e.RowIndex).Value = kounyu_rs.Fields("SEQ_購入者").Value
                    gvList.Item(4, e.RowIndex).Value = kounyu_rs.Fields("所在地").Value
                    gvList.Item(5, e.RowIndex).Value = kounyu_rs.Fields("電話番号").Value
                    kounyu_rs.Close()
                    kounyu_rs = Nothing
                End If
            ' An empty quantity leaves the totals unchanged. Any other value, zero too, is
            ' checked and the totals are recomputed.
            Case 6 '数量の場合
                '空文字なら終わり
                If e.FormattedValue = "" Then
                    ' An empty quantity ends validation here, so the column widths are not
                    ' re-fitted either.
                    Exit Sub
                Else
                    '0の場合も判定と合計の再計算を行う
                    '数値チェック
                    If IsNumeric(e.FormattedValue) = False Then
                        '文字列を検出した場合、エラーを表示し処理を中断
                        MsgBox("文字が混在しています。ご確認ください。", , "入力エラー")
                        gvList.Item(6, e.RowIndex).Value = ""
                        gvList.Item(6, e.RowIndex).Selected = True
                        ' Cancel keeps the focus in the cell after it has been blanked, so the
                        ' user must enter the value again.
                        e.Cancel = True
                        Exit Sub
                    Else
                        ' A fractional value fails because CDbl and CLng differ, e.g. 1.5 against
                        ' 2.
                        If CDbl(e.FormattedValue) <> CLng(e.FormattedValue) Then
                            '整数ではない場合、エラーを表示し処理を中断
                            MsgBox("購入数量（㍑）は整数で入力してください", , "入力エラー")
                            gvList.Item(6, e.RowIndex).Value = ""
                            gvList.Item(6, e.RowIndex).Selected = True
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                    'エラーでない場合、色をチェックする
                    If CLng(e.FormattedValue) < 0 Then
                        gvList.Item(6, e.RowIndex).Style.ForeColor = System.Drawing.Color.Red
                    Else
                        gvList.Item(6, e.RowIndex).Style.ForeColor = System.Drawing.Color.Black
                    End If
                    '購入数量の計算を実行
                    Dim total As Long = 0
                    Dim JyutyukenMAX As Long = 0
                    With gvList
                        '画面上の入力値から合計数量と登録件数を算出する（データベース上の値ではない）
                        For i As Short = 0 To CShort(.RowCount - 1)
                            If .Rows(i).IsNewRow = False Then
                                ' Rows whose quantity is DBNull are left out of both the total and
                                ' the count.
                                If IsDBNull(e.FormattedValue) = False AndAlso IsDBNull(.Item(6, i).Value) = False Then
                                    total += If(e.RowIndex = i, CLng(e.FormattedValue), CLng(.Item(6, i).Value))

                                    If (If(e.RowIndex = i, CLng(e.FormattedValue), CLng(.Item(6, i).Value))) <> 0 Then
                                        JyutyukenMAX = JyutyukenMAX + 1
                                    End If
                                End If
                            End If
                        Next
                        LblKei.Text = CStr(total) '合計数量
                        lblTourokuKensuu.Text = CStr(JyutyukenMAX) '登録件数

                    End With
                End If
            Case Else
                '他のカラムの場合何もしない
        End Select
        '列の幅を内容に合わせて自動調整する。
        For i As Short = 0 To 6
            gvList.AutoResizeColumn(i)
            If i = 1 Or i = 2 Or i = 3 Then
                gvList.Columns(i).Width = gvList.Columns(i).Width + 20
            End If
        Next
    End Sub

    Private Sub gvList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles gvList.KeyPress

    End Sub

    ''' <summary>
    ''' An empty group name restores the full purchaser lists. Any other name loads only that
    ''' group's members, skipping purchasers whose フリガナ equals a marker text. Numbers are ordered by
    ''' SEQ and names by フリガナ, both as separate queries.
    ''' </summary>
    Private Sub CmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbGroup.SelectedIndexChanged
        Dim sentence As String
        Dim rs As DAO.Recordset = Nothing
        Dim SEQ_list As List(Of String)
        Dim name_list As List(Of String)
        Dim groupname As String = CStr(Me.CmbGroup.SelectedItem)
        If groupname = "" Then
            rs = DB.OpenRecordset(GetKounyuSQL("0"))
            SEQ_list = New List(Of String)
            While Not rs.EOF
                'リストにSEQをまとめる
                SEQ_list.Add(CStr(rs.Fields(0).Value))
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
            rs = DB.OpenRecordset(GetKounyuSQL("1"))
            name_list = New List(Of String)
            While Not rs.EOF
                'リストに名前をまとめる
                name_list.Add(CStr(rs.Fields(1).Value & "   " & rs.Fields(0).Value))
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
        Else
            sentence = ""
            sentence = sentence & "SELECT t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名 "
            sentence = sentence & "FROM (t_購入者一覧 INNER JOIN t_グループ登録リスト "
            sentence = sentence & "ON t_購入者一覧.SEQ_購入者 = t_グループ登録リスト.SEQ_購入者) "
            sentence = sentence & "INNER JOIN t_グループ一覧 ON t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 "
            ' Single quotes in the group name are doubled so the name stays inside the SQL string
            ' literal.
            sentence = sentence & "WHERE (((t_グループ一覧.グループ名)='" & Replace(groupname, "'", "''") & "') "
            sentence = sentence & "and ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
            sentence = sentence & "ORDER BY t_購入者一覧.SEQ_購入者;"
            rs = DB.OpenRecordset(sentence)
            SEQ_list = New List(Of String)
            While Not rs.EOF
                'リストにSEQをまとめる
                SEQ_list.Add(CStr(rs.Fields(0).Value))
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
            sentence = ""
            sentence = sentence & "SELECT t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名 "
            sentence = sentence & "FROM (t_購入者一覧 INNER JOIN t_グループ登録リスト "
            sentence = sentence & "ON t_購入者一覧.SEQ_購入者 = t_グループ登録リスト.SEQ_購入者) "
            sentence = sentence & "INNER JOIN t_グループ一覧 ON t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 "
            sentence = sentence & "WHERE (((t_グループ一覧.グループ名)='" & Replace(groupname, "'", "''") & "') "
            sentence = sentence & "and ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
            sentence = sentence & "ORDER BY t_購入者一覧.フリガナ;"
            rs = DB.OpenRecordset(sentence)
            name_list = New List(Of String)
            While Not rs.EOF
                'リストに名前をまとめる
                name_list.Add(CStr(rs.Fields(1).Value & "   " & rs.Fields(0).Value))
                rs.MoveNext()
            End While
            rs.Close()
            rs = Nothing
        End If
        '----
        '---------------------------------------
        'コンボボックスに設定する値の小規模辞書
        Dim ComboDic As New Dictionary(Of Integer, ComboItem)
        With gvList
            'データグリッドのイテレート
            For Each row As DataGridViewRow In .Rows
                If row.IsNewRow Then
                    Continue For
                Else
                    Dim linenumber As String = CStr(.Item(2, row.Index).Value)
                    Dim linename As String = GetName(CStr(.Item(3, row.Index).Value))
                    'コンボボックスの値にしたいものはないか
                    If linenumber <> "" AndAlso linename <> "" AndAlso _
                        (SEQ_list.Contains(linenumber) = False OrElse name_list.Contains(linename) = False) Then
                        ' Keyed by row index, so each row appears at most once.
                        ComboDic.Add(row.Index, New ComboItem(linenumber, linename))
                    End If
                End If
            Next
            'コンボボックスのデータ変更(ComboItem用)
            DirectCast(.Columns.Item(2), DataGridViewComboBoxColumn).DataSource = SEQ_list
            DirectCast(.Columns.Item(3), DataGridViewComboBoxColumn).DataSource = name_list
            ' Mono's column DataSource reaches only the cells made after it: the rows there get the lists too.
            For Each row As DataGridViewRow In .Rows
                DirectCast(row.Cells(2), DataGridViewComboBoxCell).DataSource = SEQ_list
                DirectCast(row.Cells(3), DataGridViewComboBoxCell).DataSource = name_list
            Next

            'ComboDicからコンボボックスセルを作って値をいれる
            For Each item In ComboDic
                Dim numberCmb As New DataGridViewComboBoxCell
                Dim nameCmb As New DataGridViewComboBoxCell
                Dim number_list As New List(Of String)(SEQ_list)
                Dim name2_list As New List(Of String)(name_list)
                If number_list.Contains(item.Value.Number) = False Then
                    number_list.Add(item.Value.Number)
                End If
                If name2_list.Contains(item.Value.Name & "   " & item.Value.Number) = False Then
                    name2_list.Add(item.Value.Name & "   " & item.Value.Number)
                End If
                numberCmb.DataSource = number_list
                nameCmb.DataSource = name2_list
                numberCmb.Value = item.Value.Number
                nameCmb.Value = item.Value.Name & "   " & item.Value.Number
                ' The row's existing cell is removed and then replaced with a cell whose own list
                ' contains the row's value, so rows outside the group still show their purchaser.
                .Rows(item.Key).Cells.RemoveAt(2) : .Item(2, item.Key) = numberCmb
                .Rows(item.Key).Cells.RemoveAt(3) : .Item(3, item.Key) = nameCmb
            Next
        End With
        '---------------------------------------
    End Sub
    ''' <summary>
    ''' Group registration needs at least one non-new row with a purchaser number. The loop only
    ''' sets a flag and keeps scanning to the end.
    ''' </summary>
    Private Sub btnGroup_Click(sender As Object, e As EventArgs) Handles btnGroup.Click


        '明細表に購入者が入力されていないと作動しない
        Dim i As Short
        Dim kounyu As Short = 0

        With gvList
            For i = 0 To CShort(.RowCount - 1)
                If .Rows(i).IsNewRow Then
                    Continue For
                ElseIf IsNothing(.Item(2, i).Value) Then
                    Continue For
                End If
                kounyu = 1
            Next
        End With

        If kounyu = 0 Then
            MsgBox("明細表に購入者が入力されていないため、グループ一括登録は使用できません", MsgBoxStyle.Critical, "グループ一括登録エラー")
            Exit Sub
        End If

        '------------------------------------------------------------------------
        '表示時にトランザクション内容が初期化されるため、トランザクションを
        'こちらでコミットする必要はなし

        Dim res As MsgBoxResult = MsgBox("明細表に記載されている購入者を新規のグループとして登録しますか？", MsgBoxStyle.YesNo, "新規グループの登録")

        If res = MsgBoxResult.No Then
            'キャンセル時終了
            Exit Sub
        End If

        '確認が得られたら以下の処理を実行する
        'モーダル表示
        Dim sSeeForm As S_Group1

        sSeeForm = New S_Group1
        ' S_Group1 receives this form as Opener, so it can reach this grid while it is shown
        ' modally.
        sSeeForm.Opener = Me
        sSeeForm.ShowDialog(Me)
        sSeeForm.Dispose()

        'グループのコンボボックス初期化[の続き(データの中身変わってるかも)]
        Me.CmbGroup.Items.Clear()
        Dim group_RS As DAO.Recordset = DB.OpenRecordset("t_グループ一覧")
        'グループ名の表示
        '先に空文字を追加(全員登録時用)
        Me.CmbGroup.Items.Add("")
        While Not group_RS.EOF
            Me.CmbGroup.Items.Add(group_RS.Fields(1).Value)
            group_RS.MoveNext()
        End While
        group_RS.Close()
        '------


    End Sub

    ''' <summary>
    ''' Custom ordering: number and quantity compare as numbers, and other columns compare as
    ''' strings with blanks last.
    ''' </summary>
    Private Sub gvList_SortCompare(sender As Object, e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles gvList.SortCompare
        Dim number1 As Long 'セル１（もしくはその後行を入れ替える時）
        Dim number2 As Long 'セル２（もしくはその前）

        Dim str1 As String
        Dim str2 As String
        'ナンバーと購入数量は数字のみチェック
        Select Case e.Column.Index
            Case 2, 6
                'セル１が空白or文字なら昇順で最大値(Grid下へ)、降順で最小値
                If IsNumeric(e.CellValue1) = False Then
                    ' The grid reverses comparison results for a descending sort. Long.MaxValue in
                    ' ascending order and Long.MinValue in descending order therefore both put
                    ' non-numeric or empty cells at the bottom.
                    number1 = IIf(gvList.SortOrder = SortOrder.Ascending, Long.MaxValue, Long.MinValue)
                Else
                    number1 = CLng(e.CellValue1)
                End If
                '同上
                If IsNumeric(e.CellValue2) = False Then
                    number2 = IIf(gvList.SortOrder = SortOrder.Ascending, Long.MaxValue, Long.MinValue)
                Else
                    number2 = CLng(e.CellValue2)
                End If
                ' Yields 1, 0 or -1, e.g. 12 against 5 gives 1.
                e.SortResult =
                    IIf(number1 > number2, 1, IIf(number1 = number2, 0, -1))
                e.Handled = True
            Case Else
                '空白(NothingまたはDBNull)のセルはNothingとして比較する
                If IsDBNull(e.CellValue1) OrElse IsNothing(e.CellValue1) Then
                    str1 = Nothing
                Else
                    str1 = CStr(e.CellValue1)
                End If
                If IsDBNull(e.CellValue2) OrElse IsNothing(e.CellValue2) Then
                    str2 = Nothing
                Else
                    str2 = CStr(e.CellValue2)
                End If


                '昇順
                If gvList.SortOrder = SortOrder.Ascending Then
                    '両方ないならイーブン、空白は下へ
                    If IsNothing(str1) AndAlso IsNothing(str2) Then
                        e.SortResult = 0
                        e.Handled = True
                    ElseIf IsNothing(str1) Then
                        ' In ascending order a blank first value sorts after the other value.
                        e.SortResult = 1
                        e.Handled = True
                    ElseIf IsNothing(str2) Then
                        e.SortResult = -1
                        e.Handled = True
                    Else
                        e.SortResult = String.Compare(str1, str2)
                        e.Handled = True
                    End If
                Else '降順
                    '空白なら上に来るので符号を逆にする
                    If IsNothing(str1) AndAlso IsNothing(str2) Then
                        e.SortResult = 0
                        e.Handled = True
                    ElseIf IsNothing(str1) Then
                        ' The sign is flipped for descending order so that the grid's own reversal
                        ' still leaves blanks at the bottom.
                        e.SortResult = -1
                        e.Handled = True
                    ElseIf IsNothing(str2) Then
                        e.SortResult = 1
                        e.Handled = True
                    Else
                        e.SortResult = String.Compare(str1, str2)
                        e.Handled = True
                    End If
                End If
        End Select
        '行数を自動で入力
        Dim i As Integer
        ' Runs on every comparison and rewrites column 0 by row position; the numbers do not
        ' travel with the rows.
        For i = 0 To gvList.RowCount - 1
            gvList.Item(0, i).Value = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Drops the detail table, clears columns 8 to 11 of the opener's current row, lowers myMeisai2
    ''' and closes the form. With no table name it only closes.
    ''' </summary>
    Private Sub CmdMeisaiDelete_Click(sender As Object, e As EventArgs) Handles CmdMeisaiDelete.Click
        If MsgBox("明細表を削除します。よろしいですか？", MsgBoxStyle.YesNo, "明細表の削除") = MsgBoxResult.No Then
            'Noもしくはウィンドウ×ボタンを押し、閉じる

            Exit Sub
        End If
        MsgBox("削除を続けます。" & vbCr & "削除後、必ず保存をしてください。", , "明細表の削除の続行")

        If Me.lblTable.Text <> "" Then
            ' The table is dropped immediately and without a further prompt, after the two
            ' messages above.
            DB.TableDefs.Delete(Me.lblTable.Text)
            Dim adtHyou As S_hyou = CType(Opener, S_hyou)
            adtHyou.gvList(8, adtHyou.gvList.CurrentCell.RowIndex).Value = ""
            adtHyou.gvList(9, adtHyou.gvList.CurrentCell.RowIndex).Value = ""
            adtHyou.gvList(10, adtHyou.gvList.CurrentCell.RowIndex).Value = ""
            adtHyou.gvList(11, adtHyou.gvList.CurrentCell.RowIndex).Value = ""
            myMeisai2 = myMeisai2 - 1

        End If

        Me.Close()
    End Sub

    '業者入力制限
    Private Sub tboxGyousya_KeyPress(ByVal eventSender As Object, ByVal EventArgs As System.Windows.Forms.KeyPressEventArgs) Handles tboxGyousya.KeyPress
        ' Enter moves the focus to the next control, and Handled stops the key from reaching the
        ' text box.
        If EventArgs.KeyChar = ControlChars.Cr Then
            Me.SelectNextControl(eventSender, True, True, True, True)
            EventArgs.Handled = True
        End If
    End Sub

    Private Sub tboxGyousya_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxGyousya.Leave
        Dim lenb As Integer = VBStrings.LenB(tboxGyousya.Text)

        ' 84 is the limit checked through LenB, matching the message's 42 full-width characters at
        ' two per character. The text is left as typed and the focus goes back to the box.
        If lenb > 84 Then
            MsgBox("制限文字数を超えています。" & vbLf & "全角４２文字以内で入力してください。", , "文字数オーバー")
            tboxGyousya.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub tboxAddr_KeyPress(ByVal eventSender As Object, ByVal EventArgs As System.Windows.Forms.KeyPressEventArgs) Handles tboxAddr.KeyPress
        ' Same Enter-to-next-control handling as the dealer name box.
        If EventArgs.KeyChar = ControlChars.Cr Then
            Me.SelectNextControl(eventSender, True, True, True, True)
            EventArgs.Handled = True
        End If
    End Sub
    Private Sub tboxAddr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tboxAddr.Leave
        Dim lenb As Integer = VBStrings.LenB(tboxAddr.Text)

        ' Limit 88 matches the message's 44 full-width characters.
        If lenb > 88 Then
            MsgBox("制限文字数を超えています。" & vbLf & "全角４４文字以内で入力してください。", , "文字数オーバー")
            tboxAddr.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub gvList_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gvList.DataError
        ' Cancels every grid data error, such as a combo value that is not in its list, so no
        ' default error dialog appears and the value stays in place.
        e.Cancel = True
    End Sub
#End Region

#Region "ComboItem&WndProc"

    ''' <summary>
    ''' Number and name pair for one grid row, used while combo lists are rebuilt.
    ''' </summary>
    Private Structure ComboItem
        Public Number As String
        Public Name As String

        Public Sub New(ByVal nu As String, ByVal na As String)
            Me.Number = nu
            Me.Name = na
        End Sub
    End Structure

    ''' <summary>
    ''' True from the close-box click until the queued reset runs; while it is set, an incoming
    ''' WM_CLOSE is dropped.
    ''' </summary>
    Private closeBoxAsked As Boolean

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Const WM_SYSCOMMAND As Int32 = &H112
        Const SC_CLOSE As Int32 = &HF060
        Const WM_CLOSE As Int32 = &H10
        If m.Msg = WM_SYSCOMMAND Then
            ' The low four bits of wParam are masked off before comparing with SC_CLOSE, because
            ' the system uses those bits internally.
            If (m.WParam.ToInt64() And &HFFF0) = SC_CLOSE Then
                '閉じるボタンが押されました
                '戻るボタンをクリックする
                Me.CmdReturn.PerformClick()

                ' Returning without calling the base handler stops the default close, so the
                ' confirmation in CmdReturn decides. Under Mono the window manager's WM_CLOSE
                ' follows at once: it is skipped too, until the queue moves on.
                If Not Me.IsDisposed Then closeBoxAsked = True : Me.BeginInvoke(New MethodInvoker(Sub() closeBoxAsked = False))
                Return
            End If
        End If
        ' A WM_CLOSE arriving while the flag is set is swallowed once and clears the flag; every
        ' other message goes to the base handler.
        If m.Msg = WM_CLOSE AndAlso closeBoxAsked Then closeBoxAsked = False : Return
        MyBase.WndProc(m)
    End Sub



#End Region

End Class
