' Runs an ordered chain of Oracle schema-upgrade steps for this form, each a Boolean function, and
' adds SENDFLAG to URTZM and URPRM as one of them. sub実行処理 may ask for confirmation, then starts
' Sub処理実行_Go. Control passes through that method and sub処理実行_Go_Sub up to sub処理実行_Go_Sub_8, each
' calling the next at its end. A True result repaints the form and lets the next step run. The
' first False logs a message naming that step, prefixed with gstrPGMID, and skips every later
' step. The SENDFLAG step uses the class-level mcmdMate, mcnnMate, drdMate and mtrnOracle.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports Microsoft.VisualBasic
Imports Oracle.DataAccess.Types
Imports Oracle.DataAccess.Client

Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

#Region "列挙型"

    ''' <summary>
    ''' A value type with fourteen public fields: a name string, integer level, tag, line, four
    ''' positions, index, tab stop and home, plus three strings. Being a Structure, it is copied on
    ''' assignment, so setting a field on a copy leaves the source unchanged.
    ''' </summary>
    Public Structure 項目
        Dim mstrName As String
        Dim mintLevel As Integer
        Dim mintTag As Integer
        Dim mintLine As Integer
        Dim mintPos1 As Integer
        Dim mintPos2 As Integer
        Dim mintPos3 As Integer
        Dim mintPos4 As Integer
        Dim mintIndex As Integer
        Dim mintTabStop As Integer
        Dim mintHome As Integer
        Dim mstrNewSet As String
        Dim mstrMemo1 As String
        Dim mstrMemo2 As String
    End Structure

    ''' <summary>
    ''' Twenty-six public String fields, including those that look like rates, flags and start or
    ''' end values. Any numeric or date conversion is left to the code that reads them. In a new
    ''' instance every field is Nothing until it is assigned.
    ''' </summary>
    Public Structure XmlData
        Public Xml名称 As String
        Public Xml会社 As String
        Public Xml部門 As String
        Public Xml漢字 As String
        Public Xml仮名 As String
        Public Xml分類 As String
        Public Xml部門区分1 As String
        Public Xml部門区分2 As String
        Public Xml在庫更新 As String
        Public Xmlマイナス部門 As String
        Public Xml部門原価率 As String
        Public Xml委託区分 As String
        Public Xml消化区分 As String
        Public Xml委託仕入先 As String
        Public Xml顧客履歴 As String
        Public Xml顧客更新 As String
        Public Xml顧客ポイント As String
        Public Xml税区分売上 As String
        Public Xml税区分仕入 As String
        Public Xml税番号 As String
        Public Xml売上値引 As String
        Public Xml売上値引開始 As String
        Public Xml売上値引終了 As String
        Public Xml値引対象1 As String
        Public Xml値引対象2 As String
        Public Xmlゾーン As String
    End Structure

#End Region

#Region "送信フラグ"

    ''' <summary>
    ''' Adds SENDFLAG to URTZM and URPRM when URPRM lacks it. Returns False only when the add fails,
    ''' and that stops every step after this one in the chain.
    ''' </summary>
    Private Function FncURTZM_SENDFLAG_追加() As Boolean

        ' Starts True, so the result is True both when the probe passes and when the add succeeds.
        ' Only the Else branch of the add sets it False.
        Dim blnRtn As Boolean = True
        ' URPRM, altered after URTZM, is probed, so URTZM has SENDFLAG whenever URPRM does. ROWNUM =
        ' 1 keeps the probe to one row. An empty table still passes, because only the column name
        ' has to resolve.
        Dim strSQL As String = " SELECT SENDFLAG FROM URPRM WHERE ROWNUM = 1 "

        ' Any exception raised while preparing or running the probe is handled in the Catch branch
        ' as the case where the column must be added.
        Try
            ' The command object belongs to the class, so its text and connection are set again
            ' here. That replaces whatever statement it held before this step.
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            ' No row is read. Success depends only on the SELECT resolving SENDFLAG. The reader is
            ' closed at once so it does not stay open on the connection that the ALTER statements
            ' may use next.
            drdMate = mcmdMate.ExecuteReader()
            drdMate.Close()
            ' "Pass" means nothing was changed. "ＯＫ" below means the column was added, and "ＮＧ"
            ' means the add failed. The label shows which path this run took.
            lblURTZM_SENDFLAG.Text = "Pass"

        Catch ex As Exception
            ' The transaction is opened only on the path where the column must be added. It is
            ' committed only when both ALTER statements succeed. In Oracle each ALTER TABLE
            ' commits on its own, so a failure on URPRM leaves the URTZM column already in place, and
            ' the next run skips it.
            mtrnOracle = mcnnMate.BeginTransaction()
            ' FncURTZM_SENDFLAG_Create runs both ALTER statements through FncSQL_write_Exec and
            ' reports only True or False. It raises nothing, so the transaction is always closed
            ' by one of the two branches below.
            If FncURTZM_SENDFLAG_Create() = True Then
                lblURTZM_SENDFLAG.Text = "ＯＫ"
                mtrnOracle.Commit()
                ' Success is logged here. The failure branch writes no log of its own; the caller
                ' logs the failure message after this function returns False.
                gobjCommDB.psbログ出力(gstrPGMID & " , 送信フラグをTABLEに追加OK")
            Else
                mtrnOracle.Rollback()
                lblURTZM_SENDFLAG.Text = "ＮＧ"
                ' This False reaches sub処理実行_Go_Sub. There the chain stops before FncタグＴＲ_CM追加,
                ' and no later segment runs in this pass.
                blnRtn = False
            End If
        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' URTZM is altered first, unless it has SENDFLAG already, and URPRM only if that succeeded. The
    ''' result is True only when both tables end with the column.
    ''' </summary>
    Private Function FncURTZM_SENDFLAG_Create() As Boolean

        Dim blnRtn As Boolean = True
        ' Existing rows get 0 through the DEFAULT. NUMBER(2,0) allows whole numbers only, from -99
        ' to 99.
        Dim strSQL As String = "ALTER TABLE URTZM  ADD   (SENDFLAG NUMBER(2,0) DEFAULT 0 ) " & vbCrLf

        ' OrElse short-circuits. When FncCheckColumn finds SENDFLAG on URTZM, the first ALTER is
        ' never sent. Example: a run adds URTZM.SENDFLAG but the URPRM alter fails. The next run's
        ' probe on URPRM throws, this check returns True, and only URPRM is altered. URPRM itself
        ' is not checked, because this function is reached only after the URPRM probe failed.
        If FncCheckColumn("URTZM", "SENDFLAG") OrElse FncSQL_write_Exec(strSQL) = True Then
            strSQL = "ALTER TABLE URPRM  ADD   (SENDFLAG NUMBER(2,0) DEFAULT 0 ) " & vbCrLf
            ' A URPRM failure returns False even when URTZM already has the column. The caller
            ' then rolls back and shows ＮＧ.
            If FncSQL_write_Exec(strSQL) = False Then
                blnRtn = False
            End If
        Else
            blnRtn = False
        End If

        Return blnRtn

    End Function

#End Region

#Region "処理実行"

    ''' <summary>
    ''' Entry point for the whole upgrade chain. The dialog is shown only when gblnIni実行chk is True.
    ''' When it is False, the chain starts at once with no prompt.
    ''' </summary>
    Private Sub sub実行処理()

        Dim RtnDialogResult As DialogResult
        Dim strMSG As String = ""

        ' The empty Then branch is the no-confirmation case. Control falls through to the Call
        ' below.
        If gblnIni実行chk = False Then

        Else
            strMSG = "ＯｒａｃｌｅＴａｂｌｅＵｐＤａｔｅ　を実行してもいいですか？　"
            RtnDialogResult = MessageBox.Show(strMSG, "確認", MessageBoxButtons.YesNo)
            ' With YesNo buttons the only other result is Yes. So only No cancels, and then no
            ' step runs at all.
            If RtnDialogResult = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        '20171211～ 呼出し追加

        Call Sub処理実行_Go()

    End Sub

    ''' <summary>
    ''' First segment of the chain. Steps run in the written order, each only after the one above it
    ''' returned True. No exception handling is here, so an exception a step lets escape leaves this
    ''' method and every later segment unrun.
    ''' </summary>
    Private Sub Sub処理実行_Go()

        '商品変更履歴処理。
        If Fnc商品変更履歴_新規() = True Then
            ' The whole chain runs on the UI thread without yielding. Refresh forces a repaint so
            ' label changes made by the step just finished appear before the next step starts.
            Me.Refresh()

            '仕入先(支払予定日)処理
            If Fnc仕入先_支払予定日追加() = True Then
                Me.Refresh()

                '買掛支払予定 新規処理
                If Fnc買掛支払予定_新規() = True Then
                    Me.Refresh()

                    '仕入先(値引期間)追加
                    If Fnc仕入先_値引期間追加() = True Then
                        Me.Refresh()

                        '明細_カラー名称_サイズ名称追加
                        If Fnc明細_カラー名称_サイズ名称追加() = True Then
                            Me.Refresh()

                            '店舗（振込先）追加
                            If Fnc店舗_振込先追加() = True Then
                                Me.Refresh()

                                '取置明細(合計処理)
                                If Fnc取置明細合計_新規() = True Then
                                    Me.Refresh()

                                    '企画ＭＦ(企画ＴＲ)追加
                                    If Fnc企画ＭＦＴＲ_新規() = True Then
                                        ' Reached only when all eight steps of this segment
                                        ' succeeded. The chain continues in sub処理実行_Go_Sub.
                                        Me.Refresh()

                                        'sub処理実行_Go_Sub()へ
                                        Call sub処理実行_Go_Sub()

                                    Else
                                        gobjCommDB.psbログ出力(gstrPGMID & "企画ＭＦ(企画ＴＲ)に失敗しました。")
                                    End If
                                Else
                                    gobjCommDB.psbログ出力(gstrPGMID & "取置明細(合計処理)に失敗しました。")
                                End If

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "店舗（振込先）処理に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & "明細_カラー名称_サイズ名称処理に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & "仕入先(値引期間)処理に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & "買掛支払予定処理に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & "仕入先(支払予定日)処理に失敗しました。")
            End If

        Else
            ' Each Else sits at the same nesting level as its If. So this segment writes at most
            ' one failure message per run: the one for the first step that returned False.
            gobjCommDB.psbログ出力(gstrPGMID & "商品変更履歴処理に失敗しました。")
        End If

    End Sub

    ''' <summary>
    ''' Second segment, entered only from the end of Sub処理実行_Go. It has ten steps, and the SENDFLAG
    ''' step sits between FncLBDATA_新規 and FncタグＴＲ_CM追加. That position fixes when the URTZM and
    ''' URPRM columns are added relative to the tag steps.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub()

        '品番_サイズパターン処理
        If Fnc品番_サイズパターン() = True Then

            Me.Refresh()

            '仕入単価値引
            If Fnc仕入単価値引() = True Then
                Me.Refresh()

                '特売ＴＲ_対象追加（特売対象）
                If Fnc特売ＴＲ_対象追加() = True Then
                    Me.Refresh()

                    '各テーブルの季節を４桁に対応
                    '上記処理Fnc特売ＴＲ_対象追与 とセット込みにて開発。
                    If Fnc季節４桁() = True Then
                        ' Reached only after Fnc特売ＴＲ_対象追加 above returned True, so the two steps
                        ' always run in that order within a pass.
                        Me.Refresh()

                        '営業KYAKU追加
                        If Fnc営業_KYAKU追加() = True Then
                            Me.Refresh()

                            '20190506～ 
                            'ラベルデータ 新規処理
                            If FncLBDATA_新規() = True Then
                                Me.Refresh()

                                '送信フラグを追加
                                If FncURTZM_SENDFLAG_追加() = True Then
                                    ' FncURTZM_SENDFLAG_追加 returns True both when SENDFLAG was
                                    ' already present and when it was just added. A rerun on an
                                    ' upgraded schema therefore passes straight on to the tag
                                    ' steps.
                                    Me.Refresh()

                                    'タグＴＲ_CM追加
                                    If FncタグＴＲ_CM追加() = True Then
                                        Me.Refresh()

                                        'タグＴＲの店舗変更。
                                        If FncタグＴＲ_店舗() = True Then
                                            Me.Refresh()

                                            '品番名称・ＪＡＮ名称 ３０桁対応
                                            If Fnc品番タグＴＲ_３０() = True Then
                                                Me.Refresh()

                                                'sub処理実行_Go_Sub_1()へ
                                                Call sub処理実行_Go_Sub_1()

                                            Else
                                                gobjCommDB.psbログ出力(gstrPGMID & "品番名称・ＪＡＮ名称　３０桁対応に失敗しました。")
                                            End If

                                        Else
                                            gobjCommDB.psbログ出力(gstrPGMID & "タグＴＲの店舗変更に失敗しました。")
                                        End If

                                    Else
                                        gobjCommDB.psbログ出力(gstrPGMID & "タグＴＲにコメントの追加に失敗しました。")
                                    End If

                                Else
                                    ' Logged after a failed add. By this point the function has
                                    ' already rolled back its transaction and set the label to ＮＧ.
                                    gobjCommDB.psbログ出力(gstrPGMID & "送信フラグの追加に失敗しました。")
                                End If

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "ラベルデータ新規に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & "営業に客数を追加に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & "各テーブルの季節を４桁に対応に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & "特売ＴＲに対象追加対応に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & "仕入単価設定値引対応に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & "品番_サイズパターン処理に失敗しました。")
        End If

    End Sub


    ''' <summary>
    ''' Third segment, entered only after Fnc品番タグＴＲ_３０ succeeded. It runs seven steps, ending with
    ''' Fnc店舗MF_振込コード追加, before handing over to sub処理実行_Go_Sub_2.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub_1()

        '品番割引新規処理
        If Fnc品番割引_新規() = True Then
            Me.Refresh()

            '顧客店舗 新規処理
            If Fnc顧客店舗_新規() = True Then
                Me.Refresh()

                '売変売価在庫評価(売価変更) 新規処理
                If Fnc売変売価在庫評価_新規() = True Then
                    Me.Refresh()

                    '品番割引 メーカー追加処理
                    If Fnc品番割引_MAKER_追加() = True Then
                        Me.Refresh()

                        '発注明細　店舗変更。
                        If Fnc発注明細_店舗() = True Then
                            Me.Refresh()

                            '為替関係
                            If Fnc処理実行_Go_Sub_為替() = True Then
                                Me.Refresh()

                                '店舗MF　振込コード追加
                                If Fnc店舗MF_振込コード追加() = True Then
                                    Me.Refresh()

                                    'sub処理実行_Go_Sub_2()へ
                                    Call sub処理実行_Go_Sub_2()

                                Else
                                    gobjCommDB.psbログ出力(gstrPGMID & "店舗MF　振込コード追加に失敗しました。")
                                End If
                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "為替関係に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & "発注明細　店舗変更に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & "品番割引 メーカー追加処理に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & "売価変更(売価在庫評価)新規処理に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & "顧客店舗新規処理に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & "品番割引新規処理に失敗しました。")
        End If
    End Sub

    ''' <summary>
    ''' Fourth segment, entered only after Fnc店舗MF_振込コード追加 succeeded. It runs six steps, then calls
    ''' sub処理実行_Go_Sub_3.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub_2()

        '商品関係＿決済日付新規処理
        If Fnc商品_決済日付追加() = True Then
            Me.Refresh()

            '品番割引＿割引率処理
            If Fnc品番割引_割引率() = True Then

                Me.Refresh()
                '為替マスタ＿レート１２桁化
                If Fnc為替_RATE_UP() = True Then
                    Me.Refresh()

                    '発注見積　新規作成
                    If Fnc発注見積_新規() = True Then
                        Me.Refresh()

                        '品番マスター・ｶﾗｰﾊﾟﾀｰﾝ（COLORPAT）対応
                        If Fnc品番_カラーパターン() = True Then
                            Me.Refresh()

                            '商品マスター・ 携帯関係(PID.PASSWORD) 追加
                            If Fnc顧客_携帯関係追加() = True Then
                                Me.Refresh()

                                'sub処理実行_Go_Sub_3()へ
                                Call sub処理実行_Go_Sub_3()

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "商品ﾏｽﾀｰの携帯関係(PID.PASSWORD) 追加に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & "品番ﾏｽﾀｰの ｶﾗｰﾊﾟﾀｰﾝ (COLORPAT) 追加に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & "発注見積　新規作成に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & "為替マスタ＿レート１２桁化失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & "品番割引＿割引率処理に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & "商品関係＿決済日付新規処理に失敗しました。")
        End If

    End Sub

    ''' <summary>
    ''' Fifth segment, entered only after Fnc顧客_携帯関係追加 succeeded. Eight steps run in order before
    ''' sub処理実行_Go_Sub_4 is called.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub_3()

        '再入荷予定  新規処理
        If Fnc再入荷予定_新規() = True Then
            Me.Refresh()

            '素材　新規処理
            If Fnc素材_新規() = True Then
                Me.Refresh()

                '担当者売上振替　新規処理
                If Fnc担当者売上振替_新規() = True Then
                    Me.Refresh()

                    '酒税報告 　新規処理
                    If Fnc酒税報告_新規() = True Then
                        Me.Refresh()

                        '20160118～ラベルデータに表示名称他 追加
                        If Fncラベル_表示名称追加() = True Then
                            Me.Refresh()

                            '格下格上　新規処理
                            If Fnc格下格上_新規() = True Then
                                Me.Refresh()

                                '販売単価１０　新規処理
                                If Fnc商品_販売価格１０追加() = True Then
                                    Me.Refresh()

                                    '顧客Ｍ　累積ポイント　追加処理
                                    If Fnc顧客_累積ポイント追加() = True Then
                                        Me.Refresh()

                                        'sub処理実行_Go_Sub_4()へ
                                        Call sub処理実行_Go_Sub_4()

                                    Else
                                        gobjCommDB.psbログ出力(gstrPGMID & "顧客Ｍ　累積ポイント　追加処理に失敗しました。")
                                    End If

                                Else
                                    gobjCommDB.psbログ出力(gstrPGMID & "販売単価１０　新規処理に失敗しました。")
                                End If

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "格下格上　新規処理に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & "ラベルデータに表示名称他 追加に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & "酒税報告　新規処理に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & "担当者売上振替　新規処理に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & "素材　新規処理に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & "再入荷予定　新規処理に失敗しました。")
        End If

    End Sub

    ''' <summary>
    ''' Sixth segment, entered only after Fnc顧客_累積ポイント追加 succeeded. Eight steps run before
    ''' sub処理実行_Go_Sub_5.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub_4()

        '商品関係＿日付２新規処理
        If Fnc商品_日付２追加() = True Then
            Me.Refresh()

            '速報商品　新規処理
            If Fnc速報商品_新規() = True Then
                Me.Refresh()

                '受注明細　新規処理
                If Fnc受注明細_新規() = True Then
                    Me.Refresh()

                    '商品掛率　新規処理
                    If Fnc商品掛率_新規() = True Then
                        Me.Refresh()

                        '入出荷　新規処理
                        If Fnc入出荷_新規() = True Then
                            Me.Refresh()

                            'VVWEB発注　新規処理
                            If FncVVWEB発注_新規() = True Then
                                Me.Refresh()

                                '商品＿メモ　新規処理
                                If Fnc商品_メモ追加() = True Then
                                    Me.Refresh()

                                    'VVWEB請求　新規処理
                                    If FncVVWEB請求_新規() = True Then
                                        Me.Refresh()

                                        'sub処理実行_Go_Sub_5()へ
                                        Call sub処理実行_Go_Sub_5()

                                    Else
                                        gobjCommDB.psbログ出力(gstrPGMID & "VVWeb請求　新規処理に失敗しました。")
                                    End If

                                Else
                                    gobjCommDB.psbログ出力(gstrPGMID & "商品＿メモ　新規処理に失敗しました。")
                                End If

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "VVWeb発注　新規処理に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & "入出荷　新規処理に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & "商品掛率　新規処理に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & "受注明細　新規処理に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & "速報商品　新規処理に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & "商品関係＿日付２新規処理に失敗しました。")
        End If

    End Sub

    ''' <summary>
    ''' Seventh segment, entered only after FncVVWEB請求_新規 succeeded. Seven steps run before
    ''' sub処理実行_Go_Sub_6.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub_5()

        ' VVWEB返品　新規処理
        If FncVVWEB返品_新規() = True Then
            Me.Refresh()

            '仕入売価桁数拡張
            If Fnc仕入売価桁数拡張() = True Then
                Me.Refresh()

                '商品ﾏｽﾀｰ他の名称（ＦＶ名称、商品名称、サイズ名称、ｶﾗｰ名称）６０桁拡張
                If Fnc商品_名称桁数60() = True Then
                    ' The kana 60-digit step below runs only after this name-length step returned
                    ' True, so the two extensions are attempted in this order.
                    Me.Refresh()

                    '商品ﾏｽﾀｰ他の名称（ＦＶ名称、商品名称、サイズ名称、ｶﾗｰ名称）ｶﾅ６０桁拡張
                    If Fnc商品_名称カナ桁数60() = True Then
                        Me.Refresh()

                        '買掛売掛管理　新規作成
                        If Fnc買掛売掛管理_新規() = True Then
                            Me.Refresh()

                            '20161206～　売掛残　東京・成田追加
                            '顧客マスター　売掛残、備考２追加
                            If Fnc顧客_売掛残_備考２追加() = True Then
                                Me.Refresh()

                                '顧客サブマスタ　新規作成
                                If Fnc顧客サブ_新規() = True Then
                                    Me.Refresh()

                                    'sub処理実行_Go_Sub_6()へ
                                    Call sub処理実行_Go_Sub_6()

                                Else
                                    gobjCommDB.psbログ出力(gstrPGMID & "顧客サブマスタ　新規作成に失敗しました。")
                                End If

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "顧客マスタ　売掛残、備考２追加に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & "買掛売掛管理　新規作成に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & "商品ﾏｽﾀｰ他の名称カナ６０桁拡張に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & "商品ﾏｽﾀｰ他の名称６０桁拡張に失敗しました。")
                End If

            Else
                ' A failure of Fnc仕入売価桁数拡張 is logged with this wording, which describes
                ' two-decimal unit prices in purchase detail and history. Search the log for that
                ' text when tracing this step.
                gobjCommDB.psbログ出力(gstrPGMID & "仕入明細、仕入履歴の売単価小数２桁対応に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & "VVWeb返品　新規処理に失敗しました。")
        End If

    End Sub

    ''' <summary>
    ''' Eighth segment, entered only after Fnc顧客サブ_新規 succeeded. Five creation steps run first, then
    ''' the 企画TR change and the 発注TR flag step, before sub処理実行_Go_Sub_7.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub_6()

        'POSACTION（FAI）新規作成
        If FncPOSACTION_新規作成() = True Then
            Me.Refresh()

            'POSタッチパネル（FAI）新規作成
            If FncPOSタッチパネル_新規作成() = True Then
                Me.Refresh()

                'POSタッチパネル送信（FAI）新規作成
                If FncPOSタッチパネル送信_新規作成() = True Then
                    Me.Refresh()

                    'POSテンダー(FAI)新規作成
                    If FncPOSテンダー_新規作成() = True Then
                        Me.Refresh()

                        '予約注文(FAI)新規作成 
                        If Fnc予約注文_新規作成() = True Then
                            Me.Refresh()

                            '企画ＴＲ＿区分 変更処理 
                            If Fnc企画TR_区分_変更() = True Then
                                Me.Refresh()

                                '発注ＴＲ　送信ﾌﾗｸﾞ 新規処理
                                If Fnc発注TR_送信_追加() = True Then
                                    Me.Refresh()

                                    'sub処理実行_Go_Sub_7()へ
                                    Call sub処理実行_Go_Sub_7()

                                Else
                                    ' The log messages from this segment onward put " , " between
                                    ' gstrPGMID and the text, as the SENDFLAG success log does.
                                    ' The earlier segments append the text directly.
                                    gobjCommDB.psbログ出力(gstrPGMID & "発注TR＿送信ﾌﾗｸﾞ 新規処理に失敗しました。")
                                End If

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & "企画TR＿区分 変更処理に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & " , 予約注文の新規作成に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & " , POSテンダーの新規作成に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & " , POSタッチパネル送信の新規作成に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & " , POSタッチパネルの新規作成に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & " , POSACTIONの新規作成に失敗しました。")
        End If

    End Sub

    ''' <summary>
    ''' Ninth segment, entered only after Fnc発注TR_送信_追加 succeeded. It runs seven steps, ending with
    ''' Fnc勤怠ＴＲ追加, before the last segment.
    ''' </summary>
    Private Sub sub処理実行_Go_Sub_7()
        'リディア追加  2025.06.17
        If Fncリディア追加() = True Then
            Me.Refresh()

            '石丸追加
            If Fnc石丸追加() = True Then
                Me.Refresh()

                '土肥追加
                If Fnc土肥追加() = True Then
                    Me.Refresh()

                    '商品マスタ　画像ファイル名の追加。
                    If Fnc商品_画像ファイル名追加() = True Then
                        Me.Refresh()

                        '売上合計　送信フラグの追加
                        If Fnc売上合計_送信_新規() = True Then
                            Me.Refresh()

                            '銀行振込用追加
                            If Fnc銀行振込用追加_Main() = True Then
                                Me.Refresh()

                                '20250219～勤怠ＴＲの追加
                                If Fnc勤怠ＴＲ追加() = True Then
                                    Me.Refresh()

                                    'sub処理実行_Go_Sub_8()
                                    Call sub処理実行_Go_Sub_8()

                                Else
                                    gobjCommDB.psbログ出力(gstrPGMID & " , 勤怠ＴＲの追加に失敗しました。")
                                End If

                            Else
                                gobjCommDB.psbログ出力(gstrPGMID & " , 振込銀行処理用の追加に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & " , 売上合計　送信フラグの追加に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & " , 商品マスタ　画像ファイル名の追加に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & " , 土肥系の追加作成に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & " , 石丸系の追加作成に失敗しました。")
            End If

        Else
            ' Logged when the first step of this segment, Fncリディア追加, returns False. Nothing later
            ' in the chain runs in that case.
            gobjCommDB.psbログ出力(gstrPGMID & " , ルディア系の追加作成に失敗しました。")
        End If

    End Sub

    'そのや系追加  2024.06.04
    Private Sub sub処理実行_Go_Sub_8()


        'そのや明細系追加
        If Fncそのや_明細_追加() = True Then
            ' Last segment, reached only when every earlier step in the chain returned True. Its
            ' six steps end the chain, and no further segment is called.
            Me.Refresh()

            'そのやマスター系追加
            If Fncそのや_マスター_追加() = True Then
                Me.Refresh()

                '顧客ＭＦ　売価区分変更 
                If Fnc顧客_売価区分_変更() = True Then
                    Me.Refresh()

                    '商品ＭＦ　インデックス(SYOHN_IDX_1)追加 
                    If FncCreateIndexSYOHN() = True Then
                        ' Runs only after the 顧客 sale-price change succeeded. The 免税 step and the
                        ' final 在庫 step below are attempted only if this index step returns True.
                        Me.Refresh()

                        '免税対応
                        If Fnc免税対応_対応() = True Then
                            Me.Refresh()

                            '在庫ＴＲ　そのや仕入追加
                            If Fncそのや_在庫_追加() = True Then
                                ' After the final step succeeds, only the form repaints. No
                                ' completion message is logged, so a full run leaves no log entry
                                ' from these methods apart from the SENDFLAG success line.
                                Me.Refresh()

                            Else
                                ' A failure of the last step stops nothing further, since no step
                                ' follows it. The message only records which step failed.
                                gobjCommDB.psbログ出力(gstrPGMID & " , 在庫TRにそのや仕入の追加に失敗しました。")
                            End If

                        Else
                            gobjCommDB.psbログ出力(gstrPGMID & " , 免税対応の追加に失敗しました。")
                        End If

                    Else
                        gobjCommDB.psbログ出力(gstrPGMID & " , 商品ＭＦのインデックス(SYOHN_IDX_1)追加に失敗しました。")
                    End If

                Else
                    gobjCommDB.psbログ出力(gstrPGMID & " , 顧客MFの売価区分の変更に失敗しました。")
                End If

            Else
                gobjCommDB.psbログ出力(gstrPGMID & " , そのやマスター系の追加に失敗しました。")
            End If

        Else
            gobjCommDB.psbログ出力(gstrPGMID & " , そのや明細系の追加に失敗しました。")
        End If

    End Sub

#End Region

End Class
