' Stand-in for the maker's operator class (gobjTANTO): looks an operator up in the operator table TANTO.
Imports Oracle.DataAccess.Client

Public Class clsTANTO
    Public mcnnMate As OracleConnection
    Public mobjcommDB As cls共通処理
    Public mintKAISYA As Integer
    Public mlngCD As Long
    Public mstrTANTO_Name As String
    Public mintPassWord As Integer
    Public mintLevel As Integer

    ''' <summary>Finds the operator (mintKAISYA, mlngCD) and fills name, password and level; False when there is none.</summary>
    Public Function fncTANTO_Check() As Boolean
        Dim cmd As New OracleCommand With {.Connection = mcnnMate,
            .CommandText = "SELECT NM, PASSWORD, TLEVEL FROM TANTO WHERE KAISYA = :KAISYA AND CD = :CD"}
        cmd.Parameters.Add("KAISYA", mintKAISYA)
        cmd.Parameters.Add("CD", mlngCD)
        Dim drd As OracleDataReader = cmd.ExecuteReader()
        If drd.Read() = False Then
            Return False
        End If
        mstrTANTO_Name = CStr(drd("NM"))
        mintPassWord = CInt(drd("PASSWORD"))
        mintLevel = CInt(drd("TLEVEL"))
        Return True
    End Function
End Class
