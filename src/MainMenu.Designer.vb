Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class MainMenu
    Inherits KokuA43System.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
     Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '変更するには Windows フォーム デザイナーを使用してください。  
    'コード エディターを使用して変更しないでください。
    Public WithEvents _Cmd_1 As System.Windows.Forms.Button
    Public WithEvents CmdEnd As System.Windows.Forms.Button
    Public WithEvents _Cmd_2 As System.Windows.Forms.Button
    Public WithEvents _Cmd_0 As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Cmd As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnDataImpExp As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Cmd_1 = New System.Windows.Forms.Button
        Me.CmdEnd = New System.Windows.Forms.Button
        Me._Cmd_2 = New System.Windows.Forms.Button
        Me._Cmd_0 = New System.Windows.Forms.Button
        Me.btnDataImpExp = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Cmd = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        CType(Me.Cmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(152, 6)
        Me.lblVersion.Size = New System.Drawing.Size(66, 14)
        Me.lblVersion.Text = "Version: 4.0"
        '
        'pnlSize
        '
        Me.pnlSize.Location = New System.Drawing.Point(56, 5)
        '
        '_Cmd_1
        '
        Me._Cmd_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Cmd_1.BackColor = System.Drawing.SystemColors.Control
        Me._Cmd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmd_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Cmd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd.SetIndex(Me._Cmd_1, CType(1, Short))
        Me._Cmd_1.Location = New System.Drawing.Point(16, 102)
        Me._Cmd_1.Name = "_Cmd_1"
        Me._Cmd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmd_1.Size = New System.Drawing.Size(332, 31)
        Me._Cmd_1.TabIndex = 2
        Me._Cmd_1.Text = "購 入 者 情 報"
        Me.ToolTip1.SetToolTip(Me._Cmd_1, "購入者情報の新規入力／修正／削除を行います。")
        Me._Cmd_1.UseVisualStyleBackColor = False
        '
        'CmdEnd
        '
        Me.CmdEnd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdEnd.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEnd.Location = New System.Drawing.Point(16, 238)
        Me.CmdEnd.Name = "CmdEnd"
        Me.CmdEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEnd.Size = New System.Drawing.Size(331, 31)
        Me.CmdEnd.TabIndex = 5
        Me.CmdEnd.Text = "終　　　　　了"
        Me.ToolTip1.SetToolTip(Me.CmdEnd, "本システムを終了します。")
        Me.CmdEnd.UseVisualStyleBackColor = False
        '
        '_Cmd_2
        '
        Me._Cmd_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Cmd_2.BackColor = System.Drawing.SystemColors.Control
        Me._Cmd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmd_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Cmd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd.SetIndex(Me._Cmd_2, CType(2, Short))
        Me._Cmd_2.Location = New System.Drawing.Point(16, 143)
        Me._Cmd_2.Name = "_Cmd_2"
        Me._Cmd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmd_2.Size = New System.Drawing.Size(332, 31)
        Me._Cmd_2.TabIndex = 3
        Me._Cmd_2.Text = "総 括 表 作 成"
        Me.ToolTip1.SetToolTip(Me._Cmd_2, "総括表の新規作成／修正／削除／印刷を行います。")
        Me._Cmd_2.UseVisualStyleBackColor = False
        '
        '_Cmd_0
        '
        Me._Cmd_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Cmd_0.BackColor = System.Drawing.SystemColors.Control
        Me._Cmd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Cmd_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Cmd_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd.SetIndex(Me._Cmd_0, CType(0, Short))
        Me._Cmd_0.Location = New System.Drawing.Point(16, 59)
        Me._Cmd_0.Name = "_Cmd_0"
        Me._Cmd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Cmd_0.Size = New System.Drawing.Size(332, 31)
        Me._Cmd_0.TabIndex = 1
        Me._Cmd_0.Text = "事 業 所 情 報"
        Me.ToolTip1.SetToolTip(Me._Cmd_0, "登録番号の新規入力／修正／削除を行います。")
        Me._Cmd_0.UseVisualStyleBackColor = False
        '
        'btnDataImpExp
        '
        Me.btnDataImpExp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDataImpExp.BackColor = System.Drawing.SystemColors.Control
        Me.btnDataImpExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDataImpExp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDataImpExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDataImpExp.Location = New System.Drawing.Point(16, 184)
        Me.btnDataImpExp.Name = "btnDataImpExp"
        Me.btnDataImpExp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDataImpExp.Size = New System.Drawing.Size(332, 31)
        Me.btnDataImpExp.TabIndex = 4
        Me.btnDataImpExp.Text = "データのダウンロード・アップロード"
        Me.ToolTip1.SetToolTip(Me.btnDataImpExp, "このシステムに登録したデータのダウンロード及び、前バージョンのシステムからのアップロード等を行ない" & _
                "ます。")
        Me.btnDataImpExp.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(223, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "総括表作成支援システム"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "国産Ａ重油　登録業者用"
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(368, 303)
        Me.Controls.Add(Me.btnDataImpExp)
        Me.Controls.Add(Me._Cmd_1)
        Me.Controls.Add(Me.CmdEnd)
        Me.Controls.Add(Me._Cmd_2)
        Me.Controls.Add(Me._Cmd_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(311, 295)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(329, 323)
        Me.Name = "MainMenu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～メインメニュー～"
        Me.Controls.SetChildIndex(Me.pnlSize, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me._Cmd_0, 0)
        Me.Controls.SetChildIndex(Me._Cmd_2, 0)
        Me.Controls.SetChildIndex(Me.CmdEnd, 0)
        Me.Controls.SetChildIndex(Me._Cmd_1, 0)
        Me.Controls.SetChildIndex(Me.btnDataImpExp, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        CType(Me.Cmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
