Option Strict Off
Option Explicit On

Module Module1
    'データベース
    Public DAODBEngine_definst As New DAO.DBEngine
    ''' <summary>
    ''' The open database used by every screen. F_Main replaces it after a download.
    ''' </summary>
    Public DB As DAO.Database

    '総括表の作成で画面間に受け渡す値
    Public myTouroku As String      '登録番号
    Public myNewOldFlag As Boolean  '新旧フラグ
    Public myInputer As String      '入力担当者
    Public myYear As Short          '作成年
    Public myMonth As Short         '作成月
    Public myTable As String        '総括表のテーブル名
    Public myTable2 As String       '明細のテーブル名
    Public myMeisai As Short        '明細テーブルの番号（保存前）
    Public myMeisai2 As Short       '明細テーブルの番号（保存済み）
    Public myR As Short             '総括表のカレント行
    Public myC As Short             '総括表のカレント列
    Public myForm As String         '新規購入者入力の呼び出し元フォーム名

    ' コンボボックスの「氏名   SEQ」から氏名を取り出す
    Public Function GetName(ByVal s As String) As String
        If s Is Nothing Then Return ""
        ' InStr is 1-based and finds the first run of three spaces, so for "山田   12" i is 3 and
        ' Left returns "山田".
        Dim i As Integer = InStr(s, "   ")
        ' Text without the separator is returned whole.
        If i = 0 Then Return s
        Return Left(s, i - 1)
    End Function

    ' コンボボックスの「氏名   SEQ」からSEQを取り出す
    Public Function GetSEQ(ByVal s As String) As String
        ' InStrRev finds the last run of three spaces, so "山田   12" gives i = 3 and Mid returns
        ' the text from position 6, which is "12".
        Dim i As Integer = InStrRev(s, "   ")
        If i = 0 Then Return s
        Return Mid(s, i + 3)
    End Function

    ' 購入者の一覧（SEQ_購入者, 氏名）："0" はSEQ順、"1" はフリガナ順
    Public Function GetKounyuSQL(ByVal kind As String) As String
        ' Rows with the marker in フリガナ are excluded. A Null フリガナ is kept by the Is Null test,
        ' because a comparison with Null is never true. Only "1" sorts by フリガナ; any other kind
        ' sorts by SEQ.
        Return "SELECT SEQ_購入者, 氏名 FROM t_購入者一覧 " _
            & "WHERE (フリガナ Is Null Or フリガナ<>'★削除データのため一時復活') " _
            & "ORDER BY " & If(kind = "1", "フリガナ, SEQ_購入者", "SEQ_購入者") & ";"
    End Function

    ' SEQで購入者１件
    Public Function GetSEQKounyuSQL(ByVal seq As String) As String
        ' CLng turns the text into a number before it is joined into the SQL, so text that is not
        ' numeric raises an error here.
        Return "SELECT 氏名, SEQ_購入者, 所在地, 電話番号, 所属農林漁協等組合名 FROM t_購入者一覧 WHERE SEQ_購入者=" & CLng(seq) & ";"
    End Function
End Module
