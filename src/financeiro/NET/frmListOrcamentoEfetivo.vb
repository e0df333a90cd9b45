Namespace Financeiro.NET
''' <summary>
''' Relatórios > Previsão > Comparativo - Previsto x Realizado: per cost centre, the forecast (orcamento, Saída
''' or Entrada) of the period against what was paid (or received) in it, split by cost centre.
''' </summary>
Public Class frmListOrcamentoEfetivo

    Public Sub New()
        InitializeComponent()
        Relatorio = "relOrcamentoEfetivo"
        TipoFiltro = "centro_custo"
        ColunasTotal = {"Previsto", "Realizado", "Diferenca"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        ' With RbtSaida checked, the query uses the payables tables and forecast type S; otherwise
        ' it uses the receivables tables and type E.
        Dim rateio As String = If(RbtSaida.Checked, "pagarcentrocusto", "recebercentrocusto")
        Dim baixa As String = If(RbtSaida.Checked, "Vencimentosbaixa", "Recebimentosbaixa")
        ' Both UNION ALL halves yield CentroCusto, Previsto and Realizado, with a zero in the
        ' column the other half fills, so the outer GROUP BY puts the forecast and realised values
        ' of one cost centre side by side.
        Dim sql As String = "SELECT mov.CentroCusto, centro_custo.descricao AS DescricaoCC, SUM(mov.Previsto) AS Previsto, SUM(mov.Realizado) AS Realizado, " &
                            "SUM(mov.Previsto) - SUM(mov.Realizado) AS Diferenca FROM (SELECT CentroCusto, Valor AS Previsto, 0 AS Realizado FROM orcamento WHERE Tipo = ? AND Data"
        valores.Add(If(RbtSaida.Checked, "S", "E"))
        sql &= Entre(valores)
        If Filtrado() Then
            sql &= "AND CentroCusto = ? "
            valores.Add(codigoFiltro)
        End If
        ' Each baixa is split in proportion to the cost-centre values and rounded to cents: 100
        ' over rows of 30 and 10 (Total 40) gives 75.00 and 25.00. Lançamentos whose rows sum to
        ' zero are excluded, so there is no division by zero.
        sql &= "UNION ALL SELECT cc.Codigo, 0, ROUND(baixa.ValorBaixa * cc.ValorCentroCusto / rateio.Total, 2) FROM " & baixa & " baixa " &
               "INNER JOIN " & rateio & " cc ON cc.IdLancamento = baixa.IdLancamentos " &
               "INNER JOIN (SELECT IdLancamento, SUM(ValorCentroCusto) AS Total FROM " & rateio & " GROUP BY IdLancamento) rateio ON rateio.IdLancamento = baixa.IdLancamentos " &
               "WHERE rateio.Total <> 0 AND baixa.DataBaixa" & Entre(valores)
        ' Here the filter uses the cost centre's id, while the forecast half above uses its code.
        If Filtrado() Then
            sql &= "AND cc.IdCentroCusto = ? "
            valores.Add(idFiltro)
        End If
        Return sql & ") mov LEFT JOIN centro_custo ON centro_custo.id_string = mov.CentroCusto GROUP BY mov.CentroCusto, centro_custo.descricao ORDER BY mov.CentroCusto"
    End Function

End Class
End Namespace
