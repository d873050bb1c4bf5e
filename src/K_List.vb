Option Strict Off
Option Explicit On

''' <summary>
''' 購入者情報：購入者の新規入力／修正／削除（SEQ_購入者は総括表から参照されるので変えない）
''' </summary>
Friend Class K_List

    Private Shared m_DefInstance As K_List

    Public Shared ReadOnly Property DefInstance() As K_List
        Get
            Return DefaultOf(m_DefInstance)
        End Get
    End Property

    Private Sub K_List_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        gvList.Font = New Font("MS UI Gothic", CSng(9))
        LoadTable(gvList, "t_購入者一覧", "Ｎｏ", "氏名", "フリガナ", "所在地", "電話番号", "所属農林漁協等組合名")
        ' The Ｎｏ column holds SEQ_購入者 and cannot be edited here. The control color marks it as
        ' read-only.
        gvList.Columns(0).ReadOnly = True
        gvList.Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
    End Sub

    Private Sub CmdNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNew.Click
        ' Records this form as the caller, so the return button on K_shinki reopens this list.
        myForm = Me.Name
        K_shinki.DefInstance.Show()
        ' This list is closed; when K_shinki returns, DefInstance builds a new form whose Load
        ' reads the table again, so the new purchaser appears.
        Me.Close()
    End Sub

    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSave.Click
        If MsgBox("購入者情報を保存してもよろしいですか？", vbYesNo, "データの保存") = vbNo Then Exit Sub
        ' Indexes 1, 3 and 4 are 氏名, 所在地 and 電話番号, the same fields K_shinki requires.
        If Not CheckRequired(gvList, 1, 3, 4) Then Exit Sub
        SaveTable(gvList, "t_購入者一覧")
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdDelete.Click
        DeleteSelectedRows(gvList)
    End Sub

    Private Sub CmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdPrint.Click
        Dim v As New K_view
        ' Disposed after the modal dialog closes, as in J_List.
        v.ShowDialog()
        v.Dispose()
    End Sub

    Private Sub CmdReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdReturn.Click
        MainMenu.DefInstance.Show()
        Me.Close()
    End Sub
End Class
