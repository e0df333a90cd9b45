' The Relatórios menu: each report screen opened from frmPrincipal's menu prints, for two periods or
' filters, its rows and totals to frmRelatorio (read from the viewer), and answers "Sem registros
' para imprimir." for an empty period. The rows are lançamentos, payments and receipts of 2031 made
' here as the entry screens write them; one program serves every report.
Imports Modulos

''' <summary>
''' As a class fixture it is built once for RelatoriosTests, so all report tests share one set of
''' seeded rows and one logged-in program, and Dispose closes the program after the last test.
''' </summary>
Public Class ProgramaDosRelatorios
    Implements IDisposable

    ''' <summary>
    ''' Programa is the running program in its own AppDomain; Controle is created there by
    ''' Programa.Criar, so its calls reach the program's windows across the domain boundary.
    ''' </summary>
    Public ReadOnly Programa As ProgramaDeTeste
    Public ReadOnly Controle As ControleDosRelatorios

    ''' <summary>The ids the rows got: L1, L2 (payables), O1 (the cheque payment).</summary>
    Public ReadOnly Ids As New Dictionary(Of String, Double)

    ''' <summary>The rows of 2031 an earlier run left are removed first (every row made here is dated 2031).</summary>
    Private Shared ReadOnly Limpeza() As String = {
        "DELETE FROM vencimentos WHERE IdLancamentos IN (SELECT IdLancamento FROM pagar WHERE YEAR(DataLancamento) = 2031)",
        "DELETE FROM pagarvalor WHERE IdLancamento IN (SELECT IdLancamento FROM pagar WHERE YEAR(DataLancamento) = 2031)",
        "DELETE FROM pagarcentrocusto WHERE IdLancamento IN (SELECT IdLancamento FROM pagar WHERE YEAR(DataLancamento) = 2031)",
        "DELETE FROM pagar WHERE YEAR(DataLancamento) = 2031",
        "DELETE FROM vencimentosbaixa WHERE YEAR(DataBaixa) = 2031",
        "DELETE FROM outros WHERE YEAR(Data) = 2031",
        "DELETE FROM recebimentos WHERE IdLancamentos IN (SELECT IdLancamento FROM receber WHERE YEAR(DataLancamento) = 2031)",
        "DELETE FROM recebercentrocusto WHERE IdLancamento IN (SELECT IdLancamento FROM receber WHERE YEAR(DataLancamento) = 2031)",
        "DELETE FROM receber WHERE YEAR(DataLancamento) = 2031",
        "DELETE FROM recebimentosbaixa WHERE YEAR(DataBaixa) = 2031",
        "DELETE FROM outras WHERE YEAR(Data) = 2031",
        "DELETE FROM orcamento WHERE YEAR(Data) = 2031",
        "DELETE FROM contabilidade WHERE YEAR(Data) = 2031"}

    ''' <summary>
    ''' The ? marks take valores in order, and a failed statement fails the assertion with the SQL
    ''' as its message. It returns GetLastInsertID's result, which later inserts use as the parent
    ''' key; for multi-row inserts the return value is ignored.
    ''' </summary>
    Private Shared Function Inserir(sql As String, ParamArray valores() As Object) As Double
        Assert.True(classMySQL.ExecutarParametros(sql, valores), sql)
        Return classPrincipal.GetLastInsertID("")
    End Function

    ''' <summary>
    ''' Two payables (1000 of supplier 1 split 600/400 between cost centres 1 and 2, one of its two
    ''' instalments paid by cheque on 20/03; 300 of supplier 2 with INSS, ISS and IRRF withheld), a
    ''' receivable of client 3 (one of two instalments received on 25/03), forecasts and accounting.
    ''' </summary>
    Private Sub Gravar()
        ' l1 is the 1000 payable dated March with a contract, and l2 the 300 payable dated April.
        ' Everything is dated 2031 so that Limpeza finds it on the next run.
        Dim l1 As Double = Inserir("INSERT INTO pagar (NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, Contrato, TipoDocumento, ValorDocumento, Finalizado) " &
                                   "VALUES ('NF 9001', '2031-03-05', '2031-03-05', 1, 'RELTESTE SERVIÇOS', 'CT-001/2026', 1, 1000, 'N')")
        Dim l2 As Double = Inserir("INSERT INTO pagar (NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, TipoDocumento, ValorDocumento, Finalizado) " &
                                   "VALUES ('NF 9002', '2031-04-02', '2031-04-02', 2, 'RELTESTE LIMPEZA', 1, 300, 'N')")
        ' l1 gets a paid 500 instalment (20/03) and an open one (20/04), and l2 one open 300
        ' (25/04). April's open payables are therefore 500+300 = 800, or 300 for supplier 2, as
        ' the first theory row expects.
        Const parcela As String = "INSERT INTO vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 'Aprovado')"
        ' v1 is kept because the cheque's settlement row below must point to this instalment.
        Dim v1 As Double = Inserir(parcela, l1, #3/20/2031#, "NF 9001/1", 500, 500, 500, 500, "S", "S")
        Inserir(parcela, l1, #4/20/2031#, "NF 9001/2", 500, 500, 500, 500, "N", "N")
        Inserir(parcela, l2, #4/25/2031#, "NF 9002/1", 300, 300, 300, 300, "N", "N")
        Inserir("INSERT INTO pagarcentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto) VALUES (?, 1, '1.01.001', 'ADMINISTRAÇÃO', 600), (?, 2, '1.01.002', 'FINANCEIRO', 400)", l1, l1)
        ' Withholdings are INSS 110 on l1 and IRRF 4.5, INSS 33 and ISS 15 on l2. INSS totals
        ' 110+33 = 143 and the guide report 110+33+4.5 = 147,50, as the theory rows expect.
        Inserir("INSERT INTO pagarvalor (IdLancamento, IdChave, Custo, Valor, Sinal) VALUES (?, 5, 'INSS', 110, '-'), (?, 4, 'IRRF', 4.5, '-'), (?, 5, 'INSS', 33, '-'), (?, 6, 'ISS', 15, '-')", l1, l2, l2, l2)
        ' o1 is cheque 000123 of 500 on 20/03, tied through vencimentosbaixa to l1 and v1; it is
        ' what the paid-accounts, cheque and March bank-outflow reports total as 500.
        Dim o1 As Double = Inserir("INSERT INTO outros (IdTipoPagamentos, NumCheque, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, ValorTotal, ValorExtenso, Finalizado) " &
                                   "VALUES (2, '000123', 'CH 123', '2031-03-20', '2031-03-20', 1, 1, 1, 1, 500, 'QUINHENTOS REAIS', 'S')")
        Inserir("INSERT INTO vencimentosbaixa (IdLancamentos, IdVencimentos, IdOutros, ValorBaixa, DataBaixa, TipoPagamento, Tipo, Finalizado) VALUES (?, ?, ?, 500, '2031-03-20', 2, 5, 'S')", l1, v1, o1)
        ' r1 is 1200 of client 3, with 800 received on 25/03 and 400 still open on 25/04.
        Dim r1 As Double = Inserir("INSERT INTO receber (NumeroDocumento, DataLancamento, DataEmissao, Fornecedor, Descricao, TipoDocumento, ValorDocumento, Finalizado) " &
                                   "VALUES ('NFS 9101', '2031-03-03', '2031-03-03', 3, 'RELTESTE CONSULTORIA', 1, 1200, 'N')")
        Const recebimento As String = "INSERT INTO recebimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 'Aprovado')"
        Dim rv1 As Double = Inserir(recebimento, r1, #3/25/2031#, "NFS 9101/1", 800, 800, 800, 800, "S", "S")
        Inserir(recebimento, r1, #4/25/2031#, "NFS 9101/2", 400, 400, 400, 400, "N", "N")
        Inserir("INSERT INTO recebercentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto) VALUES (?, 3, '2.01.001', 'VENDAS', 1200)", r1)
        ' a1 is the 800 transfer of 25/03 settling rv1, the 800 that the March bank ledger shows
        ' as entries against the cheque's 500 out.
        Dim a1 As Double = Inserir("INSERT INTO outras (IdTipoPagamentos, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, ValorTotal, Finalizado) VALUES (3, 'TED 1', '2031-03-25', '2031-03-25', 1, 1, 1, 3, 800, 'S')")
        Inserir("INSERT INTO recebimentosbaixa (IdLancamentos, IdVencimentos, IdOutros, ValorBaixa, DataBaixa, TipoPagamento, Tipo, Finalizado) VALUES (?, ?, ?, 800, '2031-03-25', 3, 6, 'S')", r1, rv1, a1)
        ' The 'S' forecasts are 700 (March) and 250 (April), which sum to 950 over March–April;
        ' the single 'E' forecast is 900 in March.
        Inserir("INSERT INTO orcamento (Data, Descricao, CentroCusto, DescricaoCC, Tipo, Valor) VALUES ('2031-03-10', 'RELTESTE', '1.01.001', 'ADMINISTRAÇÃO', 'S', 700), " &
                "('2031-04-10', 'RELTESTE', '1.01.002', 'FINANCEIRO', 'S', 250), ('2031-03-12', 'RELTESTE', '2.01.001', 'VENDAS', 'E', 900)")
        ' The cheque gets a 500 debit/credit pair and l2 a 300 debit, so debits over March–April
        ' total 800, or 500 for the row filtered by 1005.
        Inserir("INSERT INTO contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, Data, Flag, Complemento, Valor) VALUES " &
                "(5, ?, 5, '2.1.1.01.0001', 'FORNECEDORES NACIONAIS', '2031-03-20', 'D', 'PAGTO DOC. NF 9001', 500), (5, ?, 3, '1.1.1.02.0001', 'BANCO DO BRASIL C/C', '2031-03-20', 'C', 'PAGTO DOC. NF 9001', 500), " &
                "(1, ?, 7, '3.1.1.02.0001', 'DESPESAS ADMINISTRATIVAS', '2031-04-02', 'D', 'NF 9002', 300)", o1, o1, l2)
        ' Only these three ids are kept, since theory rows name L2 and O1 as filters.
        Ids("L1") = l1
        Ids("L2") = l2
        Ids("O1") = o1
    End Sub

    ''' <summary>
    ''' The seeding connection is opened and closed here, before the program starts. Cleanup runs
    ''' before writing so reruns start from the same rows, and the Finally disconnects even when an
    ''' assertion fails.
    ''' </summary>
    Public Sub New()
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            For Each sql As String In Limpeza
                Assert.True(classMySQL.Executar(sql), sql)
            Next
            Gravar()
        Finally
            classMySQL.Desconectar()
        End Try
        ' The program starts only after the rows are committed, and logs in as admin before any
        ' report screen can be opened from the menu.
        Programa = New ProgramaDeTeste()
        Programa.EntrarEEsperar("admin", "admin")
        ' The session works for Filial (offered first at login), not the register's first company.
        Assert.Equal("Filial", Programa.Controle.Principal()("empresa"))
        ' Created after login, so the report controller meets frmPrincipal already loaded.
        Controle = Programa.Criar(Of ControleDosRelatorios)()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Programa.Dispose()
    End Sub
End Class

''' <summary>
''' Same "Programa" collection as RegrasTests, so the two never touch the database at once.
''' </summary>
<Collection("Programa")>
Public Class RelatoriosTests
    Implements IClassFixture(Of ProgramaDosRelatorios)

    Private ReadOnly c As ControleDosRelatorios
    Private ReadOnly ids As Dictionary(Of String, Double)

    ''' <summary>
    ''' Every test gets the fixture's one controller and id table; nothing is copied per test.
    ''' </summary>
    Public Sub New(fixture As ProgramaDosRelatorios)
        c = fixture.Controle
        ids = fixture.Ids
    End Sub

    ''' <summary>Prints and waits for the viewer or the message box; returns what it showed.</summary>
    ''' The filter is a register id, or the name of a row made here (L2, O1).
    Private Function Imprimir(tela As String, periodo As String, filtro As String, Optional saida As Boolean = True) As String
        ' periodo is "start|end". A filter naming a kept row (L2, O1) maps to its id, and any
        ' other text is read as a number, so "0" becomes 0.
        Dim datas() As String = periodo.Split("|"c)
        c.Imprimir(tela, CDate(datas(0)), CDate(datas(1)), If(ids.ContainsKey(filtro), ids(filtro), CDbl(filtro)), saida)
        Dim resultado As String = Nothing
        ' Polls Resultado every 100 ms for up to 60 s; the lambda stores each reading, so the
        ' value returned is the one that ended the wait.
        ProgramaDeTeste.Esperar(Function()
                                    resultado = c.Resultado()
                                    Return resultado IsNot Nothing
                                End Function, tela & ": Imprimir não mostrou nada")
        Return resultado
    End Function

    ''' <summary>The data rows of the report's main table in the viewer's text.</summary>
    Private Shared Function Linhas(texto As String) As String()
        ' Lines split on CRLF or LF. Rows start two lines past "Tabela: ", skipping that line and
        ' the one after, and stop at the first "Sub-relatório:". Without a "Sub-relatório:" line,
        ' fim is -1 and Take yields no rows.
        Dim todas() As String = texto.Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Dim inicio As Integer = Array.FindIndex(todas, Function(l) l.StartsWith("Tabela: ")) + 2
        Dim fim As Integer = Array.FindIndex(todas, inicio, Function(l) l.StartsWith("Sub-relatório:"))
        Return todas.Skip(inicio).Take(fim - inicio).ToArray()
    End Function

    ''' <summary>
    ''' Every report must be an rel… report with the portrait header subreport and show Filial.
    ''' quantidade counts the table rows, and total is any text the report must contain, not always
    ''' a total.
    ''' </summary>
    Private Sub Conferir(texto As String, quantidade As Integer, total As String)
        Assert.StartsWith("Relatório: rel", texto)
        Assert.Contains("Sub-relatório: cab_retrato.rpt", texto)
        Assert.Contains("Filial;", texto)
        Assert.Equal(quantidade, Linhas(texto).Length)
        Assert.Contains(total, texto)
    End Sub

    ''' <summary>
    ''' Opens the report from its menu item; prints period 1 with filtro1 and period 2 with filtro2
    ''' (each: its row count and a total), then an empty period; closes it with Fechar.
    ''' </summary>
    <Theory>
    <InlineData("ContasAPagarToolStripMenuItem1", "frmListContasPagar", True, "2031-04-01|2031-04-30", "0", 2, "pTotalValorPagar = 800,00", "2031-04-01|2031-04-30", "2", 1, "pTotalValorPagar = 300,00")>
    <InlineData("RazãoDeLançamentoToolStripMenuItem", "frmListRazaoLancamentos", True, "2031-03-01|2031-03-31", "0", 2, "pTotalValorBaixa = 500,00", "2031-03-01|2031-04-30", "L2", 1, "pTotalValorBaixa = 0")>
    <InlineData("LançamentoSemClassificaçãoToolStripMenuItem", "frmListLancamento_SemClassificacao", True, "2031-04-01|2031-04-30", "0", 1, "pTotalValorDocumento = 300,00", "2031-03-01|2031-04-30", "2", 1, "NF 9002;")>
    <InlineData("ConciliaçãoDeFornecedoresToolStripMenuItem", "frmListConciliaPagFornecedor", True, "2031-03-01|2031-03-31", "0", 1, "pTotalSaldo = 500,00", "2031-03-01|2031-04-30", "2", 1, "pTotalLancado = 300,00")>
    <InlineData("SaldoContaAbertoToolStripMenuItem", "FrmListSaldoContaAberto", True, "2031-04-01|2031-04-30", "0", 2, "pTotalSaldo = 800,00", "2031-04-01|2031-04-30", "1", 1, "pTotalSaldo = 500,00")>
    <InlineData("ContasPagasToolStripMenuItem1", "frmListContasPagas", True, "2031-03-01|2031-03-31", "0", 1, "pTotalValorTotal = 500,00", "2031-03-01|2031-04-30", "1", 1, "FORNECEDOR EXEMPLO LTDA")>
    <InlineData("ContasPagasLançamentosToolStripMenuItem", "frmListContasPagasLancto", True, "2031-03-01|2031-03-31", "0", 1, "pTotalValorBaixa = 500,00", "2031-03-01|2031-04-30", "1", 1, "NF 9001;")>
    <InlineData("EmissãoDeChequesToolStripMenuItem", "frmEmissaoCheque", True, "2031-03-01|2031-03-31", "0", 1, "000123;", "2031-03-01|2031-04-30", "O1", 1, "QUINHENTOS REAIS")>
    <InlineData("ContasAReceberToolStripMenuItem1", "frmListContasReceber", True, "2031-03-01|2031-04-30", "0", 1, "pTotalValorPagar = 400,00", "2031-04-01|2031-04-30", "3", 1, "NFS 9101/2")>
    <InlineData("ContasRecebidasToolStripMenuItem", "frmListContasRecebidas", True, "2031-03-01|2031-03-31", "0", 1, "pTotalValorBaixa = 800,00", "2031-03-01|2031-04-30", "3", 1, "CLIENTE ASSOCIADO LTDA")>
    <InlineData("PrevisãoDeOrçamentoSintéticoPagamentoToolStripMenuItem", "frmListOrcamentosSintetico", True, "2031-03-01|2031-04-30", "0", 2, "1.01.002;FINANCEIRO;250", "2031-03-01|2031-03-31", "0", 1, "1.01.001;ADMINISTRAÇÃO;700")>
    <InlineData("RazãoLançamentosPBancoToolStripMenuItem", "FrmListRazaoBanco", True, "2031-03-01|2031-03-31", "1", 2, "pTotalEntrada = 800,00", "2031-03-01|2031-03-31", "0", 2, "pTotalSaida = 500,00")>
    <InlineData("RazãoContábilToolStripMenuItem", "frmListRazaoContabil", True, "2031-03-01|2031-04-30", "0", 3, "pTotalDebito = 800,00", "2031-03-01|2031-04-30", "1005", 1, "pTotalDebito = 500,00")>
    <InlineData("ControleFinanceiroDeContratosToolStripMenuItem1", "frmListControleFinanceiroContrato", True, "2031-03-01|2031-03-31", "0", 1, "pTotalSaldo = 500,00", "2031-03-01|2031-04-30", "1", 1, "pTotalLancado = 1000,00")>
    <InlineData("APagarToolStripMenuItem", "frmListCCPagar", True, "2031-04-01|2031-04-30", "0", 2, "pTotalValor = 500,00", "2031-04-01|2031-04-30", "2", 1, "pTotalValor = 200,00")>
    <InlineData("AReceberToolStripMenuItem", "frmListCCReceber", True, "2031-04-01|2031-04-30", "0", 1, "pTotalValor = 400,00", "2031-03-01|2031-04-30", "3", 1, "2.01.001;VENDAS;")>
    <InlineData("MovimentaçãoSaidasToolStripMenuItem", "frmListCCPagas", True, "2031-03-01|2031-03-31", "0", 2, "pTotalValor = 500,00", "2031-03-01|2031-03-31", "1", 1, "pTotalValor = 300,00")>
    <InlineData("MovimentaçãoEntradasToolStripMenuItem", "frmListCCRecebidas", True, "2031-03-01|2031-03-31", "0", 1, "pTotalValor = 800,00", "2031-03-01|2031-04-30", "3", 1, "NFS 9101;")>
    <InlineData("ComparativoOrçadoXEfetivoToolStripMenuItem", "frmListOrcamentoEfetivo", True, "2031-03-01|2031-03-31", "0", 2, "pTotalRealizado = 500,00", "2031-03-01|2031-04-30", "1", 1, "pTotalPrevisto = 700,00")>
    <InlineData("ComparativoOrçadoXEfetivoToolStripMenuItem", "frmListOrcamentoEfetivo", False, "2031-03-01|2031-03-31", "0", 1, "pTotalPrevisto = 900,00", "2031-03-01|2031-03-31", "3", 1, "pTotalRealizado = 800,00")>
    <InlineData("PrevisãoDeOrçamentoPagamentoToolStripMenuItem", "frmListPrevisaoOrcamentoPagto", True, "2031-03-01|2031-04-30", "0", 2, "pTotalValor = 950,00", "2031-04-01|2031-04-30", "2", 1, "pTotalValor = 250,00")>
    <InlineData("INSSRetençõesPorPeríodoToolStripMenuItem", "frmListINSSRazao", True, "2031-03-01|2031-04-30", "0", 2, "pTotalValorRetido = 143,00", "2031-03-01|2031-04-30", "2", 1, "pTotalValorRetido = 33,00")>
    <InlineData("INSSRetençõesPorPeríodoToolStripMenuItem1", "frmListInssRetencaoPeriodo", True, "2031-03-01|2031-04-30", "0", 2, "pTotalValorRetido = 143,00", "2031-04-01|2031-04-30", "0", 1, "pTotalValorRetido = 33,00")>
    <InlineData("ISSRazãoToolStripMenuItem", "frmListIssRazao", True, "2031-04-01|2031-04-30", "0", 1, "pTotalValorRetido = 15,00", "2031-03-01|2031-04-30", "2", 1, "NF 9002;")>
    <InlineData("ISSRetençõesPPeríodoToolStripMenuItem", "frmListIssRetencaoPeriodo", True, "2031-03-01|2031-04-30", "0", 1, "pTotalValorRetido = 15,00", "2031-04-01|2031-04-30", "2", 1, "SERVICOS GERAIS S.A.")>
    <InlineData("DARFRazãoToolStripMenuItem", "frmListDarfRazao", True, "2031-04-01|2031-04-30", "0", 1, "pTotalValorRetido = 4,50", "2031-03-01|2031-04-30", "2", 1, "NF 9002;")>
    <InlineData("DARFRetençõesPPeríodoToolStripMenuItem", "frmListDarfRetencaoPeriodo", True, "2031-03-01|2031-04-30", "0", 1, "pTotalValorRetido = 4,50", "2031-04-01|2031-04-30", "2", 1, "SERVICOS GERAIS S.A.")>
    <InlineData("GuiaDARFGPSToolStripMenuItem", "frmListGuiaIRRF_INSS", True, "2031-03-01|2031-04-30", "0", 2, "pTotalValor = 147,50", "2031-03-01|2031-03-31", "0", 1, "GPS;2631;INSS;1;110,00")>
    Public Sub Relatorio(menu As String, tela As String, saida As Boolean, periodo1 As String, filtro1 As String, linhas1 As Integer, total1 As String,
                         periodo2 As String, filtro2 As String, linhas2 As Integer, total2 As String)
        ' Each theory row opens the screen from the menu, prints twice, then prints September
        ' 2031, where nothing was seeded. It closes with Fechar and waits, so the next row opens a
        ' fresh screen. For frmListOrcamentoEfetivo, saida True totals the 'S' data (500 realised
        ' in March) and False the 'E' data (900 forecast, 800 received).
        c.Clicar("frmPrincipal", menu)
        ProgramaDeTeste.Esperar(Function() c.Aberta(tela), tela & " não abriu")
        Conferir(Imprimir(tela, periodo1, filtro1, saida), linhas1, total1)
        Conferir(Imprimir(tela, periodo2, filtro2, saida), linhas2, total2)
        Assert.Equal("Mensagem: Sem registros para imprimir.", Imprimir(tela, "2031-09-01|2031-09-30", "0", saida))
        c.Clicar(tela, "btFechar")
        ProgramaDeTeste.Esperar(Function() Not c.Aberta(tela), tela & " não fechou")
    End Sub

    ''' <summary>Cadastros > Centro de Custos > Imprimir lists the cost centres of the register.</summary>
    <Fact>
    Public Sub CadastroCentroCustoImprime()
        ' The cost-centre register prints without a period or filter, so Imprimir here is only a
        ' button click on the screen.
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

    ''' <summary>
    ''' The viewer's Imprimir sends the report it shows to the printer: the stand-in spools it as text,
    ''' rows and totals included.
    ''' </summary>
    <Fact>
    Public Sub VisualizadorImprimeORelatorio()
        ' Files already in the spool folder are counted first, so the check below needs exactly
        ' one new file whatever earlier runs left, and the newest by write time is the one read.
        Dim pasta As String = IO.Path.Combine(IO.Path.GetTempPath(), "CrystalDecisions-impressao")
        Dim antes As Integer = If(IO.Directory.Exists(pasta), IO.Directory.GetFiles(pasta).Length, 0)
        c.Clicar("frmPrincipal", "ContasAPagarToolStripMenuItem1")
        ProgramaDeTeste.Esperar(Function() c.Aberta("frmListContasPagar"), "frmListContasPagar não abriu")
        ' April with no filter gives the 800 of open payables and includes l2's instalment NF
        ' 9002/1.
        c.Imprimir("frmListContasPagar", #4/1/2031#, #4/30/2031#, 0, True)
        ProgramaDeTeste.Esperar(Function() c.Aberta("frmRelatorio"), "frmRelatorio não abriu")
        c.Clicar("frmRelatorio", "btImprimir")
        Dim mensagem As String = Nothing
        ProgramaDeTeste.Esperar(Function()
                                    mensagem = c.Mensagem()
                                    Return mensagem IsNot Nothing
                                End Function, "Imprimir não respondeu")
        Assert.Equal("Mensagem: Relatório enviado para a impressora.", mensagem)
        Dim spool() As String = IO.Directory.GetFiles(pasta)
        Assert.Equal(antes + 1, spool.Length)
        Dim texto As String = IO.File.ReadAllText(spool.OrderBy(Function(a) IO.File.GetLastWriteTime(a)).Last())
        Assert.Contains("pTotalValorPagar = 800,00", texto)
        Assert.Contains("NF 9002/1", texto)
        c.Resultado()
        c.Clicar("frmListContasPagar", "btFechar")
        ProgramaDeTeste.Esperar(Function() Not c.Aberta("frmListContasPagar"), "frmListContasPagar não fechou")
    End Sub

    ''' <summary>A filter checked with no register row chosen asks for the code instead of printing everything.</summary>
    <Fact>
    Public Sub FiltroMarcadoSemCodigoPedeOCodigo()
        c.Clicar("frmPrincipal", "ContasRecebidasToolStripMenuItem")
        ProgramaDeTeste.Esperar(Function() c.Aberta("frmListContasRecebidas"), "frmListContasRecebidas não abriu")
        ' 999999 is used as a client filter that no seeded row matches, and the screen must answer
        ' with the message instead of a report.
        c.Imprimir("frmListContasRecebidas", #3/1/2031#, #3/31/2031#, 999999, True)
        Dim resultado As String = Nothing
        ProgramaDeTeste.Esperar(Function()
                                    resultado = c.Resultado()
                                    Return resultado IsNot Nothing
                                End Function, "Imprimir não mostrou nada")
        Assert.Equal("Mensagem: Cliente: informe o código ou desmarque o filtro.", resultado)
        c.Clicar("frmListContasRecebidas", "btFechar")
        ProgramaDeTeste.Esperar(Function() Not c.Aberta("frmListContasRecebidas"), "frmListContasRecebidas não fechou")
    End Sub
End Class
