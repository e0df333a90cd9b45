Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contabilidade > Razão Contábil: the entries of the contabilidade table (written by the
''' lançamento, pagamento and recebimento screens) of an account, or of all, in the period.
''' </summary>
Public Class frmListRazaoContabil

    Public Sub New()
        InitializeComponent()
        Relatorio = "relRazaoContabil"
        TipoFiltro = "conta"
        ColunasTotal = {"Debito", "Credito"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT DATE(Data) AS Data, ContaContabil, Descricao, Complemento, Tabela, IdTabela, IF(Flag = 'D', Valor, 0) AS Debito, IF(Flag = 'C', Valor, 0) AS Credito " &
                            "FROM Contabilidade WHERE DATE(Data)" & Entre(valores)
        If Filtrado() Then
            sql &= "AND ContaContabil = ? "
            valores.Add(codigoFiltro)
        End If
        Return sql & "ORDER BY ContaContabil, Data, Id"
    End Function

End Class
End Namespace
