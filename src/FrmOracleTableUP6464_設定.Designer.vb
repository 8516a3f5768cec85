<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOracleTableUP6464_設定
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents lbl会社 As System.Windows.Forms.Label
    Friend WithEvents txt会社 As System.Windows.Forms.TextBox
    Friend WithEvents lbl店舗 As System.Windows.Forms.Label
    Friend WithEvents txt店舗 As System.Windows.Forms.TextBox
    Friend WithEvents lbl名称 As System.Windows.Forms.Label
    Friend WithEvents txt名称 As System.Windows.Forms.TextBox
    Friend WithEvents lbl端末 As System.Windows.Forms.Label
    Friend WithEvents txt端末 As System.Windows.Forms.TextBox
    Friend WithEvents lbl端末名称 As System.Windows.Forms.Label
    Friend WithEvents txt端末名称 As System.Windows.Forms.TextBox
    Friend WithEvents lblオラクル As System.Windows.Forms.Label
    Friend WithEvents txtオラクル As System.Windows.Forms.TextBox
    Friend WithEvents lblLOG_PATH As System.Windows.Forms.Label
    Friend WithEvents txtLOG_PATH As System.Windows.Forms.TextBox
    Friend WithEvents chk実行チェック As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl会社 = New System.Windows.Forms.Label
        Me.txt会社 = New System.Windows.Forms.TextBox
        Me.lbl店舗 = New System.Windows.Forms.Label
        Me.txt店舗 = New System.Windows.Forms.TextBox
        Me.lbl名称 = New System.Windows.Forms.Label
        Me.txt名称 = New System.Windows.Forms.TextBox
        Me.lbl端末 = New System.Windows.Forms.Label
        Me.txt端末 = New System.Windows.Forms.TextBox
        Me.lbl端末名称 = New System.Windows.Forms.Label
        Me.txt端末名称 = New System.Windows.Forms.TextBox
        Me.lblオラクル = New System.Windows.Forms.Label
        Me.txtオラクル = New System.Windows.Forms.TextBox
        Me.lblLOG_PATH = New System.Windows.Forms.Label
        Me.txtLOG_PATH = New System.Windows.Forms.TextBox
        Me.chk実行チェック = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl会社
        '
        Me.lbl会社.Location = New System.Drawing.Point(12, 15)
        Me.lbl会社.Name = "lbl会社"
        Me.lbl会社.Size = New System.Drawing.Size(100, 16)
        Me.lbl会社.Text = "会社"
        '
        'txt会社
        '
        Me.txt会社.Location = New System.Drawing.Point(120, 12)
        Me.txt会社.Name = "txt会社"
        Me.txt会社.Size = New System.Drawing.Size(80, 19)
        Me.txt会社.TabIndex = 0
        '
        'lbl店舗
        '
        Me.lbl店舗.Location = New System.Drawing.Point(12, 43)
        Me.lbl店舗.Name = "lbl店舗"
        Me.lbl店舗.Size = New System.Drawing.Size(100, 16)
        Me.lbl店舗.Text = "店舗"
        '
        'txt店舗
        '
        Me.txt店舗.Location = New System.Drawing.Point(120, 40)
        Me.txt店舗.Name = "txt店舗"
        Me.txt店舗.Size = New System.Drawing.Size(80, 19)
        Me.txt店舗.TabIndex = 1
        '
        'lbl名称
        '
        Me.lbl名称.Location = New System.Drawing.Point(12, 71)
        Me.lbl名称.Name = "lbl名称"
        Me.lbl名称.Size = New System.Drawing.Size(100, 16)
        Me.lbl名称.Text = "名称"
        '
        'txt名称
        '
        Me.txt名称.Location = New System.Drawing.Point(120, 68)
        Me.txt名称.Name = "txt名称"
        Me.txt名称.Size = New System.Drawing.Size(420, 19)
        Me.txt名称.TabIndex = 2
        '
        'lbl端末
        '
        Me.lbl端末.Location = New System.Drawing.Point(12, 99)
        Me.lbl端末.Name = "lbl端末"
        Me.lbl端末.Size = New System.Drawing.Size(100, 16)
        Me.lbl端末.Text = "端末"
        '
        'txt端末
        '
        Me.txt端末.Location = New System.Drawing.Point(120, 96)
        Me.txt端末.Name = "txt端末"
        Me.txt端末.Size = New System.Drawing.Size(80, 19)
        Me.txt端末.TabIndex = 3
        '
        'lbl端末名称
        '
        Me.lbl端末名称.Location = New System.Drawing.Point(12, 127)
        Me.lbl端末名称.Name = "lbl端末名称"
        Me.lbl端末名称.Size = New System.Drawing.Size(100, 16)
        Me.lbl端末名称.Text = "端末名称"
        '
        'txt端末名称
        '
        Me.txt端末名称.Location = New System.Drawing.Point(120, 124)
        Me.txt端末名称.Name = "txt端末名称"
        Me.txt端末名称.Size = New System.Drawing.Size(420, 19)
        Me.txt端末名称.TabIndex = 4
        '
        'lblオラクル
        '
        Me.lblオラクル.Location = New System.Drawing.Point(12, 155)
        Me.lblオラクル.Name = "lblオラクル"
        Me.lblオラクル.Size = New System.Drawing.Size(100, 16)
        Me.lblオラクル.Text = "オラクル"
        '
        'txtオラクル
        '
        Me.txtオラクル.Location = New System.Drawing.Point(120, 152)
        Me.txtオラクル.Name = "txtオラクル"
        Me.txtオラクル.Size = New System.Drawing.Size(420, 19)
        Me.txtオラクル.TabIndex = 5
        '
        'lblLOG_PATH
        '
        Me.lblLOG_PATH.Location = New System.Drawing.Point(12, 183)
        Me.lblLOG_PATH.Name = "lblLOG_PATH"
        Me.lblLOG_PATH.Size = New System.Drawing.Size(100, 16)
        Me.lblLOG_PATH.Text = "ログフォルダ"
        '
        'txtLOG_PATH
        '
        Me.txtLOG_PATH.Location = New System.Drawing.Point(120, 180)
        Me.txtLOG_PATH.Name = "txtLOG_PATH"
        Me.txtLOG_PATH.Size = New System.Drawing.Size(420, 19)
        Me.txtLOG_PATH.TabIndex = 6
        '
        'chk実行チェック
        '
        Me.chk実行チェック.Location = New System.Drawing.Point(120, 208)
        Me.chk実行チェック.Name = "chk実行チェック"
        Me.chk実行チェック.Size = New System.Drawing.Size(200, 19)
        Me.chk実行チェック.TabIndex = 7
        Me.chk実行チェック.Text = "実行チェック"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(384, 244)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(465, 244)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'FrmOracleTableUP6464_設定
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(552, 281)
        Me.Controls.Add(Me.lbl会社)
        Me.Controls.Add(Me.txt会社)
        Me.Controls.Add(Me.lbl店舗)
        Me.Controls.Add(Me.txt店舗)
        Me.Controls.Add(Me.lbl名称)
        Me.Controls.Add(Me.txt名称)
        Me.Controls.Add(Me.lbl端末)
        Me.Controls.Add(Me.txt端末)
        Me.Controls.Add(Me.lbl端末名称)
        Me.Controls.Add(Me.txt端末名称)
        Me.Controls.Add(Me.lblオラクル)
        Me.Controls.Add(Me.txtオラクル)
        Me.Controls.Add(Me.lblLOG_PATH)
        Me.Controls.Add(Me.txtLOG_PATH)
        Me.Controls.Add(Me.chk実行チェック)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOracleTableUP6464_設定"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.ResumeLayout(False)

    End Sub

End Class
