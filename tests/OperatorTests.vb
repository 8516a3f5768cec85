''' <summary>The operator: checked at the start, and changed with F13 (Shift and F1) through the lookup and the password.</summary>
Public Class OperatorTests

    <Fact>
    Public Sub F13ListsTheCompanysOperatorsAndSetsTheChosenOne()
        ' Each test starts from the seed database with no extra statements and from the shipped
        ' settings pointed at it, so operators 1, 2 and 3 and their levels come from the seed.
        FreshDatabase()
        WriteSettings(Sub(ini) Return)

        ' The driver runs each command only once the window it needs is open, and prints only
        ' while the main window is idle and alone. So the second print keys waits until the
        ' cancelled lookup has closed and Shift is up.
        Dim strOut As String = RunWindow("print keys", "keydown ShiftKey", "key F1, Shift", "cancel mfrmMASTER_GET", "keyup ShiftKey", "print keys", "print header",
                                         "keydown ShiftKey", "key F1, Shift", "pick 3", "keyup ShiftKey", "print header", "key F1")

        ' Cancel: the header and the function keys as before.
        Dim colKeys As List(Of String) = Printed(strOut, "key")
        ' The first twelve keys were printed before F13 and the next twelve after the cancel, so a
        ' key the lookup left changed would fail this.
        Assert.Equal(colKeys.Take(12), colKeys.Skip(12))
        Dim colHeader As List(Of String) = Printed(strOut, "header")
        Assert.EndsWith("担当者:|1|山田　太郎", colHeader(0))
        ' Operator 3 has no password: set at once, with its level kept at F1.
        Assert.Equal({"1,2,3"}, Printed(strOut, "list"))
        ' A code read from the settings shows as written, 1, while one chosen in the list shows
        ' padded to five digits, 00003; the settings file keeps 3 either way.
        Assert.EndsWith("担当者:|00003|佐藤　次郎", colHeader(1))
        Assert.Equal({"3", "1"}, {ReadSettings().Xml担当者, ReadSettings().Xml担当Level})
    End Sub

    <Fact>
    Public Sub AnOperatorWithAPasswordIsSetOnlyWithTheRightOne()
        FreshDatabase()
        WriteSettings(Sub(ini) Return)

        Dim strOut As String = RunWindow("keydown ShiftKey", "key F1, Shift", "pick 2", "password 9999", "answer OK", "pick 2", "password 1234",
                                         "keyup ShiftKey", "print header", "key F1")

        Assert.Equal({"パスワードが違います。担当者入力できません"}, Printed(strOut, "message"))
        ' The list is printed each time the lookup opens: once for F13 and once more after the
        ' wrong password, which reopens it.
        Assert.Equal(2, Printed(strOut, "list").Count)
        Assert.EndsWith("担当者:|00002|鈴木　花子", Printed(strOut, "header").Single())
        Assert.Equal({"2", "5"}, {ReadSettings().Xml担当者, ReadSettings().Xml担当Level})
    End Sub

    <Fact>
    Public Sub HomeOpensTheListOnceItHasBeenUsed()
        FreshDatabase()
        WriteSettings(Sub(ini) Return)

        ' Home at the start does nothing; after F13 it opens the operator list again.
        Dim strOut As String = RunWindow("key Home", "keydown ShiftKey", "key F1, Shift", "pick 3", "keyup ShiftKey", "key Home", "pick 1",
                                         "print header", "key F1")

        ' Only two lists: had Home opened the lookup at the start, the next keydown would wait on
        ' it and the run would time out.
        Assert.Equal({"1,2,3", "1,2,3"}, Printed(strOut, "list"))
        Assert.EndsWith("担当者:|00001|山田　太郎", Printed(strOut, "header").Single())
        Assert.Equal("1", ReadSettings().Xml担当者)
    End Sub

    <Fact>
    Public Sub AnUnknownStartupOperatorOpensTheList()
        FreshDatabase()
        WriteSettings(Sub(ini) ini.Xml担当者 = "99")

        Dim strOut As String = RunWindow("cancel mfrmMASTER_GET", "print header", "keydown ShiftKey", "key F1, Shift", "pick 1", "keyup ShiftKey", "print header", "key F1")

        Dim colHeader As List(Of String) = Printed(strOut, "header")
        ' Operator 99 is not in the seed, so the header shows the code as stored, with no
        ' operator's name.
        Assert.EndsWith("担当者:|99|担当者未登録", colHeader(0))
        Assert.EndsWith("担当者:|00001|山田　太郎", colHeader(1))
        Assert.Equal("1", ReadSettings().Xml担当者)
    End Sub

End Class
