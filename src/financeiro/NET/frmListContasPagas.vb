Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas Pagas > Contas Pagas: the payments (outros, but not the transfers between accounts) made in the period, to one payee or all.
''' </summary>
Public Class frmListContasPagas

    Public Sub New()
        InitializeComponent()
        Relatorio = "relContasPagas"
        TipoFiltro = "fornecedor"
        ' Sums Outros.ValorTotal, the gross amount of each payment.
        ColunasTotal = {"ValorTotal"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        ' Payments come from Outros, and any IdOutro listed in transferencia is excluded by the
        ' NOT IN subquery. DATE() compares only the calendar day of Data. The LEFT JOINs keep
        ' payments that have no payment type, account or payee row, with those columns null.
        Dim sql As String = "SELECT Outros.IdOutro AS Pagamento, Outros.Data, tipo_pagamento.descricao AS TipoPagamento, Outros.NumCheque, Outros.Documento, " &
                            "conta_corrente.descricao_banco AS Banco, conta_corrente.conta_corrente AS Conta, Outros.Favorecido, fornec.nome AS NomeFavorecido, Outros.ValorTotal " &
                            "FROM Outros LEFT JOIN tipo_pagamento ON tipo_pagamento.id = Outros.IdTipoPagamentos LEFT JOIN conta_corrente ON conta_corrente.id = Outros.IdConta " &
                            "LEFT JOIN " & TabelaFornecedor() & " fornec ON Outros.Favorecido = fornec.id WHERE Outros.IdOutro NOT IN (SELECT IdOutro FROM transferencia) AND DATE(Outros.Data)" & Entre(valores)
        ' The filter is on the payee stored in Outros.Favorecido. Its value is added after the
        ' period values from Entre so the parameters stay in placeholder order.
        If Filtrado() Then
            sql &= "AND Outros.Favorecido = ?"
            valores.Add(idFiltro)
        End If
        ' IdOutro breaks ties among payments made on the same date.
        Return sql & " ORDER BY Outros.Data, Outros.IdOutro"
    End Function

End Class
End Namespace
