' frmLanctoPagarSimples, the mirror of frmLanctoReceberSimples for payables (its designer file
' holds only InitializeComponent): the control fields, the constructor and Dispose.
Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanctoPagarSimples
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the non-control components the designer creates. It can stay Nothing when the form has
    ''' none, which is why Dispose checks it before use.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' InitializeComponent must run before anything else uses the form, because it creates every
    ''' control field declared below; until then those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposes the designer's components, then the form itself, through the standard Windows Forms
    ''' dispose pattern.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed when disposing the components
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization. Then only the base class
            ' runs, and the managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's window handle and its child controls, so it runs
            ' on every path through this method.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' WithEvents lets event handlers be bound to these fields through Handles clauses. Friend
    ''' makes the controls reachable from other code in the same assembly, not just from this form.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents grpDados As System.Windows.Forms.GroupBox
    Friend WithEvents grpPagto As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The bank and current-account fields sit together with two buttons: one opens a search and
    ''' one clears the selection.
    ''' </summary>
    Friend WithEvents txtIdBanco As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDigitoContaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtAgencia As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoContaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtDataBanco As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoBanco As System.Windows.Forms.TextBox
    Friend WithEvents btLimparCC As System.Windows.Forms.Button
    Friend WithEvents btPesqContaCorrente As System.Windows.Forms.Button
    Friend WithEvents txtCodigoConta As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' The payment date picker is separate from the posting date picker dtpData declared further
    ''' down.
    ''' </summary>
    Friend WithEvents dtpDataPagamento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbTipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The payee, standard-history and cost-centre lookups each use the same set of controls: a
    ''' code box, a description box, a search button and a clear button.
    ''' </summary>
    Friend WithEvents txtDescrFavorecido As System.Windows.Forms.TextBox
    Friend WithEvents btLimparFavorecido As System.Windows.Forms.Button
    Friend WithEvents btPesqFavorecido As System.Windows.Forms.Button
    Friend WithEvents txtCodigoFavorecido As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDescrHistPadrao As System.Windows.Forms.TextBox
    Friend WithEvents btLimparHP As System.Windows.Forms.Button
    Friend WithEvents btPesqHP As System.Windows.Forms.Button
    Friend WithEvents txtCodigoHistPadrao As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoPagamento As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoLancto As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lvRastreamento As System.Windows.Forms.ListView
    Friend WithEvents txtContaContabil As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The tool strip holds the record commands (new, save, delete, search, accounting), then
    ''' previous/next navigation around txtCodigoPesquisa, then close, with separators between the
    ''' groups.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPesquisar As System.Windows.Forms.ToolStripButton
    Friend WithEvents BttContabilizacao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btAnterior As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCodigoPesquisa As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btProximo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btFechar As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' txtCodigoPrincipal is a separate field from txtCodigo, declared near the top of the group.
    ''' </summary>
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The cost-centre controls have a typed code string and a numeric code, a value box, an add
    ''' button, a list of added items and a total box.
    ''' </summary>
    Friend WithEvents txtCodigoStringCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtDescrCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents btnAdicionarCentroCusto As System.Windows.Forms.Button
    Friend WithEvents txtValorTotCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lvItemCentroCusto As System.Windows.Forms.ListView
    Friend WithEvents txtValorCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btLimparCentroCusto As System.Windows.Forms.Button
    Friend WithEvents btPesqCentroCusto As System.Windows.Forms.Button
    ''' <summary>
    ''' The column header names are not in order (0, 2, 3, then 4 through 8). Which list owns each
    ''' header is set in InitializeComponent.
    ''' </summary>
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader

End Class
End Namespace
