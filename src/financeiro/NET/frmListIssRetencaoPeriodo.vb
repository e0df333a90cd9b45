Namespace Financeiro.NET
''' <summary>
''' Relatórios > Tributos > ISS - Retenções p/ período: the ISS withheld in the period, per supplier.
''' </summary>
Public Class frmListIssRetencaoPeriodo

    Public Sub New()
        InitializeComponent()
        Relatorio = "relIssRetencaoPeriodo"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorRetido"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaTributo(valores, "ISS", True)
    End Function

End Class
End Namespace
