Namespace Financeiro.NET
''' <summary>
''' Relatórios > Tributos > ISS / Razão: the ISS withheld on each lançamento of the period.
''' </summary>
Public Class frmListIssRazao

    Public Sub New()
        InitializeComponent()
        Relatorio = "relIssRazao"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"ValorRetido"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaTributo(valores, "ISS", False)
    End Function

End Class
End Namespace
