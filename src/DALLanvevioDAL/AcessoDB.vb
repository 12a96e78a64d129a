' Runs SQL text on the one command and connection that BaseDAL holds. A caller sets the text with
' PrepareQuery, adds parameters with the AddParameter overloads, then calls one executor:
' ExecuteActionQuery for writes, the existence, count and scalar reads, or the Fill methods for
' result sets. With SetTransaction True the connection stays open and the calls share one
' transaction until it is committed or rolled back.
Imports System.Data.Common

Public MustInherit Class AcessoDB

    Inherits BaseDAL

    ''' <summary>
    ''' True after PrepareQuery received new text, so ExecuteActionQuery prepares each new statement
    ''' once and reuses it while the same text repeats.
    ''' </summary>
    Private _setPrepare As Boolean = False

    Private tabelaPedido As DataTable

#Region "Construtores"

    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' databaseType names a connection string entry in the configuration, whose provider name picks
    ''' the ADO.NET factory.
    ''' </summary>
    Protected Sub New(ByVal databaseType As String)
        MyBase.New(databaseType)
    End Sub

    Protected Sub New(ByVal databaseType As String, ByVal connectionString As String)
        MyBase.New(databaseType, connectionString)
    End Sub

#End Region

#Region "Propriedades"

#End Region

#Region "Métodos"

    Public Sub PrepareQuery(ByVal stringSql As String)

        If stringSql Is Nothing Then
            Throw New ArgumentNullException("stringSql")
        End If

        ' New text on a used command replaces the whole command through SetCommand, dropping its
        ' parameters and transaction link, which the executors attach again.
        If Command.CommandText.Length.Equals(0) Then
            _setPrepare = True
            Command.CommandType = CommandType.Text
            Command.CommandText = stringSql
        ElseIf Not Command.CommandText.Equals(stringSql) Then
            _setPrepare = True
            SetCommand()
            Command.CommandType = CommandType.Text
            Command.CommandText = stringSql
        Else
            _setPrepare = False
            ' Setting the same text again makes a provider that bound the prepared command to
            ' its first parameter objects (Npgsql) read the parameters added for this run.
            Command.CommandText = stringSql
        End If

    End Sub

    Public Function ExecuteActionQuery() As Integer

        If Connection.State.Equals(ConnectionState.Closed) Then
            Connection.Open()
        End If

        ' The first action query in transaction mode begins the transaction, and later calls reuse
        ' it.
        If SetTransaction.Equals(True) Then
            If Transaction Is Nothing Then
                Transaction = Connection.BeginTransaction()
            End If

            If Command.Transaction Is Nothing Then
                Command.Transaction = Transaction
            End If
        End If

        Try
            If _setPrepare.Equals(True) Then
                Command.Prepare()
            End If

            Return Command.ExecuteNonQuery()
        Catch ex As DbException
            LogDAL.LogException(ex)
            ExecuteActionQuery = -1
            Throw ex
        Catch ex As Exception
            LogDAL.LogException(ex)
            ExecuteActionQuery = -1
            Throw ex
        Finally
            ' Parameters are removed after every run, on failure too, so a statement run twice in
            ' a loop needs its parameters added again each time.
            Command.Parameters.Clear()

            If SetTransaction.Equals(False) Then
                Connection.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' RecordExists, RecordCount and GetFieldValue open the connection as ExecuteActionQuery does,
    ''' run inside its pending transaction, and close the connection, on failure too, unless
    ''' SetTransaction is True. The Fill methods take the pending transaction too.
    ''' </summary>
    Private Sub AbrirConexao()
        If Connection.State.Equals(ConnectionState.Closed) Then
            Connection.Open()
        End If
        Command.Transaction = Transaction
    End Sub

    Private Sub FecharConexao()
        If SetTransaction.Equals(False) Then
            Connection.Close()
        End If
    End Sub

    Public Function RecordExists() As Boolean
        AbrirConexao()
        Dim query As System.Data.IDataReader = Nothing
        Try
            query = Command.ExecuteReader(CommandBehavior.SingleResult)
            ' Only the first row is read, so one matching row is enough for True.
            Return query.Read()
        Finally
            If query IsNot Nothing Then query.Close()
            FecharConexao()
        End Try
    End Function

    Public Function RecordCount() As Integer
        AbrirConexao()
        Try
            ' No row gives Nothing, which CInt turns into 0; a database NULL makes CInt throw.
            Return CInt(Command.ExecuteScalar)
        Finally
            FecharConexao()
        End Try
    End Function

    Public Function GetFieldValue() As Object
        AbrirConexao()
        Dim valorRetornado As Object
        Try
            valorRetornado = Command.ExecuteScalar
        Finally
            FecharConexao()
        End Try

        ' No row gives an empty string, while a NULL column comes back as DBNull.Value.
        If (valorRetornado IsNot Nothing) Then
            Return valorRetornado
        Else
            Return String.Empty
        End If
    End Function

    Public Function FillDataSet() As DataSet
        Command.Transaction = Transaction
        ' The adapter opens a closed connection for the fill and closes it again; unlike
        ' ExecuteActionQuery, the parameters stay on the command.
        Dim da As System.Data.Common.DbDataAdapter = Factory.CreateDataAdapter
        da.SelectCommand = Command
        Dim ds As New DataSet
        da.Fill(ds)
        Return ds
    End Function

    Public Function GetDataRow() As DataRow

        Command.Transaction = Transaction
        Dim da As System.Data.Common.DbDataAdapter = Factory.CreateDataAdapter
        da.SelectCommand = Command
        Dim ds As New DataSet()
        da.Fill(ds)

        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)
        Else
            Return Nothing
        End If

    End Function

    Public Function GetDataTable() As DataTable

        Command.Transaction = Transaction
        Dim da As System.Data.Common.DbDataAdapter = Factory.CreateDataAdapter
        da.SelectCommand = Me.Command
        Dim dt As New DataTable()
        da.Fill(dt)

        ' An empty result gives Nothing, not an empty table, so callers test for Nothing before
        ' reading Rows.
        If dt.Rows.Count > 0 Then
            Return dt
        Else
            Return Nothing
        End If

    End Function


#End Region

End Class
