' Brings an Oracle schema up to the layout the program expects, one step per function, and reports
' each step on a form label. Most steps first probe for a column, table or index with a cheap
' query and make a change only when the probe fails: a SELECT of the column with ROWNUM = 1 that
' throws, a length or precision read from ALL_TAB_COLUMNS, or a name read from USER_INDEXES. The
' changes are ALTER TABLE, CREATE TABLE or CREATE INDEX text handed to FncSQL_write_Exec, whose
' Boolean result decides between Commit and Rollback on the shared mtrnOracle and between the ＯＫ
' and ＮＧ label texts. All functions share the form's mcmdMate command, mcnnMate connection and
' drdMate reader, so each probe closes its reader before the next statement is set on the command.
' The wrapper functions run their checks in a fixed order with nested Ifs, refresh the form
' between checks so the labels show progress, and stop at the first check that returns False.
Imports Oracle.DataAccess.Client

Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the JYTZM table outright, without first probing whether it exists, so the outcome on
    ''' an existing table is whatever FncSQL_write_Exec returns for Oracle's error. No transaction
    ''' is opened here. The six primary key columns (KAISYA, S_DATE, TENPO, SEQ, GYO, BGYO) are the
    ''' only ones declared NOT NULL; every other column allows null.
    ''' </summary>
    Private Function FncJYTZM_Table_Create() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = ""

        'テーブルが無かった場合

        strSQL = ""
        strSQL = strSQL & " CREATE TABLE JYTZM "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "  KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "  S_DATE                   NUMBER(8,0)  NOT NULL, "
        strSQL = strSQL & "  TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL = strSQL & "  SEQ                      NUMBER(8,0)  NOT NULL, "
        strSQL = strSQL & "  KUBN                     NUMBER(2,0)  , "
        strSQL = strSQL & "  MKUBN                    NUMBER(1,0)  , "
        strSQL = strSQL & "  KYAKU                    NUMBER(13,0) , "
        strSQL = strSQL & "  CCD                      NUMBER(13,0) , "
        strSQL = strSQL & "  DDATE                    NUMBER(8,0)  , "
        strSQL = strSQL & "  DENP                     NUMBER(12,0)  , "
        strSQL = strSQL & "  GYO                      NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "  BGYO                     NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "  TANTO                    NUMBER(13,0) , "
        strSQL = strSQL & "  SIIRE                    NUMBER(6,0)  , "
        strSQL = strSQL & "  MAKER                    NUMBER(9,0), "
        strSQL = strSQL & "  BUMON                    NUMBER(4,0), "
        strSQL = strSQL & "  KYKSU                    NUMBER(6,0), "
        strSQL = strSQL & "  JAN                      NUMBER(14,0), "
        strSQL = strSQL & "  MIX                      NUMBER(3,0), "
        strSQL = strSQL & "  ITAK                     NUMBER(1,0), "
        strSQL = strSQL & "  TOKUBAI                  NUMBER(3,0), "
        strSQL = strSQL & "  TAXKUBN                  NUMBER(1,0), "
        ' Precision and scale bound the values: NUMBER(9,2) takes up to 9,999,999.99 and
        ' NUMBER(11,2) up to 999,999,999.99, while the NUMBER(9,0) totals below hold whole numbers
        ' only.
        strSQL = strSQL & "  KOSU                     NUMBER(9,2), "
        strSQL = strSQL & "  DKIN                     NUMBER(11,2), "
        strSQL = strSQL & "  DKINS                    NUMBER(11,2), "
        strSQL = strSQL & "  UKIN                     NUMBER(11,2), "
        strSQL = strSQL & "  UKINS                    NUMBER(11,2), "
        strSQL = strSQL & "  URKIN                    NUMBER(9,0), "
        strSQL = strSQL & "  URKINS                   NUMBER(9,0), "
        strSQL = strSQL & "  DKEI                     NUMBER(9,0), "
        strSQL = strSQL & "  DKEIS                    NUMBER(9,0), "
        strSQL = strSQL & "  UKEI                     NUMBER(9,0), "
        strSQL = strSQL & "  UKEIS                    NUMBER(9,0), "
        strSQL = strSQL & "  URKEI                    NUMBER(9,0), "
        strSQL = strSQL & "  URKEIS                   NUMBER(9,0), "
        strSQL = strSQL & "  NKUBN                    NUMBER(2,0), "
        strSQL = strSQL & "  NEBK                     NUMBER(9,0), "
        strSQL = strSQL & "  NEBKS                    NUMBER(9,0), "
        strSQL = strSQL & "  SKEIANBN                 NUMBER(9,0),"
        strSQL = strSQL & "  MIXANBN                  NUMBER(9,0), "
        strSQL = strSQL & "  TAXANBN                  NUMBER(9,0), "
        strSQL = strSQL & "  KYKSO                    NUMBER(3,0), "
        strSQL = strSQL & "  KYKSO1                   NUMBER(3,0), "
        strSQL = strSQL & "  UTIME                    NUMBER(6,0), "
        strSQL = strSQL & "  ZKOSIN                   NUMBER(1,0), "
        strSQL = strSQL & "  HINBAN                   VARCHAR2(15), "
        ' NUMBER(04,0) is the same as NUMBER(4,0), so these columns hold whole numbers up to 9999.
        strSQL = strSQL & "  COLONO                   NUMBER(04,0), "
        strSQL = strSQL & "  SIZENO                   NUMBER(04,0), "
        strSQL = strSQL & "  KISETU                   NUMBER(04,0), "
        strSQL = strSQL & "  COLOR                    VARCHAR2(10), "
        strSQL = strSQL & "  SSIZE                    VARCHAR2(10), "
        strSQL = strSQL & "  SENDFLAG                 NUMBER(02,0), "
        strSQL = strSQL & "  KAKFLAG                  NUMBER(02,0), "
        strSQL = strSQL & "  ENDFLAG                  NUMBER(02,0), "
        strSQL = strSQL & "  UDATE                    NUMBER(08,0), "
        strSQL = strSQL & "  HDATE                    NUMBER(08,0), "
        strSQL = strSQL & "  EDATE                    NUMBER(08,0), "
        ' RITU as NUMBER(05,2) holds values up to 999.99.
        strSQL = strSQL & "  RITU                     NUMBER(05,2), "
        strSQL = strSQL & "  HADENP                   NUMBER(08,0), "
        strSQL = strSQL & "  HAGYO                    NUMBER(04,0), "
        strSQL = strSQL & "  NOKOSU                   NUMBER(09,2), "
        strSQL = strSQL & "  NODATE                   NUMBER(08,0), "
        strSQL = strSQL & "  DEKOSU                   NUMBER(09,2), "
        strSQL = strSQL & "  DEDATE                   NUMBER(08,0), "
        strSQL = strSQL & "  NCSVDATE                 NUMBER(08,0), "
        strSQL = strSQL & "  DCSVDATE                 NUMBER(08,0), "
        strSQL = strSQL & "  SONOTA1                  NUMBER(12,0), "
        strSQL = strSQL & "  SONOTA2                  NUMBER(12,0), "
        strSQL = strSQL & "  VDATE                    NUMBER(08,0), "
        strSQL = strSQL & "  MEMO                     VARCHAR2(50), "
        strSQL = strSQL & "  SETDATE                  NUMBER(8,0), "
        strSQL = strSQL & "  HENDATE                  NUMBER(8,0), "
        strSQL = strSQL & "  DELDATE                  NUMBER(8,0), "
        strSQL = strSQL & "  KOSDATE                  NUMBER(8,0), "
        strSQL = strSQL & "  KOSTIME                  NUMBER(6,0), "
        strSQL = strSQL & "  TNMTNO                   NUMBER(4,0), "
        strSQL = strSQL & "  PGMID                    VARCHAR2(10), "
        ' The key index goes to MATE_INDX and the table data to MATE_DATA, each with its own
        ' storage clause.
        strSQL = strSQL & " CONSTRAINT PK_JYTZM "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,S_DATE,TENPO,SEQ,GYO,BGYO) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        strSQL = strSQL & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn

    End Function


    ''' <summary>
    ''' Runs the COLORPAT check on HINBAN and returns its result; the form is refreshed either way,
    ''' so the label that the check set appears at once.
    ''' </summary>
    Private Function Fnc品番_カラーパターン() As Boolean

        Dim blnRtn As Boolean = True

        If FncHINBAN_TABLE_Check2() = True Then
        Else
            blnRtn = False
        End If

        '画面表示(すぐに)
        Me.Refresh()

        Return blnRtn

    End Function

    ' Table: HINBAN
    '  Column: COLORPAT
    Private Function FncHINBAN_TABLE_Check2() As Boolean

        Dim blnRtn As Boolean = True
        ' The probe selects the new column itself: while COLORPAT is missing, Oracle rejects the
        ' statement and ExecuteReader throws, which sends control to the Catch branch that adds
        ' it. An empty HINBAN still passes, since the query parses and simply returns no row.
        Dim strSQL As String = " SELECT COLORPAT FROM HINBAN WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            ' No row is read. Opening the reader is enough to prove that the column exists, and
            ' closing it at once frees the shared reader for the next check.
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lblHinban_ColorPat.Text = "Pass"

        Catch ex As Exception

            ' Any exception from the probe leads here, not only a missing column. The label is set
            ' and the form refreshed before the ALTER, so the user sees the in-progress text while
            ' it runs.
            lblHinban_ColorPat.Text = "処理中です。"

            '画面表示(すぐに)
            Me.Refresh()

            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            ' DEFAULT ' ' fills every existing row with a single space instead of null.
            strSQL = "ALTER TABLE HINBAN  ADD (COLORPAT  VARCHAR2(100) DEFAULT ' ') " & vbNewLine

            ' Success commits and writes the log line. Failure only clears blnRtn, so the block
            ' below rolls back and shows ＮＧ, and the caller receives False.
            If FncSQL_write_Exec(strSQL) Then

                mtrnOracle.Commit()

                lblHinban_ColorPat.Text = "追加OK"

                '作業履歴書込み
                gobjCommDB.psbログ出力(gstrPGMID & " , 品番マスターにカラーパターンを追加OK")

            Else

                blnRtn = False

            End If

            If Not blnRtn Then
                mtrnOracle.Rollback()

                lblHinban_ColorPat.Text = "ＮＧ"

            End If

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Runs four column checks in the order HINBAN, HACYU, SITZM, SIPRM. The nested Ifs stop at the
    ''' first one that returns False, so a failure on HACYU leaves SITZM and SIPRM unchecked and
    ''' their labels untouched. Each success refreshes the form so that its label shows before the
    ''' next check starts.
    ''' </summary>
    Private Function Fnc品番_サイズパターン() As Boolean

        Dim blnRtn As Boolean = True

        If FncHINBAN_TABLE_Check() = True Then

            '画面表示(すぐに)
            Me.Refresh()

            If FncHACYU_TABLE_Check() = True Then

                '画面表示(すぐに)
                Me.Refresh()

                If FncSITZM_TABLE_Check() = True Then

                    '画面表示(すぐに)
                    Me.Refresh()

                    If FncSIPRM_TABLE_Check() = True Then

                        '画面表示(すぐに)
                        Me.Refresh()

                    Else

                        blnRtn = False

                    End If
                Else

                    blnRtn = False

                End If
            Else

                blnRtn = False

            End If
        Else

            blnRtn = False

        End If

        Return blnRtn

    End Function

    Private Function FncHINBAN_TABLE_Check() As Boolean

        Dim blnRtn As Boolean = True
        ' If the query parses, SIZEPAT exists and the check reports Pass. Otherwise ExecuteReader
        ' throws and the Catch branch adds COLOR, TEIKA and SIZEPAT.
        Dim strSQL As String = " SELECT SIZEPAT FROM HINBAN WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lbl081002_1.Text = "Pass"

        Catch ex As Exception

            lbl081002_1.Text = "処理中です。"

            '画面表示(すぐに)
            Me.Refresh()


            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            ' Oracle commits implicitly around each ALTER TABLE, so a column added here stays even
            ' if a later ALTER in this chain fails, and Commit cannot undo it. SIZEPAT, the column
            ' probed above, is added last, so the probe passes only after all three adds have gone
            ' through. A column that an earlier run added is skipped.
            strSQL = "ALTER TABLE HINBAN  ADD (COLOR  VARCHAR2(10) DEFAULT ' ') " & vbNewLine

            If FncCheckColumn("HINBAN", "COLOR") OrElse FncSQL_write_Exec(strSQL) Then

                ' TEIKA as NUMBER(11,2) DEFAULT 0 gives existing rows a value of 0 and holds
                ' values up to 999,999,999.99.
                strSQL = "ALTER TABLE HINBAN  ADD (TEIKA  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine

                If FncCheckColumn("HINBAN", "TEIKA") OrElse FncSQL_write_Exec(strSQL) Then

                    ' SIZEPAT has no FncCheckColumn guard, because the failed probe on this same
                    ' column is what led into this branch. NUMBER(3,0) allows whole numbers up to
                    ' 999, and DEFAULT 0 sets existing rows to 0.
                    strSQL = "ALTER TABLE HINBAN  ADD (SIZEPAT  NUMBER(3,0) DEFAULT 0 ) " & vbNewLine

                    If FncSQL_write_Exec(strSQL) Then

                        ' Commit ends the transaction opened above; together with the Rollback
                        ' below, every path through this Catch closes it.
                        mtrnOracle.Commit()

                        lbl081002_1.Text = "ＯＫ"

                        '作業履歴書込み
                        gobjCommDB.psbログ出力(gstrPGMID & " , 品番マスターにカラー名称＆定価＆サイズパターンを追加OK")

                    Else

                        blnRtn = False

                    End If

                Else

                    blnRtn = False

                End If

            Else

                blnRtn = False

            End If

            ' Each failure path above only clears blnRtn, so this one block does the Rollback and
            ' sets the ＮＧ label for all three ALTERs.
            If Not blnRtn Then
                mtrnOracle.Rollback()

                lbl081002_1.Text = "ＮＧ"

            End If

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Adds SIZEPAT and MPOS to HACYU when the MPOS probe fails, with the same label, transaction
    ''' and log handling as the HINBAN check.
    ''' </summary>
    Private Function FncHACYU_TABLE_Check() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = " SELECT MPOS FROM HACYU WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lbl081002_2.Text = "Pass"

        Catch ex As Exception

            lbl081002_2.Text = "処理中です。"

            '画面表示(すぐに)
            Me.Refresh()

            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            ' MPOS, added after SIZEPAT, is probed, so a run that stopped after SIZEPAT is taken up
            ' again and skips it. The same holds for SITZM and SIPRM below.
            strSQL = "ALTER TABLE HACYU   ADD (SIZEPAT  NUMBER(3,0) DEFAULT 0 ) " & vbNewLine

            If FncCheckColumn("HACYU", "SIZEPAT") OrElse FncSQL_write_Exec(strSQL) Then

                ' MPOS as NUMBER(2,0) takes whole numbers from -99 to 99, and existing rows get 0.
                strSQL = "ALTER TABLE HACYU   ADD (MPOS  NUMBER(2,0) DEFAULT 0 ) " & vbNewLine

                ' MPOS has no FncCheckColumn guard, because the probe that failed was on MPOS
                ' itself.
                If FncSQL_write_Exec(strSQL) Then

                    mtrnOracle.Commit()

                    lbl081002_2.Text = "ＯＫ"

                    '作業履歴書込み
                    gobjCommDB.psbログ出力(gstrPGMID & " ,発注明細にメイン行ポジション＆サイズパターンを追加OK")

                Else

                    blnRtn = False

                End If

            Else

                blnRtn = False

            End If

            If Not blnRtn Then
                mtrnOracle.Rollback()

                lbl081002_2.Text = "ＮＧ"

            End If

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Applies the same two-column add as the HACYU check to SITZM and reports on lbl081002_3.
    ''' </summary>
    Private Function FncSITZM_TABLE_Check() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = " SELECT MPOS FROM SITZM WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lbl081002_3.Text = "Pass"

        Catch ex As Exception

            lbl081002_3.Text = "処理中です。"

            '画面表示(すぐに)
            Me.Refresh()

            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            strSQL = "ALTER TABLE SITZM   ADD (SIZEPAT  NUMBER(3,0) DEFAULT 0 ) " & vbNewLine

            If FncCheckColumn("SITZM", "SIZEPAT") OrElse FncSQL_write_Exec(strSQL) Then

                strSQL = "ALTER TABLE SITZM   ADD (MPOS  NUMBER(2,0) DEFAULT 0 ) " & vbNewLine

                If FncSQL_write_Exec(strSQL) Then

                    mtrnOracle.Commit()

                    lbl081002_3.Text = "ＯＫ"

                    '作業履歴書込み
                    gobjCommDB.psbログ出力(gstrPGMID & " ,仕入明細にメイン行ポジション＆サイズパターンを追加OK")

                Else

                    blnRtn = False

                End If

            Else

                blnRtn = False

            End If

            If Not blnRtn Then
                mtrnOracle.Rollback()

                lbl081002_3.Text = "ＮＧ"

            End If

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Applies the same two-column add to SIPRM and reports on lbl081002_4. It is the last check in
    ''' the chain run by Fnc品番_サイズパターン.
    ''' </summary>
    Private Function FncSIPRM_TABLE_Check() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = " SELECT MPOS FROM SIPRM WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lbl081002_4.Text = "Pass"

        Catch ex As Exception

            lbl081002_4.Text = "処理中です。"

            '画面表示(すぐに)
            Me.Refresh()

            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            strSQL = "ALTER TABLE SIPRM   ADD (SIZEPAT  NUMBER(3,0) DEFAULT 0 ) " & vbNewLine

            If FncCheckColumn("SIPRM", "SIZEPAT") OrElse FncSQL_write_Exec(strSQL) Then

                strSQL = "ALTER TABLE SIPRM   ADD (MPOS  NUMBER(2,0) DEFAULT 0 ) " & vbNewLine

                If FncSQL_write_Exec(strSQL) Then

                    mtrnOracle.Commit()

                    lbl081002_4.Text = "ＯＫ"

                    '作業履歴書込み
                    gobjCommDB.psbログ出力(gstrPGMID & " ,仕入履歴にメイン行ポジション＆サイズパターンを追加OK")

                Else

                    blnRtn = False

                End If

            Else

                blnRtn = False

            End If

            If Not blnRtn Then
                mtrnOracle.Rollback()

                lbl081002_4.Text = "ＮＧ"

            End If

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Reads the declared length of HINBAN.NM from ALL_TAB_COLUMNS and widens that column, together
    ''' with TAGTR.JANNM, only when the length is under 30. The probe needs no transaction, because
    ''' FncHINBANTAGTR_30_UpDate opens its own.
    ''' </summary>
    Private Function Fnc品番タグＴＲ_３０() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = " SELECT DATA_LENGTH AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'HINBAN' AND column_name = 'NM'"
        ' Starts at 0, so when no row comes back the length counts as under 30 and the MODIFY is
        ' attempted.
        Dim WK_LENG As Integer

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()

            With drdMate
                If .Read() Then

                    WK_LENG = CType(.Item("LENG"), Integer)

                End If

            End With
            drdMate.Close()

            ' A length under 30 leads to the MODIFY to VARCHAR2(30).
            If WK_LENG >= 30 Then

                ' A length of 30 or more, for example 50, passes unchanged, so the column is never
                ' narrowed here.
                lblHINBANTAGTR_30.Text = "Pass"

                Return blnRtn

            Else

                ' The update's result becomes this function's result. The update sets the label
                ' itself, and only on success.
                blnRtn = FncHINBANTAGTR_30_UpDate()

            End If


        Catch ex As Exception

            ' Any exception, whether from the read or from the update call, ends here with the
            ' table error text and False.
            lblHINBANTAGTR_30.Text = "HINBAN　テーブルエラーです。"

            blnRtn = False

        End Try

        Return blnRtn

    End Function


    ''' <summary>
    ''' Widens HINBAN.NM and then TAGTR.JANNM to VARCHAR2(30) between one BeginTransaction and its
    ''' Commit or Rollback; the second MODIFY runs only when the first succeeds. On failure, False
    ''' is returned and the label is left as the caller found it.
    ''' </summary>
    Private Function FncHINBANTAGTR_30_UpDate() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = ""

        'トランザクションスタート
        mtrnOracle = mcnnMate.BeginTransaction

        strSQL = "ALTER TABLE HINBAN   MODIFY (NM     VARCHAR2(30)) " & vbNewLine

        If FncSQL_write_Exec(strSQL) Then

            strSQL = "ALTER TABLE TAGTR    MODIFY (JANNM  VARCHAR2(30)) " & vbNewLine

            If FncSQL_write_Exec(strSQL) Then

                mtrnOracle.Commit()

            Else
                mtrnOracle.Rollback()

                blnRtn = False

            End If

        Else
            mtrnOracle.Rollback()

            blnRtn = False

        End If

        If blnRtn = True Then
            ' Refreshing just the label shows the message without waiting for the whole form to
            ' repaint.
            lblHINBANTAGTR_30.Text = "品番名称・ＪＡＮ名称　３０桁対応しました。"
            lblHINBANTAGTR_30.Refresh()
        End If

        Return blnRtn

    End Function

    ''' <summary>
    ''' Wraps the MAKER check on HINWARI and refreshes the form after a success.
    ''' </summary>
    Private Function Fnc品番割引_MAKER_追加() As Boolean

        Dim blnRtn As Boolean = True


        'HINWARI MAKER存在チェック
        '-------------------------
        If FncHINWARI_MAKER_Check() = True Then

            '画面表示(すぐに)
            Me.Refresh()

        Else

            blnRtn = False

        End If

        Return blnRtn

    End Function

    '========================================================================================
    ' HINWARITable MAKER存在チェック
    '========================================================================================
    Private Function FncHINWARI_MAKER_Check() As Boolean

        Dim blnRtn As Boolean = True
        ' Selecting MAKER throws while the column is missing, which routes control to the Catch
        ' branch that adds the column and rebuilds the primary key.
        Dim strSQL As String = " SELECT MAKER FROM HINWARI WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lblHINWARI_Maker.Text = "Pass"

        Catch ex As Exception

            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            ' All the ALTERs run before Commit, and the ＯＫ label is set just ahead of it. If any
            ' step fails, the result is Rollback, ＮＧ and False.
            If FncHINWARI_MAKER_ADD() Then
                lblHINWARI_Maker.Text = "ＯＫ"

                mtrnOracle.Commit()

                '作業履歴書込み
                gobjCommDB.psbログ出力(gstrPGMID & " , 品番割引名称TABLEにMAKERを追加OK")

            Else
                mtrnOracle.Rollback()

                lblHINWARI_Maker.Text = "ＮＧ"
                blnRtn = False

            End If

        End Try

        Return blnRtn

    End Function

    '========================================================================================
    'インデックスを外しコメントをおとし追加しないけない
    '========================================================================================
    Private Function FncHINWARI_MAKER_ADD() As Boolean

        ' Adds MAKER, then drops PK_HINWARI and recreates it with MAKER between CD and HINBAN;
        ' each step runs only if the one before it succeeded. This order is needed because the new
        ' key cannot name MAKER before the column exists, and the old constraint must be gone
        ' before its name is reused.
        Dim blnRtn As Boolean = True
        Dim strSQL As String = ""

        strSQL = ""
        ' DEFAULT 0 gives every existing row MAKER = 0, so no row is null in a column that is
        ' about to join the primary key. Because the old key (KAISYA, TENPO, CD, HINBAN) was
        ' unique, adding a constant 0 keeps it unique: rows (1, 10, 5, 0, 'A') and (1, 10, 5, 0,
        ' 'B') still differ by HINBAN.
        strSQL = strSQL & " ALTER TABLE HINWARI  ADD (MAKER  NUMBER(9,0) DEFAULT 0 ) "

        If FncSQL_write_Exec(strSQL) Then

            strSQL = ""
            strSQL = strSQL & " ALTER TABLE HINWARI "
            strSQL = strSQL & "      DROP CONSTRAINT PK_HINWARI  "


            If FncSQL_write_Exec(strSQL) Then

                strSQL = ""
                strSQL = strSQL & " ALTER TABLE HINWARI "
                strSQL = strSQL & "      ADD CONSTRAINT PK_HINWARI "
                ' With this key, the same KAISYA, TENPO, CD and HINBAN can appear once for each
                ' MAKER value.
                strSQL = strSQL & "      PRIMARY KEY(KAISYA, TENPO, CD, MAKER, HINBAN) "
                strSQL = strSQL & "      USING INDEX TABLESPACE MATE_INDX "
                strSQL = strSQL & "      STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0)  "

                blnRtn = FncSQL_write_Exec(strSQL)

            Else

                blnRtn = False

            End If

        Else

            blnRtn = False

        End If

        Return blnRtn

    End Function

    ''' <summary>
    ''' Reads the declared precision of HINWARI.WARITU and runs the MODIFY unless the precision is
    ''' exactly 10.
    ''' </summary>
    Private Function Fnc品番割引_割引率() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = " SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'HINWARI' AND column_name = 'WARITU'"
        ' Stays 0 when no row is read, which is not 10 and so leads to the MODIFY.
        Dim WK_LENG As Integer

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()

            With drdMate
                If .Read() Then

                    ' A null DATA_PRECISION cannot be converted to Integer, so that case throws
                    ' and ends in the Catch branch with the table error text.
                    WK_LENG = CType(.Item("LENG"), Integer)

                End If

            End With
            drdMate.Close()

            ' For example, a precision of 4, as FncHINWARI_Create declares, leads to the MODIFY,
            ' while 10 reports Pass.
            If WK_LENG = 10 Then

                lblHINWARI_Waritu.Text = "Pass"

                Return blnRtn

            Else

                blnRtn = FncHINWARI_WARITU_UpDate()

            End If


        Catch ex As Exception

            lblHINWARI_Waritu.Text = "HINWARI　テーブルエラーです。"

            blnRtn = False

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Widens WARITU to NUMBER(10,2), which holds values up to 99,999,999.99; NUMBER(4,2) stopped
    ''' at 99.99.
    ''' </summary>
    Private Function FncHINWARI_WARITU_UpDate() As Boolean

        Dim blnRtn As Boolean = True
        Dim strSQL As String = ""

        'トランザクションスタート
        mtrnOracle = mcnnMate.BeginTransaction

        strSQL = "ALTER TABLE HINWARI MODIFY ( WARITU  NUMBER(10,2) ) " & vbNewLine

        If FncSQL_write_Exec(strSQL) Then

            mtrnOracle.Commit()

        Else
            mtrnOracle.Rollback()

            blnRtn = False

        End If

        If blnRtn = True Then
            lblHINWARI_Waritu.Text = "品番割引_割引率１０桁化完了。"
            lblHINWARI_Waritu.Refresh()
        End If


        Return blnRtn

    End Function

    ''' <summary>
    ''' Ensures that HINWANM exists and then HINWARI. HINWARI is not checked when the HINWANM step
    ''' fails. Both checks write to lblHINWARI, so after both have run the label shows the HINWARI
    ''' result.
    ''' </summary>
    Private Function Fnc品番割引_新規() As Boolean

        Dim blnRtn As Boolean = True


        'HINWANM存在チェック
        '-------------------------
        If FncHINWANM_Check() = True Then

            '画面表示(すぐに)
            Me.Refresh()

            If FncHINWARI_Check() = True Then

                '画面表示(すぐに)
                Me.Refresh()

            Else

                blnRtn = False

            End If

        Else

            blnRtn = False

        End If

        Return blnRtn

    End Function

    '========================================================================================
    'HINWANMTable存在チェック
    '========================================================================================
    Private Function FncHINWANM_Check() As Boolean

        Dim blnRtn As Boolean = True
        ' KAISYA is selected only to make a valid statement. A missing table makes ExecuteReader
        ' throw, which leads to the CREATE.
        Dim strSQL As String = " SELECT KAISYA FROM HINWANM  WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lblHINWARI.Text = "Pass"

        Catch ex As Exception

            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            ' CREATE TABLE runs between BeginTransaction and Commit, like the column adds. ＯＫ and
            ' the log line follow success; Rollback and ＮＧ follow failure.
            If FncHINWANM_Create() Then
                lblHINWARI.Text = "ＯＫ"

                mtrnOracle.Commit()

                '作業履歴書込み
                gobjCommDB.psbログ出力(gstrPGMID & " , 品番割引名称TABLEを新規OK")

            Else
                mtrnOracle.Rollback()

                lblHINWARI.Text = "ＮＧ"
                blnRtn = False

            End If

        End Try

        Return blnRtn

    End Function

    '========================================================================================
    'Table create
    '========================================================================================
    Private Function FncHINWANM_Create() As Boolean

        ' KAISYA, TENPO and CD form the key of HINWANM, and all other columns allow null.
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""
        strSQL = strSQL & "CREATE TABLE HINWANM "
        strSQL = strSQL & "( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0) NOT NULL, "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0) NOT NULL, "
        strSQL = strSQL & "    CD                       NUMBER(6,0) NOT NULL, "
        strSQL = strSQL & "    STRDATE                  NUMBER(8,0)         , "
        strSQL = strSQL & "    ENDDATE                  NUMBER(8,0)         , "
        strSQL = strSQL & "    NM                       VARCHAR2(50)        , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)         , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)         , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)         , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)         , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)         , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)        , "
        strSQL = strSQL & "CONSTRAINT PK_HINWANM "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,TENPO,CD) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & ") "
        strSQL = strSQL & "TABLESPACE MATE_DATA "
        strSQL = strSQL & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn

    End Function

    '========================================================================================
    ' hinwariTable存在チェック
    '========================================================================================
    Private Function FncHINWARI_Check() As Boolean

        Dim blnRtn As Boolean = True
        ' The same table probe for HINWARI. It runs only after HINWANM has passed or has been
        ' created.
        Dim strSQL As String = " SELECT KAISYA FROM HINWARI  WHERE ROWNUM = 1 "

        Try

            'テーブル内容の存在チェック
            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            lblHINWARI.Text = "Pass"

        Catch ex As Exception

            'トランザクションスタート
            mtrnOracle = mcnnMate.BeginTransaction

            If FncHINWARI_Create() Then
                lblHINWARI.Text = "ＯＫ"

                mtrnOracle.Commit()

                '作業履歴書込み
                gobjCommDB.psbログ出力(gstrPGMID & " , 品番割引TABLEを新規OK")

            Else
                mtrnOracle.Rollback()

                lblHINWARI.Text = "ＮＧ"
                blnRtn = False

            End If

        End Try

        Return blnRtn

    End Function

    '========================================================================================
    'Table create
    '========================================================================================
    Private Function FncHINWARI_Create() As Boolean

        ' Creates HINWARI with WARITU as NUMBER(4,2) and a key without MAKER. This is the layout
        ' that Fnc品番割引_割引率 and FncHINWARI_MAKER_ADD change.
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""
        strSQL = strSQL & "CREATE TABLE HINWARI "
        strSQL = strSQL & "( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL = strSQL & "    CD                       NUMBER(6,0)  NOT NULL, "
        strSQL = strSQL & "    HINBAN                   VARCHAR2(15) NOT NULL, "
        strSQL = strSQL & "    STRDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    ENDDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    WARITU                   NUMBER(4,2)          , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)          , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)         , "
        strSQL = strSQL & "    TAISYO                   NUMBER(1,0)          , "
        strSQL = strSQL & "CONSTRAINT PK_HINWARI "
        ' This key has no MAKER. FncHINWARI_MAKER_ADD rebuilds it as (KAISYA, TENPO, CD, MAKER,
        ' HINBAN).
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,TENPO,CD,HINBAN) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & ") "
        strSQL = strSQL & "TABLESPACE MATE_DATA "
        strSQL = strSQL & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn

    End Function

    ''' <summary>
    ''' Looks up SYOHN_IDX_1 in USER_INDEXES, which lists only indexes owned by the connected user,
    ''' and creates the index when the lookup finds nothing.
    ''' </summary>
    Private Function FncCreateIndexSYOHN() As Boolean

        Dim ret As Boolean = True
        ' Stays String.Empty when no row is read, so the comparison below is nonzero and the index
        ' gets created.
        Dim index_name As String = String.Empty
        Dim strSQL As String = "SELECT index_name FROM user_indexes where index_name='SYOHN_IDX_1'"

        Try

            With mcmdMate

                .CommandText = strSQL
                .Connection = mcnnMate

            End With

            drdMate = mcmdMate.ExecuteReader()

            With drdMate

                If .Read() Then

                    index_name = CType(.Item("index_name"), String)

                End If

            End With
            drdMate.Close()

            ' CompareTo returns 0 only for an exact match. Oracle stores an unquoted index name in
            ' upper case, so the upper-case literal matches it.
            If index_name.CompareTo("SYOHN_IDX_1") = 0 Then

                lblSYOHN_IDX_1.Text = "Pass"

                Return ret

            Else

                ' No transaction is opened around CREATE INDEX, unlike the table and column steps.
                If FncCreateIndexSYOHN_1() Then

                    lblSYOHN_IDX_1.Text = "ＯＫ"

                    '作業履歴書込み
                    gobjCommDB.psbログ出力(gstrPGMID & " , 商品ＭＦのインデックス(SYOHN_IDX_1)追加 OK")

                Else

                    lblSYOHN_IDX_1.Text = "ＮＧ"
                    ret = False

                End If

            End If

        Catch ex As Exception

            ' Any exception in the lookup or the create ends here with ERR. This differs from ＮＧ,
            ' which means FncSQL_write_Exec returned False.
            lblSYOHN_IDX_1.Text = "ERR"

            ret = False

        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Builds the index on SYOHN (KAISYA, TENPO, HINBAN) in MATE_INDX and returns whether
    ''' FncSQL_write_Exec succeeded.
    ''' </summary>
    Private Function FncCreateIndexSYOHN_1() As Boolean

        Dim ret As Boolean = True
        Dim strSQL As String = ""

        strSQL = "CREATE INDEX SYOHN_IDX_1 ON SYOHN (KAISYA,TENPO,HINBAN) TABLESPACE MATE_INDX STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) " & vbNewLine

        If FncSQL_write_Exec(strSQL) Then
        Else
            ret = False
        End If

        ' Assigning to the function name sets the return value just as Return would, and the
        ' function then ends.
        FncCreateIndexSYOHN_1 = ret

    End Function

End Class
