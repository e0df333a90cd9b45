Namespace Financeiro.NET
''' <summary>
''' Relatórios > Tributos > IRRF / Razão: the IRRF withheld on each lançamento of the period.
''' </summary>
Public Class frmListDarfRazao

    Public Sub New()
        InitializeComponent()
        Relatorio = "relDarfRazao"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorRetido"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaTributo(valores, "IRRF", False)
    End Function

End Class
End Namespace
