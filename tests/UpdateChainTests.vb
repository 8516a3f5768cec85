''' <summary>The update chain: run unattended as its users run it, and with F12 in the window.</summary>
Public Class UpdateChainTests

    Private Shared ReadOnly KisetuTables() As String = {"SYOHN", "SSYOHN", "HINBAN", "TAGTR", "HACYU", "SITZM", "SIPRM", "URTZM", "URPRM",
        "IDOTZ", "IDOPR", "TNATZ", "TNAPR", "OTNATZ", "ZAITZ", "YOSAN", "SYOHNPR", "TRTZM"}

    Private Shared Function Columns(ByVal strTable As String) As List(Of String)
        Return Query("SELECT COLUMN_NAME AS V FROM USER_TAB_COLUMNS WHERE TABLE_NAME = '" & strTable & "' ORDER BY COLUMN_NAME")
    End Function

    <Fact>
    Public Sub UnattendedRunBringsTheDatabaseUpToDateAndEnds()
        FreshDatabase()
        Dim strLogDir As String = WriteSettings(Sub(ini) Return)

        Start("OracleTableUP64.exe", "AUTO")

        Assert.Equal(20, Columns("SYOHN").Where(Function(c) c.StartsWith("HUKIN")).Count())
        Assert.Equal(KisetuTables.OrderBy(Function(t) t), Query("SELECT TABLE_NAME AS V FROM ALL_TAB_COLUMNS WHERE COLUMN_NAME = 'KISETU' AND DATA_PRECISION = 4 ORDER BY TABLE_NAME").Intersect(KisetuTables))
        ' Whole-number precisions, and TAGTR's comments hold four digits.
        Assert.Equal({"HACYU.TENPO=5", "HINWARI.MAKER=9", "KIKATR.KUBN=8", "SIIRE.NDATEE=8", "SIIRE.NDATES=8", "TAGTR.CM1=4", "TAGTR.CM2=4", "TAGTR.TENPO=5", "TOKBI.TAISYO=1", "URTZT.SENDFLAG=2"},
                     Query("SELECT TABLE_NAME || '.' || COLUMN_NAME || '=' || DATA_PRECISION AS V FROM ALL_TAB_COLUMNS WHERE TABLE_NAME || '.' || COLUMN_NAME IN " &
                           "('HACYU.TENPO', 'HINWARI.MAKER', 'KIKATR.KUBN', 'SIIRE.NDATEE', 'SIIRE.NDATES', 'TAGTR.CM1', 'TAGTR.CM2', 'TAGTR.TENPO', 'TOKBI.TAISYO', 'URTZT.SENDFLAG') ORDER BY 1"))
        Assert.Equal({"SYOHN_IDX_1"}, Query("SELECT INDEX_NAME AS V FROM USER_INDEXES WHERE INDEX_NAME = 'SYOHN_IDX_1'"))
        Assert.Equal({"BHNZYSEQ_999", "HTTZM_999", "JYTUSEQ_999", "KAKUDOUP_999", "SYOHNSEQ_888"},
                     Query("SELECT UPPER(SEQUENCE_NAME) AS V FROM INFORMATION_SCHEMA.SEQUENCES ORDER BY 1"))
        Assert.Equal({"F_BHNZAIHYO_ARAIGAE", "F_BHNZAIHYO_ZAIKO"}, Query("SELECT NAME AS V FROM USER_SOURCE ORDER BY NAME"))
        Dim strLog As String = ReadLog(strLogDir)
        Assert.Contains("OracleTableUP64 , 入出荷(HTTZM_999)をSEQUENCEにOK", strLog)
        Assert.Contains("OracleTableUP64 , 入出荷(HTTZM)TABLEを新規OK", strLog)
        Assert.Contains("OracleTableUP64 , 在庫ｔｒにそのや追加 OK", strLog)
        Assert.DoesNotContain("失敗", strLog)
        Assert.DoesNotContain("ERR", strLog)
    End Sub

    <Fact>
    Public Sub AFailingStepStopsTheChainAndLogsItsFailure()
        FreshDatabase("DROP TABLE HINBAN")
        Dim strLogDir As String = WriteSettings(Sub(ini) Return)

        Start("OracleTableUP64.exe", "AUTO")

        Dim strLog As String = ReadLog(strLogDir)
        Assert.EndsWith("OracleTableUP64品番_サイズパターン処理に失敗しました。", strLog.TrimEnd())
        Assert.DoesNotContain("商品変更履歴処理に失敗しました。", strLog)
        ' The steps after it did not run.
        Assert.DoesNotContain("NFLAG", Columns("SITZM"))
        Assert.Empty(Columns("LBDATA"))
    End Sub

    <Fact>
    Public Sub F12RunsEveryStepOnceAndThenFindsThemDone()
        FreshDatabase()
        Dim strLogDir As String = WriteSettings(Sub(ini) Return)

        Dim strOut As String = RunWindow("print labels", "key F12", "answer Yes", "print labels", "key F12", "answer Yes", "print labels", "key F1")

        Dim colLabels As List(Of String) = Printed(strOut, "label")
        Dim intCount As Integer = colLabels.Count \ 3
        Dim colBefore As List(Of String) = colLabels.Take(intCount).ToList()
        Dim colResult As List(Of Integer) = Enumerable.Range(0, intCount).
            Where(Function(i) colBefore(i).EndsWith("=") AndAlso Not colBefore(i).StartsWith("lblMemo1=") AndAlso Not colBefore(i).StartsWith("lbl処理区分=")).ToList()
        Assert.Equal(91, colResult.Count)
        Assert.Equal({"ＯｒａｃｌｅＴａｂｌｅＵｐＤａｔｅ　を実行してもいいですか？　"}, Printed(strOut, "message").Distinct())
        ' The first run: every step done now, with ＯＫ or its done-message.
        For Each i As Integer In colResult
            Assert.Matches("=(?!.*(ＮＧ|NG|ERR|エラー)).+$", colLabels(intCount + i))
        Next
        ' The second run: every step already there.
        For Each i As Integer In colResult
            Assert.EndsWith("=Pass", colLabels(2 * intCount + i))
        Next
        Assert.Contains("在庫ｔｒにそのや追加 OK", ReadLog(strLogDir))
    End Sub

    <Fact>
    Public Sub AnsweringNoChangesNothing()
        FreshDatabase()
        WriteSettings(Sub(ini) Return)

        RunWindow("key F12", "answer No", "key F1")

        Assert.Empty(Columns("SYOHNPR"))
        Assert.Equal({"2"}, Query("SELECT DATA_PRECISION::TEXT AS V FROM ALL_TAB_COLUMNS WHERE TABLE_NAME = 'SYOHN' AND COLUMN_NAME = 'KISETU'"))
    End Sub

    <Fact>
    Public Sub AStepThatFailsShowsItInItsOwnLabel()
        ' HINBAN.NM has no length to read; URPRM already has the CLASS that the 石丸 step adds after URTZM.
        FreshDatabase("ALTER TABLE HINBAN DROP COLUMN NM", "ALTER TABLE HINBAN ADD COLUMN NM NUMERIC(20)")
        WriteSettings(Sub(ini) Return)
        Dim strOut As String = RunWindow("key F12", "answer Yes", "print labels", "key F1")
        Assert.Contains("lblHINBANTAGTR_30=HINBAN　テーブルエラーです。", Printed(strOut, "label"))
        Assert.Contains("lblTAGTR_Tenpo=店舗５桁対応完了しました。", Printed(strOut, "label"))

        ' IDOPR, the fourth table that the 石丸 step adds CLASS to, is a view; the steps before that alter it find theirs done.
        FreshDatabase("CREATE TABLE TRTZM (KAISYA NUMERIC(3), KISETU NUMERIC(4))", "CREATE TABLE TRTZT (KAISYA NUMERIC(3))", "ALTER TABLE IDOPR RENAME TO IDOPR0",
                      "ALTER TABLE IDOPR0 ADD COLUMN SSIZE VARCHAR(10), ADD COLUMN SIMGYO NUMERIC(4)", "CREATE VIEW IDOPR AS SELECT * FROM IDOPR0")
        strOut = RunWindow("key F12", "answer Yes", "print labels", "key F1")
        Assert.Contains("lblTalrarix=ＮＧ_T", Printed(strOut, "label"))
        Assert.Contains("lblSelreno=ＯＫ", Printed(strOut, "label"))

        ' KMF is a view, so its two columns fail; SKMF's, added after them, do not hide that. The steps before find theirs done.
        FreshDatabase("ALTER TABLE KMF RENAME TO KMF0", "CREATE VIEW KMF AS SELECT * FROM KMF0", "ALTER TABLE SKMF ADD COLUMN PASSWORD VARCHAR(10), ADD COLUMN RPOINT NUMERIC(9)")
        strOut = RunWindow("key F12", "answer Yes", "print labels", "key F1")
        Assert.Contains("lblKMF_Add_URIZAN_MEMO2=ＮＧ", Printed(strOut, "label"))
    End Sub

    <Fact>
    Public Sub AStepThatAnEarlierRunLeftHalfDoneIsFinished()
        ' An earlier run of the 石丸 step added URTZM.CLASS, the first of its six, and failed on the next.
        FreshDatabase("ALTER TABLE URTZM ADD COLUMN CLASS NUMERIC(4) DEFAULT 0")
        WriteSettings(Sub(ini) Return)

        Start("OracleTableUP64.exe", "AUTO")

        Assert.Equal({"IDOPR", "IDOTZ", "SIPRM", "SITZM", "URPRM", "URTZM"},
                     Query("SELECT TABLE_NAME AS V FROM ALL_TAB_COLUMNS WHERE COLUMN_NAME = 'CLASS' AND TABLE_NAME IN ('URTZM', 'URPRM', 'IDOTZ', 'IDOPR', 'SITZM', 'SIPRM') ORDER BY 1"))
    End Sub

End Class
