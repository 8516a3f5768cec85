' Installs a PL/SQL function, F_BHNZAIHYO_ARAIGAE, that recomputes BAIHEN_ZAIHYO rows and their
' linked IDOTZ lines, and applies schema upgrades. The upgrades widen KISETU to four digits, add
' payee columns to TENPO, create TANFURI and extend OTNATZ. Most upgrades first run a probe,
' either a SELECT of the newest column or a precision lookup; when the probe passes, the matching
' label shows Pass. Otherwise the change runs, usually inside a new mtrnOracle transaction, and
' the label shows ＯＫ or ＮＧ, with a log line on success. All methods share the form's mcmdMate,
' mcnnMate, drdMate and mtrnOracle, so each call replaces the command text, reader and transaction
' left by the previous one. Each method returns False when its change fails.
Option Strict Off
Option Explicit On
Imports Oracle.DataAccess.Types
Imports Oracle.DataAccess.Client
Imports OracleTableUP64.modOracleTableUP6464_Main


Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the whole CREATE OR REPLACE FUNCTION text to FncSQL_write_Exec and returns that call's
    ''' Boolean result, so the True set first is always overwritten. Because of REPLACE, running it
    ''' again redefines the function instead of failing.
    ''' </summary>
    Private Function FncBHNZAIHYO_ARAIGAE_Create() As Boolean

        FncBHNZAIHYO_ARAIGAE_Create = True

        ' Every fragment ends with vbLf. The PL/SQL text carries -- comments, and without line
        ' breaks the first -- would turn the rest of the function into comment text.
        Dim strSQL As String = ""

        strSQL = strSQL & "CREATE OR REPLACE FUNCTION F_BHNZAIHYO_ARAIGAE( " & vbLf
        strSQL = strSQL & "                               p_kaisya       IN   NUMBER  -- 会社コード " & vbLf
        strSQL = strSQL & "                             , p_tenpo_from   IN   NUMBER  -- 開始店舗コード " & vbLf
        strSQL = strSQL & "                             , p_tenpo_to     IN   NUMBER  -- 終了店舗コード " & vbLf
        ' The PL/SQL code reads p_autorun in fcINIT_PROC to choose the JAN range and passes it
        ' through to F_BHNZAIHYO_ZAIKO.
        strSQL = strSQL & "                             , p_autorun      IN   NUMBER  -- 1:夜間バッチ実行 0:売変入力 " & vbLf
        strSQL = strSQL & "                             , p_kijunbi      IN   NUMBER  -- 基準日 " & vbLf
        strSQL = strSQL & "                             , p_jan          IN   NUMBER  -- 商品コード (売変入力時のみ) " & vbLf
        strSQL = strSQL & "                           ) RETURN  NUMBER  IS " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "--                           変数および定数の定義 " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        ' No statement in this function assigns p_kosu to p_ukeis except as trailing arguments of
        ' F_BHNZAIHYO_ZAIKO, so the UPDATEs use whatever that call leaves in them.
        strSQL = strSQL & "    p_kosu        NUMBER;          -- KOSU " & vbLf
        strSQL = strSQL & "    p_dkei        NUMBER;          -- DKEI " & vbLf
        strSQL = strSQL & "    p_dkeis       NUMBER;          -- DKEIS " & vbLf
        strSQL = strSQL & "    p_ukei        NUMBER;          -- UKEI " & vbLf
        strSQL = strSQL & "    p_ukeis       NUMBER;          -- UKEIS " & vbLf
        strSQL = strSQL & "    rc            NUMBER;          -- リターンコード " & vbLf
        strSQL = strSQL & "    error_code    NUMBER;          -- SQLCODE " & vbLf
        strSQL = strSQL & " " & vbLf
        ' p_jan_from and p_jan_to are set in fcINIT_PROC, and both cursors filter on them. The
        ' cursors open only at their FOR loops, which run after fcINIT_PROC.
        strSQL = strSQL & "    p_jan_from    NUMBER;          -- 対象JAN " & vbLf
        strSQL = strSQL & "    p_jan_to      NUMBER;          -- 対象JAN " & vbLf
        ' These two hold the sum of SA_UKEI and SA_UKEIS from earlier unapplied rows and are used
        ' only in the second loop.
        strSQL = strSQL & "    p_sa_ukei     NUMBER;          -- SA_UKEI " & vbLf
        strSQL = strSQL & "    p_sa_ukeis    NUMBER;          -- SA_UKEIS " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "------------------------------------------------------------ " & vbLf
        strSQL = strSQL & "-- 洗替対象の移動TRNを検索するカーソル定義 " & vbLf
        strSQL = strSQL & "------------------------------------------------------------ " & vbLf
        ' Selects each live IDOTZ line with KUBN 11 and FRKUBN 90 that matches a TEKIYO_FLAG = 1
        ' BAIHEN_ZAIHYO row on company, date, shop, DENP and JAN. If several lines match one row,
        ' the row comes back once per line.
        strSQL = strSQL & "    CURSOR c_idotz IS " & vbLf
        strSQL = strSQL & "      SELECT      " & vbLf
        strSQL = strSQL & "                 ido.KAISYA           AS  KAISYA " & vbLf
        strSQL = strSQL & "               , ido.S_DATE           AS  S_DATE " & vbLf
        strSQL = strSQL & "               , ido.TENPO            AS  TENPO " & vbLf
        strSQL = strSQL & "               , ido.KUBN             AS  KUBN " & vbLf
        strSQL = strSQL & "               , ido.MKUBN            AS  MKUBN " & vbLf
        strSQL = strSQL & "               , ido.DENP             AS  DENP " & vbLf
        strSQL = strSQL & "               , ido.GYO              AS  GYO " & vbLf
        strSQL = strSQL & "               , ido.BGYO             AS  BGYO " & vbLf
        strSQL = strSQL & "               , ido.JAN              AS  JAN " & vbLf
        strSQL = strSQL & "               , bhn.TEKIYO_DATE      AS  TEKIYO_DATE " & vbLf
        strSQL = strSQL & "               , bhn.TEKIYO_TIME      AS  TEKIYO_TIME " & vbLf
        ' ZENTANA is the latest TAN_DATE among TANRI rows for the row's company and shop with
        ' DELDATE = 0. NVL makes it 0 when there are none.
        strSQL = strSQL & "               , NVL(( " & vbLf
        strSQL = strSQL & "                       SELECT     MAX(tnr.TAN_DATE)  " & vbLf
        strSQL = strSQL & "                         FROM     TANRI tnr  " & vbLf
        strSQL = strSQL & "                         WHERE    tnr.KAISYA   =  bhn.KAISYA  " & vbLf
        strSQL = strSQL & "                           AND    tnr.CD       =  bhn.TENPO " & vbLf
        strSQL = strSQL & "                           AND    tnr.DELDATE  =  0 " & vbLf
        strSQL = strSQL & "                     ) " & vbLf
        strSQL = strSQL & "                 ,0)                  AS ZENTANA " & vbLf
        strSQL = strSQL & "        FROM     BAIHEN_ZAIHYO bhn " & vbLf
        strSQL = strSQL & "               , IDOTZ ido " & vbLf
        strSQL = strSQL & "        WHERE     " & vbLf
        strSQL = strSQL & "                 bhn.KAISYA       =  p_kaisya " & vbLf
        strSQL = strSQL & "          AND    bhn.TENPO           BETWEEN p_tenpo_from AND p_tenpo_to " & vbLf
        strSQL = strSQL & "          AND    bhn.JAN             BETWEEN p_jan_from   AND p_jan_to " & vbLf
        ' Only rows dated after that same cutoff are taken. With no TANRI row the cutoff is 0, so
        ' every positive S_DATE qualifies.
        strSQL = strSQL & "          AND    bhn.S_DATE       >  NVL(( " & vbLf
        strSQL = strSQL & "                                           SELECT     MAX(tnr.TAN_DATE)  " & vbLf
        strSQL = strSQL & "                                             FROM     TANRI tnr  " & vbLf
        strSQL = strSQL & "                                             WHERE    tnr.KAISYA   =  bhn.KAISYA  " & vbLf
        strSQL = strSQL & "                                               AND    tnr.CD       =  bhn.TENPO " & vbLf
        strSQL = strSQL & "                                               AND    tnr.DELDATE  =  0 " & vbLf
        strSQL = strSQL & "                                         ) " & vbLf
        strSQL = strSQL & "                                     ,0) " & vbLf
        ' NVL puts rows with a null TEKIYO_FLAG on the unapplied side, where c_bhnzaihyo picks
        ' them up with the 0 rows.
        strSQL = strSQL & "          AND    NVL(bhn.TEKIYO_FLAG,0) =  1 " & vbLf
        strSQL = strSQL & "          AND    ido.KAISYA     =   bhn.KAISYA " & vbLf
        strSQL = strSQL & "          AND    ido.S_DATE     =   bhn.S_DATE " & vbLf
        strSQL = strSQL & "          AND    ido.TENPO      =   bhn.TENPO " & vbLf
        strSQL = strSQL & "          AND    ido.KUBN       =   11 " & vbLf
        strSQL = strSQL & "          AND    ido.FRKUBN     =   90 " & vbLf
        strSQL = strSQL & "          AND    ido.DENP       =   bhn.DENP " & vbLf
        strSQL = strSQL & "          AND    ido.JAN        =   bhn.JAN " & vbLf
        strSQL = strSQL & "          AND    ido.DELDATE    =   0 " & vbLf
        ' Rows come in date, shop and JAN order, then by TEKIYO_DATE and TEKIYO_TIME, so each
        ' stock total is computed in that sequence.
        strSQL = strSQL & "        ORDER BY  " & vbLf
        strSQL = strSQL & "                 ido.S_DATE " & vbLf
        strSQL = strSQL & "               , ido.TENPO " & vbLf
        strSQL = strSQL & "               , ido.JAN " & vbLf
        strSQL = strSQL & "               , bhn.TEKIYO_DATE " & vbLf
        strSQL = strSQL & "               , bhn.TEKIYO_TIME " & vbLf
        strSQL = strSQL & "      ; " & vbLf
        strSQL = strSQL & "------------------------------------------------------------ " & vbLf
        strSQL = strSQL & "-- 未適用のBAIHEN_ZAIHYOを検索するカーソル定義 " & vbLf
        strSQL = strSQL & "------------------------------------------------------------ " & vbLf
        ' Selects BAIHEN_ZAIHYO rows in the same company, shop, JAN and cutoff window whose
        ' TEKIYO_FLAG is 0 or null. No IDOTZ join is made.
        strSQL = strSQL & "    CURSOR c_bhnzaihyo IS " & vbLf
        strSQL = strSQL & "      SELECT      " & vbLf
        strSQL = strSQL & "                 bhn.KAISYA           AS  KAISYA " & vbLf
        strSQL = strSQL & "               , bhn.S_DATE           AS  S_DATE " & vbLf
        strSQL = strSQL & "               , bhn.TENPO            AS  TENPO " & vbLf
        strSQL = strSQL & "               , bhn.DENP             AS  DENP " & vbLf
        strSQL = strSQL & "               , bhn.JAN              AS  JAN " & vbLf
        strSQL = strSQL & "               , NVL(( " & vbLf
        strSQL = strSQL & "                       SELECT     MAX(tnr.TAN_DATE)  " & vbLf
        strSQL = strSQL & "                         FROM     TANRI tnr  " & vbLf
        strSQL = strSQL & "                         WHERE    tnr.KAISYA   =  bhn.KAISYA  " & vbLf
        strSQL = strSQL & "                           AND    tnr.CD       =  bhn.TENPO " & vbLf
        strSQL = strSQL & "                           AND    tnr.DELDATE  =  0 " & vbLf
        strSQL = strSQL & "                     ) " & vbLf
        strSQL = strSQL & "                 ,0)                  AS ZENTANA " & vbLf
        strSQL = strSQL & "        FROM     BAIHEN_ZAIHYO bhn " & vbLf
        strSQL = strSQL & "        WHERE     " & vbLf
        strSQL = strSQL & "                 bhn.KAISYA       =  p_kaisya " & vbLf
        strSQL = strSQL & "          AND    bhn.TENPO           BETWEEN p_tenpo_from AND p_tenpo_to " & vbLf
        strSQL = strSQL & "          AND    bhn.JAN             BETWEEN p_jan_from   AND p_jan_to " & vbLf
        strSQL = strSQL & "          AND    bhn.S_DATE       >  NVL(( " & vbLf
        strSQL = strSQL & "                                           SELECT     MAX(tnr.TAN_DATE)  " & vbLf
        strSQL = strSQL & "                                             FROM     TANRI tnr  " & vbLf
        strSQL = strSQL & "                                             WHERE    tnr.KAISYA   =  bhn.KAISYA  " & vbLf
        strSQL = strSQL & "                                               AND    tnr.CD       =  bhn.TENPO " & vbLf
        strSQL = strSQL & "                                               AND    tnr.DELDATE  =  0 " & vbLf
        strSQL = strSQL & "                                         ) " & vbLf
        strSQL = strSQL & "                                     ,0) " & vbLf
        strSQL = strSQL & "          AND    NVL(bhn.TEKIYO_FLAG,0) =  0 " & vbLf
        ' Within one shop, rows arrive in S_DATE then DENP order. The running-difference sum in
        ' the second loop relies on this, because the earlier rows it adds have already been
        ' rewritten by this loop.
        strSQL = strSQL & "        ORDER BY  " & vbLf
        strSQL = strSQL & "                 bhn.S_DATE " & vbLf
        strSQL = strSQL & "               , bhn.TENPO " & vbLf
        strSQL = strSQL & "               , bhn.DENP " & vbLf
        strSQL = strSQL & "               , bhn.JAN " & vbLf
        strSQL = strSQL & "      ; " & vbLf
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
        strSQL = strSQL & " " & vbLf
        ' Example: with p_autorun 0 and p_jan 4900000000001, both bounds become 4900000000001, so
        ' only that JAN is processed. With any other p_autorun value, every JAN from 0 to
        ' 99999999999999 is in range.
        strSQL = strSQL & "    IF p_autorun = 0 THEN " & vbLf
        strSQL = strSQL & "        p_jan_from :=  p_jan; " & vbLf
        strSQL = strSQL & "        p_jan_to   :=  p_jan; " & vbLf
        strSQL = strSQL & "    ELSE " & vbLf
        strSQL = strSQL & "        p_jan_from :=  0; " & vbLf
        strSQL = strSQL & "        p_jan_to   :=  99999999999999; " & vbLf
        strSQL = strSQL & "    END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 正常終了。 " & vbLf
        strSQL = strSQL & "    RETURN 0; " & vbLf
        strSQL = strSQL & " " & vbLf
        ' Any error is kept in error_code, and the main block returns it at once.
        strSQL = strSQL & "EXCEPTION " & vbLf
        strSQL = strSQL & "    WHEN OTHERS THEN " & vbLf
        strSQL = strSQL & "        -- 異常終了。 " & vbLf
        strSQL = strSQL & "        error_code := SQLCODE; " & vbLf
        strSQL = strSQL & "        RETURN 1; " & vbLf
        strSQL = strSQL & "END fcINIT_PROC; " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        strSQL = strSQL & "--                             メ イ ン 処 理 " & vbLf
        strSQL = strSQL & "-------------------------------------------------------------------------------- " & vbLf
        ' The main block runs the checks, rewrites the applied rows with their IDOTZ lines,
        ' commits, then rewrites the unapplied rows and commits again. It returns 0 on success and
        ' a non-zero code otherwise.
        strSQL = strSQL & "BEGIN " & vbLf
        strSQL = strSQL & "    -- 引数のチェック。 " & vbLf
        strSQL = strSQL & "    IF fcPARAM_CHECK <> 0 THEN " & vbLf
        strSQL = strSQL & "        RETURN 99999; " & vbLf
        strSQL = strSQL & "    END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 初期処理。 " & vbLf
        strSQL = strSQL & "    IF fcINIT_PROC <> 0 THEN " & vbLf
        strSQL = strSQL & "        RETURN error_code; " & vbLf
        strSQL = strSQL & "    END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 洗替対象の移動TRNを検索して洗替を実行する。 " & vbLf
        strSQL = strSQL & "    FOR rec IN c_idotz LOOP " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "        -- 移動TRNの直前までの在庫を集計する。 " & vbLf
        ' Passes the IDOTZ row's own TEKIYO_DATE, TEKIYO_TIME and ZENTANA, along with the run mode
        ' and p_kijunbi.
        strSQL = strSQL & "        rc := F_BHNZAIHYO_ZAIKO( " & vbLf
        strSQL = strSQL & "                  rec.KAISYA " & vbLf
        strSQL = strSQL & "                , rec.S_DATE " & vbLf
        strSQL = strSQL & "                , rec.TENPO " & vbLf
        strSQL = strSQL & "                , rec.DENP " & vbLf
        strSQL = strSQL & "                , rec.JAN " & vbLf
        strSQL = strSQL & "                , rec.TEKIYO_DATE " & vbLf
        strSQL = strSQL & "                , rec.TEKIYO_TIME " & vbLf
        strSQL = strSQL & "                , rec.ZENTANA " & vbLf
        strSQL = strSQL & "                , p_autorun " & vbLf
        strSQL = strSQL & "                , p_kijunbi " & vbLf
        strSQL = strSQL & "                , p_kosu " & vbLf
        strSQL = strSQL & "                , p_dkei " & vbLf
        strSQL = strSQL & "                , p_dkeis " & vbLf
        strSQL = strSQL & "                , p_ukei " & vbLf
        strSQL = strSQL & "                , p_ukeis " & vbLf
        strSQL = strSQL & "              ); " & vbLf
        ' A non-zero rc ends the function at once. Updates made earlier in this loop are not
        ' committed by this function before it returns.
        strSQL = strSQL & "        IF rc <> 0 THEN " & vbLf
        strSQL = strSQL & "            RETURN rc; " & vbLf
        strSQL = strSQL & "        END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "        -- 移動TRNを洗替える。 " & vbLf
        ' Example: p_kosu 10, UKIN 120 and p_ukei 1100 give UKEI = 10 * 120 - 1100 = 100.
        strSQL = strSQL & "        UPDATE     IDOTZ ido " & vbLf
        strSQL = strSQL & "          SET       " & vbLf
        strSQL = strSQL & "                   UKEI     =  (p_kosu * UKIN)  - p_ukei " & vbLf
        strSQL = strSQL & "                 , UKEIS    =  (p_kosu * UKINS) - p_ukeis " & vbLf
        ' Stores today's date as an eight-digit YYYYMMDD number and the time as an HH24MISS
        ' number, both from the database server clock.
        strSQL = strSQL & "                 , KOSDATE  =  TO_NUMBER(TO_CHAR(SYSDATE, 'YYYYMMDD'),'00000000') " & vbLf
        strSQL = strSQL & "                 , KOSTIME  =  TO_NUMBER(TO_CHAR(SYSDATE, 'HH24MISS'),'000000') " & vbLf
        strSQL = strSQL & "          WHERE     " & vbLf
        ' Matches on every key column fetched from the cursor, including KUBN, MKUBN, GYO and
        ' BGYO. Only lines equal to the fetched row in all of them change.
        strSQL = strSQL & "                   ido.KAISYA   =  rec.KAISYA " & vbLf
        strSQL = strSQL & "            AND    ido.S_DATE   =  rec.S_DATE " & vbLf
        strSQL = strSQL & "            AND    ido.TENPO    =  rec.TENPO " & vbLf
        strSQL = strSQL & "            AND    ido.KUBN     =  rec.KUBN " & vbLf
        strSQL = strSQL & "            AND    ido.MKUBN    =  rec.MKUBN " & vbLf
        strSQL = strSQL & "            AND    ido.DENP     =  rec.DENP " & vbLf
        strSQL = strSQL & "            AND    ido.GYO      =  rec.GYO " & vbLf
        strSQL = strSQL & "            AND    ido.BGYO     =  rec.BGYO " & vbLf
        strSQL = strSQL & "        ; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "        -- BAIHEN_ZAIHYOを洗替える。 " & vbLf
        ' Sets KOSU and the OLD_ and new totals from p_kosu. SA_ columns get the new total minus
        ' the stock total. Example: p_kosu 10, UKIN 120 and p_ukei 1100 give UKEI 1200 and SA_UKEI
        ' 100.
        strSQL = strSQL & "        UPDATE     BAIHEN_ZAIHYO bhn " & vbLf
        strSQL = strSQL & "          SET       " & vbLf
        strSQL = strSQL & "                   KOSU       =  p_kosu " & vbLf
        strSQL = strSQL & "                 , OLD_UKEI   =  p_kosu * OLD_UKIN " & vbLf
        strSQL = strSQL & "                 , OLD_UKEIS  =  p_kosu * OLD_UKINS " & vbLf
        strSQL = strSQL & "                 , UKEI       =  p_kosu * UKIN " & vbLf
        strSQL = strSQL & "                 , UKEIS      =  p_kosu * UKINS " & vbLf
        strSQL = strSQL & "                 , SA_UKEI    =  (p_kosu * UKIN)  - p_ukei " & vbLf
        strSQL = strSQL & "                 , SA_UKEIS   =  (p_kosu * UKINS) - p_ukeis " & vbLf
        strSQL = strSQL & "                 , KOSDATE    =  TO_NUMBER(TO_CHAR(SYSDATE, 'YYYYMMDD'),'00000000') " & vbLf
        strSQL = strSQL & "                 , KOSTIME    =  TO_NUMBER(TO_CHAR(SYSDATE, 'HH24MISS'),'000000') " & vbLf
        strSQL = strSQL & "          WHERE     " & vbLf
        strSQL = strSQL & "                   bhn.KAISYA   =  rec.KAISYA " & vbLf
        strSQL = strSQL & "            AND    bhn.S_DATE   =  rec.S_DATE " & vbLf
        strSQL = strSQL & "            AND    bhn.TENPO    =  rec.TENPO " & vbLf
        strSQL = strSQL & "            AND    bhn.DENP     =  rec.DENP " & vbLf
        strSQL = strSQL & "            AND    bhn.JAN      =  rec.JAN " & vbLf
        strSQL = strSQL & "        ; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    END LOOP; " & vbLf
        strSQL = strSQL & " " & vbLf
        ' Makes the first pass durable before the second loop starts, so a failure in the second
        ' loop leaves the first pass's changes in place.
        strSQL = strSQL & "    COMMIT; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 未適用のBAIHEN_ZAIHYOを検索して洗替を実行する。 " & vbLf
        ' Each unapplied row is rewritten in cursor order, and each new SA_UKEI becomes part of
        ' the sum for later rows of the same shop and JAN.
        strSQL = strSQL & "    FOR rec2 IN c_bhnzaihyo LOOP " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "        -- 直前までの在庫を集計する。 " & vbLf
        strSQL = strSQL & "        rc := F_BHNZAIHYO_ZAIKO( " & vbLf
        strSQL = strSQL & "                  rec2.KAISYA " & vbLf
        strSQL = strSQL & "                , rec2.S_DATE " & vbLf
        strSQL = strSQL & "                , rec2.TENPO " & vbLf
        strSQL = strSQL & "                , rec2.DENP " & vbLf
        strSQL = strSQL & "                , rec2.JAN " & vbLf
        ' Where the first loop passes the row's TEKIYO_DATE and TEKIYO_TIME, this call passes the
        ' fixed values 99999999 and 999999.
        strSQL = strSQL & "                , 99999999 " & vbLf
        strSQL = strSQL & "                , 999999 " & vbLf
        strSQL = strSQL & "                , rec2.ZENTANA " & vbLf
        strSQL = strSQL & "                , p_autorun " & vbLf
        strSQL = strSQL & "                , p_kijunbi " & vbLf
        strSQL = strSQL & "                , p_kosu " & vbLf
        strSQL = strSQL & "                , p_dkei " & vbLf
        strSQL = strSQL & "                , p_dkeis " & vbLf
        strSQL = strSQL & "                , p_ukei " & vbLf
        strSQL = strSQL & "                , p_ukeis " & vbLf
        strSQL = strSQL & "              ); " & vbLf
        strSQL = strSQL & "        IF rc <> 0 THEN " & vbLf
        strSQL = strSQL & "            RETURN rc; " & vbLf
        strSQL = strSQL & "        END IF; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "        -- 直前までの売変差額を集計する。 " & vbLf
        ' Sums SA_UKEI and SA_UKEIS over unapplied rows of the same company, shop and JAN inside
        ' the cutoff window that sort before the current row. NVL yields 0 when there are none.
        strSQL = strSQL & "        SELECT      " & vbLf
        strSQL = strSQL & "                   NVL(SUM(bhn.SA_UKEI),  0) " & vbLf
        strSQL = strSQL & "                 , NVL(SUM(bhn.SA_UKEIS), 0) " & vbLf
        strSQL = strSQL & "          INTO     p_sa_ukei " & vbLf
        strSQL = strSQL & "                 , p_sa_ukeis " & vbLf
        strSQL = strSQL & "          FROM     BAIHEN_ZAIHYO bhn " & vbLf
        strSQL = strSQL & "          WHERE     " & vbLf
        strSQL = strSQL & "                   bhn.KAISYA   = rec2.KAISYA " & vbLf
        strSQL = strSQL & "            AND    bhn.TENPO    = rec2.TENPO " & vbLf
        strSQL = strSQL & "            AND    bhn.JAN      = rec2.JAN " & vbLf
        strSQL = strSQL & "            AND    bhn.S_DATE   >  NVL(( " & vbLf
        strSQL = strSQL & "                                         SELECT     MAX(tnr.TAN_DATE)  " & vbLf
        strSQL = strSQL & "                                           FROM     TANRI tnr  " & vbLf
        strSQL = strSQL & "                                           WHERE    tnr.KAISYA   =  bhn.KAISYA  " & vbLf
        strSQL = strSQL & "                                             AND    tnr.CD       =  bhn.TENPO " & vbLf
        strSQL = strSQL & "                                             AND    tnr.DELDATE  =  0 " & vbLf
        strSQL = strSQL & "                                       ) " & vbLf
        strSQL = strSQL & "                                   ,0) " & vbLf
        strSQL = strSQL & "            AND    NVL(bhn.TEKIYO_FLAG,0) =  0 " & vbLf
        ' The date and DENP are packed into one number for ordering. For example, S_DATE 5 with
        ' DENP 7 gives 500000007, which sorts after S_DATE 4 with DENP 99999999 (499999999). This
        ' holds while DENP stays below 100000000.
        strSQL = strSQL & "            AND    bhn.S_DATE*100000000+bhn.DENP < rec2.S_DATE*100000000+rec2.DENP " & vbLf
        strSQL = strSQL & "        ; " & vbLf
        ' Example: a stock total of 1100 plus earlier differences of 50 gives p_ukei 1150. With
        ' p_kosu 10 and UKIN 120, SA_UKEI then becomes 1200 - 1150 = 50.
        strSQL = strSQL & "        p_ukei  := p_ukei  + p_sa_ukei; " & vbLf
        strSQL = strSQL & "        p_ukeis := p_ukeis + p_sa_ukeis; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "        -- BAIHEN_ZAIHYOを洗替える。 " & vbLf
        ' Uses the same formulas as the first loop's BAIHEN_ZAIHYO update, but with p_ukei already
        ' raised by the earlier differences.
        strSQL = strSQL & "        UPDATE     BAIHEN_ZAIHYO bhn " & vbLf
        strSQL = strSQL & "          SET       " & vbLf
        strSQL = strSQL & "                   KOSU       =  p_kosu " & vbLf
        strSQL = strSQL & "                 , OLD_UKEI   =  p_kosu * OLD_UKIN " & vbLf
        strSQL = strSQL & "                 , OLD_UKEIS  =  p_kosu * OLD_UKINS " & vbLf
        strSQL = strSQL & "                 , UKEI       =  p_kosu * UKIN " & vbLf
        strSQL = strSQL & "                 , UKEIS      =  p_kosu * UKINS " & vbLf
        strSQL = strSQL & "                 , SA_UKEI    =  (p_kosu * UKIN)  - p_ukei " & vbLf
        strSQL = strSQL & "                 , SA_UKEIS   =  (p_kosu * UKINS) - p_ukeis " & vbLf
        strSQL = strSQL & "                 , KOSDATE    =  TO_NUMBER(TO_CHAR(SYSDATE, 'YYYYMMDD'),'00000000') " & vbLf
        strSQL = strSQL & "                 , KOSTIME    =  TO_NUMBER(TO_CHAR(SYSDATE, 'HH24MISS'),'000000') " & vbLf
        strSQL = strSQL & "          WHERE     " & vbLf
        strSQL = strSQL & "                   bhn.KAISYA   =  rec2.KAISYA " & vbLf
        strSQL = strSQL & "            AND    bhn.S_DATE   =  rec2.S_DATE " & vbLf
        strSQL = strSQL & "            AND    bhn.TENPO    =  rec2.TENPO " & vbLf
        strSQL = strSQL & "            AND    bhn.DENP     =  rec2.DENP " & vbLf
        strSQL = strSQL & "            AND    bhn.JAN      =  rec2.JAN " & vbLf
        strSQL = strSQL & "        ; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    END LOOP; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    COMMIT; " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & " " & vbLf
        strSQL = strSQL & "    -- 正常終了。 " & vbLf
        strSQL = strSQL & "    RETURN 0; " & vbLf
        strSQL = strSQL & " " & vbLf
        ' Any unhandled error returns SQLCODE. Oracle errors give a negative SQLCODE, so callers
        ' see a non-zero result.
        strSQL = strSQL & "EXCEPTION " & vbLf
        strSQL = strSQL & "    WHEN OTHERS THEN " & vbLf
        strSQL = strSQL & "        -- 異常終了。 " & vbLf
        strSQL = strSQL & "        error_code := SQLCODE; " & vbLf
        strSQL = strSQL & "        RETURN error_code; " & vbLf
        strSQL = strSQL & "END; " & vbLf

        ' The result is True only if FncSQL_write_Exec reports success for the CREATE statement.
        FncBHNZAIHYO_ARAIGAE_Create = FncSQL_write_Exec(strSQL)

    End Function


    ''' <summary>
    ''' Reads the precision of TRTZM.KISETU. When it is already 4, the label shows Pass; otherwise
    ''' every table is widened through Fnc季節４桁_UpDate, whose result becomes this method's result.
    ''' </summary>
    Private Function Fnc季節４桁() As Boolean

        Dim intKeta As Integer
        Fnc季節４桁 = True


        ' ALL_TAB_COLUMNS is queried by table and column name only, and just the first row
        ' returned is read.
        Dim strSQL As String = " SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'TRTZM' AND column_name = 'KISETU'"

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            With drdMate
                If .Read = True Then
                    ' With Option Strict Off, the value converts to Integer implicitly. A null
                    ' DATA_PRECISION cannot convert, so it raises an exception and goes to the
                    ' Catch.
                    intKeta = .Item("LENG")
                End If
            End With
            ' If no row is returned, intKeta stays 0, which is not 4, so the widening runs.
            drdMate.Close()

            ' Only TRTZM, widened last, is measured. At precision 4, all eighteen tables are taken
            ' as already widened.
            If intKeta = 4 Then

                Me.lblKISETU4.Text = "Pass"
                Exit Function

            Else
                '更新SQL作成
                Fnc季節４桁 = Fnc季節４桁_UpDate()

            End If

        Catch oraEx As Exception
            ' Any exception here, from the query, the conversion or the reader, sets this fixed
            ' label text and returns False.
            Me.lblKISETU4.Text = "ZAITZ　テーブルエラーです。"
            Fnc季節４桁 = False

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Alters KISETU to NUMBER(4,0) in each of the eighteen tables in array order, one transaction
    ''' per table. It stops at the first failure and returns False.
    ''' </summary>
    Private Function Fnc季節４桁_UpDate() As Boolean

        Dim strSQL As String = ""
        Dim i As Integer

        Fnc季節４桁_UpDate = True

        ' The upper bound of 17 gives eighteen slots, indices 0 to 17, which the loop below walks
        ' in full.
        Dim T_NAME(17) As String

        ' TRTZM is altered last and is the only table the check reads. If an earlier table fails,
        ' the next run widens all eighteen again; a table already at 4 digits stays so.
        T_NAME(0) = "SYOHN"
        T_NAME(1) = "YOSAN"
        T_NAME(2) = "HINBAN"
        T_NAME(3) = "HACYU  "
        T_NAME(4) = "URTZM  "
        T_NAME(5) = "SITZM"
        T_NAME(6) = "IDOTZ"
        T_NAME(7) = "TNATZ"
        T_NAME(8) = "ZAITZ "
        T_NAME(9) = "SSYOHN "
        T_NAME(10) = "URPRM  "
        T_NAME(11) = "SIPRM"
        T_NAME(12) = "IDOPR"
        T_NAME(13) = "TAGTR"
        T_NAME(14) = "TNAPR "
        T_NAME(15) = "OTNATZ"
        T_NAME(16) = "SYOHNPR"
        T_NAME(17) = "TRTZM"

        'TRNテーブルの更新
        For i = 0 To 17

            ' Some names carry trailing spaces, so Trim is needed for both the label text and the
            ' ALTER statement.
            Dim A_TABLE As String = T_NAME(i).Trim

            ' Refresh repaints the label at once, because the loop runs on the UI thread without
            ' yielding. On failure, this text is left naming the table that failed.
            Me.lblKISETU4.Text = A_TABLE & " を処理中です。"
            Me.lblKISETU4.Refresh()

            ' A new transaction is begun on mcnnMate for each table and stored in the shared
            ' mtrnOracle field.
            mtrnOracle = mcnnMate.BeginTransaction()

            strSQL = "ALTER TABLE " & A_TABLE & " MODIFY (KISETU  NUMBER(04,0) ) " & ControlChars.CrLf

            If FncSQL_write_Exec(strSQL) = True Then

                mtrnOracle.Commit()

            Else
                mtrnOracle.Rollback()
                Fnc季節４桁_UpDate = False

                ' Exit For skips the remaining tables, so TRTZM, the last entry, keeps its old
                ' precision and the next run reports no Pass.
                Exit For

            End If

        Next i

        ' The completion message appears only when all eighteen ALTERs succeed.
        If Fnc季節４桁_UpDate = True Then

            Me.lblKISETU4.Text = "季節４桁対応完了しました。"
            Me.lblKISETU4.Refresh()

        End If

    End Function

    ''' <summary>
    ''' Probes for TENPO.FSTENCD. If the SELECT succeeds, the label shows Pass. If it throws, for
    ''' any reason, the columns are added inside a new transaction.
    ''' </summary>
    Private Function Fnc店舗MF_振込コード追加() As Boolean

        Fnc店舗MF_振込コード追加 = True

        ' ROWNUM = 1 keeps the probe to at most one row. An empty TENPO still succeeds, because
        ' only the column's existence is tested.
        Dim strSQL As String = " SELECT FSTENCD FROM TENPO WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            ' The reader is closed without being read, since only a failure to prepare or run the
            ' query matters.
            drdMate.Close()
            Me.lblTenpoFCode.Text = "Pass"

        Catch oraEx As Exception
            ' This line runs only when the probe threw. The transaction is stored in the shared
            ' mtrnOracle, then committed or rolled back below.
            mtrnOracle = mcnnMate.BeginTransaction()

            If Fnc店舗MF_振込コード追加_Sub() = True Then
                '更新成功
                Me.lblTenpoFCode.Text = "ＯＫ"
                mtrnOracle.Commit()
                '処理ログ
                gobjCommDB.psbログ出力(gstrPGMID & " , 店舗_振込先コードをTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                '更新失敗

                Me.lblTenpoFCode.Text = "ＮＧ"
                ' Failure leaves the label at ＮＧ, and the method returns False.
                Fnc店舗MF_振込コード追加 = False

            End If
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds FBANKCD, then FSTENCD, to TENPO and returns False if either step fails. FSTENCD is not
    ''' attempted after a failed FBANKCD.
    ''' </summary>
    Private Function Fnc店舗MF_振込コード追加_Sub() As Boolean

        Fnc店舗MF_振込コード追加_Sub = True

        Dim strSQL As String = ""

        ' DEFAULT 0 gives existing shop rows a value. FSTENCD is added only after FBANKCD
        ' succeeds. FSTENCD is probed, so a run that adds FBANKCD but fails on FSTENCD is taken
        ' up again the next time, skipping FBANKCD.
        strSQL = strSQL &
            "ALTER TABLE TENPO  ADD   (FBANKCD  NUMBER(4,0)  DEFAULT 0 ) " & ControlChars.CrLf

        ' When FncCheckColumn returns True for FBANKCD, OrElse skips the ALTER, so a column left
        ' by an earlier partial run is not added twice.
        If FncCheckColumn("TENPO", "FBANKCD") OrElse FncSQL_write_Exec(strSQL) = True Then

            strSQL =
            "ALTER TABLE TENPO  ADD   (FSTENCD  NUMBER(5,0)  DEFAULT 0 ) " & ControlChars.CrLf

            ' FSTENCD gets no FncCheckColumn test. This method is reached only after the FSTENCD
            ' probe threw.
            If FncSQL_write_Exec(strSQL) = True Then
            Else
                Fnc店舗MF_振込コード追加_Sub = False
            End If

        Else
            Fnc店舗MF_振込コード追加_Sub = False
        End If

    End Function

    ''' <summary>
    ''' Probes for TENPO.FNAME. If it is present the label shows Pass; otherwise the five payee
    ''' columns are added through FncTENPO_FURIKOMI_Create inside a new transaction.
    ''' </summary>
    Private Function Fnc店舗_振込先追加() As Boolean

        Fnc店舗_振込先追加 = True

        ' FNAME, the last of the five columns that FncTENPO_FURIKOMI_Create adds, is probed. If one
        ' before it fails, the next run adds the rest and skips those already there.
        Dim strSQL As String = " SELECT FNAME FROM TENPO WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            Me.lblTenpo_Frikomi.Text = "Pass"

        Catch oraEx As Exception
            ' The transaction is stored in the shared mtrnOracle, then committed on success or
            ' rolled back on failure.
            mtrnOracle = mcnnMate.BeginTransaction()

            If FncTENPO_FURIKOMI_Create() = True Then
                '更新成功
                Me.lblTenpo_Frikomi.Text = "ＯＫ"
                mtrnOracle.Commit()
                '処理ログ
                gobjCommDB.psbログ出力(gstrPGMID & " , 店舗_振込先をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                '更新失敗

                Me.lblTenpo_Frikomi.Text = "ＮＧ"
                ' Failure leaves the label at ＮＧ, and the method returns False.
                Fnc店舗_振込先追加 = False

            End If
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Adds FBANK, FSTEN, KKUBN, FKOZA and FNAME to TENPO in that order, each step only after the
    ''' previous one succeeds or is skipped. The first failure returns False and ends the chain.
    ''' </summary>
    Private Function FncTENPO_FURIKOMI_Create() As Boolean
        FncTENPO_FURIKOMI_Create = True

        Dim strSQL As String = ""

        strSQL = strSQL &
            "ALTER TABLE TENPO  ADD   (FBANK VARCHAR2(30)  DEFAULT ' ' ) " & ControlChars.CrLf

        ' Example: an earlier run added FBANK and FSTEN, then failed on KKUBN. On the next run,
        ' both FncCheckColumn tests return True for those two, and KKUBN, FKOZA and FNAME are
        ' executed.
        If FncCheckColumn("TENPO", "FBANK") OrElse FncSQL_write_Exec(strSQL) = True Then

            strSQL =
            "ALTER TABLE TENPO  ADD   (FSTEN VARCHAR2(30)  DEFAULT ' ' ) " & ControlChars.CrLf
            If FncCheckColumn("TENPO", "FSTEN") OrElse FncSQL_write_Exec(strSQL) = True Then

                ' The DEFAULT clauses give existing TENPO rows a value in each new column: a
                ' single space for the text columns and 0 for the numbers.
                strSQL =
                "ALTER TABLE TENPO  ADD   (KKUBN NUMBER(1,0)   DEFAULT 0   ) " & ControlChars.CrLf

                If FncCheckColumn("TENPO", "KKUBN") OrElse FncSQL_write_Exec(strSQL) = True Then

                    strSQL =
                    "ALTER TABLE TENPO  ADD   (FKOZA NUMBER(10,0)  DEFAULT 0   ) " & ControlChars.CrLf
                    If FncCheckColumn("TENPO", "FKOZA") OrElse FncSQL_write_Exec(strSQL) = True Then

                        strSQL =
                        "ALTER TABLE TENPO  ADD   (FNAME VARCHAR2(30)  DEFAULT ' ' ) " & ControlChars.CrLf

                        ' FNAME is not tested with FncCheckColumn, because the caller reached this
                        ' method only after its FNAME probe threw.
                        If FncSQL_write_Exec(strSQL) = True Then
                        Else
                            FncTENPO_FURIKOMI_Create = False

                        End If
                    Else
                        FncTENPO_FURIKOMI_Create = False
                    End If
                Else
                    FncTENPO_FURIKOMI_Create = False
                End If
            Else
                FncTENPO_FURIKOMI_Create = False
            End If
        Else
            FncTENPO_FURIKOMI_Create = False
        End If

    End Function

    ''' <summary>
    ''' Returns the result of FncTANFURI_Check unchanged: False when TANFURI could not be created,
    ''' True otherwise.
    ''' </summary>
    Private Function Fnc担当者売上振替_新規() As Boolean

        Fnc担当者売上振替_新規 = True

        If FncTANFURI_Check() = True Then

        Else
            Fnc担当者売上振替_新規 = False

        End If

    End Function

    ''' <summary>
    ''' Probes for TANFURI.S_DATE. If the probe succeeds, the label shows Pass. If it throws, the
    ''' table is created inside a new transaction, and the method reports ＯＫ with a log line or ＮＧ
    ''' with False.
    ''' </summary>
    Public Function FncTANFURI_Check() As Boolean

        FncTANFURI_Check = True

        ' Selecting S_DATE succeeds on an empty table too, so once TANFURI exists, later runs take
        ' the Pass path and do not try to create it again.
        Dim strSQL As String = " SELECT S_DATE FROM TANFURI WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            Me.lblTanFuri.Text = "Pass"

        Catch oraEx As Exception
            ' The transaction is kept in the shared mtrnOracle, then committed after a successful
            ' create or rolled back after a failed one.
            mtrnOracle = mcnnMate.BeginTransaction()

            If FncTANFURI_Create() = True Then
                '更新成功
                Me.lblTanFuri.Text = "ＯＫ"
                mtrnOracle.Commit()
                '処理ログ
                gobjCommDB.psbログ出力(gstrPGMID & " , 担当者売上振替(TANFURI)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                '更新失敗

                Me.lblTanFuri.Text = "ＮＧ"
                FncTANFURI_Check = False

            End If
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Builds a single CREATE TABLE statement and returns the Boolean result of FncSQL_write_Exec.
    ''' </summary>
    Private Function FncTANFURI_Create() As Boolean

        FncTANFURI_Create = True


        Dim strSQL As String = ""

        ' Each fragment starts or ends with a space, so the pieces join without running words
        ' together even though no line breaks are added.
        strSQL = strSQL & " CREATE TABLE TANFURI "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "    S_DATE                   NUMBER(8,0)  NOT NULL, "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL = strSQL & "    KUBN                     NUMBER(2,0)  NOT NULL, "
        strSQL = strSQL & "    TANTO                    NUMBER(13,0) NOT NULL, "
        strSQL = strSQL & "    ATAN                     NUMBER(13,0) NOT NULL, "
        strSQL = strSQL & "    FKIN                     NUMBER(9,0)          , "
        strSQL = strSQL & "    FSORI                    NUMBER(9,0)          , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)          , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)         , "
        ' The six key columns are all NOT NULL. Any insert that repeats all six values of an
        ' existing row is rejected by PK_TANFURI.
        strSQL = strSQL & " CONSTRAINT PK_TANFURI   "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,S_DATE,TENPO,KUBN,TANTO,ATAN)"
        ' The key's index goes to tablespace MATE_INDX and the table goes to MATE_DATA. Both must
        ' exist, or the CREATE fails and the method returns False.
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        strSQL = strSQL & " STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "

        FncTANFURI_Create = FncSQL_write_Exec(strSQL)

    End Function

    ''' <summary>
    ''' Probes for OTNATZ.SSIZE. If the probe succeeds, the label shows Pass. If it throws,
    ''' Fnc明細_Colo_SSIZE_Create runs, and its result sets the label to ＯＫ with a log line, or to ＮＧ
    ''' with False.
    ''' </summary>
    Private Function Fnc明細_カラー名称_サイズ名称追加() As Boolean

        Fnc明細_カラー名称_サイズ名称追加 = True


        ' SSIZE in OTNATZ, the last column added below, is probed. Unlike the other probes, no
        ' transaction is begun before the add below.
        Dim strSQL As String = " SELECT SSIZE FROM OTNATZ WHERE ROWNUM = 1 "


        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            Me.lblColorSizeName.Text = "Pass"

        Catch oraEx As Exception

            ' No Commit or Rollback follows this call, unlike the other probes, so the outcome
            ' rests entirely on what Fnc明細_Colo_SSIZE_Create does.
            If Fnc明細_Colo_SSIZE_Create() = True Then
                '更新成功
                Me.lblColorSizeName.Text = "ＯＫ"
                '処理ログ
                gobjCommDB.psbログ出力(gstrPGMID & " , 明細にカラー名称＆サイズ名称を追加OK")
            Else
                '更新失敗
                Me.lblColorSizeName.Text = "ＮＧ"
                Fnc明細_カラー名称_サイズ名称追加 = False
            End If

        Finally

        End Try

    End Function
End Class
