Namespace Financeiro.NET
Partial Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

    Friend WithEvents btLimparHistorico As System.Windows.Forms.Button
    Friend WithEvents btLocalizarHistorico As System.Windows.Forms.Button
    Friend WithEvents txtCodigoHistorico As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btLimparFornecedor As System.Windows.Forms.Button
    Friend WithEvents btLocalizarFornecedor As System.Windows.Forms.Button
    Friend WithEvents txtDescricaoFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoFornecedor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripEx1 As ToolStripEx
    Friend WithEvents BttNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents BttSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents BttExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BttLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BttFecha As System.Windows.Forms.ToolStripButton
    Friend WithEvents BttRecebimento As System.Windows.Forms.ToolStripButton
    Friend WithEvents BttContabilizacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btPesquisaArq As System.Windows.Forms.Button
    Friend WithEvents btSalvarArq As System.Windows.Forms.Button
    Friend WithEvents lvArquivos As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtContaContabil As System.Windows.Forms.TextBox
    Friend WithEvents chkContabilAuto As System.Windows.Forms.CheckBox
    Friend WithEvents openFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btLocalizarContrato As System.Windows.Forms.Button
    Friend WithEvents txtNumeroContrato As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lvRastreamento As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents BttReplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsituacaotribPIS As System.Windows.Forms.TextBox
    Friend WithEvents txtbasecalcPIS As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtValorPIS As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtAliqPIS As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtbasecalcCOF As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtsituacaotribCOF As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtValorCOF As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtAliqCOF As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btAnterior As ToolStripButton
    Friend WithEvents txtCodigoPesquisa As ToolStripTextBox
End Class
End Namespace
