Namespace Financeiro.NET
''' <summary>
''' Relatórios > Centro de Custo > Recebidas: what was received in the period (recebimentosbaixa), split by
''' cost centre.
''' </summary>
Public Class frmListCCRecebidas

    Public Sub New()
        InitializeComponent()
        Relatorio = "relCCRecebidas"
        TipoFiltro = "centro_custo"
        ColunasTotal = {"Valor"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaCentroCusto(valores, True, True)
    End Function

End Class
End Namespace
