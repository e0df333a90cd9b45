Namespace Financeiro.NET
''' <summary>
''' Relatórios > Tributos > INSS / Razão: the INSS withheld on each lançamento of the period.
''' </summary>
Public Class frmListINSSRazao

    Public Sub New()
        InitializeComponent()
        Relatorio = "relINSSRazao"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorRetido"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaTributo(valores, "INSS", False)
    End Function

End Class
End Namespace
