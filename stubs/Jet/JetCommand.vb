' Stands in for System.Data.OleDb.OleDbCommand over Jet: holds Access SQL and runs it on MariaDB
' through a MySqlCommand, translating the text and binding parameters by position as OLE DB does.
Public Class JetCommand
    Inherits DbCommand

    Private ReadOnly inner As New MySqlCommand()
    Private accessText As String = ""
    Private reader As JetDataReader

    ''' <summary>The Access SQL to run; it is translated to MariaDB's each time it runs.</summary>
    Public Overrides Property CommandText As String
        Get
            Return accessText
        End Get
        Set(value As String)
            accessText = If(value, "")
        End Set
    End Property

    ''' <summary>The parameters, bound in order to the statement's ? and @name markers.</summary>
    Public Shadows ReadOnly Property Parameters As MySqlParameterCollection
        Get
            Return inner.Parameters
        End Get
    End Property

    Public Shadows Function ExecuteReader() As JetDataReader
        Return ExecuteDbDataReader(CommandBehavior.Default)
    End Function

    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Ready()
        reader = New JetDataReader(inner.ExecuteReader(behavior))
        Return reader
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Ready()
        Return inner.ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Ready()
        Return JetDataReader.AsJet(inner.ExecuteScalar())
    End Function

    ' Readies the inner command: closes this command's last reader (the connection takes one open
    ' reader at a time), translates the text and names the i-th parameter after the i-th marker.
    Private Sub Ready()
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        inner.CommandText = JetSql.Translate(accessText)
        For i = 0 To inner.Parameters.Count - 1
            inner.Parameters(i).ParameterName = JetSql.MarkerName(i + 1)
        Next
    End Sub

    ' The rest of DbCommand, passed to the MySqlCommand.

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return inner.Connection
        End Get
        Set(value As DbConnection)
            inner.Connection = CType(value, MySqlConnection)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return inner.Parameters
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return inner.Transaction
        End Get
        Set(value As DbTransaction)
            inner.Transaction = CType(value, MySqlTransaction)
        End Set
    End Property

    Public Overrides Property CommandTimeout As Integer
        Get
            Return inner.CommandTimeout
        End Get
        Set(value As Integer)
            inner.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType As CommandType
        Get
            Return inner.CommandType
        End Get
        Set(value As CommandType)
            inner.CommandType = value
        End Set
    End Property

    Public Overrides Property UpdatedRowSource As UpdateRowSource
        Get
            Return inner.UpdatedRowSource
        End Get
        Set(value As UpdateRowSource)
            inner.UpdatedRowSource = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible As Boolean

    Public Overrides Sub Cancel()
        inner.Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return inner.CreateParameter()
    End Function

End Class
