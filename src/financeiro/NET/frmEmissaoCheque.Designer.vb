Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmissaoCheque
    Inherits frmListPadrao

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.chkFiltro.Text = "Pagamento"
        Me.Name = "frmEmissaoCheque"
        Me.Text = "Emissão de Cheques"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
