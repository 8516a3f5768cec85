' Brings an Oracle schema up to the shape the program expects, one step per feature: extra columns
' on TENPO, SITZT, KMF, SKMF and LBDATA, new tables KMFSUB, KMF_TENPO and LBDATA, and narrower or
' wider NUMBER precision on BKKUBN and HACYU.TENPO. Each step first finds out whether its change
' is already in place, either by a probe SELECT that throws when a column or table is absent or by
' reading the dictionary. It runs DDL through FncSQL_write_Exec only when the change is missing,
' then shows Pass, ＯＫ, ＮＧ or ERR on that step's own label and logs through gobjCommDB. Every step
' shares the form's mcmdMate, mcnnMate, drdMate and mtrnOracle, so steps must run one at a time,
' and each reader is closed before the next command. Steps that add columns to LBDATA need LBDATA
' to exist first, and the KMF/SKMF steps need both tables.
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports System.Math

Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------------
    '20171101 銀行振込用追加
    '------------------------------------------------------------------------------------------------------------------------
    Private Function Fnc銀行振込用追加_TENPO() As Boolean
        ' The result starts True and turns False only when the create path fails; a probe that
        ' succeeds leaves it True.
        Fnc銀行振込用追加_TENPO = True

        ' FSTENKANA, the last column added, is probed, so this step counts as done once all four
        ' exist. Any exception from the probe leads into the Catch and the create path, not only
        ' a missing column.
        Const subTENPO_FSTENKANA As String = " SELECT FSTENKANA FROM TENPO WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = subTENPO_FSTENKANA
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            ' lblBankFuri is shared with Fnc銀行振込用追加_SITZT, so whichever of the two runs later
            ' decides the final text; this step clears the label instead of writing Pass.
            lblBankFuri.Text = ""
        Catch ex As Exception
            ' Oracle commits DDL implicitly, so the Commit or Rollback below chooses the label and
            ' the log line but cannot remove a column an ALTER already added; that is why the Go
            ' function checks each earlier column before adding it.
            mtrnOracle = mcnnMate.BeginTransaction
            If Fnc銀行振込用追加_TENPO_Go() = True Then
                lblBankFuri.Text = ""
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 店舗MFに振込依頼人コード作成しました。")
            Else
                mtrnOracle.Rollback()
                ' Only a failure is visible here: a successful probe and a successful create both
                ' leave the label blank.
                lblBankFuri.Text = "ＮＧ"
                Fnc銀行振込用追加_TENPO = False
                Exit Function
            End If
        End Try

    End Function

    Private Function Fnc銀行振込用追加_TENPO_Go() As Boolean

        ' Columns are added in the fixed order FCODE, FNAMEKANA, FBANKKANA, FSTENKANA; the first
        ' one that is neither present nor added stops the chain with False and leaves the later
        ' ones untouched.
        Fnc銀行振込用追加_TENPO_Go = True

        ' DB更新
        Dim w_sql As String
        w_sql = "ALTER TABLE TENPO  ADD   (FCODE NUMBER(10) DEFAULT 0 ) " & vbNewLine
        ' OrElse short-circuits, so when FncCheckColumn finds FCODE the ALTER is never sent.
        ' Example: if an earlier run stopped at FBANKKANA, FCODE and FNAMEKANA are found and only
        ' the last two ALTERs run.
        If FncCheckColumn("TENPO", "FCODE") OrElse FncSQL_write_Exec(w_sql) = True Then
            w_sql = "ALTER TABLE  TENPO   ADD    (FNAMEKANA   VARCHAR2(40) DEFAULT ' ') " & vbNewLine
            If FncCheckColumn("TENPO", "FNAMEKANA") OrElse FncSQL_write_Exec(w_sql) = True Then
                w_sql = "ALTER TABLE  TENPO   ADD    (FBANKKANA   VARCHAR2(15) DEFAULT ' ') " & vbNewLine
                If FncCheckColumn("TENPO", "FBANKKANA") OrElse FncSQL_write_Exec(w_sql) = True Then
                    w_sql = "ALTER TABLE  TENPO   ADD    (FSTENKANA   VARCHAR2(15) DEFAULT ' ') " & vbNewLine
                    ' FSTENKANA gets no existence check; reaching this point means the caller's
                    ' probe failed, which is taken as its absence.
                    If FncSQL_write_Exec(w_sql) = True Then
                    Else
                        Fnc銀行振込用追加_TENPO_Go = False
                        Exit Function
                    End If
                Else
                    Fnc銀行振込用追加_TENPO_Go = False
                    Exit Function
                End If
            Else
                Fnc銀行振込用追加_TENPO_Go = False
                Exit Function
            End If
        Else
            Fnc銀行振込用追加_TENPO_Go = False
            Exit Function
        End If

    End Function

    Private Function Fnc銀行振込用追加_SITZT() As Boolean
        Fnc銀行振込用追加_SITZT = True

        ' SENDFLAG is the only column this step adds, so a successful SELECT means there is
        ' nothing to do.
        Const subSITZT_SENDFLAG As String = " SELECT SENDFLAG FROM SITZT WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = subSITZT_SENDFLAG
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            ' This step writes Pass or ＯＫ to the label it shares with the TENPO step, replacing
            ' that step's blank when it runs afterwards.
            lblBankFuri.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If Fnc銀行振込用追加_SITZT_Go() = True Then
                lblBankFuri.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 仕入合計に送信フラグ作成しました。")
            Else
                mtrnOracle.Rollback()
                lblBankFuri.Text = "ＮＧ"
                Fnc銀行振込用追加_SITZT = False
                Exit Function
            End If
        End Try

    End Function

    Private Function Fnc銀行振込用追加_SITZT_Go() As Boolean

        Fnc銀行振込用追加_SITZT_Go = True

        ' DB更新
        Dim w_sql As String
        ' There is a single ADD with no FncCheckColumn guard; if SENDFLAG exists but the probe
        ' failed for another reason, this ALTER fails and the step reports ＮＧ.
        w_sql = "ALTER TABLE SITZT  ADD   (SENDFLAG NUMBER(2) DEFAULT 0 ) " & vbNewLine
        If FncSQL_write_Exec(w_sql) = True Then
        Else
            Fnc銀行振込用追加_SITZT_Go = False
            Exit Function
        End If

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    '20171026 顧客MF、店舗MF、その他FMの売価区分変更5桁→３桁
    '------------------------------------------------------------------------------------------------------------------------

    Private Function Fnc顧客_売価区分_変更() As Boolean
        Fnc顧客_売価区分_変更 = True
        Dim w_column_len As Integer
        ' Only SKMF.BKKUBN's precision decides whether both KMF and SKMF are modified.
        ' ALL_TAB_COLUMNS is not filtered by owner, and only the first returned row is read.
        Const subSKMF_BKKUBN As String = "SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'SKMF' AND column_name = 'BKKUBN'"

        Try
            With mcmdMate
                .CommandText = subSKMF_BKKUBN
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()

            With drdMate
                If .Read() = True Then
                    ' The value stays 0 when no row comes back (SKMF or BKKUBN absent), so the
                    ' update path is taken. A NULL DATA_PRECISION arrives as DBNull, whose
                    ' conversion to Integer throws and lands in the Catch with ERR.
                    w_column_len = .Item("LENG")
                End If
            End With
            drdMate.Close()

            ' Example: a precision of 5 goes on to the MODIFY statements; a precision of 3 means
            ' the change is done, so the label shows Pass and the result stays True.
            If w_column_len = 3 Then
                Me.lblKmfBkkubn.Text = "Pass"
                Exit Function
            End If


            ' No transaction is opened for this step, unlike the probe-and-create steps; the
            ' MODIFY statements run on their own.
            If Fnc顧客_売価区分_UpDate() = True Then
                Me.lblKmfBkkubn.Text = "ＯＫ"
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客ＭＦの売価区分の変更 OK")
            Else
                Me.lblKmfBkkubn.Text = "ＮＧ"
                Fnc顧客_売価区分_変更 = False
                Exit Function
            End If

        Catch ex As Exception
            ' ERR marks an exception in the lookup or the update, as distinct from the ＮＧ of a
            ' MODIFY that returned False.
            Me.lblKmfBkkubn.Text = "ERR"
            Fnc顧客_売価区分_変更 = False
        End Try

    End Function

    Private Function Fnc顧客_売価区分_UpDate() As Boolean

        Fnc顧客_売価区分_UpDate = True

        'DB更新ＳＱＬの作成
        Dim w_Sql As String = ""

        '   (1) KMF（顧客ＭＦ）
        w_Sql = "ALTER TABLE KMF   MODIFY ( BKKUBN   NUMBER(3)) " & vbNewLine
        ' KMF is modified before SKMF. If SKMF then fails, KMF keeps its new precision, and a
        ' rerun repeats the KMF MODIFY because only SKMF is measured.
        If FncSQL_write_Exec(w_Sql) = True Then
            w_Sql = "ALTER TABLE SKMF   MODIFY ( BKKUBN   NUMBER(3)) " & vbNewLine
            If FncSQL_write_Exec(w_Sql) = False Then
                Fnc顧客_売価区分_UpDate = False
                Exit Function
            End If
        Else
            Fnc顧客_売価区分_UpDate = False
            Exit Function
        End If

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    '２０１６０３２２ 「顧客ＭＦ」に備考２カラムを追加し商品情報ファイルの「備考２（58バイト）」部分を格納
    '------------------------------------------------------------------------------------------------------------------------
    Private Enum Enum顧客_売掛残_備考２
        作成済
        作成
        失敗
    End Enum
    ''' <summary>
    ''' Adds URIZAN and MEMO2 to both KMF and SKMF, each checked and added on its own outside any
    ''' transaction, so one failed column does not stop the others from being tried.
    ''' </summary>
    Private Function Fnc顧客_売掛残_備考２追加() As Boolean
        Fnc顧客_売掛残_備考２追加 = True

        ' Starts as 作成済, so the label reads Pass only when all four columns already exist. A
        ' failed ADD is not overwritten by a later one that succeeds, so the label shows the worst
        ' outcome.
        Dim w_result As Enum顧客_売掛残_備考２ = Enum顧客_売掛残_備考２.作成済

        ' The ALTER is sent only when FncCheckColumn reports the column missing. A check that
        ' errors also reports missing, so the ALTER is then attempted and fails if the column does
        ' exist.
        If FncCheckColumn("KMF", "URIZAN") = False Then
            If FncSQL_write_Exec("ALTER TABLE KMF  ADD    ( URIZAN NUMBER(9,0) DEFAULT 0 ) ") = True Then
                If w_result <> Enum顧客_売掛残_備考２.失敗 Then w_result = Enum顧客_売掛残_備考２.作成
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客ＭＦ　売掛残をTABLEに追加OK")
            Else
                w_result = Enum顧客_売掛残_備考２.失敗
            End If
        End If


        If FncCheckColumn("KMF", "MEMO2") = False Then
            If FncSQL_write_Exec("ALTER TABLE KMF  ADD    ( MEMO2  VARCHAR2(220) DEFAULT '' ) ") = True Then
                If w_result <> Enum顧客_売掛残_備考２.失敗 Then w_result = Enum顧客_売掛残_備考２.作成
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客ＭＦ　備考２をTABLEに追加OK")
            Else
                w_result = Enum顧客_売掛残_備考２.失敗
            End If
        End If

        If FncCheckColumn("SKMF", "URIZAN") = False Then
            If FncSQL_write_Exec("ALTER TABLE SKMF  ADD    ( URIZAN NUMBER(9,0) DEFAULT 0 ) ") = True Then
                If w_result <> Enum顧客_売掛残_備考２.失敗 Then w_result = Enum顧客_売掛残_備考２.作成
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客送信ファイル　売掛残をTABLEに追加OK")
            Else
                w_result = Enum顧客_売掛残_備考２.失敗
            End If
        End If


        If FncCheckColumn("SKMF", "MEMO2") = False Then
            If FncSQL_write_Exec("ALTER TABLE SKMF  ADD    ( MEMO2  VARCHAR2(220) DEFAULT '' ) ") = True Then
                If w_result <> Enum顧客_売掛残_備考２.失敗 Then w_result = Enum顧客_売掛残_備考２.作成
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客送信ファイル　備考２をTABLEに追加OK")
            Else
                w_result = Enum顧客_売掛残_備考２.失敗
            End If
        End If

        ' Only 失敗 makes the result False; 作成 and 作成済 both return True and differ only in the label
        ' text.
        Select Case w_result
            Case Enum顧客_売掛残_備考２.作成
                Me.lblKMF_Add_URIZAN_MEMO2.Text = "ＯＫ"
            Case Enum顧客_売掛残_備考２.作成済
                Me.lblKMF_Add_URIZAN_MEMO2.Text = "Pass"
            Case Enum顧客_売掛残_備考２.失敗
                Me.lblKMF_Add_URIZAN_MEMO2.Text = "ＮＧ"
                Fnc顧客_売掛残_備考２追加 = False
        End Select
    End Function

    '#4994 2016/01/18 カラムがあるか確認するファンクション追加
    '指定テーブルのカラムが存在するかチェック
    Private Function FncCheckColumn(ByVal table_name As String, ByVal column_name As String) As Boolean
        ' The lookup goes against USER_TAB_COLUMNS, so only tables owned by the connected user
        ' count. Names match exactly, so callers pass them in the uppercase form Oracle stores for
        ' unquoted identifiers.
        Dim w_Str As String = ""
        w_Str = w_Str & " SELECT "
        w_Str = w_Str & "     'x' "
        w_Str = w_Str & " FROM "
        w_Str = w_Str & "     USER_TAB_COLUMNS "
        w_Str = w_Str & " WHERE "
        w_Str = w_Str & "     ROWNUM = 1 "
        ' Single quotes in the names are doubled, so a name containing one stays inside the SQL
        ' literal.
        w_Str = w_Str & " AND TABLE_NAME = '" & Replace(table_name, "'", "''") & "' "
        w_Str = w_Str & " AND COLUMN_NAME = '" & Replace(column_name, "'", "''") & "' "

        Try
            With mcmdMate
                .CommandText = w_Str
                .Connection = mcnnMate
            End With
            ' This reuses the shared mcmdMate and drdMate and replaces whatever CommandText was
            ' set before, so a caller cannot rely on the command's earlier text after this call.
            drdMate = mcmdMate.ExecuteReader()

            ' HasRows alone decides the result; ROWNUM = 1 limits the query to one row at most.
            If drdMate.HasRows = True Then
                drdMate.Close()
                Return True
            Else
                drdMate.Close()
                Return False
            End If

        Catch ex As Exception
            ' On any error the SQL is logged and False is returned, so callers treat an unreadable
            ' dictionary like a missing column and go on to try the ALTER.
            gobjCommDB.psbログ出力ERR( _
                    gstrPGMID, w_Str, Nothing)
            Return False
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------------------
    '20160129 顧客ＭＦに携帯関係を追加
    '------------------------------------------------------------------------------------------------------------------------
    Private Function Fnc顧客_携帯関係追加() As Boolean
        Fnc顧客_携帯関係追加 = True

        ' Selecting SKMF.PASSWORD, the last column added, throws when it or SKMF is absent; the
        ' columns added before it are skipped when an earlier run added them.
        Const subKMF_PID As String = " SELECT PASSWORD FROM SKMF WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = subKMF_PID
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            ' Pass means SKMF.PASSWORD exists; PID on SKMF and both KMF columns are not rechecked
            ' on this path.
            lblKMF_PID.Text = "Pass"
        Catch ex As Exception
            ' As in the TENPO step, Commit or Rollback picks the label and the log line, but the
            ' ALTERs already run stay in place.
            mtrnOracle = mcnnMate.BeginTransaction
            If FncKMF_PID_Create() = True Then
                lblKMF_PID.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客ＭＦ　携帯関係をTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblKMF_PID.Text = "ＮＧ"
                Fnc顧客_携帯関係追加 = False
                Exit Function
            End If
        End Try

    End Function

    Private Function FncKMF_PID_Create() As Boolean

        FncKMF_PID_Create = True

        ' DB更新
        Dim w_Sql As String
        w_Sql = "ALTER TABLE KMF  ADD    ( PID VARCHAR2(20) DEFAULT '' ) " & vbNewLine
        ' The order is KMF.PID, KMF.PASSWORD, SKMF.PID, SKMF.PASSWORD. Each of the first three is
        ' skipped when present, so a rerun resumes at the first missing column.
        If FncCheckColumn("KMF", "PID") OrElse FncSQL_write_Exec(w_Sql) = True Then
            w_Sql = "ALTER TABLE KMF  ADD    ( PASSWORD  VARCHAR2(10) DEFAULT '' ) " & vbNewLine
            If FncCheckColumn("KMF", "PASSWORD") OrElse FncSQL_write_Exec(w_Sql) = True Then
                w_Sql = "ALTER TABLE SKMF  ADD    ( PID VARCHAR2(20) DEFAULT '' ) " & vbNewLine
                If FncCheckColumn("SKMF", "PID") OrElse FncSQL_write_Exec(w_Sql) = True Then
                    w_Sql = "ALTER TABLE SKMF  ADD    ( PASSWORD  VARCHAR2(10) DEFAULT '' ) " & vbNewLine
                    If FncSQL_write_Exec(w_Sql) = True Then
                    Else
                        FncKMF_PID_Create = False
                        Exit Function
                    End If
                Else
                    FncKMF_PID_Create = False
                    Exit Function
                End If
            Else
                FncKMF_PID_Create = False
                Exit Function
            End If
        Else
            FncKMF_PID_Create = False
            Exit Function
        End If

    End Function
    '------------------------------------------------------------------------------------------------------------------------
    '20151225 顧客ＭＦに累積ポイントを追加する。
    '------------------------------------------------------------------------------------------------------------------------
    Private Function Fnc顧客_累積ポイント追加() As Boolean
        Fnc顧客_累積ポイント追加 = True

        ' SKMF.RPOINT is probed, and KMF.RPOINT is added before it, so a run that added the KMF
        ' column but failed on SKMF is caught by this probe on the next start.
        Const subKMF_RPOINT As String = " SELECT RPOINT FROM SKMF WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = subKMF_RPOINT
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblKMF_RPOINT.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncKMF_RPOINT_Create() = True Then
                lblKMF_RPOINT.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客ＭＦ　累積ポイントをTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblKMF_RPOINT.Text = "ＮＧ"
                Fnc顧客_累積ポイント追加 = False
                Exit Function
            End If
        End Try

    End Function

    Private Function FncKMF_RPOINT_Create() As Boolean

        FncKMF_RPOINT_Create = True

        ' DB更新
        Dim w_Sql As String
        w_Sql = "ALTER TABLE KMF  ADD    ( RPOINT  NUMBER(9,0)  DEFAULT 0 ) " & vbNewLine
        ' KMF.RPOINT is checked before it is added; SKMF.RPOINT is not, because the failed probe
        ' is taken as its absence.
        If FncCheckColumn("KMF", "RPOINT") OrElse FncSQL_write_Exec(w_Sql) = True Then
            w_Sql = "ALTER TABLE SKMF  ADD    ( RPOINT  NUMBER(9,0)  DEFAULT 0 ) " & vbNewLine
            If FncSQL_write_Exec(w_Sql) = True Then
            Else
                FncKMF_RPOINT_Create = False
                Exit Function
            End If
        Else
            FncKMF_RPOINT_Create = False
            Exit Function
        End If

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    '２０１５０５１２ 顧客パラメーター 顧客サブ新規
    '------------------------------------------------------------------------------------------------------------------------

    Private Function Fnc顧客サブ_新規() As Boolean

        ' The result follows FncKMFSUB_Check; Refresh repaints the form so the label text set by
        ' the check shows before control returns.
        Fnc顧客サブ_新規 = True

        If Me.FncKMFSUB_Check() = True Then
            Me.Refresh()
        Else
            Fnc顧客サブ_新規 = False
            Exit Function
        End If

    End Function

    Private Function FncKMFSUB_Check() As Boolean
        FncKMFSUB_Check = True

        ' Selecting KAISYA from KMFSUB throws when the table or that column is absent, which sends
        ' control to the create path.
        Const subKMFSUB_Check As String = " SELECT KAISYA FROM KMFSUB  WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = subKMFSUB_Check
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblKMFSUB_CREATE.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncKMFSUB_Create() = True Then
                lblKMFSUB_CREATE.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客サブTABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblKMFSUB_CREATE.Text = "ＮＧ"
                FncKMFSUB_Check = False
                Exit Function
            End If
        End Try

    End Function

    Private Function FncKMFSUB_Create() As Boolean

        FncKMFSUB_Create = True

        ' テープル新規
        Dim w_Sql As String = ""

        w_Sql = ""
        ' With the composite primary key (KAISYA, CCD, MAIN, SUB), rows for one KAISYA and CCD are
        ' told apart by MAIN and SUB. The table and its index go in MATE_DATA and MATE_INDX, which
        ' must exist for the CREATE to succeed.
        w_Sql = w_Sql & "CREATE TABLE KMFSUB "
        w_Sql = w_Sql & "( "
        w_Sql = w_Sql & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        w_Sql = w_Sql & "    CCD                      NUMBER(13,0) NOT NULL, "
        w_Sql = w_Sql & "    MAIN                     NUMBER(9,0)  NOT NULL, "
        w_Sql = w_Sql & "    SUB                      NUMBER(4,0)  NOT NULL, "
        w_Sql = w_Sql & "    NM                       VARCHAR2(20)         , "
        w_Sql = w_Sql & "    NM2                      VARCHAR2(80)         , "
        w_Sql = w_Sql & "    NM3                      VARCHAR2(20)         , "
        w_Sql = w_Sql & "    NM4                      VARCHAR2(20)         , "
        w_Sql = w_Sql & "    VALUE1                   NUMBER(12,0)         , "
        w_Sql = w_Sql & "    VALUE2                   NUMBER(12,0)         , "
        w_Sql = w_Sql & "    DELDATE                  NUMBER(8,0)          , "
        w_Sql = w_Sql & "    SETDATE                  NUMBER(8,0)          , "
        w_Sql = w_Sql & "    HENDATE                  NUMBER(8,0)          , "
        w_Sql = w_Sql & "    KOSDATE                  NUMBER(8,0)          , "
        w_Sql = w_Sql & "    KOSTIME                  NUMBER(6,0)          , "
        w_Sql = w_Sql & "    TNMTNO                   NUMBER(4,0)          , "
        w_Sql = w_Sql & "    PGMID                    VARCHAR2(10)         , "

        ' The comma after the last column is required because the CONSTRAINT clause follows as an
        ' out-of-line table constraint.
        w_Sql = w_Sql & "CONSTRAINT PK_KMFSUB "
        w_Sql = w_Sql & "    PRIMARY KEY (KAISYA,CCD,MAIN,SUB) "
        w_Sql = w_Sql & "    USING INDEX TABLESPACE MATE_INDX "
        w_Sql = w_Sql & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        w_Sql = w_Sql & ") "
        w_Sql = w_Sql & "TABLESPACE MATE_DATA "
        w_Sql = w_Sql & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        ' The result is FncSQL_write_Exec's return value unchanged; FncKMFSUB_Check commits or
        ' rolls back on it.
        FncKMFSUB_Create = FncSQL_write_Exec(w_Sql)

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    '２０１５０５１２ 顧客店舗新規
    '------------------------------------------------------------------------------------------------------------------------

    Private Function Fnc顧客店舗_新規() As Boolean

        Fnc顧客店舗_新規 = True

        ' This is the same wrapper pattern as Fnc顧客サブ_新規: the result follows the check, and
        ' Refresh repaints the label.
        If Me.FncKMF_TENPO_Check() = True Then
            Me.Refresh()
        Else
            Fnc顧客店舗_新規 = False
            Exit Function
        End If

    End Function
    Private Function FncKMF_TENPO_Check() As Boolean

        FncKMF_TENPO_Check = True

        ' The probe throws when KMF_TENPO is absent, which leads to the create path.
        Const subKMFTENPO_Check As String = " SELECT KAISYA FROM KMF_TENPO  WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = subKMFTENPO_Check
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblKMF_TENPO.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncKMF_TENPO_Create() = True Then
                lblKMF_TENPO.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , 顧客店舗TABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblKMF_TENPO.Text = "ＮＧ"
                FncKMF_TENPO_Check = False
                Exit Function
            End If
        End Try

    End Function

    Private Function FncKMF_TENPO_Create() As Boolean

        FncKMF_TENPO_Create = True

        ' テープル新規
        Dim w_Sql As String = ""

        w_Sql = ""
        ' The primary key (KAISYA, CD, TENPO) allows one row for each company, code and store, and
        ' it uses the same tablespaces and storage as KMFSUB.
        w_Sql = w_Sql & "CREATE TABLE KMF_TENPO "
        w_Sql = w_Sql & "( "
        w_Sql = w_Sql & "    KAISYA                   NUMBER(3,0)  NOT NULL, "
        w_Sql = w_Sql & "    CD                       NUMBER(13,0) NOT NULL, "
        w_Sql = w_Sql & "    TENPO                    NUMBER(5,0)  NOT NULL, "
        w_Sql = w_Sql & "    DMFLG                    NUMBER(1,0)          , "
        w_Sql = w_Sql & "    MEMO                     VARCHAR2(50)         , "
        w_Sql = w_Sql & "    SETDATE                  NUMBER(8,0)          , "
        w_Sql = w_Sql & "    HENDATE                  NUMBER(8,0)          , "
        w_Sql = w_Sql & "    KOSDATE                  NUMBER(8,0)          , "
        w_Sql = w_Sql & "    KOSTIME                  NUMBER(6,0)          , "
        w_Sql = w_Sql & "    TNMTNO                   NUMBER(4,0)          , "
        w_Sql = w_Sql & "    PGMID                    VARCHAR2(10)         , "

        w_Sql = w_Sql & "CONSTRAINT PK_KMF_TENPO "
        w_Sql = w_Sql & "    PRIMARY KEY (KAISYA,CD,TENPO) "
        w_Sql = w_Sql & "    USING INDEX TABLESPACE MATE_INDX "
        w_Sql = w_Sql & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        w_Sql = w_Sql & ") "
        w_Sql = w_Sql & "TABLESPACE MATE_DATA "
        w_Sql = w_Sql & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        ' The return value of FncSQL_write_Exec becomes the result; the caller decides Commit or
        ' Rollback from it.
        FncKMF_TENPO_Create = FncSQL_write_Exec(w_Sql)

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    '２０１５０４２１ FNC商品_ラベルMFをつくる
    '------------------------------------------------------------------------------------------------------------------------
    Private Function FncLBDATA_新規() As Boolean

        FncLBDATA_新規 = True

        If Me.FncLBDATA_MF_Check() = True Then
            Me.Refresh()
        Else
            FncLBDATA_新規 = False
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Declared without Private, so unlike the other steps this one is Public and can be called
    ''' from outside the form.
    ''' </summary>
    Function FncLBDATA_MF_Check() As Boolean

        FncLBDATA_MF_Check = True

        Const subLBDATACHECK As String = " SELECT KAISYA FROM LBDATA  WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = subLBDATACHECK
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblLBDATA.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncLBDATA_MF_Create() = True Then
                lblLBDATA.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , ラベルデータTABLEを新規OK")
            Else
                mtrnOracle.Rollback()
                lblLBDATA.Text = "ＮＧ"
                FncLBDATA_MF_Check = False
                Exit Function
            End If
        End Try

    End Function
    Private Function FncLBDATA_MF_Create() As Boolean

        FncLBDATA_MF_Create = True

        ' テープル新規
        Dim w_Sql As String = ""

        w_Sql = ""
        ' The primary key (KAISYA, JAN) allows one label record per item code per company. Data
        ' storage starts at 10M with 1M extents, larger than the 1M/10K used for KMFSUB and
        ' KMF_TENPO.
        w_Sql = w_Sql & "CREATE TABLE LBDATA "
        w_Sql = w_Sql & "( "
        w_Sql = w_Sql & "    KAISYA                   NUMBER(3,0) NOT NULL, "
        w_Sql = w_Sql & "    JAN                      NUMBER(14,0) NOT NULL,"
        w_Sql = w_Sql & "    NM                       VARCHAR2(60)         ,"
        w_Sql = w_Sql & "    TANI                     VARCHAR2(2)          ,"
        w_Sql = w_Sql & "    ONDO                     NUMBER(1,0)          ,"
        w_Sql = w_Sql & "    KOWAKE                   NUMBER(1,0)          ,"
        w_Sql = w_Sql & "    SKIGEN                   NUMBER(8,0)          ,"
        w_Sql = w_Sql & "    ZAIRYO                   VARCHAR2(1000)       ,"
        w_Sql = w_Sql & "    ARERUGI                  VARCHAR2(100)        ,"
        w_Sql = w_Sql & "    SANCHI                   VARCHAR2(20)         ,"
        w_Sql = w_Sql & "    KAKOU                    VARCHAR2(20)         ,"
        w_Sql = w_Sql & "    HOZON                    VARCHAR2(100)        ,"
        w_Sql = w_Sql & "    MAEKANETU                VARCHAR2(100)        ,"
        w_Sql = w_Sql & "    CYOURI                   VARCHAR2(100)        ,"
        w_Sql = w_Sql & "    OTHER                    VARCHAR2(100)        ,"
        w_Sql = w_Sql & "    SETDATE                  NUMBER(8,0)          ,"
        w_Sql = w_Sql & "    HENDATE                  NUMBER(8,0)          ,"
        w_Sql = w_Sql & "    DELDATE                  NUMBER(8,0)          ,"
        w_Sql = w_Sql & "    KOSDATE                  NUMBER(8,0)          ,"
        w_Sql = w_Sql & "    KOSTIME                  NUMBER(6,0)          ,"
        w_Sql = w_Sql & "    TNMTNO                   NUMBER(4,0)          ,"
        w_Sql = w_Sql & "    PGMID                    VARCHAR2(10)         ,"

        w_Sql = w_Sql & "CONSTRAINT PK_LBDATA "
        w_Sql = w_Sql & "    PRIMARY KEY (KAISYA,JAN) "
        w_Sql = w_Sql & "    USING INDEX TABLESPACE MATE_INDX "
        w_Sql = w_Sql & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        w_Sql = w_Sql & ") "
        w_Sql = w_Sql & "TABLESPACE MATE_DATA "
        w_Sql = w_Sql & "STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "

        ' The result is passed straight through to FncLBDATA_MF_Check, which commits or rolls back
        ' on it.
        FncLBDATA_MF_Create = FncSQL_write_Exec(w_Sql)

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    '２０１５０２１６ラベル　RFIDと表示名称のフィールドを追加
    '------------------------------------------------------------------------------------------------------------------------

    Private Function Fncラベル_表示名称追加() As Boolean

        Fncラベル_表示名称追加 = True

        ' LSYU, the last column added, is probed, so HNAME, PKUBN and TYUUI are present whenever
        ' it is.
        Const subLBDATA_Hname As String = " SELECT LSYU FROM LBDATA WHERE ROWNUM = 1 "
        ' This step needs LBDATA to exist: if FncLBDATA_新規 has not created it, the probe throws,
        ' every ALTER fails, and the label shows ＮＧ.
        Try
            With mcmdMate
                .CommandText = subLBDATA_Hname
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblLBDATA_Hname.Text = "Pass"
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction
            If FncLBDATA_HNAME_Create() = True Then
                lblLBDATA_Hname.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , ラベルデータに表示名称TABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblLBDATA_Hname.Text = "ＮＧ"
                Fncラベル_表示名称追加 = False
                Exit Function
            End If
        End Try


    End Function



    Private Function FncLBDATA_HNAME_Create() As Boolean

        FncLBDATA_HNAME_Create = True

        ' DB更新
        Dim w_Sql As String
        w_Sql = "ALTER TABLE LBDATA  ADD   (HNAME VARCHAR2(40)  DEFAULT ' ' ) " & vbNewLine
        ' The order is HNAME, PKUBN, TYUUI, LSYU; each of the first three is skipped when present,
        ' so a rerun after a partial failure adds only what is missing.
        If FncCheckColumn("LBDATA", "HNAME") OrElse FncSQL_write_Exec(w_Sql) = True Then
            w_Sql = "ALTER TABLE LBDATA  ADD   (PKUBN VARCHAR2(20)  DEFAULT ' ' ) " & vbNewLine
            If FncCheckColumn("LBDATA", "PKUBN") OrElse FncSQL_write_Exec(w_Sql) = True Then
                w_Sql = "ALTER TABLE LBDATA  ADD   (TYUUI VARCHAR2(96)   DEFAULT ' '   ) " & vbNewLine
                If FncCheckColumn("LBDATA", "TYUUI") OrElse FncSQL_write_Exec(w_Sql) = True Then
                    w_Sql = "ALTER TABLE LBDATA  ADD   (LSYU NUMBER(1,0)  DEFAULT 0   ) " & vbNewLine
                    If FncSQL_write_Exec(w_Sql) = True Then
                    Else
                        FncLBDATA_HNAME_Create = False
                        Exit Function
                    End If
                Else
                    FncLBDATA_HNAME_Create = False
                    Exit Function
                End If
            Else
                FncLBDATA_HNAME_Create = False
                Exit Function
            End If
        Else
            FncLBDATA_HNAME_Create = False
            Exit Function
        End If

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    '２０１４１０１０発注明細_店舗
    '------------------------------------------------------------------------------------------------------------------------
    Private Function Fnc発注明細_店舗() As Boolean

        Fnc発注明細_店舗 = True

        Dim w_column_len As Integer
        ' The precision of HACYU.TENPO decides the step, and 5 means the change is already done.
        Const subHACYU_TENPO As String = " SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'HACYU' AND column_name = 'TENPO'"
        Try
            With mcmdMate
                .CommandText = subHACYU_TENPO
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader()

            With drdMate
                If .Read() = True Then
                    ' The value stays 0 when no row is returned; a NULL DATA_PRECISION as DBNull
                    ' fails the Integer conversion and goes to the Catch.
                    w_column_len = .Item("LENG")
                End If
            End With
            drdMate.Close()

            ' Example: a precision of 3 leads to MODIFY to NUMBER(5,0), and a precision of 5 gives
            ' Pass. A missing column leaves 0, so the MODIFY fails and False is returned.
            If w_column_len = 5 Then
                Me.lblHACYU_tenpo.Text = "Pass"
                Exit Function
            End If

            ' The result comes straight from the update. On False, neither this method nor the
            ' update writes label text, so lblHACYU_tenpo keeps whatever it showed before.
            Fnc発注明細_店舗 = FncHACYU_TENPO_UpDate()
        Catch ex As Exception
            ' The message covers any exception, from the dictionary query or from inside the
            ' update.
            Me.lblHACYU_tenpo.Text = "HACYU　テーブルエラーです。"
            Fnc発注明細_店舗 = False
        End Try

    End Function

    Private Function FncHACYU_TENPO_UpDate() As Boolean

        ' Unlike the other create functions, whose callers open the transaction, this update opens
        ' and closes its own around the single MODIFY.
        FncHACYU_TENPO_UpDate = True

        'DB更新ＳＱＬの作成
        Dim w_Sql As String = ""

        'DB更新
        mtrnOracle = mcnnMate.BeginTransaction
        w_Sql = "ALTER TABLE HACYU MODIFY (TENPO  NUMBER(05,0) ) " & vbNewLine
        If FncSQL_write_Exec(w_Sql) = True Then
            mtrnOracle.Commit()
        Else
            mtrnOracle.Rollback()
            FncHACYU_TENPO_UpDate = False
        End If

        ' The label is set only on success, and Refresh on the label alone makes the message
        ' appear at once.
        If FncHACYU_TENPO_UpDate = True Then
            Me.lblHACYU_tenpo.Text = "店舗５桁対応完了しました。"
            lblHACYU_tenpo.Refresh()
        End If

    End Function

End Class
