Imports System.Configuration
Imports System.Data.Common
Imports System.IO
Imports System.Reflection
Imports DAL.Lanvevio.DAL

''' <summary>
''' Exercises the data-access layer against a live Clientes table. Every row a test writes has a
''' Nome starting with a per-instance prefix. The helpers Contar and Nomes select by that prefix, so
''' they see only this instance's rows, and Dispose deletes those same rows after each test. Each
''' test calls PrepareQuery, then AddParameter, then an execute or read call, which is the order the
''' layer needs. DalVisivel exposes the layer's command and its private prepare flag, so tests can
''' check state between calls.
''' </summary>
Public Class DALTests
    Implements IDisposable

    ''' <summary>
    ''' Shows the command that AcessoDB keeps, so the tests can see what PrepareQuery and
    ''' AddParameter leave in it.
    ''' </summary>
    Private Class DalVisivel
        Inherits AcessoDB
        Public Sub New()
            MyBase.New("SQL Server")
        End Sub
        Public ReadOnly Property Comando As DbCommand
            Get
                Return Command
            End Get
        End Property
        Public ReadOnly Property VaiPreparar As Boolean
            Get
                ' Reads the private _setPrepare field by reflection. If AcessoDB has no field of
                ' that name, GetField returns Nothing and this property throws.
                Return CBool(GetType(AcessoDB).GetField("_setPrepare", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own "DAL " plus eight hex
    ''' digits, and LIKE marca &amp; "%" matches only that test's rows.
    ''' </summary>
    Private ReadOnly marca As String = "DAL " & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private Const sqlInserir As String = "INSERT INTO Clientes (Nome, Observacao) VALUES (@Nome, @Observacao)"
    Private Const sqlContar As String = "SELECT COUNT(*) FROM Clientes WHERE Nome LIKE @Nome"

    ''' <summary>
    ''' Takes the caller's object so the insert can join its transaction. The result is the row
    ''' count from ExecuteActionQuery, which is 1 for this single-row insert.
    ''' </summary>
    Private Function Inserir(db As AcessoDB, sufixo As String, Optional observacao As String = Nothing) As Integer
        db.PrepareQuery(sqlInserir)
        db.AddParameter("@Nome", marca & sufixo)
        db.AddParameter("@Observacao", observacao)
        Return db.ExecuteActionQuery()
    End Function

    ''' <summary>
    ''' RecordCount returns the counted number for a COUNT(*) query, as the transaction test
    ''' confirms by matching it with GetFieldValue.
    ''' </summary>
    Private Function Contar() As Integer
        Using db As New SqlServerDatabase()
            db.PrepareQuery(sqlContar)
            db.AddParameter("@Nome", marca & "%")
            Return db.RecordCount()
        End Using
    End Function

    ''' <summary>
    ''' Sorting by name makes the " 1" row come before the " 2" row. GetDataTable gives Nothing when
    ''' no row matches, and that becomes an empty array.
    ''' </summary>
    Private Function Nomes() As String()
        Using db As New SqlServerDatabase()
            db.PrepareQuery("SELECT Nome FROM Clientes WHERE Nome LIKE @Nome ORDER BY Nome")
            db.AddParameter("@Nome", marca & "%")
            Dim tabela = db.GetDataTable()
            Return If(tabela Is Nothing, New String() {}, tabela.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Nome"))).ToArray())
        End Using
    End Function

    ''' <summary>
    ''' The exception log is one file per day, named from month, day and four-digit year, so the
    ''' name is rebuilt on every read.
    ''' </summary>
    Private Shared ReadOnly Property LogDoDia As String
        Get
            Return "c:\dados\log\ExceptionLog" & DateTime.Now.ToString("MMddyyyy") & ".txt"
        End Get
    End Property

    ''' <summary>
    ''' The first block has no transaction, so its row is committed at once. The second inserts
    ''' under SetTransaction and rolls back, which leaves a count of 1.
    ''' </summary>
    <Fact>
    Public Sub Caller_InsertsReadsBackCountsAndRollsBack()
        Using db As New SqlServerDatabase()
            db.PrepareQuery("INSERT INTO Clientes (Nome, Telefone) VALUES (@Nome, @Telefone)")
            db.AddParameter("@Nome", marca)
            db.AddParameter("@Telefone", "1133334444")
            Assert.Equal(1, db.ExecuteActionQuery())
            db.PrepareQuery("SELECT Telefone FROM Clientes WHERE Nome = @Nome")
            db.AddParameter("@Nome", marca)
            Assert.Equal("1133334444", db.GetDataRow()("Telefone"))
        End Using
        Using db As New SqlServerDatabase()
            db.SetTransaction = True
            Inserir(db, " 2")
            db.RollbackTransaction()
        End Using
        Assert.Equal(1, Contar())
    End Sub

    ''' <summary>
    ''' Preparing the same SQL again keeps the command and its parameters and clears the prepare
    ''' flag. New SQL gives a fresh command with no parameters and sets the flag again.
    ''' </summary>
    <Fact>
    Public Sub PrepareQuery_SameSqlKeepsCommand_OtherSqlGetsAFreshOne_NothingThrows()
        Using db As New DalVisivel()
            db.PrepareQuery(sqlContar)
            Assert.True(db.VaiPreparar)
            db.AddParameter("@Nome", "x")
            Dim comando = db.Comando
            db.PrepareQuery(sqlContar)
            Assert.Same(comando, db.Comando)
            Assert.Equal(1, db.Comando.Parameters.Count)
            Assert.False(db.VaiPreparar)
            db.PrepareQuery(sqlInserir)
            Assert.NotSame(comando, db.Comando)
            Assert.Equal(0, db.Comando.Parameters.Count)
            Assert.True(db.VaiPreparar)
            Assert.Throws(Of ArgumentNullException)(Sub() db.PrepareQuery(Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub AddParameter_FirstCallTypes_LaterCallsKeepTheType_NullsBecomeDBNull()
        Using db As New DalVisivel()
            db.PrepareQuery("SELECT 1")
            db.AddParameter("@id", 5)
            db.AddParameter("@id", 7L)
            db.AddParameter("@texto", "abc")
            db.AddParameter("@texto", "")
            db.AddParameter("@vazio", "")
            db.AddParameter("@nada", CType(Nothing, String))
            db.AddParameter("@objeto", CObj(Nothing))
            Dim p = db.Comando.Parameters
            Assert.Equal({"Int32", "String", "String", "String", "Object"}, p.Cast(Of DbParameter)().Select(Function(x) x.DbType.ToString()))
            Assert.Equal(7L, p("@id").Value)
            Assert.Equal({"", "0"}, {p("@texto").Value, p("@texto").Size.ToString()})
            Assert.All({p("@vazio"), p("@nada"), p("@objeto")}, Sub(x) Assert.Equal(DBNull.Value, x.Value))
        End Using
    End Sub

    ''' <summary>
    ''' Parameters are cleared after each execution, which lets Inserir add them again on the same
    ''' object. A failing statement also clears them and appends to the day's log, and the
    ''' DbException still reaches the caller. antes is 0 when no log file exists yet.
    ''' </summary>
    <Fact>
    Public Sub ExecuteActionQuery_ReturnsRowsTouchedAndClearsParameters_FailureIsLoggedAndRethrown()
        Using db As New DalVisivel()
            Assert.Equal(1, Inserir(db, " 1"))
            Assert.Equal(0, db.Comando.Parameters.Count)
            Inserir(db, " 2")
            Assert.Equal({marca & " 1", marca & " 2"}, Nomes())
            db.PrepareQuery("UPDATE Clientes SET Telefone = @Telefone WHERE Nome LIKE @Nome")
            db.AddParameter("@Telefone", "1")
            db.AddParameter("@Nome", marca & "%")
            Assert.Equal(2, db.ExecuteActionQuery())

            Dim antes = If(File.Exists(LogDoDia), New FileInfo(LogDoDia).Length, 0)
            db.PrepareQuery("UPDATE TabelaInexistente SET x = @x")
            db.AddParameter("@x", 1)
            Assert.ThrowsAny(Of DbException)(Sub() db.ExecuteActionQuery())
            Assert.Equal(0, db.Comando.Parameters.Count)
            Assert.True(New FileInfo(LogDoDia).Length > antes)
            Assert.Contains("tabelainexistente", File.ReadAllText(LogDoDia))
        End Using
    End Sub

    ''' <summary>
    ''' Runs once rolling back and once committing. Inside the transaction, both inserts are visible
    ''' to this object's reads. The " 3" row never appears afterwards, so the object stays in
    ''' transaction mode and the second rollback undoes that insert. Without SetTransaction, both
    ''' Commit and Rollback throw InvalidOperationException.
    ''' </summary>
    <Fact>
    Public Sub Transactions_RollbackLeavesNeither_CommitKeepsBoth_NeitherWithoutSetTransaction()
        For Each confirmar In {False, True}
            Using db As New SqlServerDatabase()
                db.SetTransaction = True
                Inserir(db, " 1")
                Inserir(db, " 2")
                db.PrepareQuery(sqlContar)
                db.AddParameter("@Nome", marca & "%")
                Assert.Equal({2, 2}, {db.RecordCount(), CInt(db.GetFieldValue())})
                Assert.True(db.RecordExists())
                If confirmar Then db.CommitTransaction() Else db.RollbackTransaction()
                Inserir(db, " 3")
                db.RollbackTransaction()
            End Using
            Assert.Equal(If(confirmar, {marca & " 1", marca & " 2"}, New String() {}), Nomes())
        Next
        Using db As New SqlServerDatabase()
            Assert.Throws(Of InvalidOperationException)(Sub() db.CommitTransaction())
            Assert.Throws(Of InvalidOperationException)(Sub() db.RollbackTransaction())
        End Using
    End Sub

    ''' <summary>
    ''' An empty suffix makes Nome equal marca exactly. GetFieldValue returns the first column of
    ''' the first row: DBNull for a null column and String.Empty when no row matches. GetDataTable
    ''' and GetDataRow return Nothing for no rows, but FillDataSet still returns a table with zero
    ''' rows.
    ''' </summary>
    <Fact>
    Public Sub Reads_AnswerFromTheData_EmptyResultsAndNullColumns()
        Using db As New SqlServerDatabase()
            Inserir(db, "", observacao:=Nothing)
            db.PrepareQuery("SELECT Nome, Observacao FROM Clientes WHERE Nome = @Nome")
            db.AddParameter("@Nome", "x")
            Assert.False(db.RecordExists())
            db.PrepareQuery("SELECT Nome, Observacao FROM Clientes WHERE Nome = @Nome")
            db.AddParameter("@Nome", marca)
            Assert.True(db.RecordExists())
            Assert.Equal(marca, db.GetFieldValue())
            Assert.Equal(1, db.FillDataSet().Tables(0).Rows.Count)
            Assert.Equal(1, db.GetDataTable().Rows.Count)
            db.PrepareQuery("SELECT Observacao FROM Clientes WHERE Nome = @Nome")
            db.AddParameter("@Nome", marca)
            Assert.Equal(DBNull.Value, db.GetFieldValue())

            db.PrepareQuery("SELECT Observacao FROM Clientes WHERE ClienteId = @ClienteId")
            db.AddParameter("@ClienteId", -1)
            Assert.False(db.RecordExists())
            Assert.Equal(String.Empty, db.GetFieldValue())
            Assert.Null(db.GetDataTable())
            Assert.Null(db.GetDataRow())
            Assert.Equal(0, db.FillDataSet().Tables(0).Rows.Count)
        End Using
        Assert.Equal(1, Contar())
    End Sub

    ''' <summary>
    ''' A read that throws must leave the connection closed. SELECT NULL makes RecordCount's integer
    ''' conversion throw InvalidCastException, and the connection must be closed after that too.
    ''' </summary>
    <Fact>
    Public Sub Reads_ThatFail_LeaveTheConnectionClosed()
        Using db As New DalVisivel()
            db.PrepareQuery("SELECT x FROM TabelaInexistente")
            Assert.ThrowsAny(Of DbException)(Function() db.RecordExists())
            Assert.Equal(ConnectionState.Closed, db.Comando.Connection.State)
            Assert.ThrowsAny(Of DbException)(Function() db.GetFieldValue())
            Assert.Equal(ConnectionState.Closed, db.Comando.Connection.State)
            db.PrepareQuery("SELECT NULL")
            Assert.Throws(Of InvalidCastException)(Function() db.RecordCount())
            Assert.Equal(ConnectionState.Closed, db.Comando.Connection.State)
        End Using
    End Sub

    ''' <summary>
    ''' The parameterless constructor takes the "MS Access" configuration entry, and the string
    ''' overload uses the text it is given. Only the Database key differs between the two, and the
    ''' database name the server reports tells them apart.
    ''' </summary>
    <Fact>
    Public Sub OleDatabase_UsesTheConfiguredOrTheGivenConnectionString()
        Dim construtor As New DbConnectionStringBuilder() With {.ConnectionString = ConfigurationManager.ConnectionStrings("MS Access").ConnectionString}
        Dim configurado = construtor("Database")
        construtor("Database") = "postgres"
        For Each par In {Tuple.Create(New OleDatabase(), configurado), Tuple.Create(New OleDatabase(construtor.ConnectionString), CObj("postgres"))}
            Using db = par.Item1
                db.PrepareQuery("SELECT current_database()")
                Assert.Equal(par.Item2, db.GetFieldValue())
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Throwing first gives the exception a real stack trace. LogMessage appends to one fixed file,
    ''' so the second message must follow the first.
    ''' </summary>
    <Fact>
    Public Sub LogDAL_LogExceptionWritesTheDaysFile_LogMessageAppends()
        Try
            Throw New InvalidOperationException(marca)
        Catch ex As InvalidOperationException
            LogDAL.LogException(ex)
        End Try
        Assert.Contains(marca, File.ReadAllText(LogDoDia))

        Dim mensagens = "c:\dados\log\MensagemLog.txt"
        LogDAL.LogMessage(marca & " 1")
        LogDAL.LogMessage(marca & " 2")
        Dim texto = File.ReadAllText(mensagens)
        Assert.True(texto.IndexOf(marca & " 1") < texto.IndexOf(marca & " 2"))
    End Sub

    ''' <summary>
    ''' Runs after each test and removes every prefixed row, including rows the tests committed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Using db As New SqlServerDatabase()
            db.PrepareQuery("DELETE FROM Clientes WHERE Nome LIKE @Nome")
            db.AddParameter("@Nome", marca & "%")
            db.ExecuteActionQuery()
        End Using
    End Sub

End Class
