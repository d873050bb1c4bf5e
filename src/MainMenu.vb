' Main menu form: on load it opens the shared DAO database, and each menu button hides the menu
' and shows another form. The end button asks for Yes/No confirmation, then closes that database
' and exits the application. A single default instance is kept in a shared field and created on
' demand through DefInstance. The window's close box is sent through the same confirmation as the
' end button.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports KokuA43System.Module1

Friend Class MainMenu

    Private Shared m_vb6FormDefInstance As MainMenu
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' This instance becomes the default one if none exists yet, either because DefInstance is
    ''' creating it (flag set) or because MainMenu declares the entry point; a reflection failure is
    ''' ignored.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'スタートアップ フォームについては、最初に作成されたインスタンスが既定インスタンスになります。
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As MainMenu
        Get
            ' A disposed default is replaced, and the flag around New lets the constructor store
            ' the new instance itself.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New MainMenu()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As MainMenu)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    '
    'メニューの選択
    '
    Private Sub Cmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd.Click
        ' Cmd is an indexed button group, so the index of the clicked button picks the form to
        ' open.
        Dim Index As Short = Cmd.GetIndex(eventSender)

        Me.Hide()
        Select Case Index
            Case 0 'メニューで事業所情報を選択した場合
                J_List.DefInstance.Show()
            Case 1 'メニューで購入者情報を選択した場合
                K_List.DefInstance.Show()
            Case 2 'メニューで総括を選択した場合
                S_Menu.DefInstance.Show()
            Case Else
        End Select

    End Sub

    '
    '終了の選択
    '
    Private Sub CmdEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEnd.Click
        Dim Res As Microsoft.VisualBasic.MsgBoxResult

        'システムの終了確認メッセージ
        Res = MsgBox("システムを終了します。よろしいですか？", vbYesNo, "システムの終了")
        ' Answering No returns before anything is closed, so the database stays open and the menu
        ' stays shown.
        If Res = vbNo Then Exit Sub

        'のぞみマスタのクローズ
        DB.Close()
        ' DB is the shared database that the other forms also use, so closing it comes before the
        ' form and application close.
        DB = Nothing

        'フォームのアンロード
        Me.Close()

        System.Windows.Forms.Application.Exit()

    End Sub

    '
    'フォームのロード
    '
    Private Sub MainMenu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'のぞみマスタのオープン
        DB = DAODBEngine_definst.OpenDatabase(System.Windows.Forms.Application.StartupPath + "\KOKU-A-DB4.mdb")
    End Sub

    Private Sub btnDataImpExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataImpExp.Click
        ' A new F_Main is created on every click rather than going through a default instance.
        Dim Frm As New F_Main

        Me.Hide()

        Frm.Show()
    End Sub

    ''' <summary>
    ''' Set when the close box is handled, and cleared by the next WM_CLOSE or by the queued
    ''' callback, whichever runs first.
    ''' </summary>
    Private closeBoxAsked As Boolean

    '目的：フォームの「✕」ボタンを有効化する
    '備考 : フォームの左上の「✕」ボタンをクリックして終了する操作を有効化する
    <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, Flags:=Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As Message)

        Const WM_SYSCOMMAND As Int32 = &H112
        Const SC_CLOSE As Int32 = &HF060
        Const WM_CLOSE As Int32 = &H10
        If m.Msg = WM_SYSCOMMAND Then
            If (m.WParam.ToInt64() And 65520) = SC_CLOSE Then
                'フォームの「✕」ボタン押下時に
                '終了ボタンのクリックイベントを起こす
                Me.CmdEnd.PerformClick()
                ' Base processing is skipped, so the close box always goes through the CmdEnd
                ' confirmation. The low four bits of WParam are masked off, for example 61539 And
                ' 65520 = SC_CLOSE. Under Mono the window manager's WM_CLOSE follows at once: it is
                ' skipped too, until the queue moves on.
                If Not Me.IsDisposed Then closeBoxAsked = True : Me.BeginInvoke(New MethodInvoker(Sub() closeBoxAsked = False))
                Exit Sub
            End If
        End If
        ' Only the one WM_CLOSE that arrives while the flag is set is swallowed; any other
        ' WM_CLOSE goes on to base processing.
        If m.Msg = WM_CLOSE AndAlso closeBoxAsked Then closeBoxAsked = False : Exit Sub

        'それ以外は通常通りの動作を実行
        MyBase.WndProc(m)
    End Sub


End Class
