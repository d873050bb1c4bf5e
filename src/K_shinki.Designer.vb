<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K_shinki
    Inherits KokuA43System.BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblKana As System.Windows.Forms.Label
    Friend WithEvents txtKana As System.Windows.Forms.TextBox
    Friend WithEvents lblAdr As System.Windows.Forms.Label
    Friend WithEvents txtAdr As System.Windows.Forms.TextBox
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents lblKumiai As System.Windows.Forms.Label
    Friend WithEvents txtKumiai As System.Windows.Forms.TextBox
    Friend WithEvents CmdTouroku As System.Windows.Forms.Button
    Friend WithEvents CmdReturn As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblKana = New System.Windows.Forms.Label()
        Me.txtKana = New System.Windows.Forms.TextBox()
        Me.lblAdr = New System.Windows.Forms.Label()
        Me.txtAdr = New System.Windows.Forms.TextBox()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.lblKumiai = New System.Windows.Forms.Label()
        Me.txtKumiai = New System.Windows.Forms.TextBox()
        Me.CmdTouroku = New System.Windows.Forms.Button()
        Me.CmdReturn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(110, 6)
        Me.lblVersion.Size = New System.Drawing.Size(66, 14)
        Me.lblVersion.Text = "Version: 4.0"
        '
        'pnlSize
        '
        Me.pnlSize.Location = New System.Drawing.Point(4, 4)
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 36)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(170, 15)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "氏名"
        '
        'txtName
        '
        Me.txtName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtName.Location = New System.Drawing.Point(190, 32)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(340, 22)
        Me.txtName.TabIndex = 1
        '
        'lblKana
        '
        Me.lblKana.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKana.AutoSize = True
        Me.lblKana.Location = New System.Drawing.Point(12, 70)
        Me.lblKana.Name = "lblKana"
        Me.lblKana.Size = New System.Drawing.Size(170, 15)
        Me.lblKana.TabIndex = 2
        Me.lblKana.Text = "フリガナ"
        '
        'txtKana
        '
        Me.txtKana.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKana.Location = New System.Drawing.Point(190, 66)
        Me.txtKana.Name = "txtKana"
        Me.txtKana.Size = New System.Drawing.Size(340, 22)
        Me.txtKana.TabIndex = 3
        '
        'lblAdr
        '
        Me.lblAdr.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdr.AutoSize = True
        Me.lblAdr.Location = New System.Drawing.Point(12, 104)
        Me.lblAdr.Name = "lblAdr"
        Me.lblAdr.Size = New System.Drawing.Size(170, 15)
        Me.lblAdr.TabIndex = 4
        Me.lblAdr.Text = "所在地"
        '
        'txtAdr
        '
        Me.txtAdr.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAdr.Location = New System.Drawing.Point(190, 100)
        Me.txtAdr.Name = "txtAdr"
        Me.txtAdr.Size = New System.Drawing.Size(340, 22)
        Me.txtAdr.TabIndex = 5
        '
        'lblTel
        '
        Me.lblTel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTel.AutoSize = True
        Me.lblTel.Location = New System.Drawing.Point(12, 138)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(170, 15)
        Me.lblTel.TabIndex = 6
        Me.lblTel.Text = "電話番号"
        '
        'txtTel
        '
        Me.txtTel.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTel.Location = New System.Drawing.Point(190, 134)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(340, 22)
        Me.txtTel.TabIndex = 7
        '
        'lblKumiai
        '
        Me.lblKumiai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKumiai.AutoSize = True
        Me.lblKumiai.Location = New System.Drawing.Point(12, 172)
        Me.lblKumiai.Name = "lblKumiai"
        Me.lblKumiai.Size = New System.Drawing.Size(170, 15)
        Me.lblKumiai.TabIndex = 8
        Me.lblKumiai.Text = "所属農林漁協等組合名"
        '
        'txtKumiai
        '
        Me.txtKumiai.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKumiai.Location = New System.Drawing.Point(190, 168)
        Me.txtKumiai.Name = "txtKumiai"
        Me.txtKumiai.Size = New System.Drawing.Size(340, 22)
        Me.txtKumiai.TabIndex = 9
        '
        'CmdTouroku
        '
        Me.CmdTouroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdTouroku.Location = New System.Drawing.Point(190, 212)
        Me.CmdTouroku.Name = "CmdTouroku"
        Me.CmdTouroku.Size = New System.Drawing.Size(120, 31)
        Me.CmdTouroku.TabIndex = 10
        Me.CmdTouroku.Text = "登　録"
        Me.CmdTouroku.UseVisualStyleBackColor = True
        '
        'CmdReturn
        '
        Me.CmdReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdReturn.Location = New System.Drawing.Point(410, 212)
        Me.CmdReturn.Name = "CmdReturn"
        Me.CmdReturn.Size = New System.Drawing.Size(120, 31)
        Me.CmdReturn.TabIndex = 11
        Me.CmdReturn.Text = "戻　　る"
        Me.CmdReturn.UseVisualStyleBackColor = True
        '
        'K_shinki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(544, 256)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblKana)
        Me.Controls.Add(Me.txtKana)
        Me.Controls.Add(Me.lblAdr)
        Me.Controls.Add(Me.txtAdr)
        Me.Controls.Add(Me.lblTel)
        Me.Controls.Add(Me.txtTel)
        Me.Controls.Add(Me.lblKumiai)
        Me.Controls.Add(Me.txtKumiai)
        Me.Controls.Add(Me.CmdTouroku)
        Me.Controls.Add(Me.CmdReturn)
        Me.Name = "K_shinki"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～新規購入者情報入力～"
        Me.Controls.SetChildIndex(Me.pnlSize, 0)
        Me.Controls.SetChildIndex(Me.lblName, 0)
        Me.Controls.SetChildIndex(Me.txtName, 0)
        Me.Controls.SetChildIndex(Me.lblKana, 0)
        Me.Controls.SetChildIndex(Me.txtKana, 0)
        Me.Controls.SetChildIndex(Me.lblAdr, 0)
        Me.Controls.SetChildIndex(Me.txtAdr, 0)
        Me.Controls.SetChildIndex(Me.lblTel, 0)
        Me.Controls.SetChildIndex(Me.txtTel, 0)
        Me.Controls.SetChildIndex(Me.lblKumiai, 0)
        Me.Controls.SetChildIndex(Me.txtKumiai, 0)
        Me.Controls.SetChildIndex(Me.CmdTouroku, 0)
        Me.Controls.SetChildIndex(Me.CmdReturn, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
