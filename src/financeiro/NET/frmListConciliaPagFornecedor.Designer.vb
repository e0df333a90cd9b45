Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListConciliaPagFornecedor
    Inherits frmListPadrao

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.chkFiltro.Text = "Fornecedor"
        Me.Name = "frmListConciliaPagFornecedor"
        Me.Text = "Conciliação de Fornecedores"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
