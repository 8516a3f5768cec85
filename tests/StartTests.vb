''' <summary>The start: the window against the seed database, and the start without a database.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheSettingsAndTheOperatorFromTheDatabase()
        FreshDatabase()
        WriteSettings(Sub(ini) ini.Xml名称 = "試験店")

        Dim strOut As String = RunWindow("print header", "print keys", "keydown ShiftKey", "print keys", "keyup ShiftKey", "key F1")

        Dim strHeader() As String = Printed(strOut, "header").Single().Split("|"c)
        Assert.Equal({"OracleTableアップデート64", "試験店"}, strHeader.Take(2))
        Assert.StartsWith("Ver ", strHeader(2))
        Assert.Equal({"店舗番号:", "1", "端末番号:", "1", "担当者:", "1", "山田　太郎"}, strHeader.Skip(3))
        Dim colKeys As List(Of String) = Printed(strOut, "key")
        Assert.Equal({"btnF1=F1/終了=True", "btnF2=/=False", "btnF3=F3/中止=False", "btnF4=/=False", "btnF5=F5/フリー=False",
                      "btnF6=F6/新規=False", "btnF7=F7/変更=False", "btnF8=F8/削除=False", "btnF9=F9/出力=False", "btnF10=/=False",
                      "btnF11=F11/検索=False", "btnF12=F12/実行=True"}, colKeys.Take(12))
        ' While Shift is held, the shifted page: F13 担当者 and F17 設定.
        Assert.Contains("btnF1=F1 /担当者=True", colKeys.Skip(12))
        Assert.Contains("btnF5=F5 /設定=True", colKeys.Skip(12))
        ' F1 closed the window and the settings file keeps the operator.
        Assert.Equal("1", ReadSettings().Xml担当者)
    End Sub

    <Fact>
    Public Sub StartWithoutTheDatabaseSaysSo()
        FreshDatabase()
        WriteSettings(Sub(ini) ini.Xmlオラクル = ini.Xmlオラクル.Replace(":5432/", ":1/"))

        ' After the message the program ends, as it says.
        Dim strOut As String = Start("OracleTableUP64.Tests.exe", "", "answer OK")

        Assert.Equal({"データベースに接続できませんでした。強制終了いたします。"}, Printed(strOut, "message"))
    End Sub

End Class
