' Makes sure an Oracle schema has certain tables and master-table columns, creating whatever is
' missing and showing the outcome of each step on a form label. Each check runs a one-row SELECT
' through the shared command mcmdMate on the connection mcnnMate, and treats a thrown exception as
' "missing". In that case it opens a transaction in the shared field mtrnOracle, runs the matching
' builder, and commits or rolls back. Each builder concatenates a DDL string and hands it to
' FncSQL_write_Exec, whose Boolean it returns. Labels read "Pass" when nothing was needed, "ＯＫ"
' after a successful create, and "ＮＧ" on failure; successes are also written to the log.
Imports Oracle.DataAccess.Client
Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SFsckeyテーブル生成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncSFscKey_Create() As Boolean
        ' The result starts as True but is replaced by FncSQL_write_Exec's result before exit, so
        ' it reports only whether the CREATE succeeded. Every fragment ends in a space, so joined
        ' pieces such as "CREATE TABLE SFSCKEY " and "( " do not run together.
        FncSFscKey_Create = True
        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL + "CREATE TABLE SFSCKEY "
        strSQL = strSQL + "( "
        ' The five NOT NULL columns are exactly the primary key columns named in the constraint
        ' below. NUMBER(3,0) holds whole numbers from -999 to 999, so a KAISYA of 1000 is
        ' rejected.
        strSQL = strSQL + "    KAISYA               NUMBER(3,0)  NOT NULL           , "
        strSQL = strSQL + "    TENPO                NUMBER(5,0)  NOT NULL           , "
        strSQL = strSQL + "    PATTERN              NUMBER(10,0) NOT NULL           , "
        strSQL = strSQL + "    PAGE                 NUMBER(5,0)  NOT NULL           , "
        strSQL = strSQL + "    KEY_NO               NUMBER(5,0)  NOT NULL           , "
        ' Columns with DEFAULT 0 get 0 when an INSERT omits them. Columns without a default, such
        ' as BACKCOLOR and the PRISET pair, stay NULL.
        strSQL = strSQL + "    KEY_TYPE             NUMBER(5,0)  DEFAULT 0          , "
        strSQL = strSQL + "    KEY_CD               NUMBER(13,0) DEFAULT 0          , "
        strSQL = strSQL + "    KEY_VALUE            NUMBER(10,0) DEFAULT 0          , "
        strSQL = strSQL + "    BACKCOLOR            VARCHAR2(8)                     , "
        strSQL = strSQL + "    FORECOLOR            VARCHAR2(8)                     , "
        strSQL = strSQL + "    PRISET1              VARCHAR2(10)                    , "
        strSQL = strSQL + "    PRISET2              VARCHAR2(10)                    , "
        strSQL = strSQL + "    SETDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL + "    HENDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL + "    KOSDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL + "    KOSTIME              NUMBER(6,0)  DEFAULT 0          , "
        strSQL = strSQL + "    TNMTNO               NUMBER(4,0)  DEFAULT 0          , "
        ' Oracle takes VARCHAR as VARCHAR2, so PGMID has the same type as the other text columns.
        strSQL = strSQL + "    PGMID                VARCHAR(10)                     , "
        ' The comma after PGMID is required because the key is declared as an out-of-line table
        ' constraint inside the same parenthesised column list.
        strSQL = strSQL + "CONSTRAINT PK_SFSCKEY "
        strSQL = strSQL + "    PRIMARY KEY (KAISYA,TENPO,PATTERN,PAGE,KEY_NO) "
        ' The key index goes to MATE_INDX and the rows go to MATE_DATA. Both tablespaces must
        ' already exist, or the CREATE fails and this function returns False.
        strSQL = strSQL + "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL + "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL + ") "
        strSQL = strSQL + "TABLESPACE MATE_DATA "
        strSQL = strSQL + "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "
        ' If SFSCKEY already exists, Oracle refuses the CREATE, so the result depends on whatever
        ' FncSQL_write_Exec returns for that error.
        FncSFscKey_Create = FncSQL_write_Exec(strSQL)
        Exit Function
    End Function

    ''' <summary>
    ''' POSテンダー新規作成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncPOSテンダー_新規作成() As Boolean
        ' Returns True both when the table already answers the probe and when it is created; it
        ' returns False only when the create fails.
        FncPOSテンダー_新規作成 = True
        Dim strSQL As String
        ' ROWNUM = 1 stops the probe after at most one row. An empty table still runs without
        ' error, so "Pass" means the table exists, not that it holds data.
        strSQL = " SELECT KAISYA FROM P_TNDER WHERE ROWNUM = 1 "
        Try
            mcmdMate.CommandText = strSQL
            mcmdMate.Connection = mcnnMate
            ' When P_TNDER does not exist, ExecuteReader throws and control jumps to the Catch
            ' before Close. Any other exception, such as a lost connection, lands there too and
            ' also leads to a create attempt.
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            lblPosTender.Text = "Pass"
        Catch ex As Exception
            ' The transaction goes into the shared field mtrnOracle before the builder runs, so
            ' the rest of the form can reach it during the create. Both branches below end it, so
            ' none is left open.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncP_Tnder_Create() Then
                lblPosTender.Text = "ＯＫ"
                ' Oracle commits a CREATE TABLE on its own as it runs. This Commit ends the
                ' transaction opened above.
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , POSテンダーを新規OK")
            Else
                ' The Rollback ends the transaction. The label shows ＮＧ and False goes back to the
                ' caller, but nothing is logged on this path.
                mtrnOracle.Rollback()
                lblPosTender.Text = "ＮＧ"
                Return False
            End If
        End Try
    End Function


    ''' <summary>
    ''' P_TNDERテーブル生成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncP_Tnder_Create() As Boolean
        ' Built the same way as SFSCKEY: the fragments are joined with trailing spaces, and the
        ' result is FncSQL_write_Exec's return value.
        FncP_Tnder_Create = True
        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL + "CREATE TABLE P_TNDER "
        strSQL = strSQL + "( "
        ' The four NOT NULL columns form the primary key below. A second row with the same KAISYA,
        ' TEN_NO, TEN_CD and TEN_KUBN is rejected as a duplicate.
        strSQL = strSQL + "    KAISYA               NUMBER(3,0)  NOT NULL           , "
        strSQL = strSQL + "    TEN_NO               NUMBER(5,0)  NOT NULL           , "
        strSQL = strSQL + "    TEN_CD               NUMBER(5,0)  NOT NULL           , "
        strSQL = strSQL + "    TEN_KUBN             NUMBER(5,0)  NOT NULL           , "
        strSQL = strSQL + "    TEN_NM               VARCHAR(10)                     , "
        ' NUMBER(1,0) holds a single digit from -9 to 9. These columns have no default and no NOT
        ' NULL, so an INSERT that leaves them out stores NULL.
        strSQL = strSQL + "    TEN_TURI             NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_SUU              NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_KIN              NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_KAN              NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_PFLG             NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_RECIPT           NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_STAMP            NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_KYAKU            NUMBER(1,0)                     , "
        strSQL = strSQL + "    TEN_DRAWER           NUMBER(1,0)                     , "

        ' These trailing columns match the ones at the end of SFSCKEY, with the same types and
        ' DEFAULT 0 on the numeric ones.
        strSQL = strSQL + "    SETDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL + "    HENDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL + "    KOSDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL + "    KOSTIME              NUMBER(6,0)  DEFAULT 0          , "
        strSQL = strSQL + "    TNMTNO               NUMBER(4,0)  DEFAULT 0          , "
        strSQL = strSQL + "    PGMID                VARCHAR(10)                     , "
        strSQL = strSQL + "CONSTRAINT PK_P_TNDER "
        ' Key column order matters for the index: lookups that supply KAISYA first, or KAISYA and
        ' TEN_NO first, can use it directly.
        strSQL = strSQL + "    PRIMARY KEY (KAISYA,TEN_NO,TEN_CD,TEN_KUBN) "
        strSQL = strSQL + "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL + "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL + ") "
        strSQL = strSQL + "TABLESPACE MATE_DATA "
        strSQL = strSQL + "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "
        FncP_Tnder_Create = FncSQL_write_Exec(strSQL)
        Exit Function
    End Function


    ''' <summary>
    ''' ＶＶ　ＷＥＢ－ＥＤＩ　新規作成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEB発注_新規() As Boolean
        ' Thin wrapper: the empty Then branch lets success fall through with the initial True, and
        ' only a False from FncVVWEBHA_TABLE is passed back as False.
        FncVVWEB発注_新規 = True

        If FncVVWEBHA_TABLE() Then
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' ＶＶWEBHA新規作成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEBHA_TABLE() As Boolean
        FncVVWEBHA_TABLE = True
        Dim strSQL As String
        ' Same existence probe as for P_TNDER, aimed at VVWEBHA; a missing table throws and leads
        ' to the create in the Catch.
        strSQL = " SELECT KAISYA FROM VVWEBHA WHERE ROWNUM = 1 "
        Try
            mcmdMate.CommandText = strSQL
            mcmdMate.Connection = mcnnMate
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            lblVVWEBHA.Text = "Pass"
        Catch ex As Exception
            ' The transaction opens only on the create path; the Pass path never touches
            ' mtrnOracle.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncVVWEBHA_Table_Create() Then
                lblVVWEBHA.Text = "ＯＫ"
                mtrnOracle.Commit()
                ' Logging happens only after Commit, so the log line records a finished create.
                gobjCommDB.psbログ出力(gstrPGMID & " , VV WEB-EDI 発注(VVWEBHA)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblVVWEBHA.Text = "ＮＧ"
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' VVWEBHAテーブル生成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEBHA_Table_Create() As Boolean
        ' VVWEBHA is laid out like VVWEBRE further down, but its key is the four columns KAISYA,
        ' HADATE, HADENP and HAGYO rather than a date-and-sequence pair.
        FncVVWEBHA_Table_Create = True
        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL + " CREATE TABLE VVWEBHA "
        strSQL = strSQL + " ( "
        ' KAISYA, HADENP, HAGYO and HADATE are the only NOT NULL columns, and they match the key
        ' columns listed at the end.
        strSQL = strSQL + "    KAISYA                   NUMBER(03,0)  NOT NULL,"
        ' No column in this table has a DEFAULT, so an INSERT that omits a column stores NULL
        ' rather than 0, unlike SFSCKEY and P_TNDER.
        strSQL = strSQL + "    DATANO                   NUMBER(12,0)         ,  "
        strSQL = strSQL + "    JKUBN                    NUMBER(04,0)         ,  "
        strSQL = strSQL + "    DATADATE                 NUMBER(08,0)         ,  "
        strSQL = strSQL + "    DATATIME                 NUMBER(06,0)         ,  "
        strSQL = strSQL + "    HACODE                   NUMBER(12,0)         ,  "
        strSQL = strSQL + "    JYCODE                   NUMBER(12,0)         ,  "
        strSQL = strSQL + "    TKUBN                    NUMBER(01,0)         ,  "
        strSQL = strSQL + "    UPKAISU                  NUMBER(01,0)         ,  "
        strSQL = strSQL + "    UPHIZUKE                 NUMBER(08,0)         ,  "
        strSQL = strSQL + "    HABUMON                  NUMBER(05,0)         ,  "
        strSQL = strSQL + "    HABUMONNM                VARCHAR2(60)         ,  "
        strSQL = strSQL + "    SEBUMON                  NUMBER(06,0)         ,  "
        strSQL = strSQL + "    SEBUMONNM                VARCHAR2(60)         ,  "
        strSQL = strSQL + "    JYBUMON                  NUMBER(06,0)         ,  "
        strSQL = strSQL + "    JYBUMONNM                VARCHAR2(60)         ,  "
        strSQL = strSQL + "    HATANTO                  NUMBER(05,0)         ,  "
        strSQL = strSQL + "    HATANTONM                VARCHAR2(30)         ,  "
        strSQL = strSQL + "    INKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    BNKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    TYKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    NODATE                   NUMBER(08,0)         ,  "
        strSQL = strSQL + "    SYDATE                   NUMBER(08,0)         ,  "
        strSQL = strSQL + "    HABAN                    NUMBER(10,0)         ,  "
        strSQL = strSQL + "    HADENP                   NUMBER(12,0)  NOT NULL, "
        strSQL = strSQL + "    HAGYO                    NUMBER(02,0)  NOT NULL, "
        strSQL = strSQL + "    HADATE                   NUMBER(08,0)  NOT NULL, "
        strSQL = strSQL + "    JAN                      NUMBER(13,0)         ,  "
        strSQL = strSQL + "    JANAME                   VARCHAR2(32)         ,  "
        strSQL = strSQL + "    JANAMES                  VARCHAR2(60)         ,  "
        strSQL = strSQL + "    MAKER                    NUMBER(06,0)         ,  "
        strSQL = strSQL + "    MAKERNM                  VARCHAR2(60)         ,  "
        strSQL = strSQL + "    KATA                     VARCHAR2(20)         ,  "
        strSQL = strSQL + "    IRO                      VARCHAR2(10)         ,  "
        strSQL = strSQL + "    UKIN                     NUMBER(07,0)         ,  "
        strSQL = strSQL + "    SKIN                     NUMBER(07,0)         ,  "
        strSQL = strSQL + "    KOSU                     NUMBER(06,0)         ,  "
        ' NUMBER(14,0) allows up to 99,999,999,999,999, while UKIN and SKIN are limited to seven
        ' digits (9,999,999).
        strSQL = strSQL + "    SUKEI                    NUMBER(14,0)         ,  "
        strSQL = strSQL + "    NOCODE                   NUMBER(05,0)         ,  "
        strSQL = strSQL + "    NOZIP                    VARCHAR2(07)         ,  "
        strSQL = strSQL + "    NONAME                   VARCHAR2(60)         ,  "
        strSQL = strSQL + "    NOTANTO                  VARCHAR2(30)         ,  "
        ' Under Oracle's default byte length semantics, the 106 in VARCHAR2(106) counts bytes.
        ' Multibyte text such as Japanese therefore fits fewer than 106 characters.
        strSQL = strSQL + "    NOADD                    VARCHAR2(106)        ,  "
        strSQL = strSQL + "    NOTEL                    VARCHAR2(13)         ,  "
        strSQL = strSQL + "    KIDATE                   NUMBER(08,0)         ,  "
        strSQL = strSQL + "    KITIME                   VARCHAR2(10)         ,  "
        strSQL = strSQL + "    NITANTO                  VARCHAR2(60)         ,  "
        strSQL = strSQL + "    NIZIP                    VARCHAR2(07)         ,  "
        strSQL = strSQL + "    NINAME                   VARCHAR2(32)         ,  "
        strSQL = strSQL + "    NIADD                    VARCHAR2(106)        ,  "
        strSQL = strSQL + "    NITEL                    VARCHAR2(13)         ,  "
        strSQL = strSQL + "    HAKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    MHABAN                   NUMBER(10,0)         ,  "
        strSQL = strSQL + "    MHADENP                  NUMBER(12,0)         ,  "
        strSQL = strSQL + "    MHAGYO                   NUMBER(02,0)         ,  "
        strSQL = strSQL + "    MEMO1                    VARCHAR2(29)         ,  "
        strSQL = strSQL + "    SETDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    HENDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    DELDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    KOSDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    KOSTIME                  NUMBER(06,0)         ,  "
        strSQL = strSQL + "    TNMTNO                   NUMBER(04,0)         ,  "
        strSQL = strSQL + "    PGMID                    VARCHAR2(10)         ,  "
        strSQL = strSQL + " CONSTRAINT PK_VVWEBHA "
        ' The key lists HADATE before HADENP and HAGYO. The same slip number and line under a
        ' different HADATE can therefore be stored as a separate row.
        strSQL = strSQL + "    PRIMARY KEY (KAISYA,HADATE,HADENP,HAGYO) "
        strSQL = strSQL + "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL + "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL + " ) "
        strSQL = strSQL + " TABLESPACE MATE_DATA "
        strSQL = strSQL + " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "
        ' The CREATE is a single DDL statement, so any error in the column list makes the whole
        ' table creation fail and nothing is built.
        FncVVWEBHA_Table_Create = FncSQL_write_Exec(strSQL)
        Exit Function
    End Function

    ''' <summary>
    ''' ＶＶ　ＷＥＢ－ＥＤＩ　新規作成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEB請求_新規() As Boolean
        ' Same wrapper pattern as the order wrapper: True unless FncVVWEBSE_TABLE returns False.
        FncVVWEB請求_新規 = True

        If FncVVWEBSE_TABLE() Then
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' ＶＶWEBSE新規作成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEBSE_TABLE() As Boolean
        FncVVWEBSE_TABLE = True
        Dim strSQL As String
        ' Probes VVWEBSE; any exception from the SELECT is treated as "table missing".
        strSQL = " SELECT KAISYA FROM VVWEBSE WHERE ROWNUM = 1 "
        Try
            mcmdMate.CommandText = strSQL
            mcmdMate.Connection = mcnnMate
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            lblVVWEBSE.Text = "Pass"
        Catch ex As Exception
            ' Same create path as the other tables: transaction into mtrnOracle, build, then
            ' Commit with ＯＫ or Rollback with ＮＧ.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncVVWEBSE_Table_Create() Then
                lblVVWEBSE.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , VV WEB-EDI 請求(VVWEBSE)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblVVWEBSE.Text = "ＮＧ"
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' VVWEBSEテーブル生成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEBSE_Table_Create() As Boolean
        ' Unlike the other tables here, VVWEBSE gets no primary key and no index in MATE_INDX.
        FncVVWEBSE_Table_Create = True
        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL + " CREATE TABLE VVWEBSE "
        strSQL = strSQL + " ( "
        ' KAISYA is the only NOT NULL column, so every other column may be left NULL.
        strSQL = strSQL + "  KAISYA     NUMBER(03,0)  NOT NULL, "
        strSQL = strSQL + "  DATANO     NUMBER(12,0)         , "
        strSQL = strSQL + "  JKUBN      NUMBER(04,0)         , "
        strSQL = strSQL + "  DATADATE   NUMBER(08,0)  , "
        strSQL = strSQL + "  DATATIME   NUMBER(06,0)  , "
        strSQL = strSQL + "  SECODE     NUMBER(12,0)  , "
        strSQL = strSQL + "  SICODE     NUMBER(12,0)  , "
        strSQL = strSQL + "  TKUBN      NUMBER(01,0)  , "
        strSQL = strSQL + "  UPKAISU    NUMBER(01,0)  , "
        strSQL = strSQL + "  HABUMON    NUMBER(05,0)  , "
        strSQL = strSQL + "  HABUMONNM  VARCHAR2(60)  , "
        strSQL = strSQL + "  SEBUMON    NUMBER(06,0)  , "
        strSQL = strSQL + "  SEBUMONNM  VARCHAR2(60)  , "
        strSQL = strSQL + "  JYBUMON    NUMBER(06,0)  , "
        strSQL = strSQL + "  JYBUMONNM  VARCHAR2(60)  , "
        strSQL = strSQL + "  SEYM       NUMBER(06,0)  , "
        strSQL = strSQL + "  SEDATE     NUMBER(08,0)  , "
        strSQL = strSQL + "  SENO       NUMBER(12,0)  , "
        strSQL = strSQL + "  SEGYO      NUMBER(04,0)  , "
        strSQL = strSQL + "  SEDATES    NUMBER(08,0)  , "
        strSQL = strSQL + "  SEDATEE    NUMBER(08,0)  , "
        strSQL = strSQL + "  KUBN       NUMBER(01,0)  , "
        strSQL = strSQL + "  SKKUBN     NUMBER(01,0)  , "
        strSQL = strSQL + "  OUTNO      NUMBER(08,0)  , "
        strSQL = strSQL + "  OUTGYO     NUMBER(04,0)  , "
        strSQL = strSQL + "  INDATE     NUMBER(08,0)  , "
        strSQL = strSQL + "  SIDATE     NUMBER(08,0)  , "
        strSQL = strSQL + "  HANO       NUMBER(10,0)  , "
        strSQL = strSQL + "  HADENP     NUMBER(12,0)  , "
        strSQL = strSQL + "  HAGYO      NUMBER(02,0)  , "
        strSQL = strSQL + "  SIDENP     NUMBER(12,0)  , "
        strSQL = strSQL + "  SIGYO      NUMBER(02,0)  , "
        strSQL = strSQL + "  JAN        NUMBER(13,0)  , "
        strSQL = strSQL + "  JANAME     VARCHAR2(32)  , "
        strSQL = strSQL + "  JANAMES    VARCHAR2(60)  , "
        strSQL = strSQL + "  KATA       VARCHAR2(20)  , "
        strSQL = strSQL + "  IRO        VARCHAR2(10)  , "
        strSQL = strSQL + "  KOSU       NUMBER(06,0)  , "
        strSQL = strSQL + "  UKIN       NUMBER(07,0)  , "
        strSQL = strSQL + "  SKIN       NUMBER(07,0)  , "
        strSQL = strSQL + "  SKEI       NUMBER(13,0)  , "
        strSQL = strSQL + "  TAKUBN     NUMBER(01,0)  , "
        strSQL = strSQL + "  TAX        NUMBER(02,0)  , "
        strSQL = strSQL + "  TKIN       NUMBER(13,0)  , "
        strSQL = strSQL + "  SKEIS      NUMBER(13,0)  , "
        strSQL = strSQL + "  MEMO1      VARCHAR2(30)  , "
        strSQL = strSQL + "  SETDATE    NUMBER(08,0)  , "
        strSQL = strSQL + "  HENDATE    NUMBER(08,0)  , "
        strSQL = strSQL + "  DELDATE    NUMBER(08,0)  , "
        strSQL = strSQL + "  KOSDATE    NUMBER(08,0)  , "
        strSQL = strSQL + "  KOSTIME    NUMBER(06,0)  , "
        strSQL = strSQL + "  TNMTNO     NUMBER(04,0)  , "
        ' PGMID ends the list without a comma because no constraint clause follows. With no key,
        ' rows that are identical in every column can be inserted more than once.
        strSQL = strSQL + "  PGMID      VARCHAR2(10)   "
        strSQL = strSQL + " ) "
        strSQL = strSQL + " TABLESPACE MATE_DATA "
        strSQL = strSQL + " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "
        ' The result is FncSQL_write_Exec's return value, which becomes the probe caller's ＯＫ or
        ' ＮＧ.
        FncVVWEBSE_Table_Create = FncSQL_write_Exec(strSQL)
        Exit Function
    End Function

    ''' <summary>
    ''' ＶＶ　ＷＥＢ－ＥＤＩ返品作成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEB返品_新規() As Boolean
        ' Same wrapper pattern: True unless FncVVWEBRE_TABLE returns False.
        FncVVWEB返品_新規 = True

        If FncVVWEBRE_TABLE() Then
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' ＶＶWEBRE新規作成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEBRE_TABLE() As Boolean
        FncVVWEBRE_TABLE = True
        Dim strSQL As String
        ' Probes VVWEBRE; success sets Pass, and any exception falls through to the create.
        strSQL = " SELECT KAISYA FROM VVWEBRE WHERE ROWNUM = 1 "
        Try
            mcmdMate.CommandText = strSQL
            mcmdMate.Connection = mcnnMate
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            lblVVWEBRE.Text = "Pass"
        Catch ex As Exception
            ' The create path mirrors the order and billing tables, so the three labels behave the
            ' same way.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncVVWEBRE_Table_Create() Then
                lblVVWEBRE.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , VV WEB-EDI 返品(VVWEBRE)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblVVWEBRE.Text = "ＮＧ"
                Return False
            End If
        End Try
    End Function


    ''' <summary>
    ''' VVWEBREテーブル生成
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncVVWEBRE_Table_Create() As Boolean
        ' VVWEBRE copies VVWEBHA's column list but adds S_DATE and SEQ at the front as its key.
        FncVVWEBRE_Table_Create = True
        Dim strSQL As String
        strSQL = ""
        strSQL = strSQL + " CREATE TABLE VVWEBRE "
        strSQL = strSQL + " ( "
        strSQL = strSQL + "    KAISYA                   NUMBER(03,0)  NOT NULL, "
        ' S_DATE and SEQ, with KAISYA, form the key at the end of the list. HADENP, HAGYO and
        ' HADATE are nullable here, unlike in VVWEBHA.
        strSQL = strSQL + "    S_DATE                   NUMBER(08,0)  NOT NULL,"
        strSQL = strSQL + "    SEQ                      NUMBER(08,0)  NOT NULL,"
        strSQL = strSQL + "    DATANO                   NUMBER(12,0)         ,  "
        strSQL = strSQL + "    JKUBN                    NUMBER(04,0)         ,  "
        strSQL = strSQL + "    DATADATE                 NUMBER(08,0)         ,  "
        strSQL = strSQL + "    DATATIME                 NUMBER(06,0)         ,  "
        strSQL = strSQL + "    HACODE                   NUMBER(12,0)         ,  "
        strSQL = strSQL + "    JYCODE                   NUMBER(12,0)         ,  "
        strSQL = strSQL + "    TKUBN                    NUMBER(01,0)         ,  "
        strSQL = strSQL + "    UPKAISU                  NUMBER(01,0)         ,  "
        strSQL = strSQL + "    UPHIZUKE                 NUMBER(08,0)         ,  "
        strSQL = strSQL + "    HABUMON                  NUMBER(05,0)         ,  "
        strSQL = strSQL + "    HABUMONNM                VARCHAR2(60)         ,  "
        strSQL = strSQL + "    SEBUMON                  NUMBER(06,0)         ,  "
        strSQL = strSQL + "    SEBUMONNM                VARCHAR2(60)         ,  "
        strSQL = strSQL + "    JYBUMON                  NUMBER(06,0)         ,  "
        strSQL = strSQL + "    JYBUMONNM                VARCHAR2(60)         ,  "
        strSQL = strSQL + "    HATANTO                  NUMBER(05,0)         ,  "
        strSQL = strSQL + "    HATANTONM                VARCHAR2(30)         ,  "
        strSQL = strSQL + "    INKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    BNKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    TYKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    NODATE                   NUMBER(08,0)         ,  "
        strSQL = strSQL + "    SYDATE                   NUMBER(08,0)         ,  "
        strSQL = strSQL + "    HABAN                    NUMBER(10,0)         ,  "
        strSQL = strSQL + "    HADENP                   NUMBER(12,0)         ,  "
        strSQL = strSQL + "    HAGYO                    NUMBER(02,0)         ,  "
        strSQL = strSQL + "    HADATE                   NUMBER(08,0)         ,  "
        strSQL = strSQL + "    JAN                      NUMBER(13,0)         ,  "
        strSQL = strSQL + "    JANAME                   VARCHAR2(32)         ,  "
        strSQL = strSQL + "    JANAMES                  VARCHAR2(60)         ,  "
        strSQL = strSQL + "    MAKER                    NUMBER(06,0)         ,  "
        strSQL = strSQL + "    MAKERNM                  VARCHAR2(60)         ,  "
        strSQL = strSQL + "    KATA                     VARCHAR2(20)         ,  "
        strSQL = strSQL + "    IRO                      VARCHAR2(10)         ,  "
        strSQL = strSQL + "    UKIN                     NUMBER(07,0)         ,  "
        strSQL = strSQL + "    SKIN                     NUMBER(07,0)         ,  "
        strSQL = strSQL + "    KOSU                     NUMBER(06,0)         ,  "
        strSQL = strSQL + "    SUKEI                    NUMBER(14,0)         ,  "
        strSQL = strSQL + "    NOCODE                   NUMBER(05,0)         ,  "
        strSQL = strSQL + "    NOZIP                    VARCHAR2(07)         ,  "
        strSQL = strSQL + "    NONAME                   VARCHAR2(60)         ,  "
        strSQL = strSQL + "    NOTANTO                  VARCHAR2(30)         ,  "
        strSQL = strSQL + "    NOADD                    VARCHAR2(106)        ,  "
        strSQL = strSQL + "    NOTEL                    VARCHAR2(13)         ,  "
        strSQL = strSQL + "    KIDATE                   NUMBER(08,0)         ,  "
        strSQL = strSQL + "    KITIME                   VARCHAR2(10)         ,  "
        strSQL = strSQL + "    NITANTO                  VARCHAR2(60)         ,  "
        strSQL = strSQL + "    NIZIP                    VARCHAR2(07)         ,  "
        strSQL = strSQL + "    NINAME                   VARCHAR2(32)         ,  "
        strSQL = strSQL + "    NIADD                    VARCHAR2(106)        ,  "
        strSQL = strSQL + "    NITEL                    VARCHAR2(13)         ,  "
        strSQL = strSQL + "    HAKUBN                   NUMBER(01,0)         ,  "
        strSQL = strSQL + "    MHABAN                   NUMBER(10,0)         ,  "
        strSQL = strSQL + "    MHADENP                  NUMBER(12,0)         ,  "
        strSQL = strSQL + "    MHAGYO                   NUMBER(02,0)         ,  "
        strSQL = strSQL + "    MEMO1                    VARCHAR2(29)         ,    "
        strSQL = strSQL + "    SETDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    HENDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    DELDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    KOSDATE                  NUMBER(08,0)         ,  "
        strSQL = strSQL + "    KOSTIME                  NUMBER(06,0)         ,  "
        strSQL = strSQL + "    TNMTNO                   NUMBER(04,0)         ,  "
        strSQL = strSQL + "    PGMID                    VARCHAR2(10)         ,  "
        strSQL = strSQL + " CONSTRAINT PK_VVWEBRE "
        ' A three-part key lets several rows share a slip number, as long as their S_DATE and SEQ
        ' differ. For example, two rows with the same HADENP and SEQ values 1 and 2 on one S_DATE
        ' can both be stored.
        strSQL = strSQL + "    PRIMARY KEY (KAISYA,S_DATE,SEQ) "
        strSQL = strSQL + "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL + "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL + " ) "
        strSQL = strSQL + " TABLESPACE MATE_DATA "
        strSQL = strSQL + " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "
        FncVVWEBRE_Table_Create = FncSQL_write_Exec(strSQL)
        Exit Function
    End Function


    ''' <summary>
    ''' そのや店舗追加
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function Fncそのや_マスター_追加() As Boolean
        ' Wrapper over FncBRILALIO_MasterTABLE_ADD: it returns True unless that function returns
        ' False.
        Fncそのや_マスター_追加 = True
        If FncBRILALIO_MasterTABLE_ADD() Then

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' そのやマスター追加
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncBRILALIO_MasterTABLE_ADD() As Boolean
        ' The function's own result variable serves as a running success flag. Each later stage
        ' checks it, so a failure in one table stops the changes to the tables after it.
        FncBRILALIO_MasterTABLE_ADD = True
        Dim strSQL As String
        ' SYUKEI, the last of the seven TENPO columns added, is probed, so its presence means all
        ' seven exist. If an earlier run stopped part way, the columns it added are skipped and
        ' the rest are added.
        strSQL = " SELECT SYUKEI FROM TENPO WHERE ROWNUM = 1 "
        Try
            mcmdMate.CommandText = strSQL
            mcmdMate.Connection = mcnnMate
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            ' Pass means TENPO already has SYUKEI, so no column is added on this run.
            lblTenpoS.Text = "Pass"
        Catch ex As Exception
            ' Runs only when the SYUKEI probe threw. The Tenpo builder then adds whichever of its
            ' seven columns are still absent.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncBRILALIO_TenpoTABLE_ADD_GO() Then
                lblTenpoS.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 店舗ＭＦにそのや追加 OK")
            Else
                mtrnOracle.Rollback()
                lblTenpoS.Text = "ＮＧ"
                gobjCommDB.psbログ出力(gstrPGMID & " , 店舗ＭＦにそのや追加 NG")
                ' This sets the result to False instead of returning. The Refresh below still
                ' runs, and the SIIRE and SYOHN stages are skipped by the flag checks.
                FncBRILALIO_MasterTABLE_ADD = False
            End If
        End Try
        ' Refresh repaints the label at once. The DDL runs synchronously on the form's thread, so
        ' otherwise the label would not update until the whole sequence finished.
        lblTenpoS.Refresh()

        ' SIIRE is changed only when the TENPO stage passed or succeeded, so a TENPO failure
        ' leaves SIIRE untouched.
        If FncBRILALIO_MasterTABLE_ADD = True Then
            ' SYUKEI, the last SIIRE column added, is probed, so its presence decides Pass.
            strSQL = " SELECT SYUKEI FROM SIIRE WHERE ROWNUM = 1 "
            Try
                mcmdMate.CommandText = strSQL
                mcmdMate.Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader()
                drdMate.Close()
                lblSiireS.Text = "Pass"
            Catch ex As Exception
                mtrnOracle = mcnnMate.BeginTransaction
                ' On success the SIIRE changes are committed and logged; on failure the flag drops
                ' to False, which also skips the SYOHN stage.
                If FncBRILALIO_SiireTABLE_ADD_GO() Then
                    lblSiireS.Text = "ＯＫ"
                    mtrnOracle.Commit()
                    gobjCommDB.psbログ出力(gstrPGMID & " , 仕入ＭＦにそのや追加 OK")
                Else
                    mtrnOracle.Rollback()
                    lblSiireS.Text = "ＮＧ"
                    gobjCommDB.psbログ出力(gstrPGMID & " , 仕入ＭＦにそのや追加 NG")
                    FncBRILALIO_MasterTABLE_ADD = False
                End If
            End Try
        End If
        ' Called even when the SIIRE stage was skipped; in that case the label keeps whatever text
        ' it had before.
        lblSiireS.Refresh()

        If FncBRILALIO_MasterTABLE_ADD = True Then
            ' SYOHN's presence is judged by the HINBAN_N column; if that column is absent, the
            ' product-master additions run.
            strSQL = " SELECT HINBAN_N FROM SYOHN WHERE ROWNUM = 1 "
            Try
                mcmdMate.CommandText = strSQL
                mcmdMate.Connection = mcnnMate
                drdMate = mcmdMate.ExecuteReader()
                drdMate.Close()
                lblSyohnS.Text = "Pass"
            Catch ex As Exception
                mtrnOracle = mcnnMate.BeginTransaction
                ' Same commit-or-rollback pattern as the two earlier stages. A failure here sets
                ' the final result to False.
                If FncBRILALIO_SyohnTABLE_ADD_GO() Then
                    lblSyohnS.Text = "ＯＫ"
                    mtrnOracle.Commit()
                    gobjCommDB.psbログ出力(gstrPGMID & " , 商品ＭＦにそのや追加 OK")
                Else
                    mtrnOracle.Rollback()
                    lblSyohnS.Text = "ＮＧ"
                    gobjCommDB.psbログ出力(gstrPGMID & " , 商品ＭＦにそのや追加 NG")
                    FncBRILALIO_MasterTABLE_ADD = False
                End If
            End Try
        End If
        lblSyohnS.Refresh()

    End Function

    ''' <summary>
    ''' Tenpoテーブルにそのや追加
    ''' </summary>
    ''' <returns>True:正常 , False:異常</returns>
    Private Function FncBRILALIO_TenpoTABLE_ADD_GO() As Boolean
        ' Starts at True and turns False only when an ALTER fails. The seven columns are added one
        ' at a time, in the order shown.
        FncBRILALIO_TenpoTABLE_ADD_GO = True
        Dim strSQL As String = ""

        ' Each column is added by its own ALTER TABLE. Oracle commits every DDL statement as it
        ' runs, so columns added before a failing step stay in the table, and the next run skips
        ' them. SYUKEI goes last because it is the column the caller probes; once it exists, the
        ' caller shows Pass and these steps are not run again.
        strSQL = "ALTER TABLE TENPO " _
        & " ADD " _
        & " ( " _
        & "HTENPO NUMBER(2,0) DEFAULT 0" _
        & " ) " & vbNewLine
        ' AndAlso short-circuits. When FncCheckColumn reports the column as present, the ALTER is
        ' skipped and the step counts as a success; the ALTER runs only when the check returns
        ' False.
        If FncCheckColumn("TENPO", "HTENPO") = False AndAlso FncSQL_write_Exec(strSQL) = False Then
            FncBRILALIO_TenpoTABLE_ADD_GO = False
            Exit Function
        End If
        strSQL = "ALTER TABLE TENPO " _
        & " ADD " _
        & " ( " _
        & "SCD NUMBER(5,0) DEFAULT 0" _
        & " ) " & vbNewLine
        ' Same check-then-add step for SCD. A failure exits immediately, so columns after it are
        ' not attempted on this run.
        If FncCheckColumn("TENPO", "SCD") = False AndAlso FncSQL_write_Exec(strSQL) = False Then
            FncBRILALIO_TenpoTABLE_ADD_GO = False
            Exit Function
        End If
        strSQL = "ALTER TABLE TENPO " _
        & " ADD " _
        & " ( " _
        & "SARARI NUMBER(9,0) DEFAULT 0" _
        & " ) " & vbNewLine
        ' NUMBER(9,0) allows up to 999,999,999. Because of DEFAULT 0, Oracle fills this column
        ' with 0 in every existing TENPO row as it is added.
        If FncCheckColumn("TENPO", "SARARI") = False AndAlso FncSQL_write_Exec(strSQL) = False Then
            FncBRILALIO_TenpoTABLE_ADD_GO = False
            Exit Function
        End If
        strSQL = "ALTER TABLE TENPO " _
        & " ADD " _
        & " ( " _
        & "TSARARI NUMBER(9,0) DEFAULT 0" _
        & " ) " & vbNewLine
        ' TSARARI follows the same pattern, with the same size and default as SARARI.
        If FncCheckColumn("TENPO", "TSARARI") = False AndAlso FncSQL_write_Exec(strSQL) = False Then
            FncBRILALIO_TenpoTABLE_ADD_GO = False
            Exit Function
        End If
        strSQL = "ALTER TABLE TENPO " _
        & " ADD " _
        & " ( " _
        & "HZAIKO NUMBER(9,0) DEFAULT 0" _
        & " ) " & vbNewLine
        ' HZAIKO is added only if FncCheckColumn reports it missing.
        If FncCheckColumn("TENPO", "HZAIKO") = False AndAlso FncSQL_write_Exec(strSQL) = False Then
            FncBRILALIO_TenpoTABLE_ADD_GO = False
            Exit Function
        End If
        strSQL = "ALTER TABLE TENPO " _
        & " ADD " _
        & " ( " _
        & "MZAIKO NUMBER(9,0) DEFAULT 0" _
        & " ) " & vbNewLine
        ' MZAIKO is the last column guarded by FncCheckColumn; SYUKEI below has no such check.
        If FncCheckColumn("TENPO", "MZAIKO") = False AndAlso FncSQL_write_Exec(strSQL) = False Then
            FncBRILALIO_TenpoTABLE_ADD_GO = False
            Exit Function
        End If
        strSQL = "ALTER TABLE TENPO " _
        & " ADD " _
        & " ( " _
        & "SYUKEI NUMBER(2,0) DEFAULT 0" _
        & " ) " & vbNewLine
        ' SYUKEI is added without a FncCheckColumn check, because this function is reached only
        ' after the SYUKEI probe threw. If SYUKEI exists anyway and the probe failed for another
        ' reason, this ALTER fails and the function returns False.
        If FncSQL_write_Exec(strSQL) = False Then
            FncBRILALIO_TenpoTABLE_ADD_GO = False
            Exit Function
        End If

    End Function

End Class
