Imports DAL.Lanvevio.DAL
Imports Modelo.Lanvevio.Modelo

''' <summary>
''' Regras de acesso aos clientes. Cada método cria o acesso a dados (SqlServerDatabase), executa
''' uma consulta e o descarta.
''' </summary>
Public Class ClienteBLL

    Private Const camposCliente As String = "ClienteId, Nome, Telefone, Celular, Contato, Endereco, Cep, Estado, Bairro, Observacao"

    ''' <summary>
    ''' Executa o SQL informado; Nothing quando não há linhas.
    ''' </summary>
    Public Function getTabela(ByVal stringSql As String) As DataTable
        Using db As New SqlServerDatabase()
            db.PrepareQuery(stringSql)
            Return db.GetDataTable()
        End Using
    End Function

    ''' <summary>
    ''' O cliente com o código informado; Nothing quando não existe.
    ''' </summary>
    Public Function GetCliente(ByVal id As Integer) As Cliente
        Using db As New SqlServerDatabase()
            db.PrepareQuery("SELECT " & camposCliente & " FROM Clientes WHERE ClienteId = @ClienteId")
            db.AddParameter("@ClienteId", id)
            Dim linha As DataRow = db.GetDataRow()
            If linha Is Nothing Then
                Return Nothing
            End If
            Return NovoCliente(linha)
        End Using
    End Function

    ''' <summary>
    ''' Todos os clientes por código; Nothing quando não há nenhum.
    ''' </summary>
    Public Function GetClientes() As Cliente()
        Using db As New SqlServerDatabase()
            db.PrepareQuery("SELECT " & camposCliente & " FROM Clientes ORDER BY ClienteId")
            Dim tabela As DataTable = db.GetDataTable()
            If tabela Is Nothing Then
                Return Nothing
            End If
            Return tabela.Rows.Cast(Of DataRow)().Select(AddressOf NovoCliente).ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Inclui o cliente e devolve o código gerado.
    ''' </summary>
    Public Function InsertCliente(ByVal oCliente As Cliente) As Integer
        Using db As New SqlServerDatabase()
            db.PrepareQuery("INSERT INTO Clientes (Nome, Telefone, Celular, Contato, Endereco, Cep, Estado, Bairro, Observacao) " &
                            "VALUES (@Nome, @Telefone, @Celular, @Contato, @Endereco, @Cep, @Estado, @Bairro, @Observacao)")
            AddParametros(db, oCliente)
            db.ExecuteActionQuery()
            db.PrepareQuery("SELECT MAX(ClienteId) FROM Clientes")
            Return CInt(db.GetFieldValue())
        End Using
    End Function

    Public Sub UpdateCliente(ByVal oCliente As Cliente)
        Using db As New SqlServerDatabase()
            db.PrepareQuery("UPDATE Clientes SET Nome = @Nome, Telefone = @Telefone, Celular = @Celular, Contato = @Contato, " &
                            "Endereco = @Endereco, Cep = @Cep, Estado = @Estado, Bairro = @Bairro, Observacao = @Observacao " &
                            "WHERE ClienteId = @ClienteId")
            AddParametros(db, oCliente)
            db.AddParameter("@ClienteId", oCliente.ClienteId)
            db.ExecuteActionQuery()
        End Using
    End Sub

    Public Sub DeleteCliente(ByVal id As Integer)
        Using db As New SqlServerDatabase()
            db.PrepareQuery("DELETE FROM Clientes WHERE ClienteId = @ClienteId")
            db.AddParameter("@ClienteId", id)
            db.ExecuteActionQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Os parâmetros na ordem das colunas do INSERT e do UPDATE.
    ''' </summary>
    Private Sub AddParametros(ByVal db As SqlServerDatabase, ByVal oCliente As Cliente)
        db.AddParameter("@Nome", oCliente.Nome)
        db.AddParameter("@Telefone", oCliente.Telefone)
        db.AddParameter("@Celular", oCliente.Celular)
        db.AddParameter("@Contato", oCliente.Contato)
        db.AddParameter("@Endereco", oCliente.Endereco)
        db.AddParameter("@Cep", oCliente.Cep)
        db.AddParameter("@Estado", oCliente.Estado)
        db.AddParameter("@Bairro", oCliente.Bairro)
        db.AddParameter("@Observacao", oCliente.Observacao)
    End Sub

    Private Function NovoCliente(ByVal linha As DataRow) As Cliente
        ' Colunas de texto nulas voltam como String.Empty.
        Return New Cliente With {
            .ClienteId = CInt(linha("ClienteId")),
            .Nome = linha("Nome").ToString(),
            .Telefone = linha("Telefone").ToString(),
            .Celular = linha("Celular").ToString(),
            .Contato = linha("Contato").ToString(),
            .Endereco = linha("Endereco").ToString(),
            .Cep = linha("Cep").ToString(),
            .Estado = CInt(linha("Estado")),
            .Bairro = CInt(linha("Bairro")),
            .Observacao = linha("Observacao").ToString()}
    End Function

End Class
