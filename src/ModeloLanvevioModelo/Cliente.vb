''' <summary>
''' Um registro da tabela Clientes. ClienteId, Estado e Bairro guardam chaves inteiras
''' (Estados.id e Bairros.bairroid); os demais campos são texto.
''' </summary>
Public Class Cliente

    Public Property ClienteId As Integer
    Public Property Nome As String
    Public Property Telefone As String
    Public Property Celular As String
    Public Property Contato As String
    Public Property Endereco As String
    Public Property Cep As String
    Public Property Estado As Integer
    Public Property Bairro As Integer
    Public Property Observacao As String

End Class
