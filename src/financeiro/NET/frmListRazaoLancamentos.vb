Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas a Pagar > Razão Lançamento: the history of the lançamentos made in the period (or of
''' one): each instalment with the payments that settled it.
''' </summary>
Public Class frmListRazaoLancamentos

    Public Sub New()
        InitializeComponent()
        Relatorio = "relRazaoLancamentos"
        TipoFiltro = "lancamento"
        ' Only ValorBaixa is totalled because ValorDocumento and ValorPagar repeat on every
        ' payment row of the same lançamento or instalment; the nulls of unpaid instalments are
        ' skipped in the sum.
        ColunasTotal = {"ValorBaixa"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        ' The LEFT JOIN matches baixas on both the instalment id and the lançamento id, and keeps
        ' unpaid instalments with null baixa columns; the INNER JOIN leaves out lançamentos that
        ' have no instalment.
        Dim sql As String = "SELECT Pagar.IdLancamento, Pagar.DataLancamento, Pagar.NumeroDocumento, fornec.nome AS NomeFornecedor, Pagar.Descricao, Pagar.ValorDocumento, " &
                            "Vencimentos.IdVencimentos, Vencimentos.DataVencimento, Vencimentos.Documento, Vencimentos.ValorPagar, Vencimentos.Pago, " &
                            "Vencimentosbaixa.DataBaixa, Vencimentosbaixa.IdOutros AS Pagamento, Vencimentosbaixa.ValorBaixa " &
                            "FROM Pagar INNER JOIN Vencimentos ON Pagar.IdLancamento = Vencimentos.IdLancamentos " &
                            "LEFT JOIN Vencimentosbaixa ON Vencimentosbaixa.IdVencimentos = Vencimentos.IdVencimentos AND Vencimentosbaixa.IdLancamentos = Vencimentos.IdLancamentos " &
                            "LEFT JOIN " & TabelaFornecedor() & " fornec ON Pagar.Fornecedor = fornec.id " &
                            "WHERE Pagar.DataLancamento" & Entre(valores)
        If Filtrado() Then
            ' Filtering by lançamento id keeps the period condition, so a lançamento made outside
            ' the period prints nothing.
            sql &= "AND Pagar.IdLancamento = ?"
            valores.Add(idFiltro)
        End If
        Return sql & " ORDER BY Pagar.IdLancamento, Vencimentos.DataVencimento, Vencimentos.IdVencimentos, Vencimentosbaixa.DataBaixa"
    End Function

End Class
End Namespace
