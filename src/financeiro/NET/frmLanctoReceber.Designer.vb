Namespace Financeiro.NET
Partial Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanctoReceber))
        Me.txtSomar_Subtrair = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtValorTotCusto = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.btnAdicionar = New System.Windows.Forms.Button()
        Me.lvItem = New System.Windows.Forms.ListView()
        Me.colCodCusto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCusto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colSomar_Subtrair = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtValorCusto = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btLimparTipoCusto = New System.Windows.Forms.Button()
        Me.btLocalizarTipoCusto = New System.Windows.Forms.Button()
        Me.txtDescCusto = New System.Windows.Forms.TextBox()
        Me.txtCodCusto = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnAdicionarVenc = New System.Windows.Forms.Button()
        Me.txtValorTotVenc = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lvItemVenc = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtValorVenc = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpDataVencimento = New Apoio.UI.DateTimePickerEx()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnAdicionarCentroCusto = New System.Windows.Forms.Button()
        Me.txtValorTotCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lvItemCentroCusto = New System.Windows.Forms.ListView()
        Me.ColumnHeader0 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtValorCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCodigoCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtDescrCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtCodigoStringCentroCusto = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btLimparCentroCusto = New System.Windows.Forms.Button()
        Me.btPesqCentroCusto = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btPesquisaArq = New System.Windows.Forms.Button()
        Me.btSalvarArq = New System.Windows.Forms.Button()
        Me.lvArquivos = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lvRastreamento = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtsituacaotribPIS = New System.Windows.Forms.TextBox()
        Me.txtbasecalcPIS = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtValorPIS = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAliqPIS = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtbasecalcCOF = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtsituacaotribCOF = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtValorCOF = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtAliqCOF = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCodigoPrincipal = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btLocalizarContrato = New System.Windows.Forms.Button()
        Me.txtNumeroContrato = New System.Windows.Forms.TextBox()
        Me.chkContabilAuto = New System.Windows.Forms.CheckBox()
        Me.txtContaContabil = New System.Windows.Forms.TextBox()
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
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.openFile = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.ToolStripEx1 = New Financeiro.NET.ToolStripEx()
        Me.BttNovo = New System.Windows.Forms.ToolStripButton()
        Me.BttSalvar = New System.Windows.Forms.ToolStripButton()
        Me.BttExcluir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttLocalizar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BttRecebimento = New System.Windows.Forms.ToolStripButton()
        Me.BttContabilizacao = New System.Windows.Forms.ToolStripButton()
        Me.BttReplicar = New System.Windows.Forms.ToolStripButton()
        Me.btAnterior = New System.Windows.Forms.ToolStripButton()
        Me.txtCodigoPesquisa = New System.Windows.Forms.ToolStripTextBox()
        Me.btProximo = New System.Windows.Forms.ToolStripButton()
        Me.BttFecha = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStripEx1.SuspendLayout()
        Me.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(4, 287)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(652, 282)
        Me.TabControl1.TabIndex = 27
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
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.btLimparTipoCusto)
        Me.TabPage1.Controls.Add(Me.btLocalizarTipoCusto)
        Me.TabPage1.Controls.Add(Me.txtDescCusto)
        Me.TabPage1.Controls.Add(Me.txtCodCusto)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(644, 254)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Custos"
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
        Me.btnAdicionar.Location = New System.Drawing.Point(517, 68)
        Me.btnAdicionar.Name = "btnAdicionar"
        Me.btnAdicionar.Size = New System.Drawing.Size(114, 56)
        Me.btnAdicionar.TabIndex = 19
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
        Me.lvItem.Location = New System.Drawing.Point(6, 68)
        Me.lvItem.MultiSelect = False
        Me.lvItem.Name = "lvItem"
        Me.lvItem.Size = New System.Drawing.Size(489, 179)
        Me.lvItem.TabIndex = 6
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
        Me.colCusto.Width = 250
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
        Me.colSomar_Subtrair.Width = 10
        '
        'txtValorCusto
        '
        Me.txtValorCusto.AccessibleDescription = "Valor Custo"
        Me.txtValorCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorCusto.Location = New System.Drawing.Point(59, 39)
        Me.txtValorCusto.Name = "txtValorCusto"
        Me.txtValorCusto.Size = New System.Drawing.Size(101, 23)
        Me.txtValorCusto.TabIndex = 18
        Me.txtValorCusto.Text = "0,00"
        Me.txtValorCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 42)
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
        Me.btLimparTipoCusto.Location = New System.Drawing.Point(135, 11)
        Me.btLimparTipoCusto.Name = "btLimparTipoCusto"
        Me.btLimparTipoCusto.Size = New System.Drawing.Size(25, 25)
        Me.btLimparTipoCusto.TabIndex = 17
        Me.btLimparTipoCusto.UseVisualStyleBackColor = True
        '
        'btLocalizarTipoCusto
        '
        Me.btLocalizarTipoCusto.Image = CType(resources.GetObject("btLocalizarTipoCusto.Image"), System.Drawing.Image)
        Me.btLocalizarTipoCusto.Location = New System.Drawing.Point(110, 11)
        Me.btLocalizarTipoCusto.Name = "btLocalizarTipoCusto"
        Me.btLocalizarTipoCusto.Size = New System.Drawing.Size(25, 25)
        Me.btLocalizarTipoCusto.TabIndex = 16
        Me.btLocalizarTipoCusto.UseVisualStyleBackColor = True
        '
        'txtDescCusto
        '
        Me.txtDescCusto.AccessibleDescription = "Descrição Custo"
        Me.txtDescCusto.Enabled = False
        Me.txtDescCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescCusto.Location = New System.Drawing.Point(162, 11)
        Me.txtDescCusto.Name = "txtDescCusto"
        Me.txtDescCusto.Size = New System.Drawing.Size(298, 23)
        Me.txtDescCusto.TabIndex = 29
        '
        'txtCodCusto
        '
        Me.txtCodCusto.AccessibleDescription = "Codigo Custo"
        Me.txtCodCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodCusto.Location = New System.Drawing.Point(59, 11)
        Me.txtCodCusto.Name = "txtCodCusto"
        Me.txtCodCusto.Size = New System.Drawing.Size(50, 23)
        Me.txtCodCusto.TabIndex = 15
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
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
        Me.TabPage2.Size = New System.Drawing.Size(644, 254)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Vencimentos"
        '
        'btnAdicionarVenc
        '
        Me.btnAdicionarVenc.AccessibleDescription = "Adicionar na Lista"
        Me.btnAdicionarVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionarVenc.Image = Global.My.Resources.Resources.add
        Me.btnAdicionarVenc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdicionarVenc.Location = New System.Drawing.Point(505, 41)
        Me.btnAdicionarVenc.Name = "btnAdicionarVenc"
        Me.btnAdicionarVenc.Size = New System.Drawing.Size(114, 56)
        Me.btnAdicionarVenc.TabIndex = 22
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
        Me.lvItemVenc.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader8})
        Me.lvItemVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvItemVenc.FullRowSelect = True
        Me.lvItemVenc.HideSelection = False
        Me.lvItemVenc.Location = New System.Drawing.Point(9, 41)
        Me.lvItemVenc.MultiSelect = False
        Me.lvItemVenc.Name = "lvItemVenc"
        Me.lvItemVenc.Size = New System.Drawing.Size(469, 206)
        Me.lvItemVenc.TabIndex = 10
        Me.lvItemVenc.UseCompatibleStateImageBehavior = False
        Me.lvItemVenc.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Data Vencimento"
        Me.ColumnHeader1.Width = 110
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Nº Documento"
        Me.ColumnHeader2.Width = 160
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Valor"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 150
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Status"
        '
        'txtValorVenc
        '
        Me.txtValorVenc.AccessibleDescription = "Valor Vencimento"
        Me.txtValorVenc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorVenc.Location = New System.Drawing.Point(371, 7)
        Me.txtValorVenc.Name = "txtValorVenc"
        Me.txtValorVenc.Size = New System.Drawing.Size(107, 23)
        Me.txtValorVenc.TabIndex = 21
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
        Me.dtpDataVencimento.TabIndex = 20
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
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.btnAdicionarCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtValorTotCentroCusto)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.lvItemCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtValorCentroCusto)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.txtCodigoCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtDescrCentroCusto)
        Me.TabPage3.Controls.Add(Me.txtCodigoStringCentroCusto)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.btLimparCentroCusto)
        Me.TabPage3.Controls.Add(Me.btPesqCentroCusto)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(644, 254)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Centro de Custo"
        '
        'btnAdicionarCentroCusto
        '
        Me.btnAdicionarCentroCusto.AccessibleDescription = "Adicionar na Lista"
        Me.btnAdicionarCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdicionarCentroCusto.Image = Global.My.Resources.Resources.add
        Me.btnAdicionarCentroCusto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdicionarCentroCusto.Location = New System.Drawing.Point(505, 74)
        Me.btnAdicionarCentroCusto.Name = "btnAdicionarCentroCusto"
        Me.btnAdicionarCentroCusto.Size = New System.Drawing.Size(114, 56)
        Me.btnAdicionarCentroCusto.TabIndex = 27
        Me.btnAdicionarCentroCusto.Text = "&Adicionar"
        Me.btnAdicionarCentroCusto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdicionarCentroCusto.UseVisualStyleBackColor = True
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
        Me.lvItemCentroCusto.TabIndex = 15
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
        Me.txtValorCentroCusto.TabIndex = 26
        Me.txtValorCentroCusto.Text = "0,00"
        Me.txtValorCentroCusto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'txtCodigoCentroCusto
        '
        Me.txtCodigoCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCentroCusto.Location = New System.Drawing.Point(99, 45)
        Me.txtCodigoCentroCusto.Name = "txtCodigoCentroCusto"
        Me.txtCodigoCentroCusto.ReadOnly = True
        Me.txtCodigoCentroCusto.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoCentroCusto.TabIndex = 22
        Me.txtCodigoCentroCusto.TabStop = False
        '
        'txtDescrCentroCusto
        '
        Me.txtDescrCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrCentroCusto.Location = New System.Drawing.Point(155, 45)
        Me.txtDescrCentroCusto.Name = "txtDescrCentroCusto"
        Me.txtDescrCentroCusto.ReadOnly = True
        Me.txtDescrCentroCusto.Size = New System.Drawing.Size(324, 23)
        Me.txtDescrCentroCusto.TabIndex = 23
        Me.txtDescrCentroCusto.TabStop = False
        '
        'txtCodigoStringCentroCusto
        '
        Me.txtCodigoStringCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoStringCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoStringCentroCusto.Location = New System.Drawing.Point(99, 16)
        Me.txtCodigoStringCentroCusto.Name = "txtCodigoStringCentroCusto"
        Me.txtCodigoStringCentroCusto.Size = New System.Drawing.Size(139, 23)
        Me.txtCodigoStringCentroCusto.TabIndex = 23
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
        Me.btLimparCentroCusto.Location = New System.Drawing.Point(268, 16)
        Me.btLimparCentroCusto.Name = "btLimparCentroCusto"
        Me.btLimparCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btLimparCentroCusto.TabIndex = 25
        Me.btLimparCentroCusto.TabStop = False
        Me.btLimparCentroCusto.UseVisualStyleBackColor = True
        '
        'btPesqCentroCusto
        '
        Me.btPesqCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqCentroCusto.Image = Global.My.Resources.Resources.search1
        Me.btPesqCentroCusto.Location = New System.Drawing.Point(244, 16)
        Me.btPesqCentroCusto.Name = "btPesqCentroCusto"
        Me.btPesqCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btPesqCentroCusto.TabIndex = 24
        Me.btPesqCentroCusto.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btPesquisaArq)
        Me.TabPage4.Controls.Add(Me.btSalvarArq)
        Me.TabPage4.Controls.Add(Me.lvArquivos)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(644, 254)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Anexar Arquivos"
        '
        'btPesquisaArq
        '
        Me.btPesquisaArq.AccessibleDescription = "Pesquisa Arquivo"
        Me.btPesquisaArq.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesquisaArq.Image = CType(resources.GetObject("btPesquisaArq.Image"), System.Drawing.Image)
        Me.btPesquisaArq.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btPesquisaArq.Location = New System.Drawing.Point(501, 133)
        Me.btPesquisaArq.Name = "btPesquisaArq"
        Me.btPesquisaArq.Size = New System.Drawing.Size(135, 38)
        Me.btPesquisaArq.TabIndex = 416
        Me.btPesquisaArq.Text = "&Pesquisa Arquivo"
        Me.btPesquisaArq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btPesquisaArq.UseVisualStyleBackColor = True
        '
        'btSalvarArq
        '
        Me.btSalvarArq.AccessibleDescription = "Salvar Arquivo"
        Me.btSalvarArq.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSalvarArq.Image = CType(resources.GetObject("btSalvarArq.Image"), System.Drawing.Image)
        Me.btSalvarArq.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btSalvarArq.Location = New System.Drawing.Point(501, 35)
        Me.btSalvarArq.Name = "btSalvarArq"
        Me.btSalvarArq.Size = New System.Drawing.Size(135, 38)
        Me.btSalvarArq.TabIndex = 415
        Me.btSalvarArq.Text = "&Salvar Arquivo"
        Me.btSalvarArq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btSalvarArq.UseVisualStyleBackColor = True
        '
        'lvArquivos
        '
        Me.lvArquivos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.lvArquivos.FullRowSelect = True
        Me.lvArquivos.HideSelection = False
        Me.lvArquivos.Location = New System.Drawing.Point(8, 3)
        Me.lvArquivos.Name = "lvArquivos"
        Me.lvArquivos.Size = New System.Drawing.Size(469, 231)
        Me.lvArquivos.TabIndex = 414
        Me.lvArquivos.UseCompatibleStateImageBehavior = False
        Me.lvArquivos.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Lista de Arquivos"
        Me.ColumnHeader7.Width = 465
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.lvRastreamento)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(644, 254)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Históricos"
        '
        'lvRastreamento
        '
        Me.lvRastreamento.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvRastreamento.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lvRastreamento.FullRowSelect = True
        Me.lvRastreamento.GridLines = True
        Me.lvRastreamento.HideSelection = False
        Me.lvRastreamento.Location = New System.Drawing.Point(3, 3)
        Me.lvRastreamento.MultiSelect = False
        Me.lvRastreamento.Name = "lvRastreamento"
        Me.lvRastreamento.Size = New System.Drawing.Size(640, 237)
        Me.lvRastreamento.TabIndex = 49
        Me.lvRastreamento.UseCompatibleStateImageBehavior = False
        Me.lvRastreamento.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Data/Hora"
        Me.ColumnHeader9.Width = 150
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Responsável"
        Me.ColumnHeader10.Width = 120
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Descrição"
        Me.ColumnHeader11.Width = 700
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.GroupBox4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(644, 254)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "CST"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtsituacaotribPIS)
        Me.GroupBox6.Controls.Add(Me.txtbasecalcPIS)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.txtValorPIS)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.txtAliqPIS)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(15, 33)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(623, 70)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "CST PIS"
        '
        'txtsituacaotribPIS
        '
        Me.txtsituacaotribPIS.AccessibleDescription = "Nº Documento"
        Me.txtsituacaotribPIS.Enabled = False
        Me.txtsituacaotribPIS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsituacaotribPIS.Location = New System.Drawing.Point(136, 24)
        Me.txtsituacaotribPIS.MaxLength = 5
        Me.txtsituacaotribPIS.Name = "txtsituacaotribPIS"
        Me.txtsituacaotribPIS.Size = New System.Drawing.Size(29, 23)
        Me.txtsituacaotribPIS.TabIndex = 5
        Me.txtsituacaotribPIS.Text = "0"
        '
        'txtbasecalcPIS
        '
        Me.txtbasecalcPIS.AccessibleDescription = ""
        Me.txtbasecalcPIS.Enabled = False
        Me.txtbasecalcPIS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbasecalcPIS.Location = New System.Drawing.Point(256, 24)
        Me.txtbasecalcPIS.Name = "txtbasecalcPIS"
        Me.txtbasecalcPIS.Size = New System.Drawing.Size(91, 23)
        Me.txtbasecalcPIS.TabIndex = 6
        Me.txtbasecalcPIS.Text = "0,00"
        Me.txtbasecalcPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(179, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 15)
        Me.Label11.TabIndex = 10039
        Me.Label11.Text = "Base Cálculo:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(25, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 15)
        Me.Label10.TabIndex = 10038
        Me.Label10.Text = "Situação Tributária:"
        '
        'txtValorPIS
        '
        Me.txtValorPIS.AccessibleDescription = ""
        Me.txtValorPIS.Enabled = False
        Me.txtValorPIS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorPIS.Location = New System.Drawing.Point(536, 24)
        Me.txtValorPIS.Name = "txtValorPIS"
        Me.txtValorPIS.Size = New System.Drawing.Size(81, 23)
        Me.txtValorPIS.TabIndex = 8
        Me.txtValorPIS.Text = "0,00"
        Me.txtValorPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(495, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 15)
        Me.Label23.TabIndex = 10037
        Me.Label23.Text = "Valor:"
        '
        'txtAliqPIS
        '
        Me.txtAliqPIS.AccessibleDescription = ""
        Me.txtAliqPIS.Enabled = False
        Me.txtAliqPIS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqPIS.Location = New System.Drawing.Point(425, 24)
        Me.txtAliqPIS.Name = "txtAliqPIS"
        Me.txtAliqPIS.Size = New System.Drawing.Size(50, 23)
        Me.txtAliqPIS.TabIndex = 7
        Me.txtAliqPIS.Text = "0"
        Me.txtAliqPIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(370, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 15)
        Me.Label24.TabIndex = 10036
        Me.Label24.Text = "Aliq (%):"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtbasecalcCOF)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtsituacaotribCOF)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txtValorCOF)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.txtAliqCOF)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(15, 109)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(623, 70)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "CST COFINS"
        '
        'txtbasecalcCOF
        '
        Me.txtbasecalcCOF.AccessibleDescription = ""
        Me.txtbasecalcCOF.Enabled = False
        Me.txtbasecalcCOF.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbasecalcCOF.Location = New System.Drawing.Point(256, 28)
        Me.txtbasecalcCOF.Name = "txtbasecalcCOF"
        Me.txtbasecalcCOF.Size = New System.Drawing.Size(91, 23)
        Me.txtbasecalcCOF.TabIndex = 2
        Me.txtbasecalcCOF.Text = "0,00"
        Me.txtbasecalcCOF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(179, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 15)
        Me.Label12.TabIndex = 10039
        Me.Label12.Text = "Base Cálculo:"
        '
        'txtsituacaotribCOF
        '
        Me.txtsituacaotribCOF.AccessibleDescription = ""
        Me.txtsituacaotribCOF.Enabled = False
        Me.txtsituacaotribCOF.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsituacaotribCOF.Location = New System.Drawing.Point(136, 30)
        Me.txtsituacaotribCOF.MaxLength = 5
        Me.txtsituacaotribCOF.Name = "txtsituacaotribCOF"
        Me.txtsituacaotribCOF.Size = New System.Drawing.Size(29, 23)
        Me.txtsituacaotribCOF.TabIndex = 1
        Me.txtsituacaotribCOF.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(25, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 15)
        Me.Label15.TabIndex = 10038
        Me.Label15.Text = "Situação Tributária:"
        '
        'txtValorCOF
        '
        Me.txtValorCOF.AccessibleDescription = "Valor Diferença Aliquota"
        Me.txtValorCOF.Enabled = False
        Me.txtValorCOF.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorCOF.Location = New System.Drawing.Point(536, 25)
        Me.txtValorCOF.Name = "txtValorCOF"
        Me.txtValorCOF.Size = New System.Drawing.Size(81, 23)
        Me.txtValorCOF.TabIndex = 4
        Me.txtValorCOF.Text = "0,00"
        Me.txtValorCOF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(495, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 15)
        Me.Label22.TabIndex = 10037
        Me.Label22.Text = "Valor:"
        '
        'txtAliqCOF
        '
        Me.txtAliqCOF.AccessibleDescription = ""
        Me.txtAliqCOF.Enabled = False
        Me.txtAliqCOF.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAliqCOF.Location = New System.Drawing.Point(425, 30)
        Me.txtAliqCOF.Name = "txtAliqCOF"
        Me.txtAliqCOF.Size = New System.Drawing.Size(50, 23)
        Me.txtAliqCOF.TabIndex = 3
        Me.txtAliqCOF.Text = "0"
        Me.txtAliqCOF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(370, 33)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 15)
        Me.Label25.TabIndex = 10036
        Me.Label25.Text = "Aliq (%):"
        '
        'txtCodigoPrincipal
        '
        Me.txtCodigoPrincipal.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigoPrincipal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoPrincipal.Location = New System.Drawing.Point(606, 57)
        Me.txtCodigoPrincipal.Name = "txtCodigoPrincipal"
        Me.txtCodigoPrincipal.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoPrincipal.TabIndex = 26
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btLocalizarContrato)
        Me.GroupBox1.Controls.Add(Me.txtNumeroContrato)
        Me.GroupBox1.Controls.Add(Me.chkContabilAuto)
        Me.GroupBox1.Controls.Add(Me.txtContaContabil)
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
        Me.GroupBox1.Size = New System.Drawing.Size(652, 174)
        Me.GroupBox1.TabIndex = 25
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
        Me.btLocalizarContrato.UseVisualStyleBackColor = True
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
        'chkContabilAuto
        '
        Me.chkContabilAuto.AutoSize = True
        Me.chkContabilAuto.Checked = True
        Me.chkContabilAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContabilAuto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkContabilAuto.Location = New System.Drawing.Point(475, 138)
        Me.chkContabilAuto.Name = "chkContabilAuto"
        Me.chkContabilAuto.Size = New System.Drawing.Size(172, 19)
        Me.chkContabilAuto.TabIndex = 10019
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
        Me.txtContaContabil.TabIndex = 10018
        Me.txtContaContabil.Visible = False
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
        Me.txtComplementoHistorico.Size = New System.Drawing.Size(329, 23)
        Me.txtComplementoHistorico.TabIndex = 13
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
        Me.txtDescricaoHistorico.TabIndex = 12
        '
        'btLimparHistorico
        '
        Me.btLimparHistorico.Image = CType(resources.GetObject("btLimparHistorico.Image"), System.Drawing.Image)
        Me.btLimparHistorico.Location = New System.Drawing.Point(170, 108)
        Me.btLimparHistorico.Name = "btLimparHistorico"
        Me.btLimparHistorico.Size = New System.Drawing.Size(25, 25)
        Me.btLimparHistorico.TabIndex = 11
        Me.btLimparHistorico.UseVisualStyleBackColor = True
        '
        'btLocalizarHistorico
        '
        Me.btLocalizarHistorico.Image = CType(resources.GetObject("btLocalizarHistorico.Image"), System.Drawing.Image)
        Me.btLocalizarHistorico.Location = New System.Drawing.Point(146, 108)
        Me.btLocalizarHistorico.Name = "btLocalizarHistorico"
        Me.btLocalizarHistorico.Size = New System.Drawing.Size(25, 25)
        Me.btLocalizarHistorico.TabIndex = 10
        Me.btLocalizarHistorico.UseVisualStyleBackColor = True
        '
        'txtCodigoHistorico
        '
        Me.txtCodigoHistorico.AccessibleDescription = "Código Histórico"
        Me.txtCodigoHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoHistorico.Location = New System.Drawing.Point(90, 109)
        Me.txtCodigoHistorico.Name = "txtCodigoHistorico"
        Me.txtCodigoHistorico.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoHistorico.TabIndex = 9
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
        Me.btLimparFornecedor.UseVisualStyleBackColor = True
        '
        'btLocalizarFornecedor
        '
        Me.btLocalizarFornecedor.Image = CType(resources.GetObject("btLocalizarFornecedor.Image"), System.Drawing.Image)
        Me.btLocalizarFornecedor.Location = New System.Drawing.Point(146, 80)
        Me.btLocalizarFornecedor.Name = "btLocalizarFornecedor"
        Me.btLocalizarFornecedor.Size = New System.Drawing.Size(25, 25)
        Me.btLocalizarFornecedor.TabIndex = 7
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
        Me.txtDescricaoFornecedor.TabIndex = 6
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
        Me.txtCodigo.Size = New System.Drawing.Size(50, 23)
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
        'openFile
        '
        Me.openFile.FileName = "OpenFileDialog1"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LblStatus)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(167, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(112, 44)
        Me.GroupBox5.TabIndex = 30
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
        'ToolStripEx1
        '
        Me.ToolStripEx1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripEx1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BttNovo, Me.BttSalvar, Me.BttExcluir, Me.ToolStripSeparator3, Me.BttLocalizar, Me.ToolStripSeparator4, Me.BttRecebimento, Me.BttContabilizacao, Me.BttReplicar, Me.btAnterior, Me.txtCodigoPesquisa, Me.btProximo, Me.BttFecha})
        Me.ToolStripEx1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripEx1.Name = "ToolStripEx1"
        Me.ToolStripEx1.Size = New System.Drawing.Size(662, 54)
        Me.ToolStripEx1.TabIndex = 28
        Me.ToolStripEx1.Text = "ToolStripEx1"
        '
        'BttNovo
        '
        Me.BttNovo.AccessibleDescription = "Novo"
        Me.BttNovo.Image = CType(resources.GetObject("BttNovo.Image"), System.Drawing.Image)
        Me.BttNovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttNovo.Name = "BttNovo"
        Me.BttNovo.Size = New System.Drawing.Size(40, 51)
        Me.BttNovo.Text = "Novo"
        Me.BttNovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttSalvar
        '
        Me.BttSalvar.AccessibleDescription = "Salvar"
        Me.BttSalvar.Image = CType(resources.GetObject("BttSalvar.Image"), System.Drawing.Image)
        Me.BttSalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttSalvar.Name = "BttSalvar"
        Me.BttSalvar.Size = New System.Drawing.Size(42, 51)
        Me.BttSalvar.Text = "Salvar"
        Me.BttSalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttExcluir
        '
        Me.BttExcluir.AccessibleDescription = "Excluir"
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
        Me.BttLocalizar.AccessibleDescription = "Localizar"
        Me.BttLocalizar.Image = CType(resources.GetObject("BttLocalizar.Image"), System.Drawing.Image)
        Me.BttLocalizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttLocalizar.Name = "BttLocalizar"
        Me.BttLocalizar.Size = New System.Drawing.Size(57, 51)
        Me.BttLocalizar.Text = "Localizar"
        Me.BttLocalizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 54)
        '
        'BttRecebimento
        '
        Me.BttRecebimento.AccessibleDescription = "Recebimento"
        Me.BttRecebimento.Image = CType(resources.GetObject("BttRecebimento.Image"), System.Drawing.Image)
        Me.BttRecebimento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttRecebimento.Name = "BttRecebimento"
        Me.BttRecebimento.Size = New System.Drawing.Size(81, 51)
        Me.BttRecebimento.Text = "Recebimento"
        Me.BttRecebimento.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BttContabilizacao
        '
        Me.BttContabilizacao.AccessibleDescription = "Contabilização"
        Me.BttContabilizacao.Image = CType(resources.GetObject("BttContabilizacao.Image"), System.Drawing.Image)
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
        Me.BttFecha.AccessibleDescription = "Fechar"
        Me.BttFecha.Image = CType(resources.GetObject("BttFecha.Image"), System.Drawing.Image)
        Me.BttFecha.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BttFecha.Name = "BttFecha"
        Me.BttFecha.Size = New System.Drawing.Size(46, 51)
        Me.BttFecha.Text = "Fechar"
        Me.BttFecha.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmLanctoReceber
        '
        Me.AccessibleDescription = "Lançamento - Contas a Receber"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 583)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtCodigoPrincipal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStripEx1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLanctoReceber"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lançamento - Contas a Receber"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStripEx1.ResumeLayout(False)
        Me.ToolStripEx1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
