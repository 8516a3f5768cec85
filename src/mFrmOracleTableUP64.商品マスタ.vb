' Brings the product tables SYOHN, SSYOHN and SYOHNPR up to a newer layout on an Oracle
' connection. It adds the MEMO, HTDATE and SMDATE, KDATE, GAZOU and twenty HUKIN columns, and
' widens KANA and NM to VARCHAR2(60). Each step first probes the database, either by selecting the
' new column from one row or by reading DATA_LENGTH from ALL_TAB_COLUMNS, and runs its ALTER
' statements only when the probe throws or reports a short length. The ALTERs go through
' FncSQL_write_Exec inside a transaction kept in the shared field mtrnOracle, which is committed
' on success and rolled back on failure, and each step reports its outcome in its own label as
' Pass, ＯＫ or ＮＧ. All steps share the connection mcnnMate, the command mcmdMate and the reader
' drdMate, so they must run one after another, and the reader must be closed before the next step
' reuses the command.
Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when MEMO could already be selected from SYOHNPR or was just added to all three
    ''' tables, and False when FncSYOHN_MEMO_Create reports failure. The label lblSyohn_Memo shows
    ''' Pass, ＯＫ or ＮＧ for these three outcomes.
    ''' </summary>
    Private Function Fnc商品_メモ追加() As Boolean
        ' Starts as True so that both the Pass path and the ＯＫ path return True without further
        ' assignment; only the ＮＧ branch clears it.
        Fnc商品_メモ追加 = True

        '-------------------------------------------------------------------------------
        '   商品マスタ 存在チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String

        ' The SQL is built from fixed pieces that each carry leading and trailing spaces so the
        ' words stay apart, giving " SELECT  MEMO FROM SYOHNPR  WHERE ROWNUM = 1 ", with no values
        ' taken from input.
        SQL = " SELECT "
        SQL = SQL & " MEMO"
        SQL = SQL & " FROM SYOHNPR "
        ' Only the error raised when MEMO is absent is meant to reach the Catch branch. The reader
        ' is never read, so an empty SYOHNPR still passes, because ROWNUM = 1 just returns no row.
        ' Any other error from this query also leads into the ALTER statements.
        SQL = SQL & " WHERE ROWNUM = 1 "

        Try
            ' mcmdMate is shared by every step in this class; its CommandText and Connection are
            ' overwritten here, so no other step may be using the command while this one runs.
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  'テーブル 取得SQL実行
            ' The reader is closed at once without a single Read, because only whether
            ' ExecuteReader succeeds matters; closing it frees drdMate and the connection for the
            ' ALTER statements and for the next step.
            drdMate.Close()

            ' Reached only when the query ran without an exception, so MEMO is taken to exist and
            ' nothing is changed; the function keeps its initial True.
            lblSyohn_Memo.Text = "Pass"
        Catch oExcept As Exception

            ' The transaction is kept in the shared field mtrnOracle, and the branch below ends it
            ' with Commit or Rollback depending on the result of FncSYOHN_MEMO_Create.
            mtrnOracle = mcnnMate.BeginTransaction

            ' SYOHNPR, altered last, is probed. If SYOHN was altered but SSYOHN or SYOHNPR failed,
            ' the next run adds MEMO to the tables that still lack it.
            If FncSYOHN_MEMO_Create() = True Then
                ' ＯＫ marks a column added during this run, as distinct from Pass for a column that
                ' was already there; the Commit and the log entry follow only on this path.
                lblSyohn_Memo.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 商品関係　メモをTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblSyohn_Memo.Text = "ＮＧ"
                Fnc商品_メモ追加 = False
            End If
        End Try


    End Function

    ''' <summary>
    ''' Adds MEMO as VARCHAR2(50) to SYOHN, SSYOHN and SYOHNPR in that order and returns False at
    ''' the first failed ALTER, after which the remaining tables are not touched. DEFAULT ' ' fills
    ''' existing rows with a single space instead of NULL.
    ''' </summary>
    Private Function FncSYOHN_MEMO_Create() As Boolean
        FncSYOHN_MEMO_Create = True

        Dim SQL As String

        '***********************************
        ' SYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHN  ADD    (MEMO  VARCHAR2(50) DEFAULT ' ') " & vbCrLf
        ' OrElse short-circuits: when FncCheckColumn returns True for SYOHN and MEMO, the ALTER is
        ' never sent and control moves on to SSYOHN. A table that an earlier partial run already
        ' changed is therefore not altered a second time.
        If FncCheckColumn("SYOHN", "MEMO") OrElse FncSQL_write_Exec(SQL) = True Then
            '***********************************
            ' SSYOHN テーブル
            '***********************************
            SQL = "ALTER TABLE SSYOHN  ADD    (MEMO  VARCHAR2(50) DEFAULT ' ') " & vbCrLf
            ' Reached only after SYOHN either had MEMO or took the ALTER successfully; the same
            ' guard pattern is repeated for SSYOHN.
            If FncCheckColumn("SSYOHN", "MEMO") OrElse FncSQL_write_Exec(SQL) = True Then
                '***********************************
                ' SYOHNPR テーブル
                '***********************************
                SQL = "ALTER TABLE SYOHNPR  ADD    (MEMO  VARCHAR2(50) DEFAULT ' ') " & vbCrLf
                ' SYOHNPR has no FncCheckColumn guard, because Fnc商品_メモ追加 calls this method only
                ' after selecting MEMO from SYOHNPR has thrown.
                If FncSQL_write_Exec(SQL) = False Then
                    FncSYOHN_MEMO_Create = False
                End If
            Else
                FncSYOHN_MEMO_Create = False
            End If
        Else
            FncSYOHN_MEMO_Create = False
        End If

    End Function

#Region "商品マスタ  名称カナ60桁"
    ''' <summary>
    ''' Makes sure KANA holds at least 60. It reads KANA's DATA_LENGTH for SYOHNPR and, when that is
    ''' below 60, widens KANA on all three tables through Fnc商品_名称カナ桁数60_UpDate, whose result
    ''' becomes this method's result.
    ''' </summary>
    Private Function Fnc商品_名称カナ桁数60() As Boolean
        Fnc商品_名称カナ桁数60 = True

        '-------------------------------------------------------------------------------
        '   商品マスタ カナ桁数 チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String
        Dim iLeng As Integer

        ' ALL_TAB_COLUMNS is Oracle's dictionary view of the columns visible to the current user,
        ' and DATA_LENGTH is a column's maximum length in bytes, aliased here to LENG. The names
        ' are given in upper case because Oracle stores unquoted identifiers that way.
        SQL = " SELECT DATA_LENGTH AS LENG FROM ALL_TAB_COLUMNS "
        SQL = SQL & " WHERE table_name = 'SYOHNPR' "
        SQL = SQL & " AND column_name = 'KANA'"

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  '桁数 取得SQL実行

            With drdMate
                ' Only the first row is read. When no row matches, for example because the table
                ' or column is not found, iLeng keeps its default of 0 and the check below treats
                ' it as too short.
                If .Read() Then
                    ' The reader returns an Object that is converted to Integer on assignment; a
                    ' VARCHAR2(40) column gives 40 here.
                    iLeng = .Item("LENG")
                End If
            End With
            ' Closed before the update starts so that the shared reader and command are free for
            ' the MODIFY statements.
            drdMate.Close()

            ' A length of 60 or more passes. A shorter one is sent to MODIFY to VARCHAR2(60).
            If iLeng >= 60 Then
                lbl商品名称カナ60桁.Text = "Pass"
                Exit Function
            End If

            ' Example: a length of 40 reaches this line and the three MODIFY statements run, while
            ' 60 or 100 has already returned Pass above. Any exception thrown during the update is
            ' caught by the Catch below as well.
            Fnc商品_名称カナ桁数60 = Fnc商品_名称カナ桁数60_UpDate()

        Catch oExcept As Exception
            ' Any exception, whether from the dictionary query or from the update, shows this
            ' message naming all three tables and makes the method return False.
            lbl商品名称カナ60桁.Text = "SYOHN, SSYOHN, SYOHNPR テーブルエラーです。"
            Fnc商品_名称カナ桁数60 = False
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' Widens KANA to VARCHAR2(60) on SYOHN, SSYOHN and SYOHNPR in that order. The first failing
    ''' statement leads to Rollback and False, and the tables after it are left unchanged. SYOHNPR,
    ''' the only table the check measures, is altered only after the other two statements have
    ''' succeeded.
    ''' </summary>
    Private Function Fnc商品_名称カナ桁数60_UpDate() As Boolean
        Fnc商品_名称カナ桁数60_UpDate = True
        Dim SQL As String = ""

        '=========================================
        '   トランザクション開始
        '=========================================
        mtrnOracle = mcnnMate.BeginTransaction

        '***********************************
        ' SYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHN   MODIFY (KANA     VARCHAR2(60)) " & vbCrLf
        ' MODIFY to a larger VARCHAR2 keeps the existing values, since each of them already fits
        ' within the old, smaller length.
        If FncSQL_write_Exec(SQL) = False Then
            '------------------------------
            'DB処理失敗時
            '------------------------------
            mtrnOracle.Rollback()
            Fnc商品_名称カナ桁数60_UpDate = False
            Exit Function
        End If

        '***********************************
        ' SSYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SSYOHN  MODIFY (KANA     VARCHAR2(60)) " & vbCrLf
        If FncSQL_write_Exec(SQL) = False Then
            '------------------------------
            'DB処理失敗時
            '------------------------------
            mtrnOracle.Rollback()
            Fnc商品_名称カナ桁数60_UpDate = False
            Exit Function
        End If

        '***********************************
        ' SYOHNPR テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHNPR MODIFY (KANA     VARCHAR2(60)) " & vbCrLf
        If FncSQL_write_Exec(SQL) = False Then
            '------------------------------
            'DB処理失敗時
            '------------------------------
            mtrnOracle.Rollback()
            Fnc商品_名称カナ桁数60_UpDate = False
            Exit Function
        End If

        ' Reached only when all three MODIFY statements reported success.
        mtrnOracle.Commit()

        lbl商品名称カナ60桁.Text = "商品ﾏｽﾀｰ他の名称カナを60桁対応しました。"
        ' Refresh repaints the label at once, because the form is busy running the following steps
        ' and would otherwise show the new text only later.
        lbl商品名称カナ60桁.Refresh()

        Fnc商品_名称カナ桁数60_UpDate = True

    End Function
#End Region

#Region "商品マスタ  名称60桁"
    ''' <summary>
    ''' Same flow as the KANA check, applied to NM. Only SYOHNPR, widened last, is measured, and its
    ''' length decides for all three tables.
    ''' </summary>
    Private Function Fnc商品_名称桁数60() As Boolean
        Fnc商品_名称桁数60 = True

        '-------------------------------------------------------------------------------
        '   商品マスタ 名称桁数 チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String
        Dim iLeng As Integer

        SQL = " SELECT DATA_LENGTH AS LENG FROM ALL_TAB_COLUMNS "
        SQL = SQL & " WHERE table_name = 'SYOHNPR' "
        SQL = SQL & " AND column_name = 'NM'"

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  '桁数 取得SQL実行

            With drdMate
                If .Read() Then
                    ' The DATA_LENGTH value is converted from Object to Integer; for example, 40
                    ' is below 60 and leads to the update.
                    iLeng = .Item("LENG")
                End If
            End With
            ' Closed before the update so that the shared command and reader can carry the MODIFY
            ' statements.
            drdMate.Close()

            ' A length of 60 or more passes. A row that is missing leaves iLeng at 0, which leads
            ' to the update.
            If iLeng >= 60 Then
                lbl商品名称60桁.Text = "Pass"
                Exit Function
            End If

            ' Exceptions raised inside the update also land in the Catch below, which sets the
            ' error message and returns False.
            Fnc商品_名称桁数60 = Fnc商品_名称桁数60_UpDate()

        Catch oExcept As Exception
            lbl商品名称60桁.Text = "SYOHN, SSYOHN, SYOHNPR テーブルエラーです。"
            Fnc商品_名称桁数60 = False
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' Widens NM to VARCHAR2(60) on SYOHN, SSYOHN and SYOHNPR in one transaction. The first failure
    ''' rolls back and returns False, leaving later tables as they were, and SYOHNPR, whose length
    ''' the check reads, comes last.
    ''' </summary>
    Private Function Fnc商品_名称桁数60_UpDate() As Boolean
        Fnc商品_名称桁数60_UpDate = True
        Dim SQL As String = ""

        '=========================================
        '   トランザクション開始
        '=========================================
        mtrnOracle = mcnnMate.BeginTransaction

        '***********************************
        ' SYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHN   MODIFY (NM     VARCHAR2(60)) " & vbCrLf
        If FncSQL_write_Exec(SQL) = False Then
            '------------------------------
            'DB処理失敗時
            '------------------------------
            mtrnOracle.Rollback()
            Fnc商品_名称桁数60_UpDate = False
            Exit Function
        End If

        '***********************************
        ' SSYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SSYOHN  MODIFY (NM     VARCHAR2(60)) " & vbCrLf
        If FncSQL_write_Exec(SQL) = False Then
            '------------------------------
            'DB処理失敗時
            '------------------------------
            mtrnOracle.Rollback()
            Fnc商品_名称桁数60_UpDate = False
            Exit Function
        End If

        '***********************************
        ' SYOHNPR テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHNPR MODIFY (NM     VARCHAR2(60)) " & vbCrLf
        If FncSQL_write_Exec(SQL) = False Then
            '------------------------------
            'DB処理失敗時
            '------------------------------
            mtrnOracle.Rollback()
            Fnc商品_名称桁数60_UpDate = False
            Exit Function
        End If

        ' Reached only when every MODIFY statement reported success.
        mtrnOracle.Commit()

        lbl商品名称60桁.Text = "商品ﾏｽﾀｰ他の名称を60桁対応しました。"
        ' Repaints the label straight away so that the message is visible while the remaining
        ' steps are still running.
        lbl商品名称60桁.Refresh()

        Fnc商品_名称桁数60_UpDate = True

    End Function
#End Region

#Region "商品マスタ  日付２　追加"
    ''' <summary>
    ''' Adds HTDATE and SMDATE to the three product tables unless SMDATE can already be selected
    ''' from SYOHNPR. It follows the same Pass, ＯＫ and ＮＧ pattern as the MEMO step and writes a log
    ''' entry on success.
    ''' </summary>
    Private Function Fnc商品_日付２追加() As Boolean


        Fnc商品_日付２追加 = True

        '-------------------------------------------------------------------------------
        '   商品マスタ 存在チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String

        SQL = " SELECT "
        SQL = SQL & " SMDATE"
        SQL = SQL & " FROM SYOHNPR "
        ' ROWNUM = 1 limits the probe to at most one row, so it costs the same on a large table;
        ' the rows themselves are never read.
        SQL = SQL & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  'テーブル 取得SQL実行
            drdMate.Close()

            lblSyohn_HtDate.Text = "Pass"
        Catch oExcept As Exception

            ' Begins the transaction that the branch below commits when FncSYOHN_HTDATE_Create
            ' returns True and rolls back otherwise.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncSYOHN_HTDATE_Create() = True Then
                lblSyohn_HtDate.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 商品関係　日付２をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblSyohn_HtDate.Text = "ＮＧ"
                Fnc商品_日付２追加 = False
            End If
        End Try


    End Function

    ''' <summary>
    ''' Sends up to six ALTER statements, HTDATE and then SMDATE, for SYOHN, SSYOHN and SYOHNPR in
    ''' that order. Each is skipped when FncCheckColumn returns True for that table and column,
    ''' except SYOHNPR.SMDATE, the probed column. Any failed statement sets False and exits at once,
    ''' so the later columns are not added.
    ''' </summary>
    Private Function FncSYOHN_HTDATE_Create() As Boolean
        FncSYOHN_HTDATE_Create = True

        Dim SQL As String

        '***********************************
        ' SYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHN  ADD    ( HTDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
        ' The probe looks for SMDATE on SYOHNPR, the last column added; a column that an earlier
        ' run added is skipped. NUMBER(8,0) holds eight whole digits and existing rows get 0.
        If FncCheckColumn("SYOHN", "HTDATE") OrElse FncSQL_write_Exec(SQL) = True Then
            ' SMDATE is added right after HTDATE on the same table, so a run that stopped between
            ' the two resumes at SMDATE through its own FncCheckColumn guard.
            SQL = "ALTER TABLE SYOHN  ADD    ( SMDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf

            If FncCheckColumn("SYOHN", "SMDATE") OrElse FncSQL_write_Exec(SQL) = True Then
                '***********************************
                ' SSYOHN テーブル
                '***********************************
                SQL = "ALTER TABLE SSYOHN  ADD    ( HTDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
                ' The SSYOHN pair is attempted only after both SYOHN columns exist, either found
                ' by FncCheckColumn or added just before.
                If FncCheckColumn("SSYOHN", "HTDATE") OrElse FncSQL_write_Exec(SQL) = True Then
                    SQL = "ALTER TABLE SSYOHN  ADD    ( SMDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf

                    If FncCheckColumn("SSYOHN", "SMDATE") OrElse FncSQL_write_Exec(SQL) = True Then
                        '***********************************
                        ' SYOHNPR テーブル
                        '***********************************
                        SQL = "ALTER TABLE SYOHNPR  ADD    ( HTDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
                        ' HTDATE on SYOHNPR still gets a guard, because the probe only proved that
                        ' SMDATE was not selectable, not that HTDATE is missing.
                        If FncCheckColumn("SYOHNPR", "HTDATE") OrElse FncSQL_write_Exec(SQL) = True Then
                            SQL = "ALTER TABLE SYOHNPR  ADD    ( SMDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf

                            ' SYOHNPR.SMDATE is sent without a guard, since this method is called
                            ' only after selecting it from SYOHNPR has thrown.
                            If FncSQL_write_Exec(SQL) = False Then
                                FncSYOHN_HTDATE_Create = False
                                Exit Function
                            End If
                        Else
                            FncSYOHN_HTDATE_Create = False
                            Exit Function
                        End If
                    Else
                        FncSYOHN_HTDATE_Create = False
                        Exit Function
                    End If
                Else
                    FncSYOHN_HTDATE_Create = False
                    Exit Function
                End If
            Else
                FncSYOHN_HTDATE_Create = False
                Exit Function
            End If
        Else
            FncSYOHN_HTDATE_Create = False
            Exit Function
        End If

    End Function
#End Region
#Region "商品マスタ  決済日付　追加"
    ''' <summary>
    ''' Adds KDATE to the three product tables unless it can already be selected from SYOHNPR,
    ''' reporting Pass, ＯＫ or ＮＧ in lblSyohn_KDATE and logging on success.
    ''' </summary>
    Private Function Fnc商品_決済日付追加() As Boolean

        Fnc商品_決済日付追加 = True

        '-------------------------------------------------------------------------------
        '   商品マスタ 存在チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String

        SQL = " SELECT "
        SQL = SQL & " KDATE"
        SQL = SQL & " FROM SYOHNPR "
        SQL = SQL & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  'テーブル 取得SQL実行
            drdMate.Close()

            lblSyohn_KDATE.Text = "Pass"
        Catch oExcept As Exception

            ' Starts the transaction that FncSYOHN_KDATE_Create's result decides between Commit
            ' and Rollback.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncSYOHN_KDATE_Create() = True Then
                lblSyohn_KDATE.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 商品関係　決済日付をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblSyohn_KDATE.Text = "ＮＧ"
                Fnc商品_決済日付追加 = False
            End If
        End Try


    End Function

    ''' <summary>
    ''' Adds KDATE as NUMBER(8,0) DEFAULT 0 to SYOHN, SSYOHN and SYOHNPR in that order. The column
    ''' holds up to eight whole digits and no decimals, so 12345678 fits and 123456789 does not, and
    ''' existing rows get 0. The first failure returns False and stops the chain.
    ''' </summary>
    Private Function FncSYOHN_KDATE_Create() As Boolean
        FncSYOHN_KDATE_Create = True

        Dim SQL As String

        '***********************************
        ' SYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHN  ADD    ( KDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
        ' When FncCheckColumn returns True for SYOHN and KDATE, OrElse skips the ALTER, so a table
        ' that already has the column passes straight on to SSYOHN.
        If FncCheckColumn("SYOHN", "KDATE") OrElse FncSQL_write_Exec(SQL) = True Then
            '***********************************
            ' SSYOHN テーブル
            '***********************************
            SQL = "ALTER TABLE SSYOHN  ADD    ( KDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
            If FncCheckColumn("SSYOHN", "KDATE") OrElse FncSQL_write_Exec(SQL) = True Then
                '***********************************
                ' SYOHNPR テーブル
                '***********************************
                SQL = "ALTER TABLE SYOHNPR  ADD    ( KDATE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
                ' SYOHNPR is altered without a guard because this method runs only after the probe
                ' on SYOHNPR's KDATE has thrown.
                If FncSQL_write_Exec(SQL) = False Then
                    FncSYOHN_KDATE_Create = False
                End If
            Else
                FncSYOHN_KDATE_Create = False
            End If
        Else
            FncSYOHN_KDATE_Create = False
        End If

    End Function

#End Region


#Region "商品マスタ  画像ファイル名　追加"
    ''' <summary>
    ''' Adds GAZOU to the three product tables unless it can already be selected from SYOHNPR,
    ''' reporting Pass, ＯＫ or ＮＧ in lblSyohn_Gazou.
    ''' </summary>
    Private Function Fnc商品_画像ファイル名追加() As Boolean
        Fnc商品_画像ファイル名追加 = True

        '-------------------------------------------------------------------------------
        '   商品マスタ 存在チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String

        SQL = " SELECT "
        SQL = SQL & " GAZOU"
        SQL = SQL & " FROM SYOHNPR "
        SQL = SQL & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  'テーブル 取得SQL実行
            drdMate.Close()

            lblSyohn_Gazou.Text = "Pass"
        Catch oExcept As Exception

            ' The transaction is shared through mtrnOracle and is closed by Commit or Rollback in
            ' the branch below.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncSYOHN_GAZOU_Create() = True Then
                lblSyohn_Gazou.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 商品関係　画像ファイルをTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblSyohn_Gazou.Text = "ＮＧ"
                Fnc商品_画像ファイル名追加 = False
            End If
        End Try


    End Function

    ''' <summary>
    ''' Adds GAZOU as VARCHAR2(30) with DEFAULT ' ' to SYOHN, SSYOHN and SYOHNPR in that order, so
    ''' existing rows hold a single space. Tables that FncCheckColumn reports as already having the
    ''' column are skipped, and the first failed ALTER returns False.
    ''' </summary>
    Private Function FncSYOHN_GAZOU_Create() As Boolean
        FncSYOHN_GAZOU_Create = True

        Dim SQL As String

        '***********************************
        ' SYOHN テーブル
        '***********************************
        SQL = "ALTER TABLE SYOHN  ADD    (GAZOU  VARCHAR2(30) DEFAULT ' ') " & vbCrLf
        If FncCheckColumn("SYOHN", "GAZOU") OrElse FncSQL_write_Exec(SQL) = True Then

            '***********************************
            ' SSYOHN テーブル
            '***********************************
            SQL = "ALTER TABLE SSYOHN  ADD    (GAZOU  VARCHAR2(30) DEFAULT ' ') " & vbCrLf
            If FncCheckColumn("SSYOHN", "GAZOU") OrElse FncSQL_write_Exec(SQL) = True Then

                '***********************************
                ' SYOHNPR テーブル
                '***********************************
                SQL = "ALTER TABLE SYOHNPR  ADD    (GAZOU  VARCHAR2(30) DEFAULT ' ') " & vbCrLf
                ' No guard is needed on SYOHNPR, since only a failed probe on that table leads
                ' here.
                If FncSQL_write_Exec(SQL) = False Then
                    FncSYOHN_GAZOU_Create = False
                End If
            Else
                FncSYOHN_GAZOU_Create = False
            End If
        Else
            FncSYOHN_GAZOU_Create = False
        End If

    End Function
#End Region

#Region "商品マスタ　販売価格10"
    ''' <summary>
    ''' Runs the HUKIN check for SYOHN, then SSYOHN, then SYOHNPR, each with its own probe,
    ''' transaction and label. A False from one table stops the later ones, so a failure on SSYOHN
    ''' leaves SYOHNPR unchecked, and the method then returns False.
    ''' </summary>
    Private Function Fnc商品_販売価格１０追加() As Boolean
        Fnc商品_販売価格１０追加 = True

        '***********************************
        ' SYOHN テーブル
        '***********************************
        If Fnc商品_販売価格１０_商品() = True Then
            '***********************************
            ' SSYOHN テーブル
            '***********************************
            If Fnc商品_販売価格１０_送信商品() = True Then
                '***********************************
                ' SYOHNPR テーブル
                '***********************************
                If Fnc商品_販売価格１０_商品履歴() = False Then
                    Fnc商品_販売価格１０追加 = False
                End If
            Else
                Fnc商品_販売価格１０追加 = False
            End If
        Else
            Fnc商品_販売価格１０追加 = False
        End If

    End Function

    ''' <summary>
    ''' Unlike the other column steps, this probe selects HUKIN1 from SYOHN itself, so it decides
    ''' only for that table; SSYOHN and SYOHNPR have their own probes.
    ''' </summary>
    Private Function Fnc商品_販売価格１０_商品() As Boolean
        Fnc商品_販売価格１０_商品 = True

        '-------------------------------------------------------------------------------
        '   商品マスタ 存在チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String

        SQL = " SELECT "
        SQL = SQL & " HUKIN1"
        SQL = SQL & " FROM SYOHN "
        SQL = SQL & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  'テーブル 取得SQL実行
            drdMate.Close()

            lblHUkin_Syohn.Text = "Pass"
        Catch oExcept As Exception

            ' Starts the transaction that FncSYOHN_HUKIN_Create's result commits or rolls back.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncSYOHN_HUKIN_Create() = True Then
                lblHUkin_Syohn.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 商品関係　販売価格１０をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblHUkin_Syohn.Text = "ＮＧ"
                Fnc商品_販売価格１０_商品 = False
            End If
        End Try


    End Function
    ''' <summary>
    ''' Adds twenty NUMBER(11,2) DEFAULT 0 columns to SYOHN, HUKIN1, HUKIN1S, HUKIN2, HUKIN2s and so
    ''' on up to HUKIN10S. Each ALTER runs only after the one before it succeeded, and the first
    ''' failure returns False. NUMBER(11,2) keeps two digits after the point and nine before, so
    ''' 123456789.99 is the largest value.
    ''' </summary>
    Private Function FncSYOHN_HUKIN_Create() As Boolean
        FncSYOHN_HUKIN_Create = True

        Dim SQL As String

        ' HUKIN1 is added first; it is also the column that Fnc商品_販売価格１０_商品 selects to decide
        ' whether this method is needed.
        SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN1  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(SQL) = True Then
            SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN1S  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
            If FncSQL_write_Exec(SQL) = True Then
                SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN2  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                If FncSQL_write_Exec(SQL) = True Then
                    ' Unquoted identifiers are folded to upper case by Oracle, so HUKIN2s is
                    ' stored as HUKIN2S, matching its neighbours.
                    SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN2s NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                    If FncSQL_write_Exec(SQL) = True Then
                        SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN3  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                        If FncSQL_write_Exec(SQL) = True Then
                            SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN3S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                            If FncSQL_write_Exec(SQL) = True Then
                                SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN4  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                If FncSQL_write_Exec(SQL) = True Then
                                    SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN4S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                    If FncSQL_write_Exec(SQL) = True Then
                                        SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN5  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                        If FncSQL_write_Exec(SQL) = True Then
                                            SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN5S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                            If FncSQL_write_Exec(SQL) = True Then
                                                SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN6  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                If FncSQL_write_Exec(SQL) = True Then
                                                    SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN6S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                    If FncSQL_write_Exec(SQL) = True Then
                                                        SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN7  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                        If FncSQL_write_Exec(SQL) = True Then
                                                            SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN7s NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                            If FncSQL_write_Exec(SQL) = True Then
                                                                SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN8  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                If FncSQL_write_Exec(SQL) = True Then
                                                                    SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN8S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                    If FncSQL_write_Exec(SQL) = True Then
                                                                        SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN9  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                        If FncSQL_write_Exec(SQL) = True Then
                                                                            SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN9S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                            If FncSQL_write_Exec(SQL) = True Then
                                                                                SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN10 NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                                If FncSQL_write_Exec(SQL) = True Then
                                                                                    SQL = "ALTER TABLE SYOHN  ADD    ( HUKIN10S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                                    ' HUKIN10S is the twentieth and last column;
                                                                                    ' reaching this statement means all nineteen before
                                                                                    ' it succeeded.
                                                                                    If FncSQL_write_Exec(SQL) = False Then
                                                                                        FncSYOHN_HUKIN_Create = False
                                                                                    End If
                                                                                Else
                                                                                    FncSYOHN_HUKIN_Create = False
                                                                                End If
                                                                            Else
                                                                                FncSYOHN_HUKIN_Create = False
                                                                            End If
                                                                        Else
                                                                            FncSYOHN_HUKIN_Create = False
                                                                        End If
                                                                    Else
                                                                        FncSYOHN_HUKIN_Create = False
                                                                    End If
                                                                Else
                                                                    FncSYOHN_HUKIN_Create = False
                                                                End If
                                                            Else
                                                                FncSYOHN_HUKIN_Create = False
                                                            End If
                                                        Else
                                                            FncSYOHN_HUKIN_Create = False
                                                        End If
                                                    Else
                                                        FncSYOHN_HUKIN_Create = False
                                                    End If
                                                Else
                                                    FncSYOHN_HUKIN_Create = False
                                                End If
                                            Else
                                                FncSYOHN_HUKIN_Create = False
                                            End If
                                        Else
                                            FncSYOHN_HUKIN_Create = False
                                        End If
                                    Else
                                        FncSYOHN_HUKIN_Create = False
                                    End If
                                Else
                                    FncSYOHN_HUKIN_Create = False
                                End If
                            Else
                                FncSYOHN_HUKIN_Create = False
                            End If
                        Else
                            FncSYOHN_HUKIN_Create = False
                        End If
                    Else
                        FncSYOHN_HUKIN_Create = False
                    End If
                Else
                    FncSYOHN_HUKIN_Create = False
                End If
            Else
                FncSYOHN_HUKIN_Create = False
            End If
        Else
            FncSYOHN_HUKIN_Create = False
        End If

    End Function


    ''' <summary>
    ''' Probes HUKIN1 on SSYOHN and, when the select throws, adds the twenty HUKIN columns there
    ''' through FncsSYOHN_HUKIN_Create, reporting in lblHUkin_SSYOHN.
    ''' </summary>
    Private Function Fnc商品_販売価格１０_送信商品() As Boolean
        Fnc商品_販売価格１０_送信商品 = True

        '-------------------------------------------------------------------------------
        '   送信商品 存在チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String

        SQL = " SELECT "
        SQL = SQL & " HUKIN1"
        SQL = SQL & " FROM SSYOHN "
        SQL = SQL & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  'テーブル 取得SQL実行
            drdMate.Close()

            lblHUkin_SSYOHN.Text = "Pass"
        Catch oExcept As Exception

            ' The transaction opened here covers the twenty ALTER statements sent by
            ' FncsSYOHN_HUKIN_Create.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncsSYOHN_HUKIN_Create() = True Then
                lblHUkin_SSYOHN.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 商品送信関係　販売価格１０をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblHUkin_SSYOHN.Text = "ＮＧ"
                Fnc商品_販売価格１０_送信商品 = False
            End If
        End Try


    End Function
    ''' <summary>
    ''' Same twenty columns and order as FncSYOHN_HUKIN_Create, applied to SSYOHN; each ALTER runs
    ''' only after the previous one succeeded, and the first failure returns False.
    ''' </summary>
    Private Function FncsSYOHN_HUKIN_Create() As Boolean
        FncsSYOHN_HUKIN_Create = True

        Dim SQL As String

        SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN1  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(SQL) = True Then
            SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN1S  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
            If FncSQL_write_Exec(SQL) = True Then
                SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN2  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                If FncSQL_write_Exec(SQL) = True Then
                    SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN2s NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                    If FncSQL_write_Exec(SQL) = True Then
                        SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN3  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                        If FncSQL_write_Exec(SQL) = True Then
                            SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN3S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                            If FncSQL_write_Exec(SQL) = True Then
                                SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN4  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                If FncSQL_write_Exec(SQL) = True Then
                                    SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN4S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                    If FncSQL_write_Exec(SQL) = True Then
                                        SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN5  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                        If FncSQL_write_Exec(SQL) = True Then
                                            SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN5S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                            If FncSQL_write_Exec(SQL) = True Then
                                                SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN6  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                If FncSQL_write_Exec(SQL) = True Then
                                                    SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN6S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                    If FncSQL_write_Exec(SQL) = True Then
                                                        SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN7  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                        If FncSQL_write_Exec(SQL) = True Then
                                                            SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN7s NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                            If FncSQL_write_Exec(SQL) = True Then
                                                                SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN8  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                If FncSQL_write_Exec(SQL) = True Then
                                                                    SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN8S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                    If FncSQL_write_Exec(SQL) = True Then
                                                                        SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN9  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                        If FncSQL_write_Exec(SQL) = True Then
                                                                            SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN9S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                            If FncSQL_write_Exec(SQL) = True Then
                                                                                SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN10 NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                                If FncSQL_write_Exec(SQL) = True Then
                                                                                    ' The final column of the chain; its result alone
                                                                                    ' decides the return value once the nineteen before
                                                                                    ' it have succeeded.
                                                                                    SQL = "ALTER TABLE SSYOHN  ADD    ( HUKIN10S NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                                                    If FncSQL_write_Exec(SQL) = False Then
                                                                                        FncsSYOHN_HUKIN_Create = False
                                                                                    End If
                                                                                Else
                                                                                    FncsSYOHN_HUKIN_Create = False
                                                                                End If
                                                                            Else
                                                                                FncsSYOHN_HUKIN_Create = False
                                                                            End If
                                                                        Else
                                                                            FncsSYOHN_HUKIN_Create = False
                                                                        End If
                                                                    Else
                                                                        FncsSYOHN_HUKIN_Create = False
                                                                    End If
                                                                Else
                                                                    FncsSYOHN_HUKIN_Create = False
                                                                End If
                                                            Else
                                                                FncsSYOHN_HUKIN_Create = False
                                                            End If
                                                        Else
                                                            FncsSYOHN_HUKIN_Create = False
                                                        End If
                                                    Else
                                                        FncsSYOHN_HUKIN_Create = False
                                                    End If
                                                Else
                                                    FncsSYOHN_HUKIN_Create = False
                                                End If
                                            Else
                                                FncsSYOHN_HUKIN_Create = False
                                            End If
                                        Else
                                            FncsSYOHN_HUKIN_Create = False
                                        End If
                                    Else
                                        FncsSYOHN_HUKIN_Create = False
                                    End If
                                Else
                                    FncsSYOHN_HUKIN_Create = False
                                End If
                            Else
                                FncsSYOHN_HUKIN_Create = False
                            End If
                        Else
                            FncsSYOHN_HUKIN_Create = False
                        End If
                    Else
                        FncsSYOHN_HUKIN_Create = False
                    End If
                Else
                    FncsSYOHN_HUKIN_Create = False
                End If
            Else
                FncsSYOHN_HUKIN_Create = False
            End If
        Else
            FncsSYOHN_HUKIN_Create = False
        End If

    End Function

    ''' <summary>
    ''' Probes HUKIN1 on SYOHNPR; this is the last table in the chain run by Fnc商品_販売価格１０追加, so it
    ''' is reached only after SYOHN and SSYOHN returned True.
    ''' </summary>
    Private Function Fnc商品_販売価格１０_商品履歴() As Boolean
        Fnc商品_販売価格１０_商品履歴 = True

        '-------------------------------------------------------------------------------
        '   SYOHNPR マスタ 存在チェック
        '-------------------------------------------------------------------------------
        Dim SQL As String

        SQL = " SELECT "
        SQL = SQL & " HUKIN1"
        SQL = SQL & " FROM SYOHNPR "
        SQL = SQL & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = SQL                              'SQL設定
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()                  'テーブル 取得SQL実行
            drdMate.Close()

            ' Pass means HUKIN1 was selectable, and nothing is changed on SYOHNPR.
            lblHUkin_SYOHNPR.Text = "Pass"
        Catch oExcept As Exception

            ' The columns for SYOHNPR are added by FncSYOHNPR_HUKIN_Create. Its result decides
            ' between ＯＫ with a log entry and ＮＧ.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncSYOHNPR_HUKIN_Create() = True Then
                lblHUkin_SYOHNPR.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 商品履歴関係　販売価格１０をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblHUkin_SYOHNPR.Text = "ＮＧ"
                Fnc商品_販売価格１０_商品履歴 = False
            End If
        End Try


    End Function

#End Region

End Class
