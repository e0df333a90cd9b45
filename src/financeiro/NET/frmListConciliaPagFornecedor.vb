Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas a Pagar > Conciliação de Fornecedores: per supplier, what was launched in the period
''' (pagar) against what was paid in it (vencimentosbaixa), and the difference.
''' </summary>
Public Class frmListConciliaPagFornecedor

    Public Sub New()
        InitializeComponent()
        Relatorio = "relConciliaPagFornecedor"
        TipoFiltro = "fornecedor"
        ' Names the three aliases that the outer SELECT of Consulta produces.
        ColunasTotal = {"Lancado", "Pago", "Saldo"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        ' Each Pagar row contributes (supplier, ValorDocumento, 0) and each settlement contributes
        ' (supplier, 0, ValorBaixa). UNION ALL keeps equal rows, so two identical payments both
        ' count. The outer SUMs then net them per supplier: for example, 500 launched and 300 paid
        ' give Saldo 200.
        Dim sql As String = "SELECT mov.Fornecedor, fornec.nome AS NomeFornecedor, SUM(mov.Lancado) AS Lancado, SUM(mov.Pago) AS Pago, SUM(mov.Lancado) - SUM(mov.Pago) AS Saldo FROM (" &
                            "SELECT Fornecedor, ValorDocumento AS Lancado, 0 AS Pago FROM Pagar WHERE DataLancamento" & Entre(valores)
        ' Entre(valores) has already added its period values, so idFiltro is appended after them,
        ' in the same order as the placeholders. Because the filter repeats in the second half,
        ' idFiltro is added twice.
        If Filtrado() Then
            sql &= "AND Fornecedor = ? "
            valores.Add(idFiltro)
        End If
        sql &= "UNION ALL SELECT Pagar.Fornecedor, 0, Vencimentosbaixa.ValorBaixa FROM Vencimentosbaixa INNER JOIN Pagar ON Pagar.IdLancamento = Vencimentosbaixa.IdLancamentos " &
               "WHERE Vencimentosbaixa.DataBaixa" & Entre(valores)
        If Filtrado() Then
            sql &= "AND Pagar.Fornecedor = ? "
            valores.Add(idFiltro)
        End If
        ' The LEFT JOIN keeps suppliers that have no row in the supplier table; their name comes
        ' out null.
        Return sql & ") mov LEFT JOIN " & TabelaFornecedor() & " fornec ON mov.Fornecedor = fornec.id GROUP BY mov.Fornecedor, fornec.nome ORDER BY fornec.nome"
    End Function

End Class
End Namespace
