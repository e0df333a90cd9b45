Namespace Financeiro.NET
Partial Class frmLanctoPagar
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanctoPagar))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btLocalizarContrato = New System.Windows.Forms.Button()
        Me.chkContabilAuto = New System.Windows.Forms.CheckBox()
        Me.txtContaContabil = New System.Windows.Forms.TextBox()
        Me.txtNumeroContrato = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpDataEmissao = New Apoio.UI.DateTimePickerEx()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpDataLancamento = New Apoio.UI.DateTimePickerEx()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbTipoDocumento = New System.Windows.Forms.ComboBox()
        Me.txtComplementoHistorico = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricaoHistorico = New System.Windows.Forms.TextBox()
        Me.btLimparHistorico = New System.Windows.Forms.Button()
        Me.btLocalizarHistorico = New System.Windows.Forms.Button()
        Me.txtCodigoHistorico = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btLimparFornecedor = New System.Windows.Forms.Button()
        Me.btLocalizarFornecedor = New System.Windows.Forms.Button()
        Me.txtDescricaoFornecedor = New System.Windows.Forms.TextBox()
        Me.txtCodigoFornecedor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.openFile = New System.Windows.Forms.OpenFileDialog()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btPesquisaArq = New System.Windows.Forms.Button()
        Me.btSalvarArq = New System.Windows.Forms.Button()
        Me.lvArquivos = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtCodigoStringCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtValorTotCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnAdicionarCentroCusto = New System.Windows.Forms.Button()
        Me.lvItemCentroCusto = New System.Windows.Forms.ListView()
        Me.ColumnHeader0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtValorCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtCodigoCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtDescrCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btLimparCentroCusto = New System.Windows.Forms.Button()
        Me.btPesqCentroCusto = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtParcela = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtInterDias = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnAdicionarVenc = New System.Windows.Forms.Button()
        Me.txtValorTotVenc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lvItemVenc = New System.Windows.Forms.ListView()
        Me.lvDataVenc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvNumDocumento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Aprovado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtValorVenc = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpDataVencimento = New Apoio.UI.DateTimePickerEx()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtSomar_Subtrair = New System.Windows.Forms.TextBox()
        Me.txtValorTotCusto = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.lvItem = New System.Windows.Forms.ListView()
        Me.colCodCusto = New System.Windows.Forms.ColumnHeader()
        Me.colCusto = New System.Windows.Forms.ColumnHeader()
        Me.colValor = New System.Windows.Forms.ColumnHeader()
        Me.colSomar_Subtrair = New System.Windows.Forms.ColumnHeader()
        Me.txtValorCusto = New System.Windows.Forms.TextBox()
        Me.txtDescCusto = New System.Windows.Forms.TextBox()
        Me.txtCodCusto = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btLimparTipoCusto = New System.Windows.Forms.Button()
        Me.btLocalizarTipoCusto = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtValorDif = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDifAliq = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtdescicms = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txticms = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtchave = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtcfop = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtserie = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.lvListaContasPagar = New System.Windows.Forms.ListView()
        Me.IdLancamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dtPagamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsNumDocumento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsHistorico = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValorAdiant = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsFornecedor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.lvRastreamento = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblOrigem = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripEx1 = New ToolStripEx()
        Me.BttNovo = New System.Windows.Forms.ToolStripButton()
        Me.BttSalvar = New System.Windows.Forms.ToolStripButton()
        Me.BttExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.BttPagamento = New System.Windows.Forms.ToolStripButton()
        Me.BttContabilizacao = New System.Windows.Forms.ToolStripButton()
        Me.BttReplicar = New System.Windows.Forms.ToolStripButton()
        Me.btAnterior = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPesquisa = New System.Windows.Forms.ToolStripTextBox()
        Me.btProximo = New System.Windows.Forms.ToolStripButton()
        Me.BttFecha = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btLocalizarContrato)
        Me.GroupBox1.Controls.Add(Me.chkContabilAuto)
        Me.GroupBox1.Controls.Add(Me.txtContaContabil)
        Me.GroupBox1.Controls.Add(Me.txtNumeroContrato)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.dtpDataEmissao)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtpDataLancamento)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtNumeroDocumento)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cbTipoDocumento)
        Me.GroupBox1.Controls.Add(Me.txtComplementoHistorico)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDescricaoHistorico)
        Me.GroupBox1.Controls.Add(Me.btLimparHistorico)
        Me.GroupBox1.Controls.Add(Me.btLocalizarHistorico)
        Me.GroupBox1.Controls.Add(Me.txtCodigoHistorico)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btLimparFornecedor)
        Me.GroupBox1.Controls.Add(Me.btLocalizarFornecedor)
        Me.GroupBox1.Controls.Add(Me.txtDescricaoFornecedor)
        Me.GroupBox1.Controls.Add(Me.txtCodigoFornecedor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(15, 3, 15, 7)
        Me.GroupBox1.Size = New System.Drawing.Size(652, 173)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados do Lançamento"
        '
        'btLocalizarContrato
        '
        Me.btLocalizarContrato.Image = CType(resources.GetObject("btLocalizarContrato.Image"), System.Drawing.Image)
        Me.btLocalizarContrato.Location = New System.Drawing.Point(622, 50)
        Me.btLocalizarContrato.Name = "btLocalizarContrato"
        Me.btLocalizarContrato.Size = New System.Drawing.Size(25, 24)
        Me.btLocalizarContrato.TabIndex = 6
        Me.btLocalizarContrato.TabStop = False
        Me.btLocalizarContrato.UseVisualStyleBackColor = True
        '
        'chkContabilAuto
        '
        Me.chkContabilAuto.AutoSize = True
        Me.chkContabilAuto.Checked = True
        Me.chkContabilAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContabilAuto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContabilAuto.Location = New System.Drawing.Point(463, 142)
        Me.chkContabilAuto.Name = "chkContabilAuto"
        Me.chkContabilAuto.Size = New System.Drawing.Size(172, 19)
        Me.chkContabilAuto.TabIndex = 15
        Me.chkContabilAuto.Text = "Contabilização Automática"
        Me.chkContabilAuto.UseVisualStyleBackColor = True
        '
        'txtContaContabil
        '
        Me.txtContaContabil.AccessibleDescription = ""
        Me.txtContaContabil.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContaContabil.Location = New System.Drawing.Point(684, 80)
        Me.txtContaContabil.Name = "txtContaContabil"
        Me.txtContaContabil.Size = New System.Drawing.Size(71, 23)
        Me.txtContaContabil.TabIndex = 10017
        Me.txtContaContabil.Visible = False
        '
        'txtNumeroContrato
        '
        Me.txtNumeroContrato.AccessibleDescription = "Nº Contrato"
        Me.txtNumeroContrato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroContrato.Location = New System.Drawing.Point(521, 51)
        Me.txtNumeroContrato.Name = "txtNumeroContrato"
        Me.txtNumeroContrato.Size = New System.Drawing.Size(99, 23)
        Me.txtNumeroContrato.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(441, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 15)
        Me.Label9.TabIndex = 10003
        Me.Label9.Text = "Nº Contrato:"
        '
        'dtpDataEmissao
        '
        Me.dtpDataEmissao.AccessibleDescription = "Data Emissão"
        Me.dtpDataEmissao.CustomFormat = ""
        Me.dtpDataEmissao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataEmissao.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataEmissao.Location = New System.Drawing.Point(313, 51)
        Me.dtpDataEmissao.Name = "dtpDataEmissao"
        Me.dtpDataEmissao.Size = New System.Drawing.Size(106, 23)
        Me.dtpDataEmissao.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(227, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 15)
        Me.Label8.TabIndex = 10001
        Me.Label8.Text = "Data Emissão:"
        '
        'dtpDataLancamento
        '
        Me.dtpDataLancamento.AccessibleDescription = "Data Lançamento"
        Me.dtpDataLancamento.CustomFormat = ""
        Me.dtpDataLancamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataLancamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataLancamento.Location = New System.Drawing.Point(90, 51)
        Me.dtpDataLancamento.Name = "dtpDataLancamento"
        Me.dtpDataLancamento.Size = New System.Drawing.Size(105, 23)
        Me.dtpDataLancamento.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Data Lancto:"
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.AccessibleDescription = "Nº Documento"
        Me.txtNumeroDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(521, 22)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(126, 23)
        Me.txtNumeroDocumento.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(425, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Nº Documento:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(163, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Tipo Doc.:"
        '
        'cbTipoDocumento
        '
        Me.cbTipoDocumento.AccessibleDescription = "Tipo Documento"
        Me.cbTipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoDocumento.DropDownWidth = 196
        Me.cbTipoDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoDocumento.FormattingEnabled = True
        Me.cbTipoDocumento.Location = New System.Drawing.Point(230, 22)
        Me.cbTipoDocumento.Name = "cbTipoDocumento"
        Me.cbTipoDocumento.Size = New System.Drawing.Size(189, 23)
        Me.cbTipoDocumento.TabIndex = 1
        '
        'txtComplementoHistorico
        '
        Me.txtComplementoHistorico.AccessibleDescription = "Complemento"
        Me.txtComplementoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplementoHistorico.Location = New System.Drawing.Point(90, 138)
        Me.txtComplementoHistorico.Name = "txtComplementoHistorico"
        Me.txtComplementoHistorico.Size = New System.Drawing.Size(344, 23)
        Me.txtComplementoHistorico.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = "Complemento"
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(37, 141)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 15)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Compl.:"
        '
        'txtDescricaoHistorico
        '
        Me.txtDescricaoHistorico.AccessibleDescription = "Histórico"
        Me.txtDescricaoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoHistorico.Location = New System.Drawing.Point(201, 109)
        Me.txtDescricaoHistorico.Name = "txtDescricaoHistorico"
        Me.txtDescricaoHistorico.Size = New System.Drawing.Size(446, 23)
        Me.txtDescricaoHistorico.TabIndex = 13
        '
        'btLimparHistorico
        '
        Me.btLimparHistorico.Image = CType(resources.GetObject("btLimparHistorico.Image"), System.Drawing.Image)
        Me.btLimparHistorico.Location = New System.Drawing.Point(170, 108)
        Me.btLimparHistorico.Name = "btLimparHistorico"
        Me.btLimparHistorico.Size = New System.Drawing.Size(25, 25)
        Me.btLimparHistorico.TabIndex = 12
        Me.btLimparHistorico.TabStop = False
        Me.btLimparHistorico.UseVisualStyleBackColor = True
        '
        'btLocalizarHistorico
        '
        Me.btLocalizarHistorico.Image = CType(resources.GetObject("btLocalizarHistorico.Image"), System.Drawing.Image)
        Me.btLocalizarHistorico.Location = New System.Drawing.Point(146, 108)
        Me.btLocalizarHistorico.Name = "btLocalizarHistorico"
        Me.btLocalizarHistorico.Size = New System.Drawing.Size(25, 25)
        Me.btLocalizarHistorico.TabIndex = 11
        Me.btLocalizarHistorico.TabStop = False
        Me.btLocalizarHistorico.UseVisualStyleBackColor = True
        '
        'txtCodigoHistorico
        '
        Me.txtCodigoHistorico.AccessibleDescription = "Código Histórico"
        Me.txtCodigoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoHistorico.Location = New System.Drawing.Point(90, 109)
        Me.txtCodigoHistorico.Name = "txtCodigoHistorico"
        Me.txtCodigoHistorico.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoHistorico.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 15)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Histórico:"
        '
        'btLimparFornecedor
        '
        Me.btLimparFornecedor.Image = CType(resources.GetObject("btLimparFornecedor.Image"), System.Drawing.Image)
        Me.btLimparFornecedor.Location = New System.Drawing.Point(170, 80)
        Me.btLimparFornecedor.Name = "btLimparFornecedor"
        Me.btLimparFornecedor.Size = New System.Drawing.Size(25, 25)
        Me.btLimparFornecedor.TabIndex = 8
        Me.btLimparFornecedor.TabStop = False
        Me.btLimparFornecedor.UseVisualStyleBackColor = True
        '
        'btLocalizarFornecedor
        '
        Me.btLocalizarFornecedor.Image = CType(resources.GetObject("btLocalizarFornecedor.Image"), System.Drawing.Image)
        Me.btLocalizarFornecedor.Location = New System.Drawing.Point(146, 80)
        Me.btLocalizarFornecedor.Name = "btLocalizarFornecedor"
        Me.btLocalizarFornecedor.Size = New System.Drawing.Size(25, 25)
        Me.btLocalizarFornecedor.TabIndex = 7
        Me.btLocalizarFornecedor.TabStop = False
        Me.btLocalizarFornecedor.UseVisualStyleBackColor = True
        '
        'txtDescricaoFornecedor
        '
        Me.txtDescricaoFornecedor.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescricaoFornecedor.Enabled = False
        Me.txtDescricaoFornecedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoFornecedor.Location = New System.Drawing.Point(201, 81)
        Me.txtDescricaoFornecedor.Name = "txtDescricaoFornecedor"
        Me.txtDescricaoFornecedor.Size = New System.Drawing.Size(446, 23)
        Me.txtDescricaoFornecedor.TabIndex = 9
        '
        'txtCodigoFornecedor
        '
        Me.txtCodigoFornecedor.AccessibleDescription = "Fornecedor"
        Me.txtCodigoFornecedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoFornecedor.Location = New System.Drawing.Point(90, 81)
        Me.txtCodigoFornecedor.Name = "txtCodigoFornecedor"
        Me.txtCodigoFornecedor.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoFornecedor.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Fornecedor:"
        '
        'txtCodigo
        '
        Me.txtCodigo.AccessibleDescription = "Código"
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(90, 22)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(67, 23)
        Me.txtCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(37, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(606, 57)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoPrincipal.TabIndex = 2
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'openFile
        '
        Me.openFile.FileName = "OpenFileDialog1"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.btPesquisaArq)
        Me.TabPage4.Controls.Add(Me.btSalvarArq)
        Me.TabPage4.Controls.Add(Me.lvArquivos)
        Me.TabPage4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(644, 257)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Anexar Arquivos"
        '
        'btPesquisaArq
        '
        Me.btPesquisaArq.AccessibleDescription = "Localiza Pasta"
        Me.btPesquisaArq.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisaArq.Image = CType(resources.GetObject("btPesquisaArq.Image"), System.Drawing.Image)
        Me.btPesquisaArq.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPesquisaArq.Location = New System.Drawing.Point(496, 34)
        Me.btPesquisaArq.Name = "btPesquisaArq"
        Me.btPesquisaArq.Size = New System.Drawing.Size(135, 38)
        Me.btPesquisaArq.TabIndex = 49
        Me.btPesquisaArq.Text = "&Localiza Pasta"
        Me.btPesquisaArq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btPesquisaArq.UseVisualStyleBackColor = True
        '
        'btSalvarArq
        '
        Me.btSalvarArq.AccessibleDescription = "Anexa Arquivo"
        Me.btSalvarArq.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSalvarArq.Image = CType(resources.GetObject("btSalvarArq.Image"), System.Drawing.Image)
        Me.btSalvarArq.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalvarArq.Location = New System.Drawing.Point(496, 133)
        Me.btSalvarArq.Name = "btSalvarArq"
        Me.btSalvarArq.Size = New System.Drawing.Size(135, 38)
        Me.btSalvarArq.TabIndex = 48
        Me.btSalvarArq.Text = "&Anexa Arquivo"
        Me.btSalvarArq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalvarArq.UseVisualStyleBackColor = True
        '
        'lvArquivos
        '
        Me.lvArquivos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.lvArquivos.FullRowSelect = True
        Me.lvArquivos.HideSelection = False
        Me.lvArquivos.Location = New System.Drawing.Point(3, 3)
        Me.lvArquivos.Name = "lvArquivos"
        Me.lvArquivos.Size = New System.Drawing.Size(469, 246)
        Me.lvArquivos.TabIndex = 47
        Me.lvArquivos.UseCompatibleStateImageBehavior = False
        Me.lvArquivos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Lista de Arquivos"
        Me.ColumnHeader7.Width = 465
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.txtCodigoStringCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtValorTotCentroCusto)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.btnAdicionarCentroCusto)
        Me.TabPage3.Controls.Add(Me.lvItemCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtValorCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtCodigoCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtDescrCentroCusto)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.btLimparCentroCusto)
        Me.TabPage3.Controls.Add(Me.btPesqCentroCusto)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(644, 257)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Centro de Custo"
        '
        'txtCodigoStringCentroCusto
        '
        Me.txtCodigoStringCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoStringCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoStringCentroCusto.Location = New System.Drawing.Point(99, 16)
        Me.txtCodigoStringCentroCusto.Name = "txtCodigoStringCentroCusto"
        Me.txtCodigoStringCentroCusto.Size = New System.Drawing.Size(154, 23)
        Me.txtCodigoStringCentroCusto.TabIndex = 38
        '
        'txtValorTotCentroCusto
        '
        Me.txtValorTotCentroCusto.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorTotCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotCentroCusto.Location = New System.Drawing.Point(546, 224)
        Me.txtValorTotCentroCusto.MaxLength = 50
        Me.txtValorTotCentroCusto.Name = "txtValorTotCentroCusto"
        Me.txtValorTotCentroCusto.ReadOnly = True
        Me.txtValorTotCentroCusto.Size = New System.Drawing.Size(92, 23)
        Me.txtValorTotCentroCusto.TabIndex = 43
        Me.txtValorTotCentroCusto.TabStop = False
        Me.txtValorTotCentroCusto.Tag = ""
        Me.txtValorTotCentroCusto.Text = "0,00"
        Me.txtValorTotCentroCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(543, 206)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 15)
        Me.Label19.TabIndex = 42
        Me.Label19.Tag = ""
        Me.Label19.Text = "Total:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdicionarCentroCusto
        '
        Me.btnAdicionarCentroCusto.AccessibleDescription = "Adicionar na Lista"
        Me.btnAdicionarCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionarCentroCusto.Image = Global.My.Resources.Resources.accept
        Me.btnAdicionarCentroCusto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdicionarCentroCusto.Location = New System.Drawing.Point(517, 74)
        Me.btnAdicionarCentroCusto.Name = "btnAdicionarCentroCusto"
        Me.btnAdicionarCentroCusto.Size = New System.Drawing.Size(114, 56)
        Me.btnAdicionarCentroCusto.TabIndex = 42
        Me.btnAdicionarCentroCusto.Text = "&Adicionar"
        Me.btnAdicionarCentroCusto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdicionarCentroCusto.UseVisualStyleBackColor = True
        '
        'lvItemCentroCusto
        '
        Me.lvItemCentroCusto.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader0, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvItemCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItemCentroCusto.FullRowSelect = True
        Me.lvItemCentroCusto.HideSelection = False
        Me.lvItemCentroCusto.Location = New System.Drawing.Point(7, 74)
        Me.lvItemCentroCusto.MultiSelect = False
        Me.lvItemCentroCusto.Name = "lvItemCentroCusto"
        Me.lvItemCentroCusto.Size = New System.Drawing.Size(472, 173)
        Me.lvItemCentroCusto.TabIndex = 444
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
        Me.ColumnHeader4.Width = 135
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Descrição"
        Me.ColumnHeader5.Width = 220
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Valor"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 100
        '
        'txtValorCentroCusto
        '
        Me.txtValorCentroCusto.AccessibleDescription = "Valor Centro Custo"
        Me.txtValorCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorCentroCusto.Location = New System.Drawing.Point(372, 16)
        Me.txtValorCentroCusto.Name = "txtValorCentroCusto"
        Me.txtValorCentroCusto.Size = New System.Drawing.Size(107, 23)
        Me.txtValorCentroCusto.TabIndex = 41
        Me.txtValorCentroCusto.Text = "0,00"
        Me.txtValorCentroCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCodigoCentroCusto
        '
        Me.txtCodigoCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCentroCusto.Location = New System.Drawing.Point(99, 45)
        Me.txtCodigoCentroCusto.Name = "txtCodigoCentroCusto"
        Me.txtCodigoCentroCusto.ReadOnly = True
        Me.txtCodigoCentroCusto.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoCentroCusto.TabIndex = 42
        Me.txtCodigoCentroCusto.TabStop = False
        '
        'txtDescrCentroCusto
        '
        Me.txtDescrCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrCentroCusto.Location = New System.Drawing.Point(155, 45)
        Me.txtDescrCentroCusto.Name = "txtDescrCentroCusto"
        Me.txtDescrCentroCusto.ReadOnly = True
        Me.txtDescrCentroCusto.Size = New System.Drawing.Size(324, 23)
        Me.txtDescrCentroCusto.TabIndex = 43
        Me.txtDescrCentroCusto.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(329, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 15)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Valor:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(4, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 15)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Centro de Custo:"
        '
        'btLimparCentroCusto
        '
        Me.btLimparCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparCentroCusto.Image = Global.My.Resources.Resources.remove1
        Me.btLimparCentroCusto.Location = New System.Drawing.Point(280, 16)
        Me.btLimparCentroCusto.Name = "btLimparCentroCusto"
        Me.btLimparCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btLimparCentroCusto.TabIndex = 40
        Me.btLimparCentroCusto.TabStop = False
        Me.btLimparCentroCusto.UseVisualStyleBackColor = True
        '
        'btPesqCentroCusto
        '
        Me.btPesqCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqCentroCusto.Image = Global.My.Resources.Resources.search1
        Me.btPesqCentroCusto.Location = New System.Drawing.Point(255, 16)
        Me.btPesqCentroCusto.Name = "btPesqCentroCusto"
        Me.btPesqCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btPesqCentroCusto.TabIndex = 39
        Me.btPesqCentroCusto.TabStop = False
        Me.btPesqCentroCusto.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.txtParcela)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtInterDias)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.btnAdicionarVenc)
        Me.TabPage2.Controls.Add(Me.txtValorTotVenc)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.lvItemVenc)
        Me.TabPage2.Controls.Add(Me.txtValorVenc)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.dtpDataVencimento)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(644, 257)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Vencimentos"
        '
        'txtParcela
        '
        Me.txtParcela.AccessibleDescription = "Parcela"
        Me.txtParcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParcela.Location = New System.Drawing.Point(599, 10)
        Me.txtParcela.Name = "txtParcela"
        Me.txtParcela.Size = New System.Drawing.Size(39, 23)
        Me.txtParcela.TabIndex = 36
        Me.txtParcela.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(512, 42)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(81, 15)
        Me.Label27.TabIndex = 367
        Me.Label27.Text = "Intervalo Dias:"
        '
        'txtInterDias
        '
        Me.txtInterDias.AccessibleDescription = "Intervalo de Dias"
        Me.txtInterDias.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInterDias.Location = New System.Drawing.Point(599, 39)
        Me.txtInterDias.Name = "txtInterDias"
        Me.txtInterDias.Size = New System.Drawing.Size(39, 23)
        Me.txtInterDias.TabIndex = 37
        Me.txtInterDias.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(540, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 15)
        Me.Label28.TabIndex = 368
        Me.Label28.Text = "Parcelas:"
        '
        'btnAdicionarVenc
        '
        Me.btnAdicionarVenc.AccessibleDescription = "Adicionar na Lista"
        Me.btnAdicionarVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionarVenc.Image = Global.My.Resources.Resources.accept
        Me.btnAdicionarVenc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdicionarVenc.Location = New System.Drawing.Point(495, 105)
        Me.btnAdicionarVenc.Name = "btnAdicionarVenc"
        Me.btnAdicionarVenc.Size = New System.Drawing.Size(112, 60)
        Me.btnAdicionarVenc.TabIndex = 35
        Me.btnAdicionarVenc.Text = "&Adicionar"
        Me.btnAdicionarVenc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdicionarVenc.UseVisualStyleBackColor = True
        '
        'txtValorTotVenc
        '
        Me.txtValorTotVenc.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorTotVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotVenc.Location = New System.Drawing.Point(546, 224)
        Me.txtValorTotVenc.MaxLength = 50
        Me.txtValorTotVenc.Name = "txtValorTotVenc"
        Me.txtValorTotVenc.ReadOnly = True
        Me.txtValorTotVenc.Size = New System.Drawing.Size(92, 23)
        Me.txtValorTotVenc.TabIndex = 39
        Me.txtValorTotVenc.TabStop = False
        Me.txtValorTotVenc.Tag = ""
        Me.txtValorTotVenc.Text = "0,00"
        Me.txtValorTotVenc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(543, 206)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 15)
        Me.Label16.TabIndex = 38
        Me.Label16.Tag = ""
        Me.Label16.Text = "Total:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvItemVenc
        '
        Me.lvItemVenc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvDataVenc, Me.lvNumDocumento, Me.lvValor, Me.Status, Me.Aprovado})
        Me.lvItemVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItemVenc.FullRowSelect = True
        Me.lvItemVenc.HideSelection = False
        Me.lvItemVenc.Location = New System.Drawing.Point(9, 41)
        Me.lvItemVenc.MultiSelect = False
        Me.lvItemVenc.Name = "lvItemVenc"
        Me.lvItemVenc.Size = New System.Drawing.Size(469, 206)
        Me.lvItemVenc.TabIndex = 355
        Me.lvItemVenc.UseCompatibleStateImageBehavior = False
        Me.lvItemVenc.View = System.Windows.Forms.View.Details
        '
        'lvDataVenc
        '
        Me.lvDataVenc.Text = "Data Venc."
        Me.lvDataVenc.Width = 90
        '
        'lvNumDocumento
        '
        Me.lvNumDocumento.Text = "Nº Documento"
        Me.lvNumDocumento.Width = 150
        '
        'lvValor
        '
        Me.lvValor.Text = "Valor"
        Me.lvValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvValor.Width = 100
        '
        'Status
        '
        Me.Status.Text = "Status"
        '
        'Aprovado
        '
        Me.Aprovado.Text = "Aprovado"
        Me.Aprovado.Width = 80
        '
        'txtValorVenc
        '
        Me.txtValorVenc.AccessibleDescription = "Valor Vencimento"
        Me.txtValorVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorVenc.Location = New System.Drawing.Point(371, 7)
        Me.txtValorVenc.Name = "txtValorVenc"
        Me.txtValorVenc.Size = New System.Drawing.Size(107, 23)
        Me.txtValorVenc.TabIndex = 34
        Me.txtValorVenc.Text = "0,00"
        Me.txtValorVenc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(328, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 15)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Valor:"
        '
        'dtpDataVencimento
        '
        Me.dtpDataVencimento.CustomFormat = ""
        Me.dtpDataVencimento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDataVencimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDataVencimento.Location = New System.Drawing.Point(86, 7)
        Me.dtpDataVencimento.Name = "dtpDataVencimento"
        Me.dtpDataVencimento.Size = New System.Drawing.Size(95, 23)
        Me.dtpDataVencimento.TabIndex = 33
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 15)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Data Venc.:"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.txtSomar_Subtrair)
        Me.TabPage1.Controls.Add(Me.txtValorTotCusto)
        Me.TabPage1.Controls.Add(Me.lblTotal)
        Me.TabPage1.Controls.Add(Me.btnAdicionar)
        Me.TabPage1.Controls.Add(Me.lvItem)
        Me.TabPage1.Controls.Add(Me.txtValorCusto)
        Me.TabPage1.Controls.Add(Me.txtDescCusto)
        Me.TabPage1.Controls.Add(Me.txtCodCusto)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.btLimparTipoCusto)
        Me.TabPage1.Controls.Add(Me.btLocalizarTipoCusto)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(644, 257)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Custos"
        '
        'txtSomar_Subtrair
        '
        Me.txtSomar_Subtrair.BackColor = System.Drawing.SystemColors.Control
        Me.txtSomar_Subtrair.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSomar_Subtrair.Location = New System.Drawing.Point(680, 37)
        Me.txtSomar_Subtrair.Name = "txtSomar_Subtrair"
        Me.txtSomar_Subtrair.Size = New System.Drawing.Size(50, 23)
        Me.txtSomar_Subtrair.TabIndex = 38
        '
        'txtValorTotCusto
        '
        Me.txtValorTotCusto.BackColor = System.Drawing.SystemColors.Control
        Me.txtValorTotCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorTotCusto.Location = New System.Drawing.Point(538, 224)
        Me.txtValorTotCusto.MaxLength = 50
        Me.txtValorTotCusto.Name = "txtValorTotCusto"
        Me.txtValorTotCusto.ReadOnly = True
        Me.txtValorTotCusto.Size = New System.Drawing.Size(100, 23)
        Me.txtValorTotCusto.TabIndex = 37
        Me.txtValorTotCusto.TabStop = False
        Me.txtValorTotCusto.Tag = ""
        Me.txtValorTotCusto.Text = "0,00"
        Me.txtValorTotCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(535, 206)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(35, 15)
        Me.lblTotal.TabIndex = 36
        Me.lblTotal.Tag = ""
        Me.lblTotal.Text = "Total:"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdicionar
        '
        Me.btnAdicionar.AccessibleDescription = "Adicionar na Lista"
        Me.btnAdicionar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionar.Image = Global.My.Resources.Resources.accept
        Me.btnAdicionar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdicionar.Location = New System.Drawing.Point(517, 65)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(114, 56)
        Me.btnAdicionar.TabIndex = 30
        Me.btnAdicionar.Text = "&Adicionar"
        Me.btnAdicionar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdicionar.UseVisualStyleBackColor = True
        '
        'lvItem
        '
        Me.lvItem.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCodCusto, Me.colCusto, Me.colValor, Me.colSomar_Subtrair})
        Me.lvItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItem.FullRowSelect = True
        Me.lvItem.HideSelection = False
        Me.lvItem.Location = New System.Drawing.Point(6, 65)
        Me.lvItem.MultiSelect = False
        Me.lvItem.Name = "lvItem"
        Me.lvItem.Size = New System.Drawing.Size(489, 182)
        Me.lvItem.TabIndex = 300
        Me.lvItem.UseCompatibleStateImageBehavior = False
        Me.lvItem.View = System.Windows.Forms.View.Details
        '
        'colCodCusto
        '
        Me.colCodCusto.Text = "Código"
        '
        'colCusto
        '
        Me.colCusto.Text = "Custo"
        Me.colCusto.Width = 240
        '
        'colValor
        '
        Me.colValor.Text = "Valor"
        Me.colValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colValor.Width = 135
        '
        'colSomar_Subtrair
        '
        Me.colSomar_Subtrair.Text = "Somar_Subtrair"
        Me.colSomar_Subtrair.Width = 30
        '
        'txtValorCusto
        '
        Me.txtValorCusto.AccessibleDescription = "Valor Custo"
        Me.txtValorCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorCusto.Location = New System.Drawing.Point(59, 36)
        Me.txtValorCusto.Name = "txtValorCusto"
        Me.txtValorCusto.Size = New System.Drawing.Size(101, 23)
        Me.txtValorCusto.TabIndex = 28
        Me.txtValorCusto.Text = "0,00"
        Me.txtValorCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDescCusto
        '
        Me.txtDescCusto.AccessibleDescription = "Descrição Custo"
        Me.txtDescCusto.Enabled = False
        Me.txtDescCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescCusto.Location = New System.Drawing.Point(162, 9)
        Me.txtDescCusto.Name = "txtDescCusto"
        Me.txtDescCusto.Size = New System.Drawing.Size(298, 23)
        Me.txtDescCusto.TabIndex = 29
        '
        'txtCodCusto
        '
        Me.txtCodCusto.AccessibleDescription = "Codigo Custo"
        Me.txtCodCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodCusto.Location = New System.Drawing.Point(59, 9)
        Me.txtCodCusto.Name = "txtCodCusto"
        Me.txtCodCusto.Size = New System.Drawing.Size(50, 23)
        Me.txtCodCusto.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 15)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Valor:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 15)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Custo:"
        '
        'btLimparTipoCusto
        '
        Me.btLimparTipoCusto.Image = CType(resources.GetObject("btLimparTipoCusto.Image"), System.Drawing.Image)
        Me.btLimparTipoCusto.Location = New System.Drawing.Point(135, 9)
        Me.btLimparTipoCusto.Name = "btLimparTipoCusto"
        Me.btLimparTipoCusto.Size = New System.Drawing.Size(23, 23)
        Me.btLimparTipoCusto.TabIndex = 27
        Me.btLimparTipoCusto.TabStop = False
        Me.btLimparTipoCusto.UseVisualStyleBackColor = True
        '
        'btLocalizarTipoCusto
        '
        Me.btLocalizarTipoCusto.Image = CType(resources.GetObject("btLocalizarTipoCusto.Image"), System.Drawing.Image)
        Me.btLocalizarTipoCusto.Location = New System.Drawing.Point(110, 9)
        Me.btLocalizarTipoCusto.Name = "btLocalizarTipoCusto"
        Me.btLocalizarTipoCusto.Size = New System.Drawing.Size(23, 23)
        Me.btLocalizarTipoCusto.TabIndex = 26
        Me.btLocalizarTipoCusto.TabStop = False
        Me.btLocalizarTipoCusto.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(4, 286)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(652, 285)
        Me.TabControl1.TabIndex = 24
        Me.TabControl1.Tag = ""
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.txtdescicms)
        Me.TabPage5.Controls.Add(Me.Label22)
        Me.TabPage5.Controls.Add(Me.txticms)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.txtchave)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Controls.Add(Me.txtcfop)
        Me.TabPage5.Controls.Add(Me.Label12)
        Me.TabPage5.Controls.Add(Me.txtserie)
        Me.TabPage5.Controls.Add(Me.Label10)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(644, 257)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "+ Info NF"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(22, 147)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(512, 55)
        Me.GroupBox3.TabIndex = 10025
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "IPI"
        '
        'TextBox1
        '
        Me.TextBox1.AccessibleDescription = "Valor Diferença Aliquota"
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(343, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(50, 23)
        Me.TextBox1.TabIndex = 10025
        Me.TextBox1.Text = "0,00"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(300, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(36, 15)
        Me.Label25.TabIndex = 10027
        Me.Label25.Text = "Valor:"
        '
        'TextBox2
        '
        Me.TextBox2.AccessibleDescription = "Diferença Aliquota %"
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(120, 22)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(50, 23)
        Me.TextBox2.TabIndex = 10024
        Me.TextBox2.Text = "0,00"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(38, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(76, 15)
        Me.Label26.TabIndex = 10026
        Me.Label26.Text = "Aliquota (%):"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtValorDif)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtDifAliq)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(22, 86)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(512, 55)
        Me.GroupBox2.TabIndex = 10024
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Diferença de Aliquota - ICMS"
        '
        'txtValorDif
        '
        Me.txtValorDif.AccessibleDescription = "Valor Diferença Aliquota"
        Me.txtValorDif.Enabled = False
        Me.txtValorDif.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDif.Location = New System.Drawing.Point(343, 22)
        Me.txtValorDif.Name = "txtValorDif"
        Me.txtValorDif.Size = New System.Drawing.Size(50, 23)
        Me.txtValorDif.TabIndex = 10025
        Me.txtValorDif.Text = "0,00"
        Me.txtValorDif.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(251, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(89, 15)
        Me.Label23.TabIndex = 10027
        Me.Label23.Text = "Valor Diferença:"
        '
        'txtDifAliq
        '
        Me.txtDifAliq.AccessibleDescription = "Diferença Aliquota %"
        Me.txtDifAliq.Enabled = False
        Me.txtDifAliq.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDifAliq.Location = New System.Drawing.Point(120, 22)
        Me.txtDifAliq.Name = "txtDifAliq"
        Me.txtDifAliq.Size = New System.Drawing.Size(50, 23)
        Me.txtDifAliq.TabIndex = 10024
        Me.txtDifAliq.Text = "0,00"
        Me.txtDifAliq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(9, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 15)
        Me.Label24.TabIndex = 10026
        Me.Label24.Text = "Diferença Aliq (%):"
        '
        'txtdescicms
        '
        Me.txtdescicms.AccessibleDescription = "Desconto (-)"
        Me.txtdescicms.Enabled = False
        Me.txtdescicms.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescicms.Location = New System.Drawing.Point(365, 57)
        Me.txtdescicms.Name = "txtdescicms"
        Me.txtdescicms.Size = New System.Drawing.Size(50, 23)
        Me.txtdescicms.TabIndex = 10021
        Me.txtdescicms.Text = "0,00"
        Me.txtdescicms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(311, 60)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 15)
        Me.Label22.TabIndex = 10023
        Me.Label22.Text = "Desc (-):"
        '
        'txticms
        '
        Me.txticms.AccessibleDescription = "ICSM Subst (+)"
        Me.txticms.Enabled = False
        Me.txticms.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txticms.Location = New System.Drawing.Point(243, 57)
        Me.txticms.Name = "txticms"
        Me.txticms.Size = New System.Drawing.Size(50, 23)
        Me.txticms.TabIndex = 10020
        Me.txticms.Text = "0,00"
        Me.txticms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(148, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 15)
        Me.Label15.TabIndex = 10022
        Me.Label15.Text = "ICMS Subst (+):"
        '
        'txtchave
        '
        Me.txtchave.AccessibleDescription = "Chave Eletrônica"
        Me.txtchave.Enabled = False
        Me.txtchave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtchave.Location = New System.Drawing.Point(243, 28)
        Me.txtchave.Name = "txtchave"
        Me.txtchave.Size = New System.Drawing.Size(291, 23)
        Me.txtchave.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(139, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 15)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Chave Eletrônica:"
        '
        'txtcfop
        '
        Me.txtcfop.AccessibleDescription = "CFOP"
        Me.txtcfop.Enabled = False
        Me.txtcfop.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcfop.Location = New System.Drawing.Point(65, 57)
        Me.txtcfop.MaxLength = 4
        Me.txtcfop.Name = "txtcfop"
        Me.txtcfop.Size = New System.Drawing.Size(50, 23)
        Me.txtcfop.TabIndex = 21
        Me.txtcfop.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(19, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 15)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "CFOP:"
        '
        'txtserie
        '
        Me.txtserie.AccessibleDescription = "Serie"
        Me.txtserie.Enabled = False
        Me.txtserie.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtserie.Location = New System.Drawing.Point(65, 28)
        Me.txtserie.MaxLength = 3
        Me.txtserie.Name = "txtserie"
        Me.txtserie.Size = New System.Drawing.Size(50, 23)
        Me.txtserie.TabIndex = 20
        Me.txtserie.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 15)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Serie:"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.lvListaContasPagar)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(644, 257)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Adiantamento"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'lvListaContasPagar
        '
        Me.lvListaContasPagar.AccessibleDescription = ""
        Me.lvListaContasPagar.CheckBoxes = True
        Me.lvListaContasPagar.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdLancamento, Me.dtPagamento, Me.dsNumDocumento, Me.dsHistorico, Me.vlValorAdiant, Me.dsFornecedor, Me.vlValor})
        Me.lvListaContasPagar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListaContasPagar.FullRowSelect = True
        Me.lvListaContasPagar.GridLines = True
        Me.lvListaContasPagar.HideSelection = False
        Me.lvListaContasPagar.LabelEdit = True
        Me.lvListaContasPagar.Location = New System.Drawing.Point(6, 6)
        Me.lvListaContasPagar.Name = "lvListaContasPagar"
        Me.lvListaContasPagar.Size = New System.Drawing.Size(632, 244)
        Me.lvListaContasPagar.TabIndex = 45
        Me.lvListaContasPagar.UseCompatibleStateImageBehavior = False
        Me.lvListaContasPagar.View = System.Windows.Forms.View.Details
        '
        'IdLancamento
        '
        Me.IdLancamento.Text = "Id Lancto"
        Me.IdLancamento.Width = 65
        '
        'dtPagamento
        '
        Me.dtPagamento.Text = "Data Pag."
        Me.dtPagamento.Width = 80
        '
        'dsNumDocumento
        '
        Me.dsNumDocumento.Text = "Documento"
        Me.dsNumDocumento.Width = 80
        '
        'dsHistorico
        '
        Me.dsHistorico.Text = "Histórico"
        Me.dsHistorico.Width = 250
        '
        'vlValorAdiant
        '
        Me.vlValorAdiant.Text = "Valor Adian.(R$)"
        Me.vlValorAdiant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vlValorAdiant.Width = 100
        '
        'dsFornecedor
        '
        Me.dsFornecedor.Text = "Fornecedor"
        Me.dsFornecedor.Width = 200
        '
        'vlValor
        '
        Me.vlValor.Text = "Valor(R$)"
        Me.vlValor.Width = 100
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.lvRastreamento)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(644, 257)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Históricos"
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
        Me.lvRastreamento.Location = New System.Drawing.Point(3, 3)
        Me.lvRastreamento.MultiSelect = False
        Me.lvRastreamento.Name = "lvRastreamento"
        Me.lvRastreamento.Size = New System.Drawing.Size(637, 251)
        Me.lvRastreamento.TabIndex = 48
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LblOrigem)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(49, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(109, 42)
        Me.GroupBox4.TabIndex = 28
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Origem"
        '
        'LblOrigem
        '
        Me.LblOrigem.AutoSize = True
        Me.LblOrigem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrigem.Location = New System.Drawing.Point(15, 19)
        Me.LblOrigem.Name = "LblOrigem"
        Me.LblOrigem.Size = New System.Drawing.Size(0, 15)
        Me.LblOrigem.TabIndex = 6
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LblStatus)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(167, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(112, 44)
        Me.GroupBox5.TabIndex = 29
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
        'btNovo
        '
        Me.btNovo.Image = CType(resources.GetObject("btNovo.Image"), System.Drawing.Image)
        Me.btNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNovo.Name = "btNovo"
        Me.btNovo.Size = New System.Drawing.Size(40, 51)
        Me.btNovo.Text = "Novo"
        Me.btNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btSalvar
        '
        Me.btSalvar.Image = CType(resources.GetObject("btSalvar.Image"), System.Drawing.Image)
        Me.btSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSalvar.Name = "btSalvar"
        Me.btSalvar.Size = New System.Drawing.Size(42, 51)
        Me.btSalvar.Text = "Salvar"
        Me.btSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btExcluir
        '
        Me.btExcluir.Image = CType(resources.GetObject("btExcluir.Image"), System.Drawing.Image)
        Me.btExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcluir.Name = "btExcluir"
        Me.btExcluir.Size = New System.Drawing.Size(45, 51)
        Me.btExcluir.Text = "Excluir"
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btLocalizar
        '
        Me.btLocalizar.Image = CType(resources.GetObject("btLocalizar.Image"), System.Drawing.Image)
        Me.btLocalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btLocalizar.Name = "btLocalizar"
        Me.btLocalizar.Size = New System.Drawing.Size(57, 51)
        Me.btLocalizar.Text = "Localizar"
        Me.btLocalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btFechar
        '
        Me.btFechar.Image = CType(resources.GetObject("btFechar.Image"), System.Drawing.Image)
        Me.btFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFechar.Name = "btFechar"
        Me.btFechar.Size = New System.Drawing.Size(46, 51)
        Me.btFechar.Text = "Fechar"
        Me.btFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BttNovo, Me.BttSalvar, Me.BttExcluir, Me.ToolStripSeparator3, Me.BttLocalizar, Me.BttPagamento, Me.BttContabilizacao, Me.BttReplicar, Me.btAnterior, Me.txtCodigoPesquisa, Me.btProximo, Me.BttFecha})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(660, 54)
        Me.ToolStripEx1.TabIndex = 23
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'BttNovo
        '
        Me.BttNovo.Image = CType(resources.GetObject("BttNovo.Image"), System.Drawing.Image)
        Me.BttNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttNovo.Name = "BttNovo"
        Me.BttNovo.Size = New System.Drawing.Size(40, 51)
        Me.BttNovo.Text = "Novo"
        Me.BttNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttSalvar
        '
        Me.BttSalvar.Image = CType(resources.GetObject("BttSalvar.Image"), System.Drawing.Image)
        Me.BttSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttSalvar.Name = "BttSalvar"
        Me.BttSalvar.Size = New System.Drawing.Size(42, 51)
        Me.BttSalvar.Text = "Salvar"
        Me.BttSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttExcluir
        '
        Me.BttExcluir.Image = CType(resources.GetObject("BttExcluir.Image"), System.Drawing.Image)
        Me.BttExcluir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttExcluir.Name = "BttExcluir"
        Me.BttExcluir.Size = New System.Drawing.Size(46, 51)
        Me.BttExcluir.Text = "Excluir"
        Me.BttExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'BttLocalizar
        '
        Me.BttLocalizar.Image = CType(resources.GetObject("BttLocalizar.Image"), System.Drawing.Image)
        Me.BttLocalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttLocalizar.Name = "BttLocalizar"
        Me.BttLocalizar.Size = New System.Drawing.Size(57, 51)
        Me.BttLocalizar.Text = "Localizar"
        Me.BttLocalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttPagamento
        '
        Me.BttPagamento.AccessibleDescription = "Pagamentos"
        Me.BttPagamento.Image = CType(resources.GetObject("BttPagamento.Image"), System.Drawing.Image)
        Me.BttPagamento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttPagamento.Name = "BttPagamento"
        Me.BttPagamento.Size = New System.Drawing.Size(72, 51)
        Me.BttPagamento.Text = "Pagamento"
        Me.BttPagamento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttContabilizacao
        '
        Me.BttContabilizacao.AccessibleDescription = "Contabilização"
        Me.BttContabilizacao.Image = CType(resources.GetObject("BttContabilizacao.Image"), System.Drawing.Image)
        Me.BttContabilizacao.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BttContabilizacao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttContabilizacao.Name = "BttContabilizacao"
        Me.BttContabilizacao.Size = New System.Drawing.Size(89, 51)
        Me.BttContabilizacao.Text = "Contabilização"
        Me.BttContabilizacao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttReplicar
        '
        Me.BttReplicar.Image = Global.My.Resources.Resources.windows
        Me.BttReplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttReplicar.Name = "BttReplicar"
        Me.BttReplicar.Size = New System.Drawing.Size(53, 51)
        Me.BttReplicar.Text = "Replicar"
        Me.BttReplicar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'BttFecha
        '
        Me.BttFecha.Image = CType(resources.GetObject("BttFecha.Image"), System.Drawing.Image)
        Me.BttFecha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttFecha.Name = "BttFecha"
        Me.BttFecha.Size = New System.Drawing.Size(46, 51)
        Me.BttFecha.Text = "Fechar"
        Me.BttFecha.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmLanctoPagar
        '
        Me.AccessibleDescription = "Lançamento - Contas a Pagar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 583)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLanctoPagar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lançamento - Contas a Pagar"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
