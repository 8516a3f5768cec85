Imports OracleTableUP64.ModOracleTableUP6464_Main

''' <summary>
''' 設定：初期設定のうちこのプログラムの処理に係る項目を変更する。OKで初期設定と設定ファイルに保存し、Cancelでは何も変えない。
''' </summary>
Public Class FrmOracleTableUP6464_設定

    ''' <summary>
    ''' Copies each setting from the shared gobjCommDB.Xml初期設定 into its control, so the dialog opens
    ''' showing the current values; gobjCommDB must already have been created by Main.
    ''' </summary>
    Private Sub FrmOracleTableUP6464_設定_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With gobjCommDB.Xml初期設定
            txt会社.Text = .Xml会社
            txt店舗.Text = .Xml店舗
            txt名称.Text = .Xml名称
            txt端末.Text = .Xml端末
            txt端末名称.Text = .Xml端末名称
            txtオラクル.Text = .Xmlオラクル
            chk実行チェック.Checked = .Xml実行チェック
            txtLOG_PATH.Text = .XmlLOG_PATH
        End With
    End Sub

    ''' <summary>
    ''' Writes every control back into Xml初期設定 before saving, so psb初期設定保存 stores the edited values
    ''' rather than the ones loaded when the form opened.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        With gobjCommDB.Xml初期設定
            .Xml会社 = txt会社.Text
            .Xml店舗 = txt店舗.Text
            .Xml名称 = txt名称.Text
            .Xml端末 = txt端末.Text
            .Xml端末名称 = txt端末名称.Text
            .Xmlオラクル = txtオラクル.Text
            .Xml実行チェック = chk実行チェック.Checked
            .XmlLOG_PATH = txtLOG_PATH.Text
        End With
        gobjCommDB.psb初期設定保存()
        ' When the form is shown through ShowDialog, setting DialogResult closes it and hands OK
        ' back to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
