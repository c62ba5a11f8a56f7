' Stand-in for Microsoft SQL Server: the ADO.NET provider factory that App.config registers.
' Its connections and commands wrap Npgsql's, which are sealed, and hand each statement to
' PostgreSQL after SqlServer_TSQL has rewritten it.
Public Class SqlServer_Fabryka
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New SqlServer_Fabryka

    ''' <summary>
    ''' Only CreateConnection is overridden, so CreateCommand, CreateParameter and the factory's
    ''' other Create methods return Nothing from DbProviderFactory, unlike SqlClientFactory, which
    ''' returns SqlClient objects; commands come from a connection's CreateCommand instead.
    ''' </summary>
    Public Overrides Function CreateConnection() As DbConnection
        Return New SqlServer_Polaczenie
    End Function

End Class

' Stand-in for Microsoft SQL Server: a connection to PostgreSQL.
Public Class SqlServer_Polaczenie
    Inherits DbConnection

    Friend ReadOnly _Npgsql As New NpgsqlConnection

    Public Overrides Property ConnectionString As String
        Get
            Return _Npgsql.ConnectionString
        End Get
        Set(ByVal value As String)
            _Npgsql.ConnectionString = value
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return _Npgsql.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return _Npgsql.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return _Npgsql.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return _Npgsql.State
        End Get
    End Property

    Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
        _Npgsql.ChangeDatabase(databaseName)
    End Sub

    Public Overrides Sub Close()
        _Npgsql.Close()
    End Sub

    Public Overrides Sub Open()
        _Npgsql.Open()
    End Sub

    Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
        Return _Npgsql.BeginTransaction(isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New SqlServer_Polecenie(Me)
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _Npgsql.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class

' Stand-in for Microsoft SQL Server: a command whose T-SQL is rewritten for PostgreSQL when it runs.
Public Class SqlServer_Polecenie
    Inherits DbCommand

    ReadOnly _Npgsql As New NpgsqlCommand
    Dim _Polaczenie As SqlServer_Polaczenie

    Public Sub New(ByVal polaczenie As SqlServer_Polaczenie)
        DbConnection = polaczenie
    End Sub

    Public Overrides Property CommandText As String

    Public Overrides Property CommandTimeout As Integer
        Get
            Return _Npgsql.CommandTimeout
        End Get
        Set(ByVal value As Integer)
            _Npgsql.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType As CommandType
        Get
            Return _Npgsql.CommandType
        End Get
        Set(ByVal value As CommandType)
            _Npgsql.CommandType = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible As Boolean

    Public Overrides Property UpdatedRowSource As UpdateRowSource
        Get
            Return _Npgsql.UpdatedRowSource
        End Get
        Set(ByVal value As UpdateRowSource)
            _Npgsql.UpdatedRowSource = value
        End Set
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return _Polaczenie
        End Get
        Set(ByVal value As DbConnection)
            _Polaczenie = value
            _Npgsql.Connection = _Polaczenie._Npgsql
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return _Npgsql.Parameters
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return _Npgsql.Transaction
        End Get
        Set(ByVal value As DbTransaction)
            _Npgsql.Transaction = value
        End Set
    End Property

    Public Overrides Sub Cancel()
        _Npgsql.Cancel()
    End Sub

    Public Overrides Sub Prepare()
        _Npgsql.Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return _Npgsql.CreateParameter
    End Function

    ' The Npgsql command, with this command's T-SQL rewritten for PostgreSQL.
    Private Function Przetlumaczone() As NpgsqlCommand
        ' Each run sends Tlumacz's rewrite of CommandText to PostgreSQL, where SqlCommand sends
        ' the T-SQL to SQL Server unchanged; CommandText itself still returns the T-SQL.
        _Npgsql.CommandText = SqlServer_TSQL.Tlumacz(CommandText)
        Return _Npgsql
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Return Przetlumaczone().ExecuteReader(behavior)
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Return Przetlumaczone().ExecuteNonQuery
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Return Przetlumaczone().ExecuteScalar
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _Npgsql.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
