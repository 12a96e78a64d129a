<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientes))
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolStripNovo = New System.Windows.Forms.ToolStripButton()
        Me.toolStripEditar = New System.Windows.Forms.ToolStripButton()
        Me.toolStripDeletar = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSalvar = New System.Windows.Forms.ToolStripButton()
        Me.toolStripCancelar = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripProcurar = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSair = New System.Windows.Forms.ToolStripButton()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuItemSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItemCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuItemSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuItemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.label12 = New System.Windows.Forms.Label()
        Me.txtCelular = New System.Windows.Forms.TextBox()
        Me.label11 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.cboBairro = New System.Windows.Forms.ComboBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtCep = New System.Windows.Forms.TextBox()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label15 = New System.Windows.Forms.Label()
        Me.label16 = New System.Windows.Forms.Label()
        Me.label17 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboEstado = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtContato = New System.Windows.Forms.TextBox()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnLocalizar = New System.Windows.Forms.Button()
        Me.toolStrip1.SuspendLayout()
        Me.menuStrip1.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolStrip1
        '
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripNovo, Me.toolStripEditar, Me.toolStripDeletar, Me.toolStripSeparator1, Me.toolStripSalvar, Me.toolStripCancelar, Me.toolStripSeparator2, Me.toolStripProcurar, Me.toolStripSeparator3, Me.toolStripSair})
        Me.toolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.toolStrip1.Name = "toolStrip1"
        Me.toolStrip1.Size = New System.Drawing.Size(452, 25)
        Me.toolStrip1.TabIndex = 76
        Me.toolStrip1.Text = "toolStrip1"
        '
        'toolStripNovo
        '
        Me.toolStripNovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripNovo.Image = CType(resources.GetObject("toolStripNovo.Image"), System.Drawing.Image)
        Me.toolStripNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripNovo.Name = "toolStripNovo"
        Me.toolStripNovo.Size = New System.Drawing.Size(23, 22)
        Me.toolStripNovo.Text = "Novo"
        '
        'toolStripEditar
        '
        Me.toolStripEditar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripEditar.Image = CType(resources.GetObject("toolStripEditar.Image"), System.Drawing.Image)
        Me.toolStripEditar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripEditar.Name = "toolStripEditar"
        Me.toolStripEditar.Size = New System.Drawing.Size(23, 22)
        Me.toolStripEditar.Text = "Editar"
        '
        'toolStripDeletar
        '
        Me.toolStripDeletar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripDeletar.Image = CType(resources.GetObject("toolStripDeletar.Image"), System.Drawing.Image)
        Me.toolStripDeletar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripDeletar.Name = "toolStripDeletar"
        Me.toolStripDeletar.Size = New System.Drawing.Size(23, 22)
        Me.toolStripDeletar.Text = "Deletar"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'toolStripSalvar
        '
        Me.toolStripSalvar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripSalvar.Enabled = False
        Me.toolStripSalvar.Image = CType(resources.GetObject("toolStripSalvar.Image"), System.Drawing.Image)
        Me.toolStripSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripSalvar.Name = "toolStripSalvar"
        Me.toolStripSalvar.Size = New System.Drawing.Size(23, 22)
        Me.toolStripSalvar.Text = "Salvar"
        '
        'toolStripCancelar
        '
        Me.toolStripCancelar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripCancelar.Enabled = False
        Me.toolStripCancelar.Image = CType(resources.GetObject("toolStripCancelar.Image"), System.Drawing.Image)
        Me.toolStripCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripCancelar.Name = "toolStripCancelar"
        Me.toolStripCancelar.Size = New System.Drawing.Size(23, 22)
        Me.toolStripCancelar.Text = "Cancelar"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'toolStripProcurar
        '
        Me.toolStripProcurar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripProcurar.Image = CType(resources.GetObject("toolStripProcurar.Image"), System.Drawing.Image)
        Me.toolStripProcurar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripProcurar.Name = "toolStripProcurar"
        Me.toolStripProcurar.Size = New System.Drawing.Size(23, 22)
        Me.toolStripProcurar.Text = "Procurar"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'toolStripSair
        '
        Me.toolStripSair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripSair.Image = CType(resources.GetObject("toolStripSair.Image"), System.Drawing.Image)
        Me.toolStripSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripSair.Name = "toolStripSair"
        Me.toolStripSair.Size = New System.Drawing.Size(23, 22)
        Me.toolStripSair.Text = "Sair"
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(452, 24)
        Me.menuStrip1.TabIndex = 75
        Me.menuStrip1.Text = "menuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuItemNew, Me.menuItemEdit, Me.menuItemDelete, Me.toolStripMenuItem1, Me.menuItemSave, Me.menuItemCancel, Me.toolStripMenuItem2, Me.menuItemSearch, Me.toolStripMenuItem3, Me.menuItemExit})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(147, 20)
        Me.menuFile.Text = "&Manutenção de Clientes"
        '
        'menuItemNew
        '
        Me.menuItemNew.Image = CType(resources.GetObject("menuItemNew.Image"), System.Drawing.Image)
        Me.menuItemNew.Name = "menuItemNew"
        Me.menuItemNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menuItemNew.Size = New System.Drawing.Size(161, 22)
        Me.menuItemNew.Text = "&Novo"
        '
        'menuItemEdit
        '
        Me.menuItemEdit.Name = "menuItemEdit"
        Me.menuItemEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.menuItemEdit.Size = New System.Drawing.Size(161, 22)
        Me.menuItemEdit.Text = "&Editar"
        '
        'menuItemDelete
        '
        Me.menuItemDelete.Image = CType(resources.GetObject("menuItemDelete.Image"), System.Drawing.Image)
        Me.menuItemDelete.Name = "menuItemDelete"
        Me.menuItemDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.menuItemDelete.Size = New System.Drawing.Size(161, 22)
        Me.menuItemDelete.Text = "&Deletar"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(158, 6)
        '
        'menuItemSave
        '
        Me.menuItemSave.Enabled = False
        Me.menuItemSave.Image = CType(resources.GetObject("menuItemSave.Image"), System.Drawing.Image)
        Me.menuItemSave.Name = "menuItemSave"
        Me.menuItemSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuItemSave.Size = New System.Drawing.Size(161, 22)
        Me.menuItemSave.Text = "&Salvar"
        '
        'menuItemCancel
        '
        Me.menuItemCancel.Enabled = False
        Me.menuItemCancel.Image = CType(resources.GetObject("menuItemCancel.Image"), System.Drawing.Image)
        Me.menuItemCancel.Name = "menuItemCancel"
        Me.menuItemCancel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.menuItemCancel.Size = New System.Drawing.Size(161, 22)
        Me.menuItemCancel.Text = "&Cancelar"
        '
        'toolStripMenuItem2
        '
        Me.toolStripMenuItem2.Name = "toolStripMenuItem2"
        Me.toolStripMenuItem2.Size = New System.Drawing.Size(158, 6)
        '
        'menuItemSearch
        '
        Me.menuItemSearch.Image = CType(resources.GetObject("menuItemSearch.Image"), System.Drawing.Image)
        Me.menuItemSearch.Name = "menuItemSearch"
        Me.menuItemSearch.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.menuItemSearch.Size = New System.Drawing.Size(161, 22)
        Me.menuItemSearch.Text = "&Procurar"
        '
        'toolStripMenuItem3
        '
        Me.toolStripMenuItem3.Name = "toolStripMenuItem3"
        Me.toolStripMenuItem3.Size = New System.Drawing.Size(158, 6)
        '
        'menuItemExit
        '
        Me.menuItemExit.Image = CType(resources.GetObject("menuItemExit.Image"), System.Drawing.Image)
        Me.menuItemExit.Name = "menuItemExit"
        Me.menuItemExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.menuItemExit.Size = New System.Drawing.Size(161, 22)
        Me.menuItemExit.Text = "&Sair"
        '
        'statusStrip1
        '
        Me.statusStrip1.Location = New System.Drawing.Point(0, 502)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(452, 22)
        Me.statusStrip1.TabIndex = 95
        Me.statusStrip1.Text = "statusStrip1"
        '
        'label12
        '
        Me.label12.BackColor = System.Drawing.Color.Lavender
        Me.label12.Font = New System.Drawing.Font("Haettenschweiler", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label12.ForeColor = System.Drawing.Color.SteelBlue
        Me.label12.Location = New System.Drawing.Point(10, 254)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(445, 26)
        Me.label12.TabIndex = 89
        Me.label12.Text = "Endereço"
        '
        'txtCelular
        '
        Me.txtCelular.BackColor = System.Drawing.SystemColors.Window
        Me.txtCelular.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCelular.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCelular.ForeColor = System.Drawing.Color.Navy
        Me.txtCelular.Location = New System.Drawing.Point(108, 187)
        Me.txtCelular.MaxLength = 20
        Me.txtCelular.Name = "txtCelular"
        Me.txtCelular.Size = New System.Drawing.Size(136, 21)
        Me.txtCelular.TabIndex = 3
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label11.ForeColor = System.Drawing.Color.Blue
        Me.label11.Location = New System.Drawing.Point(23, 190)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(47, 13)
        Me.label11.TabIndex = 88
        Me.label11.Text = "Celular :"
        Me.label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTelefone
        '
        Me.txtTelefone.BackColor = System.Drawing.SystemColors.Window
        Me.txtTelefone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelefone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefone.ForeColor = System.Drawing.Color.Navy
        Me.txtTelefone.Location = New System.Drawing.Point(108, 157)
        Me.txtTelefone.MaxLength = 20
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(136, 21)
        Me.txtTelefone.TabIndex = 2
        Me.txtTelefone.Tag = "Required"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.ForeColor = System.Drawing.Color.Blue
        Me.label10.Location = New System.Drawing.Point(23, 159)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(56, 13)
        Me.label10.TabIndex = 87
        Me.label10.Text = "Telefone :"
        Me.label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label9
        '
        Me.label9.BackColor = System.Drawing.Color.Lavender
        Me.label9.Font = New System.Drawing.Font("Haettenschweiler", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.label9.Location = New System.Drawing.Point(10, 59)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(445, 26)
        Me.label9.TabIndex = 86
        Me.label9.Text = "Cliente"
        '
        'cboBairro
        '
        Me.cboBairro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBairro.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboBairro.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBairro.ForeColor = System.Drawing.Color.Navy
        Me.cboBairro.FormattingEnabled = True
        Me.cboBairro.Location = New System.Drawing.Point(99, 399)
        Me.cboBairro.Name = "cboBairro"
        Me.cboBairro.Size = New System.Drawing.Size(196, 21)
        Me.cboBairro.TabIndex = 8
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.Color.GhostWhite
        Me.txtCodigo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.ForeColor = System.Drawing.Color.Navy
        Me.txtCodigo.Location = New System.Drawing.Point(108, 97)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(117, 21)
        Me.txtCodigo.TabIndex = 0
        Me.txtCodigo.TabStop = False
        Me.txtCodigo.Tag = ""
        '
        'txtEndereco
        '
        Me.txtEndereco.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEndereco.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.ForeColor = System.Drawing.Color.Navy
        Me.txtEndereco.Location = New System.Drawing.Point(99, 297)
        Me.txtEndereco.MaxLength = 50
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(327, 21)
        Me.txtEndereco.TabIndex = 5
        '
        'txtCep
        '
        Me.txtCep.BackColor = System.Drawing.SystemColors.Window
        Me.txtCep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCep.ForeColor = System.Drawing.Color.Navy
        Me.txtCep.Location = New System.Drawing.Point(99, 331)
        Me.txtCep.MaxLength = 8
        Me.txtCep.Name = "txtCep"
        Me.txtCep.Size = New System.Drawing.Size(136, 21)
        Me.txtCep.TabIndex = 6
        '
        'txtObservacao
        '
        Me.txtObservacao.BackColor = System.Drawing.SystemColors.Window
        Me.txtObservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacao.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.ForeColor = System.Drawing.Color.Navy
        Me.txtObservacao.Location = New System.Drawing.Point(99, 435)
        Me.txtObservacao.MaxLength = 200
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.Size = New System.Drawing.Size(327, 51)
        Me.txtObservacao.TabIndex = 9
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.SystemColors.Window
        Me.txtNome.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.ForeColor = System.Drawing.Color.Navy
        Me.txtNome.Location = New System.Drawing.Point(108, 127)
        Me.txtNome.MaxLength = 50
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(327, 21)
        Me.txtNome.TabIndex = 1
        Me.txtNome.Tag = "Required"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.ForeColor = System.Drawing.Color.Blue
        Me.label7.Location = New System.Drawing.Point(23, 97)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(47, 13)
        Me.label7.TabIndex = 84
        Me.label7.Text = "Código :"
        Me.label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.ForeColor = System.Drawing.Color.Blue
        Me.label3.Location = New System.Drawing.Point(28, 399)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(42, 13)
        Me.label3.TabIndex = 80
        Me.label3.Text = "Bairro :"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.ForeColor = System.Drawing.Color.Blue
        Me.label1.Location = New System.Drawing.Point(23, 128)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(41, 13)
        Me.label1.TabIndex = 77
        Me.label1.Text = "Nome :"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label15.ForeColor = System.Drawing.Color.Blue
        Me.label15.Location = New System.Drawing.Point(28, 300)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(59, 13)
        Me.label15.TabIndex = 90
        Me.label15.Text = "Endereço :"
        Me.label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label16.ForeColor = System.Drawing.Color.Blue
        Me.label16.Location = New System.Drawing.Point(28, 333)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(33, 13)
        Me.label16.TabIndex = 93
        Me.label16.Text = "CEP :"
        Me.label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label17.ForeColor = System.Drawing.Color.Blue
        Me.label17.Location = New System.Drawing.Point(28, 433)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(30, 13)
        Me.label17.TabIndex = 94
        Me.label17.Text = "Obs:"
        Me.label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(28, 366)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Estado :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboEstado
        '
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEstado.ForeColor = System.Drawing.Color.Navy
        Me.cboEstado.FormattingEnabled = True
        Me.cboEstado.Location = New System.Drawing.Point(99, 365)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.Size = New System.Drawing.Size(196, 21)
        Me.cboEstado.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(23, 221)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Contato :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtContato
        '
        Me.txtContato.BackColor = System.Drawing.SystemColors.Window
        Me.txtContato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContato.ForeColor = System.Drawing.Color.Navy
        Me.txtContato.Location = New System.Drawing.Point(108, 217)
        Me.txtContato.MaxLength = 20
        Me.txtContato.Name = "txtContato"
        Me.txtContato.Size = New System.Drawing.Size(327, 21)
        Me.txtContato.TabIndex = 4
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'btnLocalizar
        '
        Me.btnLocalizar.BackColor = System.Drawing.Color.Magenta
        Me.btnLocalizar.ForeColor = System.Drawing.Color.Magenta
        Me.btnLocalizar.Image = CType(resources.GetObject("btnLocalizar.Image"), System.Drawing.Image)
        Me.btnLocalizar.Location = New System.Drawing.Point(232, 97)
        Me.btnLocalizar.Name = "btnLocalizar"
        Me.btnLocalizar.Size = New System.Drawing.Size(21, 21)
        Me.btnLocalizar.TabIndex = 100
        Me.btnLocalizar.UseVisualStyleBackColor = False
        '
        'frmClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 524)
        Me.Controls.Add(Me.btnLocalizar)
        Me.Controls.Add(Me.cboEstado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.toolStrip1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Controls.Add(Me.statusStrip1)
        Me.Controls.Add(Me.label12)
        Me.Controls.Add(Me.txtContato)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCelular)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.txtTelefone)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.cboBairro)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.txtEndereco)
        Me.Controls.Add(Me.txtCep)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label15)
        Me.Controls.Add(Me.label16)
        Me.Controls.Add(Me.label17)
        Me.KeyPreview = True
        Me.Name = "frmClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
        Me.toolStrip1.ResumeLayout(False)
        Me.toolStrip1.PerformLayout()
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents toolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents toolStripNovo As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripEditar As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripDeletar As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents toolStripSalvar As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripCancelar As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents toolStripProcurar As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents toolStripSair As System.Windows.Forms.ToolStripButton
    Private WithEvents menuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuItemNew As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuItemEdit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents menuItemSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuItemCancel As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents menuItemSearch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents menuItemExit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents statusStrip1 As System.Windows.Forms.StatusStrip
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents txtCelular As System.Windows.Forms.TextBox
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents txtTelefone As System.Windows.Forms.TextBox
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents cboBairro As System.Windows.Forms.ComboBox
    Private WithEvents txtCodigo As System.Windows.Forms.TextBox
    Private WithEvents txtEndereco As System.Windows.Forms.TextBox
    Private WithEvents txtCep As System.Windows.Forms.TextBox
    Private WithEvents txtObservacao As System.Windows.Forms.TextBox
    Private WithEvents txtNome As System.Windows.Forms.TextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents label16 As System.Windows.Forms.Label
    Private WithEvents label17 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents cboEstado As System.Windows.Forms.ComboBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents txtContato As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnLocalizar As System.Windows.Forms.Button
End Class
