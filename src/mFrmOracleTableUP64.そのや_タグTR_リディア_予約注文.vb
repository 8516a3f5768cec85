' Upgrades an Oracle schema in place by adding or widening columns, then reports each step on a
' form label and in the log through gobjCommDB.psbログ出力. Most steps probe for a column with a
' one-row SELECT. Only when that probe throws do they open a transaction on the shared connection,
' run ALTER TABLE statements through FncSQL_write_Exec, and commit or roll back. The TAGTR store
' step reads the column's declared precision instead of probing. The command, connection, reader
' and transaction live in the shared fields mcmdMate, mcnnMate, drdMate and mtrnOracle, so each
' step sets them afresh before use. Every function returns False at the first statement that fails
' and otherwise keeps the True assigned to its own name at the start.
Option Explicit On

Imports Oracle.DataAccess.Client

Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

#Region "そのや対応"

    ''' <summary>
    ''' そのや在庫集計
    ''' </summary>
    Private Function FncBRILALIO_SiireTABLE_ADD_GO() As Boolean
        ' Adds five columns to SIIRE one at a time and stops at the first statement that fails.
        ' A column that an earlier run added is skipped, so a second run adds only the rest.
        FncBRILALIO_SiireTABLE_ADD_GO = True
        Dim strSQL As String = ""


        ' OrElse short-circuits, so FncSQL_write_Exec runs only when FncCheckColumn does not find
        ' the column. A False from the ALTER returns False before any later column is tried.
        strSQL = "ALTER TABLE SIIRE " & _
                 " ADD  ( GRUP2 NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
        If FncCheckColumn("SIIRE", "GRUP2") OrElse FncSQL_write_Exec(strSQL) = True Then
        Else
            Return False
        End If

        strSQL = "ALTER TABLE SIIRE " & _
                 " ADD  ( GRUP1 NUMBER(4,0) DEFAULT 0 ) " + vbNewLine
        If FncCheckColumn("SIIRE", "GRUP1") OrElse FncSQL_write_Exec(strSQL) = True Then
        Else
            Return False
        End If


        strSQL = "ALTER TABLE SIIRE " & _
                 " ADD  ( GRUP NUMBER(4,0) DEFAULT 0 ) " + vbNewLine
        If FncCheckColumn("SIIRE", "GRUP") OrElse FncSQL_write_Exec(strSQL) = True Then
        Else
            Return False
        End If

        strSQL = "ALTER TABLE SIIRE " & _
                 " ADD  ( TANTO NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
        If FncCheckColumn("SIIRE", "TANTO") OrElse FncSQL_write_Exec(strSQL) = True Then
        Else
            Return False
        End If


        ' SYUKEI is the only one of the five with no FncCheckColumn guard, so its ALTER is sent on
        ' every call that gets this far.
        strSQL = "ALTER TABLE SIIRE " & _
                " ADD  ( SYUKEI NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
        If FncSQL_write_Exec(strSQL) = True Then
        Else
            Return False
        End If

    End Function
    ''' <summary>
    '''     ２．以下のテーブルに、新規項目を追加します。
    '''     　　「SYOHNPR」「SSYOHN」「SYOHN」
    '''     　　　　：HINBAN_N　　商品名称コード　　　ひらがな・カタカナ対応
    '''     　　　　：COLOR_N　　色コード　　　ひらがな・カタカナ対応
    '''     　　　　：HKOSU　　ハンガー数　　　ひらがな・カタカナ対応
    '''     　　　　：HCDATE　　配荷完了日　　　ひらがな・カタカナ対応
    '''     　　　　：BHDATE　　部内納品日　　　ひらがな・カタカナ対応
    ''' </summary>
    Private Function FncBRILALIO_SyohnTABLE_ADD_GO() As Boolean

        ' The function name holds True from the start and each failing ALTER returns False at
        ' once, so falling off the end yields True only when all fifteen statements succeeded.
        FncBRILALIO_SyohnTABLE_ADD_GO = True
        Dim strSQL As String = ""

        ' The order is SYOHN, then SSYOHN, then SYOHNPR. Each table gets HINBAN_N NUMBER(5,0),
        ' COLOR_N NUMBER(2,0), HKOSU NUMBER(6,0), and HCDATE and BHDATE as NUMBER(8,0), all
        ' defaulting to 0, and none is guarded by FncCheckColumn.
        strSQL = "ALTER TABLE SYOHN " & _
                 " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
        If FncSQL_write_Exec(strSQL) = True Then
            strSQL = "ALTER TABLE SYOHN " & _
                     " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
            If FncSQL_write_Exec(strSQL) = True Then
                strSQL = "ALTER TABLE SYOHN " & _
                         " ADD  ( HKOSU NUMBER(6,0) DEFAULT 0 ) " + vbNewLine
                If FncSQL_write_Exec(strSQL) = True Then
                    strSQL = "ALTER TABLE SYOHN " & _
                             " ADD  ( HCDATE NUMBER(8,0) DEFAULT 0 ) " + vbNewLine
                    If FncSQL_write_Exec(strSQL) = True Then
                        strSQL = "ALTER TABLE SYOHN " & _
                                 " ADD  ( BHDATE NUMBER(8,0) DEFAULT 0 ) " + vbNewLine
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

        ' This test is always true when reached, because every failure above has already returned
        ' False; it only opens the SSYOHN group.
        If FncBRILALIO_SyohnTABLE_ADD_GO = True Then
            strSQL = "ALTER TABLE SSYOHN " & _
                         " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
            If FncSQL_write_Exec(strSQL) = True Then
                strSQL = "ALTER TABLE SSYOHN " & _
                         " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                If FncSQL_write_Exec(strSQL) = True Then
                    strSQL = "ALTER TABLE SSYOHN " & _
                             " ADD  ( HKOSU NUMBER(6,0) DEFAULT 0 ) " + vbNewLine
                    If FncSQL_write_Exec(strSQL) = True Then
                        strSQL = "ALTER TABLE SSYOHN " & _
                                 " ADD  ( HCDATE NUMBER(8,0) DEFAULT 0 ) " + vbNewLine
                        If FncSQL_write_Exec(strSQL) = True Then
                            strSQL = "ALTER TABLE SSYOHN " & _
                                     " ADD  ( BHDATE NUMBER(8,0) DEFAULT 0 ) " + vbNewLine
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
        End If

        ' As with the SSYOHN group, reaching here means all ten earlier statements succeeded.
        If FncBRILALIO_SyohnTABLE_ADD_GO = True Then
            strSQL = "ALTER TABLE SYOHNPR " & _
                            " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
            If FncSQL_write_Exec(strSQL) = True Then
                strSQL = "ALTER TABLE SYOHNPR " & _
                         " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                If FncSQL_write_Exec(strSQL) = True Then
                    strSQL = "ALTER TABLE SYOHNPR " & _
                             " ADD  ( HKOSU NUMBER(6,0) DEFAULT 0 ) " + vbNewLine
                    If FncSQL_write_Exec(strSQL) = True Then
                        strSQL = "ALTER TABLE SYOHNPR " & _
                                 " ADD  ( HCDATE NUMBER(8,0) DEFAULT 0 ) " + vbNewLine
                        If FncSQL_write_Exec(strSQL) = True Then
                            strSQL = "ALTER TABLE SYOHNPR " & _
                                     " ADD  ( BHDATE NUMBER(8,0) DEFAULT 0 ) " + vbNewLine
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
        End If

    End Function


    ''' <summary>
    ''' 	〇在庫Ｔｒ              
    '''                その他区分に仕入ＣＤ 追加します。
    ''' </summary>
    Private Function Fncそのや_在庫_追加() As Boolean
        ' Its result is the result of FncBRILALIO_ZaitzTable_ADD.
        Fncそのや_在庫_追加 = True
        If FncBRILALIO_ZaitzTable_ADD() = True Then
        Else
            Return False
        End If

    End Function
    Private Function FncBRILALIO_ZaitzTable_ADD() As Boolean

        FncBRILALIO_ZaitzTable_ADD = True


        ' If this query runs, ZAITZ.SIIRE is taken to exist and nothing is altered. Any exception,
        ' not only a missing-column error, sends control to the Catch block and the add path.
        Dim strSQL As String = " SELECT SIIRE FROM ZAITZ WHERE ROWNUM = 1 "

        Try
            ' mcmdMate and mcnnMate are shared by every probe in the class, so the command text
            ' and connection are set fresh before each ExecuteReader.
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            ' The reader is closed at once. Only whether ExecuteReader throws matters, not the
            ' rows it returns.
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            ' Pass means the column was already there and nothing changed; ＯＫ on the Catch path
            ' means it was just added.
            lblBrilalioZ.Text = "Pass"

        Catch ex As Exception
            ' The transaction is stored in mtrnOracle before the ALTER runs, so the Commit or
            ' Rollback below acts on this same object.
            mtrnOracle = mcnnMate.BeginTransaction()

            If FncBRILALIO_ZaitzTable_ADD_GO() = True Then
                lblBrilalioZ.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "在庫ｔｒにそのや追加 OK")

            Else
                mtrnOracle.Rollback()
                lblBrilalioZ.Text = "ＮＧ"
                ' Only this failure path returns False. The Pass and ＯＫ paths fall through with
                ' the initial True.
                Return False
            End If
        End Try
    End Function

    Private Function FncBRILALIO_ZaitzTable_ADD_GO() As Boolean

        FncBRILALIO_ZaitzTable_ADD_GO = True
        Dim strSQL As String = ""


        ' This adds exactly the column the probe looks for, SIIRE NUMBER(6,0) DEFAULT 0, so after
        ' a success the next run takes the Pass path.
        strSQL = "ALTER TABLE ZAITZ " & _
                 " ADD  ( SIIRE NUMBER(6,0) DEFAULT 0 ) " + vbNewLine
        If FncSQL_write_Exec(strSQL) = True Then
        Else
            Return False
        End If

    End Function
    ''' <summary>
    '''  ９．そのや対応
    '''     　URTZM：発注履歴ヘッダ
    '''     　追加項目：HINBAN_N　　商品名称コード　　　ひらがな・カタカナ対応
    '''     　追加項目：COLOR_N　　色コード　　　Byte
    '''     　URPRM：受領履歴ヘッダ
    '''     　追加項目：HINBAN_N　　商品名称コード
    '''     　追加項目：COLOR_N　　色コード　　　Byte
    '''     　TNATZ:配送指図 
    '''     　追加項目：HINBAN_N　　商品名称コード
    '''     　追加項目：COLOR_N　　色コード　　　Byte
    '''     　SITZM:仕入タズ詳細
    '''     　追加項目：HINBAN_N　　商品名称コード
    '''     　追加項目：COLOR_N　　色コード　　　Byte 
    '''     　追加項目：TEIKA　　　定価　　　９）７．５）７
    '''     　SIPRM:仕入付加情報
    '''     　追加項目：HINBAN_N　　商品名称コード
    '''     　追加項目：COLOR_N　　色コード　　　Byte
    '''     　追加項目：TEIKA　　　定価　　　９）７．５）７
    '''     　IDOTZ:移動指図
    '''     　追加項目：HINBAN_N　　商品名称コード
    '''     　追加項目：COLOR_N　　色コード　　　Byte
    '''     　IDOPR:移動実績
    '''     　追加項目：HINBAN_N　　商品名称コード
    '''     　追加項目：COLOR_N　　色コード　　　Byte
    ''' </summary>
    Private Function Fncそのや_明細_追加() As Boolean

        ' This wrapper passes a False from FncBRILALIO_MeisaiTABLE_ADD straight through; otherwise
        ' its initial True stands.
        Fncそのや_明細_追加 = True
        If FncBRILALIO_MeisaiTABLE_ADD() = True Then
        Else
            Return False
        End If

    End Function
    Private Function FncBRILALIO_MeisaiTABLE_ADD() As Boolean

        FncBRILALIO_MeisaiTABLE_ADD = True

        ' Only URTZM.HINBAN_N is probed, and it is the first column the add step creates. Its
        ' presence alone decides the Pass path for all the detail tables.
        Dim strSQL As String = " SELECT HINBAN_N FROM URTZM WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblBrilalioM.Text = "Pass"

        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction()

            If FncBRILALIO_MeisaiTABLE_ADD_GO() = True Then
                lblBrilalioM.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "明細系にそのや追加 OK")

            Else
                mtrnOracle.Rollback()
                lblBrilalioM.Text = "ＮＧ"
                Return False
            End If
        End Try
    End Function

    Private Function FncBRILALIO_MeisaiTABLE_ADD_GO() As Boolean

        ' There are twenty-two statements in three groups. The first group is URTZM, URPRM, SITZM,
        ' SIPRM, IDOTZ and IDOPR. The second is TNATZ, TNAPR and OTNATZ, and the last is ZAITZ.
        ' Any failure returns False, and no column is guarded by FncCheckColumn.
        FncBRILALIO_MeisaiTABLE_ADD_GO = True
        Dim strSQL As String = ""


        strSQL = "ALTER TABLE URTZM " & _
                 " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
        If FncSQL_write_Exec(strSQL) = True Then
            strSQL = "ALTER TABLE URTZM " & _
                     " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
            If FncSQL_write_Exec(strSQL) = True Then
                strSQL = "ALTER TABLE URPRM " & _
                         " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
                If FncSQL_write_Exec(strSQL) = True Then
                    strSQL = "ALTER TABLE URPRM " & _
                             " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                    If FncSQL_write_Exec(strSQL) = True Then
                        strSQL = "ALTER TABLE SITZM " & _
                                " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
                        If FncSQL_write_Exec(strSQL) = True Then
                            strSQL = "ALTER TABLE SITZM " & _
                                     " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                            If FncSQL_write_Exec(strSQL) = True Then
                                ' SITZM and SIPRM, unlike the other tables here, also get TEIKA
                                ' NUMBER(7,0), a whole number of up to seven digits.
                                strSQL = "ALTER TABLE SITZM " & _
                                         " ADD  ( TEIKA NUMBER(7,0) DEFAULT 0 ) " + vbNewLine
                                If FncSQL_write_Exec(strSQL) = True Then
                                    strSQL = "ALTER TABLE SIPRM " & _
                                             " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
                                    If FncSQL_write_Exec(strSQL) = True Then
                                        strSQL = "ALTER TABLE SIPRM " & _
                                                 " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                                        If FncSQL_write_Exec(strSQL) = True Then
                                            strSQL = "ALTER TABLE SIPRM " & _
                                                     " ADD  ( TEIKA NUMBER(7,0) DEFAULT 0 ) " + vbNewLine
                                            If FncSQL_write_Exec(strSQL) = True Then
                                                strSQL = "ALTER TABLE IDOTZ " & _
                                                         " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
                                                If FncSQL_write_Exec(strSQL) = True Then
                                                    strSQL = "ALTER TABLE IDOTZ " & _
                                                             " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                                                    If FncSQL_write_Exec(strSQL) = True Then
                                                        strSQL = "ALTER TABLE IDOPR " & _
                                                                 " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
                                                        If FncSQL_write_Exec(strSQL) = True Then
                                                            strSQL = "ALTER TABLE IDOPR " & _
                                                                     " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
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

        ' This is always true here, since any earlier failure already returned; it just opens the
        ' TNATZ, TNAPR and OTNATZ group.
        If FncBRILALIO_MeisaiTABLE_ADD_GO = True Then
            strSQL = "ALTER TABLE TNATZ " & _
                    " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
            If FncSQL_write_Exec(strSQL) = True Then
                strSQL = "ALTER TABLE TNATZ " & _
                         " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                If FncSQL_write_Exec(strSQL) = True Then
                    strSQL = "ALTER TABLE TNAPR " & _
                             " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
                    If FncSQL_write_Exec(strSQL) = True Then
                        strSQL = "ALTER TABLE TNAPR " & _
                                 " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                        If FncSQL_write_Exec(strSQL) = True Then
                            strSQL = "ALTER TABLE OTNATZ " & _
                                     " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
                            If FncSQL_write_Exec(strSQL) = True Then
                                strSQL = "ALTER TABLE OTNATZ " & _
                                         " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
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

        End If

        If FncBRILALIO_MeisaiTABLE_ADD_GO = True Then
            ' ZAITZ gets HINBAN_N and COLOR_N here. This is separate from the SIIRE column that
            ' FncBRILALIO_ZaitzTable_ADD probes for.
            strSQL = "ALTER TABLE ZAITZ " & _
                     " ADD  ( HINBAN_N NUMBER(5,0) DEFAULT 0 ) " + vbNewLine
            If FncSQL_write_Exec(strSQL) = True Then
                strSQL = "ALTER TABLE ZAITZ " & _
                         " ADD  ( COLOR_N NUMBER(2,0) DEFAULT 0 ) " + vbNewLine
                If FncSQL_write_Exec(strSQL) = True Then

                    ' This is the only exit that names True explicitly; reaching it means all
                    ' twenty-two ALTER statements ran.
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        End If


    End Function


#End Region
#Region "タグＴＲ　店舗"

    ''' <summary>
    ''' 1)	店舗
    ''' 現在は、3桁のところ、5桁に変更されます。
    ''' ただし、現在入っているデータは、後ろに0が2桁入ります。
    ''' MODIFY (TENPO  NUMBER(05,0) )
    ''' </summary>
    Private Function FncタグＴＲ_店舗() As Boolean

        FncタグＴＲ_店舗 = True
        Dim strSQL As String
        ' intLeng starts at 0. If the dictionary query returns no row, it stays 0 and the column
        ' is modified as if it were narrower than five digits.
        Dim intLeng As Integer
        ' ALL_TAB_COLUMNS lists the columns of every table the session can see, so only the first
        ' row read is used. The table and column names are compared exactly as written, in upper
        ' case.
        strSQL = " SELECT DATA_PRECISION AS LENG FROM ALL_TAB_COLUMNS WHERE table_name = 'TAGTR' AND column_name = 'TENPO'"
        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader

            With drdMate
                If .Read = True Then
                    ' CInt throws on a null DATA_PRECISION, and the Catch turns that into the
                    ' table-error label and a False result.
                    intLeng = CInt(.Item("LENG"))

                End If
            End With
            drdMate.Close()
            ' Example: a precision of 3 is not 5, so FncTAGTR_TENPO_UpDate changes the column to
            ' NUMBER(5,0). On the next run the precision reads 5 and only Pass is shown. Any value
            ' other than 5 takes the update path.
            If intLeng = 5 Then
                lblTAGTR_Tenpo.Text = "Pass"
            Else
                ' The update's result becomes this function's result, so a failed MODIFY returns
                ' False here too.
                FncタグＴＲ_店舗 = FncTAGTR_TENPO_UpDate()
            End If


        Catch ex As Exception
            ' Any exception lands here, whether from the dictionary query, the CInt conversion or
            ' inside FncTAGTR_TENPO_UpDate, so this message alone does not show which step failed.
            lblTAGTR_Tenpo.Text = "TAGTR　テーブルエラーです。"
            Return False
        End Try

    End Function

    Private Function FncTAGTR_TENPO_UpDate() As Boolean
        FncTAGTR_TENPO_UpDate = True
        Dim strSQL As String = ""
        ' The transaction opens before the ALTER, so the Commit or Rollback below has an object to
        ' act on.
        mtrnOracle = mcnnMate.BeginTransaction()

        ' MODIFY sets TENPO to five whole digits, so values up to 99999 fit. No DEFAULT is given
        ' in this statement.
        strSQL = "ALTER TABLE TAGTR MODIFY (TENPO  NUMBER(05,0) ) " + vbNewLine
        If FncSQL_write_Exec(strSQL) = True Then
            mtrnOracle.Commit()
        Else
            mtrnOracle.Rollback()
            Return False
        End If

        ' This is always true when reached, since the failure path already returned. Refresh
        ' repaints the label at once instead of waiting for the form's next paint.
        If FncTAGTR_TENPO_UpDate = True Then
            lblTAGTR_Tenpo.Text = "店舗５桁対応完了しました。"
            lblTAGTR_Tenpo.Refresh()
        End If


    End Function


#End Region
#Region "タグＴＲ　コメント対応 "
    ''' <summary>
    ''' ４.	タグＴＲ
    ''' 1)	CM
    ''' 追加項目だけなので、新規追加のみです。
    ''' 数量の場合は、20153500000No11の場合
    '''  CM１：3500　CM2：0000　と登録
    ''' 価格の場合は、要素によるのでCM1:3、CM2:0のみ登録
    ''' </summary>
    Private Function FncタグＴＲ_CM追加() As Boolean
        ' The result passes straight through from the _SUB function, including a False from its
        ' rollback path.
        FncタグＴＲ_CM追加 = FncタグＴＲ_CM追加_SUB()

    End Function

    ''' <summary>
    ''' Probes TAGTR.TEIKA and, when the probe throws, adds CM1, CM2 and TEIKA. TEIKA is added last,
    ''' so a run that stopped part way is taken up again, skipping the columns already there.
    ''' </summary>
    Private Function FncタグＴＲ_CM追加_SUB() As Boolean
        FncタグＴＲ_CM追加_SUB = True


        Dim strSQL As String = " SELECT TEIKA FROM TAGTR WHERE ROWNUM = 1 "
        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            TAGTR_CM.Text = "Pass"

        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction()

            If FncタグＴＲ_CM追加_Go() = True Then
                TAGTR_CM.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "タグＴＲにコメントを作成しました。")

            Else
                mtrnOracle.Rollback()
                TAGTR_CM.Text = "ＮＧ"
                Return False
            End If
        End Try


    End Function
    Private Function FncタグＴＲ_CM追加_Go() As Boolean
        FncタグＴＲ_CM追加_Go = True
        Dim strSQL As String

        ' CM1 and CM2 are NUMBER(4,0), at most four whole digits. TEIKA is NUMBER(11,2), up to
        ' 999999999.99.
        strSQL = "ALTER TABLE TAGTR " & _
                                 " ADD   ( CM1 NUMBER(4,0) DEFAULT 0 ) " + vbNewLine
        ' When FncCheckColumn finds CM1, no ALTER is sent and the CM2 step follows; otherwise the
        ' ALTER's result decides whether the chain goes on.
        If FncCheckColumn("TAGTR", "CM1") OrElse FncSQL_write_Exec(strSQL) = True Then

            strSQL = "ALTER TABLE TAGTR " & _
                     " ADD   ( CM2 NUMBER(4,0) DEFAULT 0 ) " + vbNewLine
            If FncCheckColumn("TAGTR", "CM2") OrElse FncSQL_write_Exec(strSQL) = True Then

                strSQL = "ALTER TABLE TAGTR " & _
                         " ADD   ( TEIKA NUMBER(11,2) DEFAULT 0 ) " + vbNewLine
                ' TEIKA has no FncCheckColumn guard, because this path is taken only when the
                ' SELECT of TEIKA threw.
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


    End Function

#End Region
#Region "リディア対応"
    Private Function Fncリディア追加() As Boolean

        ' The URTZ step runs first and the KMF step only if it succeeds. Each failure writes its
        ' own label, ＮＧ_U or ＮＧ_K, and returns False.
        Fncリディア追加 = True

        ' Both flags are cleared first because each sub sets its flag only when its probe
        ' succeeds, never on the add path.
        gblnPass1 = False : gblnPass2 = False

        ''UP内容　1：ＵＲＴＺ、ＫＭＦ　ファイルにプロモーション、ＲＭＯＭを追加
        If FncSelreNo_URTZ_ADD_SUB() Then
            ''UP内容　2：ＫＭＦにリディア関連項目追加
            If FncSelreNo_KMF_ADD_SUB() Then
                ' Both flags are True only when both probes found their columns already there.
                ' Example: URTZM lacks PROMOTE, so it is altered and gblnPass1 stays False. This
                ' test then fails, and the label keeps what the KMF step last wrote, here Pass.
                If gblnPass1 And gblnPass2 Then
                    lblSelreno.Text = "Pass"
                End If
            Else
                lblSelreno.Text = "ＮＧ_K"
                Return False
            End If
        Else
            lblSelreno.Text = "ＮＧ_U"
            Return False
        End If

    End Function

    Private Function FncSelreNo_URTZ_ADD_SUB() As Boolean

        FncSelreNo_URTZ_ADD_SUB = True

        ' PROMOTE is the first column the add step puts on URTZM, so its presence alone sends this
        ' step to Pass_U.
        Dim strSQL As String = " SELECT PROMOTE FROM URTZM WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblSelreno.Text = "Pass_U"
            gblnPass1 = True
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction()
            ' Go_U is shown and repainted before the ALTERs run. On this path no success text
            ' replaces it, and the commit is reported only in the log.
            lblSelreno.Text = "Go_U"
            lblSelreno.Refresh()

            If FncSelreNo_URTZ_ADD_SUB_Go() = True Then

                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "ＵＲＴＺに明細売掛を作成しました。")
            Else
                mtrnOracle.Rollback()
                Return False
            End If
        End Try
    End Function

    Private Function FncSelreNo_URTZ_ADD_SUB_Go() As Boolean

        FncSelreNo_URTZ_ADD_SUB_Go = True
        Dim strSQL As String
        ' The same six columns go first to URTZM and then to URPRM, twelve statements in all,
        ' stopping at the first that fails. They are PROMOTE NUMBER(4,0), RMOM NUMBER(2,0),
        ' STORECD_MAIN NUMBER(5,0), CHARGECB NUMBER(9,0), DATEPAIED NUMBER(8,0) and APPLYPOINT
        ' NUMBER(9,0).
        strSQL = "ALTER TABLE URTZM " & _
                 " ADD   ( PROMOTE  NUMBER(04,0) DEFAULT 0 )  " + vbNewLine
        If FncSQL_write_Exec(strSQL) = True Then

            strSQL = "ALTER TABLE URTZM " & _
                     " ADD   ( RMOM     NUMBER(02,0) DEFAULT 0 )  " + vbNewLine
            If FncSQL_write_Exec(strSQL) = True Then

                strSQL = "ALTER TABLE URTZM " & _
                         " ADD   ( STORECD_MAIN NUMBER(05,0) DEFAULT 0 ) " + vbNewLine
                If FncSQL_write_Exec(strSQL) = True Then

                    strSQL = "ALTER TABLE URTZM " & _
                             " ADD   ( CHARGECB NUMBER(09,0) DEFAULT 0 ) " + vbNewLine
                    If FncSQL_write_Exec(strSQL) = True Then

                        strSQL = "ALTER TABLE URTZM " & _
                                 " ADD   ( DATEPAIED  NUMBER(08,0) DEFAULT 0 )  " + vbNewLine
                        If FncSQL_write_Exec(strSQL) = True Then

                            strSQL = "ALTER TABLE URTZM " & _
                                     " ADD   ( APPLYPOINT  NUMBER(09,0) DEFAULT 0 )  " + vbNewLine
                            If FncSQL_write_Exec(strSQL) = True Then

                                strSQL = "ALTER TABLE URPRM " & _
                                         " ADD   ( PROMOTE  NUMBER(04,0) DEFAULT 0 )  " + vbNewLine
                                If FncSQL_write_Exec(strSQL) = True Then

                                    strSQL = "ALTER TABLE URPRM " & _
                                             " ADD   ( RMOM     NUMBER(02,0) DEFAULT 0 )  " + vbNewLine
                                    If FncSQL_write_Exec(strSQL) = True Then

                                        strSQL = "ALTER TABLE URPRM " & _
                                                 " ADD   ( STORECD_MAIN NUMBER(05,0) DEFAULT 0 ) " + vbNewLine
                                        If FncSQL_write_Exec(strSQL) = True Then

                                            strSQL = "ALTER TABLE URPRM " & _
                                                     " ADD   ( CHARGECB NUMBER(09,0) DEFAULT 0 ) " + vbNewLine
                                            If FncSQL_write_Exec(strSQL) = True Then

                                                strSQL = "ALTER TABLE URPRM " & _
                                                         " ADD   ( DATEPAIED  NUMBER(08,0) DEFAULT 0 )  " + vbNewLine
                                                If FncSQL_write_Exec(strSQL) = True Then

                                                    strSQL = "ALTER TABLE URPRM " & _
                                                             " ADD   ( APPLYPOINT  NUMBER(09,0) DEFAULT 0 )  " + vbNewLine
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
    ''' Probes SKMF.MYCARD. The add step gives KMF and then SKMF the columns POINTNOR and MYCARD.
    ''' </summary>
    Private Function FncSelreNo_KMF_ADD_SUB() As Boolean


        FncSelreNo_KMF_ADD_SUB = True

        ' SKMF.MYCARD is the last column the add step creates, so finding it sends the whole KMF
        ' step to Pass.
        Dim strSQL As String = " SELECT MYCARD FROM SKMF WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblSelreno.Text = "Pass"
            gblnPass2 = True
        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction()

            ' Go2 is repainted before the ALTERs run. On success it is replaced by ＯＫ; on failure
            ' the caller overwrites it with ＮＧ_K.
            lblSelreno.Text = "Go2"
            lblSelreno.Refresh()

            If FncSelreNo_KMF_ADD_SUB_Go() = True Then
                lblSelreno.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "ＫＭＦに明細売掛を作成しました。")
            Else
                mtrnOracle.Rollback()
                Return False
            End If
        End Try

    End Function
    Private Function FncSelreNo_KMF_ADD_SUB_Go() As Boolean

        FncSelreNo_KMF_ADD_SUB_Go = True

        Dim strSQL As String
        strSQL = "ALTER TABLE KMF " & _
                         " ADD   ( POINTNOR  NUMBER(08,0) DEFAULT 0 )  " + vbNewLine
        ' Each of KMF POINTNOR, KMF MYCARD and SKMF POINTNOR skips its ALTER when FncCheckColumn
        ' finds it, so a rerun resumes after a partial run. SKMF MYCARD is sent unguarded because
        ' the probe for it threw.
        If FncCheckColumn("KMF", "POINTNOR") OrElse FncSQL_write_Exec(strSQL) = True Then
            strSQL = "ALTER TABLE KMF " & _
                     " ADD   ( MYCARD   NUMBER(03,0) DEFAULT 0 )  " + vbNewLine
            If FncCheckColumn("KMF", "MYCARD") OrElse FncSQL_write_Exec(strSQL) = True Then

                strSQL = "ALTER TABLE SKMF " & _
                         " ADD   ( POINTNOR  NUMBER(08,0) DEFAULT 0 )  " + vbNewLine
                If FncCheckColumn("SKMF", "POINTNOR") OrElse FncSQL_write_Exec(strSQL) = True Then
                    strSQL = "ALTER TABLE SKMF " & _
                             " ADD   ( MYCARD   NUMBER(03,0) DEFAULT 0 )  " + vbNewLine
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

#End Region

#Region "予約注文　新規作成 "

    Private Function Fnc予約注文_新規作成() As Boolean

        ' The four steps run in a fixed order, each only if the one before returned True.
        ' Me.Refresh after each step repaints the form, so its labels show progress while the next
        ' step runs.
        Fnc予約注文_新規作成 = True

        If Fnc前受_予約注文_新規作成() Then
            Me.Refresh()
            If Fnc前受_売上明細_詰合せ登録フラグ追加() Then
                Me.Refresh()
                If Fnc前受_売上履歴_詰合せ登録フラグ追加() Then
                    Me.Refresh()
                    If Fnc前受_取置明細_詰合せ登録フラグ追加() Then
                        Me.Refresh()
                    Else
                        ' Each failure branch logs which step failed before returning False, so
                        ' the log shows where the chain stopped.
                        gobjCommDB.psbログ出力(gstrPGMID & " , " & "取置明細の詰合せ登録フラグ追加に失敗しました。")
                        Return False
                    End If
                Else
                    gobjCommDB.psbログ出力(gstrPGMID & " , " & "売上履歴の詰合せ登録フラグ追加に失敗しました。")
                    Return False
                End If
            Else
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "売上明細の詰合せ登録フラグ追加に失敗しました。")
                Return False
            End If
        Else
            gobjCommDB.psbログ出力(gstrPGMID & " , " & "予約注文の新規作成に失敗しました。")
            Return False
        End If

    End Function


    Private Function Fnc前受_予約注文_新規作成() As Boolean

        Fnc前受_予約注文_新規作成 = True
        ' Only KAISYA in REQODR is selected. If that query runs, REQODR is left as it is and only
        ' Pass is shown.
        Dim strSQL As String = " SELECT KAISYA FROM REQODR WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblREQODR.Text = "Pass"

        Catch ex As Exception
            mtrnOracle = mcnnMate.BeginTransaction()
            ' FncReqOdr_Create runs inside the transaction opened just before. True commits and
            ' logs; False rolls back and shows the failure text.
            If FncReqOdr_Create() Then
                lblREQODR.Text = "ＯＫ"
                mtrnOracle.Commit()
                gobjCommDB.psbログ出力(gstrPGMID & " , " & "予約注文を新規OK")
            Else
                mtrnOracle.Rollback()

                lblREQODR.Text = "予約注文追加失敗しました。"
                Return False
            End If
        End Try

    End Function

#End Region

End Class
