Namespace Financeiro.NET
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents BancoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContaCorrenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoDeCustoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContabilidadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMovimentacaoContasPagarLancamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtualizarEstruturaPadrãoDosMenusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContasÀReceberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecebimentoSimplificadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LançamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PesquisaLançamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PesquisaLançÀReceberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferênciaEntreContasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecebimentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContratosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConciliaçãoDeContratoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrçamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrevisãoDePagamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AContabilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PagasListagemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btListaLanctoPagar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btListaLanctoReceber As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContasAPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContasAPagarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContratosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControleFinanceiroDeContratosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RazãoDeLançamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LançamentoSemClassificaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConciliaçãoDeFornecedoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContasPagasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContasPagasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContasPagasLançamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContasAReceberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContasAReceberToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContasRecebidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CentroDeCustoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
