' Brings an Oracle schema up to date from a Windows form: each step probes for a table, column or
' sequence and creates or alters it only when the probe fails, then writes the outcome to a status
' label as Pass (already present), OK (created or changed) or NG (failed). A wrapper method calls
' a check method, which calls a create method; the create method builds DDL text and hands it to
' FncSQL_write_Exec, and that Boolean result flows back up unchanged. All probes share the
' mcmdMate command, the mcnnMate connection and the drdMate reader fields. Every creation reached
' from a failed probe opens mtrnOracle on the same connection and commits or rolls it back itself.
' Order within a step matters: a sequence comes before its table, TRTZM before TRTZT, and the
' URTZM columns before the URPRM ones.
Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

#Region "企画（区分）対応"
    ''' <summary>
    ''' Creates KIKATR with KUBN as NUMBER(1,0) and a five-column primary key. It runs the CREATE
    ''' directly, with no existence probe and outside any transaction. Fnc企画TR_区分_変更 later widens
    ''' KUBN to NUMBER(8,0).
    ''' </summary>
    Private Function FncKIKAKU_TR_Create() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        ' Each fragment ends in a space or a comma and space, so concatenating them keeps the
        ' tokens apart.
        strSQL += "CREATE TABLE KIKATR "
        strSQL += "( "
        strSQL += "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL += "    TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL += "    CD                       NUMBER(6,0)  NOT NULL, "
        strSQL += "    KUBN                     NUMBER(1,0)  NOT NULL, "
        strSQL += "    CODE                     NUMBER(14,0) NOT NULL, "
        strSQL += "    STRDATE                  NUMBER(8,0)         , "
        strSQL += "    ENDDATE                  NUMBER(8,0)         , "
        strSQL += "    SETDATE                  NUMBER(8,0)         , "
        strSQL += "    HENDATE                  NUMBER(8,0)         , "
        strSQL += "    KOSDATE                  NUMBER(8,0)         , "
        strSQL += "    KOSTIME                  NUMBER(6,0)         , "
        strSQL += "    TNMTNO                   NUMBER(4,0)         , "
        strSQL += "    PGMID                    VARCHAR2(10)        , "
        ' The key index goes to MATE_INDX and the rows go to MATE_DATA. With PCTINCREASE 0, every
        ' extent after the first takes the NEXT size instead of growing.
        strSQL += "CONSTRAINT PK_KIKATR "
        strSQL += "    PRIMARY KEY (KAISYA,TENPO,CD,KUBN,CODE) "
        strSQL += "    USING INDEX TABLESPACE MATE_INDX "
        strSQL += "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL += ") "
        strSQL += "TABLESPACE MATE_DATA "
        strSQL += "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn
    End Function

#Region "企画ＴＲ区分"
    ''' <summary>
    ''' Turns the KUBN precision check and change into one Boolean for the caller and adds nothing
    ''' beyond the result of Fnc企画TR_区分_変更_SUB.
    ''' </summary>
    Private Function Fnc企画TR_区分_変更() As Boolean
        Dim blnRtn As Boolean = True

        If Fnc企画TR_区分_変更_SUB() Then
            '_/_/_/ 処理終了
        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function
#End Region

#Region "企画ＴＲ区分"
    ''' <summary>
    ''' Reads the declared precision of KIKATR.KUBN from the data dictionary and widens it only when
    ''' it is not already 8. Unlike the other steps, this one judges by metadata rather than by a
    ''' probe query raising, and it runs the ALTER without opening mtrnOracle.
    ''' </summary>
    Private Function Fnc企画TR_区分_変更_SUB() As Boolean
        Dim intLENG As Integer
        Dim blnRtn As Boolean = True

        Dim strSQL As String
        ' The table name is matched in upper case, since the dictionary stores unquoted names that
        ' way. For a table built by FncKIKAKU_TR_Create the query returns 1, so the ALTER runs; on
        ' later calls it returns 8 and the step reports Pass.
        strSQL = " SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS" _
                & " WHERE table_name = '" & "KIKATR" & "'" _
                & " AND column_name = 'KUBN'"

        Try

            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader

            With drdMate
                ' When no row comes back, intLENG keeps its default of 0. That is not 8, so a
                ' missing KUBN row still leads to the ALTER attempt.
                If .Read() Then
                    intLENG = .Item("LENG")
                End If
            End With
            ' The reader is closed before any further command runs on the shared connection.
            drdMate.Close()

            If intLENG = 8 Then
                lblKIKATR_Kubn.Text = "Pass"
                ' Exit Try skips the ALTER and falls through to Return with blnRtn still True.
                Exit Try
            End If

            If Fnc企画TR_区分_変更_Go() Then
                lblKIKATR_Kubn.Text = "ＯＫ"
                gobjCommDB.psbログ出力(gstrPGMID & " , 企画TRの区分を変更しました。")
            Else
                lblKIKATR_Kubn.Text = "ＮＧ"
                blnRtn = False
            End If

        Catch ex As Exception
            ' Any exception raised inside the Try, including a failing dictionary query, lands
            ' here, and the step returns False with this message on the label.
            lblKIKATR_Kubn.Text = "KIKATR　テーブルエラーです。"
            blnRtn = False
        End Try
        Return blnRtn
    End Function
#End Region

#Region "企画ＴＲ区分_変更"
    ''' <summary>
    ''' Issues one ALTER that sets KUBN to NUMBER(8,0). Going from 1 to 8 digits raises the
    ''' precision, so values held in the one-digit column still fit.
    ''' </summary>
    Private Function Fnc企画TR_区分_変更_Go() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String

        strSQL = "ALTER TABLE KIKATR MODIFY (KUBN  NUMBER(08,0) ) " & vbCrLf

        If FncSQL_write_Exec(strSQL) Then
            '_/_/_/ 処理終了
        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function
#End Region

#End Region

#Region "免税対応_MENKUBN"

    ''' <summary>
    ''' Runs the tax-free setup and, on success, repaints the form so the label set inside
    ''' Fnc免税対応_Main shows at once. On failure it only returns False.
    ''' </summary>
    Private Function Fnc免税対応_対応() As Boolean
        Dim blnRtn As Boolean = True

        If Fnc免税対応_Main() Then
            Me.Refresh()
        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function

#Region "免税関係"

    ''' <summary>
    ''' Probes only SYOHN.MENKUBN. If that select executes, every tax-free column is taken as
    ''' present and nothing else runs, so the later ALTERs are reached only while SYOHN lacks the
    ''' column. Any exception from the probe, not just a missing column, leads into the creation
    ''' path.
    ''' </summary>
    Private Function Fnc免税対応_Main() As Boolean
        Dim blnRtn As Boolean = True, rtntbl As Boolean = True

        Dim strSQL As String
        ' ROWNUM = 1 limits the probe to at most one row. Success depends only on the statement
        ' executing, so an empty SYOHN still counts as having the column.
        strSQL = " SELECT MENKUBN FROM SYOHN " _
                 & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            ' Nothing is read from the reader. Executing is enough, because a missing table or
            ' column makes ExecuteReader throw, and the reader is closed straight away so the
            ' shared field is free for the next command.
            drdMate.Close()

            lblTaxFree.Text = "Pass"

        Catch ex As Exception
            lblTaxFree.Text = "作成中"

            ' Repaints before the ALTERs so 作成中 is visible while the form's thread is busy running
            ' them.
            Me.Refresh()

            ' The transaction is opened on the connection the probe used, and the Commit or
            ' Rollback below ends it in every outcome of the two stages.
            mtrnOracle = mcnnMate.BeginTransaction

            ' The transaction-table columns are attempted only after all master ALTERs succeed. A
            ' master failure leaves rtntbl False and skips Fnc免税対応_Tr entirely.
            If Fnc免税対応_Master() Then
                If Fnc免税対応_Tr() Then
                    '_/_/_/ 処理終了
                Else
                    rtntbl = False
                End If
            Else
                rtntbl = False
            End If

            ' Commit runs only when both stages returned True. On failure the label shows NG and
            ' the transaction is rolled back.
            If rtntbl Then
                lblTaxFree.Text = "OK"
                mtrnOracle.Commit()
                ' The log entry is written only after Commit returns.
                gobjCommDB.psbログ出力(gstrPGMID & " ,免税関係を新規作成しました。")
            Else
                mtrnOracle.Rollback()
                lblTaxFree.Text = "NG"
                blnRtn = False
            End If

        End Try
        Return blnRtn
    End Function

#End Region

#Region "免税関係_MENKUBN（マスタ)"
    ''' <summary>
    ''' Adds MENKUBN NUMBER(1) DEFAULT 0 to SYOHN, SSYOHN, SYOHNPR, BUMON and SBUMON in that order.
    ''' The nesting stops at the first False: for example, a failure on BUMON leaves SBUMON
    ''' untouched and returns False.
    ''' </summary>
    Private Function Fnc免税対応_Master() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String

        ' DEFAULT 0 gives existing rows the value 0 in the new column rather than NULL.
        strSQL = "ALTER TABLE SYOHN ADD ( MENKUBN  NUMBER(01) DEFAULT 0 ) " & vbCrLf

        If FncSQL_write_Exec(strSQL) Then
            strSQL = "ALTER TABLE SSYOHN ADD ( MENKUBN  NUMBER(01) DEFAULT 0 ) " & vbCrLf

            If FncSQL_write_Exec(strSQL) Then
                strSQL = "ALTER TABLE SYOHNPR ADD ( MENKUBN  NUMBER(01) DEFAULT 0 ) " & vbCrLf

                If FncSQL_write_Exec(strSQL) Then
                    strSQL = "ALTER TABLE BUMON ADD ( MENKUBN  NUMBER(01) DEFAULT 0 ) " & vbCrLf

                    If FncSQL_write_Exec(strSQL) Then
                        strSQL = "ALTER TABLE SBUMON ADD ( MENKUBN  NUMBER(01) DEFAULT 0 ) " & vbCrLf

                        If FncSQL_write_Exec(strSQL) Then
                            '_/_/_/ 処理終了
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
        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function
#End Region

#Region "免税関係_MENKUBN(発注,返品,取置,入出荷,売上計上,)"
    ''' <summary>
    ''' Adds the same four columns, MENKUBN, MEN_KIN, MEN_STATE and MEN_STATE_CD, first to URTZM and
    ''' then to URPRM. The URPRM block runs only when blnRtn is still True after all four URTZM
    ''' ALTERs.
    ''' </summary>
    Private Function Fnc免税対応_Tr() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String

        '売上計上
        strSQL = "ALTER TABLE URTZM ADD ( MENKUBN  NUMBER(01) DEFAULT 0 ) " & vbCrLf

        If FncSQL_write_Exec(strSQL) Then
            strSQL = "ALTER TABLE URTZM ADD ( MEN_KIN  NUMBER(09) DEFAULT 0 ) " & vbCrLf

            If FncSQL_write_Exec(strSQL) Then
                ' MEN_STATE defaults to a single space, not NULL, so existing rows receive a
                ' one-space value.
                strSQL = "ALTER TABLE URTZM ADD ( MEN_STATE  VARCHAR2(03) DEFAULT ' ' ) " & vbCrLf

                If FncSQL_write_Exec(strSQL) Then
                    strSQL = "ALTER TABLE URTZM ADD ( MEN_STATE_CD NUMBER(05) DEFAULT 0 ) " & vbCrLf

                    If FncSQL_write_Exec(strSQL) Then
                        '_/_/_/ 処理終了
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

        ' A failure anywhere in the URTZM chain leaves blnRtn False, so URPRM is not altered on
        ' that call.
        If blnRtn Then
            '売上生成
            strSQL = "ALTER TABLE URPRM ADD ( MENKUBN  NUMBER(01) DEFAULT 0 ) " & vbCrLf

            If FncSQL_write_Exec(strSQL) Then
                strSQL = "ALTER TABLE URPRM ADD ( MEN_KIN  NUMBER(09) DEFAULT 0 ) " & vbCrLf

                If FncSQL_write_Exec(strSQL) Then
                    strSQL = "ALTER TABLE URPRM ADD ( MEN_STATE  VARCHAR2(03) DEFAULT ' ' ) " & vbCrLf

                    If FncSQL_write_Exec(strSQL) Then
                        strSQL = "ALTER TABLE URPRM ADD ( MEN_STATE_CD NUMBER(05) DEFAULT 0 ) " & vbCrLf

                        If FncSQL_write_Exec(strSQL) Then
                            '_/_/_/ 処理終了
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
        End If

        Return blnRtn
    End Function
#End Region

#Region "入出荷"
    ''' <summary>
    ''' Ensures HTTZM_999 exists, then HTTZM. The table check is skipped when the sequence step
    ''' fails, and either failure returns False.
    ''' </summary>
    Private Function Fnc入出荷_新規() As Boolean
        Dim blnRtn As Boolean = True

        If FncHTTZM_SEQ() Then

            If FncHTTZM_TABLE() Then
            Else
                blnRtn = False
            End If
        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function
#End Region

#Region "入出荷_SEQ"
    ''' <summary>
    ''' Selecting nextval succeeds only if the sequence exists, and each successful probe also
    ''' advances HTTZM_999 by one.
    ''' </summary>
    Private Function FncHTTZM_SEQ() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        strSQL = " select HTTZM_999.nextval from dual "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblHTTZMSEQ.Text = "Pass"
        Catch ex As Exception
            ' Reaching here means the select raised, which is treated as a missing sequence. The
            ' create runs inside a new mtrnOracle that is committed on success and rolled back
            ' otherwise.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncHTTZM_SEQ_Create() Then
                lblHTTZMSEQ.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 入出荷(HTTZM_999)をSEQUENCEにOK")
            Else
                mtrnOracle.Rollback()
                lblHTTZMSEQ.Text = "ＮＧ"
                blnRtn = False
            End If
        End Try

        Return blnRtn
    End Function
#End Region

#Region "入出荷_SEQ_新規"
    ''' <summary>
    ''' Builds a sequence from 1 to 99999999 that restarts at 1 after the maximum because of CYCLE.
    ''' 99999999 is the largest value an eight-digit NUMBER(8,0) column can hold.
    ''' </summary>
    Private Function FncHTTZM_SEQ_Create() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        strSQL = " CREATE SEQUENCE HTTZM_999 MINVALUE 1 MAXVALUE 99999999 CYCLE "

        blnRtn = FncSQL_write_Exec(strSQL)
        Return blnRtn
    End Function
#End Region

#Region "入出荷_TABLE"
    ''' <summary>
    ''' Checks HTTZM by selecting KAISYA. An empty table passes, because only a raising statement
    ''' triggers the create.
    ''' </summary>
    Private Function FncHTTZM_TABLE() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String
        strSQL = " SELECT KAISYA FROM HTTZM WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblHTTZM.Text = "Pass"

        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncHTTZM_Table_Create() Then
                lblHTTZM.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 入出荷(HTTZM)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblHTTZM.Text = "ＮＧ"
                blnRtn = False
            End If
        End Try

        Return blnRtn
    End Function
#End Region

#Region "入出荷_Table_新規"
    ''' <summary>
    ''' Creates HTTZM keyed on KAISYA, TENPO, S_DATE, SEQ and GYO, so two rows with the same first
    ''' four values must differ in GYO. KOSU is NUMBER(6,2), which holds up to 9999.99.
    ''' </summary>
    Private Function FncHTTZM_Table_Create() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        strSQL += " CREATE TABLE HTTZM "
        strSQL += " ( "
        strSQL += "  KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL += "  TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL += "  S_DATE                   NUMBER(8,0)  NOT NULL, "
        strSQL += "  SEQ                      NUMBER(6,0)  NOT NULL, "
        strSQL += "  KUBN                     NUMBER(2,0)  , "
        strSQL += "  DENP                     NUMBER(8,0)  , "
        strSQL += "  GYO                      NUMBER(8,0)  NOT NULL, "
        strSQL += "  JAN                      NUMBER(14,0), "
        strSQL += "  KOSU                     NUMBER(6,2), "
        strSQL += "  KOSI                     NUMBER(1,0), "
        strSQL += "  HTNO                     NUMBER(4,0), "
        strSQL += "  SETDATE                  NUMBER(8,0), "
        strSQL += "  HENDATE                  NUMBER(8,0), "
        strSQL += "  KOSDATE                  NUMBER(8,0), "
        strSQL += "  KOSTIME                  NUMBER(6,0), "
        strSQL += "  TNMTNO                   NUMBER(4,0), "
        strSQL += "  PGMID                    VARCHAR2(10), "
        strSQL += " CONSTRAINT PK_HTTZM "
        strSQL += "    PRIMARY KEY (KAISYA,TENPO,S_DATE,SEQ,GYO) "
        strSQL += "    USING INDEX TABLESPACE MATE_INDX "
        strSQL += "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL += " ) "
        strSQL += " TABLESPACE MATE_DATA "
        strSQL += " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn
    End Function
#End Region

#End Region

#Region "再入荷予定"
    ''' <summary>
    ''' Returns the Boolean result of FncSAINYU_Check unchanged.
    ''' </summary>
    Private Function Fnc再入荷予定_新規() As Boolean
        Dim blnRtn As Boolean = True

        If FncSAINYU_Check() Then
        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function

#Region "再入荷予定_テーブル存在チェック処理"
    ''' <summary>
    ''' Unlike the other check methods here, this one is Public. It probes SAINYU through its MAKER
    ''' column and creates the table inside mtrnOracle when that select raises.
    ''' </summary>
    Public Function FncSAINYU_Check() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String
        strSQL = " SELECT MAKER FROM SAINYU WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblSAINYU.Text = "Pass"

        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncSAINYU_Create() Then
                lblSAINYU.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 再入荷予定(SAINYU)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblSAINYU.Text = "ＮＧ"
                blnRtn = False
            End If
        End Try

        Return blnRtn
    End Function
#End Region

#Region "再入荷予定_テーブル作成処理"
    ''' <summary>
    ''' Creates SAINYU keyed on KAISYA, MAKER and HINBAN, so the key rejects a second row with the
    ''' same three values. NDATE is VARCHAR2(20) text, unlike the eight-digit numeric date columns.
    ''' </summary>
    Private Function FncSAINYU_Create() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""
        strSQL += " CREATE TABLE SAINYU "
        strSQL += " ( "
        strSQL += "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL += "    MAKER                    NUMBER(9,0)  NOT NULL, "
        strSQL += "    HINBAN                   VARCHAR2(15) NOT NULL, "
        strSQL += "    KUBN                     NUMBER(2,0)          , "
        strSQL += "    NDATE                    VARCHAR2(20)         , "
        strSQL += "    MEMO                     VARCHAR2(40)         , "
        strSQL += "    SETDATE                  NUMBER(8,0)          , "
        strSQL += "    HENDATE                  NUMBER(8,0)          , "
        strSQL += "    DELDATE                  NUMBER(8,0)          , "
        strSQL += "    KOSDATE                  NUMBER(8,0)          , "
        strSQL += "    KOSTIME                  NUMBER(6,0)          , "
        strSQL += "    TNMTNO                   NUMBER(4,0)          , "
        strSQL += "    PGMID                    VARCHAR2(10)         , "
        strSQL += " CONSTRAINT PK_SAINYU   "
        strSQL += "    PRIMARY KEY (KAISYA,MAKER,HINBAN) "
        strSQL += "    USING INDEX TABLESPACE MATE_INDX "
        strSQL += "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL += " ) "
        strSQL += " TABLESPACE MATE_DATA "
        strSQL += " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn
    End Function
#End Region

#End Region

#Region "取置明細（合計）"
    ''' <summary>
    ''' Returns False only when FncTORIOKI_Check took its creation path and that failed.
    ''' </summary>
    Private Function Fnc取置明細合計_新規() As Boolean
        Dim blnRtn As Boolean = True

        If FncTORIOKI_Check() Then
            '_/_/_/ 処理終了
        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function

#Region "取置明細_テーブル存在チェック処理"
    Private Function FncTORIOKI_Check() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String

        ' TRTZT, created after TRTZM, is probed, so TRTZM exists whenever it does.
        strSQL = " SELECT KAISYA FROM TRTZT " _
                & " WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()

            lblTORIOKI.Text = "Pass"

        Catch ex As Exception
            ' Any probe exception starts the create path. FncTORIOKI_Create then decides on its
            ' own whether TRTZM still needs to be made.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncTORIOKI_Create() Then
                lblTORIOKI.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 取置明細(合計)(TRTZM/TRTZT)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblTORIOKI.Text = "ＮＧ"
                blnRtn = False
            End If
        End Try

        Return blnRtn
    End Function
#End Region

#Region "取置明細_テーブル作成処理"
    ''' <summary>
    ''' TRTZT is created only if TRTZM was created first, or an earlier run did. If TRTZM fails, TRTZT
    ''' is not attempted.
    ''' </summary>
    Private Function FncTORIOKI_Create() As Boolean
        Dim blnRtn As Boolean = True

        ' OrElse short-circuits, so FncTRTZM_Create is called only when FncCheckColumn returns
        ' False for TRTZM.KAISYA.
        If FncCheckColumn("TRTZM", "KAISYA") OrElse FncTRTZM_Create() Then

            If FncTRTZT_Create() Then
                '_/_/_/ 処理終了
            Else
                blnRtn = False
            End If

        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function

#Region "取置ＴＲ合計明細(TRTZM)"
    ''' <summary>
    ''' Creates TRTZM with an eleven-column primary key ending in DENP, GYO and BGYO. Amount columns
    ''' such as DKIN are NUMBER(11,2), up to 999999999.99, while URKIN and the total columns are
    ''' whole NUMBER(9,0) values.
    ''' </summary>
    Private Function FncTRTZM_Create() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        strSQL += "CREATE TABLE TRTZM "
        strSQL += "( "
        strSQL += "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL += "    S_DATE                   NUMBER(8,0)  NOT NULL, "
        strSQL += "    TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL += "    REGNO                    NUMBER(4,0)  NOT NULL, "
        strSQL += "    KUBN                     NUMBER(2,0)  NOT NULL, "
        strSQL += "    MKUBN                    NUMBER(1,0)  NOT NULL, "
        strSQL += "    KYAKU                    NUMBER(13,0) NOT NULL, "
        strSQL += "    CCD                      NUMBER(13,0), "
        strSQL += "    DDATE                    NUMBER(8,0)  NOT NULL, "
        strSQL += "    DENP                     NUMBER(8,0)  NOT NULL, "
        strSQL += "    GYO                      NUMBER(3,0)  NOT NULL, "
        strSQL += "    BGYO                     NUMBER(3,0)  NOT NULL, "
        strSQL += "    TANTO                    NUMBER(13,0), "
        strSQL += "    SIIRE                    NUMBER(6,0), "
        strSQL += "    MAKER                    NUMBER(9,0), "
        strSQL += "    BUMON                    NUMBER(4,0), "
        strSQL += "    KYKSU                    NUMBER(6,0), "
        strSQL += "    JAN                      NUMBER(14,0), "
        strSQL += "    MIX                      NUMBER(3,0), "
        strSQL += "    ITAK                     NUMBER(1,0), "
        strSQL += "    TOKUBAI                  NUMBER(3,0), "
        strSQL += "    TAXKUBN                  NUMBER(1,0), "
        strSQL += "    KOSU                     NUMBER(9,2), "
        strSQL += "    DKIN                     NUMBER(11,2), "
        strSQL += "    DKINS                    NUMBER(11,2), "
        strSQL += "    UKIN                     NUMBER(11,2), "
        strSQL += "    UKINS                    NUMBER(11,2), "
        strSQL += "    URKIN                    NUMBER(9,0), "
        strSQL += "    URKINS                   NUMBER(9,0), "
        strSQL += "    DKEI                     NUMBER(9,0), "
        strSQL += "    DKEIS                    NUMBER(9,0), "
        strSQL += "    UKEI                     NUMBER(9,0), "
        strSQL += "    UKEIS                    NUMBER(9,0), "
        strSQL += "    URKEI                    NUMBER(9,0), "
        strSQL += "    URKEIS                   NUMBER(9,0), "
        strSQL += "    NKUBN                    NUMBER(2,0), "
        strSQL += "    NEBK                     NUMBER(9,0), "
        strSQL += "    NEBKS                    NUMBER(9,0), "
        strSQL += "    SKEIANBN                 NUMBER(9,0), "
        strSQL += "    MIXANBN                  NUMBER(9,0), "
        strSQL += "    TAXANBN                  NUMBER(9,0), "
        strSQL += "    KYKSO                    NUMBER(3,0), "
        strSQL += "    KYKSO1                   NUMBER(3,0), "
        strSQL += "    UTIME                    NUMBER(6,0), "
        strSQL += "    ZKOSIN                   NUMBER(1,0), "
        strSQL += "    SETDATE                  NUMBER(8,0), "
        strSQL += "    HENDATE                  NUMBER(8,0), "
        strSQL += "    DELDATE                  NUMBER(8,0), "
        strSQL += "    KOSDATE                  NUMBER(8,0), "
        strSQL += "    KOSTIME                  NUMBER(6,0), "
        strSQL += "    TNMTNO                   NUMBER(4,0), "
        strSQL += "    PGMID                    VARCHAR2(10), "
        strSQL += "    HINBAN                   VARCHAR2(15), "
        strSQL += "    COLONO                   NUMBER(04,0), "
        strSQL += "    SIZENO                   NUMBER(04,0), "
        strSQL += "    KISETU                   NUMBER(02,0), "
        strSQL += "    COLOR                    VARCHAR2(10), "
        strSQL += "    SSIZE                    VARCHAR2(10), "
        strSQL += "CONSTRAINT PK_TRTZM  "
        strSQL += "   PRIMARY KEY (KAISYA,S_DATE,TENPO,REGNO,KUBN,MKUBN,KYAKU,DDATE,DENP,GYO,BGYO) "
        strSQL += "    USING INDEX TABLESPACE MATE_INDX "
        strSQL += "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL += ") "
        strSQL += "TABLESPACE MATE_DATA "
        strSQL += "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn
    End Function
#End Region

#Region "取置ＴＲ合計詳細(TRTZT)"
    ''' <summary>
    ''' Creates TRTZT. Its key is TRTZM's key without MKUBN and BGYO, so TRTZM rows that differ only
    ''' in those two columns share one TRTZT key. DATA1 to DATA13 are thirteen whole-number columns
    ''' of up to ten digits each.
    ''' </summary>
    Private Function FncTRTZT_Create() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        strSQL += " CREATE TABLE TRTZT "
        strSQL += " ( "
        strSQL += "     KAISYA                   NUMBER(3,0)  NOT NULL, "
        strSQL += "     S_DATE                   NUMBER(8,0)  NOT NULL, "
        strSQL += "     TENPO                    NUMBER(5,0)  NOT NULL, "
        strSQL += "     REGNO                    NUMBER(4,0)  NOT NULL, "
        strSQL += "     KUBN                     NUMBER(2,0)  NOT NULL, "
        strSQL += "     KYAKU                    NUMBER(13,0) NOT NULL, "
        strSQL += "     CCD                      NUMBER(13,0), "
        strSQL += "     DDATE                    NUMBER(8,0)  NOT NULL, "
        strSQL += "     DENP                     NUMBER(8,0)  NOT NULL, "
        strSQL += "     GYO                      NUMBER(3,0)  NOT NULL, "
        strSQL += "     TANTO                    NUMBER(13,0)         , "
        strSQL += "     KYKSO                    NUMBER(3,0)          , "
        strSQL += "     UTIME                    NUMBER(6,0)          , "
        strSQL += "     DKUBN                    NUMBER(3,0)          , "
        strSQL += "     DATA1                    NUMBER(10,0)         , "
        strSQL += "     DATA2                    NUMBER(10,0)         , "
        strSQL += "     DATA3                    NUMBER(10,0)         , "
        strSQL += "     DATA4                    NUMBER(10,0)         , "
        strSQL += "     DATA5                    NUMBER(10,0)         , "
        strSQL += "     DATA6                    NUMBER(10,0)         , "
        strSQL += "     DATA7                    NUMBER(10,0)         , "
        strSQL += "     DATA8                    NUMBER(10,0)         , "
        strSQL += "     DATA9                    NUMBER(10,0)         , "
        strSQL += "     DATA10                   NUMBER(10,0)         , "
        strSQL += "     DATA11                   NUMBER(10,0)         , "
        strSQL += "     DATA12                   NUMBER(10,0)         , "
        strSQL += "     DATA13                   NUMBER(10,0)         , "
        strSQL += "     MEMO1                    VARCHAR2(50)         , "
        strSQL += "     MEMO2                    VARCHAR2(50)         , "
        strSQL += "     SETDATE                  NUMBER(8,0)          , "
        strSQL += "     HENDATE                  NUMBER(8,0)          , "
        strSQL += "     DELDATE                  NUMBER(8,0)          , "
        strSQL += "     KOSDATE                  NUMBER(8,0)          , "
        strSQL += "     KOSTIME                  NUMBER(6,0)          , "
        strSQL += "     TNMTNO                   NUMBER(4,0)          , "
        strSQL += "     PGMID                    VARCHAR2(10)         , "
        strSQL += " CONSTRAINT PK_TRTZT "
        strSQL += "     PRIMARY KEY (KAISYA,S_DATE,TENPO,REGNO,KUBN,KYAKU,DDATE,DENP,GYO) "
        strSQL += "     USING INDEX TABLESPACE MATE_INDX "
        strSQL += "     STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL += " ) "
        strSQL += " TABLESPACE MATE_DATA "
        strSQL += " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnRtn = FncSQL_write_Exec(strSQL)

        Return blnRtn
    End Function
#End Region
#End Region

#End Region

#Region "受注明細"
    ''' <summary>
    ''' Follows the same order as the HTTZM step: JYTUSEQ_999 first, then JYTZM, with the table
    ''' check skipped when the sequence step fails.
    ''' </summary>
    Private Function Fnc受注明細_新規() As Boolean
        Dim blnRtn As Boolean = True

        If FncJYTU_SEQ() Then

            If FncJYTZM_TABLE() Then
                '_/_/_/ 処理終了
            Else
                blnRtn = False
            End If

        Else
            blnRtn = False
        End If

        Return blnRtn
    End Function
#End Region

#Region "受注明細_SEQ"
    ''' <summary>
    ''' The nextval probe advances JYTUSEQ_999 by one each time it succeeds. A raise is read as a
    ''' missing sequence and leads to the create below.
    ''' </summary>
    Private Function FncJYTU_SEQ() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        strSQL = " select JYTUSEQ_999.nextval from dual "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblJYUTYUSEQ.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncJYTU_SEQ_Create() Then
                lblJYUTYUSEQ.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 受注明細(JYTUSEQ_999)をSEQUENCEにOK")
            Else
                mtrnOracle.Rollback()
                lblJYUTYUSEQ.Text = "ＮＧ"
                blnRtn = False
            End If
        End Try

        Return blnRtn
    End Function
#End Region

#Region "受注明細_SEQ_新規"
    ''' <summary>
    ''' Has the same range and CYCLE behaviour as HTTZM_999: values run from 1 to 99999999 and then
    ''' start again at 1.
    ''' </summary>
    Private Function FncJYTU_SEQ_Create() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String = ""

        strSQL = " CREATE SEQUENCE JYTUSEQ_999 MINVALUE 1 MAXVALUE 99999999 CYCLE "

        blnRtn = FncSQL_write_Exec(strSQL)
        Return blnRtn
    End Function
#End Region

#Region "受注明細_TABLE"
    ''' <summary>
    ''' Probes JYTZM through KAISYA. On any exception it opens mtrnOracle and calls
    ''' FncJYTZM_Table_Create, committing on True and rolling back on False.
    ''' </summary>
    Private Function FncJYTZM_TABLE() As Boolean
        Dim blnRtn As Boolean = True

        Dim strSQL As String
        strSQL = " SELECT KAISYA FROM JYTZM WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblJYUTYU.Text = "Pass"

        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncJYTZM_Table_Create() Then
                lblJYUTYU.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 受注明細(JYTZM)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblJYUTYU.Text = "ＮＧ"
                blnRtn = False
            End If
        End Try

        Return blnRtn
    End Function

#End Region

End Class
