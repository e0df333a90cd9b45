' The Relatórios menu: each report screen opened from frmPrincipal's menu prints, for two periods or
' filters, its rows and totals to frmRelatorio (read from the viewer), and answers "Sem registros
' para imprimir." for an empty period. The rows are lançamentos, payments and receipts of 2031 made
' here as the entry screens write them; one program serves every report.
Imports Modulos

Public Class ProgramaDosRelatorios
    Implements IDisposable

    Public ReadOnly Programa As ProgramaDeTeste
    Public ReadOnly Controle As ControleDosRelatorios

    Private Shared ReadOnly Dados() As String = {
        "DELETE FROM pagar WHERE IdLancamento BETWEEN 3100 AND 3199",
        "DELETE FROM vencimentos WHERE IdLancamentos BETWEEN 3100 AND 3199",
        "DELETE FROM pagarvalor WHERE IdLancamento BETWEEN 3100 AND 3199",
        "DELETE FROM pagarcentrocusto WHERE IdLancamento BETWEEN 3100 AND 3199",
        "DELETE FROM vencimentosbaixa WHERE IdLancamentos BETWEEN 3100 AND 3199",
        "DELETE FROM outros WHERE IdOutro BETWEEN 3100 AND 3199",
        "DELETE FROM receber WHERE IdLancamento BETWEEN 3100 AND 3199",
        "DELETE FROM recebimentos WHERE IdLancamentos BETWEEN 3100 AND 3199",
        "DELETE FROM recebercentrocusto WHERE IdLancamento BETWEEN 3100 AND 3199",
        "DELETE FROM recebimentosbaixa WHERE IdLancamentos BETWEEN 3100 AND 3199",
        "DELETE FROM outras WHERE IdOutra BETWEEN 3100 AND 3199",
        "DELETE FROM orcamento WHERE YEAR(Data) = 2031",
        "DELETE FROM contabilidade WHERE YEAR(Data) = 2031",
        "INSERT INTO pagar (IdLancamento, NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, Contrato, TipoDocumento, ValorDocumento, Finalizado) VALUES " &
        "(3101, 'NF 9001', '2031-03-05', '2031-03-05', 1, 'RELTESTE SERVIÇOS', 'CT-001/2026', 1, 1000, 'N'), (3102, 'NF 9002', '2031-04-02', '2031-04-02', 2, 'RELTESTE LIMPEZA', '', 1, 300, 'N')",
        "INSERT INTO vencimentos (IdVencimentos, IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status) VALUES " &
        "(31011, 3101, '2031-03-20', 'NF 9001/1', 500, 500, 500, 500, 'S', 'S', 'Aprovado'), (31012, 3101, '2031-04-20', 'NF 9001/2', 500, 500, 500, 500, 'N', 'N', 'Aprovado'), " &
        "(31021, 3102, '2031-04-25', 'NF 9002/1', 300, 300, 300, 300, 'N', 'N', 'Aprovado')",
        "INSERT INTO pagarcentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto) VALUES (3101, 1, '1.01.001', 'ADMINISTRAÇÃO', 600), (3101, 2, '1.01.002', 'FINANCEIRO', 400)",
        "INSERT INTO pagarvalor (IdLancamento, IdChave, Custo, Valor, Sinal) VALUES (3101, 5, 'INSS', 110, '-'), (3102, 4, 'IRRF', 4.5, '-'), (3102, 5, 'INSS', 33, '-'), (3102, 6, 'ISS', 15, '-')",
        "INSERT INTO outros (IdOutro, IdTipoPagamentos, NumCheque, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, ValorTotal, ValorExtenso, Finalizado) VALUES " &
        "(3101, 2, '000123', 'CH 123', '2031-03-20', '2031-03-20', 1, 1, 1, 1, 500, 'QUINHENTOS REAIS', 'S')",
        "INSERT INTO vencimentosbaixa (IdLancamentos, IdVencimentos, IdOutros, ValorBaixa, DataBaixa, TipoPagamento, Tipo, Finalizado) VALUES (3101, 31011, 3101, 500, '2031-03-20', 2, 5, 'S')",
        "INSERT INTO receber (IdLancamento, NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, TipoDocumento, ValorDocumento, Finalizado) VALUES (3101, 'NFS 9101', '2031-03-03', '2031-03-03', 3, 'RELTESTE CONSULTORIA', 1, 1200, 'N')",
        "INSERT INTO recebimentos (IdVencimentos, IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status) VALUES " &
        "(31011, 3101, '2031-03-25', 'NFS 9101/1', 800, 800, 800, 800, 'S', 'S', 'Aprovado'), (31012, 3101, '2031-04-25', 'NFS 9101/2', 400, 400, 400, 400, 'N', 'N', 'Aprovado')",
        "INSERT INTO recebercentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto) VALUES (3101, 3, '2.01.001', 'VENDAS', 1200)",
        "INSERT INTO outras (IdOutra, IdTipoPagamentos, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, ValorTotal, Finalizado) VALUES (3101, 3, 'TED 1', '2031-03-25', '2031-03-25', 1, 1, 1, 3, 800, 'S')",
        "INSERT INTO recebimentosbaixa (IdLancamentos, IdVencimentos, IdOutros, ValorBaixa, DataBaixa, TipoPagamento, Tipo, Finalizado) VALUES (3101, 31011, 3101, 800, '2031-03-25', 3, 6, 'S')",
        "INSERT INTO orcamento (Data, Descricao, CentroCusto, DescricaoCC, Tipo, Valor) VALUES ('2031-03-10', 'RELTESTE', '1.01.001', 'ADMINISTRAÇÃO', 'S', 700), " &
        "('2031-04-10', 'RELTESTE', '1.01.002', 'FINANCEIRO', 'S', 250), ('2031-03-12', 'RELTESTE', '2.01.001', 'VENDAS', 'E', 900)",
        "INSERT INTO contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, Data, Flag, Complemento, Valor) VALUES " &
        "(5, 3101, 5, '2.1.1.01.0001', 'FORNECEDORES NACIONAIS', '2031-03-20', 'D', 'PAGTO DOC. NF 9001', 500), (5, 3101, 3, '1.1.1.02.0001', 'BANCO DO BRASIL C/C', '2031-03-20', 'C', 'PAGTO DOC. NF 9001', 500), " &
        "(1, 3102, 7, '3.1.1.02.0001', 'DESPESAS ADMINISTRATIVAS', '2031-04-02', 'D', 'NF 9002', 300)"}

    Public Sub New()
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            For Each sql As String In Dados
                Assert.True(classMySQL.Executar(sql), sql)
            Next
        Finally
            classMySQL.Desconectar()
        End Try
        Programa = New ProgramaDeTeste()
        Programa.EntrarEEsperar("admin", "admin")
        Controle = Programa.Criar(Of ControleDosRelatorios)()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Programa.Dispose()
    End Sub
End Class

<Collection("Programa")>
Public Class RelatoriosTests
    Implements IClassFixture(Of ProgramaDosRelatorios)

    Private ReadOnly c As ControleDosRelatorios

    Public Sub New(fixture As ProgramaDosRelatorios)
        c = fixture.Controle
    End Sub

    ''' <summary>Prints and waits for the viewer or the message box; returns what it showed.</summary>
    Private Function Imprimir(tela As String, periodo As String, filtro As Double, Optional saida As Boolean = True) As String
        Dim datas() As String = periodo.Split("|"c)
        c.Imprimir(tela, CDate(datas(0)), CDate(datas(1)), filtro, saida)
        Dim resultado As String = Nothing
        ProgramaDeTeste.Esperar(Function()
                                    resultado = c.Resultado()
                                    Return resultado IsNot Nothing
                                End Function, tela & ": Imprimir não mostrou nada")
        Return resultado
    End Function

    ''' <summary>The data rows of the report's main table in the viewer's text.</summary>
    Private Shared Function Linhas(texto As String) As String()
        Dim todas() As String = texto.Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Dim inicio As Integer = Array.FindIndex(todas, Function(l) l.StartsWith("Tabela: ")) + 2
        Dim fim As Integer = Array.FindIndex(todas, inicio, Function(l) l.StartsWith("Sub-relatório:"))
        Return todas.Skip(inicio).Take(fim - inicio).ToArray()
    End Function

    Private Sub Conferir(texto As String, quantidade As Integer, total As String)
        Assert.StartsWith("Relatório: rel", texto)
        Assert.Contains("Sub-relatório: cab_retrato.rpt", texto)
        Assert.Contains("Matriz;", texto)
        Assert.Equal(quantidade, Linhas(texto).Length)
        Assert.Contains(total, texto)
    End Sub

    ''' <summary>
    ''' Opens the report from its menu item; prints period 1 with filtro1 and period 2 with filtro2
    ''' (each: its row count and a total), then an empty period; closes it with Fechar.
    ''' </summary>
    <Theory>
    <InlineData("ContasAPagarToolStripMenuItem1", "frmListContasPagar", True, "2031-04-01|2031-04-30", 0, 2, "pTotalValorPagar = 800,00", "2031-04-01|2031-04-30", 2, 1, "pTotalValorPagar = 300,00")>
    <InlineData("RazãoDeLançamentoToolStripMenuItem", "frmListRazaoLancamentos", True, "2031-03-01|2031-03-31", 0, 2, "pTotalValorBaixa = 500,00", "2031-03-01|2031-04-30", 3102, 1, "pTotalValorBaixa = 0")>
    <InlineData("LançamentoSemClassificaçãoToolStripMenuItem", "frmListLancamento_SemClassificacao", True, "2031-04-01|2031-04-30", 0, 1, "pTotalValorDocumento = 300,00", "2031-03-01|2031-04-30", 2, 1, "3102;")>
    <InlineData("ConciliaçãoDeFornecedoresToolStripMenuItem", "frmListConciliaPagFornecedor", True, "2031-03-01|2031-03-31", 0, 1, "pTotalSaldo = 500,00", "2031-03-01|2031-04-30", 2, 1, "pTotalLancado = 300,00")>
    <InlineData("SaldoContaAbertoToolStripMenuItem", "FrmListSaldoContaAberto", True, "2031-04-01|2031-04-30", 0, 2, "pTotalSaldo = 800,00", "2031-04-01|2031-04-30", 1, 1, "pTotalSaldo = 500,00")>
    <InlineData("ContasPagasToolStripMenuItem1", "frmListContasPagas", True, "2031-03-01|2031-03-31", 0, 1, "pTotalValorTotal = 500,00", "2031-03-01|2031-04-30", 1, 1, "FORNECEDOR EXEMPLO LTDA")>
    <InlineData("ContasPagasLançamentosToolStripMenuItem", "frmListContasPagasLancto", True, "2031-03-01|2031-03-31", 0, 1, "pTotalValorBaixa = 500,00", "2031-03-01|2031-04-30", 1, 1, "NF 9001;")>
    <InlineData("EmissãoDeChequesToolStripMenuItem", "frmEmissaoCheque", True, "2031-03-01|2031-03-31", 0, 1, "000123;", "2031-03-01|2031-04-30", 3101, 1, "QUINHENTOS REAIS")>
    <InlineData("ContasAReceberToolStripMenuItem1", "frmListContasReceber", True, "2031-03-01|2031-04-30", 0, 1, "pTotalValorPagar = 400,00", "2031-04-01|2031-04-30", 3, 1, "NFS 9101/2")>
    <InlineData("ContasRecebidasToolStripMenuItem", "frmListContasRecebidas", True, "2031-03-01|2031-03-31", 0, 1, "pTotalValorBaixa = 800,00", "2031-03-01|2031-04-30", 3, 1, "CLIENTE ASSOCIADO LTDA")>
    <InlineData("PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem", "frmListOrcamentosSintetico", True, "2031-03-01|2031-04-30", 0, 2, "1.01.002;FINANCEIRO;250", "2031-03-01|2031-03-31", 0, 1, "1.01.001;ADMINISTRAÇÃO;700")>
    <InlineData("RazãoLançamentosPBancoToolStripMenuItem", "FrmListRazaoBanco", True, "2031-03-01|2031-03-31", 1, 2, "pTotalEntrada = 800,00", "2031-03-01|2031-03-31", 0, 2, "pTotalSaida = 500,00")>
    <InlineData("RazãoContábilToolStripMenuItem", "frmListRazaoContabil", True, "2031-03-01|2031-04-30", 0, 3, "pTotalDebito = 800,00", "2031-03-01|2031-04-30", 1005, 1, "pTotalDebito = 500,00")>
    <InlineData("ControleFinanceiroDeContratosToolStripMenuItem1", "frmListControleFinanceiroContrato", True, "2031-03-01|2031-03-31", 0, 1, "pTotalSaldo = 500,00", "2031-03-01|2031-04-30", 1, 1, "pTotalLancado = 1000,00")>
    <InlineData("APagarToolStripMenuItem", "frmListCCPagar", True, "2031-04-01|2031-04-30", 0, 2, "pTotalValor = 500,00", "2031-04-01|2031-04-30", 2, 1, "pTotalValor = 200,00")>
    <InlineData("AReceberToolStripMenuItem", "frmListCCReceber", True, "2031-04-01|2031-04-30", 0, 1, "pTotalValor = 400,00", "2031-03-01|2031-04-30", 3, 1, "2.01.001;VENDAS;")>
    <InlineData("MovimentaçãoSaidasToolStripMenuItem", "frmListCCPagas", True, "2031-03-01|2031-03-31", 0, 2, "pTotalValor = 500,00", "2031-03-01|2031-03-31", 1, 1, "pTotalValor = 300,00")>
    <InlineData("MovimentaçãoEntradasToolStripMenuItem", "frmListCCRecebidas", True, "2031-03-01|2031-03-31", 0, 1, "pTotalValor = 800,00", "2031-03-01|2031-04-30", 3, 1, "NFS 9101;")>
    <InlineData("ComparativoOrçadoXEfetivoToolStripMenuItem", "frmListOrcamentoEfetivo", True, "2031-03-01|2031-03-31", 0, 2, "pTotalRealizado = 500,00", "2031-03-01|2031-04-30", 1, 1, "pTotalPrevisto = 700,00")>
    <InlineData("ComparativoOrçadoXEfetivoToolStripMenuItem", "frmListOrcamentoEfetivo", False, "2031-03-01|2031-03-31", 0, 1, "pTotalPrevisto = 900,00", "2031-03-01|2031-03-31", 3, 1, "pTotalRealizado = 800,00")>
    <InlineData("PrevisãoDeOrçamentoPagamentoToolStripMenuItem", "frmListPrevisaoOrcamentoPagto", True, "2031-03-01|2031-04-30", 0, 2, "pTotalValor = 950,00", "2031-04-01|2031-04-30", 2, 1, "pTotalValor = 250,00")>
    <InlineData("INSSRetençõesPorPeríodoToolStripMenuItem", "frmListINSSRazao", True, "2031-03-01|2031-04-30", 0, 2, "pTotalValorRetido = 143,00", "2031-03-01|2031-04-30", 2, 1, "pTotalValorRetido = 33,00")>
    <InlineData("INSSRetençõesPorPeríodoToolStripMenuItem1", "frmListInssRetencaoPeriodo", True, "2031-03-01|2031-04-30", 0, 2, "pTotalValorRetido = 143,00", "2031-04-01|2031-04-30", 0, 1, "pTotalValorRetido = 33,00")>
    <InlineData("ISSRazãoToolStripMenuItem", "frmListIssRazao", True, "2031-04-01|2031-04-30", 0, 1, "pTotalValorRetido = 15,00", "2031-03-01|2031-04-30", 2, 1, "NF 9002;")>
    <InlineData("ISSRetençõesPPeríodoToolStripMenuItem", "frmListIssRetencaoPeriodo", True, "2031-03-01|2031-04-30", 0, 1, "pTotalValorRetido = 15,00", "2031-04-01|2031-04-30", 2, 1, "SERVICOS GERAIS S.A.")>
    <InlineData("DARFRazãoToolStripMenuItem", "frmListDarfRazao", True, "2031-04-01|2031-04-30", 0, 1, "pTotalValorRetido = 4,50", "2031-03-01|2031-04-30", 2, 1, "NF 9002;")>
    <InlineData("DARFRetençõesPPeríodoToolStripMenuItem", "frmListDarfRetencaoPeriodo", True, "2031-03-01|2031-04-30", 0, 1, "pTotalValorRetido = 4,50", "2031-04-01|2031-04-30", 2, 1, "SERVICOS GERAIS S.A.")>
    <InlineData("GuiaDARFGPSToolStripMenuItem", "frmListGuiaIRRF_INSS", True, "2031-03-01|2031-04-30", 0, 2, "pTotalValor = 147,50", "2031-03-01|2031-03-31", 0, 1, "GPS;2631;INSS;1;110,00")>
    Public Sub Relatorio(menu As String, tela As String, saida As Boolean, periodo1 As String, filtro1 As Double, linhas1 As Integer, total1 As String,
                         periodo2 As String, filtro2 As Double, linhas2 As Integer, total2 As String)
        c.Clicar("frmPrincipal", menu)
        ProgramaDeTeste.Esperar(Function() c.Aberta(tela), tela & " não abriu")
        Conferir(Imprimir(tela, periodo1, filtro1, saida), linhas1, total1)
        Conferir(Imprimir(tela, periodo2, filtro2, saida), linhas2, total2)
        Assert.Equal("Mensagem: Sem registros para imprimir.", Imprimir(tela, "2031-09-01|2031-09-30", 0, saida))
        c.Clicar(tela, "btFechar")
        ProgramaDeTeste.Esperar(Function() Not c.Aberta(tela), tela & " não fechou")
    End Sub

    ''' <summary>Cadastros > Centro de Custos > Imprimir lists the cost centres of the register.</summary>
    <Fact>
    Public Sub CadastroCentroCustoImprime()
        c.Clicar("frmPrincipal", "CentroDeCustosToolStripMenuItem")
        ProgramaDeTeste.Esperar(Function() c.Aberta("frmCadastroCentroCusto"), "frmCadastroCentroCusto não abriu")
        c.Clicar("frmCadastroCentroCusto", "btImprimir")
        Dim texto As String = Nothing
        ProgramaDeTeste.Esperar(Function()
                                    texto = c.Resultado()
                                    Return texto IsNot Nothing
                                End Function, "Imprimir não mostrou o relatório")
        Assert.StartsWith("Relatório: relCadastroCentroCusto.rpt", texto)
        Assert.Contains("Relatório Cadastro Centro de Custo", texto)
        Assert.Contains(";1.01.002;FINANCEIRO;", texto)
        c.Clicar("frmCadastroCentroCusto", "btFechar")
    End Sub
End Class
