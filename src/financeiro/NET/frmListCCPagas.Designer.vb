Namespace Financeiro.NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListCCPagas
    Inherits frmListPadrao

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.chkFiltro.Text = "Centro de Custo"
        Me.Name = "frmListCCPagas"
        Me.Text = "Centro de Custo - Pagas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
