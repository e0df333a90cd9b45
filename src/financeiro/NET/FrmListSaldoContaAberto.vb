Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas a Pagar > Saldo Contas em Aberto: per supplier, the open balance of the instalments
''' due in the period that are not paid.
''' </summary>
Public Class FrmListSaldoContaAberto

    Public Sub New()
        InitializeComponent()
        Relatorio = "relSaldoContaAberto"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"Saldo"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT Pagar.Fornecedor, fornec.nome AS NomeFornecedor, COUNT(*) AS Parcelas, MIN(Vencimentos.DataVencimento) AS PrimeiroVencimento, SUM(Vencimentos.ValorPagar) AS Saldo " &
                            "FROM Pagar INNER JOIN Vencimentos ON Pagar.IdLancamento = Vencimentos.IdLancamentos LEFT JOIN " & TabelaFornecedor() & " fornec ON Pagar.Fornecedor = fornec.id " &
                            "WHERE Vencimentos.DataVencimento" & Entre(valores) & "AND Vencimentos.Pago = 'N' AND Vencimentos.Finalizado = 'N'"
        If Filtrado() Then
            sql &= " AND Pagar.Fornecedor = ?"
            valores.Add(idFiltro)
        End If
        Return sql & " GROUP BY Pagar.Fornecedor, fornec.nome ORDER BY fornec.nome"
    End Function

End Class
End Namespace
