Imports Clientes.Lanvevio.BLL
Imports Modelo.Lanvevio.Modelo

''' <summary>
''' Tests the customer form the way a user would. Each test gets a freshly shown form, types into
''' its fields, clicks toolbar, menu and button items, and answers the message boxes and search
''' dialog that open. Results are checked both on screen and in the database through ClienteBLL.
''' Customer ids go into criados, and Dispose closes the form and deletes those customers. Test
''' parallelization is disabled, so modal windows from different tests never interleave.
''' </summary>
Public Class frmClientesTests
    Implements IDisposable

    ''' <summary>
    ''' A new instance per test means every test starts with a new form in the browsing state.
    ''' </summary>
    Private ReadOnly form As frmClientes.frmClientes = NovoForm()
    Private ReadOnly bll As New ClienteBLL()
    ''' <summary>
    ''' Holds ids from Criar and from customers saved through the form.
    ''' </summary>
    Private ReadOnly criados As New List(Of Integer)

    Private Function Criar() As Cliente
        Dim oCliente = ClienteDeTeste()
        criados.Add(oCliente.ClienteId)
        Return oCliente
    End Function

    ''' <summary>
    ''' Follows the user's steps: type the code, then click the search button.
    ''' </summary>
    Private Sub Localizar(id As Integer)
        Campo(form, "txtCodigo").Text = id.ToString()
        CType(Campo(form, "btnLocalizar"), Button).PerformClick()
    End Sub

    Private Sub Preencher(nome As String, telefone As String)
        Campo(form, "txtNome").Text = nome
        Campo(form, "txtTelefone").Text = telefone
    End Sub

    ''' <summary>
    ''' The combos are compared by SelectedValue, which holds the Estado and Bairro keys rather than
    ''' the shown text.
    ''' </summary>
    Private Sub AssertExibe(oCliente As Cliente)
        Assert.Equal(oCliente.ClienteId.ToString(), Campo(form, "txtCodigo").Text)
        Assert.Equal({oCliente.Nome, oCliente.Telefone, oCliente.Celular, oCliente.Contato, oCliente.Endereco, oCliente.Cep, oCliente.Observacao},
                     {"txtNome", "txtTelefone", "txtCelular", "txtContato", "txtEndereco", "txtCep", "txtObservacao"}.Select(Function(n) Campo(form, n).Text))
        Assert.Equal(oCliente.Estado, CType(Campo(form, "cboEstado"), ComboBox).SelectedValue)
        Assert.Equal(oCliente.Bairro, CType(Campo(form, "cboBairro"), ComboBox).SelectedValue)
    End Sub

    ''' <summary>
    ''' The buttons are checked in this fixed order, so the result compares directly with Inicio
    ''' (enabled while browsing) and Edicao (enabled while editing).
    ''' </summary>
    Private Function Habilitados() As String()
        Return {"toolStripNovo", "toolStripEditar", "toolStripDeletar", "toolStripSalvar", "toolStripCancelar", "toolStripProcurar"}.Where(Function(n) Botao(form, n).Enabled).ToArray()
    End Function

    Private Shared ReadOnly Inicio As String() = {"toolStripNovo", "toolStripEditar", "toolStripDeletar", "toolStripProcurar"}
    Private Shared ReadOnly Edicao As String() = {"toolStripSalvar", "toolStripCancelar"}

    ''' <summary>
    ''' Estados must hold at least one row with ativo = 0, or Rows(0) throws. That id must be absent
    ''' from the combo, whose items are DataRowView rows.
    ''' </summary>
    <Fact>
    Public Sub Load_EstadoOffersOnlyActiveStates_BairroEveryBairro()
        Dim estados = CType(Campo(form, "cboEstado"), ComboBox)
        Dim bairros = CType(Campo(form, "cboBairro"), ComboBox)
        Assert.Equal(bll.getTabela("SELECT id FROM Estados WHERE ativo = 1").Rows.Count, estados.Items.Count)
        Assert.Equal(bll.getTabela("SELECT bairroid FROM Bairros").Rows.Count, bairros.Items.Count)
        Dim inativo = CInt(bll.getTabela("SELECT id FROM Estados WHERE ativo = 0").Rows(0)(0))
        Assert.DoesNotContain(inativo, estados.Items.Cast(Of DataRowView)().Select(Function(r) CInt(r("id"))))
        Assert.Equal(-1, estados.SelectedIndex)
        Assert.Equal(Inicio, Habilitados())
    End Sub

    <Fact>
    Public Sub Localizar_ShowsEveryFieldAndBothCombos_EmptyWhenTheKeyIsNotListed()
        Dim oCliente = Criar()
        Localizar(oCliente.ClienteId)
        AssertExibe(oCliente)

        ' Neither 4 nor 0 is expected among the combo values, so the name still shows while both
        ' combos end with no selection.
        Dim inativo = Criar()
        inativo.Estado = 4
        inativo.Bairro = 0
        bll.UpdateCliente(inativo)
        Localizar(inativo.ClienteId)
        Assert.Equal(inativo.Nome, Campo(form, "txtNome").Text)
        Assert.Equal({-1, -1}, {CType(Campo(form, "cboEstado"), ComboBox).SelectedIndex, CType(Campo(form, "cboBairro"), ComboBox).SelectedIndex})
    End Sub

    ''' <summary>
    ''' The message box caption tells which check fired: "Localizar" for a blank code, "Exibir" for
    ''' a code with no customer.
    ''' </summary>
    <Fact>
    Public Sub Localizar_EmptyOrUnknownCode_SaysSo()
        Dim botao = CType(Campo(form, "btnLocalizar"), Button)
        Campo(form, "txtCodigo").Text = ""
        Assert.Equal("Localizar", Responder(Sub() botao.PerformClick()))
        Assert.Equal("Exibir", Responder(Sub() Localizar(Integer.MaxValue)))
    End Sub

    ''' <summary>
    ''' Closing with btnFechar changes nothing on the form. In the second dialog, typed digits move
    ''' the focused item, and the test expects it to land on a different customer. Typing the name
    ''' and then pressing Enter in the list shows that named customer.
    ''' </summary>
    <Fact>
    Public Sub Procurar_FechaChangesNothing_EnterShowsTheTypedCustomer()
        Dim oCliente = Criar()
        Dim fechar = ComJanela(Sub() Botao(form, "toolStripProcurar").PerformClick(),
                               Sub(dialogo) CType(dialogo.Controls("btnFechar"), Button).PerformClick())
        Assert.Equal("Procurar", fechar)
        Assert.Equal("", Campo(form, "txtNome").Text)

        Dim linhas As Integer
        Dim porCodigo As Object = Nothing
        ComJanela(Sub() Botao(form, "toolStripProcurar").PerformClick(),
                  Sub(dialogo)
                      Dim lista = CType(dialogo.Controls("listView1"), ListView)
                      linhas = lista.Items.Count
                      dialogo.Controls("txtCodigo").Text = oCliente.Celular.Substring(0, 7)
                      porCodigo = lista.FocusedItem.Tag
                      dialogo.Controls("txtNome").Text = oCliente.Nome
                      Tecla(lista, ChrW(13))
                  End Sub)
        Assert.Equal(bll.GetClientes().Length, linhas)
        Assert.NotEqual(oCliente.ClienteId, porCodigo)
        AssertExibe(oCliente)
    End Sub

    ''' <summary>
    ''' The form writes the new id into txtCodigo after saving. Celular is left blank and comes back
    ''' as an empty string.
    ''' </summary>
    <Fact>
    Public Sub NovoSalvar_AddsTheCustomer()
        Botao(form, "toolStripNovo").PerformClick()
        Assert.Equal(Edicao, Habilitados())
        Preencher("Novo Cliente", "1144445555")
        Campo(form, "txtCep").Text = "12345678"
        CType(Campo(form, "cboEstado"), ComboBox).SelectedValue = 3
        CType(Campo(form, "cboBairro"), ComboBox).SelectedValue = 2
        Botao(form, "toolStripSalvar").PerformClick()

        Dim id = CInt(Campo(form, "txtCodigo").Text)
        criados.Add(id)
        Dim salvo = bll.GetCliente(id)
        Assert.Equal({"Novo Cliente", "1144445555", "12345678", ""}, {salvo.Nome, salvo.Telefone, salvo.Cep, salvo.Celular})
        Assert.Equal({3, 2}, {salvo.Estado, salvo.Bairro})
        Assert.Equal(Inicio, Habilitados())
    End Sub

    ''' <summary>
    ''' The TextBox sits inside a Panel added at run time, so clearing must reach controls inside
    ''' child containers.
    ''' </summary>
    <Fact>
    Public Sub Novo_ClearsTheFieldsInsideAContainerToo()
        Dim dentro As New TextBox With {.Text = "Digitado"}
        Dim painel As New Panel()
        painel.Controls.Add(dentro)
        form.Controls.Add(painel)
        Botao(form, "toolStripNovo").PerformClick()
        Assert.Equal("", dentro.Text)
    End Sub

    ''' <summary>
    ''' Only the name and bairro change. The telephone check shows the other fields are written back
    ''' as they were loaded.
    ''' </summary>
    <Fact>
    Public Sub EditarSalvar_ChangesTheShownCustomer()
        Dim oCliente = Criar()
        Localizar(oCliente.ClienteId)
        Botao(form, "toolStripEditar").PerformClick()
        Assert.Equal(Edicao, Habilitados())
        Campo(form, "txtNome").Text = "Nome Alterado"
        CType(Campo(form, "cboBairro"), ComboBox).SelectedValue = 4
        Botao(form, "toolStripSalvar").PerformClick()

        Dim salvo = bll.GetCliente(oCliente.ClienteId)
        Assert.Equal("Nome Alterado", salvo.Nome)
        Assert.Equal(4, salvo.Bairro)
        Assert.Equal(oCliente.Telefone, salvo.Telefone)
        Assert.Equal(Inicio, Habilitados())
    End Sub

    ''' <summary>
    ''' Answering No keeps the row. Answering Yes deletes it, clears the fields and resets
    ''' cboEstado.
    ''' </summary>
    <Fact>
    Public Sub Deletar_RemovesTheShownCustomerOnlyWhenConfirmed()
        Dim oCliente = Criar()
        Localizar(oCliente.ClienteId)
        Responder(Sub() Botao(form, "toolStripDeletar").PerformClick(), DialogResult.No)
        Assert.NotNull(bll.GetCliente(oCliente.ClienteId))

        Assert.Equal("Deletar", Responder(Sub() Botao(form, "toolStripDeletar").PerformClick(), DialogResult.Yes))
        Assert.Null(bll.GetCliente(oCliente.ClienteId))
        Assert.Equal("", Campo(form, "txtNome").Text)
        Assert.Equal(-1, CType(Campo(form, "cboEstado"), ComboBox).SelectedIndex)
    End Sub

    ''' <summary>
    ''' The toolbar stays in the browsing state after both refusals.
    ''' </summary>
    <Fact>
    Public Sub EditarOrDeletar_WithNoCustomerShown_SaysSoAndChangesNothing()
        Assert.Equal("Editar", Responder(Sub() Botao(form, "toolStripEditar").PerformClick()))
        Assert.Equal("Deletar", Responder(Sub() Botao(form, "toolStripDeletar").PerformClick()))
        Assert.Equal(Inicio, Habilitados())
    End Sub

    ''' <summary>
    ''' An empty name fails validation: no row is added, only txtNome is marked, and the form stays
    ''' in edit mode.
    ''' </summary>
    <Fact>
    Public Sub Salvar_WithRequiredFieldEmpty_SavesNothingAndMarksIt()
        Dim antes = bll.GetClientes().Length
        Botao(form, "toolStripNovo").PerformClick()
        Preencher("", "1144445555")
        Botao(form, "toolStripSalvar").PerformClick()

        Assert.Equal(antes, bll.GetClientes().Length)
        Assert.NotEqual("", form.ErrorProvider.GetError(Campo(form, "txtNome")))
        Assert.Equal("", form.ErrorProvider.GetError(Campo(form, "txtTelefone")))
        Assert.Equal(Edicao, Habilitados())
    End Sub

    ''' <summary>
    ''' After the failed save, Cancelar shows the stored values again and removes the error mark. A
    ''' second form with nothing shown just clears what was typed. The test disposes it itself
    ''' because Dispose handles only form.
    ''' </summary>
    <Fact>
    Public Sub Cancelar_BringsBackTheSavedValues_OrClearsWhenNoneShown()
        Dim oCliente = Criar()
        Localizar(oCliente.ClienteId)
        Botao(form, "toolStripEditar").PerformClick()
        Preencher("", "999")
        Botao(form, "toolStripSalvar").PerformClick()
        Botao(form, "toolStripCancelar").PerformClick()
        AssertExibe(oCliente)
        Assert.Equal("", form.ErrorProvider.GetError(Campo(form, "txtNome")))
        Assert.Equal(Inicio, Habilitados())

        Dim vazio = NovoForm()
        Botao(vazio, "toolStripNovo").PerformClick()
        Campo(vazio, "txtNome").Text = "Digitado"
        Botao(vazio, "toolStripCancelar").PerformClick()
        Assert.Equal("", Campo(vazio, "txtNome").Text)
        vazio.Dispose()
    End Sub

    ''' <summary>
    ''' Sair may dispose or only hide the form, so either result passes.
    ''' </summary>
    <Fact>
    Public Sub Menu_RunsTheToolbarHandlers_SairCloses()
        Menu(form, "menuItemNew").PerformClick()
        Assert.Equal(Edicao, Habilitados())
        Menu(form, "menuItemCancel").PerformClick()
        Assert.Equal(Inicio, Habilitados())
        Assert.Equal("Editar", Responder(Sub() Menu(form, "menuItemEdit").PerformClick()))
        Assert.Equal("Procurar", ComJanela(Sub() Menu(form, "menuItemSearch").PerformClick(), Sub(dialogo) dialogo.Close()))
        Menu(form, "menuItemExit").PerformClick()
        Assert.True(form.IsDisposed OrElse Not form.Visible)
    End Sub

    ''' <summary>
    ''' Deleting an id whose customer the Deletar test already removed finds no row to delete.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        criados.ForEach(AddressOf bll.DeleteCliente)
    End Sub

End Class
