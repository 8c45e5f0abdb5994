' Stand-in for the Oracle client (Oracle.DataAccess.Client), which cannot be had here.
' It holds only the members H8107MT calls and hands every call on to MariaDB through
' MySqlConnector. Each connection runs in sql_mode ORACLE, so the program's Oracle SQL
' (NVL, SYSDATE, DUAL) runs unchanged; :NAME parameters are bound as @NAME.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports MySqlConnector

Namespace Global.Oracle.DataAccess.Client

    Public Class OracleConnection
        Implements IDisposable

        Friend ReadOnly mcnn As New MySqlConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return mcnn.ConnectionString
            End Get
            Set(ByVal value As String)
                mcnn.ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return mcnn.State
            End Get
        End Property

        Public Sub Open()
            mcnn.Open()
            ' Unlike the real OracleConnection, which runs no statement on Open, this one issues a
            ' SET after opening, so an error there comes out of Open.
            Using cmd As New MySqlCommand("SET SESSION sql_mode='ORACLE'", mcnn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            mcnn.Close()
        End Sub

        Public Function BeginTransaction() As OracleTransaction
            Return New OracleTransaction(Me, mcnn.BeginTransaction())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            mcnn.Dispose()
        End Sub
    End Class

    Public Class OracleTransaction
        Friend ReadOnly mtrn As MySqlTransaction
        Public ReadOnly Property Connection As OracleConnection

        Friend Sub New(ByVal cnn As OracleConnection, ByVal trn As MySqlTransaction)
            Connection = cnn
            mtrn = trn
        End Sub

        Public Sub Commit()
            mtrn.Commit()
        End Sub

        Public Sub Rollback()
            mtrn.Rollback()
        End Sub
    End Class

    Public Class OracleParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OracleCommand
        Implements IDisposable

        Public Property CommandText As String
        ''' <summary>
        ''' Stored but never read: fncCommand always sends the text as SQL. The real class calls a
        ''' stored procedure when this is StoredProcedure.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OracleConnection
        Public Property Transaction As OracleTransaction
        Public ReadOnly Property Parameters As New List(Of OracleParameter)

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal cnn As OracleConnection)
            CommandText = sql
            Connection = cnn
        End Sub

        ' :NAME outside quoted literals becomes @NAME, the form MySqlConnector binds.
        Private Function fncCommand() As MySqlCommand
            Dim sql As String = Regex.Replace(CommandText, "'[^']*'|(?<![:\w]):([A-Za-z_]\w*)",
                Function(m) If(m.Groups(1).Success, "@" & m.Groups(1).Value, m.Value))
            Dim cmd As New MySqlCommand(sql, Connection.mcnn)
            If Transaction IsNot Nothing Then cmd.Transaction = Transaction.mtrn
            For Each p As OracleParameter In Parameters
                cmd.Parameters.AddWithValue("@" & p.ParameterName.TrimStart(":"c), p.Value)
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As MySqlCommand = fncCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As MySqlCommand = fncCommand()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OracleDataReader
            Return New OracleDataReader(fncCommand().ExecuteReader())
        End Function

        ''' <summary>
        ''' Empty, unlike the real Dispose, which releases the command. The MySqlCommand built for
        ''' ExecuteReader is not disposed here either.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A reader that hands each call on to MySqlConnector's reader.</summary>
    Public Class OracleDataReader
        Inherits DbDataReader

        Private ReadOnly mrdr As DbDataReader

        Friend Sub New(ByVal rdr As DbDataReader)
            mrdr = rdr
        End Sub

        Public Overrides Sub Close()
            mrdr.Close()
        End Sub
        Public Overrides Function GetSchemaTable() As DataTable
            Return mrdr.GetSchemaTable()
        End Function
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mrdr.Depth
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mrdr.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mrdr.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mrdr.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mrdr.RecordsAffected
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return mrdr(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return mrdr(name)
            End Get
        End Property
        Public Overrides Function Read() As Boolean
            Return mrdr.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return mrdr.NextResult()
        End Function
        Public Overrides Function GetBoolean(i As Integer) As Boolean
            Return mrdr.GetBoolean(i)
        End Function
        Public Overrides Function GetByte(i As Integer) As Byte
            Return mrdr.GetByte(i)
        End Function
        Public Overrides Function GetBytes(i As Integer, o As Long, b() As Byte, bo As Integer, n As Integer) As Long
            Return mrdr.GetBytes(i, o, b, bo, n)
        End Function
        Public Overrides Function GetChar(i As Integer) As Char
            Return mrdr.GetChar(i)
        End Function
        Public Overrides Function GetChars(i As Integer, o As Long, b() As Char, bo As Integer, n As Integer) As Long
            Return mrdr.GetChars(i, o, b, bo, n)
        End Function
        Public Overrides Function GetDataTypeName(i As Integer) As String
            Return mrdr.GetDataTypeName(i)
        End Function
        Public Overrides Function GetDateTime(i As Integer) As Date
            Return mrdr.GetDateTime(i)
        End Function
        Public Overrides Function GetDecimal(i As Integer) As Decimal
            Return mrdr.GetDecimal(i)
        End Function
        Public Overrides Function GetDouble(i As Integer) As Double
            Return mrdr.GetDouble(i)
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return mrdr.GetEnumerator()
        End Function
        Public Overrides Function GetFieldType(i As Integer) As Type
            Return mrdr.GetFieldType(i)
        End Function
        Public Overrides Function GetFloat(i As Integer) As Single
            Return mrdr.GetFloat(i)
        End Function
        Public Overrides Function GetGuid(i As Integer) As Guid
            Return mrdr.GetGuid(i)
        End Function
        Public Overrides Function GetInt16(i As Integer) As Short
            Return mrdr.GetInt16(i)
        End Function
        Public Overrides Function GetInt32(i As Integer) As Integer
            Return mrdr.GetInt32(i)
        End Function
        Public Overrides Function GetInt64(i As Integer) As Long
            Return mrdr.GetInt64(i)
        End Function
        Public Overrides Function GetName(i As Integer) As String
            Return mrdr.GetName(i)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return mrdr.GetOrdinal(name)
        End Function
        Public Overrides Function GetString(i As Integer) As String
            Return mrdr.GetString(i)
        End Function
        Public Overrides Function GetValue(i As Integer) As Object
            Return mrdr.GetValue(i)
        End Function
        Public Overrides Function GetValues(values() As Object) As Integer
            Return mrdr.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(i As Integer) As Boolean
            Return mrdr.IsDBNull(i)
        End Function
    End Class

End Namespace
