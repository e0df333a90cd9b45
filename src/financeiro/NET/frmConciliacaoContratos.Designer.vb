Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConciliacaoContratos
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
    'Pode ser modificado utilizando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.btImprimir = New System.Windows.Forms.ToolStripButton()
        Me.btFechar = New System.Windows.Forms.ToolStripButton()
        Me.grpPesquisa = New System.Windows.Forms.GroupBox()
        Me.txtDescrCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtCodigoCentroCusto = New System.Windows.Forms.TextBox()
        Me.txtCodigoStringCentroCusto = New System.Windows.Forms.TextBox()
        Me.btLimparCentroCusto = New System.Windows.Forms.Button()
        Me.btPesqCentroCusto = New System.Windows.Forms.Button()
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.txtValorAte = New System.Windows.Forms.TextBox()
        Me.txtValorDe = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.lblCentroCusto = New System.Windows.Forms.Label()
        Me.lblHistorico = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpDados = New System.Windows.Forms.GroupBox()
        Me.grpOpcoes = New System.Windows.Forms.GroupBox()
        Me.btnPesqOpcoes = New System.Windows.Forms.Button()
        Me.rdoCentroCusto = New System.Windows.Forms.RadioButton()
        Me.rdoContrato = New System.Windows.Forms.RadioButton()
        Me.txtOpcao = New System.Windows.Forms.TextBox()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.lvListaConciliacaoContratos = New System.Windows.Forms.ListView()
        Me.IdLancamento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dtData = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsHistorico = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsFornecedor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsNumDocumento = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.vlValor = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CodContrato = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsCentroCusto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dsDescricao = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chkSeleciona = New System.Windows.Forms.CheckBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.dtpFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpInicial = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1.SuspendLayout()
        Me.grpPesquisa.SuspendLayout()
        Me.grpDados.SuspendLayout()
        Me.grpOpcoes.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPesquisar, Me.btImprimir, Me.btFechar})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1061, 54)
        Me.ToolStrip1.TabIndex = 41
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'btImprimir
        '
        Me.btImprimir.Image = My.Resources.Resources.printer
        Me.btImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btImprimir.Name = "btImprimir"
        Me.btImprimir.Size = New System.Drawing.Size(57, 51)
        Me.btImprimir.Text = "&Imprimir"
        Me.btImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'grpPesquisa
        '
        Me.grpPesquisa.Controls.Add(Me.dtpFinal)
        Me.grpPesquisa.Controls.Add(Me.dtpInicial)
        Me.grpPesquisa.Controls.Add(Me.txtDescrCentroCusto)
        Me.grpPesquisa.Controls.Add(Me.txtCodigoCentroCusto)
        Me.grpPesquisa.Controls.Add(Me.txtCodigoStringCentroCusto)
        Me.grpPesquisa.Controls.Add(Me.btLimparCentroCusto)
        Me.grpPesquisa.Controls.Add(Me.btPesqCentroCusto)
        Me.grpPesquisa.Controls.Add(Me.txtHistorico)
        Me.grpPesquisa.Controls.Add(Me.txtValorAte)
        Me.grpPesquisa.Controls.Add(Me.txtValorDe)
        Me.grpPesquisa.Controls.Add(Me.Label3)
        Me.grpPesquisa.Controls.Add(Me.txtNumeroDocumento)
        Me.grpPesquisa.Controls.Add(Me.lblCentroCusto)
        Me.grpPesquisa.Controls.Add(Me.lblHistorico)
        Me.grpPesquisa.Controls.Add(Me.Label6)
        Me.grpPesquisa.Controls.Add(Me.Label2)
        Me.grpPesquisa.Controls.Add(Me.Label4)
        Me.grpPesquisa.Controls.Add(Me.Label1)
        Me.grpPesquisa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPesquisa.Location = New System.Drawing.Point(6, 57)
        Me.grpPesquisa.Name = "grpPesquisa"
        Me.grpPesquisa.Size = New System.Drawing.Size(1049, 85)
        Me.grpPesquisa.TabIndex = 40
        Me.grpPesquisa.TabStop = False
        Me.grpPesquisa.Text = "Pesquisa : "
        '
        'txtDescrCentroCusto
        '
        Me.txtDescrCentroCusto.AccessibleDescription = "Descrição do Centro de Custo"
        Me.txtDescrCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescrCentroCusto.Location = New System.Drawing.Point(782, 51)
        Me.txtDescrCentroCusto.Name = "txtDescrCentroCusto"
        Me.txtDescrCentroCusto.ReadOnly = True
        Me.txtDescrCentroCusto.Size = New System.Drawing.Size(259, 23)
        Me.txtDescrCentroCusto.TabIndex = 47
        Me.txtDescrCentroCusto.TabStop = False
        Me.txtDescrCentroCusto.Visible = False
        '
        'txtCodigoCentroCusto
        '
        Me.txtCodigoCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoCentroCusto.Location = New System.Drawing.Point(674, 51)
        Me.txtCodigoCentroCusto.Name = "txtCodigoCentroCusto"
        Me.txtCodigoCentroCusto.ReadOnly = True
        Me.txtCodigoCentroCusto.Size = New System.Drawing.Size(102, 23)
        Me.txtCodigoCentroCusto.TabIndex = 46
        Me.txtCodigoCentroCusto.TabStop = False
        Me.txtCodigoCentroCusto.Visible = False
        '
        'txtCodigoStringCentroCusto
        '
        Me.txtCodigoStringCentroCusto.AccessibleDescription = "Código do Centro de Custo"
        Me.txtCodigoStringCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoStringCentroCusto.Location = New System.Drawing.Point(674, 20)
        Me.txtCodigoStringCentroCusto.Name = "txtCodigoStringCentroCusto"
        Me.txtCodigoStringCentroCusto.Size = New System.Drawing.Size(102, 23)
        Me.txtCodigoStringCentroCusto.TabIndex = 43
        Me.txtCodigoStringCentroCusto.Visible = False
        '
        'btLimparCentroCusto
        '
        Me.btLimparCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLimparCentroCusto.Image = My.Resources.Resources.remove1
        Me.btLimparCentroCusto.Location = New System.Drawing.Point(805, 20)
        Me.btLimparCentroCusto.Name = "btLimparCentroCusto"
        Me.btLimparCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btLimparCentroCusto.TabIndex = 45
        Me.btLimparCentroCusto.TabStop = False
        Me.btLimparCentroCusto.UseVisualStyleBackColor = True
        Me.btLimparCentroCusto.Visible = False
        '
        'btPesqCentroCusto
        '
        Me.btPesqCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPesqCentroCusto.Image = My.Resources.Resources.search1
        Me.btPesqCentroCusto.Location = New System.Drawing.Point(782, 20)
        Me.btPesqCentroCusto.Name = "btPesqCentroCusto"
        Me.btPesqCentroCusto.Size = New System.Drawing.Size(23, 23)
        Me.btPesqCentroCusto.TabIndex = 44
        Me.btPesqCentroCusto.UseVisualStyleBackColor = True
        Me.btPesqCentroCusto.Visible = False
        '
        'txtHistorico
        '
        Me.txtHistorico.AccessibleDescription = "Histórico"
        Me.txtHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistorico.Location = New System.Drawing.Point(404, 51)
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.Size = New System.Drawing.Size(169, 23)
        Me.txtHistorico.TabIndex = 6
        Me.txtHistorico.Visible = False
        '
        'txtValorAte
        '
        Me.txtValorAte.AccessibleDescription = "Valor Até"
        Me.txtValorAte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorAte.Location = New System.Drawing.Point(198, 52)
        Me.txtValorAte.Name = "txtValorAte"
        Me.txtValorAte.Size = New System.Drawing.Size(105, 23)
        Me.txtValorAte.TabIndex = 4
        Me.txtValorAte.Visible = False
        '
        'txtValorDe
        '
        Me.txtValorDe.AccessibleDescription = "Valor De"
        Me.txtValorDe.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorDe.Location = New System.Drawing.Point(62, 52)
        Me.txtValorDe.Name = "txtValorDe"
        Me.txtValorDe.Size = New System.Drawing.Size(105, 23)
        Me.txtValorDe.TabIndex = 2
        Me.txtValorDe.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Valor:"
        Me.Label3.Visible = False
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.AccessibleDescription = "Nº Documento"
        Me.txtNumeroDocumento.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(404, 20)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(169, 23)
        Me.txtNumeroDocumento.TabIndex = 5
        Me.txtNumeroDocumento.Visible = False
        '
        'lblCentroCusto
        '
        Me.lblCentroCusto.AutoSize = True
        Me.lblCentroCusto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCentroCusto.Location = New System.Drawing.Point(579, 25)
        Me.lblCentroCusto.Name = "lblCentroCusto"
        Me.lblCentroCusto.Size = New System.Drawing.Size(96, 15)
        Me.lblCentroCusto.TabIndex = 18
        Me.lblCentroCusto.Text = "Centro de Custo:"
        Me.lblCentroCusto.Visible = False
        '
        'lblHistorico
        '
        Me.lblHistorico.AutoSize = True
        Me.lblHistorico.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHistorico.Location = New System.Drawing.Point(347, 55)
        Me.lblHistorico.Name = "lblHistorico"
        Me.lblHistorico.Size = New System.Drawing.Size(58, 15)
        Me.lblHistorico.TabIndex = 18
        Me.lblHistorico.Text = "Histórico:"
        Me.lblHistorico.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(315, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Nº Documento:"
        Me.Label6.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Período:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(170, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 15)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "até"
        Me.Label4.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(170, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "até"
        '
        'grpDados
        '
        Me.grpDados.Controls.Add(Me.grpOpcoes)
        Me.grpDados.Controls.Add(Me.lvListaConciliacaoContratos)
        Me.grpDados.Controls.Add(Me.chkSeleciona)
        Me.grpDados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDados.Location = New System.Drawing.Point(6, 141)
        Me.grpDados.Name = "grpDados"
        Me.grpDados.Size = New System.Drawing.Size(1049, 369)
        Me.grpDados.TabIndex = 39
        Me.grpDados.TabStop = False
        '
        'grpOpcoes
        '
        Me.grpOpcoes.Controls.Add(Me.btnPesqOpcoes)
        Me.grpOpcoes.Controls.Add(Me.rdoCentroCusto)
        Me.grpOpcoes.Controls.Add(Me.rdoContrato)
        Me.grpOpcoes.Controls.Add(Me.txtOpcao)
        Me.grpOpcoes.Controls.Add(Me.btnAplicar)
        Me.grpOpcoes.Location = New System.Drawing.Point(863, 67)
        Me.grpOpcoes.Name = "grpOpcoes"
        Me.grpOpcoes.Size = New System.Drawing.Size(179, 183)
        Me.grpOpcoes.TabIndex = 23
        Me.grpOpcoes.TabStop = False
        Me.grpOpcoes.Text = "Contrato:"
        '
        'btnPesqOpcoes
        '
        Me.btnPesqOpcoes.Enabled = False
        Me.btnPesqOpcoes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesqOpcoes.Image = My.Resources.Resources.search1
        Me.btnPesqOpcoes.Location = New System.Drawing.Point(151, 85)
        Me.btnPesqOpcoes.Name = "btnPesqOpcoes"
        Me.btnPesqOpcoes.Size = New System.Drawing.Size(23, 23)
        Me.btnPesqOpcoes.TabIndex = 48
        Me.btnPesqOpcoes.UseVisualStyleBackColor = True
        '
        'rdoCentroCusto
        '
        Me.rdoCentroCusto.AccessibleDescription = "Seleciona Centro Custo"
        Me.rdoCentroCusto.AutoSize = True
        Me.rdoCentroCusto.Location = New System.Drawing.Point(10, 52)
        Me.rdoCentroCusto.Name = "rdoCentroCusto"
        Me.rdoCentroCusto.Size = New System.Drawing.Size(114, 19)
        Me.rdoCentroCusto.TabIndex = 20
        Me.rdoCentroCusto.Text = "Centro de Custo"
        Me.rdoCentroCusto.UseVisualStyleBackColor = True
        '
        'rdoContrato
        '
        Me.rdoContrato.AccessibleDescription = "Seleciona Contrato"
        Me.rdoContrato.AutoSize = True
        Me.rdoContrato.Checked = True
        Me.rdoContrato.Location = New System.Drawing.Point(10, 28)
        Me.rdoContrato.Name = "rdoContrato"
        Me.rdoContrato.Size = New System.Drawing.Size(79, 19)
        Me.rdoContrato.TabIndex = 20
        Me.rdoContrato.TabStop = True
        Me.rdoContrato.Text = "Contratos"
        Me.rdoContrato.UseVisualStyleBackColor = True
        '
        'txtOpcao
        '
        Me.txtOpcao.AccessibleDescription = "Recebe Contrato ou Centro de Custo"
        Me.txtOpcao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpcao.Location = New System.Drawing.Point(7, 85)
        Me.txtOpcao.Name = "txtOpcao"
        Me.txtOpcao.Size = New System.Drawing.Size(143, 23)
        Me.txtOpcao.TabIndex = 2
        '
        'btnAplicar
        '
        Me.btnAplicar.AccessibleDescription = "Aplicar"
        Me.btnAplicar.Enabled = False
        Me.btnAplicar.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicar.Image = My.Resources.Resources.accept
        Me.btnAplicar.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnAplicar.Location = New System.Drawing.Point(25, 127)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(126, 38)
        Me.btnAplicar.TabIndex = 7
        Me.btnAplicar.Text = "        &Aplicar"
        Me.btnAplicar.UseVisualStyleBackColor = True
        '
        'lvListaConciliacaoContratos
        '
        Me.lvListaConciliacaoContratos.AccessibleDescription = "Lista Contas a Pagar"
        Me.lvListaConciliacaoContratos.CheckBoxes = True
        Me.lvListaConciliacaoContratos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdLancamento, Me.dtData, Me.dsHistorico, Me.dsFornecedor, Me.dsNumDocumento, Me.vlValor, Me.CodContrato, Me.dsCentroCusto, Me.dsDescricao})
        Me.lvListaConciliacaoContratos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListaConciliacaoContratos.FullRowSelect = True
        Me.lvListaConciliacaoContratos.GridLines = True
        Me.lvListaConciliacaoContratos.HideSelection = False
        Me.lvListaConciliacaoContratos.Location = New System.Drawing.Point(7, 16)
        Me.lvListaConciliacaoContratos.MultiSelect = False
        Me.lvListaConciliacaoContratos.Name = "lvListaConciliacaoContratos"
        Me.lvListaConciliacaoContratos.Size = New System.Drawing.Size(850, 344)
        Me.lvListaConciliacaoContratos.TabIndex = 14
        Me.lvListaConciliacaoContratos.UseCompatibleStateImageBehavior = False
        Me.lvListaConciliacaoContratos.View = System.Windows.Forms.View.Details
        '
        'IdLancamento
        '
        Me.IdLancamento.Text = "Nº Lancto"
        Me.IdLancamento.Width = 80
        '
        'dtData
        '
        Me.dtData.Text = "Data"
        Me.dtData.Width = 100
        '
        'dsHistorico
        '
        Me.dsHistorico.Text = "Histórico"
        Me.dsHistorico.Width = 150
        '
        'dsFornecedor
        '
        Me.dsFornecedor.Text = "Fornecedor"
        Me.dsFornecedor.Width = 140
        '
        'dsNumDocumento
        '
        Me.dsNumDocumento.Text = "Documento"
        Me.dsNumDocumento.Width = 90
        '
        'vlValor
        '
        Me.vlValor.Text = "Valor (R$)"
        Me.vlValor.Width = 90
        '
        'CodContrato
        '
        Me.CodContrato.Text = "Contrato"
        '
        'dsCentroCusto
        '
        Me.dsCentroCusto.Text = "Cód. Centro Custo"
        Me.dsCentroCusto.Width = 100
        '
        'dsDescricao
        '
        Me.dsDescricao.Text = "Descrição Centro Custo"
        Me.dsDescricao.Width = 110
        '
        'chkSeleciona
        '
        Me.chkSeleciona.AutoSize = True
        Me.chkSeleciona.Location = New System.Drawing.Point(911, 28)
        Me.chkSeleciona.Name = "chkSeleciona"
        Me.chkSeleciona.Size = New System.Drawing.Size(90, 19)
        Me.chkSeleciona.TabIndex = 19
        Me.chkSeleciona.Text = "Marca Tudo"
        Me.chkSeleciona.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'dtpFinal
        '
        Me.dtpFinal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFinal.Location = New System.Drawing.Point(198, 18)
        Me.dtpFinal.Name = "dtpFinal"
        Me.dtpFinal.Size = New System.Drawing.Size(105, 23)
        Me.dtpFinal.TabIndex = 49
        '
        'dtpInicial
        '
        Me.dtpInicial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpInicial.Location = New System.Drawing.Point(62, 18)
        Me.dtpInicial.Name = "dtpInicial"
        Me.dtpInicial.Size = New System.Drawing.Size(105, 23)
        Me.dtpInicial.TabIndex = 48
        '
        'frmConciliacaoContratos
        '
        Me.AccessibleDescription = "Conciliação de Contratos"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 514)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grpPesquisa)
        Me.Controls.Add(Me.grpDados)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConciliacaoContratos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conciliação de Contratos"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpPesquisa.ResumeLayout(False)
        Me.grpPesquisa.PerformLayout()
        Me.grpDados.ResumeLayout(False)
        Me.grpDados.PerformLayout()
        Me.grpOpcoes.ResumeLayout(False)
        Me.grpOpcoes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents grpPesquisa As System.Windows.Forms.GroupBox
    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
    Friend WithEvents txtValorAte As System.Windows.Forms.TextBox
    Friend WithEvents txtValorDe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents lblHistorico As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents chkSeleciona As System.Windows.Forms.CheckBox
    Friend WithEvents lvListaConciliacaoContratos As System.Windows.Forms.ListView
    Friend WithEvents IdLancamento As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodContrato As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtData As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsNumDocumento As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsHistorico As System.Windows.Forms.ColumnHeader
    Friend WithEvents vlValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsFornecedor As System.Windows.Forms.ColumnHeader
    Friend WithEvents dsCentroCusto As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCentroCusto As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents grpOpcoes As System.Windows.Forms.GroupBox
    Friend WithEvents rdoContrato As System.Windows.Forms.RadioButton
    Friend WithEvents txtOpcao As System.Windows.Forms.TextBox
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents dsDescricao As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtCodigoCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoStringCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents btLimparCentroCusto As System.Windows.Forms.Button
    Friend WithEvents btPesqCentroCusto As System.Windows.Forms.Button
    Friend WithEvents txtDescrCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqOpcoes As System.Windows.Forms.Button
    Friend WithEvents rdoCentroCusto As System.Windows.Forms.RadioButton
    Friend WithEvents dtpFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpInicial As System.Windows.Forms.DateTimePicker

End Class
End Namespace
