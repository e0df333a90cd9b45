Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas a Pagar > Lançamento sem Classificação: the lançamentos of the period that have no
''' cost-centre split (no pagarcentrocusto row).
''' </summary>
Public Class frmListLancamento_SemClassificacao

    ''' <summary>
    ''' Leaves out every lançamento that has at least one pagarcentrocusto row, whatever that row's
    ''' value. The LEFT JOIN still lists lançamentos whose supplier is missing from the supplier
    ''' table, with a null NomeFornecedor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Relatorio = "relLancamentoSemClassificacao"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorDocumento"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT Pagar.IdLancamento, Pagar.DataLancamento, Pagar.NumeroDocumento, Pagar.Fornecedor, fornec.nome AS NomeFornecedor, Pagar.Descricao, Pagar.ValorDocumento " &
                            "FROM Pagar LEFT JOIN " & TabelaFornecedor() & " fornec ON Pagar.Fornecedor = fornec.id " &
                            "WHERE Pagar.DataLancamento" & Entre(valores) &
                            "AND NOT EXISTS (SELECT 1 FROM pagarcentrocusto WHERE pagarcentrocusto.IdLancamento = Pagar.IdLancamento)"
        If Filtrado() Then
            ' The leading space is needed because the NOT EXISTS clause ends in a bracket with no
            ' space after it; the id goes into valores after the two period dates, matching the
            ' order of the marks.
            sql &= " AND Pagar.Fornecedor = ?"
            valores.Add(idFiltro)
        End If
        Return sql & " ORDER BY Pagar.DataLancamento, Pagar.IdLancamento"
    End Function

End Class
End Namespace
