' Stands in for System.Data.OleDb.OleDbDataReader over Jet: wraps a MySqlDataReader and gives
' values back as Jet does. A TIME value comes back as a Date on 12/30/1899, Jet's day zero.
Public Class JetDataReader
    Inherits DbDataReader

    Private ReadOnly inner As MySqlDataReader

    Friend Sub New(reader As MySqlDataReader)
        inner = reader
    End Sub

    ' A server value as Jet would give it: a TimeSpan becomes Jet's day zero plus that time.
    Friend Shared Function AsJet(value As Object) As Object
        If TypeOf value Is TimeSpan Then Return New Date(1899, 12, 30).Add(CType(value, TimeSpan))
        Return value
    End Function

    Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
        Get
            Return GetValue(ordinal)
        End Get
    End Property

    Default Public Overrides ReadOnly Property Item(name As String) As Object
        Get
            Return GetValue(inner.GetOrdinal(name))
        End Get
    End Property

    ' A zero date, which Jet cannot hold, reads as Null.
    Public Overrides Function GetValue(ordinal As Integer) As Object
        Try
            Return AsJet(inner.GetValue(ordinal))
        Catch ex As MySql.Data.Types.MySqlConversionException
            Return DBNull.Value
        End Try
    End Function

    Public Overrides Function GetValues(values() As Object) As Integer
        Dim n = Math.Min(values.Length, inner.FieldCount)
        For i = 0 To n - 1
            values(i) = GetValue(i)
        Next
        Return n
    End Function

    Public Overrides Function GetFieldType(ordinal As Integer) As Type
        Dim t = inner.GetFieldType(ordinal)
        Return If(t Is GetType(TimeSpan), GetType(Date), t)
    End Function

    Public Overrides Function GetDateTime(ordinal As Integer) As Date
        Return CDate(GetValue(ordinal))
    End Function

    Public Overrides ReadOnly Property HasRows As Boolean
        Get
            Return inner.HasRows
        End Get
    End Property

    Public Overrides ReadOnly Property IsClosed As Boolean
        Get
            Return inner.IsClosed
        End Get
    End Property

    Public Overrides Function Read() As Boolean
        Return inner.Read()
    End Function

    Public Overrides Sub Close()
        inner.Close()
    End Sub

    Public Overrides ReadOnly Property FieldCount As Integer
        Get
            Return inner.FieldCount
        End Get
    End Property

    Public Overrides Function GetName(ordinal As Integer) As String
        Return inner.GetName(ordinal)
    End Function

    Public Overrides Function GetOrdinal(name As String) As Integer
        Return inner.GetOrdinal(name)
    End Function

    ''' <summary>
    ''' IsDBNull asks MySqlDataReader, so a zero date that GetValue gives as Null is not Null here;
    ''' in OleDbDataReader the two agree.
    ''' </summary>
    Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
        Return inner.IsDBNull(ordinal)
    End Function

    Public Overrides Function GetEnumerator() As IEnumerator
        Return New DbEnumerator(Me)
    End Function

    ' The rest of DbDataReader, passed straight to MySqlDataReader.

    Public Overrides ReadOnly Property Depth As Integer
        Get
            Return inner.Depth
        End Get
    End Property

    Public Overrides ReadOnly Property RecordsAffected As Integer
        Get
            Return inner.RecordsAffected
        End Get
    End Property

    Public Overrides Function NextResult() As Boolean
        Return inner.NextResult()
    End Function

    Public Overrides Function GetSchemaTable() As DataTable
        ' The schema rows are MySqlDataReader's, so a TIME column's DataType stays TimeSpan even
        ' though GetFieldType gives Date; OleDbDataReader reports DateTime in both.
        Return inner.GetSchemaTable()
    End Function

    Public Overrides Function GetDataTypeName(ordinal As Integer) As String
        ' This gives the server's type name, such as INT, where OleDbDataReader gives an OLE DB
        ' name such as DBTYPE_I4.
        Return inner.GetDataTypeName(ordinal)
    End Function

    Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
        Return inner.GetBoolean(ordinal)
    End Function

    Public Overrides Function GetByte(ordinal As Integer) As Byte
        Return inner.GetByte(ordinal)
    End Function

    Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
        Return inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function

    Public Overrides Function GetChar(ordinal As Integer) As Char
        Return inner.GetChar(ordinal)
    End Function

    Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
        Return inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
    End Function

    Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
        Return inner.GetDecimal(ordinal)
    End Function

    Public Overrides Function GetDouble(ordinal As Integer) As Double
        Return inner.GetDouble(ordinal)
    End Function

    Public Overrides Function GetFloat(ordinal As Integer) As Single
        Return inner.GetFloat(ordinal)
    End Function

    Public Overrides Function GetGuid(ordinal As Integer) As Guid
        Return inner.GetGuid(ordinal)
    End Function

    Public Overrides Function GetInt16(ordinal As Integer) As Short
        Return inner.GetInt16(ordinal)
    End Function

    Public Overrides Function GetInt32(ordinal As Integer) As Integer
        Return inner.GetInt32(ordinal)
    End Function

    Public Overrides Function GetInt64(ordinal As Integer) As Long
        Return inner.GetInt64(ordinal)
    End Function

    Public Overrides Function GetString(ordinal As Integer) As String
        Return inner.GetString(ordinal)
    End Function

End Class
