Namespace Financeiro.NET
''' <summary>
''' Relatórios > Centro de Custo > A Pagar: the open instalments due in the period, split by cost centre.
''' </summary>
Public Class frmListCCPagar

    Public Sub New()
        InitializeComponent()
        Relatorio = "relCCPagar"
        TipoFiltro = "centro_custo"
        ColunasTotal = {"Valor"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaCentroCusto(valores, False, False)
    End Function

End Class
End Namespace
