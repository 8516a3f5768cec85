' Brings an Oracle schema up to date by creating missing tables, adding missing columns and
' widening price columns, and reports each step on a form label. Most checks follow one pattern: a
' SELECT that names the table or column with ROWNUM = 1 is run, success counts as already done and
' shows "Pass", and any exception counts as absent, so DDL is run through FncSQL_write_Exec, "ＯＫ"
' or "ＮＧ" is shown, and a log line is written through gobjCommDB on success. All methods share the
' form's mcmdMate, mcnnMate, drdMate and mtrnOracle, so they must run one after another on the
' same open connection. Oracle commits each DDL statement as it runs, so the Commit and Rollback
' calls around them decide the label, log and return value rather than undoing columns already
' added.
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Math
Imports OracleTableUP64.ModOracleTableUP6464_Main
Imports Oracle.DataAccess.Client
Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    '2003/11/08

    'INSERT START 2013/04/01 ｶﾌ訂正 精算1.11
    Private Function FncReqOdr_Create() As Boolean
        FncReqOdr_Create = True

        ' The whole CREATE statement is built in one string; every column line ends with a comma,
        ' including the last, because the CONSTRAINT clause follows inside the same parentheses.
        Dim P_strSQL As String = ""

        P_strSQL = P_strSQL & "CREATE TABLE REQODR "
        P_strSQL = P_strSQL & "( "
        P_strSQL = P_strSQL & "    KAISYA     NUMBER(3,0) NOT NULL , "
        P_strSQL = P_strSQL & "    S_DATE     NUMBER(8,0) NOT NULL , "
        P_strSQL = P_strSQL & "    TENPO      NUMBER(5,0) NOT NULL , "
        P_strSQL = P_strSQL & "    REGNO      NUMBER(4,0) NOT NULL , "
        P_strSQL = P_strSQL & "    ORDERSTAT  NUMBER(2,0) NOT NULL , "
        P_strSQL = P_strSQL & "    KYAKU      NUMBER(13,0)         , "
        P_strSQL = P_strSQL & "    NM         VARCHAR2(30)         , "
        P_strSQL = P_strSQL & "    TEL        VARCHAR2(15)         , "
        P_strSQL = P_strSQL & "    DDATE      NUMBER(8,0) NOT NULL , "
        P_strSQL = P_strSQL & "    DENP       NUMBER(8,0) NOT NULL , "
        P_strSQL = P_strSQL & "    ORDERNO    NUMBER(5,0) NOT NULL , "
        P_strSQL = P_strSQL & "    OTENPO     NUMBER(5,0)          , "
        P_strSQL = P_strSQL & "    OTIME      NUMBER(6,0)          , "
        P_strSQL = P_strSQL & "    OTANTO     NUMBER(13,0)         , "

        P_strSQL = P_strSQL & "    RTENPO     NUMBER(5,0)          , "
        P_strSQL = P_strSQL & "    RDATE      NUMBER(8,0)          , "
        P_strSQL = P_strSQL & "    RETIME     VARCHAR2(12)         , "     '受渡時間
        P_strSQL = P_strSQL & "    RTIME      NUMBER(6,0)          , "
        P_strSQL = P_strSQL & "    RTANTO     NUMBER(13,0)         , "

        P_strSQL = P_strSQL & "    OTOTAL     NUMBER(11,0)         , "
        P_strSQL = P_strSQL & "    RECEIVED   NUMBER(11,0)         , "
        P_strSQL = P_strSQL & "    BALANCE    NUMBER(11,0)         , "
        P_strSQL = P_strSQL & "    ITEMPRIM   VARCHAR2(30)         , "
        'ADD START 2013/06/23
        P_strSQL = P_strSQL & "    OPTION1    NUMBER(4,0) DEFAULT 0, "
        ' OPTION1 to OPTION4 default to 0, so inserts that omit them store 0 rather than null.
        P_strSQL = P_strSQL & "    OPTION2    NUMBER(4,0) DEFAULT 0, "
        P_strSQL = P_strSQL & "    OPTION3    NUMBER(4,0) DEFAULT 0, "
        P_strSQL = P_strSQL & "    OPTION4    NUMBER(4,0) DEFAULT 0, "
        'ADD END
        P_strSQL = P_strSQL & "    MEMO1      VARCHAR2(200)        , "
        P_strSQL = P_strSQL & "    MEMO2      VARCHAR2(200)        , "
        P_strSQL = P_strSQL & "    MEMO3      VARCHAR2(200)        , "
        P_strSQL = P_strSQL & "    MEMO4      VARCHAR2(200)        , "

        P_strSQL = P_strSQL & "    SETDATE    NUMBER(8,0)          , "
        P_strSQL = P_strSQL & "    HENDATE    NUMBER(8,0)          , "
        P_strSQL = P_strSQL & "    KOSDATE    NUMBER(8,0)          , "
        P_strSQL = P_strSQL & "    KOSTIME    NUMBER(6,0)          , "
        P_strSQL = P_strSQL & "    TNMTNO     NUMBER(4,0)          , "
        P_strSQL = P_strSQL & "    PGMID      VARCHAR2(10)         , "


        P_strSQL = P_strSQL & "CONSTRAINT PK_REQODR "
        ' With this eight-column key, one ORDERNO can appear in several rows whenever any other
        ' key column differs, for example the same ORDERNO under two ORDERSTAT values.
        P_strSQL = P_strSQL & "    PRIMARY KEY (KAISYA, S_DATE, TENPO, REGNO, ORDERSTAT, DDATE, DENP, ORDERNO) "
        ' The key's index goes in tablespace MATE_INDX and the rows in MATE_DATA; both must
        ' already exist or the CREATE fails. PCTINCREASE 0 keeps every later extent at the NEXT
        ' size, 1M for the index and 10K for the table.
        P_strSQL = P_strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        P_strSQL = P_strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        P_strSQL = P_strSQL & ") "
        P_strSQL = P_strSQL & "TABLESPACE MATE_DATA "
        P_strSQL = P_strSQL & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        ' The result of FncSQL_write_Exec is returned as is, replacing the True set at the top.
        FncReqOdr_Create = FncSQL_write_Exec(P_strSQL)
    End Function
    'INSERT END 2013/04/01

    Private Function Fnc前受_売上明細_詰合せ登録フラグ追加() As Boolean
        ' Starts True, so both the "Pass" path and a successful add return True; only a failed add
        ' returns False.
        Fnc前受_売上明細_詰合せ登録フラグ追加 = True

        Dim P_strSQL As String
        ' Oracle resolves column names when it parses the statement, so this raises when URTZM has
        ' no PACKFLAG; an empty table still parses and passes, and ROWNUM = 1 keeps the work to at
        ' most one row.
        P_strSQL = " SELECT PACKFLAG FROM URTZM WHERE ROWNUM = 1 "
        Try
            ' The shared command object is reused; each probe overwrites its CommandText and
            ' connection before executing.
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With

            ' No row is read; only whether execution raised matters, so the reader is closed at
            ' once and drdMate is free for the next probe.
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            ' lblREQODR also receives the results of the URPRM and TRTZM checks below, so it shows
            ' whichever of the three ran last.
            lblREQODR.Text = "Pass"

            Exit Function
        Catch ex As Exception

            ' Any exception lands here, not only a missing column, and leads to the ALTER attempt;
            ' if the column exists and the probe failed for another reason, the ALTER fails and
            ' False is returned.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncUrtzm_PackFlag_Add() = True Then
                lblREQODR.Text = "ＯＫ"
                mtrnOracle.Commit()
                ' A log line is written only after a successful add.
                gobjCommDB.psbログ出力(gstrPGMID & " , 売上明細_詰合せ登録フラグOK")
            Else
                mtrnOracle.Rollback()
                lblREQODR.Text = "ＮＧ"
                Return False
            End If
            Exit Function
        Finally
        End Try
    End Function
    Private Function FncUrtzm_PackFlag_Add() As Boolean
        FncUrtzm_PackFlag_Add = True

        Dim P_strSQL As String = ""

        ' Oracle fills the new PACKFLAG with 0 in all existing rows; NUMBER(1,0) holds one whole
        ' digit.
        P_strSQL = "ALTER TABLE URTZM    ADD    (PACKFLAG  NUMBER(1,0) DEFAULT 0 )" & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = True Then
            FncUrtzm_PackFlag_Add = True
        Else
            FncUrtzm_PackFlag_Add = False
        End If
    End Function

    ''' <summary>
    ''' Same probe-then-add pattern as the URTZM check, applied to URPRM, with its own failure text
    ''' on the shared lblREQODR.
    ''' </summary>
    Private Function Fnc前受_売上履歴_詰合せ登録フラグ追加() As Boolean
        Fnc前受_売上履歴_詰合せ登録フラグ追加 = True
        Dim P_strSQL As String
        ' Raises when URPRM has no PACKFLAG, which sends control to the add below.
        P_strSQL = " SELECT PACKFLAG FROM URPRM WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblREQODR.Text = "Pass"

            Exit Function
        Catch ex As Exception

            mtrnOracle = mcnnMate.BeginTransaction
            If FncUrprm_PackFlag_Add() = True Then
                lblREQODR.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 売上履歴_詰合せ登録フラグOK")
            Else
                mtrnOracle.Rollback()
                ' On failure this label gets a message instead of "ＮＧ", unlike the URTZM check.
                lblREQODR.Text = "売上履歴追加失敗しました。"
                Return False
            End If
            Exit Function
        Finally
        End Try
    End Function
    Private Function FncUrprm_PackFlag_Add() As Boolean
        FncUrprm_PackFlag_Add = True

        Dim P_strSQL As String = ""

        P_strSQL = "ALTER TABLE URPRM    ADD    (PACKFLAG  NUMBER(1,0) DEFAULT 0 )" & vbCrLf

        If FncSQL_write_Exec(P_strSQL) = True Then
            FncUrprm_PackFlag_Add = True
        Else
            FncUrprm_PackFlag_Add = False
        End If
    End Function

    ''' <summary>
    ''' Same pattern again for TRTZM, again reporting on lblREQODR.
    ''' </summary>
    Private Function Fnc前受_取置明細_詰合せ登録フラグ追加() As Boolean
        Fnc前受_取置明細_詰合せ登録フラグ追加 = True
        Dim P_strSQL As String
        P_strSQL = " SELECT PACKFLAG FROM TRTZM WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblREQODR.Text = "Pass"

            Exit Function
        Catch ex As Exception

            mtrnOracle = mcnnMate.BeginTransaction
            If FncTrtzm_PackFlag_Add() = True Then
                lblREQODR.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 取置明細_詰合せ登録フラグOK")
            Else
                mtrnOracle.Rollback()
                ' The TRTZM failure also puts a message on lblREQODR rather than "ＮＧ".
                lblREQODR.Text = "取置追加失敗しました。"
                Return False
            End If
            Exit Function
        Finally
        End Try
    End Function
    Private Function FncTrtzm_PackFlag_Add() As Boolean
        FncTrtzm_PackFlag_Add = True

        Dim P_strSQL As String = ""

        ' The same one-digit PACKFLAG with default 0 as on URTZM and URPRM.
        P_strSQL = "ALTER TABLE TRTZM    ADD    (PACKFLAG  NUMBER(1,0) DEFAULT 0 )" & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = True Then
            FncTrtzm_PackFlag_Add = True
        Else
            FncTrtzm_PackFlag_Add = False
        End If
    End Function

    ''' <summary>
    ''' Checks the SIIRE date pair and reports on lblSiire_NDATE; success returns True from either
    ''' the "Pass" or the "ＯＫ" path.
    ''' </summary>
    Private Function Fnc仕入先_値引期間追加() As Boolean
        Fnc仕入先_値引期間追加 = True
        ' NDATEE, added after NDATES, is probed, so NDATES exists whenever it does.
        Dim P_strSQL As String = " SELECT NDATEE FROM SIIRE WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblSiire_NDATE.Text = "Pass"
            Exit Function
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncSIIRE_NDATE_Create() = True Then
                lblSiire_NDATE.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 仕入先_値引期間をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblSiire_NDATE.Text = "ＮＧ"
                Return False
            End If
            Exit Function
        Finally

        End Try
    End Function
    Private Function FncSIIRE_NDATE_Create() As Boolean
        FncSIIRE_NDATE_Create = True

        Dim P_strSQL As String = ""

        ' NDATES is added before NDATEE. Each ADD is its own DDL statement and Oracle commits it
        ' as it runs, so if the second fails, the first column remains and the next run skips it.
        P_strSQL = "ALTER TABLE SIIRE ADD (NDATES  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
        ' With OrElse the ALTER runs only when FncCheckColumn returns False; a plain Or would run
        ' it in both cases and fail on an existing column.
        If FncCheckColumn("SIIRE", "NDATES") OrElse FncSQL_write_Exec(P_strSQL) = True Then
            ' NDATEE gets no FncCheckColumn guard, because this method is reached only after
            ' selecting NDATEE raised.
            P_strSQL = "ALTER TABLE SIIRE ADD (NDATEE  NUMBER(8,0) DEFAULT 0 ) " & vbCrLf
            If FncSQL_write_Exec(P_strSQL) = True Then
            Else
                FncSIIRE_NDATE_Create = False
            End If
        Else
            FncSIIRE_NDATE_Create = False
        End If
    End Function

    Private Function Fnc仕入先_支払予定日追加() As Boolean
        Fnc仕入先_支払予定日追加 = True
        ' SITE6, added last, is probed, so SITE1 to SITE5 exist whenever it does.
        Dim P_strSQL As String = " SELECT SITE6 FROM SIIRE WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            siire_site_a.Text = "Pass"
            Exit Function
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            ' The transaction opened above only frames the result: each ALTER in
            ' FncSIIRE_SITE_Create has already been committed by Oracle when Commit or Rollback is
            ' called.
            If FncSIIRE_SITE_Create() = True Then
                siire_site_a.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 仕入先_支払予定日をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                siire_site_a.Text = "ＮＧ"
                Return False
            End If
            Exit Function
        Finally
        End Try
    End Function
    Private Function FncSIIRE_SITE_Create() As Boolean
        FncSIIRE_SITE_Create = True

        ' SITE1 to SITE6 are added one statement at a time, in order. The chain stops at the first
        ' failure, and the columns added before it remain because each ALTER commits on its own;
        ' the next run skips them.
        ' NUMBER(3,0) holds whole values up to 999.
        Dim P_strSQL As String = "ALTER TABLE SIIRE    ADD    (SITE1  NUMBER(3,0) DEFAULT 0 ) " & vbCrLf
        ' Example: a run that added SITE1 and SITE2 and then failed on SITE3 leaves those two; on
        ' the next run the first two guards return True and skip their ALTERs, and SITE3 to SITE6
        ' are added.
        If FncCheckColumn("SIIRE", "SITE1") OrElse FncSQL_write_Exec(P_strSQL) = True Then
            P_strSQL = "ALTER TABLE SIIRE    ADD    (SITE2  NUMBER(3,0) DEFAULT 0 ) " & vbCrLf
            If FncCheckColumn("SIIRE", "SITE2") OrElse FncSQL_write_Exec(P_strSQL) = True Then
                P_strSQL = "ALTER TABLE SIIRE    ADD    (SITE3  NUMBER(3,0) DEFAULT 0 ) " & vbCrLf
                If FncCheckColumn("SIIRE", "SITE3") OrElse FncSQL_write_Exec(P_strSQL) = True Then
                    P_strSQL = "ALTER TABLE SIIRE    ADD    (SITE4  NUMBER(3,0) DEFAULT 0 ) " & vbCrLf
                    If FncCheckColumn("SIIRE", "SITE4") OrElse FncSQL_write_Exec(P_strSQL) = True Then
                        P_strSQL = "ALTER TABLE SIIRE    ADD    (SITE5  NUMBER(3,0) DEFAULT 0 ) " & vbCrLf
                        If FncCheckColumn("SIIRE", "SITE5") OrElse FncSQL_write_Exec(P_strSQL) = True Then
                            P_strSQL = "ALTER TABLE SIIRE    ADD    (SITE6  NUMBER(3,0) DEFAULT 0 ) " & vbCrLf
                            ' SITE6 has no guard: the caller reached here because selecting SITE6
                            ' raised.
                            If FncSQL_write_Exec(P_strSQL) = True Then
                            Else
                                FncSIIRE_SITE_Create = False
                            End If
                        Else
                            FncSIIRE_SITE_Create = False
                        End If
                    Else
                        FncSIIRE_SITE_Create = False
                    End If
                Else
                    FncSIIRE_SITE_Create = False
                End If
            Else
                FncSIIRE_SITE_Create = False
            End If
        Else
            FncSIIRE_SITE_Create = False
        End If
    End Function

    ''' <summary>
    ''' The SITZN step runs only after the SITZM and SIPRM column step reports True, and its result
    ''' then becomes this method's result.
    ''' </summary>
    Private Function Fnc仕入単価値引() As Boolean
        Fnc仕入単価値引 = True
        If Fnc仕入単価値引_1() = True Then
            Fnc仕入単価値引 = Fnc仕入単価値引_2()
        Else
            Exit Function
        End If
    End Function
    Private Function Fnc仕入単価値引_1() As Boolean
        Fnc仕入単価値引_1 = True
        ' SITZM.NFLAG alone decides for both tables: when it can be selected, SIPRM is not checked
        ' and nothing is added.
        Dim P_strSQL As String = " SELECT NFLAG FROM SITZM WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblSITZMNFLAG.Text = "Pass"
            Exit Function
        Catch ex As Exception
            ' No transaction is opened here, unlike the other checks; each ALTER stands on its
            ' own.
            If Fnc仕入単価値引_SITZM() = True Then
                ' SIPRM columns are attempted only after the SITZM column was added.
                If Fnc仕入単価値引_SIPRM() = True Then
                    lblSITZMNFLAG.Text = "ＯＫ"
                    gobjCommDB.psbログ出力(gstrPGMID & " , 仕入明細に仕入単価値引を追加OK")
                Else
                    lblSITZMNFLAG.Text = "ＮＧ"
                    Return False
                End If
            Else
                lblSITZMNFLAG.Text = "ＮＧ"
                Return False
            End If
            Exit Function
        End Try
    End Function
    Private Function Fnc仕入単価値引_SITZM() As Boolean
        Fnc仕入単価値引_SITZM = True

        Dim P_strSQL As String = ""

        ' NUMBER(2) is NUMBER(2,0), whole values from -99 to 99, with 0 filled into existing rows.
        P_strSQL = "ALTER TABLE SITZM  ADD   (NFLAG    NUMBER(2)    DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = True Then

        Else
            Return False
        End If
    End Function
    Private Function Fnc仕入単価値引_SIPRM() As Boolean
        Fnc仕入単価値引_SIPRM = True

        Dim P_strSQL As String = ""

        ' Twelve columns are added one statement at a time, in order from NFLAG to NRITUU; the
        ' first failure returns False and the columns already added stay.
        P_strSQL = "ALTER TABLE SIPRM  ADD   (NFLAG    NUMBER(2)    DEFAULT 0 ) " & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = True Then
            ' NUMBER(11,2) holds 9 digits before the point and 2 after, up to 999,999,999.99.
            P_strSQL = "ALTER TABLE SIPRM  ADD   (NKOSU    NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
            If FncSQL_write_Exec(P_strSQL) = True Then
                P_strSQL = "ALTER TABLE SIPRM  ADD   (NODKIN   NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                If FncSQL_write_Exec(P_strSQL) = True Then
                    P_strSQL = "ALTER TABLE SIPRM  ADD   (NODKINS  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                    If FncSQL_write_Exec(P_strSQL) = True Then
                        P_strSQL = "ALTER TABLE SIPRM  ADD   (NNDKIN   NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                        If FncSQL_write_Exec(P_strSQL) = True Then
                            P_strSQL = "ALTER TABLE SIPRM  ADD   (NNDKINS  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                            If FncSQL_write_Exec(P_strSQL) = True Then
                                ' NUMBER(4,2) holds 2 digits before the point and 2 after, up to
                                ' 99.99; NRITUU below uses the same size.
                                P_strSQL = "ALTER TABLE SIPRM  ADD   (NRITU    NUMBER(04,2) DEFAULT 0 ) " & vbCrLf
                                If FncSQL_write_Exec(P_strSQL) = True Then
                                    P_strSQL = "ALTER TABLE SIPRM  ADD   (NOUKIN   NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                    If FncSQL_write_Exec(P_strSQL) = True Then
                                        P_strSQL = "ALTER TABLE SIPRM  ADD   (NOUKINS  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                        If FncSQL_write_Exec(P_strSQL) = True Then
                                            P_strSQL = "ALTER TABLE SIPRM  ADD   (NNUKIN   NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                            If FncSQL_write_Exec(P_strSQL) = True Then
                                                P_strSQL = "ALTER TABLE SIPRM  ADD   (NNUKINS  NUMBER(11,2) DEFAULT 0 ) " & vbCrLf
                                                If FncSQL_write_Exec(P_strSQL) = True Then
                                                    P_strSQL = "ALTER TABLE SIPRM  ADD   (NRITUU   NUMBER(04,2) DEFAULT 0 ) " & vbCrLf
                                                    If FncSQL_write_Exec(P_strSQL) = True Then
                                                    Else
                                                        Return False
                                                    End If
                                                Else
                                                    Return False
                                                End If
                                            Else
                                                Return False
                                            End If
                                        Else
                                            Return False
                                        End If
                                    Else
                                        Return False
                                    End If
                                Else
                                    Return False
                                End If
                            Else
                                Return False
                            End If
                        Else
                            Return False
                        End If
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Private Function Fnc仕入単価値引_2() As Boolean
        Fnc仕入単価値引_2 = True
        ' Selecting a key column probes only whether SITZN exists; any error leads to creating it.
        Dim P_strSQL As String = " SELECT KAISYA FROM SITZN WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblSITZN.Text = "Pass"
            Exit Function
        Catch ex As Exception
            ' No transaction here either; CREATE TABLE is committed by Oracle as it runs.
            If Fnc仕入単価値引_SITZN() = True Then
                lblSITZN.Text = "ＯＫ"
                gobjCommDB.psbログ出力(gstrPGMID & " , 仕入単価値引テーブルを作成しました。")
            Else
                lblSITZN.Text = "ＮＧ"
                Return False
            End If
            Exit Function
        End Try
    End Function
    Private Function Fnc仕入単価値引_SITZN() As Boolean
        Fnc仕入単価値引_SITZN = True

        Dim P_strSQL As String = ""
        P_strSQL = ""
        ' SITZN carries the same twelve value columns from NKOSU to NRITUU as those added to
        ' SIPRM, with NFLAG left out, keyed per line.
        P_strSQL = P_strSQL & "CREATE TABLE SITZN "
        P_strSQL = P_strSQL & "( "
        P_strSQL = P_strSQL & "    KAISYA                   NUMBER(3,0) NOT NULL, "
        P_strSQL = P_strSQL & "    S_DATE                   NUMBER(8,0) NOT NULL, "
        P_strSQL = P_strSQL & "    TENPO                    NUMBER(5,0) NOT NULL, "
        P_strSQL = P_strSQL & "    KUBN                     NUMBER(2,0) NOT NULL, "
        P_strSQL = P_strSQL & "    MKUBN                    NUMBER(1,0) NOT NULL, "
        P_strSQL = P_strSQL & "    SIIRE                    NUMBER(6,0) NOT NULL, "
        P_strSQL = P_strSQL & "    SEQ                      NUMBER(8,0) NOT NULL, "
        P_strSQL = P_strSQL & "    DDATE                    NUMBER(8,0) NOT NULL, "
        P_strSQL = P_strSQL & "    DENP                     NUMBER(8,0) NOT NULL, "
        P_strSQL = P_strSQL & "    GYO                      NUMBER(3,0) NOT NULL, "
        P_strSQL = P_strSQL & "    NKOSU                    NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NODKIN                   NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NODKINS                  NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NNDKIN                   NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NNDKINS                  NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NRITU                    NUMBER(4,2)         , "
        P_strSQL = P_strSQL & "    NOUKIN                   NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NOUKINS                  NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NNUKIN                   NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NNUKINS                  NUMBER(11,2)        , "
        P_strSQL = P_strSQL & "    NRITUU                   NUMBER(4,2)         , "
        P_strSQL = P_strSQL & "    SETDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    HENDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    DELDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    KOSDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    KOSTIME                  NUMBER(6,0)         , "
        P_strSQL = P_strSQL & "    TNMTNO                   NUMBER(4,0)         , "
        P_strSQL = P_strSQL & "    PGMID                    VARCHAR2(10)        , "
        P_strSQL = P_strSQL & "    Constraint PK_SITZN "
        ' With this ten-column key, each GYO under one DENP and its other key values is a separate
        ' row.
        P_strSQL = P_strSQL & "    PRIMARY KEY (KAISYA, S_DATE, TENPO, KUBN, MKUBN, SIIRE, SEQ, DDATE, DENP, GYO) "
        P_strSQL = P_strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        P_strSQL = P_strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        P_strSQL = P_strSQL & ") "
        P_strSQL = P_strSQL & "TABLESPACE MATE_DATA "
        P_strSQL = P_strSQL & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        Fnc仕入単価値引_SITZN = FncSQL_write_Exec(P_strSQL)
    End Function
    ''' <summary>
    ''' 仕入売価桁数拡張
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Fnc仕入売価桁数拡張() As Boolean
        ' P_intLeng stays 0 when the query returns no row, for example when SIPRM.UKINN is not
        ' found, and then the widening below is attempted.
        Dim P_intLeng As Integer
        Fnc仕入売価桁数拡張 = True
        ' Reads the declared precision of SIPRM.UKINN from ALL_TAB_COLUMNS. The filter names no
        ' owner, so a SIPRM in any visible schema can answer, and only the first row returned is
        ' used.
        Dim P_strSQL As String = " SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'SIPRM' AND column_name = 'UKINN'"

        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            With drdMate
                If .Read Then
                    ' CInt raises on DBNull, which is what DATA_PRECISION holds for a NUMBER
                    ' declared without precision; that exception goes to the Catch.
                    P_intLeng = CInt(.Item("LENG"))
                End If
            End With
            drdMate.Close()
            ' 11 is the precision the widening sets, so a column already at 11 counts as done.
            ' Only SIPRM.UKINN, widened last, is checked, and it stands for all six columns below.
            If P_intLeng = 11 Then
                lbl仕入明細売価桁数拡張.Text = "Pass"
                Exit Function
            End If
            ' Exceptions raised inside the update also land in the Catch below, which reports the
            ' table error and returns False.
            Fnc仕入売価桁数拡張 = Fnc仕入売価桁数拡張_UpDate()
        Catch ex As Exception
            lbl仕入明細売価桁数拡張.Text = "SITZM, SIPRM　テーブルエラーです。"
            Return False
        End Try
    End Function

    Private Function Fnc仕入売価桁数拡張_UpDate() As Boolean
        Fnc仕入売価桁数拡張_UpDate = True
        Dim P_strSQL As String = ""

        ' The transaction opens before the first MODIFY, but each MODIFY is DDL that Oracle
        ' commits as it runs, so Rollback on a later failure leaves the earlier ones in place; the
        ' method still returns False.
        mtrnOracle = mcnnMate.BeginTransaction
        'SITZM
        P_strSQL = "ALTER TABLE  SITZM  MODIFY ( UKIN    NUMBER(11,2) )" & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = False Then
            mtrnOracle.Rollback()
            Return False
        End If

        P_strSQL = "ALTER TABLE  SITZM  MODIFY ( UKINS   NUMBER(11,2) )" & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = False Then
            mtrnOracle.Rollback()
            Return False
        End If

        P_strSQL = "ALTER TABLE  SITZM  MODIFY ( UKINN   NUMBER(11,2) )" & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = False Then
            mtrnOracle.Rollback()
            Return False
        End If

        'SIPRM
        P_strSQL = "ALTER TABLE  SIPRM  MODIFY ( UKIN    NUMBER(11,2) )" & vbCrLf
        ' Same size for SIPRM, keeping its three columns equal to SITZM's.
        If FncSQL_write_Exec(P_strSQL) = False Then
            mtrnOracle.Rollback()
            Return False
        End If

        P_strSQL = "ALTER TABLE  SIPRM  MODIFY ( UKINS   NUMBER(11,2) )" & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = False Then
            mtrnOracle.Rollback()
            Return False
        End If

        P_strSQL = "ALTER TABLE  SIPRM  MODIFY ( UKINN   NUMBER(11,2) )" & vbCrLf
        If FncSQL_write_Exec(P_strSQL) = False Then
            mtrnOracle.Rollback()
            Return False
        End If

        ' Commit is reached only after all six statements succeeded.
        mtrnOracle.Commit()

        lbl仕入明細売価桁数拡張.Text = "仕入明細、仕入履歴の売価を小数２桁対応しました。"
        ' Refresh repaints the label at once instead of waiting for the next paint message.
        lbl仕入明細売価桁数拡張.Refresh()
        Return True
    End Function
    ''' <summary>
    ''' 企画ＭＦＴＲを新規
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <histyory>2008/07/04 新規</histyory>
    Private Function Fnc企画ＭＦＴＲ_新規() As Boolean

        ' KIKAMF is checked first and KIKATR only when that check returns True; Me.Refresh after
        ' each lets its label show before the next step begins.
        Fnc企画ＭＦＴＲ_新規 = True
        If FncKIKAKU_MF_Check() = True Then
            Me.Refresh()
            If FncKIKAKU_TR_Check() = True Then
                Me.Refresh()
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' 企画マスターTABLEのチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <histyory>2008/07/04 新規</histyory>
    Public Function FncKIKAKU_MF_Check() As Boolean
        FncKIKAKU_MF_Check = True
        ' Raises when KIKAMF does not exist, which leads to creating it.
        Dim P_strSQL As String = " SELECT KAISYA FROM KIKAMF  WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblKIKAKUMF.Text = "Pass"
            Exit Function
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            ' The Commit or Rollback only decides the label, log and result, since CREATE TABLE is
            ' committed by Oracle as it runs.
            If FncKIKAKU_MF_Create() = True Then
                lblKIKAKUMF.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 企画ＭＦTABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblKIKAKUMF.Text = "ＮＧ"
                Return False
            End If
            Exit Function
        Finally
        End Try
    End Function
    Private Function FncKIKAKU_MF_Create() As Boolean
        FncKIKAKU_MF_Create = True
        Dim P_strSQL As String = ""
        P_strSQL = ""
        P_strSQL = P_strSQL & "CREATE TABLE KIKAMF "
        P_strSQL = P_strSQL & "( "
        P_strSQL = P_strSQL & "    KAISYA                   NUMBER(3,0) NOT NULL, "
        P_strSQL = P_strSQL & "    TENPO                    NUMBER(5,0) NOT NULL, "
        P_strSQL = P_strSQL & "    CD                       NUMBER(6,0) NOT NULL, "
        P_strSQL = P_strSQL & "    NM                       VARCHAR2(20)        , "
        P_strSQL = P_strSQL & "    STRDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    ENDDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    HSDATE                   NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    HEDATE                   NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    KEIHI                    NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    MEMO1                    VARCHAR2(50)        , "
        P_strSQL = P_strSQL & "    SETDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    HENDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    KOSDATE                  NUMBER(8,0)         , "
        P_strSQL = P_strSQL & "    KOSTIME                  NUMBER(6,0)         , "
        P_strSQL = P_strSQL & "    TNMTNO                   NUMBER(4,0)         , "
        P_strSQL = P_strSQL & "    PGMID                    VARCHAR2(10)        , "
        P_strSQL = P_strSQL & "CONSTRAINT PK_KIKAMF "
        ' With this key, each CD is unique within one KAISYA and TENPO pair, so the same CD may
        ' repeat under another TENPO.
        P_strSQL = P_strSQL & "    PRIMARY KEY (KAISYA,TENPO,CD) "
        P_strSQL = P_strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        P_strSQL = P_strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        P_strSQL = P_strSQL & ") "
        P_strSQL = P_strSQL & "TABLESPACE MATE_DATA "
        P_strSQL = P_strSQL & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        FncKIKAKU_MF_Create = FncSQL_write_Exec(P_strSQL)
    End Function
    ''' <summary>
    ''' 企画ＴＲTABLEのチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <histyory>2008/07/04 新規</histyory>
    Public Function FncKIKAKU_TR_Check() As Boolean
        FncKIKAKU_TR_Check = True
        ' Raises when KIKATR does not exist, which leads to FncKIKAKU_TR_Create.
        Dim P_strSQL As String = " SELECT KAISYA FROM KIKATR  WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = P_strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblKIKAKUTR.Text = "Pass"
            Exit Function
        Catch ex As Exception
            ' Same transaction framing as the KIKAMF check; success returns True through the "ＯＫ"
            ' path and failure returns False after Rollback.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncKIKAKU_TR_Create() = True Then
                lblKIKAKUTR.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 企画ＴＲTABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblKIKAKUTR.Text = "ＮＧ"
                Return False
            End If
            Exit Function
        Finally
        End Try
    End Function
End Class
