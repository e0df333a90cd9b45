Imports Modulos

Namespace Financeiro.NET
''' <summary>
''' Relatórios > Conciliação Bancária > Razão Lançamentos p/ Banco: the payments (outros) and receipts
''' (outras) of a bank account in the period, by date, with the running balance from the balance before it.
''' </summary>
Public Class FrmListRazaoBanco

    Public Sub New()
        InitializeComponent()
        Relatorio = "relRazaoBanco"
        TipoFiltro = "conta_corrente"
        ColunasTotal = {"Entrada", "Saida"}
    End Sub

    ''' <summary>
    ''' The values must follow the order of the ? marks. Each half passes the same list to Entre for
    ''' its date range, and then its account id is added right after it when a filter is set.
    ''' </summary>
    Protected Overrides Function Consulta(valores As List(Of Object)) As String
        Dim conta As String = ""
        If Filtrado() Then conta = "AND IdConta = ? "
        Dim sql As String = "SELECT mov.Data, mov.Tipo, mov.Codigo, mov.Documento, mov.Conta, fornec.nome AS NomeFavorecido, mov.Entrada, mov.Saida FROM (" &
                            "SELECT DATE(Data) AS Data, 'Pagamento' AS Tipo, IdOutro AS Codigo, Documento, IdConta AS Conta, Favorecido, 0.00 AS Entrada, ValorTotal AS Saida " &
                            "FROM Outros WHERE DATE(Data)" & Entre(valores) & conta
        If Filtrado() Then valores.Add(idFiltro)
        sql &= "UNION ALL SELECT DATE(Data), 'Recebimento', IdOutra, Documento, IdConta, Favorecido, ValorTotal, 0.00 FROM Outras WHERE DATE(Data)" & Entre(valores) & conta
        If Filtrado() Then valores.Add(idFiltro)
        ' The LEFT JOIN keeps movements with no matching favorecido, which leaves NomeFavorecido
        ' null. On the same date, ordering by Tipo's text puts Pagamento before Recebimento.
        Return sql & ") mov LEFT JOIN " & TabelaFornecedor() & " fornec ON mov.Favorecido = fornec.id ORDER BY mov.Data, mov.Tipo, mov.Codigo"
    End Function

    ''' <summary>The balance before the period (receipts less payments) and the running balance of each row.</summary>
    Protected Overrides Sub Preparar(tabela As DataTable)
        Dim valores As New List(Of Object)
        Dim conta As String = ""
        If Filtrado() Then conta = " AND IdConta = ?"
        ' The values are added in placeholder order: the start date, then the id if filtered, once
        ' for each subquery.
        valores.Add(dtpInicial.Value.Date)
        If Filtrado() Then valores.Add(idFiltro)
        valores.Add(dtpInicial.Value.Date)
        If Filtrado() Then valores.Add(idFiltro)
        Dim saldo As Decimal = 0
        Dim rs As New ADODB.Recordset
        ' All receipts before the start date less all payments before it, e.g. 5000 − 1200 gives
        ' 3800.
        If classMySQL.ConsultarParametros("SELECT (SELECT COALESCE(SUM(ValorTotal), 0) FROM Outras WHERE DATE(Data) < ?" & conta & ") - " &
                                          "(SELECT COALESCE(SUM(ValorTotal), 0) FROM Outros WHERE DATE(Data) < ?" & conta & ") AS saldo", rs, valores.ToArray()) Then
            If rs.RecordCount > 0 Then saldo = CDec(rs.Fields("saldo").Value)
            rs.Close()
        End If
        Parametros("pSaldoAnterior") = saldo
        tabela.Columns.Add("Saldo", GetType(Decimal))
        For Each linha As DataRow In tabela.Rows
            ' The running balance follows the query's row order, e.g. 3800 plus 0 less 300 gives
            ' 3500.
            saldo += CDec(linha("Entrada")) - CDec(linha("Saida"))
            linha("Saldo") = saldo
        Next
    End Sub

End Class
End Namespace
