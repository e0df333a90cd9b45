Namespace Financeiro.NET
''' <summary>
''' Relatórios > Tributos > INSS - Retenções por período: the INSS withheld in the period, per supplier.
''' </summary>
Public Class frmListInssRetencaoPeriodo

    Public Sub New()
        InitializeComponent()
        Relatorio = "relInssRetencaoPeriodo"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorRetido"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaTributo(valores, "INSS", True)
    End Function

End Class
End Namespace
