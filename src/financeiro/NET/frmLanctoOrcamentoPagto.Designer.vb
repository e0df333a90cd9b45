Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanctoOrcamentoPagto
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanctoOrcamentoPagto))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNovo = New System.Windows.Forms.ToolStripButton()
        Me.btSalvar = New System.Windows.Forms.ToolStripButton()
        Me.btExcluir = New System.Windows.Forms.ToolStripButton()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btnLctoMedia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.RbtSaida = New System.Windows.Forms.RadioButton()
        Me.RbtEntrada = New System.Windows.Forms.RadioButton()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigoCentroCusto = New System.Windows.Forms.TextBox()
        Me.chkEfetivar = New System.Windows.Forms.CheckBox()
        Me.txtParcela = New System.Windows.Forms.TextBox()
        Me.lblParcela = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.lblValor = New System.Windows.Forms.Label()
        Me.lblCentroCusto = New System.Windows.Forms.Label()
        Me.btLimparCentroCusto = New System.Windows.Forms.Button()
        Me.btLocalizarCentroCusto = New System.Windows.Forms.Button()
        Me.txtDescCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtCodigoStringCentroCusto = New System.Windows.Forms.TextBox()
        Me.btLimparFornecedor = New System.Windows.Forms.Button()
        Me.btLocalizarFornecedor = New System.Windows.Forms.Button()
        Me.txtDescricaoFornecedor = New System.Windows.Forms.TextBox()
        Me.txtCodigoFornecedor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.lblHistorico = New System.Windows.Forms.Label()
        Me.lblDataLancto = New System.Windows.Forms.Label()
        Me.dtDataLancamento = New Apoio.UI.DateTimePickerEx()
        Me.ToolStrip1.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNovo, Me.btSalvar, Me.btExcluir, Me.btPesquisar, Me.btnLctoMedia, Me.ToolStripButton1, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(568, 54)
        Me.ToolStrip1.TabIndex = 2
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
        Me.btExcluir.Size = New System.Drawing.Size(45, 51)
        Me.btExcluir.Text = "&Excluir"
        Me.btExcluir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'btnLctoMedia
        '
        Me.btnLctoMedia.AccessibleDescription = "Lcto Media"
        Me.btnLctoMedia.Image = My.Resources.Resources.imgGrafico
        Me.btnLctoMedia.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnLctoMedia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLctoMedia.Name = "btnLctoMedia"
        Me.btnLctoMedia.Size = New System.Drawing.Size(70, 51)
        Me.btnLctoMedia.Text = "&Lcto Média"
        Me.btnLctoMedia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnLctoMedia.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.imgImport
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(102, 51)
        Me.ToolStripButton1.Text = "&Importar Planilha"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.RbtSaida)
        Me.grpDados.Controls.Add(Me.RbtEntrada)
        Me.grpDados.Controls.Add(Me.txtCodigo)
        Me.grpDados.Controls.Add(Me.Label1)
        Me.grpDados.Controls.Add(Me.txtCodigoCentroCusto)
        Me.grpDados.Controls.Add(Me.chkEfetivar)
        Me.grpDados.Controls.Add(Me.txtParcela)
        Me.grpDados.Controls.Add(Me.lblParcela)
        Me.grpDados.Controls.Add(Me.txtValor)
        Me.grpDados.Controls.Add(Me.lblValor)
        Me.grpDados.Controls.Add(Me.lblCentroCusto)
        Me.grpDados.Controls.Add(Me.btLimparCentroCusto)
        Me.grpDados.Controls.Add(Me.btLocalizarCentroCusto)
        Me.grpDados.Controls.Add(Me.txtDescCentroCusto)
        Me.grpDados.Controls.Add(Me.txtCodigoStringCentroCusto)
        Me.grpDados.Controls.Add(Me.btLimparFornecedor)
        Me.grpDados.Controls.Add(Me.btLocalizarFornecedor)
        Me.grpDados.Controls.Add(Me.txtDescricaoFornecedor)
        Me.grpDados.Controls.Add(Me.txtCodigoFornecedor)
        Me.grpDados.Controls.Add(Me.Label2)
        Me.grpDados.Controls.Add(Me.txtHistorico)
        Me.grpDados.Controls.Add(Me.lblHistorico)
        Me.grpDados.Controls.Add(Me.lblDataLancto)
        Me.grpDados.Controls.Add(Me.dtDataLancamento)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(12, 66)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(552, 289)
        Me.grpDados.TabIndex = 3
        Me.grpDados.TabStop = False
        Me.grpDados.Text = "Dados"
        '
        'RbtSaida
        '
        Me.RbtSaida.AccessibleDescription = "Saida"
        Me.RbtSaida.AutoSize = True
        Me.RbtSaida.Location = New System.Drawing.Point(374, 36)
        Me.RbtSaida.Name = "RbtSaida"
        Me.RbtSaida.Size = New System.Drawing.Size(54, 19)
        Me.RbtSaida.TabIndex = 15
        Me.RbtSaida.Text = "Saida"
        Me.RbtSaida.UseVisualStyleBackColor = True
        '
        'RbtEntrada
        '
        Me.RbtEntrada.AccessibleDescription = "Entradas"
        Me.RbtEntrada.AutoSize = True
        Me.RbtEntrada.Checked = True
        Me.RbtEntrada.Location = New System.Drawing.Point(234, 36)
        Me.RbtEntrada.Name = "RbtEntrada"
        Me.RbtEntrada.Size = New System.Drawing.Size(67, 19)
        Me.RbtEntrada.TabIndex = 14
        Me.RbtEntrada.TabStop = True
        Me.RbtEntrada.Text = "Entrada"
        Me.RbtEntrada.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Control
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(79, 17)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigo.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Código:"
        '
        'txtCodigoCentroCusto
        '
        Me.txtCodigoCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCentroCusto.Location = New System.Drawing.Point(240, 197)
        Me.txtCodigoCentroCusto.Name = "txtCodigoCentroCusto"
        Me.txtCodigoCentroCusto.ReadOnly = True
        Me.txtCodigoCentroCusto.Size = New System.Drawing.Size(50, 23)
        Me.txtCodigoCentroCusto.TabIndex = 54
        Me.txtCodigoCentroCusto.TabStop = False
        '
        'chkEfetivar
        '
        Me.chkEfetivar.AccessibleDescription = "Efetivar"
        Me.chkEfetivar.AutoSize = True
        Me.chkEfetivar.Checked = True
        Me.chkEfetivar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEfetivar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEfetivar.Location = New System.Drawing.Point(406, 229)
        Me.chkEfetivar.Name = "chkEfetivar"
        Me.chkEfetivar.Size = New System.Drawing.Size(70, 19)
        Me.chkEfetivar.TabIndex = 11
        Me.chkEfetivar.Text = "Efetivar"
        Me.chkEfetivar.UseVisualStyleBackColor = True
        Me.chkEfetivar.Visible = False
        '
        'txtParcela
        '
        Me.txtParcela.AccessibleDescription = "Parcela"
        Me.txtParcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParcela.Location = New System.Drawing.Point(292, 226)
        Me.txtParcela.Name = "txtParcela"
        Me.txtParcela.Size = New System.Drawing.Size(105, 23)
        Me.txtParcela.TabIndex = 10
        Me.txtParcela.Visible = False
        '
        'lblParcela
        '
        Me.lblParcela.AccessibleDescription = "Parcela"
        Me.lblParcela.AutoSize = True
        Me.lblParcela.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParcela.Location = New System.Drawing.Point(239, 229)
        Me.lblParcela.Name = "lblParcela"
        Me.lblParcela.Size = New System.Drawing.Size(51, 15)
        Me.lblParcela.TabIndex = 53
        Me.lblParcela.Text = "Parcela.:"
        Me.lblParcela.Visible = False
        '
        'txtValor
        '
        Me.txtValor.AccessibleDescription = "Valor"
        Me.txtValor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(79, 227)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(105, 23)
        Me.txtValor.TabIndex = 12
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblValor
        '
        Me.lblValor.AccessibleDescription = "Valor"
        Me.lblValor.AutoSize = True
        Me.lblValor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValor.Location = New System.Drawing.Point(39, 230)
        Me.lblValor.Name = "lblValor"
        Me.lblValor.Size = New System.Drawing.Size(37, 15)
        Me.lblValor.TabIndex = 50
        Me.lblValor.Text = "Valor:"
        '
        'lblCentroCusto
        '
        Me.lblCentroCusto.AccessibleDescription = "Centro de Custo"
        Me.lblCentroCusto.AutoSize = True
        Me.lblCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentroCusto.Location = New System.Drawing.Point(18, 202)
        Me.lblCentroCusto.Name = "lblCentroCusto"
        Me.lblCentroCusto.Size = New System.Drawing.Size(55, 15)
        Me.lblCentroCusto.TabIndex = 49
        Me.lblCentroCusto.Text = "C. Custo:"
        '
        'btLimparCentroCusto
        '
        Me.btLimparCentroCusto.Image = CType(resources.GetObject("btLimparCentroCusto.Image"), System.Drawing.Image)
        Me.btLimparCentroCusto.Location = New System.Drawing.Point(213, 197)
        Me.btLimparCentroCusto.Name = "btLimparCentroCusto"
        Me.btLimparCentroCusto.Size = New System.Drawing.Size(25, 25)
        Me.btLimparCentroCusto.TabIndex = 8
        Me.btLimparCentroCusto.UseVisualStyleBackColor = True
        '
        'btLocalizarCentroCusto
        '
        Me.btLocalizarCentroCusto.Image = CType(resources.GetObject("btLocalizarCentroCusto.Image"), System.Drawing.Image)
        Me.btLocalizarCentroCusto.Location = New System.Drawing.Point(189, 197)
        Me.btLocalizarCentroCusto.Name = "btLocalizarCentroCusto"
        Me.btLocalizarCentroCusto.Size = New System.Drawing.Size(25, 25)
        Me.btLocalizarCentroCusto.TabIndex = 7
        Me.btLocalizarCentroCusto.UseVisualStyleBackColor = True
        '
        'txtDescCentroCusto
        '
        Me.txtDescCentroCusto.AccessibleDescription = "Descrição Centro de Custo"
        Me.txtDescCentroCusto.Enabled = False
        Me.txtDescCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescCentroCusto.Location = New System.Drawing.Point(292, 197)
        Me.txtDescCentroCusto.Name = "txtDescCentroCusto"
        Me.txtDescCentroCusto.Size = New System.Drawing.Size(253, 23)
        Me.txtDescCentroCusto.TabIndex = 9
        '
        'txtCodigoStringCentroCusto
        '
        Me.txtCodigoStringCentroCusto.AccessibleDescription = "Código String Centro Custo"
        Me.txtCodigoStringCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoStringCentroCusto.Location = New System.Drawing.Point(79, 198)
        Me.txtCodigoStringCentroCusto.Name = "txtCodigoStringCentroCusto"
        Me.txtCodigoStringCentroCusto.Size = New System.Drawing.Size(105, 23)
        Me.txtCodigoStringCentroCusto.TabIndex = 6
        '
        'btLimparFornecedor
        '
        Me.btLimparFornecedor.Image = CType(resources.GetObject("btLimparFornecedor.Image"), System.Drawing.Image)
        Me.btLimparFornecedor.Location = New System.Drawing.Point(213, 168)
        Me.btLimparFornecedor.Name = "btLimparFornecedor"
        Me.btLimparFornecedor.Size = New System.Drawing.Size(25, 25)
        Me.btLimparFornecedor.TabIndex = 4
        Me.btLimparFornecedor.UseVisualStyleBackColor = True
        '
        'btLocalizarFornecedor
        '
        Me.btLocalizarFornecedor.Image = CType(resources.GetObject("btLocalizarFornecedor.Image"), System.Drawing.Image)
        Me.btLocalizarFornecedor.Location = New System.Drawing.Point(189, 168)
        Me.btLocalizarFornecedor.Name = "btLocalizarFornecedor"
        Me.btLocalizarFornecedor.Size = New System.Drawing.Size(25, 25)
        Me.btLocalizarFornecedor.TabIndex = 3
        Me.btLocalizarFornecedor.UseVisualStyleBackColor = True
        '
        'txtDescricaoFornecedor
        '
        Me.txtDescricaoFornecedor.AccessibleDescription = "Descrição Fornecedor"
        Me.txtDescricaoFornecedor.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescricaoFornecedor.Enabled = False
        Me.txtDescricaoFornecedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescricaoFornecedor.Location = New System.Drawing.Point(240, 169)
        Me.txtDescricaoFornecedor.Name = "txtDescricaoFornecedor"
        Me.txtDescricaoFornecedor.Size = New System.Drawing.Size(305, 23)
        Me.txtDescricaoFornecedor.TabIndex = 5
        '
        'txtCodigoFornecedor
        '
        Me.txtCodigoFornecedor.AccessibleDescription = "Fornecedor"
        Me.txtCodigoFornecedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoFornecedor.Location = New System.Drawing.Point(79, 169)
        Me.txtCodigoFornecedor.Name = "txtCodigoFornecedor"
        Me.txtCodigoFornecedor.Size = New System.Drawing.Size(105, 23)
        Me.txtCodigoFornecedor.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 173)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Fornecedor:"
        '
        'txtHistorico
        '
        Me.txtHistorico.AccessibleDescription = "Histórico"
        Me.txtHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistorico.Location = New System.Drawing.Point(79, 74)
        Me.txtHistorico.Multiline = True
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistorico.Size = New System.Drawing.Size(467, 89)
        Me.txtHistorico.TabIndex = 1
        '
        'lblHistorico
        '
        Me.lblHistorico.AccessibleDescription = "Histórico"
        Me.lblHistorico.AutoSize = True
        Me.lblHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistorico.Location = New System.Drawing.Point(18, 77)
        Me.lblHistorico.Name = "lblHistorico"
        Me.lblHistorico.Size = New System.Drawing.Size(58, 15)
        Me.lblHistorico.TabIndex = 38
        Me.lblHistorico.Text = "Histórico:"
        '
        'lblDataLancto
        '
        Me.lblDataLancto.AccessibleDescription = "Data Lançamento"
        Me.lblDataLancto.AutoSize = True
        Me.lblDataLancto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataLancto.Location = New System.Drawing.Point(10, 49)
        Me.lblDataLancto.Name = "lblDataLancto"
        Me.lblDataLancto.Size = New System.Drawing.Size(67, 15)
        Me.lblDataLancto.TabIndex = 36
        Me.lblDataLancto.Text = "Data LCTO:"
        '
        'dtDataLancamento
        '
        Me.dtDataLancamento.AccessibleDescription = "Data Lançamento"
        Me.dtDataLancamento.CustomFormat = ""
        Me.dtDataLancamento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDataLancamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtDataLancamento.Location = New System.Drawing.Point(79, 45)
        Me.dtDataLancamento.Name = "dtDataLancamento"
        Me.dtDataLancamento.Size = New System.Drawing.Size(103, 23)
        Me.dtDataLancamento.TabIndex = 0
        '
        'frmLanctoOrcamentoPagto
        '
        Me.AccessibleDescription = "Laçamentos de Orçamento"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(568, 361)
        Me.Controls.Add(Me.grpDados)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLanctoOrcamentoPagto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lançamento de Previsão"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents lblDataLancto As System.Windows.Forms.Label
    Friend WithEvents dtDataLancamento As Apoio.UI.DateTimePickerEx
    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
    Friend WithEvents lblHistorico As System.Windows.Forms.Label
    Friend WithEvents btLimparFornecedor As System.Windows.Forms.Button
    Friend WithEvents btLocalizarFornecedor As System.Windows.Forms.Button
    Friend WithEvents txtDescricaoFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents lblValor As System.Windows.Forms.Label
    Friend WithEvents lblCentroCusto As System.Windows.Forms.Label
    Friend WithEvents btLimparCentroCusto As System.Windows.Forms.Button
    Friend WithEvents btLocalizarCentroCusto As System.Windows.Forms.Button
    Friend WithEvents txtDescCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoStringCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents chkEfetivar As System.Windows.Forms.CheckBox
    Friend WithEvents txtParcela As System.Windows.Forms.TextBox
    Friend WithEvents lblParcela As System.Windows.Forms.Label
    Friend WithEvents txtCodigoCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents btnLctoMedia As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents RbtSaida As System.Windows.Forms.RadioButton
    Friend WithEvents RbtEntrada As System.Windows.Forms.RadioButton
End Class
End Namespace
