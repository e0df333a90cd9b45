Namespace Financeiro.NET
Partial Class frmLanctoPagarSimples
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanctoPagarSimples))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.grpPagto = New System.Windows.Forms.GroupBox()
        Me.txtIdBanco = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDigitoContaCorrente = New System.Windows.Forms.TextBox()
        Me.txtAgencia = New System.Windows.Forms.TextBox()
        Me.txtDescricaoContaCorrente = New System.Windows.Forms.TextBox()
        Me.txtDataBanco = New System.Windows.Forms.TextBox()
        Me.txtDescricaoBanco = New System.Windows.Forms.TextBox()
        Me.btLimparCC = New System.Windows.Forms.Button()
        Me.btPesqContaCorrente = New System.Windows.Forms.Button()
        Me.txtCodigoConta = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtpDataPagamento = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbTipoDocumento = New System.Windows.Forms.ComboBox()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescrFavorecido = New System.Windows.Forms.TextBox()
        Me.btLimparFavorecido = New System.Windows.Forms.Button()
        Me.btPesqFavorecido = New System.Windows.Forms.Button()
        Me.txtCodigoFavorecido = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDescrHistPadrao = New System.Windows.Forms.TextBox()
        Me.btLimparHP = New System.Windows.Forms.Button()
        Me.btPesqHP = New System.Windows.Forms.Button()
        Me.txtCodigoHistPadrao = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbTipoPagamento = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbTipoLancto = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpData = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lvRastreamento = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtContaContabil = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.BttContabilizacao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAnterior = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPesquisa = New System.Windows.Forms.ToolStripTextBox()
        Me.btProximo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoStringCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtCodigoCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtDescrCentroCusto = New System.Windows.Forms.TextBox()
        Me.btnAdicionarCentroCusto = New System.Windows.Forms.Button()
        Me.txtValorTotCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lvItemCentroCusto = New System.Windows.Forms.ListView()
        Me.ColumnHeader0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtValorCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btLimparCentroCusto = New System.Windows.Forms.Button()
        Me.btPesqCentroCusto = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.grpPagto.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 584)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(609, 22)
        Me.StatusStrip1.TabIndex = 24
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(9, 79)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(601, 335)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.grpDados)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(593, 307)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados"
        '
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.grpPagto)
        Me.grpDados.Controls.Add(Me.Label7)
        Me.grpDados.Controls.Add(Me.cbTipoDocumento)
        Me.grpDados.Controls.Add(Me.txtNumeroDocumento)
        Me.grpDados.Controls.Add(Me.Label2)
        Me.grpDados.Controls.Add(Me.txtDescrFavorecido)
        Me.grpDados.Controls.Add(Me.btLimparFavorecido)
        Me.grpDados.Controls.Add(Me.btPesqFavorecido)
        Me.grpDados.Controls.Add(Me.txtCodigoFavorecido)
        Me.grpDados.Controls.Add(Me.Label13)
        Me.grpDados.Controls.Add(Me.txtDescrHistPadrao)
        Me.grpDados.Controls.Add(Me.btLimparHP)
        Me.grpDados.Controls.Add(Me.btPesqHP)
        Me.grpDados.Controls.Add(Me.txtCodigoHistPadrao)
        Me.grpDados.Controls.Add(Me.Label9)
        Me.grpDados.Controls.Add(Me.txtValor)
        Me.grpDados.Controls.Add(Me.Label8)
        Me.grpDados.Controls.Add(Me.cmbTipoPagamento)
        Me.grpDados.Controls.Add(Me.Label6)
        Me.grpDados.Controls.Add(Me.cmbTipoLancto)
        Me.grpDados.Controls.Add(Me.Label5)
        Me.grpDados.Controls.Add(Me.dtpData)
        Me.grpDados.Controls.Add(Me.Label4)
        Me.grpDados.Controls.Add(Me.txtCodigo)
        Me.grpDados.Controls.Add(Me.Label1)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(6, 3)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(581, 289)
        Me.grpDados.TabIndex = 1
        Me.grpDados.TabStop = False
        '
        'grpPagto
        '
        Me.grpPagto.Controls.Add(Me.txtIdBanco)
        Me.grpPagto.Controls.Add(Me.Label16)
        Me.grpPagto.Controls.Add(Me.Label15)
        Me.grpPagto.Controls.Add(Me.txtDigitoContaCorrente)
        Me.grpPagto.Controls.Add(Me.txtAgencia)
        Me.grpPagto.Controls.Add(Me.txtDescricaoContaCorrente)
        Me.grpPagto.Controls.Add(Me.txtDataBanco)
        Me.grpPagto.Controls.Add(Me.txtDescricaoBanco)
        Me.grpPagto.Controls.Add(Me.btLimparCC)
        Me.grpPagto.Controls.Add(Me.btPesqContaCorrente)
        Me.grpPagto.Controls.Add(Me.txtCodigoConta)
        Me.grpPagto.Controls.Add(Me.Label12)
        Me.grpPagto.Controls.Add(Me.Label11)
        Me.grpPagto.Controls.Add(Me.dtpDataPagamento)
        Me.grpPagto.Controls.Add(Me.Label10)
        Me.grpPagto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPagto.Location = New System.Drawing.Point(7, 181)
        Me.grpPagto.Name = "grpPagto"
        Me.grpPagto.Size = New System.Drawing.Size(568, 94)
        Me.grpPagto.TabIndex = 15
        Me.grpPagto.TabStop = False
        Me.grpPagto.Text = "Dados de Pagamento"
        '
        'txtIdBanco
        '
        Me.txtIdBanco.Enabled = False
        Me.txtIdBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdBanco.Location = New System.Drawing.Point(6, 52)
        Me.txtIdBanco.Name = "txtIdBanco"
        Me.txtIdBanco.ReadOnly = True
        Me.txtIdBanco.Size = New System.Drawing.Size(27, 23)
        Me.txtIdBanco.TabIndex = 788
        Me.txtIdBanco.TabStop = False
        Me.txtIdBanco.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(252, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 15)
        Me.Label16.TabIndex = 787
        Me.Label16.Text = "Conta"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(191, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 13)
        Me.Label15.TabIndex = 786
        Me.Label15.Text = "Agência"
        '
        'txtDigitoContaCorrente
        '
        Me.txtDigitoContaCorrente.Enabled = False
        Me.txtDigitoContaCorrente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDigitoContaCorrente.Location = New System.Drawing.Point(346, 51)
        Me.txtDigitoContaCorrente.Name = "txtDigitoContaCorrente"
        Me.txtDigitoContaCorrente.ReadOnly = True
        Me.txtDigitoContaCorrente.Size = New System.Drawing.Size(27, 23)
        Me.txtDigitoContaCorrente.TabIndex = 785
        Me.txtDigitoContaCorrente.TabStop = False
        '
        'txtAgencia
        '
        Me.txtAgencia.Enabled = False
        Me.txtAgencia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgencia.Location = New System.Drawing.Point(189, 51)
        Me.txtAgencia.Name = "txtAgencia"
        Me.txtAgencia.ReadOnly = True
        Me.txtAgencia.Size = New System.Drawing.Size(50, 23)
        Me.txtAgencia.TabIndex = 784
        Me.txtAgencia.TabStop = False
        '
        'txtDescricaoContaCorrente
        '
        Me.txtDescricaoContaCorrente.Enabled = False
        Me.txtDescricaoContaCorrente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoContaCorrente.Location = New System.Drawing.Point(244, 51)
        Me.txtDescricaoContaCorrente.Name = "txtDescricaoContaCorrente"
        Me.txtDescricaoContaCorrente.ReadOnly = True
        Me.txtDescricaoContaCorrente.Size = New System.Drawing.Size(100, 23)
        Me.txtDescricaoContaCorrente.TabIndex = 783
        Me.txtDescricaoContaCorrente.TabStop = False
        '
        'txtDataBanco
        '
        Me.txtDataBanco.AccessibleDescription = ""
        Me.txtDataBanco.Enabled = False
        Me.txtDataBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataBanco.Location = New System.Drawing.Point(379, 23)
        Me.txtDataBanco.Name = "txtDataBanco"
        Me.txtDataBanco.Size = New System.Drawing.Size(99, 23)
        Me.txtDataBanco.TabIndex = 782
        '
        'txtDescricaoBanco
        '
        Me.txtDescricaoBanco.Enabled = False
        Me.txtDescricaoBanco.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoBanco.Location = New System.Drawing.Point(379, 51)
        Me.txtDescricaoBanco.Name = "txtDescricaoBanco"
        Me.txtDescricaoBanco.ReadOnly = True
        Me.txtDescricaoBanco.Size = New System.Drawing.Size(183, 23)
        Me.txtDescricaoBanco.TabIndex = 22
        Me.txtDescricaoBanco.TabStop = False
        '
        'btLimparCC
        '
        Me.btLimparCC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparCC.Image = My.Resources.Resources.remove1
        Me.btLimparCC.Location = New System.Drawing.Point(159, 51)
        Me.btLimparCC.Name = "btLimparCC"
        Me.btLimparCC.Size = New System.Drawing.Size(23, 23)
        Me.btLimparCC.TabIndex = 19
        Me.btLimparCC.TabStop = False
        Me.btLimparCC.UseVisualStyleBackColor = True
        '
        'btPesqContaCorrente
        '
        Me.btPesqContaCorrente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqContaCorrente.Image = My.Resources.Resources.search1
        Me.btPesqContaCorrente.Location = New System.Drawing.Point(136, 51)
        Me.btPesqContaCorrente.Name = "btPesqContaCorrente"
        Me.btPesqContaCorrente.Size = New System.Drawing.Size(23, 23)
        Me.btPesqContaCorrente.TabIndex = 18
        Me.btPesqContaCorrente.TabStop = False
        Me.btPesqContaCorrente.UseVisualStyleBackColor = True
        '
        'txtCodigoConta
        '
        Me.txtCodigoConta.AccessibleDescription = "Código do Banco"
        Me.txtCodigoConta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoConta.Location = New System.Drawing.Point(80, 51)
        Me.txtCodigoConta.Name = "txtCodigoConta"
        Me.txtCodigoConta.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoConta.TabIndex = 17
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(31, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 15)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Banco:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(317, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 15)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Dt Banco:"
        '
        'dtpDataPagamento
        '
        Me.dtpDataPagamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataPagamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataPagamento.Location = New System.Drawing.Point(80, 22)
        Me.dtpDataPagamento.Name = "dtpDataPagamento"
        Me.dtpDataPagamento.Size = New System.Drawing.Size(85, 23)
        Me.dtpDataPagamento.TabIndex = 15
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Data Pagto:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 15)
        Me.Label7.TabIndex = 1113
        Me.Label7.Text = "Tipo Doc.:"
        '
        'cbTipoDocumento
        '
        Me.cbTipoDocumento.AccessibleDescription = "Tipo Documento"
        Me.cbTipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoDocumento.DropDownWidth = 196
        Me.cbTipoDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoDocumento.FormattingEnabled = True
        Me.cbTipoDocumento.Location = New System.Drawing.Point(80, 108)
        Me.cbTipoDocumento.Name = "cbTipoDocumento"
        Me.cbTipoDocumento.Size = New System.Drawing.Size(196, 23)
        Me.cbTipoDocumento.TabIndex = 9
        Me.cbTipoDocumento.TabStop = False
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.AccessibleDescription = "Nº Documento"
        Me.txtNumeroDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(232, 22)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(212, 23)
        Me.txtNumeroDocumento.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(136, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 15)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Nº Documento:"
        '
        'txtDescrFavorecido
        '
        Me.txtDescrFavorecido.Enabled = False
        Me.txtDescrFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrFavorecido.Location = New System.Drawing.Point(185, 51)
        Me.txtDescrFavorecido.Name = "txtDescrFavorecido"
        Me.txtDescrFavorecido.ReadOnly = True
        Me.txtDescrFavorecido.Size = New System.Drawing.Size(390, 23)
        Me.txtDescrFavorecido.TabIndex = 6
        Me.txtDescrFavorecido.TabStop = False
        '
        'btLimparFavorecido
        '
        Me.btLimparFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparFavorecido.Image = My.Resources.Resources.remove1
        Me.btLimparFavorecido.Location = New System.Drawing.Point(156, 50)
        Me.btLimparFavorecido.Name = "btLimparFavorecido"
        Me.btLimparFavorecido.Size = New System.Drawing.Size(24, 24)
        Me.btLimparFavorecido.TabIndex = 5
        Me.btLimparFavorecido.TabStop = False
        Me.btLimparFavorecido.UseVisualStyleBackColor = True
        '
        'btPesqFavorecido
        '
        Me.btPesqFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqFavorecido.Image = My.Resources.Resources.search1
        Me.btPesqFavorecido.Location = New System.Drawing.Point(133, 50)
        Me.btPesqFavorecido.Name = "btPesqFavorecido"
        Me.btPesqFavorecido.Size = New System.Drawing.Size(24, 24)
        Me.btPesqFavorecido.TabIndex = 4
        Me.btPesqFavorecido.TabStop = False
        Me.btPesqFavorecido.UseVisualStyleBackColor = True
        '
        'txtCodigoFavorecido
        '
        Me.txtCodigoFavorecido.AccessibleDescription = "Código do Favorecido"
        Me.txtCodigoFavorecido.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoFavorecido.Location = New System.Drawing.Point(80, 50)
        Me.txtCodigoFavorecido.Name = "txtCodigoFavorecido"
        Me.txtCodigoFavorecido.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoFavorecido.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 53)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 15)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Favorecido:"
        '
        'txtDescrHistPadrao
        '
        Me.txtDescrHistPadrao.AccessibleDescription = "Histórico"
        Me.txtDescrHistPadrao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrHistPadrao.Location = New System.Drawing.Point(180, 137)
        Me.txtDescrHistPadrao.Multiline = True
        Me.txtDescrHistPadrao.Name = "txtDescrHistPadrao"
        Me.txtDescrHistPadrao.Size = New System.Drawing.Size(395, 38)
        Me.txtDescrHistPadrao.TabIndex = 14
        '
        'btLimparHP
        '
        Me.btLimparHP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparHP.Image = My.Resources.Resources.remove1
        Me.btLimparHP.Location = New System.Drawing.Point(156, 137)
        Me.btLimparHP.Name = "btLimparHP"
        Me.btLimparHP.Size = New System.Drawing.Size(23, 23)
        Me.btLimparHP.TabIndex = 13
        Me.btLimparHP.TabStop = False
        Me.btLimparHP.UseVisualStyleBackColor = True
        '
        'btPesqHP
        '
        Me.btPesqHP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqHP.Image = My.Resources.Resources.search1
        Me.btPesqHP.Location = New System.Drawing.Point(133, 137)
        Me.btPesqHP.Name = "btPesqHP"
        Me.btPesqHP.Size = New System.Drawing.Size(23, 23)
        Me.btPesqHP.TabIndex = 12
        Me.btPesqHP.TabStop = False
        Me.btPesqHP.UseVisualStyleBackColor = True
        '
        'txtCodigoHistPadrao
        '
        Me.txtCodigoHistPadrao.AccessibleDescription = "Histórico Padrão"
        Me.txtCodigoHistPadrao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoHistPadrao.Location = New System.Drawing.Point(80, 137)
        Me.txtCodigoHistPadrao.Name = "txtCodigoHistPadrao"
        Me.txtCodigoHistPadrao.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoHistPadrao.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(21, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Histórico:"
        '
        'txtValor
        '
        Me.txtValor.AccessibleDescription = "Valor"
        Me.txtValor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(386, 108)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(107, 23)
        Me.txtValor.TabIndex = 10
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(352, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 15)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Valor:"
        '
        'cmbTipoPagamento
        '
        Me.cmbTipoPagamento.AccessibleDescription = "Tipo de Pagamento"
        Me.cmbTipoPagamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPagamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoPagamento.FormattingEnabled = True
        Me.cmbTipoPagamento.Location = New System.Drawing.Point(386, 79)
        Me.cmbTipoPagamento.Name = "cmbTipoPagamento"
        Me.cmbTipoPagamento.Size = New System.Drawing.Size(189, 23)
        Me.cmbTipoPagamento.TabIndex = 8
        Me.cmbTipoPagamento.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(282, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 15)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Tipo Pagamento:"
        '
        'cmbTipoLancto
        '
        Me.cmbTipoLancto.AccessibleDescription = "Tipo de Lançamento"
        Me.cmbTipoLancto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoLancto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipoLancto.FormattingEnabled = True
        Me.cmbTipoLancto.Location = New System.Drawing.Point(80, 79)
        Me.cmbTipoLancto.Name = "cmbTipoLancto"
        Me.cmbTipoLancto.Size = New System.Drawing.Size(196, 23)
        Me.cmbTipoLancto.TabIndex = 7
        Me.cmbTipoLancto.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 15)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Tipo Lancto:"
        '
        'dtpData
        '
        Me.dtpData.AccessibleDescription = "Data do Lançamento"
        Me.dtpData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpData.Location = New System.Drawing.Point(490, 22)
        Me.dtpData.Name = "dtpData"
        Me.dtpData.Size = New System.Drawing.Size(85, 23)
        Me.dtpData.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(450, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Data:"
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(80, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigo.TabIndex = 1111
        Me.txtCodigo.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.lvRastreamento)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(593, 307)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Históricos"
        '
        'lvRastreamento
        '
        Me.lvRastreamento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvRastreamento.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader8})
        Me.lvRastreamento.FullRowSelect = True
        Me.lvRastreamento.GridLines = True
        Me.lvRastreamento.HideSelection = False
        Me.lvRastreamento.Location = New System.Drawing.Point(1, 11)
        Me.lvRastreamento.MultiSelect = False
        Me.lvRastreamento.Name = "lvRastreamento"
        Me.lvRastreamento.Size = New System.Drawing.Size(590, 285)
        Me.lvRastreamento.TabIndex = 50
        Me.lvRastreamento.UseCompatibleStateImageBehavior = False
        Me.lvRastreamento.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Data/Hora"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Responsável"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Descrição"
        Me.ColumnHeader8.Width = 700
        '
        'txtContaContabil
        '
        Me.txtContaContabil.AccessibleDescription = ""
        Me.txtContaContabil.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabil.Location = New System.Drawing.Point(623, 442)
        Me.txtContaContabil.Name = "txtContaContabil"
        Me.txtContaContabil.Size = New System.Drawing.Size(62, 23)
        Me.txtContaContabil.TabIndex = 2222224
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.btPesquisar, Me.BttContabilizacao, Me.ToolStripSeparator3, Me.btAnterior, Me.txtCodigoPesquisa, Me.btProximo, Me.ToolStripSeparator2, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(609, 54)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNovo
        '
        Me.btNovo.Image = My.Resources.Resources.add
        Me.btNovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Size = New System.Drawing.Size(40, 51)
        Me.btNovo.Text = "&Novo"
        Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btSalvar
        '
        Me.btSalvar.Image = My.Resources.Resources.accept
        Me.btSalvar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "&Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btExcluir
        '
        Me.btExcluir.Image = My.Resources.Resources.remove
        Me.btExcluir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(46, 51)
        Me.btExcluir.Text = "&Excluir"
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.windows
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(46, 51)
        Me.ToolStripButton1.Text = "&Copiar"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'btPesquisar
        '
        Me.btPesquisar.Image = My.Resources.Resources.search
        Me.btPesquisar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPesquisar.Name = "btPesquisar"
        Me.btPesquisar.Size = New System.Drawing.Size(61, 51)
        Me.btPesquisar.Text = "&Pesquisar"
        Me.btPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttContabilizacao
        '
        Me.BttContabilizacao.AccessibleDescription = "Contabilização"
        Me.BttContabilizacao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BttContabilizacao.Image = CType(resources.GetObject("BttContabilizacao.Image"), System.Drawing.Image)
        Me.BttContabilizacao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BttContabilizacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttContabilizacao.Name = "BttContabilizacao"
        Me.BttContabilizacao.Size = New System.Drawing.Size(89, 51)
        Me.BttContabilizacao.Text = "Contabilização"
        Me.BttContabilizacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'btAnterior
        '
        Me.btAnterior.Image = CType(resources.GetObject("btAnterior.Image"), System.Drawing.Image)
        Me.btAnterior.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btAnterior.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAnterior.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAnterior.Name = "btAnterior"
        Me.btAnterior.Size = New System.Drawing.Size(54, 51)
        Me.btAnterior.Text = "&Anterior"
        Me.btAnterior.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btAnterior.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtCodigoPesquisa
        '
        Me.txtCodigoPesquisa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodigoPesquisa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtCodigoPesquisa.MaxLength = 666
        Me.txtCodigoPesquisa.Name = "txtCodigoPesquisa"
        Me.txtCodigoPesquisa.Size = New System.Drawing.Size(65, 54)
        Me.txtCodigoPesquisa.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btProximo
        '
        Me.btProximo.Image = CType(resources.GetObject("btProximo.Image"), System.Drawing.Image)
        Me.btProximo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btProximo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btProximo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btProximo.Name = "btProximo"
        Me.btProximo.Size = New System.Drawing.Size(56, 51)
        Me.btProximo.Text = "P&róximo"
        Me.btProximo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btProximo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'btFechar
        '
        Me.btFechar.Image = My.Resources.Resources.home
        Me.btFechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "&Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(547, 12)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.ReadOnly = True
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoPrincipal.TabIndex = 27
        Me.txtCodigoPrincipal.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LblStatus)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(486, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(112, 37)
        Me.GroupBox5.TabIndex = 10030
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Status"
        '
        'LblStatus
        '
        Me.LblStatus.AutoSize = True
        Me.LblStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStatus.Location = New System.Drawing.Point(26, 19)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(0, 15)
        Me.LblStatus.TabIndex = 28
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCodigoStringCentroCusto)
        Me.GroupBox1.Controls.Add(Me.txtCodigoCentroCusto)
        Me.GroupBox1.Controls.Add(Me.txtDescrCentroCusto)
        Me.GroupBox1.Controls.Add(Me.btnAdicionarCentroCusto)
        Me.GroupBox1.Controls.Add(Me.txtValorTotCentroCusto)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.lvItemCentroCusto)
        Me.GroupBox1.Controls.Add(Me.txtValorCentroCusto)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.btLimparCentroCusto)
        Me.GroupBox1.Controls.Add(Me.btPesqCentroCusto)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 416)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(597, 179)
        Me.GroupBox1.TabIndex = 10031
        Me.GroupBox1.TabStop = False
        '
        'txtCodigoStringCentroCusto
        '
        Me.txtCodigoStringCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoStringCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoStringCentroCusto.Location = New System.Drawing.Point(111, 21)
        Me.txtCodigoStringCentroCusto.Name = "txtCodigoStringCentroCusto"
        Me.txtCodigoStringCentroCusto.Size = New System.Drawing.Size(126, 23)
        Me.txtCodigoStringCentroCusto.TabIndex = 20
        '
        'txtCodigoCentroCusto
        '
        Me.txtCodigoCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCentroCusto.Location = New System.Drawing.Point(111, 51)
        Me.txtCodigoCentroCusto.Name = "txtCodigoCentroCusto"
        Me.txtCodigoCentroCusto.ReadOnly = True
        Me.txtCodigoCentroCusto.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoCentroCusto.TabIndex = 433
        Me.txtCodigoCentroCusto.TabStop = False
        '
        'txtDescrCentroCusto
        '
        Me.txtDescrCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrCentroCusto.Location = New System.Drawing.Point(167, 51)
        Me.txtDescrCentroCusto.Name = "txtDescrCentroCusto"
        Me.txtDescrCentroCusto.ReadOnly = True
        Me.txtDescrCentroCusto.Size = New System.Drawing.Size(280, 23)
        Me.txtDescrCentroCusto.TabIndex = 434
        Me.txtDescrCentroCusto.TabStop = False
        '
        'btnAdicionarCentroCusto
        '
        Me.btnAdicionarCentroCusto.AccessibleDescription = "Adicionar na Lista"
        Me.btnAdicionarCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionarCentroCusto.Image = My.Resources.Resources.add
        Me.btnAdicionarCentroCusto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdicionarCentroCusto.Location = New System.Drawing.Point(460, 37)
        Me.btnAdicionarCentroCusto.Name = "btnAdicionarCentroCusto"
        Me.btnAdicionarCentroCusto.Size = New System.Drawing.Size(114, 48)
        Me.btnAdicionarCentroCusto.TabIndex = 23
        Me.btnAdicionarCentroCusto.Text = "&Adicionar"
        Me.btnAdicionarCentroCusto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdicionarCentroCusto.UseVisualStyleBackColor = True
        '
        'txtValorTotCentroCusto
        '
        Me.txtValorTotCentroCusto.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorTotCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotCentroCusto.Location = New System.Drawing.Point(460, 143)
        Me.txtValorTotCentroCusto.MaxLength = 50
        Me.txtValorTotCentroCusto.Name = "txtValorTotCentroCusto"
        Me.txtValorTotCentroCusto.ReadOnly = True
        Me.txtValorTotCentroCusto.Size = New System.Drawing.Size(114, 23)
        Me.txtValorTotCentroCusto.TabIndex = 432
        Me.txtValorTotCentroCusto.TabStop = False
        Me.txtValorTotCentroCusto.Tag = ""
        Me.txtValorTotCentroCusto.Text = "0,00"
        Me.txtValorTotCentroCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(457, 125)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 15)
        Me.Label19.TabIndex = 431
        Me.Label19.Tag = ""
        Me.Label19.Text = "Total:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvItemCentroCusto
        '
        Me.lvItemCentroCusto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader0, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvItemCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItemCentroCusto.FullRowSelect = True
        Me.lvItemCentroCusto.HideSelection = False
        Me.lvItemCentroCusto.Location = New System.Drawing.Point(17, 80)
        Me.lvItemCentroCusto.MultiSelect = False
        Me.lvItemCentroCusto.Name = "lvItemCentroCusto"
        Me.lvItemCentroCusto.Size = New System.Drawing.Size(430, 87)
        Me.lvItemCentroCusto.TabIndex = 428
        Me.lvItemCentroCusto.UseCompatibleStateImageBehavior = False
        Me.lvItemCentroCusto.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader0
        '
        Me.ColumnHeader0.Text = "IdCentroCusto"
        Me.ColumnHeader0.Width = 0
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Centro de Custo"
        Me.ColumnHeader4.Width = 120
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Descrição"
        Me.ColumnHeader5.Width = 200
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Valor"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Conta Contabil"
        Me.ColumnHeader7.Width = 200
        '
        'txtValorCentroCusto
        '
        Me.txtValorCentroCusto.AccessibleDescription = "Valor Centro Custo"
        Me.txtValorCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorCentroCusto.Location = New System.Drawing.Point(337, 21)
        Me.txtValorCentroCusto.Name = "txtValorCentroCusto"
        Me.txtValorCentroCusto.Size = New System.Drawing.Size(107, 23)
        Me.txtValorCentroCusto.TabIndex = 22
        Me.txtValorCentroCusto.Text = "0,00"
        Me.txtValorCentroCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(294, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 15)
        Me.Label20.TabIndex = 430
        Me.Label20.Text = "Valor:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(14, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 15)
        Me.Label21.TabIndex = 429
        Me.Label21.Text = "Centro de Custo:"
        '
        'btLimparCentroCusto
        '
        Me.btLimparCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparCentroCusto.Image = My.Resources.Resources.remove1
        Me.btLimparCentroCusto.Location = New System.Drawing.Point(265, 21)
        Me.btLimparCentroCusto.Name = "btLimparCentroCusto"
        Me.btLimparCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btLimparCentroCusto.TabIndex = 24
        Me.btLimparCentroCusto.TabStop = False
        Me.btLimparCentroCusto.UseVisualStyleBackColor = True
        '
        'btPesqCentroCusto
        '
        Me.btPesqCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqCentroCusto.Image = My.Resources.Resources.search1
        Me.btPesqCentroCusto.Location = New System.Drawing.Point(240, 21)
        Me.btPesqCentroCusto.Name = "btPesqCentroCusto"
        Me.btPesqCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btPesqCentroCusto.TabIndex = 21
        Me.btPesqCentroCusto.TabStop = False
        Me.btPesqCentroCusto.UseVisualStyleBackColor = True
        '
        'frmLanctoPagarSimples
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 606)
        Me.Controls.Add(Me.txtContaContabil)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLanctoPagarSimples"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lançamento Simples ( Saída )"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.grpPagto.ResumeLayout(False)
        Me.grpPagto.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
