Imports System.IO

''' <summary>F17 (Shift and F5): the settings dialog.</summary>
Public Class SettingsDialogTests

    ''' <summary>
    ''' The driver matches show, set, ok and cancel against the type name of the topmost visible
    ''' form, so this must be the dialog's class name.
    ''' </summary>
    Private Const Dialog As String = "FrmOracleTableUP6464_設定"

    <Fact>
    Public Sub OkSavesTheSettingsAndTheNextStartRunsWithoutAsking()
        FreshDatabase()
        Dim strLogDir As String = WriteSettings(Sub(ini) Return)

        ' show comes before the two set commands, so the printed fields are the ones loaded from
        ' the file, not the edited ones.
        Dim strOut As String = RunWindow("keydown ShiftKey", "key F5, Shift", "show " & Dialog, "set " & Dialog & ".chk実行チェック=False",
                                         "set " & Dialog & ".txt名称=新店", "ok " & Dialog, "keyup ShiftKey", "print keys", "key F1")

        Dim shipped As XmlIniData = ShippedSettings()
        ' Both sides are sorted because show prints in the dialog's control order; the connection
        ' and the log folder are the ones WriteSettings wrote.
        Assert.Equal({"txt会社=1", "txt店舗=1", "txt名称=" & shipped.Xml名称, "txt端末=1", "txt端末名称=" & shipped.Xml端末名称,
                      "txtオラクル=" & ReadSettings().Xmlオラクル, "txtLOG_PATH=" & strLogDir, "chk実行チェック=True"}.OrderBy(Function(f) f),
                     Printed(strOut, "field").OrderBy(Function(f) f))
        Assert.Equal({"False", "新店"}, {ReadSettings().Xml実行チェック, ReadSettings().Xml名称})
        Assert.Equal("btnF1=F1/終了=True", Printed(strOut, "key").First())

        ' The next start: F12 runs at once, and the header shows the new name.
        strOut = RunWindow("key F12", "print labels", "print header", "key F1")

        ' With the run check saved as False, F12 shows no confirmation box, which the update tests
        ' must answer before each run.
        Assert.Empty(Printed(strOut, "message"))
        Assert.Contains("lblPosAction=ＯＫ", Printed(strOut, "label"))
        Assert.StartsWith("OracleTableアップデート64|新店|", Printed(strOut, "header").Single())
    End Sub

    <Fact>
    Public Sub CancelLeavesTheSettingsAsTheyWere()
        FreshDatabase()
        WriteSettings(Sub(ini) Return)
        Dim strBefore As String = File.ReadAllText(IniFile)

        RunWindow("keydown ShiftKey", "key F5, Shift", "set " & Dialog & ".chk実行チェック=False", "set " & Dialog & ".txt名称=新店",
                  "cancel " & Dialog, "keyup ShiftKey", "key F1")

        ' Cancel must leave the file's text unchanged, character for character, although both
        ' fields were edited.
        Assert.Equal(strBefore, File.ReadAllText(IniFile))
    End Sub

End Class
