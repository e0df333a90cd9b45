Namespace Financeiro.NET
Partial Class frmLanctoReceber
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtSomar_Subtrair As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtValorTotCusto As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents btnAdicionar As System.Windows.Forms.Button
    Friend WithEvents lvItem As System.Windows.Forms.ListView
    Friend WithEvents colCodCusto As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCusto As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValor As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSomar_Subtrair As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtValorCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btLimparTipoCusto As System.Windows.Forms.Button
    Friend WithEvents btLocalizarTipoCusto As System.Windows.Forms.Button
    Friend WithEvents txtDescCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtCodCusto As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnAdicionarVenc As System.Windows.Forms.Button
    Friend WithEvents txtValorTotVenc As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lvItemVenc As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtValorVenc As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtpDataVencimento As Apoio.UI.DateTimePickerEx
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnAdicionarCentroCusto As System.Windows.Forms.Button
    Friend WithEvents txtValorTotCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lvItemCentroCusto As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtValorCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtDescrCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoStringCentroCusto As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btLimparCentroCusto As System.Windows.Forms.Button
    Friend WithEvents btPesqCentroCusto As System.Windows.Forms.Button
    Friend WithEvents txtCodigoPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpDataEmissao As Apoio.UI.DateTimePickerEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpDataLancamento As Apoio.UI.DateTimePickerEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbTipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents txtComplementoHistorico As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescricaoHistorico As System.Windows.Forms.TextBox
End Class
End Namespace
