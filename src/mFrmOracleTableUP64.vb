' Declares the designer-generated half of a Windows Forms screen for maintaining Oracle table
' data. It holds the form's label controls, the numeric codes for the current processing mode and
' for the function keys, the arrays that track item layout, visibility and text boxes, the XML
' screen-definition settings, and the Oracle connection objects. The constructor must run
' InitializeComponent before any of these controls are touched. The Oracle connection, command,
' reader and transaction are shared fields, so every database step in the class works through the
' same connection and transaction.
Imports System.Type
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.Data.SqlTypes

Imports jp.co.velnevel.Oracle
Imports cls共通処理
Imports System.Xml

Imports jp.co.velnevel.ora.ora_master_maintenance

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True. On a finalizer call, disposing is
        ' False and other managed objects may already be gone, so they are left alone and only the
        ' base class cleans up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs whether or not components existed, so the form's own handles and
        ' child controls are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these labels' events. Friend scope makes them
    ''' reachable from anywhere in the same assembly, not just this form.
    ''' </summary>
    Friend WithEvents lblHUkin_SYOHNPR As System.Windows.Forms.Label
    Friend WithEvents lblKMF_RPOINT As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents lblSyohn_HtDate As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents lblBSyohn As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblJYUTYU As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents lblJYUTYUSEQ As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblSYRITU As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents lblHTTZM As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents lblHTTZMSEQ As System.Windows.Forms.Label
    Friend WithEvents lblVVWEBHA As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents lblSyohn_Memo As System.Windows.Forms.Label
    Friend WithEvents lblVVWEBSE As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents lblVVWEBRE As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lbl仕入明細売価桁数拡張 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents lbl商品名称60桁 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents lbl商品名称カナ60桁 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents lblKAURKAN As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents lblKMF_Add_URIZAN_MEMO2 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents lblKMFSUB_CREATE As System.Windows.Forms.Label
    Friend WithEvents lblPosAction As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents lblPosFSC1 As System.Windows.Forms.Label
    Friend WithEvents lblPosFsc2 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents lblPosFSCS As System.Windows.Forms.Label
    Friend WithEvents lblPosTender As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents lblREQODR As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents lblKIKATR_Kubn As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents lblHACYU_Send As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents lblSelreno As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents lblTalrarix As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents lblKINTAI As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents lblSyohn_Gazou As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents lblURTZT_SEND As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents lblBankFuri As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents lblSiftTr_ADD As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents lblBrilalioM As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents lblTenpoS As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents lblSiireS As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents lblSyohnS As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents lblKmfBkkubn As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents lblSYOHN_IDX_1 As System.Windows.Forms.Label
    Friend WithEvents lblTaxFree As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents lblBrilalioZ As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer-declared controls, so it has to finish
    ''' before any code reads or moves them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region " SPR列挙 "


#End Region

#Region "クラス定数宣言"
    '******************************************************************************
    '''' <summary>
    ''''     定数宣言
    '''' </summary>
    '''' <remarks></remarks>
    '******************************************************************************

    '   処理区分
    Dim mint処理区分 As Integer '0:フリー　1:新規　2:変更　3:削除　5:印字 6:設定

    ''' <summary>
    ''' These are the only values mint処理区分 is meant to take. The codes skip 4: there is no 4 between
    ''' 削除 (3) and 印字 (5), so a mode test must compare against these names rather than assume a
    ''' continuous range.
    ''' </summary>
    Const フリー As Integer = 0
    Const 新規 As Integer = 1
    Const 変更 As Integer = 2
    Const 削除 As Integer = 3
    Const 印字 As Integer = 5
    Const 設定 As Integer = 6

    '   Ｆノードに対応する配列指標
    ' ""は無効Ｆキー
    Const F終了 As Integer = 1
    ''' <summary>
    ''' Like F終了, these are indexes into the function-key arrays, not key codes. Indexes 2 and 4
    ''' have no named key here, which the comment above marks as invalid keys.
    ''' </summary>
    Const F中止 As Integer = 3
    Const Fフリー As Integer = 5
    Const F新規 As Integer = 6
    Const F変更 As Integer = 7
    Const F削除 As Integer = 8
    Const F出力 As Integer = 9

    '   部門　前画面から引き継ぐ予定
    Dim mintBumon As Integer  '漢和 呉服 宝飾

#End Region

#Region "クラス変数宣言"
    '******************************************************************************
    '''' <summary>
    ''''     クラス変数宣言
    '''' </summary>
    '''' <remarks></remarks>
    '******************************************************************************

    ' コントロール位置記録用配列
    Dim mudt項目Data(50) As 項目

    '   表示/非表示設定用配列
    Public mbln有効(50) As Boolean

    '   最大項目数
    Dim mintMax_項目 As Integer = 25
    '   コントロール能動化用配列
    Public mudtItemNM(mintMax_項目) As String

    ' 位置およびサイズ情報記録ファイル
    Dim mstr画面定義_File As String = "\INI\OracleTableUP64_部門ﾏｽﾀﾒﾝﾃ.xml"
    ''' <summary>
    ''' There is no initializer, so this stays Nothing until the class assigns a path to it.
    ''' </summary>
    Dim mstrXml画面定義_File As String
    '   Xml変換文字コード
    Dim Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    '   Xml変換
    Public mXml画面定義 As New XmlData
    ''' <summary>
    ''' The serializer is built for the XmlData type, the same type as mXml画面定義, so it can read and
    ''' write that object. Building it once here avoids recreating the serializer on every load or
    ''' save.
    ''' </summary>
    Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))

    'コントロール配列
    Dim cntTextBox(mintMax_項目) As TextBox '項目用
    'Fキー配列
    Dim Fkey(24) As Boolean

    Dim mblnChk_Cancel As Boolean       'チェック処理中断用フラグ
    Dim mblnERR_On As Boolean           'ERR時用フラグ
    Dim mblnFButton_On As Boolean       'ファンクションボタンが有効か判定用フラグ（True:有効　False:無効）

    '   現在表示されているGotfocusコントロール
    Dim mconCONTROL As New Control
    '   処理区分表示ラベル
    Dim mlbl処理区分 As New Label

    '   データベース
    Dim mcnnMate As Oracle.DataAccess.Client.OracleConnection
    ''' <summary>
    ''' The command exists from construction, but mcnnMate starts as Nothing. A connection has to be
    ''' assigned to the command before it can execute.
    ''' </summary>
    Dim mcmdMate As New Oracle.DataAccess.Client.OracleCommand
    Dim drdMate As Oracle.DataAccess.Client.OracleDataReader
    ''' <summary>
    ''' The transaction stays Nothing until one is begun on mcnnMate. Commands that should take part
    ''' in it need it attached before they run.
    ''' </summary>
    Dim mtrnOracle As Oracle.DataAccess.Client.OracleTransaction

#End Region

End Class
