Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas Pagas > Contas Pagas \ Lançamentos: the payments of the period with the lançamentos
''' and instalments each one settled (vencimentosbaixa).
''' </summary>
Public Class frmListContasPagasLancto

    Public Sub New()
        InitializeComponent()
        Relatorio = "relContasPagasLancto"
        TipoFiltro = "fornecedor"
        ' Totals the settled amount per instalment, not the payment's total, so a payment that is
        ' only partly tied to lançamentos totals less here.
        ColunasTotal = {"ValorBaixa"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        ' One row per Vencimentosbaixa record, so a payment that settled three instalments appears
        ' three times. The INNER JOINs drop settlements that have no matching Outros or Pagar row.
        ' The period test uses DataBaixa, not Outros.Data.
        Dim sql As String = "SELECT Vencimentosbaixa.IdOutros AS Pagamento, Vencimentosbaixa.DataBaixa, tipo_pagamento.descricao AS TipoPagamento, Vencimentosbaixa.IdLancamentos, " &
                            "Vencimentosbaixa.IdVencimentos, Pagar.NumeroDocumento, Pagar.Fornecedor, fornec.nome AS NomeFornecedor, Pagar.Descricao, Vencimentosbaixa.ValorBaixa " &
                            "FROM Vencimentosbaixa INNER JOIN Outros ON Outros.IdOutro = Vencimentosbaixa.IdOutros INNER JOIN Pagar ON Pagar.IdLancamento = Vencimentosbaixa.IdLancamentos " &
                            "LEFT JOIN tipo_pagamento ON tipo_pagamento.id = Outros.IdTipoPagamentos LEFT JOIN " & TabelaFornecedor() & " fornec ON Pagar.Fornecedor = fornec.id " &
                            "WHERE Vencimentosbaixa.DataBaixa" & Entre(valores)
        ' Filters on the supplier of the settled lançamento, not on the payee of the payment.
        If Filtrado() Then
            sql &= "AND Pagar.Fornecedor = ?"
            valores.Add(idFiltro)
        End If
        ' Ordering by IdOutros after the date keeps the rows of one payment together, with its
        ' lançamentos ordered inside it.
        Return sql & " ORDER BY Vencimentosbaixa.DataBaixa, Vencimentosbaixa.IdOutros, Vencimentosbaixa.IdLancamentos"
    End Function

End Class
End Namespace
