Namespace Financeiro.NET
''' <summary>
''' Relatórios > Centro de Custo > A Receber: the open receivable instalments due in the period, split by cost
''' centre.
''' </summary>
Public Class frmListCCReceber

    Public Sub New()
        InitializeComponent()
        Relatorio = "relCCReceber"
        TipoFiltro = "centro_custo"
        ColunasTotal = {"Valor"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Return ConsultaCentroCusto(valores, True, False)
    End Function

End Class
End Namespace
