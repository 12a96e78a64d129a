Imports Clientes.Lanvevio.BLL
Imports Modelo.Lanvevio.Modelo
Imports frmClientes.Lanvevio

Public Class frmClientes

    ''' <summary>
    ''' Variável para controle do modo de Ações CRUD  - se NOVO ou EDITAR
    ''' </summary>
    ''' 
    Dim _modoAtualizar = VariaveisPublicas.ModeAtualizar.ModeNenhum

    ''' <summary>
    ''' armazerna o cliente atual que esta sendo Editado
    ''' </summary>
    Dim _ClienteAtual As Cliente = Nothing

    ''' <summary>
    ''' Sair do Formulário
    ''' </summary>
    Private Sub toolStripSair_Click(sender As Object, e As EventArgs) Handles toolStripSair.Click, menuItemExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Carregar os combos box ao entrar no form
    ''' </summary>    
    Private Sub frmClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim tabela As DataTable = Nothing
        Dim bllCliente As New ClienteBLL()

        ' Only active states are offered.
        tabela = bllCliente.getTabela("Select id, nome from Estados where ativo=1")
        preencheComboBox(cboEstado, tabela)
        tabela = bllCliente.getTabela("Select bairroid, nome from Bairros")
        preencheComboBox(cboBairro, tabela)

        ' True leaves the fields editable and enables New, Edit, Delete and Search, while Save and
        ' Cancel stay disabled.
        BloqueiaDesbloqueiaTextBox(True)
        HabilitaDesabilitaButtons(True)

    End Sub

    ''' <summary>
    ''' Preencher os dados do objeto ComboBoxa partir da consulta de tabela
    ''' </summary>
    ''' <param name="ctrl">ComboBox a ser preenchido</param>   
    ''' <param name="tabela">Tabela com os dados a serem exibidos </param>       
    Private Sub preencheComboBox(ctrl As ComboBox, tabela As DataTable)
        '
        '   Objeto ctrl a ser preenchido com os mesmo dados da tabela
        '
        '   A primeira coluna da tabela contem o Value ou ValueMember (a chave)
        '   A segunda coluna da tabela contem o exibido o display ou Display Member
        '
        With ctrl
            ' DataSource goes first because ValueMember and DisplayMember name columns of the
            ' bound table. The table needs at least two columns.
            .DataSource = tabela
            .DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            .ValueMember = tabela.Columns(0).ColumnName
            .DisplayMember = tabela.Columns(1).ColumnName
            ' Binding selects the first row, so this comes last to leave the combo empty until a
            ' customer is shown.
            .SelectedIndex = -1
        End With

    End Sub

    ''' <summary>
    ''' Exibe o cliente informado com o código
    ''' </summary>
    ''' <param name="id">Chave primária do cliente</param>    
    Private Sub verRegistro(id As Integer)
        ' 
        ' Preencher os Controles do Form com os dado encontrados.
        '
        Dim bll As New ClienteBLL
        Dim oCliente As Cliente = bll.GetCliente(id)
        ' This is assigned even when the lookup returns Nothing, so a failed search also clears
        ' the stored record while the previous values stay on screen.
        _ClienteAtual = oCliente   ' Armazena o registro que será atualizado

        If oCliente IsNot Nothing Then ' Existe
            ' Clears the combos first, so a key missing from a list leaves it empty under Mono too.
            LimparTextBox()
            txtCodigo.Text = oCliente.ClienteId
            txtNome.Text = oCliente.Nome
            txtTelefone.Text = oCliente.Telefone
            txtCelular.Text = oCliente.Celular
            txtContato.Text = oCliente.Contato
            txtEndereco.Text = oCliente.Endereco
            txtCep.Text = oCliente.Cep
            ' SelectedValue is matched against the ValueMember column set in preencheComboBox. A
            ' customer whose state is not active is not in this list.
            cboEstado.SelectedValue = oCliente.Estado
            cboBairro.SelectedValue = oCliente.Bairro
            txtObservacao.Text = oCliente.Observacao
        Else
            ' Não existe o cliente com o ID informado
            MessageBox.Show("Registro não encontrado.", "Exibir", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Procurar  um Cliente - localizando pelo nome
    ''' </summary>
    Private Sub toolStripProcurar_Click(sender As Object, e As EventArgs) Handles toolStripProcurar.Click, menuItemSearch.Click
        '
        Dim dialogo As New frmProcurarCliente
        dialogo.ShowDialog()
        If dialogo.DialogResult.Equals(DialogResult.OK) Then
            ' The search dialog must leave the customer id in its Tag. The string is converted to
            ' Integer implicitly, so a non-numeric Tag throws.
            verRegistro(dialogo.Tag.ToString)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its Tag has been read.
        dialogo.Dispose()

    End Sub

    ''' <summary>
    ''' Habilitar e Desabilitar botões e Menus
    ''' </summary>
    Private Sub HabilitaDesabilitaButtons(value As Boolean)

        '
        '   Habilita e Desabilita os botões e menus
        '
        toolStripNovo.Enabled = value
        toolStripEditar.Enabled = value
        toolStripDeletar.Enabled = value
        '
        toolStripSalvar.Enabled = Not value
        toolStripCancelar.Enabled = Not value
        '
        toolStripProcurar.Enabled = value
        '
        menuItemNew.Enabled = value
        menuItemEdit.Enabled = value
        menuItemDelete.Enabled = value
        menuItemSearch.Enabled = value
        '
        menuItemSave.Enabled = Not value
        menuItemCancel.Enabled = Not value
        '
        menuItemSearch.Enabled = value
        btnLocalizar.Enabled = value

    End Sub

    ''' <summary>
    ''' Bloquear e Desbloquear TextBox
    ''' </summary>   
    Private Sub BloqueiaDesbloqueiaTextBox(value As Boolean)

        ' Only direct children of the form are visited. All the text boxes and combos sit directly
        ' on the form.
        For Each c As Control In Me.Controls
            ' TextBox
            If TypeOf c Is TextBox Then
                c.Enabled = value
                ' The colour is only reset when enabling, so txtCodigo's GhostWhite becomes White.
                If value.Equals(True) Then
                    c.BackColor = Color.White
                End If
            End If
            '
            ' ComboBox
            If TypeOf c Is ComboBox Then
                c.Enabled = value
                If value.Equals(True) Then
                    c.BackColor = Color.White
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Cancelar a inclusão ou edição e voltar ao cliente exibido
    ''' </summary>
    Private Sub toolStripCancelar_Click(sender As Object, e As EventArgs) Handles toolStripCancelar.Click, menuItemCancel.Click

        ErrorProvider.Clear()
        _modoAtualizar = VariaveisPublicas.ModeAtualizar.ModeNenhum
        HabilitaDesabilitaButtons(True)
        If _ClienteAtual IsNot Nothing Then
            verRegistro(_ClienteAtual.ClienteId)
        Else
            LimparTextBox()
        End If

    End Sub

    ''' <summary>
    ''' Incluir um novo Cliente
    ''' </summary>
    Private Sub toolStripNovo_Click(sender As Object, e As EventArgs) Handles toolStripNovo.Click, menuItemNew.Click

        LimparTextBox()
        _modoAtualizar = VariaveisPublicas.ModeAtualizar.ModoIncluir
        HabilitaDesabilitaButtons(False)
        txtNome.Focus()

    End Sub

    ''' <summary>
    ''' Deletar o Cliente exibido
    ''' </summary>
    Private Sub toolStripDeletar_Click(sender As Object, e As EventArgs) Handles toolStripDeletar.Click, menuItemDelete.Click

        If _ClienteAtual Is Nothing Then
            MessageBox.Show("Localize o cliente a ser deletado...", "Deletar", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        '
        If MessageBox.Show("Confirma a exclusão do cliente " & _ClienteAtual.Nome & "?", "Deletar", MessageBoxButtons.YesNo, MessageBoxIcon.Question).Equals(DialogResult.Yes) Then
            Dim bll As New ClienteBLL
            bll.DeleteCliente(_ClienteAtual.ClienteId)
            LimparTextBox()
            _ClienteAtual = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Editar o Cliente exibido
    ''' </summary>
    Private Sub toolStripEditar_Click(sender As Object, e As EventArgs) Handles toolStripEditar.Click, menuItemEdit.Click

        If _ClienteAtual Is Nothing Then
            MessageBox.Show("Localize o cliente a ser editado...", "Editar", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        '
        _modoAtualizar = VariaveisPublicas.ModeAtualizar.ModeEditar
        HabilitaDesabilitaButtons(False)
        txtNome.Focus()

    End Sub

    ''' <summary>
    ''' Salvar o Cliente novo ou editado
    ''' </summary>
    Private Sub toolStripSalvar_Click(sender As Object, e As EventArgs) Handles toolStripSalvar.Click, menuItemSave.Click

        ' Os TextBox com Tag "Required" não podem ficar vazios.
        Dim valido As Boolean = True
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox AndAlso "Required".Equals(c.Tag) Then
                If c.Text.Trim = String.Empty Then
                    ErrorProvider.SetError(c, "Campo obrigatório.")
                    valido = False
                Else
                    ErrorProvider.SetError(c, String.Empty)
                End If
            End If
        Next
        If Not valido Then
            Return
        End If
        '
        ' Combos sem seleção gravam 0.
        Dim oCliente As New Cliente With {.Nome = txtNome.Text, .Telefone = txtTelefone.Text, .Celular = txtCelular.Text,
                                          .Contato = txtContato.Text, .Endereco = txtEndereco.Text, .Cep = txtCep.Text,
                                          .Estado = cboEstado.SelectedValue, .Bairro = cboBairro.SelectedValue,
                                          .Observacao = txtObservacao.Text}
        Dim bll As New ClienteBLL
        If _modoAtualizar.Equals(VariaveisPublicas.ModeAtualizar.ModoIncluir) Then
            oCliente.ClienteId = bll.InsertCliente(oCliente)
        Else
            oCliente.ClienteId = _ClienteAtual.ClienteId
            bll.UpdateCliente(oCliente)
        End If
        _ClienteAtual = oCliente
        txtCodigo.Text = oCliente.ClienteId
        _modoAtualizar = VariaveisPublicas.ModeAtualizar.ModeNenhum
        HabilitaDesabilitaButtons(True)

    End Sub

    ''' <summary>
    ''' Limpar os Controles TextBox
    ''' </summary>
    ''' <param name="pai">Container cujos controles são limpos; o formulário quando omitido</param>
    Public Sub LimparTextBox(Optional pai As Control = Nothing)

        For Each con As Control In If(pai, Me).Controls
            '
            If con.Controls.Count > 0 Then
                LimparTextBox(con)
            Else
                ' Controls are matched by the lower-cased type name, so subclasses with other
                ' names are skipped.
                Dim nomeTipo As String = con.GetType().Name.ToLower()
                If nomeTipo = "textbox" Then
                    ' A Tag of "N" marks a numeric field that resets to "0". The "Required" tags
                    ' fall to the empty-text branch.
                    If con.Tag IsNot Nothing AndAlso con.Tag.ToString = "N" Then
                        con.Text = "0"
                    Else
                        con.Text = ""
                    End If
                ElseIf nomeTipo = "datetimepicker" Then
                    Dim dt As DateTimePicker = con
                    dt.Value = DateTime.Now
                    dt.Checked = False
                ElseIf nomeTipo = "checkbox" Then
                    Dim chk As CheckBox = con
                    chk.Checked = False
                ElseIf nomeTipo = "combobox" Then
                    Dim cb As ComboBox = con
                    cb.SelectedIndex = -1
                    ' Under Mono the first -1 moves a bound list back to its first row, which selects it;
                    ' the second clears it.
                    cb.SelectedIndex = -1
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Localizar Cliente
    ''' </summary>
    Private Sub btnLocalizar_Click(sender As Object, e As EventArgs) Handles btnLocalizar.Click

        If txtCodigo.Text = String.Empty Then
            MessageBox.Show("Informe o código do cliente...", "Localizar", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        '
        ' A code that is not a valid number (pasted text, too many digits) stays 0 and finds no customer.
        Dim codigo As Integer = 0
        Integer.TryParse(txtCodigo.Text, codigo)
        verRegistro(codigo)

    End Sub

    ''' <summary>
    ''' Valida o Campo - apenas números 
    ''' </summary>
    Private Sub txtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigo.KeyPress
        ' apenas números
        If (Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = vbBack) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Valida o Campo - apenas números 
    ''' </summary>
    Private Sub txtTelefone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTelefone.KeyPress
        ' apenas números
        If (Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = vbBack) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Valida o Campo - apenas números 
    ''' </summary>
    Private Sub txtCelular_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCelular.KeyPress
        ' apenas números
        If (Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = vbBack) Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmClientes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        '   Tecla ENTER - Muda o Foco
        If e.KeyChar = System.Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub


End Class
