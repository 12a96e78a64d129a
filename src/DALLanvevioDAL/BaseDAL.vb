Imports System.Data.Common
Imports System.Configuration
Imports System.ComponentModel

''' <summary>
''' Each instance owns one connection, one current command and at most one transaction. Dispose
''' releases all of them.
''' </summary>
Public MustInherit Class BaseDAL
    Implements IDisposable

#Region "Membros Privados"

    Private _cmd As DbCommand = Nothing
    Private _conn As DbConnection = Nothing
    Private _transaction As DbTransaction = Nothing
    Private _factory As DbProviderFactory = Nothing
    Private _transactionIsSet As Boolean = False
    Private disposed As Boolean = False

#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Valid only when SetTransaction is True and at least one ExecuteActionQuery has run,
    ''' because that call is where the transaction is begun. The next action query begins a new
    ''' one.
    ''' </summary>
    Public Sub CommitTransaction()
        'verifica
        If _transactionIsSet.Equals(False) Then
            Throw New InvalidOperationException("SetTransaction não foi definido como true, CommitTransaction é inválido.")
        End If
        ' confirmamos a transação estabelecida
        _transaction.Commit()
        _transaction = Nothing
    End Sub

    ''' <summary>
    ''' The same preconditions apply as for CommitTransaction.
    ''' </summary>
    Public Sub RollbackTransaction()
        'verifica
        If _transactionIsSet.Equals(False) Then
            Throw New InvalidOperationException("SetTransaction não foi definido como true, RollbackTransaction é inválido.")
        End If
        'desfazemos a transação estabelecida
        _transaction.Rollback()
        _transaction = Nothing
    End Sub

    '--------- ADD Parâmetros de Consultas ----------

    'Add parâmetro para UInt8 (byte)
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Byte)
        ' The first call with a name creates a typed input parameter. Later calls with the
        ' same name only replace Value and keep the first DbType. For example,
        ' AddParameter("@id", 5) then AddParameter("@id", 7L) leaves DbType Int32 holding 7L.
        ' ExecuteActionQuery clears the parameters, so this update path only applies between
        ' two executions.
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.Byte
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para int16 (short)
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Short)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.Int16
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para int32 / Integer
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Integer)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.Int32
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para int64 (long)
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Long)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.Int64
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para currency (decimal)
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Decimal)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            ' Decimal values are sent as DbType.Currency, not DbType.Decimal.
            param.DbType = DbType.Currency
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para Single (float)
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Single)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.Single
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para Double (double)
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Double)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.Double
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para Boolean
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Boolean)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.Boolean
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

    'Add parâmetro para DateTime
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As DateTime)
        If (_cmd.Parameters.IndexOf(parameterName).Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.DateTime
            param.Direction = ParameterDirection.Input
            param.Value = parameterValue
            _cmd.Parameters.Add(param)
        Else
            _cmd.Parameters(parameterName).Value = parameterValue
        End If
    End Sub

#Region "Métodos Especiais"

    'Add parâmetro para String 
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As String)
        Dim index As Integer = _cmd.Parameters.IndexOf(parameterName)
        ' On creation, Nothing and an empty string both become DBNull with Size 1. Any other
        ' text sets Size to its length, so "abc" gets Size 3.
        If (index.Equals(-1)) Then
            'adicionar
            Dim param As DbParameter = _cmd.CreateParameter
            param.ParameterName = parameterName
            param.DbType = DbType.String
            param.Direction = ParameterDirection.Input
            'verifica se o parâmetro é nulo ou vazio
            If (parameterValue IsNot Nothing) Then
                If (parameterValue.Length > 0) Then
                    param.Size = parameterValue.Length
                    param.Value = parameterValue
                Else
                    'seta para DBNull
                    param.Size = 1
                    param.Value = DBNull.Value
                End If
            Else
                'seta para DBNull
                param.Size = 1
                param.Value = DBNull.Value
            End If
            _cmd.Parameters.Add(param)
        Else
            'alterar
            'verifica se o parâmetro é nulo
            If (parameterValue IsNot Nothing) Then
                ' Here only Nothing becomes DBNull, and an empty string is stored as is. Size
                ' follows the new text, so a longer value is not cut to the first one's length.
                _cmd.Parameters(parameterName).Size = parameterValue.Length
                _cmd.Parameters(parameterName).Value = parameterValue
            Else
                'seta para DBNull
                _cmd.Parameters(parameterName).Value = DBNull.Value
            End If
        End If
    End Sub

    'Add parameter para objetos
    Public Sub AddParameter(ByVal parameterName As String, ByVal parameterValue As Object)
        Dim index As Integer = _cmd.Parameters.IndexOf(parameterName)
        If (index.Equals(-1)) Then
            Dim param As DbParameter = _cmd.CreateParameter()
            param.ParameterName = parameterName
            ' Values of types without their own overload land here with DbType.Object. Nothing
            ' becomes DBNull on both the create and the update path.
            param.DbType = DbType.Object
            param.Direction = ParameterDirection.Input
            'verifica se o parâmetro é nulo
            If (parameterValue IsNot Nothing) Then
                param.Value = parameterValue
            Else
                'seta para DBNull
                param.Value = DBNull.Value
            End If
            _cmd.Parameters.Add(param)
        Else
            'verifica se o parâmetro é nulo
            If (parameterValue IsNot Nothing) Then
                _cmd.Parameters(parameterName).Value = parameterValue
            Else
                'seta para DBNull
                _cmd.Parameters(parameterName).Value = DBNull.Value
            End If
        End If
    End Sub

#End Region

#End Region

#Region "Construtores"

    ''' <summary>
    ''' Leaves the factory, the connection and the command as Nothing.
    ''' </summary>
    Protected Sub New()
    End Sub

    Protected Sub New(ByVal databaseType As String)

        ' databaseType names an entry in the connectionStrings section of the configuration
        ' file, and its ProviderName picks the provider factory. An unknown name yields
        ' Nothing here, and the next line then fails.
        Dim connSettings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(databaseType)

        'Cria a fábrica de objetos ADO.NET
        _factory = DbProviderFactories.GetFactory(connSettings.ProviderName)

        'Cria uma nova conexão
        _conn = _factory.CreateConnection()

        'seta a propriedade ConnectionString da conexão com a string de conexão do ConnectionStrings em file de configuração XML
        _conn.ConnectionString = connSettings.ConnectionString

        'Invoca o método que cria o objeto DbCommand
        SetCommand()
    End Sub

    Protected Sub New(ByVal databaseType As String, ByVal connectionString As String)

        ' The provider still comes from the named configuration entry; only the connection
        ' string comes from the argument.
        Dim connSettings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(databaseType)

        'Cria a fábrica de objetos ADO.NET
        _factory = DbProviderFactories.GetFactory(connSettings.ProviderName)

        'Cria uma nova conexão
        _conn = _factory.CreateConnection()

        'Seta a propriedade connectionString da conexão
        _conn.ConnectionString = connectionString

        'Invoca o método que cria o objeto DbCommand
        SetCommand()
    End Sub
#End Region

#Region "Propriedades"

    Protected Sub SetCommand()
        'Cria o objeto DbCommand e atribui o comando a uma variável do tipo DbCommand
        _cmd = _conn.CreateCommand()
        _cmd.Connection = _conn
    End Sub

    Protected ReadOnly Property Command() As DbCommand
        Get
            Return _cmd
        End Get
    End Property

    Protected ReadOnly Property Factory() As DbProviderFactory
        Get
            Return Me._factory
        End Get
    End Property

    Protected ReadOnly Property Connection() As DbConnection
        Get
            Return _conn
        End Get
    End Property

    Protected Property Transaction() As DbTransaction
        Get
            Return Me._transaction
        End Get
        Set(ByVal value As DbTransaction)
            _transaction = value
        End Set
    End Property

    ''' <summary>
    ''' Set this True before the first ExecuteActionQuery of a unit of work. While it is True,
    ''' the connection stays open between action queries and each command is bound to the shared
    ''' transaction.
    ''' </summary>
    Public Property SetTransaction() As Boolean
        Get
            Return _transactionIsSet
        End Get
        Set(ByVal value As Boolean)
            _transactionIsSet = value
        End Set
    End Property

#End Region

#Region "Destruidor"

    'Implementa o pattern Disposable para 
    'liberar recursos não gerenciados 
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Managed resources are already released, so the finalizer has nothing left to do.
        GC.SuppressFinalize(Me)
    End Sub

    Private Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            ' A call from the finalizer passes False and touches no managed objects, since
            ' they may already have been finalized.
            If disposing Then
                'executa a limpeza necessária dos recursos
                If (Not _transaction Is Nothing) Then
                    _transaction.Dispose()
                End If
                If (Not _conn Is Nothing) Then
                    If (_conn.State.Equals(ConnectionState.Open)) Then
                        _conn.Close()
                    End If
                    _conn.Dispose()
                End If
                If Not _cmd Is Nothing Then
                    _cmd.Dispose()
                End If
                If Not _factory Is Nothing Then
                    _factory = Nothing
                End If
            End If
        End If
        ' Set on every path, so any later call does nothing.
        Me.disposed = True
    End Sub

    Protected Overrides Sub Finalize()
        Dispose(False)
    End Sub

#End Region


End Class
