Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports Oracle.DataAccess.Client

' The tests share one test database and one settings file.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh database copied from the pre-update seed, the settings file beside the program
''' pointing at it, and the program started as its users start it, under Mono.
''' </summary>
Module TestSupport

    Private Const TestDb As String = "mate_test"
    Private ReadOnly mstrDir As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly serializer As New XmlSerializer(GetType(XmlIniData))

    Friend ReadOnly Property IniFile As String
        Get
            Return Path.Combine(mstrDir, "INI", "初期設定.xml")
        End Get
    End Property

    ''' <summary>The shipped settings, as the program reads them.</summary>
    Friend Function ShippedSettings() As XmlIniData
        Return LoadSettings(Path.Combine(mstrDir, "初期設定.template.xml"))
    End Function

    Friend Function ReadSettings() As XmlIniData
        Return LoadSettings(IniFile)
    End Function

    Private Function LoadSettings(ByVal strFile As String) As XmlIniData
        Using reader As New StreamReader(strFile)
            Return CType(serializer.Deserialize(reader), XmlIniData)
        End Using
    End Function

    ''' <summary>The shipped connection, pointed at another database of the same server.</summary>
    Private Function ConnectionTo(ByVal strDatabase As String) As String
        Return Regex.Replace(ShippedSettings().Xmlオラクル, "/\w+$", "/" & strDatabase)
    End Function

    Private Function Connect(ByVal strDatabase As String) As OracleConnection
        Dim cnn As New OracleConnection(ConnectionTo(strDatabase))
        cnn.Open()
        Return cnn
    End Function

    ''' <summary>Makes the test database anew from the seed and runs the statements given on it.</summary>
    Friend Sub FreshDatabase(ParamArray strSQL() As String)
        ' The pooled connections of the database dropped below would be dead.
        Npgsql.NpgsqlConnection.ClearAllPools()
        Dim cnnAdmin As OracleConnection = Connect("postgres")
        Execute(cnnAdmin, "DROP DATABASE IF EXISTS " & TestDb)
        Execute(cnnAdmin, "CREATE DATABASE " & TestDb & " TEMPLATE mate_seed")
        cnnAdmin.Close()
        Dim cnn As OracleConnection = Connect(TestDb)
        For Each strStatement As String In strSQL
            Execute(cnn, strStatement)
        Next
        cnn.Close()
    End Sub

    ''' <summary>Writes the settings file from the shipped one, pointed at the test database and a new log folder; returns that folder.</summary>
    Friend Function WriteSettings(ByVal change As Action(Of XmlIniData)) As String
        Dim ini As XmlIniData = ShippedSettings()
        ini.Xmlオラクル = ConnectionTo(TestDb)
        ini.XmlLOG_PATH = Path.Combine(Path.GetTempPath(), "OracleTableUP64-" & Guid.NewGuid().ToString("N"))
        change(ini)
        Using writer As New StreamWriter(IniFile)
            serializer.Serialize(writer, ini)
        End Using
        Return ini.XmlLOG_PATH
    End Function

    Private Sub Execute(ByVal cnn As OracleConnection, ByVal strSQL As String)
        Dim cmd As New OracleCommand With {.Connection = cnn, .CommandText = strSQL}
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>The column V of each row of a query on the test database.</summary>
    Friend Function Query(ByVal strSQL As String) As List(Of String)
        Dim cnn As OracleConnection = Connect(TestDb)
        Dim cmd As New OracleCommand With {.Connection = cnn, .CommandText = strSQL}
        Dim drd As OracleDataReader = cmd.ExecuteReader()
        Dim colValues As New List(Of String)
        Do While drd.Read()
            colValues.Add(CStr(drd("V")))
        Loop
        cnn.Close()
        Return colValues
    End Function

    Friend Function ReadLog(ByVal strLogDir As String) As String
        If Not Directory.Exists(strLogDir) Then Return ""
        Return String.Join("", Directory.GetFiles(strLogDir).Select(Function(f) File.ReadAllText(f)))
    End Function

    ''' <summary>Starts an exe of the build under Mono, waits for it to end by itself and returns what it printed.</summary>
    Friend Function Start(ByVal strExe As String, ByVal strArguments As String, Optional ByVal strScript As String = "", Optional ByVal intExitCode As Integer = 0) As String
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(mstrDir, strExe) & """ " & strArguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = mstrDir}
        psi.EnvironmentVariables("UI_SCRIPT") = strScript
        Using prc As Process = Process.Start(psi)
            Dim tskOutput = prc.StandardOutput.ReadToEndAsync()
            If Not prc.WaitForExit(180000) Then
                prc.Kill()
                Assert.Fail(strExe & " did not end by itself; it printed: " & tskOutput.Result)
            End If
            Assert.Equal(intExitCode, prc.ExitCode)
            Return tskOutput.Result
        End Using
    End Function

    ''' <summary>Starts the program with no argument and works its window with the driver's script (see UiDriver).</summary>
    Friend Function RunWindow(ParamArray strScript() As String) As String
        Return Start("OracleTableUP64.Tests.exe", "", String.Join(vbLf, strScript))
    End Function

    ''' <summary>The lines that the driver printed with the given prefix, without it.</summary>
    Friend Function Printed(ByVal strOutput As String, ByVal strPrefix As String) As List(Of String)
        Return strOutput.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Where(Function(l) l.StartsWith(strPrefix & ": ")).Select(Function(l) l.Substring(strPrefix.Length + 2).TrimEnd(vbCr)).ToList()
    End Function

End Module
