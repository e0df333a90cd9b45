Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecebimento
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

    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents btPesqLanc As System.Windows.Forms.Button
    Friend WithEvents txtValorPagto As System.Windows.Forms.TextBox
    Friend WithEvents BttContabilizacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripEx1 As Financeiro.NET.ToolStripEx
    Friend WithEvents BttNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents BttSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents BttExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BttLocalizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BttFecha As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btLimparFavorecido As System.Windows.Forms.Button
    Friend WithEvents txtDescricaoFavorecido As System.Windows.Forms.TextBox
    Friend WithEvents btnPesqFavorecido As System.Windows.Forms.Button
    Friend WithEvents txtCodFavorecido As System.Windows.Forms.TextBox
    Friend WithEvents lblFavorecido As System.Windows.Forms.Label
    Friend WithEvents txtCodigoBanco As System.Windows.Forms.TextBox
    Friend WithEvents lblBancoOrigem As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNChequeDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoPagamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtVenc As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtValorLanc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIdLan As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtValorTotPagto As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtIdVenc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btLimparCC As System.Windows.Forms.Button
    Friend WithEvents btPesqContaCorrente As System.Windows.Forms.Button
    Friend WithEvents txtContaContabilFor As System.Windows.Forms.TextBox
    Friend WithEvents txtContaContabilBanco As System.Windows.Forms.TextBox
    Friend WithEvents txtAgencia As System.Windows.Forms.TextBox
    Friend WithEvents txtContaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lvItem As System.Windows.Forms.ListView
    Friend WithEvents col_IdLanc As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_IdVenc As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Vencimento As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Documento As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_descricao As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Valor As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lvRastreamento As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkContabilAuto As System.Windows.Forms.CheckBox
    Friend WithEvents col_Valor_nf As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtCodigoHistorico As System.Windows.Forms.TextBox
    Friend WithEvents btLimparHistorico As System.Windows.Forms.Button
    Friend WithEvents btLocalizarHistorico As System.Windows.Forms.Button
    Friend WithEvents btAnterior As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCodigoPesquisa As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btProximo As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtNDocTipoPgto As System.Windows.Forms.TextBox
    Friend WithEvents lblNDocTipoPgto As System.Windows.Forms.Label
End Class
End Namespace
