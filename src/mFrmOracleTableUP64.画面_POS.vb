' The form starts a program that checks and creates Oracle tables. On load it runs shared startup
' and opens the database through gobjCommDB, then copies that object's XML settings into globals,
' and any failure there ends the process. On Shown it fills the header panel CntHP and the
' function-key panel CntFP, and it keeps asking for a staff code until one is accepted; staff
' selection passes between subHome_Key_Down (the lookup dialog) and subTANTO_Get (the check), with
' mblnChk_Cancel telling the check when to stand aside. Function keys come back from CntFP as slot
' numbers and are routed in CntFP_cntFkey_Down. Each table function probes its table with a
' one-row SELECT, and if the probe throws it creates the table inside a new mtrnOracle
' transaction, then commits or rolls back and shows the result on a label.
Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are CntFP slot numbers, the same numbers the key handler passes on. Slot 11 is
    ''' labelled "F11" and slot 12 "F12", while slots 13 and 17 are labelled "F1 " and "F5 ", which
    ''' is the slot number minus 12.
    ''' </summary>
    Private Const F検索 As Integer = 11
    Private Const F実行 As Integer = 12
    Private Const F担当 As Integer = 13
    Private Const F設定 As Integer = 17

    Private Sub mFrmOracleTableUP64_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gstrVER = "Ver " & Me.ProductVersion

        gstrAPL_PATH = Application.StartupPath

        ' The startup path is handed to gobjCommDB before pfc共通開始 and pfcDBOpen run.
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' If startup or the connection fails, the program ends after the message.
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            ' End stops the process at once, so nothing after it in Load runs and the Shown
            ' handler never fires.
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        If gobjCommDB.pfcDBOpen() = False Then
            MsgBox("データベースに接続できませんでした。強制終了いたします。")
            End
        End If

        ' The staff object and this form share the connection opened by gobjCommDB. The table
        ' probes and FncSQL_write_Exec all run on this mcnnMate.
        gobjTANTO.mcnnMate = gobjCommDB.mcnnMate
        mcnnMate = gobjCommDB.mcnnMate

        gobjTANTO.mobjcommDB = gobjCommDB

        ' The next two lines read the values that this call leaves in mintSYSDATE and
        ' mintSYSDATE_Time.
        gobjCommDB.pfcGetSysdate()

        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time
        '会社番号の設定
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社

        ' The XML settings are copied one by one into globals, and the rest of the form reads only
        ' the globals. For example, gintIni店舗 is shown in the header and gintIni会社 is used for
        ' staff checks and lookups.
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗

        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称

        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称

        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者

        gintInt複数起動 = gobjCommDB.Xml初期設定.Xml複数起動

        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル


        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗

    End Sub

    Private Sub FrmOracleTableUP64_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim intCnt As Integer

        ' Both panels are initialised first, the slots are filled next, and the drawing calls come
        ' last, so a slot changed after mcntHP_Disp stays hidden until the next Disp.
        CntHP.mcntHP_Init()
        CntFP.mcntFP_Init()
        Me.Text = " "

        CntHP.mcntHP_NAME(0) = "OracleTableアップデート64"
        CntHP.mcntHP_NAME(1) = gstrIni名称
        CntHP.mcntHP_NAME(2) = gstrVER
        CntHP.mcntHP_NAME(3) = "店舗番号:"
        ' The format "####0" prints the number without padding, so 12 shows as "12" and 0 as "0".
        CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "####0")
        CntHP.mcntHP_NAME(5) = "端末番号:"
        CntHP.mcntHP_NAME(6) = Format(gintIni端末, "####0")
        CntHP.mcntHP_NAME(7) = "担当者:"
        CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")

        CntHP.mcntHP_Disp()

        ' Slot 0 is enabled as well as the F終了 slot.
        CntFP.mcntFPintF_FUNC(0) = True
        CntFP.mcntFPintF_FUNC(F終了) = True

        CntFP.mcntFPstrL_NAME(F終了) = "F1"
        CntFP.mcntFPstrB_NAME(F終了) = "終了"
        CntFP.mcntFPcolBColor(F終了) = Color.LightCoral

        CntFP.mcntFPcolFColor(F終了) = Color.Black

        ' Every slot from F中止 to F検索 gets a label and colours but stays disabled. Only F終了, F実行,
        ' F担当 and F設定 are enabled.
        CntFP.mcntFPintF_FUNC(F中止) = False
        CntFP.mcntFPstrL_NAME(F中止) = "F3"
        CntFP.mcntFPstrB_NAME(F中止) = "中止"
        CntFP.mcntFPcolBColor(F中止) = Color.LightPink
        CntFP.mcntFPcolFColor(F中止) = Color.Red

        CntFP.mcntFPintF_FUNC(Fフリー) = False
        CntFP.mcntFPstrL_NAME(Fフリー) = "F5"
        CntFP.mcntFPstrB_NAME(Fフリー) = "フリー"
        CntFP.mcntFPcolBColor(Fフリー) = gcolBフリー
        CntFP.mcntFPcolFColor(Fフリー) = gcolFフリー

        CntFP.mcntFPintF_FUNC(F新規) = False
        CntFP.mcntFPstrL_NAME(F新規) = "F6"
        CntFP.mcntFPstrB_NAME(F新規) = "新規"
        CntFP.mcntFPcolBColor(F新規) = gcolB新規
        CntFP.mcntFPcolFColor(F新規) = gcolF新規

        CntFP.mcntFPintF_FUNC(F変更) = False
        CntFP.mcntFPstrL_NAME(F変更) = "F7"
        CntFP.mcntFPstrB_NAME(F変更) = "変更"
        CntFP.mcntFPcolBColor(F変更) = gcolB変更
        CntFP.mcntFPcolFColor(F変更) = gcolF変更

        CntFP.mcntFPintF_FUNC(F削除) = False
        CntFP.mcntFPstrL_NAME(F削除) = "F8"
        CntFP.mcntFPstrB_NAME(F削除) = "削除"
        CntFP.mcntFPcolBColor(F削除) = gcolB削除
        CntFP.mcntFPcolFColor(F削除) = gcolF削除

        CntFP.mcntFPintF_FUNC(F出力) = False
        CntFP.mcntFPstrL_NAME(F出力) = "F9"
        CntFP.mcntFPstrB_NAME(F出力) = "出力"
        CntFP.mcntFPcolBColor(F出力) = gcolB印字
        CntFP.mcntFPcolFColor(F出力) = gcolF印字

        CntFP.mcntFPintF_FUNC(F検索) = False
        CntFP.mcntFPstrL_NAME(F検索) = "F11"
        CntFP.mcntFPstrB_NAME(F検索) = "検索"
        CntFP.mcntFPcolBColor(F検索) = Color.LightGray
        CntFP.mcntFPcolFColor(F検索) = Color.Black

        CntFP.mcntFPintF_FUNC(F実行) = True
        CntFP.mcntFPstrL_NAME(F実行) = "F12"
        CntFP.mcntFPstrB_NAME(F実行) = "実行"
        CntFP.mcntFPcolBColor(F実行) = Color.WhiteSmoke
        CntFP.mcntFPcolFColor(F実行) = Color.DarkGreen


        CntFP.mcntFPintF_FUNC(F担当) = True
        CntFP.mcntFPstrL_NAME(F担当) = "F1 "
        CntFP.mcntFPstrB_NAME(F担当) = "担当者"
        CntFP.mcntFPcolBColor(F担当) = Color.LightGray
        CntFP.mcntFPcolFColor(F担当) = Color.Black

        CntFP.mcntFPintF_FUNC(F設定) = True
        CntFP.mcntFPstrL_NAME(F設定) = "F5 "
        CntFP.mcntFPstrB_NAME(F設定) = "設定"
        CntFP.mcntFPcolBColor(F設定) = Color.LightGray
        CntFP.mcntFPcolFColor(F設定) = Color.Black

        ' Fkey keeps a snapshot of the enabled flags for slots 1 to 24, and subFkey_Function
        ' copies it back after the staff lookup.
        For intCnt = 1 To 24
            Fkey(intCnt) = CntFP.mcntFPintF_FUNC(intCnt)
        Next

        CntFP.cntsubFP_Disp(1)

        mblnChk_Cancel = False

        ' The configured staff code is checked without a password. The loop then repeats while
        ' header slot 8 still holds 0 or less. For example, a configured code of 0 formats as "0",
        ' and CLng("0") = 0 ≤ 0, so the check runs again. A rejected code opens the lookup from
        ' inside subTANTO_Get.
        Call subTANTO_Get(False)
        CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")
        Do While CLng(CntHP.mcntHP_NAME(8)) <= 0
            Call subTANTO_Get(False)
        Loop

        CntHP.mcntHP_Disp()

        'Shell実行の場合はコマンドで処理を行う
        Call subCommand_処理()

    End Sub

    Private Sub subCommand_処理()
        Dim strArray() As String


        ' Command() returns the raw command-line arguments. With no arguments, Split gives one
        ' empty element, and VB treats "" = Nothing as True, so the form stays interactive. Any
        ' argument at all makes the program run once and then close. Only element 0 is tested
        ' here.
        strArray = Split(Command(), ",")

        If strArray(0) = Nothing Then
            Exit Sub
        End If

        '実行
        Call Sub処理実行_Go()

        '終了
        Call Me.Close()

    End Sub

    ''' <summary>
    ''' This restores the enabled flags saved in Fkey and redraws key set 1.
    ''' </summary>
    Private Sub subFkey_Function()
        Dim intCnt As Integer
        For intCnt = 1 To 24
            CntFP.mcntFPintF_FUNC(intCnt) = Fkey(intCnt)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub

    Private Sub FrmOracleTableUP64_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim intTag As Integer

        ' While Shift is held down, key set 2 is drawn. The KeyUp handler switches back to set 1.
        If e.KeyCode = Keys.ShiftKey Then
            CntFP.cntsubFP_Disp(2)
        ElseIf (e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24) Then
            ' Keys.F1 is 112, so subtracting 111 maps F1 to 1 through F24 to 24, the same
            ' numbering the slot constants use.
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)

        ElseIf e.KeyCode = Keys.Home Then

            ' The active control's Tag must hold an integer index into mudt項目Data. A mintHome
            ' value above zero marks a control that has a lookup.
            intTag = CInt(Me.ActiveControl.Tag)

            If mudt項目Data(intTag).mintHome > 0 Then
                Call subHome_Key_Down(intTag)
            End If

        End If

    End Sub

    Private Sub FrmOracleTableUP64_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.ShiftKey Then
            CntFP.cntsubFP_Disp(1)
        End If

        ' Every key-up is marked as handled, not only Shift.
        e.Handled = True
    End Sub


    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        If e = F終了 Then
            Me.Close()

        ElseIf e = F実行 Then
            'F12 実行
            Call sub実行処理()

        ElseIf e = F担当 Then
            'F1 担当者
            mblnChk_Cancel = True
            ' The cancel flag is raised before the lookup opens, so no staff check runs while the
            ' dialog is in progress. Tag 0 selects the staff lookup.
            subHome_Key_Down(0)

        ElseIf e = F設定 Then
            ' The settings dialog is modal. The key panel is redrawn after it closes.
            Dim frm As New FrmOracleTableUP6464_設定
            frm.ShowDialog()
            frm.Dispose()
            frm = Nothing

            CntFP.cntsubFP_Disp(1)

        End If

        e = 0
    End Sub

    Private Sub subHome_Key_Down(ByVal intTag As Integer)
        'ヘルプキーが押されたときは処理を行う。
        Dim frmgetMASTER As frmMASTER_GET.mfrmMASTER_GET
        Dim intMaster As Integer

        ' Entry 0 is forced to master 14 on every call, so tag 0 (from the F担当 key or a failed
        ' staff check) always opens the master that the case 14 branch below handles.
        mudt項目Data(0).mintHome = 14

        intMaster = mudt項目Data(intTag).mintHome

        frmgetMASTER = New frmMASTER_GET.mfrmMASTER_GET()

        With frmgetMASTER
            .mobjCmn = gobjCommDB
            .mcnnMate = gobjCommDB.mcnnMate
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0

            .mblnInCond2_Flag = False
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0

            .mintInMaster = intMaster
            .mintInKaisya = gintIni会社

            'エラー表示がない場合は次に処理するかのチェックはしないこと
            mblnChk_Cancel = True

            ' Master 5 gets one range condition, "分類:" from 0 to 9999. Every other master opens
            ' with no conditions.
            Select Case .mintInMaster
                Case Is = 5
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "分類:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 9999
            End Select

            ' The dialog is 500 high with one condition and 525 with two. With no condition it
            ' keeps its own height.
            If .mblnInCond1_Flag = True Then
                .Height = 500
                If .mblnInCond2_Flag = True Then
                    .Height = 525
                End If
            End If

            .ShowDialog()

            ' When a row is chosen for master 14, the code is written to header slot 8 as "0000"
            ' (7 becomes "0007"). The cancel flag is then cleared so that subTANTO_Get(True)
            ' really checks the code, including its password.
            If .mblnOutFlag = True Then
                Select Case .mintInMaster
                    Case Is = 14
                        CntHP.mcntHP_NAME(8) = Format(.mlngOutCD, "0000")

                        mblnChk_Cancel = False

                        Call subTANTO_Get(True)

                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                        Call subFkey_Function()
                End Select
            Else
                ' A cancelled lookup restores the keys only for tag 0. Control lookups with other
                ' tags return as they are.
                If intTag = 0 Then
                    Call subFkey_Function()
                End If

            End If

        End With

        frmgetMASTER.Dispose()
        frmgetMASTER = Nothing

    End Sub



    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)
        Dim blnRtn As Boolean
        Dim lngTANTO As Long

        ' mblnERR_On starts as True on every call, and only subTANTO_OK clears it.
        mblnERR_On = True

        ' While the cancel flag is set, the check is skipped, but the header is still redrawn and
        ' the flag is still cleared at the end.
        If mblnChk_Cancel = False Then

            ' The header string is converted to Long, so "0007" becomes 7.
            lngTANTO = CntHP.mcntHP_NAME(8)

            gobjTANTO.mintKAISYA = gintIni会社

            gobjTANTO.mlngCD = lngTANTO

            blnRtn = gobjTANTO.fncTANTO_Check

            If blnRtn = True Then
                If blnCheck = False Then
                    subTANTO_OK(lngTANTO)
                Else
                    ' A stored password of 0 means the staff member needs no password. With False,
                    ' the password step is skipped altogether.
                    If gobjTANTO.mintPassWord = 0 Then
                        subTANTO_OK(lngTANTO)
                    Else
                        gobjPassWord.ShowDialog()
                        If gobjTANTO.mintPassWord = gobjPassWord.mintPassWord Then
                            subTANTO_OK(lngTANTO)
                        Else
                            MsgBox("パスワードが違います。担当者入力できません")
                            mblnERR_On = True
                            ' A wrong password or an unknown code reopens the lookup. A choice
                            ' made there calls subTANTO_Get(True) again, so this repeats until a
                            ' code is accepted or the lookup is cancelled.
                            Call subHome_Key_Down(0)
                        End If
                    End If
                End If
            Else
                CntHP.mcntHP_NAME(9) = "担当者未登録"
                mblnERR_On = True
                Call subHome_Key_Down(0)
            End If

        End If

        CntHP.mcntHP_Disp()
        mblnChk_Cancel = False
    End Sub


    Private Sub subTANTO_OK(ByVal lngTANTO As Long)
        ' The format "00000" pads to five digits, so 7 is shown as "00007". The staff code and
        ' level are also saved in the globals.
        CntHP.mcntHP_NAME(8) = Format(lngTANTO, "00000")
        CntHP.mcntHP_NAME(9) = gobjTANTO.mstrTANTO_Name
        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTANTO.mintLevel
        mblnERR_On = False
    End Sub

    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click

    End Sub


    ''' <summary>
    ''' Runs one statement on the shared mcmdMate inside mtrnOracle, which the caller must have
    ''' begun. Any exception is logged together with the SQL and returns False.
    ''' </summary>
    Private Function FncSQL_write_Exec(strSQL As String) As Boolean
        Dim blnReturn As Boolean

        blnReturn = True
        Try
            With mcmdMate
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = mcnnMate
            End With

            ' The command is bound to whatever transaction is now held in mtrnOracle, so that
            ' transaction's later Commit or Rollback covers this statement.
            mcmdMate.Transaction = mtrnOracle
            mcmdMate.ExecuteNonQuery()

        Catch ex As Exception
            'ERR
            Call gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
            blnReturn = False
        End Try

        Return blnReturn

    End Function


    Private Function FncPOSACTION_新規作成() As Boolean
        Dim blnReturn As Boolean
        Dim strSQL As String

        blnReturn = True

        ' ROWNUM = 1 limits the probe to one row, and the reader is closed at once. Only whether
        ' the query throws matters. "Pass" means the table already answered.
        strSQL = " SELECT KAISYA FROM POSACTION WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblPosAction.Text = "Pass"
        Catch ex As Exception
            'ERR
            mtrnOracle = mcnnMate.BeginTransaction
            If FncPosAction_Create() Then
                lblPosAction.Text = "ＯＫ"
                mtrnOracle.Commit()
                Call gobjCommDB.psbログ出力(gstrPGMID & " , POSアクションを新規OK")
            Else
                mtrnOracle.Rollback()
                lblPosAction.Text = "ＮＧ"
                blnReturn = False
            End If
        End Try

        Return blnReturn
    End Function



    Private Function FncPosAction_Create() As Boolean
        Dim blnReturn As Boolean
        Dim strSQL As String


        blnReturn = True


        strSQL = ""
        ' The table's primary key is (KAISYA, MAIN, SUB). Its index goes in tablespace MATE_INDX
        ' and its data in MATE_DATA, so both tablespaces must exist for the CREATE to succeed.
        strSQL = strSQL & "CREATE TABLE POSACTION "
        strSQL = strSQL & "( "
        strSQL = strSQL & "    KAISYA               NUMBER(3,0)  NOT NULL           , "
        strSQL = strSQL & "    MAIN                 NUMBER(4,0)  NOT NULL           , "
        strSQL = strSQL & "    SUB                  NUMBER(10,0) NOT NULL           , "
        strSQL = strSQL & "    NM                   VARCHAR2(20)                    , "
        strSQL = strSQL & "    NM2                  VARCHAR2(80)                    , "
        strSQL = strSQL & "    NM3                  VARCHAR2(80)                    , "
        strSQL = strSQL & "    VALUE1               NUMBER(16,2) DEFAULT 0          , "
        strSQL = strSQL & "    VALUE2               NUMBER(16,2) DEFAULT 0          , "
        strSQL = strSQL & "    VALUE3               NUMBER(16,2) DEFAULT 0          , "
        strSQL = strSQL & "    KANA                 VARCHAR2(20)                    , "
        strSQL = strSQL & "    SETDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL & "    HENDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL & "    KOSDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL & "    KOSTIME              NUMBER(6,0)  DEFAULT 0          , "
        strSQL = strSQL & "    TNMTNO               NUMBER(4,0)  DEFAULT 0          , "
        strSQL = strSQL & "    PGMID                VARCHAR(10)                     , "
        strSQL = strSQL & "CONSTRAINT PK_POSACTION "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,MAIN,SUB) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & ") "
        strSQL = strSQL & "TABLESPACE MATE_DATA "
        strSQL = strSQL & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnReturn = FncSQL_write_Exec(strSQL)

        Return blnReturn

    End Function


    Private Function FncPOSタッチパネル_新規作成() As Boolean
        Dim blnReturn As Boolean
        Dim strSQL As String

        blnReturn = True

        ' This follows the same probe-then-create pattern as the POSACTION check, for P_FSCKEY,
        ' and reports on lblPosFSC1.
        strSQL = " SELECT KAISYA FROM P_FSCKEY WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblPosFSC1.Text = "Pass"
        Catch ex As Exception
            'ERR
            mtrnOracle = mcnnMate.BeginTransaction
            If FncP_FscKey_Create() Then
                lblPosFSC1.Text = "ＯＫ"
                mtrnOracle.Commit()
                Call gobjCommDB.psbログ出力(gstrPGMID & " , POSタッチパネルを新規OK")
            Else
                mtrnOracle.Rollback()
                lblPosFSC1.Text = "ＮＧ"
                blnReturn = False
            End If
        End Try

        Return blnReturn
    End Function


    Private Function FncP_FscKey_Create() As Boolean
        Dim blnReturn As Boolean
        Dim strSQL As String


        blnReturn = True

        strSQL = ""
        ' The key has five columns (KAISYA, GRUP, PATTERN, PAGE, KEY_NO), so each key number is
        ' unique within a company, group, pattern and page. Storage goes in the same two
        ' tablespaces as POSACTION.
        strSQL = strSQL & "CREATE TABLE P_FSCKEY "
        strSQL = strSQL & "( "
        strSQL = strSQL & "    KAISYA               NUMBER(3,0)  NOT NULL           , "
        strSQL = strSQL & "    GRUP                 NUMBER(3,0)  NOT NULL           , "
        strSQL = strSQL & "    PATTERN              NUMBER(10,0) NOT NULL           , "
        strSQL = strSQL & "    PAGE                 NUMBER(5,0)  NOT NULL           , "
        strSQL = strSQL & "    KEY_NO               NUMBER(5,0)  NOT NULL           , "
        strSQL = strSQL & "    KEY_TYPE             NUMBER(5,0)  DEFAULT 0          , "
        strSQL = strSQL & "    KEY_CD               NUMBER(13,0) DEFAULT 0          , "
        strSQL = strSQL & "    KEY_VALUE            NUMBER(10,0)  DEFAULT 0         , "
        strSQL = strSQL & "    BACKCOLOR            VARCHAR2(8)                     , "
        strSQL = strSQL & "    FORECOLOR            VARCHAR2(8)                     , "
        strSQL = strSQL & "    PRISET1              VARCHAR2(10)                    , "
        strSQL = strSQL & "    PRISET2              VARCHAR2(10)                    , "
        strSQL = strSQL & "    SENDDATE             NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL & "    SETDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL & "    HENDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL & "    KOSDATE              NUMBER(8,0)  DEFAULT 0          , "
        strSQL = strSQL & "    KOSTIME              NUMBER(6,0)  DEFAULT 0          , "
        strSQL = strSQL & "    TNMTNO               NUMBER(4,0)  DEFAULT 0          , "
        strSQL = strSQL & "    PGMID                VARCHAR(10)                     , "
        strSQL = strSQL & "CONSTRAINT PK_P_FSCKEY "
        strSQL = strSQL & "    PRIMARY KEY (KAISYA,GRUP,PATTERN,PAGE,KEY_NO) "
        strSQL = strSQL & "    USING INDEX TABLESPACE MATE_INDX "
        strSQL = strSQL & "    STORAGE (INITIAL 10M NEXT 1M PCTINCREASE 0) "
        strSQL = strSQL & ") "
        strSQL = strSQL & "TABLESPACE MATE_DATA "
        strSQL = strSQL & "STORAGE (INITIAL 1M NEXT 10K PCTINCREASE 0) "

        blnReturn = FncSQL_write_Exec(strSQL)

        Return blnReturn

    End Function

    Private Function FncPOSタッチパネル送信_新規作成() As Boolean
        Dim blnReturn As Boolean
        Dim strSQL As String

        blnReturn = True

        ' This follows the same probe-then-create pattern for SFSCKEY, using FncSFscKey_Create and
        ' reporting on lblPosFsc2. A failed create returns False after the rollback.
        strSQL = " SELECT KAISYA FROM SFSCKEY WHERE ROWNUM = 1 "

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            drdMate = mcmdMate.ExecuteReader
            drdMate.Close()
            lblPosFsc2.Text = "Pass"
        Catch ex As Exception
            'ERR
            mtrnOracle = mcnnMate.BeginTransaction
            If FncSFscKey_Create() Then
                lblPosFsc2.Text = "ＯＫ"
                mtrnOracle.Commit()
                Call gobjCommDB.psbログ出力(gstrPGMID & " , POSタッチパネル送信を新規OK")
            Else
                mtrnOracle.Rollback()
                lblPosFsc2.Text = "ＮＧ"
                blnReturn = False
            End If
        End Try

        Return blnReturn
    End Function

End Class
