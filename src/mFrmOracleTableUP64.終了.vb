' On form close, copies operator number, level and last CSV path into the shared XML settings,
' runs the common shutdown routine, closes the connection and releases the shared objects.
Imports OracleTableUP64.ModOracleTableUP6464_Main

Imports System.Math

Imports Microsoft.Win32

Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    Private Sub mFrmOracleTableUP64_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Form終了イベント
        gobjCommDB.Xml初期設定.Xml担当者 = Format$(glngIni担当者, "####0")
        gobjCommDB.Xml初期設定.Xml担当Level = Format$(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast
        gobjCommDB.psb共通終了()
        gobjCommDB.mcnnMate.Close()
        gobjCommDB = Nothing
        gobjTANTO = Nothing
    End Sub

End Class
