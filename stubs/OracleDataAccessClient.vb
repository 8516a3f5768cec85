' Stand-in for the Oracle data provider (ODP.NET, Oracle.DataAccess.Client): no Oracle server can be had here,
' so every statement goes to PostgreSQL through Npgsql, after the Oracle dialect that the program uses is rewritten.
' DDL commits on its own as on Oracle: statements run in autocommit and the transaction object only stands in.
' Each result is read whole before the reader is handed back, so several readers may stay open on one connection.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace Oracle.DataAccess.Client

    Public Class OracleConnection
        Friend mcnn As NpgsqlConnection

        ''' <summary>Takes an Oracle connection string: User Id, Password and Data Source as host[:port]/database.</summary>
        Public Sub New(ByVal strConnection As String)
            Dim objOra As New DbConnectionStringBuilder With {.ConnectionString = strConnection}
            Dim mtcSource As Match = Regex.Match(CStr(objOra("Data Source")), "^([^:/]+)(?::(\d+))?/(.+)$")
            Dim objPg As New NpgsqlConnectionStringBuilder With {
                .Host = mtcSource.Groups(1).Value,
                .Database = mtcSource.Groups(3).Value,
                .Username = CStr(objOra("User Id")),
                .Password = CStr(objOra("Password"))}
            If mtcSource.Groups(2).Success Then objPg.Port = CInt(mtcSource.Groups(2).Value)
            mcnn = New NpgsqlConnection(objPg.ConnectionString)
        End Sub

        Public Sub Open()
            mcnn.Open()
        End Sub

        Public Sub Close()
            mcnn.Close()
        End Sub

        Public Function BeginTransaction() As OracleTransaction
            Return New OracleTransaction()
        End Function
    End Class

    ''' <summary>Stands in for a transaction: each statement has already committed, as Oracle's DDL does.</summary>
    Public Class OracleTransaction
        Public Sub Commit()
        End Sub

        Public Sub Rollback()
        End Sub
    End Class

    Public Class OracleParameterCollection
        Friend ReadOnly mcolValues As New List(Of KeyValuePair(Of String, Object))

        Public Sub Add(ByVal strName As String, ByVal objValue As Object)
            mcolValues.Add(New KeyValuePair(Of String, Object)(strName.TrimStart(":"c), objValue))
        End Sub
    End Class

    Public Class OracleCommand
        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OracleConnection
        Public Property Transaction As OracleTransaction
        Public ReadOnly Property Parameters As New OracleParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Dim mtcFunction As Match = Regex.Match(CommandText, "^\s*CREATE\s+OR\s+REPLACE\s+FUNCTION\s+(\w+)", RegexOptions.IgnoreCase)
            If mtcFunction.Success Then
                ' PL/SQL cannot run on PostgreSQL: the function is kept as its source text, as USER_SOURCE holds it.
                Return SaveSource(mtcFunction.Groups(1).Value.ToUpper(), CommandText)
            End If
            Using cmd As NpgsqlCommand = PgCommand(ToPostgres(CommandText))
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OracleDataReader
            Dim tbl As New DataTable
            Using cmd As NpgsqlCommand = PgCommand(ToPostgres(CommandText))
                Using drd As NpgsqlDataReader = cmd.ExecuteReader()
                    tbl.Load(drd)
                End Using
            End Using
            Return New OracleDataReader(tbl)
        End Function

        Private Function SaveSource(ByVal strName As String, ByVal strText As String) As Integer
            Using cmd As NpgsqlCommand = PgCommand("DELETE FROM USER_SOURCE WHERE NAME = @NAME")
                cmd.Parameters.AddWithValue("NAME", strName)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As NpgsqlCommand = PgCommand("INSERT INTO USER_SOURCE (NAME, TYPE, TEXT) VALUES (@NAME, 'FUNCTION', @TEXT)")
                cmd.Parameters.AddWithValue("NAME", strName)
                cmd.Parameters.AddWithValue("TEXT", strText)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Private Function PgCommand(ByVal strSQL As String) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(strSQL, Connection.mcnn)
            For Each kvp As KeyValuePair(Of String, Object) In Parameters.mcolValues
                cmd.Parameters.AddWithValue(kvp.Key, kvp.Value)
            Next
            Return cmd
        End Function

        ''' <summary>Rewrites the Oracle dialect of this program's statements into PostgreSQL's.</summary>
        Private Shared Function ToPostgres(ByVal strSQL As String) As String
            Const opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
            Dim s As String = strSQL.Trim()
            s = Regex.Replace(s, "\bVARCHAR2\b", "VARCHAR", opt)
            ' NUMBER(p,s) and NUMBER(p); a precision that is not an integer, as NUMBER(2.0), is refused as on Oracle
            s = Regex.Replace(s, "\bNUMBER\s*\(\s*(\d+)\s*,\s*(\d+)\s*\)", "NUMERIC($1,$2)", opt)
            s = Regex.Replace(s, "\bNUMBER\s*\(\s*(\d+)\s*\)", "NUMERIC($1)", opt)
            s = Regex.Replace(s, "\bNUMBER\b", "NUMERIC", opt)
            s = Regex.Replace(s, "\bUSING\s+INDEX\s+TABLESPACE\s+\w+", "", opt)
            s = Regex.Replace(s, "\bTABLESPACE\s+\w+", "", opt)
            s = Regex.Replace(s, "\bSTORAGE\s*\([^)]*\)", "", opt)
            s = Regex.Replace(s, "\bPURGE\s*$", "", opt)
            s = Regex.Replace(s, "\b(\w+)\.NEXTVAL\b", "nextval('$1')", opt)
            ' ROWNUM = 1 becomes LIMIT 1
            Dim strLimited As String = Regex.Replace(s, "\bWHERE\s+ROWNUM\s*=\s*1\s+AND\b", "WHERE", opt)
            strLimited = Regex.Replace(strLimited, "\bAND\s+ROWNUM\s*=\s*1\b", "", opt)
            strLimited = Regex.Replace(strLimited, "\bWHERE\s+ROWNUM\s*=\s*1\b", "", opt)
            If strLimited <> s Then s = strLimited.TrimEnd() & " LIMIT 1"
            ' ALTER TABLE t ADD ( col type, ... ) and MODIFY ( col type, ... )
            Dim mtc As Match = Regex.Match(s, "^(ALTER\s+TABLE\s+\w+)\s+(ADD|MODIFY)\s*\((.*)\)\s*$", opt)
            If mtc.Success Then
                Dim colClause As New List(Of String)
                For Each strItem As String In SplitTopLevel(mtc.Groups(3).Value)
                    If mtc.Groups(2).Value.ToUpper() = "MODIFY" Then
                        Dim mtcCol As Match = Regex.Match(strItem, "^(\w+)\s+(.*)$", opt)
                        colClause.Add("ALTER COLUMN " & mtcCol.Groups(1).Value & " TYPE " & mtcCol.Groups(2).Value)
                    ElseIf Regex.IsMatch(strItem, "^(CONSTRAINT|PRIMARY|UNIQUE)\b", opt) Then
                        colClause.Add("ADD " & strItem)
                    Else
                        colClause.Add("ADD COLUMN " & strItem)
                    End If
                Next
                s = mtc.Groups(1).Value & " " & String.Join(", ", colClause)
            End If
            Return s
        End Function

        Private Shared Function SplitTopLevel(ByVal strList As String) As List(Of String)
            Dim colItems As New List(Of String)
            Dim intDepth As Integer = 0
            Dim intStart As Integer = 0
            For intPos As Integer = 0 To strList.Length - 1
                Select Case strList(intPos)
                    Case "("c : intDepth += 1
                    Case ")"c : intDepth -= 1
                    Case ","c
                        If intDepth = 0 Then
                            colItems.Add(strList.Substring(intStart, intPos - intStart).Trim())
                            intStart = intPos + 1
                        End If
                End Select
            Next
            colItems.Add(strList.Substring(intStart).Trim())
            Return colItems
        End Function
    End Class

    ''' <summary>A reader over a result that was read whole.</summary>
    Public Class OracleDataReader
        Private ReadOnly mtbl As DataTable
        Private mintRow As Integer = -1

        Friend Sub New(ByVal tbl As DataTable)
            mtbl = tbl
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return mtbl.Rows.Count > 0
            End Get
        End Property

        Public Function Read() As Boolean
            mintRow += 1
            Return mintRow < mtbl.Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal strName As String) As Object
            Get
                Return mtbl.Rows(mintRow)(strName)
            End Get
        End Property

        ''' <summary>The result was read whole, so closing only lets it go.</summary>
        Public Sub Close()
            mtbl.Clear()
        End Sub
    End Class

End Namespace
