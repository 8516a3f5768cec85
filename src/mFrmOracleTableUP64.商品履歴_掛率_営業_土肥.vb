' Adds missing Oracle tables, columns and a sequence for this form. Most steps run the same
' pattern: a one-row SELECT through the shared mcmdMate and mcnnMate checks whether the object
' exists. Any exception from that check counts as "absent", and the code then runs the matching
' CREATE or ALTER inside a transaction kept in mtrnOracle, committing and logging on success or
' rolling back on failure. Each DDL string is built here and handed to FncSQL_write_Exec, whose
' Boolean result drives every branch. Form labels show the outcome (Pass or a Pass_ variant when
' the object was already there, ＯＫ or a Go_ variant when it was created, ＮＧ or an ＮＧ_ variant when
' creation failed). The checking functions return False only when creation fails.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports clsTANTO
Imports Oracle.DataAccess.Client
Imports cls共通処理


Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

#Region "                商品変更履歴　新規"


    ''' <summary>
    ''' Adds the twenty columns HUKIN1 to HUKIN10 and HUKIN1S to HUKIN10S to SYOHNPR, one ALTER at a
    ''' time and always in that interleaved order. Each statement runs only if the one before it
    ''' returned True, so the first False ends the chain. Later columns are then not attempted, and
    ''' columns already added are not removed here.
    ''' </summary>
    Private Function FncSYOHNPR_HUKIN_Create() As Boolean
        Dim strQUERY As String

        ' Starts as success; only the Else branches below change it, and only the one belonging to
        ' the failing step runs.
        FncSYOHNPR_HUKIN_Create = True

        ' Every column is NUMBER(11,2) with DEFAULT 0, so values up to 999999999.99 fit, and rows
        ' present at ALTER time read 0 in the new column.
        strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN1  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
        If FncSQL_write_Exec(strQUERY) Then
            strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN1S  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
            If FncSQL_write_Exec(strQUERY) Then

                strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN2  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                If FncSQL_write_Exec(strQUERY) Then

                    ' The lower-case "s" makes no difference, because Oracle folds unquoted
                    ' identifiers to upper case; the column is created as HUKIN2S like its
                    ' neighbours.
                    strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN2s NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                    If FncSQL_write_Exec(strQUERY) Then

                        strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN3  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                        If FncSQL_write_Exec(strQUERY) Then

                            strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN3S NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                            If FncSQL_write_Exec(strQUERY) Then
                                strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN4  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                If FncSQL_write_Exec(strQUERY) Then

                                    strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN4S NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                    If FncSQL_write_Exec(strQUERY) Then

                                        strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN5  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                        If FncSQL_write_Exec(strQUERY) Then

                                            strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN5S NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                            If FncSQL_write_Exec(strQUERY) Then
                                                strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN6  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                If FncSQL_write_Exec(strQUERY) Then

                                                    strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN6S NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                    If FncSQL_write_Exec(strQUERY) Then

                                                        strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN7  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                        If FncSQL_write_Exec(strQUERY) Then

                                                            strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN7s NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                            If FncSQL_write_Exec(strQUERY) Then

                                                                strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN8  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                                If FncSQL_write_Exec(strQUERY) Then

                                                                    strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN8S NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                                    If FncSQL_write_Exec(strQUERY) Then

                                                                        strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN9  NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                                        If FncSQL_write_Exec(strQUERY) Then

                                                                            strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN9S NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                                            If FncSQL_write_Exec(strQUERY) Then
                                                                                strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN10 NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                                                If FncSQL_write_Exec(strQUERY) Then

                                                                                    strQUERY = "ALTER TABLE SYOHNPR  ADD    ( HUKIN10S NUMBER(11,2) DEFAULT 0 ) " & vbNewLine
                                                                                    ' The last step has an empty Then, so full success
                                                                                    ' leaves the initial True in place.
                                                                                    If FncSQL_write_Exec(strQUERY) Then
                                                                                    Else
                                                                                        ' Each Else sits at the depth of the step it guards,
                                                                                        ' so exactly one of them runs when a step fails and
                                                                                        ' none runs when all twenty succeed.
                                                                                        FncSYOHNPR_HUKIN_Create = False
                                                                                    End If
                                                                                Else
                                                                                    FncSYOHNPR_HUKIN_Create = False
                                                                                End If
                                                                            Else
                                                                                FncSYOHNPR_HUKIN_Create = False
                                                                            End If
                                                                        Else
                                                                            FncSYOHNPR_HUKIN_Create = False
                                                                        End If
                                                                    Else
                                                                        FncSYOHNPR_HUKIN_Create = False
                                                                    End If
                                                                Else
                                                                    FncSYOHNPR_HUKIN_Create = False
                                                                End If
                                                            Else
                                                                FncSYOHNPR_HUKIN_Create = False
                                                            End If
                                                        Else
                                                            FncSYOHNPR_HUKIN_Create = False
                                                        End If
                                                    Else
                                                        FncSYOHNPR_HUKIN_Create = False
                                                    End If
                                                Else
                                                    FncSYOHNPR_HUKIN_Create = False
                                                End If
                                            Else
                                                FncSYOHNPR_HUKIN_Create = False
                                            End If
                                        Else
                                            FncSYOHNPR_HUKIN_Create = False
                                        End If
                                    Else
                                        FncSYOHNPR_HUKIN_Create = False
                                    End If
                                Else
                                    FncSYOHNPR_HUKIN_Create = False
                                End If
                            Else
                                FncSYOHNPR_HUKIN_Create = False
                            End If
                        Else
                            FncSYOHNPR_HUKIN_Create = False
                        End If
                    Else
                        FncSYOHNPR_HUKIN_Create = False
                    End If
                Else
                    FncSYOHNPR_HUKIN_Create = False
                End If
            Else
                FncSYOHNPR_HUKIN_Create = False
            End If
        Else
            FncSYOHNPR_HUKIN_Create = False
        End If
    End Function
    ''' <summary>
    ''' Returns the result of the SYOHNPR table and sequence check. The function keeps the True or
    ''' False from FncSYOHNPR_Check and does nothing else.
    ''' </summary>
    Private Function Fnc商品変更履歴_新規() As Boolean

        Fnc商品変更履歴_新規 = True

        If FncSYOHNPR_Check() Then
        Else
            Fnc商品変更履歴_新規 = False
        End If
    End Function
    ''' <summary>
    ''' Makes sure SYOHNPR and the sequence SYOHNSEQ_888 exist, in that order, and shows each result
    ''' in its own label. The function returns False only when a needed CREATE fails, and a failed
    ''' table step skips the sequence step entirely.
    ''' </summary>
    Public Function FncSYOHNPR_Check() As Boolean

        Dim strQUERY As String
        FncSYOHNPR_Check = True
        '*****************************************************************
        '   商品変更履歴
        '*****************************************************************
        strQUERY = " SELECT PR_SEQ FROM SYOHNPR WHERE ROWNUM = 1 "

        ' The table counts as present whenever this SELECT runs without an exception, even if
        ' SYOHNPR has no rows, because ROWNUM = 1 only caps the result. Any exception here sends
        ' control to the create branch, whatever its cause, including a missing PR_SEQ column.
        Try
            With mcmdMate
                .CommandText = strQUERY
                .Connection = mcnnMate
            End With

            ' クエリーの実行
            drdMate = mcmdMate.ExecuteReader
            ' The reader is closed at once because no row is ever read; only whether ExecuteReader
            ' threw matters.
            drdMate.Close()
            SYOHNPR_A.Text = "Pass"

        Catch ex As Exception
            ' A transaction is opened only on the create path and stored in the shared mtrnOracle
            ' field, which the later Commit or Rollback use.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncSYOHNPR_Create() Then
                SYOHNPR_A.Text = "ＯＫ"
                '   ログ出力
                mtrnOracle.Commit()
                ' A log line is written only after a commit, so the log records creations but not
                ' existing tables or failures.
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "商品変更履歴(SYOHNPR)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                SYOHNPR_A.Text = "ＮＧ"
                ' Setting False here also makes the check below exit before the sequence is
                ' touched.
                FncSYOHNPR_Check = False
            End If
        End Try

        '*****************************************************************
        '   商品変更連番
        '*****************************************************************

        If FncSYOHNPR_Check = False Then
            ' Reads the function's own return value, so the sequence check runs only when the
            ' table step passed or created the table.
            Exit Function
        End If

        ' Selecting nextval is the existence test, so every run where the sequence already exists
        ' advances SYOHNSEQ_888 by one.
        strQUERY = " select syohnseq_888.nextval from dual "

        Try
            With mcmdMate
                .CommandText = strQUERY
                .Connection = mcnnMate
            End With

            ' クエリーの実行
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            SyohnPR_SEQ_A.Text = "Pass"

        Catch ex As Exception
            ' Same create-on-exception pattern as the table step. A failure here leaves the table
            ' step's result in place but sets the return value to False.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncSYOHNPR_SEQ_Create() Then
                SyohnPR_SEQ_A.Text = "ＯＫ"
                '   ログ出力
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "商品変更連番(SYOHNSEQ_888)をSEQUENCEにOK")
            Else
                mtrnOracle.Rollback()
                SyohnPR_SEQ_A.Text = "ＮＧ"
                FncSYOHNPR_Check = False
            End If

        End Try
    End Function
    ''' <summary>
    ''' Drops SYOHNPR and returns FncSQL_write_Exec's result. Nothing in this file calls it before
    ''' FncSYOHNPR_Create.
    ''' </summary>
    Private Function FncSYOHNPR_Drop() As Boolean

        Dim strQUERY As String = ""

        FncSYOHNPR_Drop = True


        ' PURGE bypasses the Oracle recycle bin, so a table dropped this way cannot be restored
        ' with FLASHBACK TABLE.
        strQUERY = " DROP TABLE SYOHNPR PURGE "

        '   Trueの場合はイレーサ
        FncSYOHNPR_Drop = FncSQL_write_Exec(strQUERY)

    End Function
    ''' <summary>
    ''' Builds the CREATE TABLE statement for SYOHNPR as one string and runs it. The first block of
    ''' columns is a plain list of values, followed by the PR_ columns, whose key columns PR_SEQ and
    ''' PR_DATE are NOT NULL.
    ''' </summary>
    Private Function FncSYOHNPR_Create() As Boolean


        Dim strQUERY As String = ""

        FncSYOHNPR_Create = True

        ' Every fragment ends with a space or ", " so that joining them never fuses two tokens; a
        ' removed trailing space would break the SQL.
        strQUERY = strQUERY & "CREATE TABLE SYOHNPR "
        strQUERY = strQUERY & "( "
        strQUERY = strQUERY & "    KAISYA    NUMBER(3,0)  NOT NULL, "
        strQUERY = strQUERY & "    TENPO     NUMBER(5,0)  NOT NULL, "
        strQUERY = strQUERY & "    CD        NUMBER(14,0) NOT NULL, "
        strQUERY = strQUERY & "    SCD       NUMBER(14,0)         , "
        strQUERY = strQUERY & "    NM        VARCHAR2(50)         , "
        strQUERY = strQUERY & "    KANA      VARCHAR2(32)         , "
        strQUERY = strQUERY & "    KIKAKU    VARCHAR2(16)         , "
        strQUERY = strQUERY & "    BUMON     NUMBER(4,0)          , "
        strQUERY = strQUERY & "    MAKER     NUMBER(9,0)          , "
        strQUERY = strQUERY & "    CLASS     NUMBER(4,0)          , "
        strQUERY = strQUERY & "    REPOT     NUMBER(4,0)          , "
        strQUERY = strQUERY & "    HINBAN    VARCHAR2(15)         , "
        strQUERY = strQUERY & "    COLOR     VARCHAR2(10)         , "
        strQUERY = strQUERY & "    SSIZE     VARCHAR2(10)         , "
        strQUERY = strQUERY & "    URITAX    NUMBER(1,0)          , "
        strQUERY = strQUERY & "    SIRTAX    NUMBER(1,0)          , "
        strQUERY = strQUERY & "    ITAK      NUMBER(1,0)          , "
        strQUERY = strQUERY & "    SETKUB    NUMBER(1,0)          , "
        strQUERY = strQUERY & "    NKUBN1    NUMBER(1,0)          , "
        strQUERY = strQUERY & "    NKUBN2    NUMBER(1,0)          , "
        strQUERY = strQUERY & "    PBAISU    NUMBER(2,0)          , "
        strQUERY = strQUERY & "    MIX       NUMBER(3,0)          , "
        strQUERY = strQUERY & "    TANABAN   NUMBER(8,0)          , "
        strQUERY = strQUERY & "    TANTO     NUMBER(13,0)         , "
        strQUERY = strQUERY & "    SYUKYU    NUMBER(2,0)          , "
        strQUERY = strQUERY & "    DOSUU     NUMBER(4,2)          , "
        strQUERY = strQUERY & "    YOURYOU   NUMBER(8,2)          , "
        strQUERY = strQUERY & "    IRISUU    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    TANI      NUMBER(2,0)          , "
        strQUERY = strQUERY & "    TEIKA     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    IDKIN     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    SIIRE     NUMBER(6,0)          , "
        strQUERY = strQUERY & "    UKINS     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    UKIN      NUMBER(11,2)         , "
        strQUERY = strQUERY & "    DKINS     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    DKIN      NUMBER(11,2)         , "
        strQUERY = strQUERY & "    TUKINS    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    TUKIN     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    TDKINS    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    TDKIN     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    SIIRE1    NUMBER(6,0)          , "
        strQUERY = strQUERY & "    UKINS1    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    UKIN1     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    DKINS1    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    DKIN1     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    SIIRE2    NUMBER(6,0)          , "
        strQUERY = strQUERY & "    UKINS2    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    UKIN2     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    DKINS2    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    DKIN2     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    KUKIN1    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    KUKIN2    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    KUKIN3    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    UDATE     NUMBER(8,0)          , "
        strQUERY = strQUERY & "    SETDATE   NUMBER(8,0)          , "
        strQUERY = strQUERY & "    HENDATE   NUMBER(8,0)          , "
        strQUERY = strQUERY & "    DELDATE   NUMBER(8,0)          , "
        strQUERY = strQUERY & "    KOSDATE   NUMBER(8,0)          , "
        strQUERY = strQUERY & "    KOSTIME   NUMBER(6,0)          , "
        strQUERY = strQUERY & "    TNMTNO    NUMBER(4,0)          , "
        strQUERY = strQUERY & "    PGMID     VARCHAR2(10)         , "
        strQUERY = strQUERY & "    SSDATE    NUMBER(08,0)         , "
        strQUERY = strQUERY & "    ESDATE    NUMBER(08,0)         , "
        strQUERY = strQUERY & "    COLONO    NUMBER(04,0)         , "
        strQUERY = strQUERY & "    SIZENO    NUMBER(04,0)         , "
        strQUERY = strQUERY & "    KISETU    NUMBER(02,0)         , "
        strQUERY = strQUERY & "    GENKA     NUMBER(09,0)         , "
        strQUERY = strQUERY & "    PRES      NUMBER(09,0)         , "
        strQUERY = strQUERY & "    KIKAKCD1  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    KIKAKCD2  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    KIKAKCD3  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    KIKAKCD4  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    KIKAKCD5  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    KIKAKCD6  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    HINKUBN1  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    HINKUBN2  NUMBER(03,0)         , "
        strQUERY = strQUERY & "    ZKOSU     NUMBER(11,0)         , "
        strQUERY = strQUERY & "    ZDKEI     NUMBER(11,0)         , "
        strQUERY = strQUERY & "    ZUKEI     NUMBER(11,0)         , "
        strQUERY = strQUERY & "    OPEN1     VARCHAR2(10)         , "
        strQUERY = strQUERY & "    KINKYU    NUMBER(01,0)         , "
        ' PR_SEQ is NUMBER(8,0), which matches the sequence MAXVALUE of 99999999 set in
        ' FncSYOHNPR_SEQ_Create, so every sequence value fits.
        strQUERY = strQUERY & "    PR_SEQ    NUMBER(08,0)  NOT NULL  , "
        strQUERY = strQUERY & "    PR_MODE   NUMBER(01,0)            , "
        strQUERY = strQUERY & "    PR_DATE   NUMBER(08,0)  NOT NULL  , "
        strQUERY = strQUERY & "    PR_TIME   NUMBER(06,0)            , "
        strQUERY = strQUERY & "    PR_TNMTNO NUMBER(04,0)            , "
        strQUERY = strQUERY & "    PR_TANTO  NUMBER(13,0)            , "
        strQUERY = strQUERY & "    PR_PGMID  VARCHAR2(10)            , "
        ' The constraint follows the last column's comma as an out-of-line table constraint. The
        ' key (PR_SEQ, PR_DATE) rejects a row only when both match, so a sequence value can repeat
        ' on a different PR_DATE.
        strQUERY = strQUERY & " CONSTRAINT PK_SYOHNPR  "
        strQUERY = strQUERY & "    PRIMARY KEY (PR_SEQ,PR_DATE) "
        ' The primary-key index goes to tablespace MATE_INDX with its own storage clause, while
        ' the table rows go to MATE_DATA below; both tablespaces must exist for the CREATE to
        ' succeed.
        strQUERY = strQUERY & "    USING INDEX TABLESPACE MATE_INDX "
        strQUERY = strQUERY & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strQUERY = strQUERY & ") "
        strQUERY = strQUERY & "TABLESPACE MATE_DATA "
        strQUERY = strQUERY & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        ' The initial True is replaced by the execution result, so this function's value is
        ' exactly what FncSQL_write_Exec returns.
        FncSYOHNPR_Create = FncSQL_write_Exec(strQUERY)

    End Function
    ''' <summary>
    ''' Drops the SYOHNSEQ_888 sequence and returns the execution result. A later FncSYOHNPR_Check
    ''' call would recreate it, because its nextval test would fail.
    ''' </summary>
    Private Function FncSYOHNPR_SEQ_Drop() As Boolean

        Dim strQUERY As String = ""

        FncSYOHNPR_SEQ_Drop = True

        strQUERY = " DROP SEQUENCE SYOHNSEQ_888"
        '   Trueの場合はイレーサ
        FncSYOHNPR_SEQ_Drop = FncSQL_write_Exec(strQUERY)

    End Function
    Private Function FncSYOHNPR_SEQ_Create() As Boolean

        Dim strQUERY As String = ""

        FncSYOHNPR_SEQ_Create = True

        ' With CYCLE, the value after 99999999 wraps back to MINVALUE 1 instead of raising an
        ' error, so numbering restarts. For example, ...99999998, 99999999, 1, 2. Uniqueness in
        ' SYOHNPR then depends on PR_DATE differing.
        strQUERY = " CREATE SEQUENCE SYOHNSEQ_888 MINVALUE 1 MAXVALUE 99999999 CYCLE "
        '   Trueの場合はイレーサ
        FncSYOHNPR_SEQ_Create = FncSQL_write_Exec(strQUERY)

    End Function
#End Region

#Region "                商品掛率"
    ''' <summary>
    ''' Returns the SYRITU check result unchanged.
    ''' </summary>
    Private Function Fnc商品掛率_新規() As Boolean

        Fnc商品掛率_新規 = True

        If FncSYRITU_TABLE() Then
        Else
            Fnc商品掛率_新規 = False
        End If
    End Function
    ''' <summary>
    ''' Ensures the SYRITU table exists, using the same check-then-create pattern as
    ''' FncSYOHNPR_Check, and reports the result in lblSYRITU. It returns False only when the CREATE
    ''' fails.
    ''' </summary>
    Private Function FncSYRITU_TABLE() As Boolean

        Dim strQUERY As String

        FncSYRITU_TABLE = True
        '*****************************************************************
        '   商品掛率存在チェック
        '*****************************************************************
        strQUERY = " SELECT KAISYA FROM SYRITU WHERE ROWNUM = 1 "

        ' The check reads only KAISYA, so any existing SYRITU table passes, whatever its other
        ' columns, and an empty one passes too.
        Try
            With mcmdMate
                .CommandText = strQUERY
                .Connection = mcnnMate
            End With

            ' クエリーの実行
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblSYRITU.Text = "Pass"

        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            ' Creation runs inside the transaction just opened; mtrnOracle is shared, so this
            ' reassignment replaces any earlier transaction object held there.
            If FncSYRITU_Table_Create() Then
                lblSYRITU.Text = "ＯＫ"
                '   ログ出力
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "商品掛率(SYRITU)TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblSYRITU.Text = "ＮＧ"
                FncSYRITU_TABLE = False
            End If
        End Try

    End Function
    ''' <summary>
    ''' Builds and runs the CREATE TABLE statement for SYRITU. Each row is keyed by KAISYA, MAIN and
    ''' SUB.
    ''' </summary>
    Private Function FncSYRITU_Table_Create() As Boolean
        Dim strQUERY As String = ""

        FncSYRITU_Table_Create = True


        strQUERY = strQUERY & " CREATE TABLE SYRITU "
        strQUERY = strQUERY & " ( "
        strQUERY = strQUERY & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        strQUERY = strQUERY & "    MAIN                     NUMBER(13,0) NOT NULL, "
        strQUERY = strQUERY & "    SUB                      NUMBER(13,0) NOT NULL, "
        strQUERY = strQUERY & "    NM                       VARCHAR2(20)         , "
        ' RITU is NUMBER(5,2), so it holds values from -999.99 to 999.99; a rate like 72.5 is
        ' stored as 72.50, and 1000 would be rejected.
        strQUERY = strQUERY & "    RITU                     NUMBER(05,2)         , "
        strQUERY = strQUERY & "    UKIN                     NUMBER(11,2)         , "
        strQUERY = strQUERY & "    UKINS                    NUMBER(11,2)         , "
        strQUERY = strQUERY & "    SETDATE                  NUMBER(8,0)          , "
        strQUERY = strQUERY & "    HENDATE                  NUMBER(8,0)          , "
        strQUERY = strQUERY & "    KOSDATE                  NUMBER(8,0)          , "
        strQUERY = strQUERY & "    KOSTIME                  NUMBER(6,0)          , "
        strQUERY = strQUERY & "    TNMTNO                   NUMBER(4,0)          , "
        strQUERY = strQUERY & "    PGMID                    VARCHAR2(10)         , "
        strQUERY = strQUERY & " CONSTRAINT PK_SYRITU "
        ' The three-part key allows one row per KAISYA, MAIN and SUB combination, and all three
        ' columns are NOT NULL above.
        strQUERY = strQUERY & "    PRIMARY KEY (KAISYA,MAIN,SUB) "
        strQUERY = strQUERY & "    USING INDEX TABLESPACE MATE_INDX "
        strQUERY = strQUERY & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strQUERY = strQUERY & " ) "
        strQUERY = strQUERY & " TABLESPACE MATE_DATA "
        strQUERY = strQUERY & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        FncSYRITU_Table_Create = FncSQL_write_Exec(strQUERY)

    End Function
#End Region

#Region "           営業にKYAKU追加"
    ''' <summary>
    ''' Returns the result of the step below, which also shows it in lblEIGYO_KYAKU.
    ''' </summary>
    Private Function Fnc営業_KYAKU追加() As Boolean
        Fnc営業_KYAKU追加 = Fnc営業_KYAKU追加_SUB()

    End Function
    Private Function Fnc営業_KYAKU追加_SUB() As Boolean

        Dim strQUERY As String

        Fnc営業_KYAKU追加_SUB = True
        '*****************************************************************
        '   営業 客数 存在チェック
        '*****************************************************************
        strQUERY = " SELECT KYAKU2 FROM EIGYO WHERE ROWNUM = 1 "

        ' KYAKU2, added after KYAKU1, is read, so an EIGYO holding KYAKU1 without KYAKU2 gets
        ' KYAKU2 added. If EIGYO itself is missing, the ALTER fails and the label shows ＮＧ.
        Try
            With mcmdMate
                .CommandText = strQUERY
                .Connection = mcnnMate
            End With

            ' クエリーの実行
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblEIGYO_KYAKU.Text = "Pass"

        Catch ex As Exception
            'ＮＧの時、EIGYOにKYAKU追加
            mtrnOracle = mcnnMate.BeginTransaction
            ' The transaction opened above covers both ALTER statements run by Fnc営業_KYAKU追加_Go.
            If Fnc営業_KYAKU追加_Go() Then
                lblEIGYO_KYAKU.Text = "ＯＫ"
                '   ログ出力
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "営業に客数を作成しました。")
            Else
                mtrnOracle.Rollback()
                lblEIGYO_KYAKU.Text = "ＮＧ"
                Fnc営業_KYAKU追加_SUB = False
            End If

        End Try

    End Function
    ''' <summary>
    ''' Adds KYAKU1 and then KYAKU2 to EIGYO, both NUMBER(11) DEFAULT 0. KYAKU1 is added only when
    ''' FncCheckColumn reports it missing, while KYAKU2 is always attempted once KYAKU1 is there.
    ''' </summary>
    Private Function Fnc営業_KYAKU追加_Go() As Boolean

        Dim strQUERY As String
        Fnc営業_KYAKU追加_Go = True


        strQUERY = "ALTER TABLE EIGYO  ADD   (KYAKU1 NUMBER(11) DEFAULT 0 ) " & vbNewLine
        ' OrElse skips the ALTER when FncCheckColumn returns True. For example, if EIGYO has
        ' KYAKU1 but not KYAKU2, only the KYAKU2 ALTER runs; if it has neither, both run.
        If FncCheckColumn("EIGYO", "KYAKU1") OrElse FncSQL_write_Exec(strQUERY) Then
            strQUERY = "ALTER TABLE EIGYO  ADD   (KYAKU2 NUMBER(11) DEFAULT 0 ) " & vbNewLine
            ' KYAKU2 has no FncCheckColumn guard, so whether a repeat call succeeds when KYAKU2
            ' already exists depends only on FncSQL_write_Exec's result.
            If FncSQL_write_Exec(strQUERY) Then
            Else
                Fnc営業_KYAKU追加_Go = False
            End If
        Else
            Fnc営業_KYAKU追加_Go = False
        End If

    End Function

#End Region

#Region "         土肥用追加"
    ''' <summary>
    ''' Ensures the shift tables SIFTMF and then SIFTTR exist, showing progress in lblKINTAI. SIFTTR
    ''' is checked only when the SIFTMF step returned True, and each step returns True both when its
    ''' table was present and when it was created.
    ''' </summary>
    Private Function Fnc土肥追加() As Boolean

        Fnc土肥追加 = True
        ' Both flags are reset because the steps below set them only on a successful existence
        ' check; values left over from an earlier run would otherwise turn the label into "Pass"
        ' by mistake.
        gblnPass1 = False
        gblnPass2 = False
        If FncRalberel_KINTAI_ADD_SUBM() Then
            If FncRalberel_KINTAI_ADD_SUBT() Then
                ' "Pass" appears only when both tables already existed. If SIFTMF was created but
                ' SIFTTR existed, the label stays "Pass_T". If SIFTTR was created, it stays "ＯＫ".
                If gblnPass1 And gblnPass2 Then
                    lblKINTAI.Text = "Pass"
                End If
            Else
                ' The label names the failed table; on this path SIFTMF succeeded, so ＮＧ_TR
                ' identifies SIFTTR.
                lblKINTAI.Text = "ＮＧ_TR"
                Fnc土肥追加 = False
            End If
        Else
            ' SIFTTR is never checked on this path, so ＮＧ_MF is the final label.
            lblKINTAI.Text = "ＮＧ_MF"
            Fnc土肥追加 = False
        End If

    End Function
    ''' <summary>
    ''' Ensures SIFTMF exists. gblnPass1 becomes True only when the table was found, and the
    ''' function returns False only when the CREATE fails.
    ''' </summary>
    Private Function FncRalberel_KINTAI_ADD_SUBM() As Boolean

        Dim strQUERY As String
        FncRalberel_KINTAI_ADD_SUBM = True
        '*****************************************************************
        '   SIFTMF 存在チェック
        '*****************************************************************
        strQUERY = " SELECT KAISYA FROM SIFTMF WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strQUERY
                .Connection = mcnnMate
            End With

            ' クエリーの実行
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblKINTAI.Text = "Pass_M"
            ' The flag marks "already existed", not "available", so a freshly created table leaves
            ' it False.
            gblnPass1 = True

        Catch ex As Exception
            'ＮＧの時、SIFTMF　新規作成
            mtrnOracle = mcnnMate.BeginTransaction
            lblKINTAI.Text = "Go_M"
            ' Refresh repaints the label at once so "Go_M" is visible while the CREATE runs on the
            ' UI thread; without it the change might not be drawn before the next label update.
            lblKINTAI.Refresh()
            ' On success, the label is left at "Go_M" here and is overwritten by the SIFTTR step
            ' that follows in Fnc土肥追加.
            If FncRalberel_KINTAI_ADD_SUBM_Go() Then
                '   ログ出力
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "勤怠シフトMFを作成しました。")
            Else
                mtrnOracle.Rollback()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "勤怠シフトMFの作成を失敗しました。")
                ' Unlike the other steps, failure is also logged here, and the caller then shows
                ' ＮＧ_MF.
                FncRalberel_KINTAI_ADD_SUBM = False
            End If

        End Try

    End Function

    ''' <summary>
    ''' Builds and runs the CREATE TABLE statement for SIFTMF. Every column has a default, and the
    ''' key is KAISYA, TENPO and CD.
    ''' </summary>
    Private Function FncRalberel_KINTAI_ADD_SUBM_Go() As Boolean

        Dim strQUERY As String

        FncRalberel_KINTAI_ADD_SUBM_Go = True

        strQUERY = ""
        ' The string starts empty and gains fragments that end in a comma but no space; the
        ' leading spaces of each next fragment keep the tokens apart.
        strQUERY = strQUERY & "CREATE TABLE SIFTMF"
        strQUERY = strQUERY & "  ("
        strQUERY = strQUERY & "    KAISYA    NUMBER(03,0)  DEFAULT  0  NOT NULL,"
        strQUERY = strQUERY & "    TENPO     NUMBER(05,0)  DEFAULT  0  NOT NULL,"
        strQUERY = strQUERY & "    CD        NUMBER(03,0)  DEFAULT  0  NOT NULL,"
        strQUERY = strQUERY & "    SK_TIME   NUMBER(04,0)  DEFAULT  0,"
        ' The inserted line breaks only split the statement into lines; Oracle treats them as
        ' whitespace.
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    TK_TIME   NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK1_ST    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK1_ED    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK2_ST    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    BK2_ED    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    STD_TIME  NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    MDN_TIME  NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    SFLAG     NUMBER(02,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    SETDATE   NUMBER(08,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    HENDATE   NUMBER(08,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    KOSDATE   NUMBER(08,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    KOSTIME   NUMBER(06,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    TNMTNO    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        ' PGMID defaults to a single space, not an empty string, because Oracle stores '' as NULL.
        strQUERY = strQUERY & "    PGMID     VARCHAR2(10)  DEFAULT  ' ',"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & " Constraint PK_SIFTMF"
        ' CD is NUMBER(3,0), so each KAISYA and TENPO pair can hold codes up to 999.
        strQUERY = strQUERY & " PRIMARY KEY(KAISYA, TENPO, CD) " & vbNewLine
        strQUERY = strQUERY & "    USING INDEX TABLESPACE MATE_INDX"
        strQUERY = strQUERY & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0)"
        strQUERY = strQUERY & "  )" & vbNewLine
        strQUERY = strQUERY & " TABLESPACE MATE_DATA "
        strQUERY = strQUERY & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0)"

        FncRalberel_KINTAI_ADD_SUBM_Go = FncSQL_write_Exec(strQUERY)

    End Function

    ''' <summary>
    ''' Ensures SIFTTR exists, using the same pattern as the SIFTMF step but setting gblnPass2. It
    ''' also sets lblKINTAI to "ＯＫ" after a successful create.
    ''' </summary>
    Private Function FncRalberel_KINTAI_ADD_SUBT() As Boolean

        Dim strQUERY As String
        FncRalberel_KINTAI_ADD_SUBT = True
        '*****************************************************************
        '   勤怠 存在チェック
        '*****************************************************************
        strQUERY = " SELECT KAISYA FROM SIFTTR WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strQUERY
                .Connection = mcnnMate
            End With

            ' クエリーの実行
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblKINTAI.Text = "Pass_T"
            ' Set only on the no-exception path, so together with gblnPass1 it tells the caller
            ' whether both tables already existed.
            gblnPass2 = True

        Catch ex As Exception
            'ＮＧの時、SIFTTR　新規作成
            mtrnOracle = mcnnMate.BeginTransaction
            lblKINTAI.Text = "Go_T"
            lblKINTAI.Refresh()
            ' Runs inside the transaction just stored in mtrnOracle, which replaces the one used
            ' by the SIFTMF step.
            If FncRalberel_KINTAI_ADD_SUBT_Go() Then
                lblKINTAI.Text = "ＯＫ"
                '   ログ出力
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "勤怠シフトTRを作成しました。")
            Else
                mtrnOracle.Rollback()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "勤怠シフトTRの作成を失敗しました。")
                ' The caller turns this False into the ＮＧ_TR label.
                FncRalberel_KINTAI_ADD_SUBT = False
            End If

        End Try

    End Function
    ''' <summary>
    ''' Builds and runs the CREATE TABLE statement for SIFTTR. It repeats SIFTMF's time columns,
    ''' adds _J variants, hour totals and send or delete columns, and keys rows by KAISYA, TENPO,
    ''' S_DATE and TANTO.
    ''' </summary>
    Private Function FncRalberel_KINTAI_ADD_SUBT_Go() As Boolean

        Dim strQUERY As String

        FncRalberel_KINTAI_ADD_SUBT_Go = True

        strQUERY = ""
        strQUERY = strQUERY & "CREATE TABLE SIFTTR"
        strQUERY = strQUERY & "  ("
        strQUERY = strQUERY & "    KAISYA    NUMBER(03,0)  DEFAULT  0  NOT NULL,"
        ' S_DATE and TANTO are NOT NULL because they are part of the primary key declared below.
        strQUERY = strQUERY & "    S_DATE    NUMBER(08,0)  DEFAULT  0  NOT NULL,"
        strQUERY = strQUERY & "    TANTO     NUMBER(13,0)  DEFAULT  0  NOT NULL,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    TENPO     NUMBER(05,0)  DEFAULT  0  NOT NULL,"
        strQUERY = strQUERY & "    CD        NUMBER(03,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    SK_TIME   NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    TK_TIME   NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK1_ST    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    BK1_ED    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK2_ST    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK2_ED    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    STD_TIME  NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    MDN_TIME  NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    SFLAG     NUMBER(02,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    SK_TIME_J NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    TK_TIME_J NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK1_ST_J  NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK1_ED_J  NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    BK2_ST_J  NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    BK2_ED_J  NUMBER(04,0)  DEFAULT  0,"
        ' The hour columns are NUMBER(6,2), so values up to 9999.99 fit, and 7.5 is stored as
        ' 7.50.
        strQUERY = strQUERY & "    JOB_HOURS NUMBER(06,2)  DEFAULT  0,"
        strQUERY = strQUERY & "    OVE_HOURS NUMBER(06,2)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    MDN_HOURS NUMBER(06,2)  DEFAULT  0,"
        strQUERY = strQUERY & "    LAT_HOURS NUMBER(06,2)  DEFAULT  0,"
        strQUERY = strQUERY & "    EAR_HOURS NUMBER(06,2)  DEFAULT  0,"
        strQUERY = strQUERY & "    ABS_HOURS NUMBER(06,2)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    MEMO      VARCHAR2(50)  DEFAULT  ' ',"
        strQUERY = strQUERY & "    KOSI      NUMBER(01,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    SENDFLAG  NUMBER(02,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    SETDATE   NUMBER(08,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    HENDATE   NUMBER(08,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    DELDATE   NUMBER(08,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    KOSDATE   NUMBER(08,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    KOSTIME   NUMBER(06,0)  DEFAULT  0,"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & "    TNMTNO    NUMBER(04,0)  DEFAULT  0,"
        strQUERY = strQUERY & "    PGMID     VARCHAR2(10)  DEFAULT  ' ',"
        strQUERY = strQUERY & vbNewLine
        strQUERY = strQUERY & " Constraint PK_SIFTTR"
        ' The key allows one row per KAISYA, TENPO, S_DATE and TANTO; a second row for the same
        ' TANTO on the same date and store would violate PK_SIFTTR.
        strQUERY = strQUERY & " PRIMARY KEY (KAISYA, TENPO, S_DATE, TANTO)" & vbNewLine
        strQUERY = strQUERY & "    USING INDEX TABLESPACE MATE_INDX"
        strQUERY = strQUERY & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0)"
        strQUERY = strQUERY & "  )" & vbNewLine
        strQUERY = strQUERY & " TABLESPACE MATE_DATA "
        ' The trailing line break is whitespace after the last clause and does not change the
        ' statement.
        strQUERY = strQUERY & " STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0)" & vbNewLine

        FncRalberel_KINTAI_ADD_SUBT_Go = FncSQL_write_Exec(strQUERY)

    End Function
#End Region

    ''' <summary>
    ''' Returns the result of FncSiftTR_ADD.
    ''' </summary>
    Private Function Fnc勤怠ＴＲ追加() As Boolean

        Fnc勤怠ＴＲ追加 = True
        ' A True result leaves lblSiftTr_ADD untouched here; any success text must come from
        ' FncSiftTR_ADD.
        If FncSiftTR_ADD() Then
        Else
            ' The failure label is written by this wrapper, not by FncSiftTR_ADD.
            lblSiftTr_ADD.Text = "ＮＧ_TR"
            Fnc勤怠ＴＲ追加 = False
        End If

    End Function


End Class
