Partial Class S_hyou
#Region "Windows フォーム デザイナで生成されたコード "

	'Form は コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdKounyu As System.Windows.Forms.Button
    Public WithEvents CmdPrint As System.Windows.Forms.Button
    Public WithEvents CmdInsert As System.Windows.Forms.Button
    Public WithEvents CmdDelete As System.Windows.Forms.Button
    Public WithEvents CmdAll As System.Windows.Forms.Button
    Public WithEvents CmdReturn As System.Windows.Forms.Button
    Public WithEvents CmdSave As System.Windows.Forms.Button
    Public WithEvents LblInputer As System.Windows.Forms.Label
    Public WithEvents LblMonth As System.Windows.Forms.Label
    Public WithEvents LblYear As System.Windows.Forms.Label
    Public WithEvents LblTouroku As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents LblJigyousyo As System.Windows.Forms.Label
    Public WithEvents LblMotouri As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents LblKei As System.Windows.Forms.Label
    Public WithEvents btnGroup As System.Windows.Forms.Button
    Public WithEvents CmbGroup As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblAdr As System.Windows.Forms.Label
    Public WithEvents lblCyokukin As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblTourokuKensuu As System.Windows.Forms.Label
    Friend WithEvents gvList As System.Windows.Forms.DataGridView
#End Region
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblInputer = New System.Windows.Forms.Label()
        Me.LblMonth = New System.Windows.Forms.Label()
        Me.LblYear = New System.Windows.Forms.Label()
        Me.LblTouroku = New System.Windows.Forms.Label()
        Me.LblJigyousyo = New System.Windows.Forms.Label()
        Me.LblMotouri = New System.Windows.Forms.Label()
        Me.LblKei = New System.Windows.Forms.Label()
        Me.lblAdr = New System.Windows.Forms.Label()
        Me.lblCyokukin = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTourokuKensuu = New System.Windows.Forms.Label()
        Me.CmdKounyu = New System.Windows.Forms.Button()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdInsert = New System.Windows.Forms.Button()
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me.CmdAll = New System.Windows.Forms.Button()
        Me.CmdReturn = New System.Windows.Forms.Button()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnGroup = New System.Windows.Forms.Button()
        Me.CmbGroup = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gvList = New System.Windows.Forms.DataGridView()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(100, 7)
        Me.lblVersion.Size = New System.Drawing.Size(112, 14)
        Me.lblVersion.Text = "Version: 14.0.25420.1"
        '
        'pnlSize
        '
        Me.pnlSize.Location = New System.Drawing.Point(42, 4)
        '
        'LblInputer
        '
        Me.LblInputer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblInputer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInputer.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblInputer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblInputer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblInputer.Location = New System.Drawing.Point(357, 60)
        Me.LblInputer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblInputer.Name = "LblInputer"
        Me.LblInputer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblInputer.Size = New System.Drawing.Size(184, 22)
        Me.LblInputer.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.LblInputer, "修正はできません。修正する場合は事業者情報から修正してください。")
        '
        'LblMonth
        '
        Me.LblMonth.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblMonth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMonth.Location = New System.Drawing.Point(449, 32)
        Me.LblMonth.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblMonth.Name = "LblMonth"
        Me.LblMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMonth.Size = New System.Drawing.Size(66, 21)
        Me.LblMonth.TabIndex = 13
        Me.LblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblMonth, "修正はできません。")
        '
        'LblYear
        '
        Me.LblYear.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblYear.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblYear.Location = New System.Drawing.Point(357, 32)
        Me.LblYear.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblYear.Size = New System.Drawing.Size(66, 21)
        Me.LblYear.TabIndex = 12
        Me.LblYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblYear, "修正はできません。")
        '
        'LblTouroku
        '
        Me.LblTouroku.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblTouroku.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTouroku.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTouroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTouroku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTouroku.Location = New System.Drawing.Point(357, 4)
        Me.LblTouroku.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblTouroku.Name = "LblTouroku"
        Me.LblTouroku.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTouroku.Size = New System.Drawing.Size(184, 22)
        Me.LblTouroku.TabIndex = 11
        Me.LblTouroku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblTouroku, "修正はできません。修正する場合は新たに事業者情報を作成してください。")
        '
        'LblJigyousyo
        '
        Me.LblJigyousyo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblJigyousyo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblJigyousyo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblJigyousyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblJigyousyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblJigyousyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblJigyousyo.Location = New System.Drawing.Point(572, 32)
        Me.LblJigyousyo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblJigyousyo.Name = "LblJigyousyo"
        Me.LblJigyousyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblJigyousyo.Size = New System.Drawing.Size(285, 22)
        Me.LblJigyousyo.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.LblJigyousyo, "修正はできません。修正する場合は事業者情報から修正してください。")
        '
        'LblMotouri
        '
        Me.LblMotouri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMotouri.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblMotouri.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMotouri.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMotouri.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMotouri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMotouri.Location = New System.Drawing.Point(614, 60)
        Me.LblMotouri.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblMotouri.Name = "LblMotouri"
        Me.LblMotouri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMotouri.Size = New System.Drawing.Size(243, 22)
        Me.LblMotouri.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.LblMotouri, "修正はできません。修正する場合は事業者情報から修正してください。")
        '
        'LblKei
        '
        Me.LblKei.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblKei.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LblKei.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKei.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblKei.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblKei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblKei.Location = New System.Drawing.Point(727, 376)
        Me.LblKei.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblKei.Name = "LblKei"
        Me.LblKei.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblKei.Size = New System.Drawing.Size(130, 21)
        Me.LblKei.TabIndex = 23
        Me.LblKei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LblKei, "購入数量の合計を表示します")
        '
        'lblAdr
        '
        Me.lblAdr.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblAdr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdr.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAdr.Location = New System.Drawing.Point(13, 60)
        Me.lblAdr.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAdr.Name = "lblAdr"
        Me.lblAdr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAdr.Size = New System.Drawing.Size(244, 22)
        Me.lblAdr.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.lblAdr, "修正はできません。修正する場合は事業者情報から修正してください。")
        Me.lblAdr.Visible = False
        '
        'lblCyokukin
        '
        Me.lblCyokukin.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblCyokukin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCyokukin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCyokukin.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCyokukin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCyokukin.Location = New System.Drawing.Point(13, 32)
        Me.lblCyokukin.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCyokukin.Name = "lblCyokukin"
        Me.lblCyokukin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCyokukin.Size = New System.Drawing.Size(244, 22)
        Me.lblCyokukin.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.lblCyokukin, "修正はできません。修正する場合は事業者情報から修正してください。")
        Me.lblCyokukin.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(634, 380)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "購入数量計"
        Me.ToolTip1.SetToolTip(Me.Label6, "購入数量の合計を表示します")
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(478, 380)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "登録件数"
        Me.ToolTip1.SetToolTip(Me.Label7, "購入数量まで入力のあったものの件数を表示します")
        '
        'lblTourokuKensuu
        '
        Me.lblTourokuKensuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTourokuKensuu.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblTourokuKensuu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTourokuKensuu.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTourokuKensuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTourokuKensuu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTourokuKensuu.Location = New System.Drawing.Point(559, 376)
        Me.lblTourokuKensuu.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTourokuKensuu.Name = "lblTourokuKensuu"
        Me.lblTourokuKensuu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTourokuKensuu.Size = New System.Drawing.Size(67, 21)
        Me.lblTourokuKensuu.TabIndex = 31
        Me.lblTourokuKensuu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblTourokuKensuu, "購入数量まで入力のあったものの件数を表示します")
        '
        'CmdKounyu
        '
        Me.CmdKounyu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdKounyu.BackColor = System.Drawing.SystemColors.Control
        Me.CmdKounyu.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdKounyu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdKounyu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdKounyu.Location = New System.Drawing.Point(310, 444)
        Me.CmdKounyu.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdKounyu.Name = "CmdKounyu"
        Me.CmdKounyu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdKounyu.Size = New System.Drawing.Size(161, 31)
        Me.CmdKounyu.TabIndex = 5
        Me.CmdKounyu.Text = "購入者情報新規入力"
        Me.CmdKounyu.UseVisualStyleBackColor = False
        '
        'CmdPrint
        '
        Me.CmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPrint.Location = New System.Drawing.Point(562, 444)
        Me.CmdPrint.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPrint.Size = New System.Drawing.Size(86, 31)
        Me.CmdPrint.TabIndex = 6
        Me.CmdPrint.Text = "印　刷"
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'CmdInsert
        '
        Me.CmdInsert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdInsert.BackColor = System.Drawing.SystemColors.Control
        Me.CmdInsert.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdInsert.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdInsert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdInsert.Location = New System.Drawing.Point(110, 444)
        Me.CmdInsert.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdInsert.Name = "CmdInsert"
        Me.CmdInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdInsert.Size = New System.Drawing.Size(85, 31)
        Me.CmdInsert.TabIndex = 3
        Me.CmdInsert.Text = "行の挿入"
        Me.CmdInsert.UseVisualStyleBackColor = False
        '
        'CmdDelete
        '
        Me.CmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDelete.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDelete.Location = New System.Drawing.Point(210, 444)
        Me.CmdDelete.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDelete.Size = New System.Drawing.Size(85, 31)
        Me.CmdDelete.TabIndex = 4
        Me.CmdDelete.Text = "行の削除"
        Me.CmdDelete.UseVisualStyleBackColor = False
        '
        'CmdAll
        '
        Me.CmdAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdAll.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAll.Location = New System.Drawing.Point(8, 444)
        Me.CmdAll.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdAll.Name = "CmdAll"
        Me.CmdAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAll.Size = New System.Drawing.Size(86, 31)
        Me.CmdAll.TabIndex = 2
        Me.CmdAll.Text = "一括入力"
        Me.CmdAll.UseVisualStyleBackColor = False
        '
        'CmdReturn
        '
        Me.CmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdReturn.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReturn.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdReturn.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdReturn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReturn.Location = New System.Drawing.Point(764, 444)
        Me.CmdReturn.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdReturn.Name = "CmdReturn"
        Me.CmdReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdReturn.Size = New System.Drawing.Size(87, 31)
        Me.CmdReturn.TabIndex = 0
        Me.CmdReturn.Text = "戻　　る"
        Me.CmdReturn.UseVisualStyleBackColor = False
        '
        'CmdSave
        '
        Me.CmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSave.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSave.Location = New System.Drawing.Point(664, 444)
        Me.CmdSave.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSave.Size = New System.Drawing.Size(85, 31)
        Me.CmdSave.TabIndex = 7
        Me.CmdSave.Text = "保　存"
        Me.CmdSave.UseVisualStyleBackColor = False
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(265, 64)
        Me._Label1_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(88, 16)
        Me._Label1_5.TabIndex = 7
        Me._Label1_5.Text = "入力担当者"
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(265, 4)
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(72, 16)
        Me._Label1_1.TabIndex = 6
        Me._Label1_1.Text = "登録番号"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(517, 36)
        Me._Label1_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(23, 15)
        Me._Label1_3.TabIndex = 5
        Me._Label1_3.Text = "月"
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(424, 36)
        Me._Label1_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(23, 15)
        Me._Label1_2.TabIndex = 4
        Me._Label1_2.Text = "年"
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(265, 36)
        Me._Label1_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(56, 16)
        Me._Label1_0.TabIndex = 1
        Me._Label1_0.Text = "作成月"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "総括表の作成"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(554, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "登録事業所名"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(554, 64)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "元売名"
        '
        'btnGroup
        '
        Me.btnGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGroup.BackColor = System.Drawing.SystemColors.Control
        Me.btnGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnGroup.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGroup.Location = New System.Drawing.Point(8, 404)
        Me.btnGroup.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnGroup.Name = "btnGroup"
        Me.btnGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnGroup.Size = New System.Drawing.Size(147, 31)
        Me.btnGroup.TabIndex = 26
        Me.btnGroup.Text = "グループ一括登録"
        Me.btnGroup.UseVisualStyleBackColor = False
        '
        'CmbGroup
        '
        Me.CmbGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmbGroup.BackColor = System.Drawing.SystemColors.Window
        Me.CmbGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGroup.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbGroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbGroup.Location = New System.Drawing.Point(118, 376)
        Me.CmbGroup.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.CmbGroup.Name = "CmbGroup"
        Me.CmbGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbGroup.Size = New System.Drawing.Size(228, 23)
        Me.CmbGroup.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 380)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(103, 15)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "グループ選択"
        '
        'gvList
        '
        Me.gvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvList.Location = New System.Drawing.Point(8, 92)
        Me.gvList.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.gvList.Name = "gvList"
        Me.gvList.RowTemplate.Height = 24
        Me.gvList.Size = New System.Drawing.Size(848, 276)
        Me.gvList.TabIndex = 33
        '
        'S_hyou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(866, 485)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblTourokuKensuu)
        Me.Controls.Add(Me.lblCyokukin)
        Me.Controls.Add(Me.lblAdr)
        Me.Controls.Add(Me.CmbGroup)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnGroup)
        Me.Controls.Add(Me.LblKei)
        Me.Controls.Add(Me.LblMotouri)
        Me.Controls.Add(Me.LblJigyousyo)
        Me.Controls.Add(Me.CmdKounyu)
        Me.Controls.Add(Me.CmdPrint)
        Me.Controls.Add(Me.CmdInsert)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.CmdAll)
        Me.Controls.Add(Me.CmdReturn)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.LblInputer)
        Me.Controls.Add(Me.LblMonth)
        Me.Controls.Add(Me.LblYear)
        Me.Controls.Add(Me.LblTouroku)
        Me.Controls.Add(Me.gvList)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(311, 295)
        Me.MinimizeBox = False
        Me.Name = "S_hyou"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "総括表作成支援システム　～総括表の作成～"
        Me.Controls.SetChildIndex(Me.pnlSize, 0)
        Me.Controls.SetChildIndex(Me.gvList, 0)
        Me.Controls.SetChildIndex(Me.LblTouroku, 0)
        Me.Controls.SetChildIndex(Me.LblYear, 0)
        Me.Controls.SetChildIndex(Me.LblMonth, 0)
        Me.Controls.SetChildIndex(Me.LblInputer, 0)
        Me.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.Controls.SetChildIndex(Me.CmdReturn, 0)
        Me.Controls.SetChildIndex(Me.CmdAll, 0)
        Me.Controls.SetChildIndex(Me.CmdDelete, 0)
        Me.Controls.SetChildIndex(Me.CmdInsert, 0)
        Me.Controls.SetChildIndex(Me.CmdPrint, 0)
        Me.Controls.SetChildIndex(Me.CmdKounyu, 0)
        Me.Controls.SetChildIndex(Me.LblJigyousyo, 0)
        Me.Controls.SetChildIndex(Me.LblMotouri, 0)
        Me.Controls.SetChildIndex(Me.LblKei, 0)
        Me.Controls.SetChildIndex(Me.btnGroup, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me._Label1_0, 0)
        Me.Controls.SetChildIndex(Me._Label1_2, 0)
        Me.Controls.SetChildIndex(Me._Label1_3, 0)
        Me.Controls.SetChildIndex(Me._Label1_1, 0)
        Me.Controls.SetChildIndex(Me._Label1_5, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.CmbGroup, 0)
        Me.Controls.SetChildIndex(Me.lblAdr, 0)
        Me.Controls.SetChildIndex(Me.lblCyokukin, 0)
        Me.Controls.SetChildIndex(Me.lblTourokuKensuu, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.lblVersion, 0)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
