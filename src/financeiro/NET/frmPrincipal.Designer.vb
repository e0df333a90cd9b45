Namespace Financeiro.NET
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.menuPrincipal = New Financeiro.NET.MenuStripEx()
        Me.CadastrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistóricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContratoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentroDeCustosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoDeCustoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FornecedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AgênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContaCorrenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.UsuáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PermissãoDeMenusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMovimentacao = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMovimentacaoContasPagar = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMovimentacaoContasPagarLancamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuMovimentacaoContasPagarLancamentoSimplificado = New System.Windows.Forms.ToolStripMenuItem()
        Me.PesquisaLançamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdiantamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LançamentoDeAdiantamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaDeAdiantamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListaAdiantamentoEmAbertoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagasListagemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContasÀReceberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LançamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecebimentoSimplificadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PesquisaLançÀReceberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecebimentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ManutençãoDaPosiçãoMensalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferênciaEntreContasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.AContabilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConciliaçãoBancáriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContratosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConciliaçãoDeContratoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrçamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrevisãoDePagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContabilidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LactoOrçamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LactoPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatóriosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancárioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RazãoLançamentosPBancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContabilidadeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RazãoContábilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContasAPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasAPagarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RazãoDeLançamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LançamentoSemClassificaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConciliaçãoDeFornecedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldoContaAbertoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContasPagasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasPagasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasPagasLançamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmissãoDeChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContasAReceberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasAReceberToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContasRecebidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContratosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControleFinanceiroDeContratosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.CentroDeCustoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.APagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AReceberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MovimentaçãoSaidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MovimentaçãoEntradasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrçamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComparativoOrçadoXEfetivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrevisãoDeOrçamentoPagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.DarfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INSSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.INSSRetençõesPorPeríodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INSSRetençõesPorPeríodoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISSRazãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ISSRetençõesPPeríodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarfToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DARFRazãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DARFRetençõesPPeríodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuiaDARFGPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FerramentasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrocarDeUsuárioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrocarEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BancoDeDadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarConexãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CriarBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestaurarBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RastreamentoDeOperaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DEPARAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FerramentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificarAtualizaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuManutencao = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarUpdatedatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversãoContabwToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btLanctoPagar = New System.Windows.Forms.ToolStripButton()
        Me.btLanctoReceber = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.btListaLanctoPagar = New System.Windows.Forms.ToolStripButton()
        Me.btListaLanctoReceber = New System.Windows.Forms.ToolStripButton()
        Me.TimerCheckUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.labelHost = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelHostname = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelUsername = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelNomeEmpresa = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelSeparador3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelMesAberto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelMesAbertoValor = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelVersao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labelNumeroVersao = New System.Windows.Forms.ToolStripStatusLabel()
        Me.menuPrincipal.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuPrincipal
        '
        Me.menuPrincipal.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.menuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastrosToolStripMenuItem, Me.menuMovimentacao, Me.ConciliaçãoBancáriaToolStripMenuItem, Me.ContratosToolStripMenuItem, Me.OrçamentoToolStripMenuItem, Me.ExportaçãoToolStripMenuItem, Me.ImportaçãoToolStripMenuItem, Me.RelatóriosToolStripMenuItem1, Me.FerramentasToolStripMenuItem1, Me.FerramentasToolStripMenuItem, Me.MenuManutencao})
        Me.menuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.menuPrincipal.Name = "menuPrincipal"
        Me.menuPrincipal.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.menuPrincipal.Size = New System.Drawing.Size(1074, 24)
        Me.menuPrincipal.TabIndex = 0
        Me.menuPrincipal.Text = "MenuStrip1"
        '
        'CadastrosToolStripMenuItem
        '
        Me.CadastrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HistóricoToolStripMenuItem, Me.ContratoToolStripMenuItem, Me.CentroDeCustosToolStripMenuItem, Me.TipoDeCustoToolStripMenuItem, Me.FornecedorToolStripMenuItem, Me.ToolStripSeparator5, Me.AgênciaToolStripMenuItem, Me.BancoToolStripMenuItem, Me.ContaCorrenteToolStripMenuItem, Me.ToolStripSeparator3, Me.UsuáriosToolStripMenuItem, Me.PermissãoDeMenusToolStripMenuItem, Me.ToolStripSeparator1, Me.SairToolStripMenuItem})
        Me.CadastrosToolStripMenuItem.Name = "CadastrosToolStripMenuItem"
        Me.CadastrosToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.CadastrosToolStripMenuItem.Text = "C&adastros"
        '
        'HistóricoToolStripMenuItem
        '
        Me.HistóricoToolStripMenuItem.Name = "HistóricoToolStripMenuItem"
        Me.HistóricoToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HistóricoToolStripMenuItem.Text = "&Histórico..."
        '
        'ContratoToolStripMenuItem
        '
        Me.ContratoToolStripMenuItem.Name = "ContratoToolStripMenuItem"
        Me.ContratoToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ContratoToolStripMenuItem.Text = "C&ontrato..."
        '
        'CentroDeCustosToolStripMenuItem
        '
        Me.CentroDeCustosToolStripMenuItem.Name = "CentroDeCustosToolStripMenuItem"
        Me.CentroDeCustosToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.CentroDeCustosToolStripMenuItem.Text = "C&entro de Custos..."
        '
        'TipoDeCustoToolStripMenuItem
        '
        Me.TipoDeCustoToolStripMenuItem.Name = "TipoDeCustoToolStripMenuItem"
        Me.TipoDeCustoToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.TipoDeCustoToolStripMenuItem.Text = "Tipo de Custo..."
        '
        'FornecedorToolStripMenuItem
        '
        Me.FornecedorToolStripMenuItem.Name = "FornecedorToolStripMenuItem"
        Me.FornecedorToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.FornecedorToolStripMenuItem.Text = "Fornecedor..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(189, 6)
        '
        'AgênciaToolStripMenuItem
        '
        Me.AgênciaToolStripMenuItem.Name = "AgênciaToolStripMenuItem"
        Me.AgênciaToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AgênciaToolStripMenuItem.Text = "Agência..."
        '
        'BancoToolStripMenuItem
        '
        Me.BancoToolStripMenuItem.Name = "BancoToolStripMenuItem"
        Me.BancoToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.BancoToolStripMenuItem.Text = "&Banco..."
        '
        'ContaCorrenteToolStripMenuItem
        '
        Me.ContaCorrenteToolStripMenuItem.Name = "ContaCorrenteToolStripMenuItem"
        Me.ContaCorrenteToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ContaCorrenteToolStripMenuItem.Text = "Co&nta Corrente..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'UsuáriosToolStripMenuItem
        '
        Me.UsuáriosToolStripMenuItem.Name = "UsuáriosToolStripMenuItem"
        Me.UsuáriosToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.UsuáriosToolStripMenuItem.Text = "&Usuários..."
        '
        'PermissãoDeMenusToolStripMenuItem
        '
        Me.PermissãoDeMenusToolStripMenuItem.Name = "PermissãoDeMenusToolStripMenuItem"
        Me.PermissãoDeMenusToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PermissãoDeMenusToolStripMenuItem.Text = "&Permissão de Menus..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SairToolStripMenuItem.Text = "Sai&r"
        '
        'menuMovimentacao
        '
        Me.menuMovimentacao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuMovimentacaoContasPagar, Me.ToolStripSeparator4, Me.ContasÀReceberToolStripMenuItem, Me.ToolStripSeparator7, Me.ManutençãoDaPosiçãoMensalToolStripMenuItem, Me.TransferênciaEntreContasToolStripMenuItem, Me.ToolStripSeparator12, Me.AContabilToolStripMenuItem})
        Me.menuMovimentacao.Name = "menuMovimentacao"
        Me.menuMovimentacao.Size = New System.Drawing.Size(99, 20)
        Me.menuMovimentacao.Text = "&Movimentação"
        '
        'menuMovimentacaoContasPagar
        '
        Me.menuMovimentacaoContasPagar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuMovimentacaoContasPagarLancamento, Me.menuMovimentacaoContasPagarLancamentoSimplificado, Me.PesquisaLançamentoToolStripMenuItem, Me.AdiantamentoToolStripMenuItem, Me.ToolStripSeparator9, Me.PagamentoToolStripMenuItem, Me.PagasListagemToolStripMenuItem})
        Me.menuMovimentacaoContasPagar.Name = "menuMovimentacaoContasPagar"
        Me.menuMovimentacaoContasPagar.Size = New System.Drawing.Size(251, 22)
        Me.menuMovimentacaoContasPagar.Text = "Contas a Pagar..."
        '
        'menuMovimentacaoContasPagarLancamento
        '
        Me.menuMovimentacaoContasPagarLancamento.Name = "menuMovimentacaoContasPagarLancamento"
        Me.menuMovimentacaoContasPagarLancamento.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menuMovimentacaoContasPagarLancamento.Size = New System.Drawing.Size(265, 22)
        Me.menuMovimentacaoContasPagarLancamento.Text = "Lançamento a Pagar..."
        '
        'menuMovimentacaoContasPagarLancamentoSimplificado
        '
        Me.menuMovimentacaoContasPagarLancamentoSimplificado.AccessibleDescription = "Pagamento Simples"
        Me.menuMovimentacaoContasPagarLancamentoSimplificado.Name = "menuMovimentacaoContasPagarLancamentoSimplificado"
        Me.menuMovimentacaoContasPagarLancamentoSimplificado.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.menuMovimentacaoContasPagarLancamentoSimplificado.Size = New System.Drawing.Size(265, 22)
        Me.menuMovimentacaoContasPagarLancamentoSimplificado.Text = "Lançamento Simplificado (E\S)..."
        '
        'PesquisaLançamentoToolStripMenuItem
        '
        Me.PesquisaLançamentoToolStripMenuItem.Name = "PesquisaLançamentoToolStripMenuItem"
        Me.PesquisaLançamentoToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.PesquisaLançamentoToolStripMenuItem.Text = "Lista - a Pagar..."
        '
        'AdiantamentoToolStripMenuItem
        '
        Me.AdiantamentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LançamentoDeAdiantamentoToolStripMenuItem1, Me.ListaDeAdiantamentosToolStripMenuItem, Me.ToolStripSeparator11, Me.ListaAdiantamentoEmAbertoToolStripMenuItem1})
        Me.AdiantamentoToolStripMenuItem.Name = "AdiantamentoToolStripMenuItem"
        Me.AdiantamentoToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.AdiantamentoToolStripMenuItem.Text = "Adiantamento"
        '
        'LançamentoDeAdiantamentoToolStripMenuItem1
        '
        Me.LançamentoDeAdiantamentoToolStripMenuItem1.Name = "LançamentoDeAdiantamentoToolStripMenuItem1"
        Me.LançamentoDeAdiantamentoToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.LançamentoDeAdiantamentoToolStripMenuItem1.Size = New System.Drawing.Size(263, 22)
        Me.LançamentoDeAdiantamentoToolStripMenuItem1.Text = "Lançamento de Adiantamento..."
        '
        'ListaDeAdiantamentosToolStripMenuItem
        '
        Me.ListaDeAdiantamentosToolStripMenuItem.Name = "ListaDeAdiantamentosToolStripMenuItem"
        Me.ListaDeAdiantamentosToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ListaDeAdiantamentosToolStripMenuItem.Text = "Lista de Adiantamentos"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(260, 6)
        '
        'ListaAdiantamentoEmAbertoToolStripMenuItem1
        '
        Me.ListaAdiantamentoEmAbertoToolStripMenuItem1.Name = "ListaAdiantamentoEmAbertoToolStripMenuItem1"
        Me.ListaAdiantamentoEmAbertoToolStripMenuItem1.Size = New System.Drawing.Size(263, 22)
        Me.ListaAdiantamentoEmAbertoToolStripMenuItem1.Text = "Baixar Adiantamento"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(262, 6)
        '
        'PagamentoToolStripMenuItem
        '
        Me.PagamentoToolStripMenuItem.Name = "PagamentoToolStripMenuItem"
        Me.PagamentoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.PagamentoToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.PagamentoToolStripMenuItem.Text = "Pagamento..."
        '
        'PagasListagemToolStripMenuItem
        '
        Me.PagasListagemToolStripMenuItem.Name = "PagasListagemToolStripMenuItem"
        Me.PagasListagemToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.PagasListagemToolStripMenuItem.Text = "Lista - Pagas..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(248, 6)
        '
        'ContasÀReceberToolStripMenuItem
        '
        Me.ContasÀReceberToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LançamentoToolStripMenuItem, Me.RecebimentoSimplificadoToolStripMenuItem, Me.PesquisaLançÀReceberToolStripMenuItem, Me.ToolStripSeparator10, Me.RecebimentoToolStripMenuItem})
        Me.ContasÀReceberToolStripMenuItem.Name = "ContasÀReceberToolStripMenuItem"
        Me.ContasÀReceberToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ContasÀReceberToolStripMenuItem.Text = "Contas a Receber..."
        '
        'LançamentoToolStripMenuItem
        '
        Me.LançamentoToolStripMenuItem.Name = "LançamentoToolStripMenuItem"
        Me.LançamentoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.LançamentoToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.LançamentoToolStripMenuItem.Text = "Lançamento a Receber..."
        '
        'RecebimentoSimplificadoToolStripMenuItem
        '
        Me.RecebimentoSimplificadoToolStripMenuItem.AccessibleDescription = "Recebimento Simples"
        Me.RecebimentoSimplificadoToolStripMenuItem.Name = "RecebimentoSimplificadoToolStripMenuItem"
        Me.RecebimentoSimplificadoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RecebimentoSimplificadoToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RecebimentoSimplificadoToolStripMenuItem.Text = "Lançamento Simplificado (S)..."
        '
        'PesquisaLançÀReceberToolStripMenuItem
        '
        Me.PesquisaLançÀReceberToolStripMenuItem.Name = "PesquisaLançÀReceberToolStripMenuItem"
        Me.PesquisaLançÀReceberToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.PesquisaLançÀReceberToolStripMenuItem.Text = "Lista - a Receber"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(251, 6)
        '
        'RecebimentoToolStripMenuItem
        '
        Me.RecebimentoToolStripMenuItem.Name = "RecebimentoToolStripMenuItem"
        Me.RecebimentoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.RecebimentoToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.RecebimentoToolStripMenuItem.Text = "Recebimento..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(248, 6)
        '
        'ManutençãoDaPosiçãoMensalToolStripMenuItem
        '
        Me.ManutençãoDaPosiçãoMensalToolStripMenuItem.Name = "ManutençãoDaPosiçãoMensalToolStripMenuItem"
        Me.ManutençãoDaPosiçãoMensalToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ManutençãoDaPosiçãoMensalToolStripMenuItem.Text = "Manutenção da Posição Mensal..."
        Me.ManutençãoDaPosiçãoMensalToolStripMenuItem.Visible = False
        '
        'TransferênciaEntreContasToolStripMenuItem
        '
        Me.TransferênciaEntreContasToolStripMenuItem.Name = "TransferênciaEntreContasToolStripMenuItem"
        Me.TransferênciaEntreContasToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.TransferênciaEntreContasToolStripMenuItem.Text = "Transferência entre Contas..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(248, 6)
        '
        'AContabilToolStripMenuItem
        '
        Me.AContabilToolStripMenuItem.Name = "AContabilToolStripMenuItem"
        Me.AContabilToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.AContabilToolStripMenuItem.Text = "Lista - a Contábil..."
        Me.AContabilToolStripMenuItem.Visible = False
        '
        'ConciliaçãoBancáriaToolStripMenuItem
        '
        Me.ConciliaçãoBancáriaToolStripMenuItem.Name = "ConciliaçãoBancáriaToolStripMenuItem"
        Me.ConciliaçãoBancáriaToolStripMenuItem.Size = New System.Drawing.Size(129, 20)
        Me.ConciliaçãoBancáriaToolStripMenuItem.Text = "Conciliação Bancária"
        '
        'ContratosToolStripMenuItem
        '
        Me.ContratosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConciliaçãoDeContratoToolStripMenuItem})
        Me.ContratosToolStripMenuItem.Name = "ContratosToolStripMenuItem"
        Me.ContratosToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.ContratosToolStripMenuItem.Text = "&Contratos"
        '
        'ConciliaçãoDeContratoToolStripMenuItem
        '
        Me.ConciliaçãoDeContratoToolStripMenuItem.Name = "ConciliaçãoDeContratoToolStripMenuItem"
        Me.ConciliaçãoDeContratoToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ConciliaçãoDeContratoToolStripMenuItem.Text = "Conciliação de Contratos..."
        '
        'OrçamentoToolStripMenuItem
        '
        Me.OrçamentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrevisãoDePagamentoToolStripMenuItem})
        Me.OrçamentoToolStripMenuItem.Name = "OrçamentoToolStripMenuItem"
        Me.OrçamentoToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.OrçamentoToolStripMenuItem.Text = "&Previsão"
        '
        'PrevisãoDePagamentoToolStripMenuItem
        '
        Me.PrevisãoDePagamentoToolStripMenuItem.Name = "PrevisãoDePagamentoToolStripMenuItem"
        Me.PrevisãoDePagamentoToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.PrevisãoDePagamentoToolStripMenuItem.Text = "Lançamento de Previsão..."
        '
        'ExportaçãoToolStripMenuItem
        '
        Me.ExportaçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContabilidadeToolStripMenuItem})
        Me.ExportaçãoToolStripMenuItem.Name = "ExportaçãoToolStripMenuItem"
        Me.ExportaçãoToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.ExportaçãoToolStripMenuItem.Text = "E&xportação"
        '
        'ContabilidadeToolStripMenuItem
        '
        Me.ContabilidadeToolStripMenuItem.Name = "ContabilidadeToolStripMenuItem"
        Me.ContabilidadeToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ContabilidadeToolStripMenuItem.Text = "Contabilidade..."
        '
        'ImportaçãoToolStripMenuItem
        '
        Me.ImportaçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LactoOrçamentosToolStripMenuItem, Me.LactoPagarToolStripMenuItem})
        Me.ImportaçãoToolStripMenuItem.Name = "ImportaçãoToolStripMenuItem"
        Me.ImportaçãoToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.ImportaçãoToolStripMenuItem.Text = "&Importação"
        '
        'LactoOrçamentosToolStripMenuItem
        '
        Me.LactoOrçamentosToolStripMenuItem.Name = "LactoOrçamentosToolStripMenuItem"
        Me.LactoOrçamentosToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.LactoOrçamentosToolStripMenuItem.Text = "Lançamento - Previsão..."
        '
        'LactoPagarToolStripMenuItem
        '
        Me.LactoPagarToolStripMenuItem.Name = "LactoPagarToolStripMenuItem"
        Me.LactoPagarToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.LactoPagarToolStripMenuItem.Text = "Lançamento - A Pagar \ Pago..."
        '
        'RelatóriosToolStripMenuItem1
        '
        Me.RelatóriosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BancárioToolStripMenuItem, Me.ToolStripSeparator6, Me.ContabilidadeToolStripMenuItem1, Me.ToolStripSeparator21, Me.ContasAPagarToolStripMenuItem, Me.ToolStripSeparator14, Me.ContasPagasToolStripMenuItem, Me.ToolStripSeparator15, Me.ContasAReceberToolStripMenuItem, Me.ToolStripSeparator16, Me.ContratosToolStripMenuItem1, Me.ToolStripSeparator17, Me.CentroDeCustoToolStripMenuItem, Me.ToolStripSeparator19, Me.OrçamentoToolStripMenuItem1, Me.ToolStripSeparator20, Me.DarfToolStripMenuItem})
        Me.RelatóriosToolStripMenuItem1.Name = "RelatóriosToolStripMenuItem1"
        Me.RelatóriosToolStripMenuItem1.Size = New System.Drawing.Size(71, 20)
        Me.RelatóriosToolStripMenuItem1.Text = "&Relatórios"
        '
        'BancárioToolStripMenuItem
        '
        Me.BancárioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RazãoLançamentosPBancoToolStripMenuItem})
        Me.BancárioToolStripMenuItem.Name = "BancárioToolStripMenuItem"
        Me.BancárioToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.BancárioToolStripMenuItem.Text = "Conciliação Bancária"
        '
        'RazãoLançamentosPBancoToolStripMenuItem
        '
        Me.RazãoLançamentosPBancoToolStripMenuItem.Name = "RazãoLançamentosPBancoToolStripMenuItem"
        Me.RazãoLançamentosPBancoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.RazãoLançamentosPBancoToolStripMenuItem.Text = "Razão Lançamentos p/ Banco"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(181, 6)
        '
        'ContabilidadeToolStripMenuItem1
        '
        Me.ContabilidadeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RazãoContábilToolStripMenuItem})
        Me.ContabilidadeToolStripMenuItem1.Name = "ContabilidadeToolStripMenuItem1"
        Me.ContabilidadeToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.ContabilidadeToolStripMenuItem1.Text = "Contabilidade..."
        '
        'RazãoContábilToolStripMenuItem
        '
        Me.RazãoContábilToolStripMenuItem.Name = "RazãoContábilToolStripMenuItem"
        Me.RazãoContábilToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.RazãoContábilToolStripMenuItem.Text = "Razão Contábil..."
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(181, 6)
        '
        'ContasAPagarToolStripMenuItem
        '
        Me.ContasAPagarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContasAPagarToolStripMenuItem1, Me.RazãoDeLançamentoToolStripMenuItem, Me.LançamentoSemClassificaçãoToolStripMenuItem, Me.ConciliaçãoDeFornecedoresToolStripMenuItem, Me.SaldoContaAbertoToolStripMenuItem})
        Me.ContasAPagarToolStripMenuItem.Name = "ContasAPagarToolStripMenuItem"
        Me.ContasAPagarToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ContasAPagarToolStripMenuItem.Text = "Contas a Pagar..."
        '
        'ContasAPagarToolStripMenuItem1
        '
        Me.ContasAPagarToolStripMenuItem1.Name = "ContasAPagarToolStripMenuItem1"
        Me.ContasAPagarToolStripMenuItem1.Size = New System.Drawing.Size(245, 22)
        Me.ContasAPagarToolStripMenuItem1.Text = "Contas a Pagar..."
        '
        'RazãoDeLançamentoToolStripMenuItem
        '
        Me.RazãoDeLançamentoToolStripMenuItem.Name = "RazãoDeLançamentoToolStripMenuItem"
        Me.RazãoDeLançamentoToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.RazãoDeLançamentoToolStripMenuItem.Text = "Razão Lançamento..."
        '
        'LançamentoSemClassificaçãoToolStripMenuItem
        '
        Me.LançamentoSemClassificaçãoToolStripMenuItem.Name = "LançamentoSemClassificaçãoToolStripMenuItem"
        Me.LançamentoSemClassificaçãoToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.LançamentoSemClassificaçãoToolStripMenuItem.Text = "Lançamento sem Classificação..."
        '
        'ConciliaçãoDeFornecedoresToolStripMenuItem
        '
        Me.ConciliaçãoDeFornecedoresToolStripMenuItem.Name = "ConciliaçãoDeFornecedoresToolStripMenuItem"
        Me.ConciliaçãoDeFornecedoresToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ConciliaçãoDeFornecedoresToolStripMenuItem.Text = "Conciliação de Fornecedores..."
        '
        'SaldoContaAbertoToolStripMenuItem
        '
        Me.SaldoContaAbertoToolStripMenuItem.Name = "SaldoContaAbertoToolStripMenuItem"
        Me.SaldoContaAbertoToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.SaldoContaAbertoToolStripMenuItem.Text = "Saldo Contas em Aberto"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(181, 6)
        '
        'ContasPagasToolStripMenuItem
        '
        Me.ContasPagasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContasPagasToolStripMenuItem1, Me.ContasPagasLançamentosToolStripMenuItem, Me.EmissãoDeChequesToolStripMenuItem})
        Me.ContasPagasToolStripMenuItem.Name = "ContasPagasToolStripMenuItem"
        Me.ContasPagasToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ContasPagasToolStripMenuItem.Text = "Contas Pagas..."
        '
        'ContasPagasToolStripMenuItem1
        '
        Me.ContasPagasToolStripMenuItem1.Name = "ContasPagasToolStripMenuItem1"
        Me.ContasPagasToolStripMenuItem1.Size = New System.Drawing.Size(236, 22)
        Me.ContasPagasToolStripMenuItem1.Text = "Contas Pagas..."
        '
        'ContasPagasLançamentosToolStripMenuItem
        '
        Me.ContasPagasLançamentosToolStripMenuItem.Name = "ContasPagasLançamentosToolStripMenuItem"
        Me.ContasPagasLançamentosToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.ContasPagasLançamentosToolStripMenuItem.Text = "Contas Pagas \ Lançamentos..."
        '
        'EmissãoDeChequesToolStripMenuItem
        '
        Me.EmissãoDeChequesToolStripMenuItem.Name = "EmissãoDeChequesToolStripMenuItem"
        Me.EmissãoDeChequesToolStripMenuItem.Size = New System.Drawing.Size(236, 22)
        Me.EmissãoDeChequesToolStripMenuItem.Text = "Emissão de Cheques..."
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(181, 6)
        '
        'ContasAReceberToolStripMenuItem
        '
        Me.ContasAReceberToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContasAReceberToolStripMenuItem1, Me.ContasRecebidasToolStripMenuItem})
        Me.ContasAReceberToolStripMenuItem.Name = "ContasAReceberToolStripMenuItem"
        Me.ContasAReceberToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ContasAReceberToolStripMenuItem.Text = "Contas a Receber..."
        '
        'ContasAReceberToolStripMenuItem1
        '
        Me.ContasAReceberToolStripMenuItem1.Name = "ContasAReceberToolStripMenuItem1"
        Me.ContasAReceberToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.ContasAReceberToolStripMenuItem1.Text = "Contas a Receber..."
        '
        'ContasRecebidasToolStripMenuItem
        '
        Me.ContasRecebidasToolStripMenuItem.Name = "ContasRecebidasToolStripMenuItem"
        Me.ContasRecebidasToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ContasRecebidasToolStripMenuItem.Text = "Contas Recebidas..."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(181, 6)
        '
        'ContratosToolStripMenuItem1
        '
        Me.ContratosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ControleFinanceiroDeContratosToolStripMenuItem1})
        Me.ContratosToolStripMenuItem1.Name = "ContratosToolStripMenuItem1"
        Me.ContratosToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.ContratosToolStripMenuItem1.Text = "Contratos..."
        '
        'ControleFinanceiroDeContratosToolStripMenuItem1
        '
        Me.ControleFinanceiroDeContratosToolStripMenuItem1.Name = "ControleFinanceiroDeContratosToolStripMenuItem1"
        Me.ControleFinanceiroDeContratosToolStripMenuItem1.Size = New System.Drawing.Size(258, 22)
        Me.ControleFinanceiroDeContratosToolStripMenuItem1.Text = "Controle Financeiro de Contratos..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(181, 6)
        '
        'CentroDeCustoToolStripMenuItem
        '
        Me.CentroDeCustoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.APagarToolStripMenuItem, Me.AReceberToolStripMenuItem, Me.ToolStripSeparator18, Me.MovimentaçãoSaidasToolStripMenuItem, Me.MovimentaçãoEntradasToolStripMenuItem})
        Me.CentroDeCustoToolStripMenuItem.Name = "CentroDeCustoToolStripMenuItem"
        Me.CentroDeCustoToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CentroDeCustoToolStripMenuItem.Text = "Centro de Custo..."
        '
        'APagarToolStripMenuItem
        '
        Me.APagarToolStripMenuItem.Name = "APagarToolStripMenuItem"
        Me.APagarToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.APagarToolStripMenuItem.Text = "A Pagar..."
        '
        'AReceberToolStripMenuItem
        '
        Me.AReceberToolStripMenuItem.Name = "AReceberToolStripMenuItem"
        Me.AReceberToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.AReceberToolStripMenuItem.Text = "A Receber..."
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(133, 6)
        '
        'MovimentaçãoSaidasToolStripMenuItem
        '
        Me.MovimentaçãoSaidasToolStripMenuItem.Name = "MovimentaçãoSaidasToolStripMenuItem"
        Me.MovimentaçãoSaidasToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.MovimentaçãoSaidasToolStripMenuItem.Text = "Pagas..."
        '
        'MovimentaçãoEntradasToolStripMenuItem
        '
        Me.MovimentaçãoEntradasToolStripMenuItem.Name = "MovimentaçãoEntradasToolStripMenuItem"
        Me.MovimentaçãoEntradasToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.MovimentaçãoEntradasToolStripMenuItem.Text = "Recebidas..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(181, 6)
        '
        'OrçamentoToolStripMenuItem1
        '
        Me.OrçamentoToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComparativoOrçadoXEfetivoToolStripMenuItem, Me.PrevisãoDeOrçamentoPagamentoToolStripMenuItem, Me.PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem})
        Me.OrçamentoToolStripMenuItem1.Name = "OrçamentoToolStripMenuItem1"
        Me.OrçamentoToolStripMenuItem1.Size = New System.Drawing.Size(184, 22)
        Me.OrçamentoToolStripMenuItem1.Text = "Previsão..."
        '
        'ComparativoOrçadoXEfetivoToolStripMenuItem
        '
        Me.ComparativoOrçadoXEfetivoToolStripMenuItem.Name = "ComparativoOrçadoXEfetivoToolStripMenuItem"
        Me.ComparativoOrçadoXEfetivoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.ComparativoOrçadoXEfetivoToolStripMenuItem.Text = "Comparativo - Previsto x Realizado..."
        '
        'PrevisãoDeOrçamentoPagamentoToolStripMenuItem
        '
        Me.PrevisãoDeOrçamentoPagamentoToolStripMenuItem.Name = "PrevisãoDeOrçamentoPagamentoToolStripMenuItem"
        Me.PrevisãoDeOrçamentoPagamentoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.PrevisãoDeOrçamentoPagamentoToolStripMenuItem.Text = "Listagem de Previsão..."
        '
        'PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem
        '
        Me.PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem.Name = "PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem"
        Me.PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem.Size = New System.Drawing.Size(291, 22)
        Me.PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem.Text = "Listagem de Previsão - Centro de Custo..."
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(181, 6)
        '
        'DarfToolStripMenuItem
        '
        Me.DarfToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.INSSToolStripMenuItem1, Me.ISSToolStripMenuItem1, Me.DarfToolStripMenuItem1, Me.GuiaDARFGPSToolStripMenuItem})
        Me.DarfToolStripMenuItem.Name = "DarfToolStripMenuItem"
        Me.DarfToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DarfToolStripMenuItem.Text = "Tributos..."
        '
        'INSSToolStripMenuItem1
        '
        Me.INSSToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.INSSRetençõesPorPeríodoToolStripMenuItem, Me.INSSRetençõesPorPeríodoToolStripMenuItem1})
        Me.INSSToolStripMenuItem1.Name = "INSSToolStripMenuItem1"
        Me.INSSToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.INSSToolStripMenuItem1.Text = "INSS..."
        '
        'INSSRetençõesPorPeríodoToolStripMenuItem
        '
        Me.INSSRetençõesPorPeríodoToolStripMenuItem.Name = "INSSRetençõesPorPeríodoToolStripMenuItem"
        Me.INSSRetençõesPorPeríodoToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.INSSRetençõesPorPeríodoToolStripMenuItem.Text = "INSS / Razão..."
        '
        'INSSRetençõesPorPeríodoToolStripMenuItem1
        '
        Me.INSSRetençõesPorPeríodoToolStripMenuItem1.Name = "INSSRetençõesPorPeríodoToolStripMenuItem1"
        Me.INSSRetençõesPorPeríodoToolStripMenuItem1.Size = New System.Drawing.Size(237, 22)
        Me.INSSRetençõesPorPeríodoToolStripMenuItem1.Text = "INSS - Retenções por período..."
        '
        'ISSToolStripMenuItem1
        '
        Me.ISSToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ISSRazãoToolStripMenuItem, Me.ISSRetençõesPPeríodoToolStripMenuItem})
        Me.ISSToolStripMenuItem1.Name = "ISSToolStripMenuItem1"
        Me.ISSToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.ISSToolStripMenuItem1.Text = "ISS..."
        '
        'ISSRazãoToolStripMenuItem
        '
        Me.ISSRazãoToolStripMenuItem.Name = "ISSRazãoToolStripMenuItem"
        Me.ISSRazãoToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ISSRazãoToolStripMenuItem.Text = "ISS / Razão..."
        '
        'ISSRetençõesPPeríodoToolStripMenuItem
        '
        Me.ISSRetençõesPPeríodoToolStripMenuItem.Name = "ISSRetençõesPPeríodoToolStripMenuItem"
        Me.ISSRetençõesPPeríodoToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ISSRetençõesPPeríodoToolStripMenuItem.Text = "ISS - Retenções p/ período..."
        '
        'DarfToolStripMenuItem1
        '
        Me.DarfToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DARFRazãoToolStripMenuItem, Me.DARFRetençõesPPeríodoToolStripMenuItem})
        Me.DarfToolStripMenuItem1.Name = "DarfToolStripMenuItem1"
        Me.DarfToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.DarfToolStripMenuItem1.Text = "IRRF..."
        '
        'DARFRazãoToolStripMenuItem
        '
        Me.DARFRazãoToolStripMenuItem.Name = "DARFRazãoToolStripMenuItem"
        Me.DARFRazãoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DARFRazãoToolStripMenuItem.Text = "IRRF / Razão..."
        '
        'DARFRetençõesPPeríodoToolStripMenuItem
        '
        Me.DARFRetençõesPPeríodoToolStripMenuItem.Name = "DARFRetençõesPPeríodoToolStripMenuItem"
        Me.DARFRetençõesPPeríodoToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DARFRetençõesPPeríodoToolStripMenuItem.Text = "IRRF - Retenções p/ período..."
        '
        'GuiaDARFGPSToolStripMenuItem
        '
        Me.GuiaDARFGPSToolStripMenuItem.Name = "GuiaDARFGPSToolStripMenuItem"
        Me.GuiaDARFGPSToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.GuiaDARFGPSToolStripMenuItem.Text = "Guia DARF \ GPS..."
        '
        'FerramentasToolStripMenuItem1
        '
        Me.FerramentasToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguraçõesToolStripMenuItem, Me.ToolStripSeparator2, Me.TrocarDeUsuárioToolStripMenuItem1, Me.TrocarEmpresaToolStripMenuItem, Me.BancoDeDadosToolStripMenuItem, Me.RastreamentoDeOperaçõesToolStripMenuItem, Me.DEPARAToolStripMenuItem})
        Me.FerramentasToolStripMenuItem1.Name = "FerramentasToolStripMenuItem1"
        Me.FerramentasToolStripMenuItem1.Size = New System.Drawing.Size(84, 20)
        Me.FerramentasToolStripMenuItem1.Text = "F&erramentas"
        '
        'ConfiguraçõesToolStripMenuItem
        '
        Me.ConfiguraçõesToolStripMenuItem.Name = "ConfiguraçõesToolStripMenuItem"
        Me.ConfiguraçõesToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.ConfiguraçõesToolStripMenuItem.Text = "C&onfigurações..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(237, 6)
        '
        'TrocarDeUsuárioToolStripMenuItem1
        '
        Me.TrocarDeUsuárioToolStripMenuItem1.Name = "TrocarDeUsuárioToolStripMenuItem1"
        Me.TrocarDeUsuárioToolStripMenuItem1.Size = New System.Drawing.Size(240, 26)
        Me.TrocarDeUsuárioToolStripMenuItem1.Text = "&Trocar de Usuário..."
        '
        'TrocarEmpresaToolStripMenuItem
        '
        Me.TrocarEmpresaToolStripMenuItem.Name = "TrocarEmpresaToolStripMenuItem"
        Me.TrocarEmpresaToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.TrocarEmpresaToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.TrocarEmpresaToolStripMenuItem.Text = "Trocar &Empresa..."
        '
        'BancoDeDadosToolStripMenuItem
        '
        Me.BancoDeDadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurarConexãoToolStripMenuItem, Me.ToolStripSeparator8, Me.CriarBackupToolStripMenuItem, Me.RestaurarBackupToolStripMenuItem})
        Me.BancoDeDadosToolStripMenuItem.Image = My.Resources.Resources.database
        Me.BancoDeDadosToolStripMenuItem.Name = "BancoDeDadosToolStripMenuItem"
        Me.BancoDeDadosToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.BancoDeDadosToolStripMenuItem.Text = "&Banco de Dados..."
        '
        'ConfigurarConexãoToolStripMenuItem
        '
        Me.ConfigurarConexãoToolStripMenuItem.Name = "ConfigurarConexãoToolStripMenuItem"
        Me.ConfigurarConexãoToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ConfigurarConexãoToolStripMenuItem.Text = "C&onfigurar Conexão..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(186, 6)
        '
        'CriarBackupToolStripMenuItem
        '
        Me.CriarBackupToolStripMenuItem.Name = "CriarBackupToolStripMenuItem"
        Me.CriarBackupToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CriarBackupToolStripMenuItem.Text = "Cri&ar Backup..."
        '
        'RestaurarBackupToolStripMenuItem
        '
        Me.RestaurarBackupToolStripMenuItem.Name = "RestaurarBackupToolStripMenuItem"
        Me.RestaurarBackupToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RestaurarBackupToolStripMenuItem.Text = "&Restaurar Backup..."
        '
        'RastreamentoDeOperaçõesToolStripMenuItem
        '
        Me.RastreamentoDeOperaçõesToolStripMenuItem.Name = "RastreamentoDeOperaçõesToolStripMenuItem"
        Me.RastreamentoDeOperaçõesToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.RastreamentoDeOperaçõesToolStripMenuItem.Text = "Rastreamento das Operações..."
        '
        'DEPARAToolStripMenuItem
        '
        Me.DEPARAToolStripMenuItem.Name = "DEPARAToolStripMenuItem"
        Me.DEPARAToolStripMenuItem.Size = New System.Drawing.Size(240, 26)
        Me.DEPARAToolStripMenuItem.Text = "DE PARA"
        '
        'FerramentasToolStripMenuItem
        '
        Me.FerramentasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerificarAtualizaçõesToolStripMenuItem})
        Me.FerramentasToolStripMenuItem.Name = "FerramentasToolStripMenuItem"
        Me.FerramentasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.FerramentasToolStripMenuItem.Text = "&Ajuda"
        '
        'VerificarAtualizaçõesToolStripMenuItem
        '
        Me.VerificarAtualizaçõesToolStripMenuItem.Name = "VerificarAtualizaçõesToolStripMenuItem"
        Me.VerificarAtualizaçõesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VerificarAtualizaçõesToolStripMenuItem.Text = "Verificar Atualizações..."
        '
        'MenuManutencao
        '
        Me.MenuManutencao.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GerarUpdatedatToolStripMenuItem, Me.ConversãoContabwToolStripMenuItem, Me.TestesToolStripMenuItem, Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem})
        Me.MenuManutencao.Name = "MenuManutencao"
        Me.MenuManutencao.Size = New System.Drawing.Size(118, 20)
        Me.MenuManutencao.Text = "<MANUTENÇÃO>"
        '
        'GerarUpdatedatToolStripMenuItem
        '
        Me.GerarUpdatedatToolStripMenuItem.Name = "GerarUpdatedatToolStripMenuItem"
        Me.GerarUpdatedatToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.GerarUpdatedatToolStripMenuItem.Text = "&Gerar update.dat"
        '
        'ConversãoContabwToolStripMenuItem
        '
        Me.ConversãoContabwToolStripMenuItem.Name = "ConversãoContabwToolStripMenuItem"
        Me.ConversãoContabwToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.ConversãoContabwToolStripMenuItem.Text = "Importação Contab"
        '
        'TestesToolStripMenuItem
        '
        Me.TestesToolStripMenuItem.Name = "TestesToolStripMenuItem"
        Me.TestesToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.TestesToolStripMenuItem.Text = "Testes..."
        '
        'AtualizarEstruturaPadrãoDosMenusToolStripMenuItem
        '
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Name = "AtualizarEstruturaPadrãoDosMenusToolStripMenuItem"
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.AtualizarEstruturaPadrãoDosMenusToolStripMenuItem.Text = "Atualizar Estrutura Padrão dos Menus..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btLanctoPagar, Me.btLanctoReceber, Me.ToolStripSeparator13, Me.btListaLanctoPagar, Me.btListaLanctoReceber})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1074, 55)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btLanctoPagar
        '
        Me.btLanctoPagar.AccessibleDescription = "Contas a Pagar"
        Me.btLanctoPagar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btLanctoPagar.Image = CType(resources.GetObject("btLanctoPagar.Image"), System.Drawing.Image)
        Me.btLanctoPagar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btLanctoPagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btLanctoPagar.Name = "btLanctoPagar"
        Me.btLanctoPagar.Size = New System.Drawing.Size(52, 52)
        Me.btLanctoPagar.ToolTipText = "Contas a Pagar"
        '
        'btLanctoReceber
        '
        Me.btLanctoReceber.AccessibleDescription = "Contas a Receber"
        Me.btLanctoReceber.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btLanctoReceber.Image = CType(resources.GetObject("btLanctoReceber.Image"), System.Drawing.Image)
        Me.btLanctoReceber.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btLanctoReceber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btLanctoReceber.Name = "btLanctoReceber"
        Me.btLanctoReceber.Size = New System.Drawing.Size(52, 52)
        Me.btLanctoReceber.ToolTipText = "Contas a Receber"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 55)
        '
        'btListaLanctoPagar
        '
        Me.btListaLanctoPagar.AccessibleDescription = "Lista - Contas a Pagar"
        Me.btListaLanctoPagar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btListaLanctoPagar.Image = CType(resources.GetObject("btListaLanctoPagar.Image"), System.Drawing.Image)
        Me.btListaLanctoPagar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btListaLanctoPagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btListaLanctoPagar.Name = "btListaLanctoPagar"
        Me.btListaLanctoPagar.Size = New System.Drawing.Size(52, 52)
        Me.btListaLanctoPagar.ToolTipText = "Lista - Contas a Pagar"
        '
        'btListaLanctoReceber
        '
        Me.btListaLanctoReceber.AccessibleDescription = "Lista - Contas a Receber"
        Me.btListaLanctoReceber.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btListaLanctoReceber.Image = CType(resources.GetObject("btListaLanctoReceber.Image"), System.Drawing.Image)
        Me.btListaLanctoReceber.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btListaLanctoReceber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btListaLanctoReceber.Name = "btListaLanctoReceber"
        Me.btListaLanctoReceber.Size = New System.Drawing.Size(52, 52)
        Me.btListaLanctoReceber.ToolTipText = "Lista - Contas a Receber"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelHost, Me.labelHostname, Me.labelSeparador1, Me.labelUsuario, Me.labelUsername, Me.labelSeparador2, Me.labelEmpresa, Me.labelNomeEmpresa, Me.labelSeparador3, Me.labelMesAberto, Me.labelMesAbertoValor, Me.ToolStripSeparator22, Me.labelVersao, Me.labelNumeroVersao})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 557)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1074, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'labelHost
        '
        Me.labelHost.Name = "labelHost"
        Me.labelHost.Size = New System.Drawing.Size(94, 17)
        Me.labelHost.Text = "Servidor MySQL:"
        '
        'labelHostname
        '
        Me.labelHostname.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelHostname.Name = "labelHostname"
        Me.labelHostname.Size = New System.Drawing.Size(12, 17)
        Me.labelHostname.Text = "-"
        '
        'labelSeparador1
        '
        Me.labelSeparador1.Name = "labelSeparador1"
        Me.labelSeparador1.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador1.Text = "     "
        '
        'labelUsuario
        '
        Me.labelUsuario.Name = "labelUsuario"
        Me.labelUsuario.Size = New System.Drawing.Size(50, 17)
        Me.labelUsuario.Text = "Usuário:"
        '
        'labelUsername
        '
        Me.labelUsername.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelUsername.Name = "labelUsername"
        Me.labelUsername.Size = New System.Drawing.Size(12, 17)
        Me.labelUsername.Text = "-"
        '
        'labelSeparador2
        '
        Me.labelSeparador2.Name = "labelSeparador2"
        Me.labelSeparador2.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador2.Text = "     "
        '
        'labelEmpresa
        '
        Me.labelEmpresa.Name = "labelEmpresa"
        Me.labelEmpresa.Size = New System.Drawing.Size(55, 17)
        Me.labelEmpresa.Text = "Empresa:"
        '
        'labelNomeEmpresa
        '
        Me.labelNomeEmpresa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelNomeEmpresa.Name = "labelNomeEmpresa"
        Me.labelNomeEmpresa.Size = New System.Drawing.Size(12, 17)
        Me.labelNomeEmpresa.Text = "-"
        '
        'labelSeparador3
        '
        Me.labelSeparador3.Name = "labelSeparador3"
        Me.labelSeparador3.Size = New System.Drawing.Size(22, 17)
        Me.labelSeparador3.Text = "     "
        '
        'labelMesAberto
        '
        Me.labelMesAberto.Name = "labelMesAberto"
        Me.labelMesAberto.Size = New System.Drawing.Size(71, 17)
        Me.labelMesAberto.Text = "Mês Aberto:"
        '
        'labelMesAbertoValor
        '
        Me.labelMesAbertoValor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelMesAbertoValor.Name = "labelMesAbertoValor"
        Me.labelMesAbertoValor.Size = New System.Drawing.Size(12, 17)
        Me.labelMesAbertoValor.Text = "-"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Margin = New System.Windows.Forms.Padding(290, 4, 0, 2)
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(0, 16)
        '
        'labelVersao
        '
        Me.labelVersao.Name = "labelVersao"
        Me.labelVersao.Size = New System.Drawing.Size(44, 17)
        Me.labelVersao.Text = "Versão:"
        '
        'labelNumeroVersao
        '
        Me.labelNumeroVersao.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelNumeroVersao.Name = "labelNumeroVersao"
        Me.labelNumeroVersao.Size = New System.Drawing.Size(12, 17)
        Me.labelNumeroVersao.Text = "-"
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1074, 579)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.menuPrincipal)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuPrincipal
        Me.Name = "frmPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Financeiro.NET"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.menuPrincipal.ResumeLayout(False)
        Me.menuPrincipal.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
