' Checks an Oracle schema and upgrades it in place: it adds columns to SIFTTR and URTZT, and
' creates the BAIHEN_ZAIHYO table, the BHNZYSEQ_999 sequence and the PL/SQL functions for
' sale-price stock evaluation. Each check runs a one-row SELECT through the shared mcmdMate,
' mcnnMate and drdMate fields. Any exception from that probe is taken to mean the object is
' missing, and the matching create routine then runs inside mtrnOracle, which is committed or
' rolled back. Create routines build the statement text and pass it to FncSQL_write_Exec, whose
' Boolean result decides the outcome. Results are shown on labels as "Pass" (already present),
' "ＯＫ" (created) or "ＮＧ" (failed), and successful creations are written to the log.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data
Imports Oracle.DataAccess.Client


Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

#Region "勤怠TR,ADD項目追加"
    ' ******************************************************************************
    '   処理概要    ：  勤怠TR(SIFTTR)の項目を確認して存在していなければ、項目を追加する
    '   関　数　名    ：  FncSiftTR_ADD
    '   引　数　    ：  
    '   戻　り　値    ：  True  ： 処理終了
    '                           False ： 異常終了
    '   処理説明    ：
    '   備　考　    ：　
    ' ******************************************************************************
    Private Function FncSiftTR_ADD() As Boolean
        ' bolSet starts True and turns False only when the create path fails, so a passing probe
        ' returns True without touching the schema.
        Dim bolSet As Boolean = True
        Dim strSQL As String

        ' STD_TIME_J, the last of the three columns added, is probed; its presence means all
        ' three exist.
        strSQL = " SELECT STD_TIME_J FROM SIFTTR WHERE ROWNUM = 1 "

        ' Any exception from the probe is read as a missing column, so the create path also runs
        ' when the probe fails for another reason.
        Try
            ' mcmdMate is one command object shared by every probe in this class part, so
            ' CommandText and Connection are set again here, and the previous caller's statement
            ' is never rerun.
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            ' Opening the reader is enough for the check: Oracle rejects an unknown column when it
            ' parses the statement, even on an empty table, so no row has to be read.
            drdMate = mcmdMate.ExecuteReader()
            ' The reader is closed at once because drdMate is shared, and the next probe reassigns
            ' it.
            drdMate.Close()
            lblSiftTr_ADD.Text = "Pass"
        Catch ex As Exception
            ' mtrnOracle is a form-level field replaced on each create path, and every branch
            ' below ends it with Commit or Rollback.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncSiftTR_ADD_Create() Then
                lblSiftTr_ADD.Text = "ＯＫ"
                mtrnOracle.Commit()
                ' The log line is written only after the commit, so it records only successful
                ' additions.
                gobjCommDB.psbログ出力(gstrPGMID + " ,勤怠ＴＲに項目追加しました。 ")
            Else
                mtrnOracle.Rollback()
                lblSiftTr_ADD.Text = "ＮＧ"
                bolSet = False
            End If
        End Try

        ' Both "Pass" and "ＯＫ" return True; only the "ＮＧ" branch returns False.
        Return bolSet
    End Function

    ''' <summary>
    ''' Oracle commits each ALTER TABLE on its own. If a later column fails, the earlier ones stay
    ''' in place, and the next run skips them and adds the rest.
    ''' </summary>
    Private Function FncSiftTR_ADD_Create() As Boolean
        Dim bolSet As Boolean = True
        Dim strSQL As String

        ' CD_J RSET　出力項目追加
        strSQL = "ALTER TABLE SIFTTR ADD ( CD_J NUMBER(3,0) DEFAULT 0 ) " & vbNewLine
        ' OrElse short-circuits, so when FncCheckColumn reports CD_J as present, the ALTER is
        ' skipped and the chain goes on. Example: if a run added CD_J and then failed on SFLAG_J,
        ' the next run skips CD_J here and retries SFLAG_J.
        If FncCheckColumn("SIFTTR", "CD_J") OrElse FncSQL_write_Exec(strSQL) = True Then
            ' SFLAG_J	RSET　出力項目追加
            strSQL = "ALTER TABLE SIFTTR ADD ( SFLAG_J NUMBER(2,0) DEFAULT 0 ) " & vbNewLine
            ' SFLAG_J uses the same skip-if-present test, so a partly upgraded table can be
            ' finished without a duplicate-column error.
            If FncCheckColumn("SIFTTR", "SFLAG_J") OrElse FncSQL_write_Exec(strSQL) = True Then
                ' STD_TIME_J	RSET　出力項目追加
                strSQL = "ALTER TABLE SIFTTR ADD ( STD_TIME_J NUMBER(4,0) DEFAULT 0 ) " & vbNewLine
                ' STD_TIME_J has no FncCheckColumn test because the caller reaches this method
                ' only after its probe on STD_TIME_J failed.
                If FncSQL_write_Exec(strSQL) = True Then
                    'OK
                Else
                    ' The nested Ifs stop at the first failed step, so later columns are not tried
                    ' in the same run.
                    bolSet = False
                End If
            Else
                bolSet = False
            End If
        Else
            bolSet = False
        End If
        ' True only when every step either was skipped as present or ran successfully.
        Return bolSet
    End Function

#End Region

#Region "売上合計_送信 SENDFLAG項目追加"
    ' ******************************************************************************
    '   処理概要    ：  急行便対応　SENDFLAG　追加  売上合計_送信
    '   関　数　名    ：  
    '   引　数　    ：  
    '   戻　り　値    ：  True  ： 処理終了
    '                           False ： 異常終了
    '   処理説明    ：
    '   備　考　    ：　
    ' ******************************************************************************
    Private Function Fnc売上合計_送信_新規() As Boolean
        ' Starts True and becomes False only when the SENDFLAG step fails, so this wrapper returns
        ' the same result as FncURTZT_SENDFLAG_TABLE.
        Dim bolSet As Boolean = True

        If FncURTZT_SENDFLAG_TABLE() = True Then

        Else
            bolSet = False
        End If

        Return bolSet
    End Function
    'URTZT.SENDFLAG
    Private Function FncURTZT_SENDFLAG_TABLE() As Boolean
        Dim bolSet As Boolean = True
        Dim strSQL As String

        ' A parse failure on SENDFLAG is what sends control to the create path below.
        strSQL = " SELECT SENDFLAG FROM URTZT WHERE ROWNUM = 1 "

        ' Same probe-then-create pattern as the SIFTTR check, reusing the shared command, reader
        ' and transaction fields.
        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            lblURTZT_SEND.Text = "Pass"
        Catch ex As Exception
            ' The transaction is opened only when the probe failed; the pass path never begins
            ' one.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncURTZT_SEND_Create() Then
                lblURTZT_SEND.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID + " , 売上合計(SENDFLAG)TABLEをに追加OK")

            Else
                ' On failure the label shows "ＮＧ" and nothing is logged.
                mtrnOracle.Rollback()
                '//失敗
                lblURTZT_SEND.Text = "ＮＧ"
                bolSet = False
            End If
        End Try

        Return bolSet
    End Function
    Private Function FncURTZT_SEND_Create() As Boolean
        Dim bolSet As Boolean = True
        Dim strSQL As String

        ' DEFAULT 0 makes Oracle fill existing URTZT rows with 0 rather than NULL when the column
        ' is added.
        strSQL = "ALTER TABLE URTZT ADD (SENDFLAG  NUMBER(2,0) DEFAULT 0 ) " & vbNewLine

        ' The Boolean from FncSQL_write_Exec is the only failure signal; nothing here inspects an
        ' error text.
        If FncSQL_write_Exec(strSQL) = True Then

        Else
            bolSet = False
        End If
        Return bolSet
    End Function

#End Region

#Region "売変売価在庫評価　新規"
    ' ******************************************************************************
    '   処理概要    ：  売変売価在庫評価
    '   関　数　名    ：  
    '   引　数　    ：  
    '   戻　り　値    ：  True  ： 処理終了
    '                           False ： 異常終了
    '   処理説明    ：
    '   備　考　    ：　
    ' ******************************************************************************
    Private Function Fnc売変売価在庫評価_新規() As Boolean
        Dim bolSet As Boolean = True

        ' Only forwards the result of FncBHNZAIHYO_Check, which performs all of the work.
        If FncBHNZAIHYO_Check() = True Then
        Else
            bolSet = False
        End If

        Return bolSet
    End Function

    ''' <summary>
    ''' Runs four stages in a fixed order: table, sequence, F_BHNZAIHYO_ZAIKO, then
    ''' F_BHNZAIHYO_ARAIGAE. Each stage runs only while bolSet is still True. The table and sequence
    ''' are created only when their probes fail, but both functions are recreated on every call.
    ''' lblBHNZAIHYO is overwritten by each stage, so it shows the outcome of the last stage that
    ''' ran.
    ''' </summary>
    Public Function FncBHNZAIHYO_Check() As Boolean

        Dim bolSet As Boolean = True

        Dim strSQL As String

        ' KAISYA is the table's first key column, so a failing select here means the table itself
        ' is absent.
        strSQL = " SELECT KAISYA FROM BAIHEN_ZAIHYO  WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            lblBHNZAIHYO.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncBHNZAIHYO_Create() Then
                lblBHNZAIHYO.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID + " , 売変売価在庫評価(BAIHEN_ZAIHYO)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblBHNZAIHYO.Text = "ＮＧ"
                bolSet = False
            End If
        End Try

        ' The sequence stage runs only if the table stage passed or created the table.
        If bolSet = True Then
            ' Probing with nextval uses up one value of an existing sequence, so every run of this
            ' check advances BHNZYSEQ_999 by one.
            strSQL = " select BHNZYSEQ_999.nextval from dual "

            Try
                With mcmdMate
                    .CommandText = strSQL
                    .Connection = mcnnMate
                End With
                drdMate = mcmdMate.ExecuteReader()
                drdMate.Close()
                ' This overwrites the table stage's "ＯＫ", so a newly created table ends up showing
                ' "Pass" once the sequence probe passes.
                lblBHNZAIHYO.Text = "Pass"
            Catch ex As Exception
                mtrnOracle = mcnnMate.BeginTransaction
                If FncBHNZAIHYO_SEQ_Create() Then
                    lblBHNZAIHYO.Text = "ＯＫ"
                    mtrnOracle.Commit()
                    gobjCommDB.psbログ出力(gstrPGMID + " , 売変売価在庫評価(BHNZYSEQ_999)をSEQUENCEにOK")
                Else
                    mtrnOracle.Rollback()
                    lblBHNZAIHYO.Text = "ＮＧ"
                    bolSet = False
                End If
            End Try
        End If

        ' F_BHNZAIHYO_ZAIKO作成
        If bolSet = True Then
            ' This stage runs on every call and comes after the table stage because the function's
            ' query joins BAIHEN_ZAIHYO.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncBHNZAIHYO_ZAIKO_Create() Then
                lblBHNZAIHYO.Text = "Pass"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID + " , 売変売価在庫評価(F_BHNZAIHYO_ZAIKO)を作成しました。")
            Else
                mtrnOracle.Rollback()
                lblBHNZAIHYO.Text = "NG(F_BHNZAIHYO_ZAIKO)"
                bolSet = False
            End If
        End If

        ' F_BHNZAIHYO_ARAIGAE作成
        If bolSet = True Then
            ' F_BHNZAIHYO_ARAIGAE is built only after F_BHNZAIHYO_ZAIKO succeeded; a failure in
            ' either leaves the label naming the function that failed.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncBHNZAIHYO_ARAIGAE_Create() Then
                lblBHNZAIHYO.Text = "Pass"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID + " , 売変売価在庫評価(F_BHNZAIHYO_ARAIGAE)を作成しました。")
            Else
                mtrnOracle.Rollback()
                lblBHNZAIHYO.Text = "NG(F_BHNZAIHYO_ARAIGAE)"
                bolSet = False
            End If
        End If


        ' False means some stage failed and every later stage was skipped.
        Return bolSet
    End Function
    Private Function FncBHNZAIHYO_Create() As Boolean
        Dim bolSet As Boolean = True
        Dim strSQL As String = ""

        ' Each fragment ends in padding spaces, so plain concatenation keeps tokens apart; line
        ' breaks are not needed because this text has no "--" comments.
        strSQL = strSQL & "CREATE TABLE BAIHEN_ZAIHYO                       "
        strSQL = strSQL & "(                                                     "
        ' KAISYA, TENPO, S_DATE, DENP and JAN are NOT NULL because they form the primary key
        ' below; all other columns accept NULL.
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)   NOT NULL,  "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0)   NOT NULL,  "
        strSQL = strSQL & "    S_DATE                   NUMBER(8,0)   NOT NULL,  "
        strSQL = strSQL & "    DENP                     NUMBER(8,0)   NOT NULL,  "
        strSQL = strSQL & "    JAN                      NUMBER(14,0)  NOT NULL,  "
        strSQL = strSQL & "    RIYU                     NUMBER(2,0)           ,  "
        strSQL = strSQL & "    KOSU                     NUMBER(9,0)           ,  "
        strSQL = strSQL & "    DKINS                    NUMBER(11,2)          ,  "
        strSQL = strSQL & "    DKIN                     NUMBER(11,2)          ,  "
        strSQL = strSQL & "    OLD_UKINS                NUMBER(11,2)          ,  "
        strSQL = strSQL & "    OLD_UKIN                 NUMBER(11,2)          ,  "
        strSQL = strSQL & "    OLD_UKEIS                NUMBER(9,0)           ,  "
        strSQL = strSQL & "    OLD_UKEI                 NUMBER(9,0)           ,  "
        strSQL = strSQL & "    UKINS                    NUMBER(11,2)          ,  "
        strSQL = strSQL & "    UKIN                     NUMBER(11,2)          ,  "
        strSQL = strSQL & "    UKEIS                    NUMBER(9,0)           ,  "
        strSQL = strSQL & "    UKEI                     NUMBER(9,0)           ,  "
        strSQL = strSQL & "    SA_UKEIS                 NUMBER(9,0)           ,  "
        strSQL = strSQL & "    SA_UKEI                  NUMBER(9,0)           ,  "
        strSQL = strSQL & "    TANTO                    NUMBER(13,0)          ,  "
        strSQL = strSQL & "    TEKIYO_FLAG              NUMBER(1,0)           ,  "
        strSQL = strSQL & "    TEKIYO_DATE              NUMBER(8,0)           ,  "
        strSQL = strSQL & "    TEKIYO_TIME              NUMBER(6,0)           ,  "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)           ,  "
        strSQL = strSQL & "    SETTIME                  NUMBER(6,0)           ,  "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)           ,  "
        strSQL = strSQL & "    HENTIME                  NUMBER(6,0)           ,  "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)           ,  "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)           ,  "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)           ,  "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)          ,  "
        ' The five-column key allows one row per company, store, date, slip and product, so a
        ' second insert with the same values fails.
        strSQL = strSQL & "CONSTRAINT PK_BAIHEN_ZAIHYO                           "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA, TENPO, S_DATE, DENP, JAN)    "
        ' The key index goes to tablespace MATE_INDX and the table to MATE_DATA, so both must
        ' exist or the CREATE fails.
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX                  "
        ' PCTINCREASE 0 keeps each extent after the first at the NEXT size of 1M instead of
        ' letting it grow.
        strSQL = strSQL & "    STORAGE (INITIAL 1M NEXT 1M PCTINCREASE 0)        "
        strSQL = strSQL & ")                                                     "
        strSQL = strSQL & "TABLESPACE MATE_DATA                                  "
        ' The statement has no trailing semicolon, since it is sent as one plain SQL statement.
        strSQL = strSQL & "STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0)           "

        ' The Boolean from FncSQL_write_Exec is returned unchanged.
        bolSet = FncSQL_write_Exec(strSQL)

        Return bolSet
    End Function
    Private Function FncBHNZAIHYO_SEQ_Create() As Boolean
        Dim bolSet As Boolean = True
        Dim strSQL As String = ""


        ' With the default increment of 1 and CYCLE, the value after 99999999 wraps to 1, so
        ' values never exceed eight digits but repeat after a full cycle.
        strSQL = " CREATE SEQUENCE BHNZYSEQ_999 MINVALUE 1 MAXVALUE 99999999 CYCLE "
        bolSet = FncSQL_write_Exec(strSQL)

        Return bolSet
    End Function
    Private Function FncBHNZAIHYO_ZAIKO_Create() As Boolean
        Dim bolSet As Boolean = True
        Dim strSQL As String = ""

        ' Lines are joined with vbLf so each "--" comment in the PL/SQL ends at its own line;
        ' without the breaks, the first "--" would comment out the rest of the body.
        strSQL = strSQL & "CREATE OR REPLACE FUNCTION F_BHNZAIHYO_ZAIKO( " & vbLf
        strSQL = strSQL & "                               p_kaisya       IN   NUMBER  -- 会社コード " & vbLf
        strSQL = strSQL & "                             , p_trndate      IN   NUMBER  -- 移動日付 " & vbLf
        strSQL = strSQL & "                             , p_tenpo        IN   NUMBER  -- 店舗コード " & vbLf
        strSQL = strSQL & "                             , p_denp         IN   NUMBER  -- 伝票番号 " & vbLf
        strSQL = strSQL & "                             , p_jan          IN   NUMBER  -- 商品コード " & vbLf
        strSQL = strSQL & "                             , p_tekiyo_date  IN   NUMBER  -- 適用日 " & vbLf
        strSQL = strSQL & "                             , p_tekiyo_time  IN   NUMBER  -- 適用時刻 " & vbLf
        strSQL = strSQL & "                             , p_zentana      IN   NUMBER  -- 前回棚卸日 " & vbLf
        strSQL = strSQL & "                             , p_autorun      IN   NUMBER  -- 1:夜間バッチ実行 0:売変入力 " & vbLf
        strSQL = strSQL & "                             , p_kijunbi      IN   NUMBER  -- 基準日 " & vbLf
        ' The five OUT parameters return the summed quantity and the amount totals for one store
        ' and product.
        strSQL = strSQL & "                             , p_kosu         OUT  NUMBER  -- KOSU " & vbLf
        strSQL = strSQL & "                             , p_dkei         OUT  NUMBER  -- DKEI " & vbLf
        strSQL = strSQL & "                             , p_dkeis        OUT  NUMBER  -- DKEIS " & vbLf
        strSQL = strSQL & "                             , p_ukei         OUT  NUMBER  -- UKEI " & vbLf
        strSQL = strSQL & "                             , p_ukeis        OUT  NUMBER  -- UKEIS " & vbLf
        ' The result is 0 on success or when no rows match, 99999 when the parameter check fails,
        ' and SQLCODE for any other error, so a caller must treat any nonzero value as failure.
        strSQL = strSQL & "                           ) RETURN  NUMBER  IS " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "--                           変数および定数の定義 " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        ' error_code is declared in the outer function, so the nested functions and the main block
        ' share it.
        strSQL = strSQL & "    error_code    NUMBER;          -- SQLCODE " & vbLf
        strSQL = strSQL & "    wk_tran_date  NUMBER; " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "--                           引数のチェック処理 " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "FUNCTION fcPARAM_CHECK RETURN NUMBER IS " & vbLf
        strSQL = strSQL & "-- " & vbLf
        strSQL = strSQL & "-- 戻り値 (0:正常, 1:引数エラー) " & vbLf
        strSQL = strSQL & "-- " & vbLf
        strSQL = strSQL & "BEGIN " & vbLf
        strSQL = strSQL & "    -- 正常終了。 " & vbLf
        strSQL = strSQL & "    RETURN 0; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "END fcPARAM_CHECK; " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "--                             初　期　処　理 " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "FUNCTION fcINIT_PROC RETURN NUMBER IS " & vbLf
        strSQL = strSQL & "-- " & vbLf
        strSQL = strSQL & "-- 戻り値 (0:正常, 1:異常) " & vbLf
        strSQL = strSQL & "-- " & vbLf
        strSQL = strSQL & "BEGIN " & vbLf
        strSQL = strSQL & "    -- 集計結果を初期化する。 " & vbLf
        ' The five outputs are zeroed before the query, so they stay 0 when the query finds no
        ' rows and NO_DATA_FOUND returns early.
        strSQL = strSQL & "    p_kosu     := 0; " & vbLf
        strSQL = strSQL & "    p_dkei     := 0; " & vbLf
        strSQL = strSQL & "    p_dkeis    := 0; " & vbLf
        strSQL = strSQL & "    p_ukei     := 0; " & vbLf
        strSQL = strSQL & "    p_ukeis    := 0; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 正常終了。 " & vbLf
        strSQL = strSQL & "    RETURN 0; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "EXCEPTION " & vbLf
        strSQL = strSQL & "    WHEN OTHERS THEN " & vbLf
        strSQL = strSQL & "        -- 異常終了。 " & vbLf
        strSQL = strSQL & "        error_code := SQLCODE; " & vbLf
        strSQL = strSQL & "        RETURN 1; " & vbLf
        strSQL = strSQL & "END fcINIT_PROC; " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "--                             メ イ ン 処 理 " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "BEGIN " & vbLf
        strSQL = strSQL & "    -- 引数のチェック。 " & vbLf
        strSQL = strSQL & "    IF fcPARAM_CHECK <> 0 THEN " & vbLf
        strSQL = strSQL & "        RETURN 99999; " & vbLf
        strSQL = strSQL & "    END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 初期処理。 " & vbLf
        strSQL = strSQL & "    IF fcINIT_PROC <> 0 THEN " & vbLf
        ' Returns the SQLCODE that fcINIT_PROC stored in the shared error_code.
        strSQL = strSQL & "        RETURN error_code; " & vbLf
        strSQL = strSQL & "    END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 集計対象日付 " & vbLf
        strSQL = strSQL & "    IF p_autorun = 0 AND p_trndate = p_kijunbi THEN " & vbLf
        strSQL = strSQL & "        wk_tran_date := p_trndate; " & vbLf
        strSQL = strSQL & "        -- wk_tran_date := 99999999; " & vbLf
        strSQL = strSQL & "    ELSE " & vbLf
        strSQL = strSQL & "        wk_tran_date := p_trndate; " & vbLf
        strSQL = strSQL & "    END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 在庫を集計する。 " & vbLf
        ' The inner union gives one summed row per source for the product, and this outer SUM adds
        ' them. Example: KOSU of 10 from ZAITZ, 5 from SITZM and 3 from URTZM gives 10 + 5 + (−3)
        ' = 12.
        strSQL = strSQL & "    SELECT    " & vbLf
        strSQL = strSQL & "               SUM(tmp.KOSU)      AS  KOSU " & vbLf
        strSQL = strSQL & "             , SUM(tmp.DKEI)      AS  DKEI " & vbLf
        strSQL = strSQL & "             , SUM(tmp.DKEIS)     AS  DKEIS " & vbLf
        strSQL = strSQL & "             , SUM(tmp.UKEI)      AS  UKEI " & vbLf
        strSQL = strSQL & "             , SUM(tmp.UKEIS)     AS  UKEIS " & vbLf
        strSQL = strSQL & "      INTO     p_kosu " & vbLf
        strSQL = strSQL & "             , p_dkei " & vbLf
        strSQL = strSQL & "             , p_dkeis " & vbLf
        strSQL = strSQL & "             , p_ukei " & vbLf
        strSQL = strSQL & "             , p_ukeis " & vbLf
        strSQL = strSQL & "      FROM ( " & vbLf
        strSQL = strSQL & "            -- ZAITZ ----------------------------------------------------------- " & vbLf
        strSQL = strSQL & "            SELECT      " & vbLf
        strSQL = strSQL & "                       A.TENPO                    AS  TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN                      AS  JAN " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.TAKOSU,  0))     AS  KOSU " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.TADKEI,  0))     AS  DKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.TADKEIS, 0))     AS  DKEIS " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.TAUKEI,  0))     AS  UKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.TAUKEIS, 0))     AS  UKEIS " & vbLf
        ' ZAITZ rows are taken only at exactly p_zentana and serve as the base totals.
        strSQL = strSQL & "              FROM     ZAITZ A " & vbLf
        strSQL = strSQL & "              WHERE    A.KAISYA  =  p_kaisya " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  =  p_zentana " & vbLf
        strSQL = strSQL & "                AND    A.TENPO   =  p_tenpo " & vbLf
        strSQL = strSQL & "                AND    A.JAN     =  p_jan " & vbLf
        strSQL = strSQL & "                AND    A.DELDATE =  0 " & vbLf
        strSQL = strSQL & "              GROUP BY A.TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "            -- SITZM ----------------------------------------------------------- " & vbLf
        strSQL = strSQL & "            UNION ALL " & vbLf
        strSQL = strSQL & "            SELECT      " & vbLf
        strSQL = strSQL & "                       A.TENPO                    AS  TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN                      AS  JAN " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEIS, 0))       AS  DKEIS " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEIS, 0))       AS  UKEIS " & vbLf
        strSQL = strSQL & "              FROM     SITZM A " & vbLf
        strSQL = strSQL & "              WHERE    A.KAISYA  =  p_kaisya " & vbLf
        ' Every movement source takes S_DATE strictly after p_zentana, so the base day already
        ' counted from ZAITZ is not counted again.
        strSQL = strSQL & "                AND    A.S_DATE  >  p_zentana " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  <= wk_tran_date " & vbLf
        strSQL = strSQL & "                AND    A.TENPO   =  p_tenpo " & vbLf
        ' Only SITZM rows with these KUBN values are added, and only those dated after the base
        ' date and up to wk_tran_date.
        strSQL = strSQL & "                AND    A.KUBN       IN (1, 2, 3, 4, 11, 12)   -- 各区分と集計±を確認 ????? " & vbLf
        strSQL = strSQL & "                AND    A.JAN     =  p_jan " & vbLf
        strSQL = strSQL & "                AND    A.DELDATE =  0 " & vbLf
        strSQL = strSQL & "              GROUP BY A.TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "            -- URTZM ----------------------------------------------------------- " & vbLf
        strSQL = strSQL & "            UNION ALL " & vbLf
        strSQL = strSQL & "            SELECT      " & vbLf
        strSQL = strSQL & "                       A.TENPO                    AS  TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN                      AS  JAN " & vbLf
        ' URTZM sums are multiplied by -1, so these rows reduce the totals instead of adding to
        ' them.
        strSQL = strSQL & "                     , SUM(NVL(A.KOSU,  0))*-1    AS  KOSU " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEI,  0))*-1    AS  DKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEIS, 0))*-1    AS  DKEIS " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEI,  0))*-1    AS  UKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEIS, 0))*-1    AS  UKEIS " & vbLf
        strSQL = strSQL & "              FROM     URTZM A " & vbLf
        strSQL = strSQL & "              WHERE    A.KAISYA  =  p_kaisya " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  >  p_zentana " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  <= wk_tran_date " & vbLf
        strSQL = strSQL & "                AND    A.TENPO   =  p_tenpo " & vbLf
        strSQL = strSQL & "                AND    A.KUBN       IN (1, 11, 2, 12)   -- 各区分と集計±を確認 ????? " & vbLf
        strSQL = strSQL & "                AND    A.JAN     =  p_jan " & vbLf
        strSQL = strSQL & "                AND    A.DELDATE =  0 " & vbLf
        strSQL = strSQL & "              GROUP BY A.TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN " & vbLf
        strSQL = strSQL & " " & vbLf
        ' IDOTZ is read in three branches with separate filters: KUBN 1, 2, 12 and 51 here; KUBN
        ' 11 with FRKUBN other than 90 next; and KUBN 11 with FRKUBN 90 only when matched in
        ' BAIHEN_ZAIHYO.
        strSQL = strSQL & "            -- IDOTZ ----------------------------------------------------------- " & vbLf
        strSQL = strSQL & "            UNION ALL " & vbLf
        strSQL = strSQL & "            SELECT      " & vbLf
        strSQL = strSQL & "                       A.TENPO                    AS  TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN                      AS  JAN " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEIS, 0))       AS  DKEIS " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEIS, 0))       AS  UKEIS " & vbLf
        strSQL = strSQL & "              FROM     IDOTZ A " & vbLf
        strSQL = strSQL & "              WHERE    A.KAISYA  =  p_kaisya " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  >  p_zentana " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  <= wk_tran_date " & vbLf
        strSQL = strSQL & "                AND    A.TENPO   =  p_tenpo " & vbLf
        strSQL = strSQL & "                AND    A.KUBN       IN (1, 2, 12, 51)   -- 各区分と集計±を確認 ????? " & vbLf
        strSQL = strSQL & "                AND    A.JAN     =  p_jan " & vbLf
        strSQL = strSQL & "                AND    A.DELDATE =  0 " & vbLf
        strSQL = strSQL & "              GROUP BY A.TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "            UNION ALL " & vbLf
        strSQL = strSQL & "            SELECT      " & vbLf
        strSQL = strSQL & "                       A.TENPO                    AS  TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN                      AS  JAN " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEIS, 0))       AS  DKEIS " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEIS, 0))       AS  UKEIS " & vbLf
        strSQL = strSQL & "              FROM     IDOTZ A " & vbLf
        strSQL = strSQL & "              WHERE    A.KAISYA  =  p_kaisya " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  >  p_zentana " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  <= wk_tran_date " & vbLf
        strSQL = strSQL & "                AND    A.TENPO   =  p_tenpo " & vbLf
        strSQL = strSQL & "                AND    A.KUBN    =  11 " & vbLf
        ' FRKUBN <> 90 also drops rows whose FRKUBN is NULL, since a comparison with NULL is never
        ' true, so such rows appear in neither of the two KUBN 11 branches.
        strSQL = strSQL & "                AND    A.FRKUBN  <> 90 " & vbLf
        strSQL = strSQL & "                AND    A.JAN     =  p_jan " & vbLf
        strSQL = strSQL & "                AND    A.DELDATE =  0 " & vbLf
        strSQL = strSQL & "              GROUP BY A.TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "            -- IDOTZ(売価変更) ------------------------------------------------- " & vbLf
        strSQL = strSQL & "            UNION ALL " & vbLf
        strSQL = strSQL & "            SELECT      " & vbLf
        strSQL = strSQL & "                       A.TENPO                    AS  TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN                      AS  JAN " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.KOSU,  0))       AS  KOSU " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEI,  0))       AS  DKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.DKEIS, 0))       AS  DKEIS " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEI,  0))       AS  UKEI " & vbLf
        strSQL = strSQL & "                     , SUM(NVL(A.UKEIS, 0))       AS  UKEIS " & vbLf
        strSQL = strSQL & "              FROM     IDOTZ A " & vbLf
        ' The join keeps only FRKUBN 90 movements that have a BAIHEN_ZAIHYO row with the same
        ' company, date, store, slip and product.
        strSQL = strSQL & "                     , BAIHEN_ZAIHYO B " & vbLf
        strSQL = strSQL & "              WHERE    A.KAISYA  =  p_kaisya " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  >  p_zentana " & vbLf
        strSQL = strSQL & "                AND    A.S_DATE  <= p_trndate " & vbLf
        strSQL = strSQL & "                AND    A.TENPO   =  p_tenpo " & vbLf
        strSQL = strSQL & "                AND    A.KUBN    =  11 " & vbLf
        strSQL = strSQL & "                AND    A.FRKUBN  =  90 " & vbLf
        strSQL = strSQL & "                AND    A.JAN     =  p_jan " & vbLf
        strSQL = strSQL & "                AND    A.DELDATE =  0 " & vbLf
        strSQL = strSQL & "                AND    B.KAISYA  =  A.KAISYA " & vbLf
        strSQL = strSQL & "                AND    B.S_DATE  =  A.S_DATE " & vbLf
        strSQL = strSQL & "                AND    B.TENPO   =  A.TENPO " & vbLf
        strSQL = strSQL & "                AND    B.DENP    =  A.DENP " & vbLf
        strSQL = strSQL & "                AND    B.JAN     =  A.JAN " & vbLf
        ' S_DATE * 100000000 + DENP orders rows by date first and then by slip, because DENP never
        ' exceeds eight digits. Example: with the same date, slip 12 is below slip 30 and is
        ' counted; a row dated one day earlier with slip 99999999 still scores one less than the
        ' current date with slip 0.
        strSQL = strSQL & "                AND   (B.S_DATE * 100000000 + B.DENP) < (p_trndate * 100000000 + p_denp) " & vbLf
        strSQL = strSQL & "             -- AND   (B.TEKIYO_DATE * 1000000 + B.TEKIYO_TIME) <= (p_tekiyo_date * 1000000 + p_tekiyo_time) " & vbLf
        strSQL = strSQL & "             -- AND   (B.S_DATE <> p_trndate OR B.TENPO <> p_tenpo OR B.DENP <> p_denp) " & vbLf
        strSQL = strSQL & "              GROUP BY A.TENPO " & vbLf
        strSQL = strSQL & "                     , A.JAN " & vbLf
        strSQL = strSQL & "           )   tmp " & vbLf
        ' Every branch filters on p_tenpo and p_jan, so this GROUP BY gives at most one group and
        ' SELECT INTO never gets two rows; when no branch yields a row, it gets none.
        strSQL = strSQL & "      GROUP BY tmp.TENPO " & vbLf
        strSQL = strSQL & "             , tmp.JAN " & vbLf
        strSQL = strSQL & "    ; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 正常終了。 " & vbLf
        strSQL = strSQL & "    RETURN 0; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "EXCEPTION " & vbLf
        ' No matching rows is treated as success, and the outputs keep the zeros set by
        ' fcINIT_PROC.
        strSQL = strSQL & "    WHEN NO_DATA_FOUND THEN " & vbLf
        strSQL = strSQL & "        RETURN 0; " & vbLf
        ' Any other error returns its SQLCODE as the function's value.
        strSQL = strSQL & "    WHEN OTHERS THEN " & vbLf
        strSQL = strSQL & "        -- 異常終了。 " & vbLf
        strSQL = strSQL & "        error_code := SQLCODE; " & vbLf
        strSQL = strSQL & "        RETURN error_code; " & vbLf
        ' The closing END; keeps its semicolon because a PL/SQL unit needs one, unlike the plain
        ' CREATE TABLE text.
        strSQL = strSQL & "END; " & vbLf

        ' CREATE OR REPLACE lets this rerun on every call, replacing any existing
        ' F_BHNZAIHYO_ZAIKO with this body.
        bolSet = FncSQL_write_Exec(strSQL)

        Return bolSet
    End Function

#End Region

End Class
