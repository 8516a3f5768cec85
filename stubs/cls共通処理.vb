' Stand-in for the maker's common library class (gobjCommDB): settings file, database connection,
' database clock and dated log lines.
Imports System.IO
Imports System.Xml.Serialization
Imports Oracle.DataAccess.Client

''' <summary>The settings file INI\初期設定.xml beside the program, read and written with XmlSerializer.</summary>
Public Class XmlIniData
    Public Xml会社 As String
    Public Xml店舗 As String
    Public Xml名称 As String
    Public Xml端末 As String
    Public Xml端末名称 As String
    Public Xml担当者 As String
    Public Xml複数起動 As String
    Public Xmlオラクル As String
    Public XmlCSV_READ_PATH As String
    Public XmlCSV_READ_PATHLast As String
    Public XmlCSV_READ_Last As String
    Public XmlCSV_WRITE_PATH As String
    Public XmlCSV_WRITE_PATHLast As String
    Public XmlCSV_WRITE_Last As String
    Public XmlEXCEL_PATH As String
    Public XmlPDF_PATH As String
    Public XmlLOG_PATH As String
    Public XmlLOG As String
    Public Xml端末Level As String
    Public Xml担当Level As String
    Public XmlメンテMode As String
    Public Xml実行チェック As String
    Public XmlSuperPassWord As String
    Public XmlPrintNo As String
    Public Xml検索 As String
    Public Xml処理店舗 As String
End Class

Public Class cls共通処理
    Public mstrPATH As String
    Public mcnnMate As OracleConnection
    Public mintSYSDATE As Integer
    Public mintSYSDATE_Time As Integer
    Public Xml初期設定 As New XmlIniData

    Private ReadOnly serializer As New XmlSerializer(GetType(XmlIniData))

    Private ReadOnly Property mstrIniFile As String
        Get
            Return Path.Combine(mstrPATH, "INI", "初期設定.xml")
        End Get
    End Property

    ''' <summary>Reads the settings file. The program passes Nothing: the stand-in takes no options.</summary>
    Public Function pfc共通開始(ByVal objOption As Object) As Boolean
        Try
            Using reader As New StreamReader(mstrIniFile)
                Xml初期設定 = CType(serializer.Deserialize(reader), XmlIniData)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function pfcDBOpen() As Boolean
        Try
            mcnnMate = New OracleConnection(Xml初期設定.Xmlオラクル)
            mcnnMate.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Reads the database clock into mintSYSDATE (yyyymmdd) and mintSYSDATE_Time (hhmmss).</summary>
    Public Sub pfcGetSysdate()
        Dim cmd As New OracleCommand With {.Connection = mcnnMate,
            .CommandText = "SELECT TO_CHAR(CURRENT_TIMESTAMP, 'YYYYMMDD') AS SDATE, TO_CHAR(CURRENT_TIMESTAMP, 'HH24MISS') AS STIME FROM DUAL"}
        Dim drd As OracleDataReader = cmd.ExecuteReader()
        drd.Read()
        mintSYSDATE = CInt(drd("SDATE"))
        mintSYSDATE_Time = CInt(drd("STIME"))
    End Sub

    ''' <summary>Writes the settings back to the settings file.</summary>
    Public Sub psb初期設定保存()
        Using writer As New StreamWriter(mstrIniFile)
            serializer.Serialize(writer, Xml初期設定)
        End Using
    End Sub

    Public Sub psb共通終了()
        psb初期設定保存()
    End Sub

    Public Sub psbログ出力(ByVal strMessage As String)
        Dim strFolder As String = Path.Combine(mstrPATH, Xml初期設定.XmlLOG_PATH)
        Directory.CreateDirectory(strFolder)
        File.AppendAllText(Path.Combine(strFolder, Now.ToString("yyyyMMdd") & ".log"),
                           Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & strMessage & Environment.NewLine)
    End Sub

    Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strSQL As String, ByVal ex As Exception)
        psbログ出力(strPGMID & " , ERR , " & strSQL)
    End Sub
End Class
