Namespace Financeiro.NET
''' <summary>
''' Relatórios > Contas Pagas > Emissão de Cheques: the cheques of the payments of the period (payment type
''' whose name holds "cheque", as the payment screen tells them), or of the chosen payment.
''' </summary>
Public Class frmEmissaoCheque

    Public Sub New()
        InitializeComponent()
        Relatorio = "relEmissaoCheque"
        TipoFiltro = "pagamento"
        ColunasTotal = {"ValorTotal"}
    End Sub

    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim sql As String = "SELECT Outros.IdOutro AS Pagamento, Outros.Data, Outros.NumCheque, conta_corrente.descricao_banco AS Banco, conta_corrente.agencia AS Agencia, " &
                            "conta_corrente.conta_corrente AS Conta, fornec.nome AS NomeFavorecido, Outros.ValorTotal, Outros.ValorExtenso " &
                            "FROM Outros INNER JOIN tipo_pagamento ON tipo_pagamento.id = Outros.IdTipoPagamentos LEFT JOIN conta_corrente ON conta_corrente.id = Outros.IdConta " &
                            "LEFT JOIN " & TabelaFornecedor() & " fornec ON Outros.Favorecido = fornec.id WHERE tipo_pagamento.descricao LIKE '%cheque%' AND DATE(Outros.Data)" & Entre(valores)
        If Filtrado() Then
            sql &= "AND Outros.IdOutro = ?"
            valores.Add(idFiltro)
        End If
        Return sql & " ORDER BY Outros.Data, Outros.NumCheque"
    End Function

End Class
End Namespace
