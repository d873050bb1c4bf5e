Option Strict Off
Option Explicit On

''' <summary>
''' 総括表作成：事業所（登録番号）と入力担当者を選んで総括表の一覧へ
''' </summary>
Friend Class S_Menu

    Private Shared m_DefInstance As S_Menu

    Public Shared ReadOnly Property DefInstance() As S_Menu
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property

    '選択肢ごとの登録番号と新旧フラグ
    Private ReadOnly offices As New List(Of KeyValuePair(Of String, Boolean))

    Private Sub S_Menu_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim r As DAO.Recordset = DB.OpenRecordset("t_登録番号一覧")
        Do Until r.EOF
            ' offices is filled in the same loop as the combo box, so a SelectedIndex points to
            ' the same position in both. This holds only while the combo items keep their
            ' insertion order.
            offices.Add(New KeyValuePair(Of String, Boolean)(CStr(r.Fields("登録番号").Value), CBool(r.Fields("新旧フラグ").Value)))
            ' The registration number and name are joined with a full-width space for display
            ' only; the number itself is taken from offices.
            CmbTouroku.Items.Add(r.Fields("登録番号").Value & "　" & r.Fields("名称").Value)
            r.MoveNext()
        Loop
        r.Close()
        ' Fills in the last person who entered data.
        txtInputer.Text = myInputer
    End Sub

    Private Sub CmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNext.Click
        If CmbTouroku.SelectedIndex < 0 Then
            MsgBox("登録番号を選択してください。", , "未入力データの確認")
            CmbTouroku.Focus()
            Exit Sub
        End If
        If Trim(txtInputer.Text) = "" Then
            MsgBox("入力担当者を入力してください。", , "未入力データの確認")
            txtInputer.Focus()
            Exit Sub
        End If
        ' The office and its flag are stored in the globals that S_List and later screens read.
        myTouroku = offices(CmbTouroku.SelectedIndex).Key
        myNewOldFlag = offices(CmbTouroku.SelectedIndex).Value
        myInputer = txtInputer.Text
        S_List.DefInstance.Show()
        Me.Close()
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        MainMenu.DefInstance.Show()
        Me.Close()
    End Sub
End Class
