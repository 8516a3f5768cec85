' Brings an Oracle schema up to the layout the program expects. Each check probes a table or
' column with a one-row SELECT. When that query throws, it creates the table or adds the columns
' inside a transaction opened on the shared connection. Every probe and every creation uses the
' same command, reader and transaction fields of the form, so the checks must run one after
' another and never overlap. Each probe reports on its own label ("Pass" when nothing was needed,
' "ＯＫ" or a stage code after creating, an "ＮＧ" form on failure), while FncSQL_write_Exec's Boolean
' result decides between Commit and Rollback.
Option Strict Off
Option Explicit On
Partial Public Class mFrmOracleTableUP64

    Inherits System.Windows.Forms.Form

#Region "発注見積チェックロジック"
    ''' <summary>
    ''' 発注見積チェックロジック
    ''' </summary>
    Private Function Fnc発注店舗_Check() As Boolean

        ' The result starts True and is cleared only when creation fails, so both "already
        ' present" and "created now" return True.
        Fnc発注店舗_Check = True

        ' ROWNUM = 1 limits the probe to at most one row. An empty HAMITU returns no row without
        ' raising, so it still counts as present; only an exception reaches the Catch block.
        Dim strSQL As String = " SELECT MDATE FROM HAMITU WHERE ROWNUM = 1 "

        Try

            ' mcmdMate is shared by every probe in this form, so its text and connection are set
            ' again each time rather than assumed.
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            ' ExecuteReader is the call that raises when the table or the MDATE column is absent.
            ' No row is read, so the reader is closed at once.
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblHAMITU.Text = "Pass"

        Catch ex As Exception

            ' Any exception from the probe is taken as "table missing", whatever its cause. A
            ' transaction is then opened on the shared connection and kept in mtrnOracle until
            ' Commit or Rollback below.
            mtrnOracle = mcnnMate.BeginTransaction

            ' Oracle commits a CREATE TABLE implicitly, so this Commit or Rollback closes the
            ' transaction rather than deciding whether the table exists. The label and the log
            ' line record which branch ran.
            If Fnc発注見積新規_Go() = True Then
                Me.lblHAMITU.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 発注見積を新規OK")
            Else
                mtrnOracle.Rollback()
                Me.lblHAMITU.Text = "ＮＧ"
                Fnc発注店舗_Check = False
            End If
        End Try

    End Function

    ''' <summary>
    ''' 発注見積テーブルを新規作成する
    ''' </summary>
    Private Function Fnc発注見積新規_Go() As Boolean

        ' The initial True is overwritten by the FncSQL_write_Exec result at the end, so the
        ' return value is exactly that call's outcome.
        Fnc発注見積新規_Go = True

        Dim strSQL As String = ""

        ' Every fragment begins and ends with spaces, so the concatenated pieces never run
        ' together into one token.
        strSQL = strSQL & " CREATE TABLE HAMITU "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)   NOT NULL, "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0)   NOT NULL, "
        strSQL = strSQL & "    SIIRE                    NUMBER(6,0)   NOT NULL, "
        strSQL = strSQL & "    MDATE                    NUMBER(8,0)   NOT NULL, "
        strSQL = strSQL & "    JAN                      NUMBER(14,0)  NOT NULL, "
        strSQL = strSQL & "    GYO                      NUMBER(3,0)   NOT NULL, "
        ' NUMBER(11,2) holds up to nine integer digits and two decimals, e.g. 123456789.99 at
        ' most.
        strSQL = strSQL & "    DKIN                     NUMBER(11,2)          , "
        strSQL = strSQL & "    DKINS                    NUMBER(11,2)          , "
        strSQL = strSQL & "    YDATE                    NUMBER(8,0)           , "
        strSQL = strSQL & "    MITUNO                   NUMBER(8,0)           , "
        strSQL = strSQL & "    MEMO                     VARCHAR2(50)          , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)           , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)           , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)           , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)           , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)           , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)          , "
        ' The constraint follows the last column after a comma, as an out-of-line constraint. Two
        ' rows may share KAISYA, TENPO, SIIRE, MDATE and JAN as long as GYO differs.
        strSQL = strSQL & " CONSTRAINT PK_HAMITU "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,TENPO,SIIRE,MDATE,JAN,GYO) "
        ' The primary-key index goes to MATE_INDX while the rows go to MATE_DATA, keeping index
        ' and data storage apart.
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        ' PCTINCREASE 0 keeps every extent after the first at the NEXT size, so the index starts
        ' at 10M and then grows in steady 1M steps.
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        ' The table itself starts with a 1M extent and grows in 10K extents, again with no
        ' increase from one extent to the next.
        strSQL = strSQL & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        Fnc発注見積新規_Go = FncSQL_write_Exec(strSQL)

    End Function

#End Region

#Region "石丸様追加_アップロード"

    ''' <summary>
    ''' 石丸追加処理（まとめ）
    ''' </summary>
    Private Function Fnc石丸追加() As Boolean

        Fnc石丸追加 = True

        ' The flags are reset so a value left from an earlier run cannot produce "Pass". Each flag
        ' is set True only when its own stage's probe succeeds without changes.
        gblnPass1 = False
        gblnPass2 = False
        gblnPass3 = False

        'ＴＲ・ＵＲ・ＩＤ・ＳＩ
        If FncTalrarix_TR_ADD_SUB() = True Then
            'ＫＭＦ
            If FncTalrarix_KMF_ADD_SUB() = True Then

                ' The stages run strictly in order TR, KMF, SYOHN, and each later stage runs only
                ' if the previous one returned True. For example, "ＮＧ_T" means neither KMF nor
                ' SYOHN was attempted.
                If FncTalrarix_SYOHN_ADD_SUB() = True Then
                    ' "Pass" needs all three probes to succeed, meaning nothing was changed.
                    ' Otherwise the label keeps the last stage text. For example, if TR adds
                    ' columns while the KMF and SYOHN probes succeed, it ends as "Pass_S".
                    If gblnPass1 = True And gblnPass2 = True And gblnPass3 = True Then
                        Me.lblTalrarix.Text = "Pass"
                    End If
                Else
                    ' The suffix letter after ＮＧ names the stage that failed: S here, K and T
                    ' below.
                    Me.lblTalrarix.Text = "ＮＧ_S"
                    Fnc石丸追加 = False
                End If

            Else
                Me.lblTalrarix.Text = "ＮＧ_K"
                Fnc石丸追加 = False
            End If
        Else
            Me.lblTalrarix.Text = "ＮＧ_T"
            Fnc石丸追加 = False
        End If

    End Function

    ''' <summary>
    ''' 石丸様追加_TR_ADD_SUB
    ''' </summary>
    Private Function FncTalrarix_TR_ADD_SUB() As Boolean

        ' A stage that had to add columns still returns True but leaves gblnPass1 False, which is
        ' how Fnc石丸追加 tells "added" apart from "already there".
        FncTalrarix_TR_ADD_SUB = True

        ' SIPRM.CLASS is probed, the last column added below, so a run that stopped part way is
        ' taken up again by the next.
        Dim strSQL As String = " SELECT CLASS FROM SIPRM WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblTalrarix.Text = "Pass_T"
            gblnPass1 = True

        Catch ex As Exception

            ' The Catch path starts its own transaction on the shared connection, the same way the
            ' table checks do.
            mtrnOracle = mcnnMate.BeginTransaction

            ' Refresh repaints "Go_T" immediately, because the UI thread stays busy until all the
            ' ALTER statements finish and would not repaint before then.
            Me.lblTalrarix.Text = "Go_T"
            lblTalrarix.Refresh()

            ' Success and failure both write a log line here, unlike the table checks, which log
            ' only on success.
            If FncTalrarix_TR_ADD_SUB_Go() = True Then
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , ＴＲにクラスを作成しました。")
            Else
                mtrnOracle.Rollback()
                gobjCommDB.psbログ出力(gstrPGMID & " , ＴＲにクラスの作成を失敗しました。")
                FncTalrarix_TR_ADD_SUB = False
            End If

        End Try

    End Function

    ''' <summary>
    ''' 石丸様追加_ＴＲ_GO
    ''' </summary>
    Private Function FncTalrarix_TR_ADD_SUB_Go() As Boolean

        ' There is no explicit Return True. When all six ALTERs succeed, the nested Ifs fall
        ' through to End Function with this initial True.
        FncTalrarix_TR_ADD_SUB_Go = True

        Dim strSQL As String = ""

        ' Each ALTER runs only if the previous one succeeded. The first failure returns False and
        ' skips the remaining tables. Oracle commits each ALTER on its own, so columns added
        ' before the failure stay in place, and a table that has CLASS already is skipped.
        strSQL = "ALTER TABLE URTZM  " & _
                    "ADD   ( CLASS  NUMBER(04,0) DEFAULT 0 )  " & _
                     vbCrLf
        ' OrElse short-circuits, so when FncCheckColumn returns True the ALTER is never issued and
        ' the chain carries on as if it had succeeded.
        If FncCheckColumn("URTZM", "CLASS") OrElse FncSQL_write_Exec(strSQL) = True Then

            strSQL = "ALTER TABLE URPRM  " & _
                    "ADD   ( CLASS  NUMBER(04,0) DEFAULT 0 )  " & _
                     vbCrLf
            If FncCheckColumn("URPRM", "CLASS") OrElse FncSQL_write_Exec(strSQL) = True Then

                strSQL = "ALTER TABLE IDOTZ  " & _
                    "ADD   ( CLASS  NUMBER(04,0) DEFAULT 0 )  " & _
                     vbCrLf
                ' Example: if an earlier run added CLASS to URTZM and URPRM and then stopped, this
                ' run skips both and issues its first ALTER here, on IDOTZ.
                If FncCheckColumn("IDOTZ", "CLASS") OrElse FncSQL_write_Exec(strSQL) = True Then

                    strSQL = "ALTER TABLE IDOPR  " & _
                    "ADD   ( CLASS  NUMBER(04,0) DEFAULT 0 )  " & _
                     vbCrLf
                    If FncCheckColumn("IDOPR", "CLASS") OrElse FncSQL_write_Exec(strSQL) = True Then

                        strSQL = "ALTER TABLE SITZM  " & _
                                "ADD   ( CLASS  NUMBER(04,0) DEFAULT 0 )  " & _
                                 vbCrLf
                        If FncCheckColumn("SITZM", "CLASS") OrElse FncSQL_write_Exec(strSQL) = True Then

                            strSQL = "ALTER TABLE SIPRM  " & _
                                "ADD   ( CLASS  NUMBER(04,0) DEFAULT 0 )  " & _
                                 vbCrLf

                            ' SIPRM gets no FncCheckColumn guard, because the probe on SIPRM.CLASS
                            ' has just failed.
                            If FncSQL_write_Exec(strSQL) = True Then

                            Else
                                ' Every Else in this chain returns the same False, so the caller
                                ' learns only that some table failed, not which one.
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

    ''' <summary>
    ''' 石丸様追加_KMF_ADD_UP
    ''' </summary>
    Private Function FncTalrarix_KMF_ADD_SUB() As Boolean

        ' This works like the TR stage, with gblnPass2 as its flag and "_K" label codes.
        FncTalrarix_KMF_ADD_SUB = True

        ' SKMF.NBRITU is probed, the last column added below, so a run that stopped part way is
        ' taken up again by the next.
        Dim strSQL As String = " SELECT NBRITU FROM SKMF WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblTalrarix.Text = "Pass_K"
            gblnPass2 = True

        Catch ex As Exception

            ' The transaction opened here is settled by the Commit or Rollback below, depending on
            ' the four-ALTER chain.
            mtrnOracle = mcnnMate.BeginTransaction

            Me.lblTalrarix.Text = "Go_K"
            lblTalrarix.Refresh()

            If FncTalrarix_KMF_ADD_SUB_Go() = True Then
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , ＫＭＦにクラスを作成しました。")
            Else
                mtrnOracle.Rollback()
                gobjCommDB.psbログ出力(gstrPGMID & " , ＫＭＦにクラスの作成を失敗しました。")
                FncTalrarix_KMF_ADD_SUB = False
            End If

        End Try

    End Function

    Private Function FncTalrarix_KMF_ADD_SUB_Go() As Boolean

        ' The four ALTERs add KFLG NUMBER(1) and NBRITU NUMBER(3), both defaulting to 0, first to
        ' KMF and then to SKMF. If all succeed, the function falls through and returns True.
        FncTalrarix_KMF_ADD_SUB_Go = True

        Dim strSQL As String = ""

        strSQL = "ALTER TABLE KMF  " & _
                "ADD   ( KFLG  NUMBER(01,0) DEFAULT 0 )  " & _
                 vbCrLf

        ' The order is KMF.KFLG, KMF.NBRITU, SKMF.KFLG, SKMF.NBRITU. Each of the first three is
        ' skipped when FncCheckColumn reports it present.
        If FncCheckColumn("KMF", "KFLG") OrElse FncSQL_write_Exec(strSQL) = True Then

            strSQL = "ALTER TABLE KMF  " & _
                "ADD   ( NBRITU  NUMBER(03,0) DEFAULT 0 )  " & _
                 vbCrLf

            If FncCheckColumn("KMF", "NBRITU") OrElse FncSQL_write_Exec(strSQL) = True Then

                strSQL = "ALTER TABLE SKMF  " & _
                "ADD   ( KFLG  NUMBER(01,0) DEFAULT 0 )  " & _
                 vbCrLf

                If FncCheckColumn("SKMF", "KFLG") OrElse FncSQL_write_Exec(strSQL) = True Then

                    strSQL = "ALTER TABLE SKMF  " & _
                    "ADD   ( NBRITU  NUMBER(03,0) DEFAULT 0 )  " & _
                     vbCrLf

                    ' The last ALTER has no guard, because the probe on SKMF.NBRITU is what sent
                    ' control here.
                    If FncSQL_write_Exec(strSQL) = True Then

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


    Private Function FncTalrarix_SYOHN_ADD_SUB() As Boolean

        ' This works like the TR and KMF stages, with gblnPass3 as its flag and "_S" label codes.
        FncTalrarix_SYOHN_ADD_SUB = True

        ' The probe reads SYOHN.NBRITU, the very column the first ALTER in
        ' FncTalrarix_SYOHN_ADD_SUB_Go adds.
        Dim strSQL As String = " SELECT NBRITU FROM SYOHN WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblTalrarix.Text = "Pass_S"
            ' This flag is set only when the probe succeeds. After a successful creation it stays
            ' False.
            gblnPass3 = True

        Catch ex As Exception

            mtrnOracle = mcnnMate.BeginTransaction

            Me.lblTalrarix.Text = "Go_S"
            lblTalrarix.Refresh()

            If FncTalrarix_SYOHN_ADD_SUB_Go() = True Then
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , ＳＹＯＨＮに値引発注を作成しました。")
                ' Only this stage writes "ＯＫ". Because gblnPass3 remains False, Fnc石丸追加 does not
                ' overwrite it with "Pass".
                Me.lblTalrarix.Text = "ＯＫ"
            Else
                mtrnOracle.Rollback()
                gobjCommDB.psbログ出力(gstrPGMID & " , ＳＹＯＨＮに値引発注の作成を失敗しました。")
                FncTalrarix_SYOHN_ADD_SUB = False
            End If

        End Try

    End Function


    Private Function FncTalrarix_SYOHN_ADD_SUB_Go() As Boolean

        ' As in the other chains, success is the fall-through value. Any False from
        ' FncSQL_write_Exec returns False at once and skips the remaining ALTERs.
        FncTalrarix_SYOHN_ADD_SUB_Go = True

        Dim strSQL As String = ""

        ' Nine ALTERs add NBRITU, HMINSUU and HMAXSUU to SYOHN, then SSYOHN, then SYOHNPR. None is
        ' checked with FncCheckColumn first, so each is issued as written.
        strSQL = "ALTER TABLE SYOHN  " & _
                "ADD   ( NBRITU  NUMBER(03,0) DEFAULT 0 )  " & _
                 vbCrLf

        If FncSQL_write_Exec(strSQL) = True Then

            ' NUMBER(06,0) holds whole numbers of up to six digits (at most 999999). DEFAULT 0
            ' gives rows that already exist a 0 in the new column.
            strSQL = "ALTER TABLE SYOHN  " & _
                   "ADD   ( HMINSUU  NUMBER(06,0) DEFAULT 0 )  " & _
                    vbCrLf

            If FncSQL_write_Exec(strSQL) = True Then

                strSQL = "ALTER TABLE SYOHN  " & _
                        "ADD   ( HMAXSUU  NUMBER(06,0) DEFAULT 0 )  " & _
                        vbCrLf

                If FncSQL_write_Exec(strSQL) = True Then


                    strSQL = "ALTER TABLE SSYOHN  " & _
                    "ADD   ( NBRITU  NUMBER(03,0) DEFAULT 0 )  " & _
                     vbCrLf

                    If FncSQL_write_Exec(strSQL) = True Then

                        strSQL = "ALTER TABLE SSYOHN  " & _
                     "ADD   ( HMINSUU  NUMBER(06,0) DEFAULT 0 )  " & _
                      vbCrLf

                        If FncSQL_write_Exec(strSQL) = True Then

                            strSQL = "ALTER TABLE SSYOHN  " & _
                           "ADD   ( HMAXSUU  NUMBER(06,0) DEFAULT 0 )  " & _
                            vbCrLf

                            If FncSQL_write_Exec(strSQL) = True Then


                                strSQL = "ALTER TABLE SYOHNPR  " & _
                                    "ADD   ( NBRITU  NUMBER(03,0) DEFAULT 0 )  " & _
                                     vbCrLf

                                If FncSQL_write_Exec(strSQL) = True Then

                                    strSQL = "ALTER TABLE SYOHNPR  " & _
                                   "ADD   ( HMINSUU  NUMBER(06,0) DEFAULT 0 )  " & _
                                    vbCrLf

                                    If FncSQL_write_Exec(strSQL) = True Then

                                        strSQL = "ALTER TABLE SYOHNPR  " & _
                                       "ADD   ( HMAXSUU  NUMBER(06,0) DEFAULT 0 )  " & _
                                        vbCrLf

                                        If FncSQL_write_Exec(strSQL) = True Then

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

#End Region

#Region "Form_ソースチェック(素材)"

    ''' <summary>
    ''' The result simply mirrors FncSOZAI_Check; the label and log work happens there.
    ''' </summary>
    Private Function Fnc素材_新規() As Boolean

        '失敗したら戻す
        Fnc素材_新規 = True

        '素材チェック
        If FncSOZAI_Check() = True Then
            '素材(OK)

        Else
            '素材(NG)
            Fnc素材_新規 = False
        End If

    End Function

    Public Function FncSOZAI_Check() As Boolean
        FncSOZAI_Check = True
        ' The probe reads MAKER, one of the key columns of the SOZAI layout created below. An
        ' empty table still passes.
        Dim strSQL As String = " SELECT MAKER FROM SOZAI WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblSozai.Text = "Pass"

        Catch ex As Exception

            ' Only a failed probe reaches this point, and it then attempts the full CREATE TABLE.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncSOZAI_Create() = True Then

                Me.lblSozai.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 素材(SOZAI)TABLEを新規OK")

            Else
                mtrnOracle.Rollback()
                Me.lblSozai.Text = "ＮＧ"
                FncSOZAI_Check = False
            End If

        End Try

    End Function


    Private Function FncSOZAI_Create() As Boolean

        '失敗したら戻す
        FncSOZAI_Create = True

        Dim strSQL As String = ""

        ' The key is KAISYA, MAKER, HINBAN, GYO. HINBAN is VARCHAR2(15), so that part of the key
        ' is matched as an exact string of up to 15 characters.
        strSQL = strSQL & " CREATE TABLE SOZAI "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "    MAKER                    NUMBER(9,0)  NOT NULL, "
        strSQL = strSQL & "    HINBAN                   VARCHAR2(15) NOT NULL, "
        strSQL = strSQL & "    GYO                      NUMBER(2,0)  NOT NULL, "
        strSQL = strSQL & "    KUBN                     NUMBER(4,0)          , "
        strSQL = strSQL & "    KNAME                    VARCHAR2(20)         , "
        strSQL = strSQL & "    CD                       NUMBER(4,0)          , "
        strSQL = strSQL & "    CNAME                    VARCHAR2(20)         , "
        ' RITU is NUMBER(3,0), so it holds whole numbers from -999 to 999.
        strSQL = strSQL & "    RITU                     NUMBER(3,0)          , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    DELDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)          , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)         , "
        strSQL = strSQL & " CONSTRAINT PK_SOZAI   "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,MAKER,HINBAN,GYO) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        strSQL = strSQL & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        FncSOZAI_Create = FncSQL_write_Exec(strSQL)

    End Function

#End Region

#Region "Form_ソースチェック(買掛売掛管理)"
    ''' <summary>
    ''' The result mirrors FncKAURKAN_Check, which does the probing, creating and labelling.
    ''' </summary>
    Private Function Fnc買掛売掛管理_新規() As Boolean

        '失敗したら戻す
        Fnc買掛売掛管理_新規 = True

        If FncKAURKAN_Check() = True Then

        Else
            Fnc買掛売掛管理_新規 = False
        End If

    End Function

    Public Function FncKAURKAN_Check() As Boolean
        FncKAURKAN_Check = True
        ' The probe uses KAISYA, the first primary-key column, so any KAURKAN table that can be
        ' queried at all passes.
        Dim strSQL As String = " SELECT KAISYA FROM KAURKAN WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblKAURKAN.Text = "Pass"

        Catch ex As Exception

            ' A failed probe opens the transaction, then the result of FncKAURKAN_Create picks
            ' Commit or Rollback.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncKAURKAN_Create() = True Then

                Me.lblKAURKAN.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 買掛売掛管理(KAURKAN)TABLEを新規OK")

            Else
                mtrnOracle.Rollback()
                Me.lblKAURKAN.Text = "ＮＧ"
                FncKAURKAN_Check = False
            End If

        End Try

    End Function

    Private Function FncKAURKAN_Create() As Boolean

        '失敗したら戻す
        FncKAURKAN_Create = True

        Dim strSQL As String = ""

        ' Five NOT NULL columns make up the key, and only SIMEDATE, SDATE and EDATE can be null.
        strSQL = strSQL & " CREATE TABLE KAURKAN "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)  NOT NULL, "
        strSQL = strSQL & "    TTENPO                   NUMBER(5,0)  NOT NULL, "
        ' CD is NUMBER(13,0) here, so it holds up to 13 digits.
        strSQL = strSQL & "    CD                       NUMBER(13,0) NOT NULL, "
        strSQL = strSQL & "    SIMEDATE                 NUMBER(8,0)          , "
        strSQL = strSQL & "    SDATE                    NUMBER(8,0)          , "
        strSQL = strSQL & "    EDATE                    NUMBER(8,0)         , "
        strSQL = strSQL & " CONSTRAINT PK_KAURKAN "
        ' A row is unique per KAISYA, TENPO, TNMTNO, TTENPO and CD. Inserting the same five values
        ' twice is rejected by the primary key.
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,TENPO,TNMTNO,TTENPO,CD) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        strSQL = strSQL & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        FncKAURKAN_Create = FncSQL_write_Exec(strSQL)

    End Function

#End Region

#Region "Form_ソースチェック(買掛支払予定)"
    ''' <summary>
    ''' The result mirrors FncHARAI_Check; the return value carries no other information.
    ''' </summary>
    Private Function Fnc買掛支払予定_新規() As Boolean

        '失敗したら戻す
        Fnc買掛支払予定_新規 = True

        If FncHARAI_Check() = True Then

        Else
            Fnc買掛支払予定_新規 = False
        End If

    End Function

    Public Function FncHARAI_Check() As Boolean
        FncHARAI_Check = True
        ' HDATE is probed, the second key column of the layout below.
        Dim strSQL As String = " SELECT HDATE FROM HARAI WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblHARAI_A.Text = "Pass"

        Catch ex As Exception

            ' As in the other checks, the transaction exists only on the create path and is
            ' settled right after FncHARAI_Create returns.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncHARAI_Create() = True Then

                Me.lblHARAI_A.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 買掛支払予定(HARAI)TABLEを新規OK")

            Else
                mtrnOracle.Rollback()
                Me.lblHARAI_A.Text = "ＮＧ"
                FncHARAI_Check = False
            End If

        End Try

    End Function

    Private Function FncHARAI_Create() As Boolean

        '失敗したら戻す
        FncHARAI_Create = True

        Dim strSQL As String = ""

        strSQL = strSQL & " CREATE TABLE HARAI "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "    HDATE                    NUMBER(8,0)  NOT NULL, "
        strSQL = strSQL & "    SDATE                    NUMBER(8,0)  NOT NULL, "
        strSQL = strSQL & "    SIIRE                    NUMBER(6,0)  NOT NULL, "
        ' SEQ is part of the key, so several rows can share KAISYA, HDATE, SDATE and SIIRE as long
        ' as SEQ differs.
        strSQL = strSQL & "    SEQ                      NUMBER(8,0)  NOT NULL, "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0)          , "
        ' ZENZAN and ZAN are NUMBER(11,0) while the other amount columns are NUMBER(9,0), so those
        ' two alone can hold 10- or 11-digit values.
        strSQL = strSQL & "    ZENZAN                   NUMBER(11,0)         , "
        strSQL = strSQL & "    SDKEI                    NUMBER(9,0)          , "
        strSQL = strSQL & "    TAX                      NUMBER(9,0)          , "
        strSQL = strSQL & "    HARAI                    NUMBER(9,0)          , "
        strSQL = strSQL & "    ADDTAX                   NUMBER(9,0)          , "
        strSQL = strSQL & "    ZAN                      NUMBER(11,0)         , "
        strSQL = strSQL & "    ZENHARAI                 NUMBER(9,0)          , "
        strSQL = strSQL & "    MEMO1                    VARCHAR2(50)         , "
        strSQL = strSQL & "    MEMO2                    VARCHAR2(50)         , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    DELDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)          , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)         , "
        strSQL = strSQL & " CONSTRAINT PK_HARAI   "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,HDATE,SDATE,SIIRE,SEQ) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        strSQL = strSQL & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        FncHARAI_Create = FncSQL_write_Exec(strSQL)

    End Function

#End Region

#Region "Form_ソースチェック(速報商品)"


    ''' <summary>
    ''' The result mirrors FncBSYOHN_TABLE, which is Private, unlike the Public check functions in
    ''' the other regions.
    ''' </summary>
    Private Function Fnc速報商品_新規() As Boolean

        '失敗したら戻す
        Fnc速報商品_新規 = True

        If FncBSYOHN_TABLE() = True Then

        Else
            Fnc速報商品_新規 = False
        End If

    End Function

    Private Function FncBSYOHN_TABLE() As Boolean
        FncBSYOHN_TABLE = True
        ' KAISYA is probed; an empty BSYOHN still passes because only an exception leads to
        ' creation.
        Dim strSQL As String = " SELECT KAISYA FROM BSYOHN WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblBSyohn.Text = "Pass"

        Catch ex As Exception

            ' Creation follows the shared pattern: the transaction is opened here, Commit runs
            ' when FncBSYOHN_Table_Create returns True and Rollback runs otherwise.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncBSYOHN_Table_Create() = True Then

                Me.lblBSyohn.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 速報商品(BSYOHN)TABLEを新規OK")

            Else
                mtrnOracle.Rollback()
                Me.lblBSyohn.Text = "ＮＧ"
                FncBSYOHN_TABLE = False
            End If

        End Try

    End Function

    Private Function FncBSYOHN_Table_Create() As Boolean

        '失敗したら戻す
        FncBSYOHN_Table_Create = True

        Dim strSQL As String = ""

        strSQL = strSQL & " CREATE TABLE BSYOHN "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "    TENPO                    NUMBER(5,0)  NOT NULL, "
        ' CD is NUMBER(14,0), so it can hold up to 14 digits, the same width as JAN in HAMITU.
        strSQL = strSQL & "    CD                       NUMBER(14,0) NOT NULL, "
        strSQL = strSQL & "    ZKOSU                    NUMBER(11,0)         , "
        strSQL = strSQL & "    ZDKEI                    NUMBER(11,0)         , "
        strSQL = strSQL & "    ZUKEI                    NUMBER(11,0)         , "
        strSQL = strSQL & "    NM                       VARCHAR2(50)         , "
        strSQL = strSQL & "    BUMON                    NUMBER(4,0)          , "
        strSQL = strSQL & "    SIIRE                    NUMBER(6,0)          , "
        strSQL = strSQL & "    MAKER                    NUMBER(9,0)          , "
        strSQL = strSQL & "    HINBAN                   VARCHAR2(15)         , "
        strSQL = strSQL & "    COLOR                    VARCHAR2(10)         , "
        strSQL = strSQL & "    SSIZE                    VARCHAR2(10)         , "
        strSQL = strSQL & "    COLONO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    SIZENO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    KISETU                   NUMBER(4,0)          , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)          , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)         , "
        strSQL = strSQL & " CONSTRAINT PK_BSYOHN "
        ' The key is just KAISYA, TENPO, CD, so each store holds at most one row per CD.
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,TENPO,CD) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        strSQL = strSQL & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        FncBSYOHN_Table_Create = FncSQL_write_Exec(strSQL)

    End Function

#End Region

#Region "Form_ソースチェック(酒税報告)"


    ''' <summary>
    ''' The result mirrors FncSYUZEI_Check, which handles the label and the log.
    ''' </summary>
    Private Function Fnc酒税報告_新規() As Boolean

        '失敗したら戻す
        Fnc酒税報告_新規 = True

        If FncSYUZEI_Check() = True Then

        Else
            Fnc酒税報告_新規 = False
        End If

    End Function

    Public Function FncSYUZEI_Check() As Boolean
        FncSYUZEI_Check = True
        ' ZEIMU is a nullable VARCHAR2 column, and the probe only needs it to exist; its values do
        ' not matter.
        Dim strSQL As String = " SELECT ZEIMU FROM SYUZEI WHERE ROWNUM = 1 "

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()

            Me.lblSYUZEI.Text = "Pass"

        Catch ex As Exception

            ' Any probe exception leads here, and the CREATE result decides between "ＯＫ" with
            ' Commit and "ＮＧ" with Rollback.
            mtrnOracle = mcnnMate.BeginTransaction

            If FncSYUZEI_Create() = True Then

                Me.lblSYUZEI.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 酒税報告(SYUZEI)TABLEを新規OK")

            Else
                mtrnOracle.Rollback()
                Me.lblSYUZEI.Text = "ＮＧ"
                FncSYUZEI_Check = False
            End If

        End Try

    End Function

    Private Function FncSYUZEI_Create() As Boolean

        '失敗したら戻す
        FncSYUZEI_Create = True

        Dim strSQL As String = ""

        strSQL = strSQL & " CREATE TABLE SYUZEI "
        strSQL = strSQL & " ( "
        strSQL = strSQL & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL = strSQL & "    CD                       NUMBER(5,0)  NOT NULL, "
        strSQL = strSQL & "    ZEIMU                    VARCHAR2(20)         , "
        ' VARCHAR2(08) is the same as VARCHAR2(8); the leading zero does not change the length.
        strSQL = strSQL & "    HZIP                     VARCHAR2(08)         , "
        strSQL = strSQL & "    HADDR                    VARCHAR2(50)         , "
        strSQL = strSQL & "    HNAME                    VARCHAR2(60)         , "
        strSQL = strSQL & "    HTEL                     VARCHAR2(15)         , "
        strSQL = strSQL & "    UNAME                    VARCHAR2(50)         , "
        strSQL = strSQL & "    UTEL                     VARCHAR2(15)         , "
        strSQL = strSQL & "    TTENPO                   VARCHAR2(100)        , "
        strSQL = strSQL & "    GKUBN                    NUMBER(2,0)          , "
        strSQL = strSQL & "    SETDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    HENDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSDATE                  NUMBER(8,0)          , "
        strSQL = strSQL & "    KOSTIME                  NUMBER(6,0)          , "
        strSQL = strSQL & "    TNMTNO                   NUMBER(4,0)          , "
        strSQL = strSQL & "    PGMID                    VARCHAR2(10)         , "
        strSQL = strSQL & " CONSTRAINT PK_SYUZEI  "
        ' The key is only KAISYA and CD, so each company holds one row per CD, and CD is limited
        ' to five digits by NUMBER(5,0).
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,CD) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & " ) "
        strSQL = strSQL & " TABLESPACE MATE_DATA "
        strSQL = strSQL & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        FncSYUZEI_Create = FncSQL_write_Exec(strSQL)

    End Function
#End Region

#Region "銀行振込用追加処理"

    Private Function Fnc銀行振込用追加_Main() As Boolean

        ' The initial True is always replaced below by one of the two branches.
        Fnc銀行振込用追加_Main = True

        ' SITZT is attempted only when TENPO returns True. A failure of either returns False.
        If Fnc銀行振込用追加_TENPO() = True Then
            ' The SITZT result becomes the whole result, so True here means both calls returned
            ' True.
            Fnc銀行振込用追加_Main = Fnc銀行振込用追加_SITZT()
        Else
            Fnc銀行振込用追加_Main = False
        End If

    End Function

#End Region

End Class
