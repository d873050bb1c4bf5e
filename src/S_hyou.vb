' Edits one month's summary sheet of purchasers in the grid gvList, backed by the DAO table named
' by myTable. Load fills the header labels from t_登録番号一覧 and builds purchaser-number and name
' combo columns from GetKounyuSQL. It then reads the stored rows and fills name, address, phone
' and union for each row from the purchaser master. Save, the detail button and the two navigation
' buttons all run the same per-row check, empty and refill the table from the grid, and write
' myMeisai into the matching t_総括表一覧 row. Print copies the grid into p_総括表, padded to whole pages
' of eleven, and one header row into p_総括表ヘッダ before showing S_view1. Shared module values
' (myTable, myYear, myMonth, myTouroku, myMeisai, myMeisai2, myR, myC, myForm) carry state to and
' from the other forms.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class S_hyou
    Inherits BaseForm
    '============================================================================================
    ' A43_S_hyou
    '============================================================================================

    '============================================================================================
    ' ユーザー定義
    '============================================================================================
    Public Opener As System.Windows.Forms.Form

#Region "アップグレード ウィザードのサポート コード"
    ''' <summary>
    ''' Shared default instance handed out by DefInstance; the Get replaces it when it is missing or
    ''' disposed, so showing the form again after it was closed yields a fresh form whose Load runs
    ''' again.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As S_hyou
    ''' <summary>
    ''' True only while DefInstance's Get is constructing a form, so the constructor adopts exactly
    ''' that instance as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' A new form becomes the default only when none exists yet, and then only if DefInstance is
    ''' building it or this type declares the assembly's entry point; any other instance is created
    ''' without touching the shared field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Assembly.EntryPoint can be Nothing, for example when the assembly is loaded by
                ' another host; the resulting exception is swallowed, and the form is then simply
                ' not adopted as the default.
                Try
                    'スタートアップ フォームの場合、最初に作成されたインスタンスを既定のインスタンスにする
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

	''' <summary>
	''' Lazily creates the default form; reading it after the form was closed and disposed builds a
	''' new one, so callers never receive a disposed form.
	''' </summary>
	Public Shared Property DefInstance() As S_hyou
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New S_hyou()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As S_hyou)
			' Assigning Nothing discards the default, and the next Get builds a new form.
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

#Region "一括入力"
    ' ------------------------- '
    ' 一括入力                          '
    ' ------------------------- '
    Private Sub CmdAll_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdAll.Click
        Dim res As Object
        Dim r As DAO.Recordset
        Dim i, j As Short

        ' Only Yes continues; any other answer leaves the grid and the database untouched, as the
        ' Else branch does.
        res = MsgBox("一括入力の画面へ移る前に現在の内容を保存します。" & vbLf _
                    & "よろしいですか？" & vbLf _
                    & "保存して移動する場合は【はい】" & vbLf _
                    & "移動しない場合は【いいえ】" & vbLf _
                    & "をクリックしてください。", vbYesNo, "入力データの保存の確認")
        If res = MsgBoxResult.Yes Then

            With gvList
                .ClearSelection()
                'データチェック
                For i = 0 To .RowCount - 1
                    ' The placeholder row at the bottom of the grid is never checked or saved,
                    ' here or in any of the other save paths.
                    If Not .Rows(i).IsNewRow Then
                        ' Every column from 1 upward is visited, but only the day, number and
                        ' quantity columns (1, 2, 7) and the name, address and phone columns (3,
                        ' 4, 5) are tested; the first failing cell is selected and the handler
                        ' returns before anything is written.
                        For j = 1 To .ColumnCount - 1
                            Select Case j
                                Case 1, 2, 7 '日付、Ｎｏ、購入者数量
                                    ' A cell that was never given a value holds Nothing, while a
                                    ' cleared or loaded-empty cell may hold DBNull; both count as
                                    ' missing.
                                    If IsNothing(.Item(j, i).Value) Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    ElseIf IsDBNull(.Item(j, i).Value) Then '値がなかったら
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    ElseIf IsNumeric(.Item(j, i).Value) AndAlso .Item(j, i).Value = 0 Then
                                        MsgBox("０（ゼロ）と入力されています。ご確認ください。", , "入力エラー")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    End If
                                Case 3, 4, 5 '氏名、所在地、電話番号
                                    ' VB string comparison treats Nothing as equal to "", so a
                                    ' never-filled name, address or phone cell is also reported as
                                    ' missing.
                                    If .Item(j, i).Value = "" Then '値がなかったら
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    End If
                            End Select
                        Next j
                    End If
                Next i

                '上記が全てOKであればデータを保存
                DB.Execute("DELETE * FROM [" & myTable & "];")
                ' Opening by table name gives a recordset that accepts AddNew for every grid row.
                r = DB.OpenRecordset(myTable)
                For i = 0 To .Rows.Count - 1
                    If Not .Rows(i).IsNewRow Then
                        r.AddNew()
                        r.Fields("日付").Value = .Item(1, i).Value
                        r.Fields("SEQ_購入者").Value = .Item(2, i).Value
                        ' The name cell holds the combo text built as name, three spaces and
                        ' purchaser number; it passes through GetName before being stored.
                        r.Fields("氏名").Value = GetName(.Item(3, i).Value)
                        r.Fields("所在地").Value = .Item(4, i).Value
                        r.Fields("電話番号").Value = .Item(5, i).Value
                        r.Fields("所属農林漁協等組合名").Value = .Item(6, i).Value
                        r.Fields("購入数量").Value = .Item(7, i).Value
                        ' Convert.ToString turns Nothing and DBNull into "", so rows without a
                        ' detail flag skip the four detail fields, and those fields are left
                        ' unset.
                        If Convert.ToString(.Item(8, i).Value).Contains("あり") Then
                            r.Fields("明細の有無").Value = "あり"
                            r.Fields("明細テーブル名").Value = .Item(9, i).Value
                            r.Fields("明細氏名").Value = .Item(10, i).Value
                            r.Fields("明細住所").Value = .Item(11, i).Value
                        End If
                        ' The argument 1 is DAO's regular update type, which commits the new
                        ' record right away.
                        r.Update(1)
                    End If
                Next
                r.Close()
            End With

            '明細の保存
            r = DB.OpenRecordset("SELECT * FROM(t_総括表一覧) WHERE 作成年=" & myYear & " AND 作成月=" & myMonth & " AND 登録番号='" & Replace(myTouroku, "'", "''") & "';")
            r.Edit()
            ' myMeisai2 is not touched here; only CmdSave copies myMeisai into it.
            r.Fields("明細").Value = myMeisai
            r.Update(1)
            r.Close()

            MsgBox("データの保存が完了しました。" & vbLf & "一括入力画面へと移動します。", , "データ保存の確認")

            ' The default S_hyou2 is shown before this form closes.
            S_hyou2.DefInstance.Show()
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub
#End Region

#Region "行の削除"
    ' ------------------------- '
    ' 行の削除                          '
    ' ------------------------- '
    Private Sub CmdDelete_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdDelete.Click
        ' Answering No returns before any row is gathered or removed.
        If MsgBox("選択されたデータを削除してもよろしいですか？", vbYesNo, "データの削除") = vbNo Then Exit Sub
        Dim i As Short
        ' Rows are collected from the selected cells; a row with several selected cells is added
        ' only once because of the Contains check.
        Dim rowList As New List(Of DataGridViewRow)

        Dim j As Long
        Dim k As Short

        '選択されたセルの行を追加
        With gvList
            For Each c As DataGridViewCell In .SelectedCells
                ' The placeholder row is never collected, even when one of its cells is selected.
                If .Rows(c.RowIndex).IsNewRow Then
                    Continue For
                End If
                If Not rowList.Contains(.Rows(c.RowIndex)) Then
                    rowList.Add(.Rows(c.RowIndex))
                End If
            Next
        End With
        '明細が含まれる行があるのならば警告を発する
        'まず警告を1度だけ発する
        For Each r As DataGridViewRow In rowList
            ' Only the first row with details asks for confirmation: Yes breaks out so later
            ' detail rows are not asked again, and No returns before anything is removed.
            If Convert.ToString(gvList.Item(8, r.Index).Value).Contains("あり") Then
                If MsgBox("削除される行のデータには明細が含まれています。" & vbCr _
                          & "このまま削除を続けますと元に戻すことはできません。" & vbCr _
                          & "処理を続けますか？", vbYesNo, "削除の確認") = vbYes Then
                    MsgBox("削除を続けます。" & vbCr _
                           & "削除後、必ず保存をしてください。", , "削除の続行")
                    Exit For
                Else
                    MsgBox("削除を中止します。", , "削除の中止")
                    Exit Sub
                End If
            End If
        Next r

        '実際にデータを削除
        For Each r As DataGridViewRow In rowList
            ' For a detail row, the table named in hidden column 9 is dropped and myMeisai2 is
            ' lowered by one, so it no longer equals myMeisai and CmdReturn refuses to leave until
            ' CmdSave resyncs them.
            If Convert.ToString(gvList.Item(8, r.Index).Value).Contains("あり") Then
                ' Dropping the TableDef takes effect in the database at once, independent of any
                ' later save, which is why the warning says it cannot be undone.
                DB.TableDefs.Delete(CType(gvList.Item(9, r.Index).Value, String))
                myMeisai2 -= 1
            End If
            If r.IsNewRow = False Then
                gvList.Rows.Remove(r)
            End If
        Next
        'SEQの再採番
        With gvList
            ' SEQ is rewritten as 1..n over all rows including the placeholder; for example, after
            ' the middle of three rows is deleted the rest read 1, 2 and the placeholder 3.
            For i = 0 To .Rows.Count - 1
                .Item(0, i).Value = i + 1
            Next i
        End With

        ' j accumulates the quantity total, and k counts rows whose quantity is non-zero.
        j = 0 : k = 0
        'フッター領域の合計を更新
        For i = 0 To gvList.RowCount - 1
            '購入数量の合計
            j += If(IsDBNull(gvList.Item(7, i).Value), 0, CType(gvList.Item(7, i).Value, Long))
            '登録件数（購入数量がある行の数）
            If Not IsDBNull(gvList.Item(7, i).Value) Then
                ' The placeholder's quantity is Nothing, which is not DBNull and converts to 0, so
                ' it adds nothing and is not counted.
                If CType(gvList.Item(7, i).Value, Long) <> 0 Then k += 1
            End If
        Next
        'フッター領域に反映
        LblKei.Text = j.ToString("#,0")
        ' A zero total shows a count of 0 even when rows exist; for example, quantities 100 and
        ' -100 give total 0 and count 0, not 2.
        If j = 0 Then
            lblTourokuKensuu.Text = CStr(0)
        Else
            lblTourokuKensuu.Text = CStr(k)
        End If
    End Sub
#End Region

#Region "行の挿入"
    ' ------------------------- '
    ' 行の挿入                          '
    ' ------------------------- '
    Private Sub CmdInsert_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdInsert.Click
        Dim i As Short
        With gvList '行の挿入
            ' Rows.Add appends a blank row at the end, just above the placeholder, not at the
            ' current cell.
            .Rows.Add()
        End With
        With gvList 'SEQの再採番
            ' Numbering restarts from 1 so the new row and the placeholder get the next numbers.
            For i = 0 To .RowCount - 1
                .Item(0, i).Value = i + 1
            Next
        End With
    End Sub
#End Region

#Region "新規購入者情報入力"
    ' ------------------------- '
    ' 新規購入者情報入力                '
    ' ------------------------- '
    Private Sub CmdKounyu_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdKounyu.Click
        Dim res As Object
        Dim r As DAO.Recordset
        Dim i, j As Integer

        ' Three answers: Yes saves and then opens the new-purchaser form, No opens it without
        ' saving, and Cancel stays here.
        res = MsgBox("新規購入者入力画面へ移る前に現在の内容を保存します。" & vbLf _
                    & "よろしいですか？" & vbLf _
                    & "保存して移動する場合は【はい】" & vbLf _
                    & "保存しないで移動する場合は【いいえ】" & vbLf _
                    & "移動しない場合は【キャンセル】" & vbLf _
                    & "をクリックしてください。", vbYesNoCancel, "入力データの保存の確認")

        If res = MsgBoxResult.Yes Then

            '総括表から総括表テーブルへの保存
            With gvList
                'データチェック
                For i = 0 To .RowCount - 1
                    ' Clearing the selection before each row leaves only the failing cell, if any,
                    ' selected.
                    .ClearSelection()
                    If Not .Rows(i).IsNewRow Then
                        For j = 1 To .ColumnCount - 1
                            Select Case j
                                Case 1, 2, 7 '日付、Ｎｏ、購入者数量
                                    If IsNothing(.Item(j, i).Value) Then
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    ElseIf IsDBNull(.Item(j, i).Value) Then '値がなかったら
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    ElseIf IsNumeric(.Item(j, i).Value) AndAlso CLng(.Item(j, i).Value) = 0 Then
                                        MsgBox("０（ゼロ）と入力されています。ご確認ください。", , "入力エラー")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    End If
                                Case 3, 4, 5 '氏名、所在地、電話番号
                                    If .Item(j, i).Value = "" Then '値がなかったら
                                        MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                        .Item(j, i).Selected = True
                                        Exit Sub
                                    End If
                            End Select
                        Next j
                    End If
                Next i

                '購入者情報保存（総括表テーブル）
                r = DB.OpenRecordset(myTable)
                ' Deleting through the recordset row by row leaves the table empty, the same end
                ' state the other save paths reach with a DELETE statement.
                Do Until r.EOF
                    r.Delete()
                    r.MoveNext()
                Loop
                r.Close()

                r = DB.OpenRecordset(myTable)
                For i = 0 To .RowCount - 1
                    If Not .Rows(i).IsNewRow Then
                        r.AddNew()
                        r.Fields("日付").Value = .Item(1, i).Value
                        r.Fields("SEQ_購入者").Value = .Item(2, i).Value
                        r.Fields("氏名").Value = GetName(.Item(3, i).Value)
                        r.Fields("所在地").Value = .Item(4, i).Value
                        r.Fields("電話番号").Value = .Item(5, i).Value
                        r.Fields("所属農林漁協等組合名").Value = .Item(6, i).Value
                        r.Fields("購入数量").Value = .Item(7, i).Value
                        ' Rows loaded with no detail hold "..." in column 8, which is not empty,
                        ' so "..." is stored as 明細の有無 for them; rows added after load hold
                        ' Nothing, which equals "" and skips the detail fields.
                        If .Item(8, i).Value <> "" Then
                            r.Fields("明細の有無").Value = .Item(8, i).Value
                            r.Fields("明細テーブル名").Value = .Item(9, i).Value
                            r.Fields("明細氏名").Value = .Item(10, i).Value
                            r.Fields("明細住所").Value = .Item(11, i).Value
                        End If
                        r.Update(1)
                    End If
                Next i
                r.Close()
                r = Nothing

            End With

            '明細の保存
            r = DB.OpenRecordset("SELECT * FROM(t_総括表一覧) WHERE 作成年=" & myYear & " AND 作成月=" & myMonth & " AND 登録番号='" & Replace(myTouroku, "'", "''") & "';")
            r.Edit()
            r.Fields("明細").Value = myMeisai
            r.Update(1)
            r.Close()

            MsgBox("データの保存が完了しました。" & vbLf & "新規購入者入力画面へと移動します。", , "データ保存の確認")

            ' myForm records this form's name on both the Yes and No paths before K_shinki is
            ' shown; this form stays open.
            myForm = Me.Name
            K_shinki.DefInstance.Show()

        ElseIf res = MsgBoxResult.No Then
            myForm = Me.Name
            K_shinki.DefInstance.Show()

        ElseIf res = MsgBoxResult.Cancel Then
            Exit Sub

        End If
    End Sub
#End Region

#Region "総括表の印刷"
    ' ------------------------- '
    ' 総括表の印刷                      '
    ' ------------------------- '
    Private Sub CmdPrint_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdPrint.Click
        Dim p As DAO.Recordset
        Dim i, j As Short '総括表印刷テーブル
        Dim k, l, m, n As Short
        Dim s As DAO.Recordset
        Dim preview As S_view1

        With gvList
            ' When the first row is the placeholder the grid has no data, so the cursor goes to
            ' its day cell in edit mode instead of printing.
            If .Rows(0).IsNewRow Then
                MsgBox("データがありません。", , "未入力データの確認")
                .Item(1, 0).Selected = True
                .BeginEdit(True)
                Exit Sub
            End If
            .ClearSelection()
            'データチェック
            For j = 0 To .RowCount - 1
                If Not .Rows(j).IsNewRow Then
                    For k = 1 To .ColumnCount - 1
                        Select Case k
                            Case 1, 2, 7 '日付、Ｎｏ、購入者数量
                                If IsNothing(.Item(k, j).Value) Then
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(k, j).Selected = True
                                    Exit Sub
                                ElseIf IsDBNull(.Item(k, j).Value) Then '値がなかったら
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(k, j).Selected = True
                                    Exit Sub
                                ElseIf IsNumeric(.Item(k, j).Value) AndAlso CLng(.Item(k, j).Value) = 0 Then
                                    MsgBox("０（ゼロ）と入力されています。ご確認ください。", , "入力エラー")
                                    .Item(k, j).Selected = True
                                    Exit Sub
                                End If
                            Case 3, 4, 5 '氏名、所在地、電話番号
                                If .Item(k, j).Value = "" Then '値がなかったら
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(k, j).Selected = True
                                    Exit Sub
                                End If
                        End Select
                    Next k
                End If
            Next j
        End With

        '総括表印刷テーブル作成
        DB.Execute("DELETE * FROM p_総括表;")
        ' m counts the data rows copied into the print table and drives the page padding below.
        m = 0
        p = DB.OpenRecordset("p_総括表")
        With gvList
            For i = 0 To .RowCount - 1
                If Not .Rows(i).IsNewRow Then
                    m += 1
                    p.AddNew()
                    ' Data rows take the 0-based grid index as Print SEQ while padding rows
                    ' continue from m+1; with three data rows that gives 0, 1, 2, then 4 through
                    ' 11.
                    p.Fields("Print SEQ").Value = i '相殺
                    '日付
                    If Not IsDBNull(.Item(1, i).Value) Then
                        p.Fields("日付").Value = .Item(1, i).Value
                    End If
                    '氏名
                    If Len(.Item(3, i).Value) <> 0 Then
                        ' Each text is cut with Mid to a fixed length (26 for the name, 42 for the
                        ' address, 20 for the phone, 18 for the union), so a longer entry prints
                        ' only its first characters.
                        p.Fields("氏名").Value = Mid(GetName(.Item(3, i).Value), 1, 26)
                    End If
                    '所在地
                    If Len(.Item(4, i).Value) <> 0 Then
                        p.Fields("所在地").Value = Mid(.Item(4, i).Value, 1, 42)
                    End If
                    '電話番号
                    If Len(.Item(5, i).Value) <> 0 Then
                        p.Fields("電話番号").Value = Mid(.Item(5, i).Value, 1, 20)
                    End If
                    '所属農林漁協等組合名
                    If Not IsDBNull(.Item(6, i).Value) Then
                        p.Fields("所属農林漁協等組合名").Value = Mid(.Item(6, i).Value, 1, 18)
                    End If
                    '購入数量
                    If Not IsDBNull(.Item(7, i).Value) Then
                        p.Fields("購入数量").Value = .Item(7, i).Value
                    End If
                    p.Update(1)
                End If
            Next i
        End With

        ' The print table is padded to a multiple of eleven rows with blank rows; for example, 15
        ' data rows give a remainder of 4, so 7 blanks are added for 22, while 22 data rows get
        ' none.
        l = m Mod 11
        If l <> 0 Then
            For n = m + 1 To m + (11 - l)
                p.AddNew()
                p.Fields("Print SEQ").Value = n '相殺
                p.Update(1)
            Next n
        End If
        p.Close()
        p = Nothing

        '総括表印刷ヘッダテーブル作成
        'p_総括表ヘッダテーブルの作成
        DB.Execute("DELETE * FROM p_総括表ヘッダ;")
        ' The header table is emptied and given exactly one row for each print.
        p = DB.OpenRecordset("p_総括表ヘッダ")
        p.AddNew()
        '県コード
        p.Fields("県コード").Value = Mid(LblTouroku.Text, 1, 2)
        '業者番号
        p.Fields("業者番号").Value = Mid(LblTouroku.Text, 4, 4)
        '元売コード
        p.Fields("元売コード").Value = Mid(LblTouroku.Text, 9, 2)
        '処理年月(元号年月)
        s = DB.OpenRecordset("SELECT TOP 1 * FROM(t_元号) WHERE 年月 <= #" & CStr(CDate(LblYear.Text & "/" & LblMonth.Text & "/1")) & "# ORDER BY 年月 DESC;")
        ' The era row is the latest t_元号 entry whose 年月 is on or before the first of the sheet's
        ' month; the era year is the sheet year minus that row's starting year plus one, so a
        ' sheet two years after the era began gives 3 and the starting year itself gives 1.
        Dim pYear As String = CStr(CInt(LblYear.Text) - CInt(Mid(CStr(s.Fields("年月").Value), 1, 4)) + 1)
        ' The first year of an era is written as 元 instead of 1.
        If pYear = "1" Then
            pYear = "元"
        End If
        ' StrConv Wide turns the digits full-width, so year 3 and month 4 appear as ３ and ４
        ' between the era name and the 年 and 月 markers.
        p.Fields("処理年月").Value = s.Fields("元号").Value & StrConv(pYear, VbStrConv.Wide) & "年" & StrConv(LblMonth.Text, VbStrConv.Wide) & "月"

        '日付欄
        p.Fields("日付欄").Value = s.Fields("元号").Value
        s.Close()
        s = Nothing
        '元売（最後に選択した元売）
        p.Fields("元売").Value = LblMotouri.Text
        '直近供給先
        If Not IsDBNull(lblCyokukin.Text) Then
            ' The supply-target text is cut to 24 characters, matching the other fixed-width
            ' header fields.
            p.Fields("直近供給先").Value = Mid(lblCyokukin.Text, 1, 24)
        End If
        '販売業者住所
        p.Fields("販売業者住所").Value = Mid(lblAdr.Text, 1, 48)
        '販売業者氏名
        p.Fields("販売業者氏名").Value = Mid(LblJigyousyo.Text, 1, 30)
        p.Update(1)
        p.Close()
        p = Nothing

        '総括表印刷起動
        preview = New S_view1
        ' S_view1 opens modally only after both print tables are fully written and closed, and it
        ' is disposed once the user closes it.
        preview.ShowDialog()
        preview.Dispose()
    End Sub
#End Region

#Region "総括表作成入力終了（戻る）"
    ' ------------------------- '
    ' 総括表作成入力終了（戻る）          '
    ' ------------------------- '
    Private Sub CmdReturn_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdReturn.Click
        ' No keeps the form open; Yes still has to pass the detail-count check below.
        If MsgBox("保存はされましたか？" & vbLf _
                  & "新たに入力されたデータ、または修正されたデータがあった場合は" & vbLf _
                  & "必ず保存ボタンをクリックしてください。" & vbLf _
                  & "総括表の入力を終了してもいいですか？", vbYesNo, "入力終了の確認") = vbNo Then Exit Sub
        'ここで明細の変更をしていれば保存ボタンを押させる
        If myMeisai <> myMeisai2 Then
            ' myMeisai2 is brought back to myMeisai only by CmdSave, so after a detail-row
            ' deletion, or any other change to either value, the user must save before leaving.
            MsgBox("明細が追加されているようですので、保存ボタンをクリックしてください。")
            Exit Sub
        End If
        ' The list form's default instance is shown and this form is closed.
        S_List.DefInstance.Show()
        Me.Close()
    End Sub
#End Region

#Region "総括表内容の保存"
    ' ------------------------- '
    ' 総括表内容の保存                  '
    ' ------------------------- '
    Private Sub CmdSave_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdSave.Click
        ' Nothing is checked or written unless the user answers Yes.
        If MsgBox("総括表を保存してもよろしいですか？", vbYesNo, "データの保存") = vbNo Then Exit Sub

        Dim i, j As Short
        Dim r As DAO.Recordset

        With gvList
            ' An empty grid (only the placeholder row) is refused and the day cell of the
            ' placeholder is put into edit mode.
            If .Rows(0).IsNewRow Then
                MsgBox("データがありません。", , "未入力データの確認")
                .Item(1, 0).Selected = True
                .BeginEdit(True)
                Exit Sub
            End If
            .ClearSelection()
            'データチェック
            For i = 0 To .RowCount - 1
                If Not .Rows(i).IsNewRow Then
                    For j = 1 To .ColumnCount - 1
                        Select Case j
                            Case 1, 2, 7 '日付、Ｎｏ、購入者数量
                                If IsNothing(.Item(j, i).Value) Then
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                ElseIf IsDBNull(.Item(j, i).Value) Then '値がなかったら
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                ElseIf IsNumeric(.Item(j, i).Value) AndAlso CLng(.Item(j, i).Value) = 0 Then
                                    MsgBox("０（ゼロ）と入力されています。ご確認ください。", , "入力エラー")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                End If
                            Case 3, 4, 5 '氏名、所在地、電話番号
                                If .Item(j, i).Value = "" Then '値がなかったら
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                End If
                        End Select
                    Next
                End If
            Next i

            '総括表の内容を保存
            DB.Execute("DELETE * FROM [" & myTable & "];")
            ' After the DELETE, every non-new grid row is appended in display order.
            r = DB.OpenRecordset(myTable)
            For i = 0 To .RowCount - 1
                If Not .Rows(i).IsNewRow Then
                    r.AddNew()
                    r.Fields("日付").Value = .Item(1, i).Value
                    r.Fields("SEQ_購入者").Value = .Item(2, i).Value
                    r.Fields("氏名").Value = GetName(.Item(3, i).Value)
                    r.Fields("所在地").Value = .Item(4, i).Value
                    r.Fields("電話番号").Value = .Item(5, i).Value
                    r.Fields("所属農林漁協等組合名").Value = .Item(6, i).Value
                    r.Fields("購入数量").Value = .Item(7, i).Value
                    ' Any non-empty column 8 value, including the "..." placed on rows without
                    ' details at load, is copied with the three hidden detail columns.
                    If .Item(8, i).Value <> "" Then
                        r.Fields("明細の有無").Value = .Item(8, i).Value
                        r.Fields("明細テーブル名").Value = .Item(9, i).Value
                        r.Fields("明細氏名").Value = .Item(10, i).Value
                        r.Fields("明細住所").Value = .Item(11, i).Value
                    End If
                    r.Update(1)
                End If
            Next
            r.Close()
            r = Nothing
        End With

        '明細の保存
        r = DB.OpenRecordset("Select * FROM(t_総括表一覧) WHERE 作成年= " & myYear & " And 作成月 = " & myMonth & " And 登録番号 ='" & Replace(myTouroku, "'", "''") & "';")
        ' Edit assumes the t_総括表一覧 row for this year, month and registration number exists.
        r.Edit()
        r.Fields("明細").Value = myMeisai
        ' Syncing myMeisai2 here is what lets CmdReturn's detail-count check pass after a save.
        myMeisai2 = myMeisai
        r.Update(1)
        r.Close()

        MsgBox("データを保存しました。", , "データの保存の確認")

    End Sub
#End Region

#Region "データグリッドビュー内容列の指定"
    ' --------------------------------------------- '
    ' データグリッドビュー内容列の指定                   '
    ' --------------------------------------------- '
    Private Sub S_hyou_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim s As DAO.Recordset
        Dim i, k As Short

        ' The header labels come from shared values, so those values must be set before the form
        ' loads; CmdPrint later reads them back from the labels.
        LblTouroku.Text = myTouroku
        LblYear.Text = CStr(myYear)
        LblMonth.Text = CStr(myMonth)
        LblInputer.Text = myInputer

        ' The registration row is chosen by number and the new/old flag, which is concatenated
        ' unquoted; the first matching row supplies the labels, so at least one must exist.
        s = DB.OpenRecordset("SELECT 名称, 系列名, 直近供給先, 所在地 FROM(t_登録番号一覧) WHERE (((登録番号)='" & Replace(myTouroku, "'", "''") & "') and (新旧フラグ=" & myNewOldFlag & "));")
        LblJigyousyo.Text = CStr(s.Fields("名称").Value)
        LblMotouri.Text = CStr(s.Fields("系列名").Value)
        ' Only 直近供給先 is null-checked; 名称, 系列名 and 所在地 go straight through CStr, which throws on
        ' DBNull, so those fields must hold values.
        If IsDBNull(s.Fields("直近供給先").Value) Then
            lblCyokukin.Text = ""
        Else
            lblCyokukin.Text = CStr(s.Fields("直近供給先").Value)
        End If
        lblAdr.Text = CStr(s.Fields("所在地").Value)
        s.Close()

        With gvList
            'データグリッドビューの設定
            .ColumnCount = 12 '列数の指定
            .RowCount = 1 '行数の指定

            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter '各列の見出しの位置指定
            .Font = New Font("MS UI Gothic", CSng(9)) 'フォントの指定

            ' The day column is typed as Integer and limited to two characters, so at most two
            ' digits can be typed.
            .Columns(1).ValueType = GetType(Integer) '型を数値に指定
            CType(.Columns(1), DataGridViewTextBoxColumn).MaxInputLength = 2 '入力した文字列の長さの指定
            .Columns(2).ValueType = GetType(Integer) '型を数値に指定
            .Columns(7).ValueType = GetType(Integer) '型を数値に指定

            .Columns(0).HeaderText = "SEQ" '各列の見出しを指定
            .Columns(1).HeaderText = "日付"
            .Columns(2).HeaderText = "Ｎｏ"
            ' Naming the text columns lets Columns.Remove find them by name after the replacement
            ' combo and button columns are inserted in front of them.
            .Columns(2).Name = "Ｎｏ" '各内容列の名前を指定
            .Columns(3).HeaderText = "氏名"
            .Columns(3).Name = "氏名" '各内容列の名前を指定
            .Columns(4).HeaderText = "所在地"
            .Columns(5).HeaderText = "電話番号"
            .Columns(6).HeaderText = "所属農林漁協等組合名"
            .Columns(7).HeaderText = "購入数量（㍑）"
            .Columns(8).HeaderText = "明細の有無"
            .Columns(8).Name = "明細の有無" '各内容列の名前を指定
            .Columns(9).HeaderText = "明細テーブル名"
            .Columns(10).HeaderText = "明細氏名"
            .Columns(11).HeaderText = "明細住所"

            .Columns(0).ReadOnly = True '列を読み取り専用にする
            .Columns(4).ReadOnly = True
            .Columns(5).ReadOnly = True
            .Columns(6).ReadOnly = True

            .Columns(0).Frozen = True '列を固定する
            .Columns(0).DefaultCellStyle.BackColor = SystemColors.Control '列の色を指定

            ' The number column becomes a combo: the new column is inserted at index 2, which
            ' pushes the old one to 3; the old one is removed by name; and only then is the new
            ' column given that name so Remove cannot hit it.
            Dim inputCombo2 As New DataGridViewComboBoxColumn '追加する列の作成
            inputCombo2.HeaderText = .Columns(2).HeaderText
            inputCombo2.ValueType = GetType(String)
            .Columns.Insert(2, inputCombo2)
            .Columns.Remove("Ｎｏ")    '削除する列
            inputCombo2.Name = "Ｎｏ"

            CType(.Columns(2), DataGridViewComboBoxColumn).Items.Add(1I)


            Dim inputCombo3 As New DataGridViewComboBoxColumn '追加する列の作成
            inputCombo3.HeaderText = .Columns(3).HeaderText
            inputCombo3.ValueType = GetType(String)
            .Columns.Insert(3, inputCombo3)
            .Columns.Remove("氏名")    '削除する列
            inputCombo3.Name = "氏名"

            ' The detail column becomes a button column that shows "..." on every cell unless a
            ' cell turns off UseColumnTextForButtonValue, as the load loop does.
            Dim inputButton As New DataGridViewButtonColumn
            inputButton.HeaderText = .Columns(8).HeaderText
            inputButton.UseColumnTextForButtonValue = True '全てのセルに同じボタンを表示
            inputButton.Text = "..."
            inputButton.FlatStyle = FlatStyle.Popup
            .Columns.Insert(8, inputButton)
            .Columns.Remove("明細の有無")    '削除する列
            inputButton.Name = "明細の有無"
            .Columns(8).DefaultCellStyle.BackColor = SystemColors.Control

            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '内容を右寄せに指定
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight '内容を右寄せに指定

            ' Number and name sort on header clicks; every comparison goes through
            ' gvList_SortCompare.
            .Columns(2).SortMode = DataGridViewColumnSortMode.Automatic
            .Columns(3).SortMode = DataGridViewColumnSortMode.Automatic

            'ComboBox用ItemSorceを設定
            s = DB.OpenRecordset(GetKounyuSQL("0"))
            Dim items2 As New List(Of String)
            While Not s.EOF
                items2.Add(CType(s.Fields(0).Value, String))
                s.MoveNext()
            End While
            s.Close()
            s = Nothing
            s = DB.OpenRecordset(GetKounyuSQL("1"))
            Dim items3 As New List(Of String)
            While Not s.EOF
                items3.Add(CType(s.Fields(1).Value & "   " & s.Fields(0).Value, String))
                s.MoveNext()
            End While
            s.Close()
            s = Nothing
            CType(gvList.Columns(2), DataGridViewComboBoxColumn).DataSource = items2
            CType(gvList.Columns(3), DataGridViewComboBoxColumn).DataSource = items3
            ' Mono's column DataSource reaches only the cells made after it: the new row's cells get the lists too.
            CType(gvList.Item(2, 0), DataGridViewComboBoxCell).DataSource = items2
            CType(gvList.Item(3, 0), DataGridViewComboBoxCell).DataSource = items3

            'データグリッドビューの内容行に内容を設定
            s = DB.OpenRecordset(myTable)
            Dim r As DAO.Recordset
            ' Before the loop the grid holds only the placeholder, and Rows.Add inserts above it,
            ' so the row just added is always at index i.
            i = 0
            Do While s.EOF = False '全ての行に対して
                gvList.Rows.Add() '行の追加
                For k = 0 To s.Fields.Count - 1 '全ての列に対して
                    Select Case k
                        Case 7 '明細の有無
                            ' This cell stops showing the column's "..." text and shows its own
                            ' value: the stored flag when it contains あり, otherwise "...".
                            CType(gvList.Item(k + 1, i), DataGridViewButtonCell).UseColumnTextForButtonValue = False
                            If Not IsDBNull(s.Fields(k).Value) AndAlso CType(s.Fields(k).Value, String).Contains("あり") Then
                                gvList.Item(k + 1, i).Value = s.Fields(k).Value
                            Else
                                gvList.Item(k + 1, i).Value = "..."
                            End If
                        Case 1 'N0
                            ' The purchaser is looked up by number for every stored row; reading
                            ' fields from an empty DAO recordset raises an error, so every stored
                            ' number must exist in the master.
                            r = DB.OpenRecordset(GetSEQKounyuSQL(CType(s.Fields(k).Value, String)))
                            gvList.Item(k + 1, i).Value = s.Fields(k).Value 'Ｎｏ
                            ' The name cell is rebuilt as name, three spaces and number so that it
                            ' matches an entry of the name combo list.
                            gvList.Item(k + 2, i).Value = r.Fields("氏名").Value & "   " & r.Fields("SEQ_購入者").Value  '氏名
                            gvList.Item(k + 3, i).Value = r.Fields("所在地").Value '所在地
                            gvList.Item(k + 4, i).Value = r.Fields("電話番号").Value '電話番号
                            gvList.Item(k + 5, i).Value = r.Fields("所属農林漁協等組合名").Value '所属農林漁協等組合名
                            r.Close()
                            r = Nothing
                        ' Name, address, phone and union stored in the table are ignored; those
                        ' cells take the master values filled in under Case 1.
                        Case 2 To 5 '氏名、所在地、電話番号

                        Case Else
                            gvList.Item(k + 1, i).Value = s.Fields(k).Value
                    End Select
                Next k
                ' SEQ is numbered from 1 in recordset order.
                gvList.Item(0, i).Value = i + 1 'SEQNO
                s.MoveNext()
                i += 1S
            Loop
            s.Close()
            s = Nothing

            'データグリッドビューの内容列幅の自動調整
            For j As Short = 0 To 7
                ' The first eight columns are fitted to their contents, and the two combo columns
                ' get 30 extra pixels, as in CellValidating.
                .AutoResizeColumn(j)
                If j = 2 Or j = 3 Then .Columns(j).Width += 30
            Next

            ' The hidden detail columns still hold values and are still written by every save
            ' path.
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
        End With

        'コンボボックスにグループ一覧を設定
        Dim q As DAO.Recordset
        ' The group combo starts with a blank entry, which CmbGroup_SelectedIndexChanged treats as
        ' no filter; field 1 of t_グループ一覧 supplies the displayed text.
        q = DB.OpenRecordset("t_グループ一覧")
        CmbGroup.Items.Add("")
        Do While Not q.EOF
            CmbGroup.Items.Add(q.Fields(1).Value)
            q.MoveNext()
        Loop
        q.Close()

        'フッター領域の合計を更新
        Dim tGoukei As Long = 0
        Dim tKensuu As Short = 0
        ' The placeholder's Nothing converts to 0; this loop has no DBNull check, so a stored
        ' DBNull quantity would make CType throw.
        For i = 0 To gvList.RowCount - 1
            tGoukei += CType(gvList.Item(7, i).Value, Long)
            If CType(gvList.Item(7, i).Value, Long) <> 0 Then
                tKensuu += 1S
            End If
        Next
        LblKei.Text = tGoukei.ToString("#,0")
        ' As in CmdDelete, a zero total shows a count of 0.
        If tGoukei = 0 Then
            lblTourokuKensuu.Text = CStr(0)
        Else
            lblTourokuKensuu.Text = CStr(tKensuu)
        End If

        'キーボード入力の検出を行う際にフォーカスをセット
        With gvList
            ' Focus starts in the first row's day cell, already in edit mode, so typing goes
            ' straight into the grid.
            .Focus()
            .Item(1, 0).Selected = True
            .CurrentCell = .Item(1, 0)
            .BeginEdit(True)
        End With

        'ラベル機能を得るためのラジオボタン
        rdSmall.TabStop = False
        rdMedium.TabStop = False
        rdBig.TabStop = False

    End Sub
#End Region

#Region "グループのコンボボックスのindex変更時"
    ''' <summary>ComboBoxのデータソース項目</summary>
    ''' <remarks>Valueプロパティの表示とValueプロパティの値を保持する</remarks>
    Private Structure ComboItem
        ''' <summary>
        ''' Number and name of a purchaser whose grid row would lose its values when the combo lists
        ''' are narrowed to a group.
        ''' </summary>
        Public Number As String
        Public Name As String
        ''' <summary>
        ''' Both strings are kept exactly as the caller gives them; the name is later joined with
        ''' three spaces and the number.
        ''' </summary>
        Public Sub New(ByVal nu As String, ByVal na As String)
            Me.Number = nu : Me.Name = na
        End Sub
    End Structure
    ' ------------------------- '
    ' グループの選択                　  '
    ' ------------------------- '
    Private Sub CmbGroup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbGroup.SelectedIndexChanged
        '総括表に記載されているコンボボックス内項目が
        'DB上のどこかに記載されているかを確認する
        Dim selGroup As String = CmbGroup.SelectedItem
        'The SQL
        Dim sql As String, r As DAO.Recordset

        ' Both lists are rebuilt on every change; a blank selection reloads the full lists with
        ' the same queries Load uses.
        Dim items2 As New List(Of String), items3 As New List(Of String)
        If selGroup = "" Then
            r = DB.OpenRecordset(GetKounyuSQL("0"))
            Do While Not r.EOF
                items2.Add(CType(r.Fields(0).Value, String))
                r.MoveNext()
            Loop
            r.Close()
            r = Nothing
            r = DB.OpenRecordset(GetKounyuSQL("1"))
            Do While Not r.EOF
                items3.Add(CType(r.Fields(1).Value & "   " & r.Fields(0).Value, String))
                r.MoveNext()
            Loop
            r.Close()
            r = Nothing
        Else

            'create the SQL
            sql = ""
            ' Purchasers are joined through t_グループ登録リスト to the group chosen by name (quotes
            ' doubled), excluding rows whose フリガナ equals the fixed marker text.
            sql &= "SELECT t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名 "
            sql &= "FROM (t_購入者一覧 INNER JOIN t_グループ登録リスト "
            sql &= "ON t_購入者一覧.SEQ_購入者 = t_グループ登録リスト.SEQ_購入者) "
            sql &= "INNER JOIN t_グループ一覧 ON t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 "
            sql &= "WHERE (((t_グループ一覧.グループ名)='" & Replace(selGroup, "'", "''") & "') and ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
            ' The number list is ordered by purchaser number, while the name list built below is
            ' ordered by フリガナ.
            sql &= "ORDER BY t_購入者一覧.SEQ_購入者;"

            'Open the Recordset
            r = DB.OpenRecordset(sql)

            Do While Not r.EOF
                items2.Add(CType(r.Fields(0).Value, String))
                r.MoveNext()
            Loop
            r.Close()
            r = Nothing

            'create the SQL
            sql = ""
            sql &= "SELECT t_購入者一覧.SEQ_購入者, t_購入者一覧.氏名 "
            sql &= "FROM (t_購入者一覧 INNER JOIN t_グループ登録リスト "
            sql &= "ON t_購入者一覧.SEQ_購入者 = t_グループ登録リスト.SEQ_購入者) "
            sql &= "INNER JOIN t_グループ一覧 ON t_グループ登録リスト.グループ番号 = t_グループ一覧.グループ番号 "
            sql &= "WHERE (((t_グループ一覧.グループ名)='" & Replace(selGroup, "'", "''") & "') and ((t_購入者一覧.フリガナ)<>'★削除データのため一時復活')) "
            ' The same join is run again; only the ordering differs, so each list is sorted for
            ' its own column.
            sql &= "ORDER BY t_購入者一覧.フリガナ;"

            'Open the Recordset
            r = DB.OpenRecordset(sql)

            Do While Not r.EOF
                items3.Add(CType(r.Fields(1).Value & "   " & r.Fields(0).Value, String))
                r.MoveNext()
            Loop
            r.Close()
            r = Nothing

        End If
        'DataGridViewを対象に、items2、items3にない購入者の行を記録しておき、その行のセルには個別の選択肢を設定する
        Dim g As DataGridView = Me.gvList
        ' Keyed by grid row index, so each row appears at most once.
        Dim adds As New Dictionary(Of Integer, ComboItem)
        For Each grow As DataGridViewRow In g.Rows
            If grow.IsNewRow Then Continue For
            Dim snu As String = CType(g.Item(2, grow.Index).Value, String), sna As String = GetName(CType(g.Item(3, grow.Index).Value, String))
            ' Only rows with both a number and a name are recorded, and only when either value is
            ' missing from the new lists.
            If snu <> "" AndAlso sna <> "" AndAlso (Not items2.Contains(snu) OrElse Not items3.Contains(sna)) Then
                adds.Add(grow.Index, New ComboItem(snu, sna))
            End If
        Next grow

        ' Every row's cells get the new lists as well as the columns, so an unrecorded row keeps
        ' its value only when that value is in the new list.
        CType(g.Columns(2), DataGridViewComboBoxColumn).DataSource = items2
        CType(g.Columns(3), DataGridViewComboBoxColumn).DataSource = items3
        ' Mono's column DataSource reaches only the cells made after it: the rows there get the lists too.
        For Each grow As DataGridViewRow In g.Rows
            CType(grow.Cells(2), DataGridViewComboBoxCell).DataSource = items2
            CType(grow.Cells(3), DataGridViewComboBoxCell).DataSource = items3
        Next grow

        ' Each recorded row gets fresh combo cells whose own list is the group list plus the row's
        ' value; for example, a group without purchaser 12 still leaves a row holding 12 showing
        ' 12 and its name.
        For Each add As KeyValuePair(Of Integer, ComboItem) In adds
            Dim c2 As New DataGridViewComboBoxCell, c3 As New DataGridViewComboBoxCell
            ' Copies are made so the extra entries stay in that one row's cells and do not reach
            ' the shared lists.
            Dim n2 As New List(Of String)(items2), n3 As New List(Of String)(items3)
            If Not n2.Contains(add.Value.Number) Then n2.Add(add.Value.Number)
            If Not n3.Contains(add.Value.Name & "   " & add.Value.Number) Then n3.Add(add.Value.Name & "   " & add.Value.Number)
            c2.DataSource = n2
            c3.DataSource = n3
            c2.Value = add.Value.Number
            c3.Value = add.Value.Name & "   " & add.Value.Number
            ' The old cell is removed and a new one assigned at the same position, so the row
            ' shows the cell built above with its value preset.
            g.Rows(add.Key).Cells.RemoveAt(2) : g.Item(2, add.Key) = c2
            g.Rows(add.Key).Cells.RemoveAt(3) : g.Item(3, add.Key) = c3
        Next
    End Sub
#End Region

#Region "グループ一括登録の選択"
    ' ------------------------- '
    ' 登録選択リストの表示　    '
    ' ------------------------- '
    Private Sub btnGroup_Click(sender As System.Object, e As System.EventArgs) Handles btnGroup.Click
        Dim i As Short
        ' tNum becomes 1 as soon as any data row has a number; it stays 0 on a sheet with no
        ' numbers at all.
        Dim tNum As Short = 0
        With gvList
            For i = 0 To .RowCount - 1
                If .Rows(i).IsNewRow Then
                    Continue For
                Else
                    If IsNothing(.Item(2, i).Value) Then
                    Else
                        tNum = 1
                    End If
                    ' A row with a name but no number stops the whole action before the dialog
                    ' opens.
                    If (IsNothing(.Item(2, i).Value) And Not IsNothing(.Item(3, i).Value)) Then
                        MsgBox("購入者情報のＮｏがないものがあります。確認をお願いします。", MsgBoxStyle.Critical, "購入者情報エラー")
                        Exit Sub
                    End If
                End If
            Next i
        End With
        ' Group registration needs at least one purchaser number on the sheet.
        If tNum = 0 Then
            MsgBox("総括表に購入者が入力されていないため、グループ一括登録は使用できません", MsgBoxStyle.Critical, "グループ一括登録エラー")
        Else
            If MsgBox("総括表に記載されている購入者を新規のグループとして登録しますか？", vbYesNo, "新規グループの登録") = vbNo Then Exit Sub
            Dim q As S_Group
            ' S_Group opens modally with this form as Opener and is disposed afterwards.
            q = New S_Group
            q.Opener = Me
            q.ShowDialog(Me) '暫定対処
            q.Dispose()
            ' The group combo is reloaded after the dialog closes, so a newly registered group can
            ' be selected at once.
            CmbGroup.Items.Clear()
            Dim r As DAO.Recordset
            r = DB.OpenRecordset("t_グループ一覧")
            CmbGroup.Items.Add("")
            Do While Not r.EOF
                CmbGroup.Items.Add(r.Fields(1).Value)
                r.MoveNext()
            Loop
            r.Close()
        End If
    End Sub
#End Region

#Region "データグリッドビュー独自制御定義"
    ' --------------------------------------------- '
    ' データグリッドビュー独自制御定義                   '
    ' --------------------------------------------- '

    ' 列ソート時、各列の内容に従って比較
    Private Sub gvList_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles gvList.SortCompare
        ' Day, number and quantity compare as Long; every other column compares as text.
        Dim number1, number2 As Long
        Dim str1, str2 As String

        Select Case e.Column.Index
            ' A non-numeric or empty cell becomes Long.MaxValue when ascending and Long.MinValue
            ' when descending; the grid reverses results for descending sorts, so these cells end
            ' up after the numbers in both directions.
            Case 1, 2, 7 '日付、ｎｏ、購入数量
                'セルの値が数値か確認し変換する
                If Not IsNumeric(e.CellValue1) Then
                    'セルの値が数値じゃない場合
                    number1 = CType(IIf(Me.gvList.SortOrder = System.Windows.Forms.SortOrder.Ascending, Long.MaxValue, Long.MinValue), Long)
                Else
                    '数値の場合
                    number1 = CType(e.CellValue1, Long)
                End If
                If Not IsNumeric(e.CellValue2) Then
                    number2 = CType(IIf(Me.gvList.SortOrder = System.Windows.Forms.SortOrder.Ascending, Long.MaxValue, Long.MinValue), Long)
                Else
                    number2 = CType(e.CellValue2, Long)
                End If

                '比較する
                e.SortResult = CInt(IIf(number1 > number2, 1, IIf(number1 = number2, 0, -1)))
                e.Handled = True
            ' Missing text is ordered with 1 when ascending and -1 when descending; after the
            ' grid's reversal for descending sorts, empty cells sort after filled ones both ways.
            Case Else '文字列（氏名、所在地、電話番号など）
                'セルの値を文字列にする
                If IsDBNull(e.CellValue1) OrElse IsNothing(e.CellValue1) Then
                    str1 = Nothing
                Else
                    str1 = CType(e.CellValue1, String)
                End If
                If IsDBNull(e.CellValue2) OrElse IsNothing(e.CellValue2) Then
                    str2 = Nothing
                Else
                    str2 = CType(e.CellValue2, String)
                End If

                '値を文字列として比較する
                If gvList.SortOrder = System.Windows.Forms.SortOrder.Ascending Then
                    If IsNothing(str1) AndAlso IsNothing(str2) Then
                        e.SortResult = 0
                        e.Handled = True
                    ElseIf IsNothing(str1) Then
                        e.SortResult = 1
                        e.Handled = True

                    ElseIf IsNothing(str2) Then
                        e.SortResult = -1
                        e.Handled = True
                    Else
                        ' String.Compare uses the current culture's rules for text ordering.
                        e.SortResult = String.Compare(str1, str2)
                        e.Handled = True
                    End If
                Else
                    If IsNothing(str1) AndAlso IsNothing(str2) Then
                        e.SortResult = 0
                        e.Handled = True
                    ElseIf IsNothing(str1) Then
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
        ' SEQ is rewritten after every comparison as well; gvList_Sorted runs once the sort has
        ' finished, so the final numbering comes from there.
        Dim i As Integer
        'SEQNO再採番
        For i = 0 To gvList.RowCount - 1
            gvList.Item(0, i).Value = i + 1
        Next i
    End Sub
    ' 列ソート時、SEQNOの更新
    Private Sub gvList_Sorted(sender As System.Object, e As System.EventArgs) Handles gvList.Sorted
        ' SEQ numbers follow the new display order, 1 at the top.
        Dim i As Integer
        'SEQNO再採番
        For i = 0 To gvList.RowCount - 1
            gvList.Item(0, i).Value = i + 1
        Next i
    End Sub

    ' グリッドからフォーカスが離れるときに発生
    Private Sub gvList_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvList.CellValidating
        '列ヘッダークリックに対応
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Exit Sub
        ' This handler runs before an edited value is committed, so e.FormattedValue holds the new
        ' text while the cell still holds the old value.
        Dim r As DAO.Recordset
        Dim j As Integer

        With gvList
            'Enterのみで行間移動に対応
            ' The first Case whose expression is True runs. The SEQ cell is refilled from the row
            ' index when it is empty or not numeric.
            Select Case True
                Case IsNothing(.Item(0, e.RowIndex).Value) OrElse CType(.Item(0, e.RowIndex).Value, String) = ""
                    .Item(0, e.RowIndex).Value = e.RowIndex + 1
                Case Not IsNumeric(.Item(0, e.RowIndex).Value)
                    .Item(0, e.RowIndex).Value = e.RowIndex + 1
                ' A SEQ two behind its row is repaired too; for example, the row at index 4
                ' holding 3 gives 3 + 1 = 4 and is set to 5.
                Case CInt(.Item(0, e.RowIndex).Value) + 1 = e.RowIndex
                    .Item(0, e.RowIndex).Value = e.RowIndex + 1
            End Select
            Select Case e.ColumnIndex
                ' An empty day is accepted without checks; text that is not a number is cleared
                ' and the edit restarts with the cell kept.
                Case 1 '日付
                    If Not IsDBNull(e.FormattedValue) AndAlso Not IsNothing(e.FormattedValue) AndAlso CType(e.FormattedValue, String) <> "" Then
                        If Not IsNumeric(e.FormattedValue) Then 'エラーメッセージを表示する
                            '入力を促す
                            MsgBox("文字が混在しています。ご確認ください。", , "入力エラー")
                            .Item(1, e.RowIndex).Value = ""
                            .BeginEdit(False)
                            e.Cancel = True
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                    ' Zero is refused here, but the month check below still runs on the same
                    ' value.
                    If CShort(e.FormattedValue) = 0 Then
                        MsgBox("日付が間違っています。ご確認ください。", , "入力エラー")
                        .Item(1, e.RowIndex).Value = ""
                        .BeginEdit(False)
                        e.Cancel = True
                    End If

                    ' The upper bound comes from the sheet's month and year labels; for example,
                    ' February allows 29 in a leap year such as 2024 and 28 in 2023.
                    Select Case LblMonth.Text
                        Case "4", "6", "9", "11" '４、６、９、１１月は３０日
                            If CShort(e.FormattedValue) > 30 Then
                                MsgBox("日付が間違っています。ご確認ください。", , "入力エラー")
                                .Item(1, e.RowIndex).Value = ""
                                e.Cancel = True
                            End If
                        Case "2"   '２月は２８、２９日
                            If Date.IsLeapYear(CInt(LblYear.Text)) Then
                                If CShort(e.FormattedValue) > 29 Then
                                    MsgBox("日付が間違っています。ご確認ください。", , "入力エラー")
                                    .Item(1, e.RowIndex).Value = ""
                                    e.Cancel = True
                                End If
                            Else
                                If CShort(e.FormattedValue) > 28 Then
                                    MsgBox("日付が間違っています。ご確認ください。", , "入力エラー")
                                    .Item(1, e.RowIndex).Value = ""
                                    e.Cancel = True
                                End If
                            End If
                        Case "1", "3", "5", "7", "8", "10", "12"   '３１日の月
                            If CShort(e.FormattedValue) > 31 Then
                                MsgBox("日付が間違っています。ご確認ください。", , "入力エラー")
                                .Item(1, e.RowIndex).Value = ""
                                e.Cancel = True
                            End If
                    End Select

                ' Choosing a number fills name (name, three spaces, number), address, phone and
                ' union from the purchaser master; the number must exist there, because fields are
                ' read without an EOF check.
                Case 2 'Ｎｏ
                    '１行の入力の妨げになる原因は未入力の値があること
                    '値があればチェックをする
                    If Not IsDBNull(e.FormattedValue) AndAlso Not IsNothing(e.FormattedValue) AndAlso CType(e.FormattedValue, String) <> "" Then
                        r = DB.OpenRecordset(GetSEQKounyuSQL(CType(e.FormattedValue, String)))

                        '１行の入力の妨げになる原因はSEQが存在しないとき

                        .Item(3, e.RowIndex).Value = r.Fields("氏名").Value & "   " & r.Fields("SEQ_購入者").Value
                        .Item(4, e.RowIndex).Value = r.Fields("所在地").Value '所在地
                        .Item(5, e.RowIndex).Value = r.Fields("電話番号").Value '電話番号
                        .Item(6, e.RowIndex).Value = r.Fields("所属農林漁協等組合名").Value '所属農林漁協等組合名
                        r.Close()
                        r = Nothing
                    End If
                Case 3 '氏名
                    '１行の入力の妨げになる原因は未入力の値があること
                    '値がなかったらチェックをしない、移動可能
                    '値があればチェックをする
                    If Not IsDBNull(e.FormattedValue) AndAlso Not IsNothing(e.FormattedValue) AndAlso CType(e.FormattedValue, String) <> "" Then
                        ' The chosen name text passes through GetSEQ, and the result is looked up
                        ' like a typed number, filling the number column and the rest of the row.
                        r = DB.OpenRecordset(GetSEQKounyuSQL(GetSEQ(CType(e.FormattedValue, String))))

                        '１行の入力の妨げになる原因はSEQが存在しないとき

                        .Item(2, e.RowIndex).Value = r.Fields("SEQ_購入者").Value
                        .Item(4, e.RowIndex).Value = r.Fields("所在地").Value '所在地
                        .Item(5, e.RowIndex).Value = r.Fields("電話番号").Value '電話番号
                        .Item(6, e.RowIndex).Value = r.Fields("所属農林漁協等組合名").Value '所属農林漁協等組合名
                        r.Close()
                        r = Nothing
                    End If

                ' Unlike the day column, e.Cancel is not set for a zero quantity, so the zero is
                ' committed and is caught again by the save-time check.
                Case 7 '購入数量
                    If Not IsDBNull(e.FormattedValue) AndAlso Not IsNothing(e.FormattedValue) AndAlso CType(e.FormattedValue, String) <> "" AndAlso IsNumeric(e.FormattedValue) Then
                        If CLng(e.FormattedValue) = 0 Then
                            MsgBox("０（ゼロ）のみが入力されています。ご確認ください。", , "入力エラー")
                            .BeginEdit(False)
                            Exit Sub
                        Else
                            ' The text is compared numerically with its Long conversion; for
                            ' example, "12.5" compares as 12.5 against 12 and is refused, while
                            ' "12" matches.
                            If CType(e.FormattedValue, String) <> CType(e.FormattedValue, Long) Then
                                MsgBox("購入数量（㍑）は整数で入力してください", , "入力エラー")
                                .BeginEdit(False)
                                Exit Sub
                            Else
                                ' A negative quantity is accepted and shown in red.
                                If CType(e.FormattedValue, String) >= 0 Then
                                    .Item(7, e.RowIndex).Style.ForeColor = Color.Black
                                Else
                                    .Item(7, e.RowIndex).Style.ForeColor = Color.Red
                                End If

                                'フッター領域の合計を更新
                                Dim tGoukei As Long = 0
                                Dim tKensuu As Short = 0
                                ' For the row being edited the pending e.FormattedValue is used,
                                ' since its cell still holds the old value; other rows use their
                                ' committed values, and DBNull rows are skipped.
                                For j = 0 To gvList.RowCount - 1
                                    If gvList.Rows(j).IsNewRow Then
                                        'Nothing
                                    ElseIf IsDBNull(e.FormattedValue) OrElse IsDBNull(gvList.Item(7, j).Value) Then
                                        'Nothing
                                    Else
                                        tGoukei += CType(If(e.RowIndex = j, e.FormattedValue, gvList.Item(7, j).Value), Long)

                                        If CType(If(e.RowIndex = j, e.FormattedValue, gvList.Item(7, j).Value), Long) <> 0 Then
                                            tKensuu += 1S
                                        End If
                                    End If
                                Next
                                ' Unlike Load and CmdDelete, the count is shown as computed even
                                ' when the total is zero.
                                LblKei.Text = tGoukei.ToString("#,0")
                                lblTourokuKensuu.Text = CStr(tKensuu)
                            End If
                        End If

                    Else
                        ' Non-numeric text restarts the edit without cancelling; an empty value
                        ' passes.
                        If e.FormattedValue <> "" AndAlso Not IsNumeric(e.FormattedValue) Then
                            MsgBox("購入数量（㍑）は整数で入力してください", , "入力エラー")
                            .BeginEdit(False)
                            Exit Sub
                        End If
                    End If
            End Select
            '列幅の自動調整
            .AutoResizeColumn(e.ColumnIndex)
            'インプット中のＣＢはサイズが怪しいので手動調整
            If e.ColumnIndex = 2 Or e.ColumnIndex = 3 Then
                ' The two combo columns get 30 extra pixels after fitting, the same adjustment
                ' Load makes.
                .Columns(e.ColumnIndex).Width += 30
            End If
        End With
    End Sub

    ''' <summary>
    ''' True from a close-box click until the queued reset runs, and used to swallow the WM_CLOSE
    ''' that follows that click.
    ''' </summary>
    Private closeBoxAsked As Boolean

    ' ユーザーがウィンドウを閉じた場合に処理を行う
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Standard Win32 message and command identifiers for the system menu command, its close
        ' command, and the close message.
        Const WM_SYSCOMMAND As Int32 = &H112
        Const SC_CLOSE As Int32 = &HF060
        Const WM_CLOSE As Int32 = &H10
        ' Only the upper bits of the system command identify it, so the low four bits are masked
        ' off before comparing with SC_CLOSE. The window's close box is routed through CmdReturn,
        ' so it gets the same confirmation and the same detail-count check as the Return button.
        ' Under Mono the window manager's WM_CLOSE follows at once: it is skipped too, until the
        ' queue moves on.
        If m.Msg = WM_SYSCOMMAND AndAlso (m.WParam.ToInt64() And &HFFF0L) = SC_CLOSE Then
            ' CmdReturn decides everything: the user may answer No, be sent to save, or have the
            ' form closed and disposed during this call.
            CmdReturn.PerformClick()
            ' The flag is set only when the form is still alive, and BeginInvoke clears it once
            ' the message queue has moved on.
            If Not IsDisposed Then closeBoxAsked = True : BeginInvoke(New MethodInvoker(Sub() closeBoxAsked = False))
        ElseIf m.Msg = WM_CLOSE AndAlso closeBoxAsked Then
            ' The swallowed WM_CLOSE never reaches the base class, so it cannot close the form
            ' behind CmdReturn's checks.
            closeBoxAsked = False
        Else
            ' All other messages, including a WM_CLOSE that was not preceded by a close-box click,
            ' get the default handling.
            MyBase.WndProc(m)
        End If

    End Sub

    ' 入力の妨げになるエラーメッセージを無効にする
    Private Sub gvList_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gvList.DataError
        '最終列にはテキストが入力されるので除く
        If e.ColumnIndex = 7 Then

        End If
        'エラーを無効にする
        e.Cancel = True
    End Sub

    ' 明細ボタンがクリックされた場合、明細の入力をさせる
    Private Sub gvList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvList.CellContentClick
        '列のチェック
        If e.ColumnIndex <> 8 Then Exit Sub

        '保存の確認
        If MsgBox("明細の作成を行なう前に現在の内容を保存します。" & vbCr & "よろしいですか", MsgBoxStyle.YesNo, "保存確認") = MsgBoxResult.No Then Exit Sub
        ' Only clicks in the detail button column get this far; the save below runs before the
        ' detail form opens.
        Dim r As DAO.Recordset
        Dim i, j As Short

        '総括表から総括表テーブルへの保存
        With gvList
            'データチェック
            For i = 0 To .RowCount - 1
                ' Clearing the selection per row leaves only the first failing cell selected.
                .ClearSelection()
                If Not .Rows(i).IsNewRow Then
                    For j = 1 To .ColumnCount - 1
                        Select Case j
                            Case 1, 2, 7 '日付、Ｎｏ、購入者数量
                                If IsNothing(.Item(j, i).Value) Then
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                ElseIf IsDBNull(.Item(j, i).Value) Then '値がなかったら
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                ElseIf IsNumeric(.Item(j, i).Value) AndAlso CLng(.Item(j, i).Value) = 0 Then
                                    MsgBox("０（ゼロ）と入力されています。ご確認ください。", , "入力エラー")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                End If
                            Case 3, 4, 5 '氏名、所在地、電話番号
                                If .Item(j, i).Value = "" Then '値がなかったら
                                    MsgBox("未入力の個所があります。" & vbLf & "入力をしてください。", , "未入力データの確認")
                                    .Item(j, i).Selected = True
                                    Exit Sub
                                End If
                        End Select
                    Next j
                End If
            Next i

            '購入者情報保存（総括表テーブル）
            DB.Execute("DELETE * FROM [" & myTable & "];")
            ' The same emptying and refilling as CmdSave, except that myMeisai is not written here
            ' and myMeisai2 stays unchanged.
            r = DB.OpenRecordset(myTable)
            For i = 0 To .RowCount - 1
                If Not .Rows(i).IsNewRow Then
                    r.AddNew()
                    r.Fields("日付").Value = .Item(1, i).Value
                    r.Fields("SEQ_購入者").Value = .Item(2, i).Value
                    r.Fields("氏名").Value = GetName(.Item(3, i).Value)
                    r.Fields("所在地").Value = .Item(4, i).Value
                    r.Fields("電話番号").Value = .Item(5, i).Value
                    r.Fields("所属農林漁協等組合名").Value = .Item(6, i).Value
                    r.Fields("購入数量").Value = .Item(7, i).Value
                    If .Item(8, i).Value <> "" Then
                        r.Fields("明細の有無").Value = .Item(8, i).Value
                        r.Fields("明細テーブル名").Value = .Item(9, i).Value
                        r.Fields("明細氏名").Value = .Item(10, i).Value
                        r.Fields("明細住所").Value = .Item(11, i).Value
                    End If
                    r.Update(1)
                End If
            Next i
            r.Close()
            r = Nothing

        End With

        '明細の作成を行う。
        With gvList
            ' The current cell's row and column are stored in the shared myR and myC before
            ' S_Meisai opens.
            myR = CShort(.CurrentCell.RowIndex)
            myC = CShort(.CurrentCell.ColumnIndex)
            ' Only Nothing counts as missing here; a DBNull day or number passes this test.
            If IsNothing(.Item(1, myR).Value) Then
                MsgBox("日付が未入力です。" & vbCr _
                       & "日付、販売業者を入力してから明細を作成してください。")
            ElseIf IsNothing(.Item(2, myR).Value) Then
                MsgBox("販売業者名が未入力です。" & vbCr _
                    & "日付、販売業者を入力してから明細を作成してください。")
            Else
                MsgBox("販売業者氏名、及び住所は、明細用に修正が可能になっています。" & vbCr _
                    & "必要に応じて修正をしてご利用ください。", MsgBoxStyle.Information, "参考情報")
                ' S_Meisai opens modally with this form as Opener and is disposed after it closes.
                Dim s As S_Meisai
                s = New S_Meisai
                s.Opener = Me
                s.ShowDialog(Me) '暫定対処
                s.Dispose()
                '表示反映
                Dim g As Long = 0
                ' Only the quantity total is refreshed after the detail form; the registered-count
                ' label keeps its previous value, and the placeholder's Nothing adds 0.
                If gvList.RowCount > 0 Then
                    For j = 0 To gvList.RowCount - 1
                        g += CType(gvList.Item(7, j).Value, Long)
                    Next j
                    LblKei.Text = g.ToString("#,0")
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Handles the grid's selection changes with an empty body, so selection changes have no effect
    ''' here.
    ''' </summary>
    Private Sub gvList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvList.SelectionChanged
    End Sub
#End Region

End Class
