' Handles the main financial form's menu clicks by opening the matching child window, and records
' an exit entry when the form closes. Each handler builds a new form instance, so clicking the
' same item twice opens a second independent window rather than reusing one. Almost every window
' is opened modelessly with this form as owner, so they stay above it and close along with it. The
' DEPARA window is the one exception: it opens modally. The closing handler is the only handler
' that does more than open a window.
Imports Modulos.classPrincipal

Namespace Financeiro.NET
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike every other handler here, this one passes a constructor argument, strBD_Almox, to the
    ''' new window. Any change to how that value is set affects which data the supplier screen works
    ''' with.
    ''' </summary>
    Private Sub FornecedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FornecedorToolStripMenuItem.Click
        ' Passing Me as owner keeps the supplier window above the main form and lets it minimize
        ' and close with the main form. That lasts until the user closes it.
        Dim tela As New frmCadastroFornecedor(strBD_Almox)
        tela.Show(Me)
    End Sub

    Private Sub ComparativoOrçadoXEfetivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComparativoOrçadoXEfetivoToolStripMenuItem.Click
        Dim tela As New frmListOrcamentoEfetivo
        tela.Show(Me)
    End Sub

    Private Sub PrevisãoDeOrçamentoPagamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevisãoDeOrçamentoPagamentoToolStripMenuItem.Click
        Dim tela As New frmListPrevisaoOrcamentoPagto
        tela.Show(Me)
    End Sub

    Private Sub PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem.Click
        Dim tela As New frmListOrcamentosSintetico
        tela.Show(Me)
    End Sub

    Private Sub DARFRazãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DARFRazãoToolStripMenuItem.Click
        Dim tela As New frmListDarfRazao
        tela.Show(Me)
    End Sub

    Private Sub DARFRetençõesPPeríodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DARFRetençõesPPeríodoToolStripMenuItem.Click
        Dim tela As New frmListDarfRetencaoPeriodo
        tela.Show(Me)
    End Sub

    ''' <summary>
    ''' The item without the numeric suffix opens the ledger list, frmListINSSRazao. The handler
    ''' below, for the "1"-suffixed item, opens the retention-by-period list, so check which menu
    ''' entry each name is wired to before editing.
    ''' </summary>
    Private Sub INSSRetençõesPorPeríodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INSSRetençõesPorPeríodoToolStripMenuItem.Click
        Dim tela As New frmListINSSRazao
        tela.Show(Me)
    End Sub

    Private Sub INSSRetençõesPorPeríodoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INSSRetençõesPorPeríodoToolStripMenuItem1.Click
        Dim tela As New frmListInssRetencaoPeriodo
        tela.Show(Me)
    End Sub

    Private Sub ISSRetençõesPPeríodoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ISSRetençõesPPeríodoToolStripMenuItem.Click
        Dim tela As New frmListIssRetencaoPeriodo
        tela.Show(Me)
    End Sub

    Private Sub ISSRazãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ISSRazãoToolStripMenuItem.Click
        Dim tela As New frmListIssRazao
        tela.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens the budget import screen. Like the other import handler below, it is modeless, so the
    ''' user can keep working in other windows while it is open.
    ''' </summary>
    Private Sub LactoOrçamentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LactoOrçamentosToolStripMenuItem.Click
        Dim tela As New frmImportarOrcamento
        tela.Show(Me)
    End Sub

    ''' <summary>
    ''' Runs on every close attempt, before the form actually closes. Because it never checks
    ''' e.Cancel, the exit entry is written even if another FormClosing handler cancels the close.
    ''' </summary>
    Private Sub frmPrincipal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Writes the exit message to the operation tracking log. That log is what the Rastreamento
        ' menu item below lets the user browse.
        GravaRastreamento("Saiu do Modulo Financeiro.")
    End Sub

    Private Sub RazãoContábilToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RazãoContábilToolStripMenuItem.Click
        Dim tela As New frmListRazaoContabil
        tela.Show(Me)
    End Sub

    Private Sub RastreamentoDeOperaçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RastreamentoDeOperaçõesToolStripMenuItem.Click
        Dim tela As New frmRastreamento
        tela.Show(Me)
    End Sub

    Private Sub EmissãoDeChequesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmissãoDeChequesToolStripMenuItem.Click
        ' The trailing parentheses make no difference. This calls the same parameterless
        ' constructor as the other handlers.
        Dim tela As New frmEmissaoCheque()
        tela.Show(Me)
    End Sub

    Private Sub GuiaDARFGPSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuiaDARFGPSToolStripMenuItem.Click
        Dim tela As New frmListGuiaIRRF_INSS
        tela.Show(Me)
    End Sub

    Private Sub ConciliaçãoBancáriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConciliaçãoBancáriaToolStripMenuItem.Click
        Dim tela As New FrmConciliacaoFinac
        tela.Show(Me)
    End Sub

    Private Sub RazãoLançamentosPBancoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RazãoLançamentosPBancoToolStripMenuItem.Click
        Dim tela As New FrmListRazaoBanco
        tela.Show(Me)
    End Sub

    Private Sub LançamentoDeAdiantamentoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LançamentoDeAdiantamentoToolStripMenuItem1.Click
        Dim tela As New frmLanctoAdiantamento
        tela.Show(Me)
    End Sub

    Private Sub ListaDeAdiantamentosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaDeAdiantamentosToolStripMenuItem.Click
        Dim tela As New frmAdiantamento
        tela.Show(Me)
    End Sub

    Private Sub ListaAdiantamentoEmAbertoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaAdiantamentoEmAbertoToolStripMenuItem1.Click
        Dim tela As New frmBaixarAdiantamento
        tela.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens the payables import screen, the second import handler alongside the budget import
    ''' above.
    ''' </summary>
    Private Sub LactoPagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LactoPagarToolStripMenuItem.Click
        Dim tela As New frmImportarLanctoPagar
        tela.Show(Me)
    End Sub

    Private Sub SaldoContaAbertoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaldoContaAbertoToolStripMenuItem.Click
        Dim tela As New FrmListSaldoContaAberto
        tela.Show(Me)
    End Sub

    Private Sub DEPARAToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DEPARAToolStripMenuItem.Click
        Dim tela As New frmDEPARA
        ' ShowDialog blocks this handler until the DEPARA window closes, and the user cannot
        ' interact with the main form meanwhile. No result is read from the dialog afterwards.
        tela.ShowDialog(Me)
    End Sub

End Class
End Namespace
