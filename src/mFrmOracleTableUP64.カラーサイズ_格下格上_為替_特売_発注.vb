Option Explicit On
Option Strict On
Imports Oracle.DataAccess.Client
Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    '★定数宣言

    ''' <summary>
    ''' Adds COLOR and SSIZE to each listed table that lacks them. SSIZE, added after COLOR, is
    ''' probed, so a table that has it counts as done, and a COLOR already there is not added
    ''' again. Returns False on the first failure
    ''' and leaves the remaining tables untouched.
    ''' </summary>
    Private Function Fnc明細_Colo_SSIZE_Create() As Boolean
        ' blnRes starts True and only turns False in the two failure branches. A run where every
        ' probe succeeds, or every needed column is added, therefore returns True.
        Dim blnRes As Boolean = True
        Dim I_num As Integer
        Dim SQL As String = ""

        ' Bound 10 gives eleven entries, 0 to 10, matching the loop below.
        Dim tbl(10) As String
        tbl(0) = "ZAITZ"
        tbl(1) = "HACYU"
        tbl(2) = "URTZM"
        tbl(3) = "SITZM"
        tbl(4) = "IDOTZ"
        tbl(5) = "TNATZ"
        tbl(6) = "URPRM"
        tbl(7) = "SIPRM"
        tbl(8) = "IDOPR "
        tbl(9) = " TNAPR"
        tbl(10) = "OTNATZ"

        For I_num = 0 To 10
            ' Trim is needed because some entries carry leading or trailing spaces, which would
            ' otherwise end up inside the SQL.
            Dim TBL_name As String = tbl(I_num).Trim
            ' The label is set and repainted before the probe, so the operator sees which table is
            ' being worked on. Refresh forces an immediate repaint, because the loop keeps control
            ' until all eleven tables are done and the form would otherwise show nothing until the
            ' end.
            Me.lblColorSizeName.Text = TBL_name & " を処理中です。"
            Me.lblColorSizeName.Refresh()
            ' The probe only asks whether the column can be selected. Any exception, not only a
            ' missing column, sends the table to the ALTER branch.
            SQL = " SELECT SSIZE FROM " & TBL_name & " WHERE ROWNUM = 1 "
            Try
                ' mcmdMate, mcnnMate and drdMate are form-level fields shared by every probe in
                ' this class. Each probe overwrites CommandText and replaces drdMate, so these
                ' calls must run one after another and never overlap.
                With mcmdMate
                    .CommandText = SQL
                    .Connection = mcnnMate
                    drdMate = mcmdMate.ExecuteReader
                    ' The reader is closed straight away because only whether ExecuteReader throws
                    ' matters. No row is read, so an empty table with an SSIZE column still counts
                    ' as done.
                    drdMate.Close()
                End With

            Catch ex As Exception
                ' The transaction is opened only when the probe fails, and Commit is reached only
                ' when both ALTERs return True.
                mtrnOracle = mcnnMate.BeginTransaction
                ' Oracle fills existing rows with the default, so old rows get a single space
                ' rather than NULL.
                SQL = "ALTER TABLE " & TBL_name & " ADD (COLOR  VARCHAR2(10) DEFAULT ' ') " & vbCrLf
                ' OrElse short-circuits, so when FncCheckColumn returns True the COLOR ALTER is
                ' never sent. For example, a table that already has COLOR but not SSIZE fails the
                ' probe, passes the check, and gets only the SSIZE ALTER below.
                If FncCheckColumn(TBL_name, "COLOR") OrElse FncSQL_write_Exec(SQL) = True Then
                    ' SSIZE is sent without a column check. The failed SSIZE probe is what led
                    ' into this branch, and it is taken to mean the column is missing.
                    SQL = "ALTER TABLE " & TBL_name & " ADD (SSIZE  VARCHAR2(10) DEFAULT ' ') " & vbCrLf
                    If FncSQL_write_Exec(SQL) = True Then
                        ' Commit happens per table, so tables handled earlier in the loop keep
                        ' their added columns even if a later table fails.
                        mtrnOracle.Commit()
                    Else
                        mtrnOracle.Rollback()
                        blnRes = False
                        ' Exit For skips every table after this one in the list.
                        Exit For
                    End If
                Else
                    mtrnOracle.Rollback()
                    blnRes = False
                    Exit For
                End If
            End Try
        Next
        ' After an Exit For, blnRes is already False, and the label still names the table that
        ' failed.
        Return blnRes
    End Function
    ''' <summary>
    ''' The table step runs only after the sequence step returns True.
    ''' </summary>
    Private Function Fnc格下格上_新規() As Boolean
        Dim blnRes As Boolean = True
        ' FncKakuDoUp_TABLE is not called when the sequence step returns False. In that case
        ' lblKAKUDoUp_Table keeps whatever text it already had.
        If FncKakuDoUp_SEQ() = True Then
            If FncKakuDoUp_TABLE() = True Then

            Else
                blnRes = False
            End If
        Else
            blnRes = False
        End If

        Return blnRes
    End Function
    Private Function FncKakuDoUp_SEQ() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""
        ' Selecting nextval as the existence test advances the sequence by one each time the check
        ' runs against an existing sequence.
        SQL = " select KAKUDOUP_999.nextval from dual "
        ' Same probe pattern as the other checks: success shows Pass and returns True. Any
        ' exception, not only a missing sequence, leads to the create branch.
        Try
            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblKAKUDoUp_SEQ.Text = "Pass"
        Catch ex As Exception
            ' The new transaction is stored in the form-level mtrnOracle, which is the object
            ' committed or rolled back just below.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncKakuDoUp_SEQ_Create() = True Then
                Me.lblKAKUDoUp_SEQ.Text = "ＯＫ"
                mtrnOracle.Commit()
                ' A log line is written only when the sequence is created. The Pass path and the
                ' failure path write no log here.
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "格下格上(KAKUDOUP_999)をSEQUENCEにOK")
            Else
                mtrnOracle.Rollback()
                Me.lblKAKUDoUp_SEQ.Text = "ＮＧ"
                blnRes = False
            End If
        End Try
        Return blnRes
    End Function
    Private Function FncKakuDoUp_SEQ_Create() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""
        ' Values run from 1 to 99,999,999. CYCLE restarts at 1 after the maximum, so numbers
        ' repeat after a wrap instead of raising an error.
        SQL = " CREATE SEQUENCE KAKUDOUP_999 MINVALUE 1 MAXVALUE 99999999 CYCLE "
        blnRes = FncSQL_write_Exec(SQL)
        Return blnRes
    End Function
    Private Function FncKakuDoUp_TABLE() As Boolean
        Dim blnRes As Boolean = True
        ' KAISYA is the first key column of the table built in FncKakuDoUp_Table_Create, so
        ' selecting it succeeds on any table of that shape.
        Dim SQL As String = " SELECT KAISYA FROM KAKUDOUP WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblKAKUDoUp_Table.Text = "Pass"
        Catch ex As Exception
            ' Reached when the probe throws for any reason. The table is then created inside a
            ' fresh transaction held in mtrnOracle.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncKakuDoUp_Table_Create() = True Then
                Me.lblKAKUDoUp_Table.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "格下格上(KAKUDOUP)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                Me.lblKAKUDoUp_Table.Text = "ＮＧ"
                blnRes = False
            End If
        End Try
        Return blnRes
    End Function
    ''' <summary>
    ''' The MATE_DATA and MATE_INDX tablespaces must exist, otherwise the CREATE fails and the label
    ''' shows ＮＧ.
    ''' </summary>
    Private Function FncKakuDoUp_Table_Create() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""

        ' The statement is built by appending fragments, each starting with a space, so the column
        ' list, key clause and storage clause stay separated once joined.
        SQL &= " CREATE TABLE KAKUDOUP "
        SQL &= " ( "
        ' The seven NOT NULL columns, KAISYA through GYO, are the primary key columns below.
        ' NUMBER(3,0) accepts whole numbers up to 999.
        SQL &= "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        SQL &= "    S_DATE                   NUMBER(8,0)  NOT NULL, "
        SQL &= "    GRUP                     NUMBER(3,0)  NOT NULL, "
        SQL &= "    TENPO                    NUMBER(5,0)  NOT NULL, "
        SQL &= "    KUBN                     NUMBER(2,0)  NOT NULL, "
        SQL &= "    DENP                     NUMBER(8,0)  NOT NULL, "
        SQL &= "    GYO                      NUMBER(4,0)  NOT NULL, "
        SQL &= "    JAN                      NUMBER(14,0)         , "
        SQL &= "    BUMON                    NUMBER(4,0)          , "
        SQL &= "    SIIRE                    NUMBER(6,0)          , "
        SQL &= "    MAKER                    NUMBER(9,0)          , "
        SQL &= "    HINBAN                   VARCHAR2(15)         , "
        SQL &= "    COLOR                    VARCHAR2(10)         , "
        SQL &= "    SSIZE                    VARCHAR2(10)         , "
        SQL &= "    COLONO                   NUMBER(4,0)          , "
        SQL &= "    SIZENO                   NUMBER(4,0)          , "
        SQL &= "    KISETU                   NUMBER(4,0)          , "
        ' NUMBER(8,2) leaves six digits before the point. 999999.99 fits, while 1234567.5 is
        ' rejected as too large.
        SQL &= "    KOSU                     NUMBER(8,2)          , "
        ' NUMBER(4,2) leaves two digits before the point, so values up to 99.99 fit and 100 does
        ' not.
        SQL &= "    WARI                     NUMBER(4,2)          , "
        ' NUMBER(11,2) allows nine integer digits and two decimals. The four DKIN columns share
        ' this shape, and DKIN_S below uses it too.
        SQL &= "    DKIN_O                   NUMBER(11,2)         , "
        SQL &= "    DKIN_N                   NUMBER(11,2)         , "
        SQL &= "    DKINS_O                  NUMBER(11,2)         , "
        SQL &= "    DKINS_N                  NUMBER(11,2)         , "
        ' NUMBER(9,0) stores whole numbers only. Oracle rounds extra decimals to the scale, so
        ' 12.5 is stored as 13.
        SQL &= "    UKIN_O                   NUMBER(9,0)          , "
        SQL &= "    UKIN_N                   NUMBER(9,0)          , "
        SQL &= "    UKINS_O                  NUMBER(9,0)          , "
        SQL &= "    UKINS_N                  NUMBER(9,0)          , "
        SQL &= "    DKIN_S                   NUMBER(11,2)         , "
        SQL &= "    UKIN_S                   NUMBER(9,0)          , "
        SQL &= "    D_KOUSIN                 NUMBER(1,0)          , "
        SQL &= "    KDATE                    NUMBER(8,0)          , "
        SQL &= "    SUKIN                    NUMBER(9,0)          , "
        SQL &= "    RIYUCD                   NUMBER(4,0)          , "
        SQL &= "    TANTOO                   NUMBER(13,0)         , "
        SQL &= "    MEMO                     VARCHAR2(40)         , "
        SQL &= "    KAKUTEI                  NUMBER(1,0)          , "
        SQL &= "    TAISYO                   NUMBER(1,0)          , "
        SQL &= "    JIKKOU                   NUMBER(1,0)          , "
        SQL &= "    SETDATE                  NUMBER(8,0)          , "
        SQL &= "    HENDATE                  NUMBER(8,0)          , "
        SQL &= "    DELDATE                  NUMBER(8,0)          , "
        SQL &= "    KOSDATE                  NUMBER(8,0)          , "
        SQL &= "    KOSTIME                  NUMBER(6,0)          , "
        SQL &= "    TNMTNO                   NUMBER(4,0)          , "
        SQL &= "    PGMID                    VARCHAR2(10)         , "

        SQL &= " CONSTRAINT PK_KAKUDOUP  "
        ' Rows are unique on these seven NOT NULL columns taken together, and an insert that
        ' repeats all seven values fails.
        SQL &= "    PRIMARY KEY (KAISYA,S_DATE,GRUP,TENPO,KUBN,DENP,GYO) "
        ' The primary key index goes into MATE_INDX, while the table's rows go into MATE_DATA
        ' below.
        SQL &= "    USING INDEX TABLESPACE MATE_INDX "
        SQL &= "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        SQL &= " ) "
        SQL &= " TABLESPACE MATE_DATA "
        ' STORAGE asks for a 1 MB first extent and 10 KB later extents. PCTINCREASE 0 keeps each
        ' later extent the same size.
        SQL &= " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        ' Only this single CREATE runs here. Commit or rollback is done by the caller,
        ' FncKakuDoUp_TABLE.
        blnRes = FncSQL_write_Exec(SQL)
        Return blnRes
    End Function
    ''' <summary>
    ''' The steps run in this order, and each runs only if the previous one returned True. The first
    ''' failure is logged and the later steps are skipped. Me.Refresh repaints the result labels
    ''' between steps.
    ''' </summary>
    Private Function Fnc処理実行_Go_Sub_為替() As Boolean
        Dim blnRes As Boolean = True
        ' Each step is entered only if the one before it returned True. For example, if the
        ' EXCHANGE creation fails, only its own log line is written and SIIRE, SITZT, SIPRM and
        ' IDOPR are not touched.
        If Fnc為替マスター_新規作成() = True Then
            Me.Refresh()
            If Fnc為替_仕入先_追加() = True Then
                Me.Refresh()
                If Fnc為替_仕入合計_追加() = True Then
                    Me.Refresh()
                    If Fnc為替_仕入明細_追加() = True Then
                        Me.Refresh()
                        If Fnc為替_移動明細_追加() = True Then
                            Me.Refresh()
                        Else
                            'エラーログ出力
                            gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替移動明細追加に失敗しました。")
                            blnRes = False
                        End If
                    Else
                        'エラーログ出力
                        gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替仕入明細追加に失敗しました。")
                        blnRes = False
                    End If
                Else
                    'エラーログ出力
                    gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替仕入合計追加に失敗しました。")
                    blnRes = False
                End If
            Else
                'エラーログ出力
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替仕入先マスター追加に失敗しました。")
                blnRes = False
            End If
        Else
            'エラーログ出力
            gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替マスター新規作成に失敗しました。")
            blnRes = False
        End If
        ' Only the first failing step writes a log line here. Steps that already ran keep the
        ' changes they committed.
        Return blnRes
    End Function
    Private Function Fnc為替マスター_新規作成() As Boolean
        Dim blnRes As Boolean = True
        ' CD is one of the key columns created by FncExChange_Create, so the probe succeeds once
        ' the EXCHANGE table exists, even when it is empty.
        Dim SQL As String = " SELECT CD FROM  EXCHANGE WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblExChange.Text = "Pass"
        Catch ex As Exception
            ' Any exception from the probe leads here, and the whole CREATE is done under a new
            ' transaction held in mtrnOracle.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncExChange_Create() = True Then
                Me.lblExChange.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替マスターを新規OK")
            Else
                mtrnOracle.Rollback()
                Me.lblExChange.Text = "ＮＧ"
                blnRes = False
            End If
        End Try
        Return blnRes
    End Function
    Private Function FncExChange_Create() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""


        '--------------------
        'CREATE EXCHANGE
        '--------------------
        SQL &= "CREATE TABLE EXCHANGE "
        SQL &= "( "
        ' KAISYA, CD and EDATE are NOT NULL because they make up PK_EXCHANGE below.
        SQL &= "    KAISYA    NUMBER(3,0)  NOT NULL, "
        SQL &= "    CD        NUMBER(4,0)  NOT NULL, "
        SQL &= "    EDATE     NUMBER(8,0)  NOT NULL, "
        ' NUMBER(6,6) holds only values below 1 in magnitude, at most 0.999999. Fnc為替_RATE_UP
        ' later widens it to NUMBER(12,6), which allows up to 999999.999999.
        SQL &= "    RATE      NUMBER(6,6)          , "
        SQL &= "    SETDATE   NUMBER(8,0)          , "
        SQL &= "    HENDATE   NUMBER(8,0)          , "
        SQL &= "    KOSDATE   NUMBER(8,0)          , "
        SQL &= "    KOSTIME   NUMBER(6,0)          , "
        SQL &= "    TNMTNO    NUMBER(4,0)          , "
        SQL &= "    PGMID     VARCHAR2(10)         , "
        SQL &= " CONSTRAINT PK_EXCHANGE "
        ' The key allows one row per combination of KAISYA, CD and EDATE. A second insert with the
        ' same three values fails.
        SQL &= "    PRIMARY KEY (KAISYA,CD,EDATE) "
        SQL &= "    USING INDEX TABLESPACE MATE_INDX "
        SQL &= "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        SQL &= ") "
        SQL &= "TABLESPACE MATE_DATA "
        SQL &= "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "
        ' Only the CREATE runs here. Fnc為替マスター_新規作成 commits it or rolls it back.
        blnRes = FncSQL_write_Exec(SQL)

        Return blnRes
    End Function
    Private Function Fnc為替_仕入先_追加() As Boolean
        Dim blnRes As Boolean = True
        ' EXHASU, added after EXCOMP, is probed, so when it exists EXCOMP exists as well.
        Dim SQL As String = " SELECT EXHASU FROM SIIRE WHERE ROWNUM = 1 "
        Try

            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblExChange_Siire.Text = "Pass"
        Catch ex As Exception
            ' Only one transaction covers both SIIRE columns added by FncExChange_Siire_Add.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncExChange_Siire_Add() = True Then
                Me.lblExChange_Siire.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替仕入先OK")
            Else
                mtrnOracle.Rollback()
                ' This failure branch shows a longer message than the ＮＧ used by the sequence and
                ' table steps.
                Me.lblExChange_Siire.Text = "追加失敗しました。"
                blnRes = False
            End If
        End Try
        Return blnRes
    End Function
    Private Function FncExChange_Siire_Add() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""
        SQL = "ALTER TABLE SIIRE  ADD   (EXCOMP NUMBER(1) DEFAULT 0 ) " & vbCrLf
        ' EXCOMP is checked first, so a table that got EXCOMP in an earlier attempt but not EXHASU
        ' receives only the EXHASU ALTER. NUMBER(1) DEFAULT 0 sets every existing row to 0.
        If FncCheckColumn("SIIRE", "EXCOMP") OrElse FncSQL_write_Exec(SQL) = True Then
            ' EXHASU is sent without a column check because the probe on EXHASU failed to get
            ' here. NUMBER(2) holds whole numbers up to 99.
            SQL = "ALTER TABLE SIIRE  ADD   (EXHASU NUMBER(2) DEFAULT 0 ) " & vbCrLf
            If FncSQL_write_Exec(SQL) = True Then
            Else
                blnRes = False
            End If
        Else
            blnRes = False
        End If
        Return blnRes
    End Function
    Private Function Fnc為替_仕入合計_追加() As Boolean
        Dim blnRes As Boolean = True

        ' This SITZT probe also governs the SIPRT columns added in FncExChange_SITZT_Add_1, so
        ' SIPRT is never checked on its own.
        Dim SQL As String = " SELECT EXCODE FROM SITZT WHERE ROWNUM = 1 "
        Try

            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblExChange_SITZT.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            ' FncExChange_SITZT_Add changes both SITZT and SIPRT, and all ten ALTERs share this
            ' one transaction.
            If FncExChange_SITZT_Add() = True Then
                Me.lblExChange_SITZT.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替仕入合計OK")
            Else
                mtrnOracle.Rollback()
                Me.lblExChange_SITZT.Text = "追加失敗しました。"
                blnRes = False
            End If
        End Try
        Return blnRes
    End Function
    Private Function FncExChange_SITZT_Add() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""
        ' No column in this method goes through FncCheckColumn, so each ALTER is sent as is.
        ' Oracle rejects adding a column that already exists, so the chain completes only when
        ' SITZT lacks all five columns.
        SQL = "ALTER TABLE SITZT ADD   (EXCODE NUMBER(4) DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(SQL) = True Then
            SQL = "ALTER TABLE SITZT  ADD   (EXDATE NUMBER(8) DEFAULT 0 ) " & vbCrLf
            If FncSQL_write_Exec(SQL) = True Then
                ' Like the first form of EXCHANGE.RATE, EXRATE is NUMBER(6,6) and only holds
                ' values below 1. Fnc為替_RATE_UP does not change this column.
                SQL = "ALTER TABLE SITZT  ADD   (EXRATE NUMBER(6,6) DEFAULT 0 ) " & vbCrLf
                If FncSQL_write_Exec(SQL) = True Then
                    ' NDATE and ODATE use NUMBER(8) DEFAULT 0, the same shape as EXDATE, so
                    ' existing rows get 0 in all three.
                    SQL = "ALTER TABLE SITZT  ADD   (NDATE NUMBER(8) DEFAULT 0 ) " & vbCrLf
                    If FncSQL_write_Exec(SQL) = True Then
                        SQL = "ALTER TABLE SITZT  ADD   (ODATE NUMBER(8) DEFAULT 0 ) " & vbCrLf
                        If FncSQL_write_Exec(SQL) = True Then
                            ' The SIPRT columns are added only after all five SITZT columns
                            ' succeed. The result of that step becomes the result of this whole
                            ' call.
                            blnRes = FncExChange_SITZT_Add_1()
                        Else
                            blnRes = False
                        End If
                    Else
                        blnRes = False
                    End If
                Else
                    blnRes = False
                End If
            Else
                blnRes = False
            End If
        Else
            blnRes = False
        End If
        Return blnRes
    End Function
    Private Function FncExChange_SITZT_Add_1() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""
        ' The same five columns, with the same types and defaults as in SITZT, are added to SIPRT.
        ' None is checked first, so SIPRT must lack all five for the chain to finish.
        SQL = "ALTER TABLE SIPRT ADD   (EXCODE NUMBER(4) DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(SQL) = True Then
            SQL = "ALTER TABLE SIPRT  ADD   (EXDATE NUMBER(8) DEFAULT 0 ) " & vbCrLf
            If FncSQL_write_Exec(SQL) = True Then
                ' EXRATE is NUMBER(6,6) here as well, so it stores only values below 1, such as
                ' 0.123456.
                SQL = "ALTER TABLE SIPRT  ADD   (EXRATE NUMBER(6,6) DEFAULT 0 ) " & vbCrLf
                If FncSQL_write_Exec(SQL) = True Then
                    SQL = "ALTER TABLE SIPRT  ADD   (NDATE NUMBER(8) DEFAULT 0 ) " & vbCrLf
                    If FncSQL_write_Exec(SQL) = True Then
                        SQL = "ALTER TABLE SIPRT  ADD   (ODATE NUMBER(8) DEFAULT 0 ) " & vbCrLf
                        If FncSQL_write_Exec(SQL) = True Then

                        Else
                            blnRes = False
                        End If
                    Else
                        blnRes = False
                    End If
                Else
                    blnRes = False
                End If
            Else
                blnRes = False
            End If
        Else
            blnRes = False
        End If
        Return blnRes
    End Function
    Private Function Fnc為替_仕入明細_追加() As Boolean
        Dim blnRes As Boolean = True
        ' SIPRM's WDKIN, the last column added, is probed, so it also covers the SITZM columns.
        Dim SQL As String = " SELECT WDKIN  FROM SIPRM WHERE ROWNUM = 1 "
        Try

            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblExChange_SITZM.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            ' A single transaction covers the two SITZM columns and the SIPRM column.
            If FncExChange_SITZM_Add() = True Then
                Me.lblExChange_SITZM.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替仕入明細OK")
            Else
                mtrnOracle.Rollback()
                Me.lblExChange_SITZM.Text = "追加失敗しました。"
                blnRes = False
            End If
        End Try

        Return blnRes
    End Function
    Private Function FncExChange_SITZM_Add() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""
        SQL = "ALTER TABLE SITZM ADD   (WDKIN  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
        ' The two SITZM columns are each checked before their ALTER. A rerun after a partial
        ' attempt therefore skips whichever of them already exists.
        If FncCheckColumn("SITZM", "WDKIN") OrElse FncSQL_write_Exec(SQL) = True Then
            SQL = "ALTER TABLE SITZM  ADD   (SENDFLAG NUMBER(2) DEFAULT 0 ) " & vbCrLf
            If FncCheckColumn("SITZM", "SENDFLAG") OrElse FncSQL_write_Exec(SQL) = True Then
                ' WDKIN on SIPRM is not checked, because the failed probe on that very column is
                ' what led here.
                SQL = "ALTER TABLE SIPRM  ADD   (WDKIN NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                If FncSQL_write_Exec(SQL) = True Then

                Else
                    blnRes = False
                End If
            Else
                blnRes = False
            End If
        Else
            blnRes = False
        End If
        Return blnRes
    End Function
    Private Function Fnc為替_移動明細_追加() As Boolean
        Dim blnRes As Boolean = True
        ' IDOPR's SIMGYO, the last column added, is probed, so it also covers the IDOTZ columns.
        Dim SQL As String = " SELECT SIMGYO  FROM IDOPR WHERE ROWNUM = 1 "
        Try

            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblExChange_IDOTZ.Text = "Pass"
        Catch ex As Exception
            ' All seven IDOTZ and IDOPR ALTERs made by FncExChange_IDOTZ_Add run under this one
            ' transaction.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncExChange_IDOTZ_Add() = True Then
                Me.lblExChange_IDOTZ.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "為替移動明細OK")
            Else
                mtrnOracle.Rollback()
                Me.lblExChange_IDOTZ.Text = "追加失敗しました。"
                blnRes = False
            End If
        End Try
        Return blnRes
    End Function
    Private Function FncExChange_IDOTZ_Add() As Boolean
        Dim blnRes As Boolean = True
        Dim SQL As String = ""
        SQL = "ALTER TABLE IDOTZ ADD   (SIDATE NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
        ' Every column except IDOPR's SIMGYO is checked first. If IDOTZ already has all four
        ' columns and IDOPR has only SIDATE, the checks skip those five ALTERs and only SISEQ and
        ' SIMGYO are sent to IDOPR.
        If FncCheckColumn("IDOTZ", "SIDATE") OrElse FncSQL_write_Exec(SQL) = True Then
            SQL = "ALTER TABLE IDOTZ  ADD   (SISEQ    NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
            If FncCheckColumn("IDOTZ", "SISEQ") OrElse FncSQL_write_Exec(SQL) = True Then
                SQL = "ALTER TABLE IDOTZ  ADD   (SIMGYO  NUMBER(4,0) DEFAULT 0 ) " & vbCrLf
                If FncCheckColumn("IDOTZ", "SIMGYO") OrElse FncSQL_write_Exec(SQL) = True Then
                    SQL = "ALTER TABLE IDOTZ  ADD   (SENDFLAG  NUMBER(2,0) DEFAULT 0 ) " & vbCrLf
                    If FncCheckColumn("IDOTZ", "SENDFLAG") OrElse FncSQL_write_Exec(SQL) = True Then

                        ' IDOPR receives SIDATE, SISEQ and SIMGYO but not SENDFLAG.
                        SQL = "ALTER TABLE IDOPR ADD   (SIDATE NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
                        If FncCheckColumn("IDOPR", "SIDATE") OrElse FncSQL_write_Exec(SQL) = True Then
                            SQL = "ALTER TABLE IDOPR  ADD   (SISEQ    NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
                            If FncCheckColumn("IDOPR", "SISEQ") OrElse FncSQL_write_Exec(SQL) = True Then
                                SQL = "ALTER TABLE IDOPR  ADD   (SIMGYO  NUMBER(4,0) DEFAULT 0 ) " & vbCrLf
                                ' SIMGYO is added without a check, since the probe on IDOPR.SIMGYO
                                ' already failed to reach this branch.
                                If FncSQL_write_Exec(SQL) = True Then

                                Else
                                    blnRes = False
                                End If
                            Else
                                blnRes = False
                            End If
                        Else
                            blnRes = False
                        End If
                    Else
                        blnRes = False
                    End If
                Else
                    blnRes = False
                End If
            Else
                blnRes = False
            End If
        Else
            blnRes = False
        End If
        ' Any False in the nested chain stops the remaining ALTERs. The caller then rolls back and
        ' shows the failure text.
        Return blnRes
    End Function
    Private Function Fnc為替_RATE_UP() As Boolean
        Dim blnRes As Boolean = True
        Dim Leng As Integer
        ' ALL_TAB_COLUMNS reports DATA_PRECISION 6 for NUMBER(6,6) and 12 after widening. Only the
        ' first row read is used.
        Dim SQL As String = " SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'EXCHANGE' AND column_name = 'RATE'"
        Try
            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                ' Unlike the other probes, this one reads a value instead of relying on an
                ' exception. A missing EXCHANGE table yields no row, not an error.
                drdMate = mcmdMate.ExecuteReader
                With drdMate
                    ' When no row is returned, Leng stays 0. That differs from 12, so the
                    ' widening is attempted.
                    If .Read = True Then
                        ' When DATA_PRECISION comes back as NULL, CInt of a DBNull throws
                        ' InvalidCastException. The Catch below then reports the error and returns
                        ' False.
                        Leng = CInt(.Item("LENG"))
                    Else

                    End If
                End With
                drdMate.Close()
            End With
            ' A precision of 12 counts as already widened. Any other value, such as 6 from the
            ' original NUMBER(6,6) or 0 when no row came back, leads to the MODIFY.
            If Leng = 12 Then
                Me.lblEXCHANGE_Rate.Text = "Pass"
            Else
                ' On success FncEXCHANGE_RATE_UpDate writes its own completion message to the
                ' label. On failure it leaves the label unchanged and only returns False.
                blnRes = FncEXCHANGE_RATE_UpDate()
            End If
        Catch ex As Exception
            Me.lblEXCHANGE_Rate.Text = "TAGTR　テーブルエラーです。"
            blnRes = False
        End Try

        Return blnRes
    End Function
    Private Function FncEXCHANGE_RATE_UpDate() As Boolean
        Dim blnRes As Boolean = True

        Dim SQL As String = ""


        ' Here the transaction opens without a probe exception, because this method is only called
        ' once the precision check decided a change is needed.
        mtrnOracle = mcnnMate.BeginTransaction

        ' The scale stays at 6, so stored rates keep their value while the integer part grows from
        ' 0 digits (6 minus 6) to 6 digits (12 minus 6).
        SQL = "ALTER TABLE EXCHANGE MODIFY (RATE  NUMBER(12,6) ) " & vbCrLf
        ' Oracle allows raising the precision while keeping the scale, even when rows exist. For
        ' example, a stored 0.5 is still 0.5 afterwards, and 123.456789 can now be stored as well.
        If FncSQL_write_Exec(SQL) = True Then
            mtrnOracle.Commit()
        Else
            mtrnOracle.Rollback()
            blnRes = False
        End If

        ' The label and repaint come only after a committed change. A failed MODIFY leaves the
        ' label as it was.
        If blnRes = True Then
            Me.lblEXCHANGE_Rate.Text = "レート１２桁対応完了しました。"
            Me.lblEXCHANGE_Rate.Refresh()
        End If

        Return blnRes
    End Function
    Private Function Fnc特売ＴＲ_対象追加() As Boolean
        Dim blnRes As Boolean = True

        ' TAISYO is the single column added by FncTOKBI_TAISYO_Add, so if the probe succeeds that
        ' step is skipped.
        Dim SQL As String = " SELECT TAISYO FROM TOKBI WHERE ROWNUM = 1 "
        Try

            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblTOKBI_Taisyo.Text = "Pass"
        Catch ex As Exception
            ' Any exception from the probe leads to the ALTER below, which runs under a new
            ' transaction.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncTOKBI_TAISYO_Add() = True Then
                Me.lblTOKBI_Taisyo.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "特売ＴＲに対象(TAISYO)OK")
            Else
                mtrnOracle.Rollback()
                Me.lblTOKBI_Taisyo.Text = "ＮＧ"
                blnRes = False
            End If
        End Try

        Return blnRes
    End Function
    Private Function FncTOKBI_TAISYO_Add() As Boolean
        Dim blnRes As Boolean = True
        ' NUMBER(1,0) DEFAULT 0 sets existing TOKBI rows to 0 and accepts whole numbers from -9 to
        ' 9.
        Dim SQL As String = "ALTER TABLE TOKBI ADD (TAISYO  NUMBER(1,0) DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(SQL) = True Then


        Else
            blnRes = False
        End If
        Return blnRes
    End Function
    ''' <summary>
    ''' Returns the result of Fnc発注TR_送信_追加_SUB unchanged.
    ''' </summary>
    Private Function Fnc発注TR_送信_追加() As Boolean
        Dim blnRes As Boolean = True
        ' The _SUB method does the probe, the ALTER, the label and the log. This wrapper only
        ' passes its True or False back.
        If Fnc発注TR_送信_追加_SUB() = True Then

        Else
            blnRes = False
        End If
        Return blnRes
    End Function
    Private Function Fnc発注TR_送信_追加_SUB() As Boolean
        Dim blnRes As Boolean = True

        ' SENDFLAG is the column added by Fnc発注TR_送信_追加_Go, so if the probe succeeds that step is
        ' skipped.
        Dim SQL As String = " SELECT SENDFLAG FROM HACYU WHERE ROWNUM = 1 "
        Try

            With mcmdMate
                .CommandText = SQL
                .Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader
                drdMate.Close()
            End With
            Me.lblHACYU_Send.Text = "Pass"
        Catch ex As Exception
            ' Any probe exception, not only a missing SENDFLAG, leads here.
            mtrnOracle = mcnnMate.BeginTransaction
            If Fnc発注TR_送信_追加_Go() = True Then
                Me.lblHACYU_Send.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "発注TRに送信ﾌﾗｸﾞを作成しました。")
            Else
                mtrnOracle.Rollback()
                Me.lblHACYU_Send.Text = "ＮＧ"
                blnRes = False
            End If
        End Try
        Return blnRes
    End Function
    Private Function Fnc発注TR_送信_追加_Go() As Boolean
        Dim blnRes As Boolean = True

        ' SENDFLAG uses NUMBER(2) DEFAULT 0, the same definition used for SITZM, and IDOTZ has a
        ' similar one. Existing HACYU rows get 0.
        Dim SQL As String = "ALTER TABLE HACYU  ADD   (SENDFLAG NUMBER(2) DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(SQL) = True Then

        Else
            blnRes = False
        End If

        Return blnRes
    End Function
    Private Function Fnc発注見積_新規() As Boolean
        Dim blnRes As Boolean = True
        ' Everything else is left to Fnc発注店舗_Check. The form is repainted only when it returns
        ' True, and its False becomes this method's result.
        If Fnc発注店舗_Check() = True Then
            Me.Refresh()
        Else
            blnRes = False
        End If
        Return blnRes
    End Function


End Class
