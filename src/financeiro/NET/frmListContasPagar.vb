Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas a Pagar > Contas a Pagar: the open instalments (vencimentos not paid) due in the
''' period, by due date, of one supplier or all.
''' </summary>
Public Class frmListContasPagar

    Public Sub New()
        InitializeComponent()
        Relatorio = "relContasPagar"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorPagar"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT Vencimentos.DataVencimento, Vencimentos.IdLancamentos, Vencimentos.IdVencimentos, Vencimentos.Documento, Pagar.NumeroDocumento, " &
                            "Pagar.Fornecedor, fornec.nome AS NomeFornecedor, Pagar.Descricao, Vencimentos.Status, Vencimentos.ValorPagar " &
                            "FROM Pagar INNER JOIN Vencimentos ON Pagar.IdLancamento = Vencimentos.IdLancamentos LEFT JOIN " & TabelaFornecedor() & " fornec ON Pagar.Fornecedor = fornec.id " &
                            "WHERE Vencimentos.DataVencimento" & Entre(valores) & "AND Vencimentos.Pago = 'N' AND Vencimentos.Finalizado = 'N'"
        If Filtrado() Then
            sql &= " AND Pagar.Fornecedor = ?"
            valores.Add(idFiltro)
        End If
        Return sql & " ORDER BY Vencimentos.DataVencimento, fornec.nome, Vencimentos.IdVencimentos"
    End Function

End Class
End Namespace
