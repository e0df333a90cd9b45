Namespace Financeiro.NET
''' <summary>
''' Relatórios > Tributos > Guia DARF \ GPS: what is to be collected for the period: the IRRF (DARF) and the
''' INSS (GPS) withheld on its lançamentos, per tax and revenue code (tipo_custo.cod_tributo).
''' </summary>
Public Class frmListGuiaIRRF_INSS

    Public Sub New()
        InitializeComponent()
        Relatorio = "relGuiaIRRF_INSS"
        TipoFiltro = "fornecedor"
        ColunasTotal = {"Valor"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT IF(Pagarvalor.Custo = 'INSS', 'GPS', 'DARF') AS Guia, tipo_custo.cod_tributo AS CodigoReceita, Pagarvalor.Custo AS Tributo, COUNT(*) AS Lancamentos, " &
                            "SUM(Pagarvalor.Valor) AS Valor FROM Pagarvalor INNER JOIN Pagar ON Pagar.IdLancamento = Pagarvalor.IdLancamento " &
                            "LEFT JOIN tipo_custo ON tipo_custo.id = Pagarvalor.IdChave WHERE Pagarvalor.Custo IN ('IRRF', 'INSS') AND Pagar.DataLancamento" & Entre(valores)
        If Filtrado() Then
            sql &= "AND Pagar.Fornecedor = ? "
            valores.Add(idFiltro)
        End If
        Return sql & "GROUP BY Guia, CodigoReceita, Tributo ORDER BY Guia, Tributo"
    End Function

End Class
End Namespace
