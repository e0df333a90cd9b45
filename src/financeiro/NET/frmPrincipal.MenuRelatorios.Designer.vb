Namespace Financeiro.NET
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents MovimentaçãoSaidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimentaçãoEntradasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents APagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AReceberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FornecedorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OrçamentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComparativoOrçadoXEfetivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrevisãoDeOrçamentoPagamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DarfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INSSToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISSToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarfToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DARFRazãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DARFRetençõesPPeríodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INSSRetençõesPorPeríodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INSSRetençõesPorPeríodoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISSRazãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ISSRetençõesPPeríodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LactoOrçamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LactoPagarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContabilidadeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RazãoContábilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RastreamentoDeOperaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmissãoDeChequesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuiaDARFGPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConciliaçãoBancáriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BancárioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RazãoLançamentosPBancoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdiantamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaAdiantamentoEmAbertoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LançamentoDeAdiantamentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaDeAdiantamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SaldoContaAbertoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DEPARAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
