Namespace Financeiro.NET
''' <summary>
''' Relatórios > Previsão > Listagem de Previsão: the forecast rows (orcamento, Saída or Entrada) of the period.
''' </summary>
Public Class frmListPrevisaoOrcamentoPagto

    Public Sub New()
        InitializeComponent()
        Relatorio = "relPrevisaoOrcamentoPagto"
        TipoFiltro = "centro_custo"
        ColunasTotal = {"Valor"}
    End Sub

    ''' <summary>
    ''' Tipo = ? is the first mark, so its S or E goes into valores before Entre adds the two dates;
    ''' with the filter on, the cost centre's code, not its id, fills the last mark.
    ''' </summary>
    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT Data, CentroCusto, DescricaoCC, Fornecedor, DescricaoForn, Descricao, Parcela, Efetivo, Valor FROM orcamento WHERE Tipo = ? AND Data"
        valores.Add(If(RbtSaida.Checked, "S", "E"))
        sql &= Entre(valores)
        If Filtrado() Then
            sql &= "AND CentroCusto = ? "
            valores.Add(codigoFiltro)
        End If
        ' IdOrc orders the rows that share a day and a cost centre.
        Return sql & "ORDER BY Data, CentroCusto, IdOrc"
    End Function

End Class
End Namespace
