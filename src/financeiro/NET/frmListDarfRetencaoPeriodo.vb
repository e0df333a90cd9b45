Namespace Financeiro.NET
''' <summary>
''' Relatórios > Tributos > IRRF - Retenções p/ período: the IRRF withheld in the period, per supplier.
''' </summary>
Public Class frmListDarfRetencaoPeriodo

    Public Sub New()
        InitializeComponent()
        Relatorio = "relDarfRetencaoPeriodo"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorRetido"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaTributo(valores, "IRRF", True)
    End Function

End Class
End Namespace
