''' <summary>
''' Holds the state that all forms share: the program ID, three helper objects, the initial-setting
''' values, the start date and time, pass flags and a background and text colour for each processing
''' kind. Main creates the helper objects before it starts the main form, so any form that reads
''' gobjCommDB, gobjTANTO or gobjPassWord finds them already set.
''' </summary>
Public Module ModOracleTableUP6464_Main

    ''' <summary>
    ''' Used as the prefix of each log line the table steps write, for example "OracleTableUP64 ,
    ''' POSテンダーを新規OK".
    ''' </summary>
    Public gstrPGMID As String = "OracleTableUP64"
    Public gstrName As String
    Public gstrVER As String
    Public gstrAPL_PATH As String

    Public gobjCommDB As cls共通処理
    Public gobjTANTO As clsTANTO
    Public gobjPassWord As frmPassWord

    '   初期設定
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer

    '   開始日時（データベースの時計）
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer

    '   処理の通過フラグ
    Public gblnPass1 As Boolean
    Public gblnPass2 As Boolean
    Public gblnPass3 As Boolean

    '   処理区分の色（背景・文字）
    Public gcolBフリー As Color = Color.LightGray
    Public gcolFフリー As Color = Color.Black
    Public gcolB新規 As Color = Color.LightSkyBlue
    Public gcolF新規 As Color = Color.Black
    Public gcolB変更 As Color = Color.LightGreen
    Public gcolF変更 As Color = Color.Black
    Public gcolB削除 As Color = Color.LightPink
    Public gcolF削除 As Color = Color.Black
    Public gcolB印字 As Color = Color.Khaki
    Public gcolF印字 As Color = Color.Black

    Public Sub Main()
        gobjCommDB = New cls共通処理
        gobjTANTO = New clsTANTO
        gobjPassWord = New frmPassWord

        ' Application.Run blocks until the main form closes, so Main returns, and the program
        ' ends, only then.
        Application.Run(New mFrmOracleTableUP64)
    End Sub

End Module
