Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contratos > Controle Financeiro de Contratos: per contract, what was launched against it in
''' the period (pagar.Contrato), what was paid of it (vencimentosbaixa) and the balance. The contrato
''' register holds no contract value, so none is shown.
''' </summary>
Public Class frmListControleFinanceiroContrato

    Public Sub New()
        InitializeComponent()
        Relatorio = "relControleFinanceiroContrato"
        TipoFiltro = "contrato"
        ColunasTotal = {"Lancado", "Pago", "Saldo"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT c.Contrato, c.Contratada, c.Lancado, c.Pago, c.Lancado - c.Pago AS Saldo FROM (SELECT Contrato.contrato AS Contrato, Contrato.Contratada, " &
                            "(SELECT COALESCE(SUM(Pagar.ValorDocumento), 0) FROM Pagar WHERE Pagar.Contrato = Contrato.contrato AND Pagar.DataLancamento" & Entre(valores) & ") AS Lancado, " &
                            "(SELECT COALESCE(SUM(Vencimentosbaixa.ValorBaixa), 0) FROM Vencimentosbaixa INNER JOIN Pagar ON Pagar.IdLancamento = Vencimentosbaixa.IdLancamentos " &
                            "WHERE Pagar.Contrato = Contrato.contrato AND Vencimentosbaixa.DataBaixa" & Entre(valores) & ") AS Pago FROM Contrato"
        If Filtrado() Then
            sql &= " WHERE Contrato.id = ?"
            valores.Add(idFiltro)
        End If
        Return sql & ") c WHERE c.Lancado <> 0 OR c.Pago <> 0 ORDER BY c.Contrato"
    End Function

End Class
End Namespace
