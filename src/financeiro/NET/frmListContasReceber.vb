Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas a Receber > Contas a Receber: the open receivable instalments (recebimentos not
''' received) due in the period, by due date, of one client or all.
''' </summary>
Public Class frmListContasReceber

    Public Sub New()
        InitializeComponent()
        Relatorio = "relContasReceber"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorPagar"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT Recebimentos.DataVencimento, Recebimentos.IdLancamentos, Recebimentos.IdVencimentos, Recebimentos.Documento, Receber.NumeroDocumento, " &
                            "Receber.Fornecedor AS Cliente, fornec.nome AS NomeCliente, Receber.Descricao, Recebimentos.Status, Recebimentos.ValorPagar " &
                            "FROM Receber INNER JOIN Recebimentos ON Receber.IdLancamento = Recebimentos.IdLancamentos LEFT JOIN " & TabelaFornecedor() & " fornec ON Receber.Fornecedor = fornec.id " &
                            "WHERE Recebimentos.DataVencimento" & Entre(valores) & "AND Recebimentos.Pago = 'N' AND Recebimentos.Finalizado = 'N'"
        If Filtrado() Then
            sql &= " AND Receber.Fornecedor = ?"
            valores.Add(idFiltro)
        End If
        Return sql & " ORDER BY Recebimentos.DataVencimento, fornec.nome, Recebimentos.IdVencimentos"
    End Function

End Class
End Namespace
