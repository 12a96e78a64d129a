Imports System.Reflection
Imports Clientes.Lanvevio.BLL
Imports Modelo.Lanvevio.Modelo

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: fields by name, toolbar and menu items, keys,
''' and the modal windows (MessageBox, the search dialog) that a click opens.
''' </summary>
Public Module Tela

    Public Function Campo(form As Form, nome As String) As Control
        Return form.Controls(nome)
    End Function

    Public Function Botao(form As Form, nome As String) As ToolStripItem
        Return CType(form.Controls("toolStrip1"), ToolStrip).Items(nome)
    End Function

    Public Function Menu(form As Form, nome As String) As ToolStripMenuItem
        Return CType(CType(form.Controls("menuStrip1"), MenuStrip).Items("menuFile"), ToolStripMenuItem).DropDownItems(nome)
    End Function

    Public Sub Tecla(ctrl As Control, tecla As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctrl, {New KeyPressEventArgs(tecla)})
    End Sub

    ''' <summary>
    ''' Runs acao; the first new window it opens is handed to responder, which must close it.
    ''' Returns that window's caption, or Nothing when none opened.
    ''' </summary>
    Public Function ComJanela(acao As Action, responder As Action(Of Form)) As String
        Dim abertas = Application.OpenForms.Cast(Of Form)().ToList()
        Dim titulo As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim nova = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not abertas.Contains(f) AndAlso f.Visible)
                                   If nova Is Nothing Then Return
                                   timer.Stop()
                                   titulo = nova.Text
                                   responder(nova)
                               End Sub
        timer.Start()
        acao()
        timer.Dispose()
        Return titulo
    End Function

    ''' <summary>
    ''' Answers the message box that acao shows with resposta; returns the box's caption.
    ''' </summary>
    Public Function Responder(acao As Action, Optional resposta As DialogResult = DialogResult.OK) As String
        Return ComJanela(acao, Sub(caixa) caixa.DialogResult = resposta)
    End Function

    Public Function NovoForm() As frmClientes.frmClientes
        Dim form As New frmClientes.frmClientes()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Function ClienteDeTeste() As Cliente
        Dim oCliente As New Cliente With {.Nome = "Teste " & Guid.NewGuid().ToString("N").Substring(0, 8), .Telefone = "1130001000",
            .Celular = "11990001000", .Contato = "CONTATO", .Endereco = "RUA DO TESTE, 1", .Cep = "01001000",
            .Estado = 2, .Bairro = 3, .Observacao = "OBS"}
        oCliente.ClienteId = New ClienteBLL().InsertCliente(oCliente)
        Return oCliente
    End Function

End Module
