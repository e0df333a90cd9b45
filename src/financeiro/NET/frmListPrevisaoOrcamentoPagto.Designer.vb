Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListPrevisaoOrcamentoPagto
    Inherits frmListPadrao

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.chkFiltro.Text = "Centro de Custo"
        Me.RbtEntrada.Visible = True
        Me.RbtSaida.Visible = True
        Me.Name = "frmListPrevisaoOrcamentoPagto"
        Me.Text = "Listagem de Previsão"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
