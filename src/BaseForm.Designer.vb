<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents pnlSize As System.Windows.Forms.Panel
    Friend WithEvents rdSmall As System.Windows.Forms.RadioButton
    Friend WithEvents rdMedium As System.Windows.Forms.RadioButton
    Friend WithEvents rdBig As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.pnlSize = New System.Windows.Forms.Panel()
        Me.rdSmall = New System.Windows.Forms.RadioButton()
        Me.rdMedium = New System.Windows.Forms.RadioButton()
        Me.rdBig = New System.Windows.Forms.RadioButton()
        Me.pnlSize.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = False
        Me.lblVersion.Font = New System.Drawing.Font("MS UI Gothic", 6.75!)
        Me.lblVersion.Location = New System.Drawing.Point(200, 6)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(112, 14)
        '
        'pnlSize
        '
        Me.pnlSize.Controls.Add(Me.rdSmall)
        Me.pnlSize.Controls.Add(Me.rdMedium)
        Me.pnlSize.Controls.Add(Me.rdBig)
        Me.pnlSize.Location = New System.Drawing.Point(4, 4)
        Me.pnlSize.Name = "pnlSize"
        Me.pnlSize.Size = New System.Drawing.Size(96, 18)
        '
        'rdSmall
        '
        Me.rdSmall.Location = New System.Drawing.Point(0, 0)
        Me.rdSmall.Name = "rdSmall"
        Me.rdSmall.Size = New System.Drawing.Size(32, 18)
        Me.rdSmall.Text = "小"
        Me.rdSmall.Checked = True
        '
        'rdMedium
        '
        Me.rdMedium.Location = New System.Drawing.Point(32, 0)
        Me.rdMedium.Name = "rdMedium"
        Me.rdMedium.Size = New System.Drawing.Size(32, 18)
        Me.rdMedium.Text = "中"
        '
        'rdBig
        '
        Me.rdBig.Location = New System.Drawing.Point(64, 0)
        Me.rdBig.Name = "rdBig"
        Me.rdBig.Size = New System.Drawing.Size(32, 18)
        Me.rdBig.Text = "大"
        '
        'BaseForm
        '
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.pnlSize)
        Me.Name = "BaseForm"
        Me.pnlSize.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
