Namespace Financeiro.NET
Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    Friend WithEvents menuPrincipal As MenuStripEx
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TimerCheckUpdate As System.Windows.Forms.Timer
    Friend WithEvents MenuManutencao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GerarUpdatedatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FerramentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerificarAtualizaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FerramentasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrocarDeUsuárioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsuáriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PermissãoDeMenusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguraçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TrocarEmpresaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HistóricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversãoContabwToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents labelHost As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelHostname As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelUsername As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelEmpresa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelNomeEmpresa As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelSeparador3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelMesAberto As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelMesAbertoValor As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelVersao As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelNumeroVersao As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RelatóriosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BancoDeDadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurarConexãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CriarBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurarBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMovimentacao As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManutençãoDaPosiçãoMensalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContratoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentroDeCustosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMovimentacaoContasPagar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMovimentacaoContasPagarLancamentoSimplificado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btLanctoPagar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btLanctoReceber As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AgênciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
