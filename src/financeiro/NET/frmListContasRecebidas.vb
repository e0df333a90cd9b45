Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas a Receber > Contas Recebidas: the receipts of the period (recebimentosbaixa with
''' their outras row) with the lançamento each one settled.
''' </summary>
Public Class frmListContasRecebidas

    Public Sub New()
        InitializeComponent()
        Relatorio = "relContasRecebidas"
        TipoFiltro = "fornecedor"
        ' Totals the settled amount of each receipt row.
        ColunasTotal = {"ValorBaixa"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        ' Receipts mirror payments: Recebimentosbaixa links each receipt in Outras to the Receber
        ' lançamento it settled. Receber.Fornecedor holds the client and is aliased Cliente. The
        ' INNER JOINs drop settlements that have no Outras or Receber row.
        Dim sql As String = "SELECT Recebimentosbaixa.IdOutros AS Recebimento, Recebimentosbaixa.DataBaixa, tipo_pagamento.descricao AS TipoRecebimento, Recebimentosbaixa.IdLancamentos, " &
                            "Receber.NumeroDocumento, Receber.Fornecedor AS Cliente, fornec.nome AS NomeCliente, Receber.Descricao, Recebimentosbaixa.ValorBaixa " &
                            "FROM Recebimentosbaixa INNER JOIN Outras ON Outras.IdOutra = Recebimentosbaixa.IdOutros INNER JOIN Receber ON Receber.IdLancamento = Recebimentosbaixa.IdLancamentos " &
                            "LEFT JOIN tipo_pagamento ON tipo_pagamento.id = Outras.IdTipoPagamentos LEFT JOIN " & TabelaFornecedor() & " fornec ON Receber.Fornecedor = fornec.id " &
                            "WHERE Recebimentosbaixa.DataBaixa" & Entre(valores)
        ' The filter type is still fornecedor, and it is applied to Receber.Fornecedor, that is,
        ' to the client. Its value follows the period values in parameter order.
        If Filtrado() Then
            sql &= "AND Receber.Fornecedor = ?"
            valores.Add(idFiltro)
        End If
        ' Rows of the same receipt stay together within each settlement date.
        Return sql & " ORDER BY Recebimentosbaixa.DataBaixa, Recebimentosbaixa.IdOutros, Recebimentosbaixa.IdLancamentos"
    End Function

End Class
End Namespace
