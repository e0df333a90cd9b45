Namespace Financeiro.NET
''' <summary>
''' Relatórios > Centro de Custo > Pagas: what was paid in the period (vencimentosbaixa), split by cost centre.
''' </summary>
Public Class frmListCCPagas

    Public Sub New()
        InitializeComponent()
        Relatorio = "relCCPagas"
        TipoFiltro = "centro_custo"
        ColunasTotal = {"Valor"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaCentroCusto(valores, False, True)
    End Function

End Class
End Namespace
