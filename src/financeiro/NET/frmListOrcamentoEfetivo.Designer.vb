Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListOrcamentoEfetivo
    Inherits frmListPadrao

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.chkFiltro.Text = "Centro de Custo"
        Me.RbtEntrada.Visible = True
        Me.RbtSaida.Visible = True
        Me.Name = "frmListOrcamentoEfetivo"
        Me.Text = "Comparativo - Previsto x Realizado"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
