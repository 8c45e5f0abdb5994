Imports Oracle.DataAccess.Client

Namespace clsTENPO
    ''' <summary>店舗マスタ. The screen hands it the connection and the common class only.</summary>
    Public Class mclsTENPO
        ''' <summary>
        ''' The caller sets both fields, and this class runs no query of its own.
        ''' </summary>
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class
End Namespace

Namespace clsTANTO
    ''' <summary>担当者マスタ.</summary>
    Public Class mclsTANTO
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        ''' <summary>
        ''' The caller sets the key before fncTANTO_Check. The name, password and level are its
        ''' outputs.
        ''' </summary>
        Public mintKAISYA As Integer
        Public mlngCD As Long
        Public mstrTANTO_Name As String
        Public mintPassWord As Integer
        Public mintLevel As Integer

        ''' <summary>True when 担当者 mlngCD of mintKAISYA exists; fills name, password and level.</summary>
        Public Function fncTANTO_Check() As Boolean
            ' The connection must already be open. Parameters are added in placeholder order,
            ' KAISYA then CD.
            Dim cmd As New OracleCommand("SELECT NAME, PASSWORD, TLEVEL FROM TANTO WHERE KAISYA = :KAISYA AND CD = :CD", mcnnMate)
            cmd.Parameters.Add(New OracleParameter("KAISYA", mintKAISYA))
            cmd.Parameters.Add(New OracleParameter("CD", mlngCD))
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                ' On a miss, the name, password and level keep whatever they held before.
                If Not rdr.Read() Then Return False
                mstrTANTO_Name = CStr(rdr("NAME"))
                mintPassWord = CInt(rdr("PASSWORD"))
                mintLevel = CInt(rdr("TLEVEL"))
            End Using
            Return True
        End Function
    End Class
End Namespace

Namespace clsSNAME
    ''' <summary>その他名マスタ.</summary>
    Public Class mclsSNAME
        ''' <summary>
        ''' The caller fills company, main and sub in mudtSYOHN(0) before calling fncその他名_get.
        ''' mdecVALUE1 is its result.
        ''' </summary>
        Public Structure SNAME
            Dim mintKAISYA As Integer
            Dim mintMAIN As Integer
            Dim mlngSUB As Long
            Dim mdecVALUE1 As Decimal
        End Structure

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        ''' <summary>
        ''' The upper bound is 0, so this array holds exactly one element.
        ''' </summary>
        Public mudtSNAME(0) As SNAME

        ''' <summary>Reads VALUE1 of (company, main, sub) in mudtSNAME(0); True when found.</summary>
        Public Function fncその他名_get() As Boolean
            Dim cmd As New OracleCommand("SELECT VALUE1 FROM SNAME WHERE KAISYA = :KAISYA AND MAIN = :MAIN AND SUB = :SUB", mcnnMate)
            cmd.Parameters.Add(New OracleParameter("KAISYA", mudtSNAME(0).mintKAISYA))
            cmd.Parameters.Add(New OracleParameter("MAIN", mudtSNAME(0).mintMAIN))
            cmd.Parameters.Add(New OracleParameter("SUB", mudtSNAME(0).mlngSUB))
            Dim objValue As Object = cmd.ExecuteScalar()
            ' ExecuteScalar gives Nothing when no row matches. In that case mdecVALUE1 keeps its
            ' previous value.
            If objValue Is Nothing Then Return False
            mudtSNAME(0).mdecVALUE1 = CDec(objValue)
            Return True
        End Function
    End Class
End Namespace

Namespace clsJAN
    ''' <summary>JAN (EAN-13) check digit.</summary>
    Public Class mclsJAN
        Public mlngInJAN As Long
        Public mlngOutJAN As Long

        ''' <summary>mlngOutJAN is the 12-digit mlngInJAN with its check digit appended.</summary>
        Public Sub fncＪＡＮ_Chk_Add()
            ' Format pads the value to 12 digits, restoring any leading zeros.
            Dim strJAN As String = Format(mlngInJAN, "000000000000")
            Dim intSum As Integer = 0
            For intI As Integer = 0 To 11
                ' Digits at even positions from the left weigh 1 and those at odd positions weigh
                ' 3.
                intSum += CInt(strJAN.Substring(intI, 1)) * If(intI Mod 2 = 0, 1, 3)
            Next
            ' For 490123456789 the sum is 126, 126 Mod 10 is 6, and 10 - 6 = 4, giving
            ' 4901234567894. The outer Mod 10 turns 10 into 0 when the sum already ends in 0.
            mlngOutJAN = mlngInJAN * 10 + (10 - intSum Mod 10) Mod 10
        End Sub
    End Class
End Namespace
