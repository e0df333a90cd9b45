' The Movimentação screens (adiantamento and its baixa, posição mensal, transferência
' entre contas, conciliação bancária), each opened from frmPrincipal's menu as the user does and
' driven through its own controls, read back from MariaDB.
Imports Modulos

''' <summary>
''' Sharing the xUnit collection "Programa" with the other program tests keeps them from running in
''' parallel against the same database and program.
''' </summary>
<Collection("Programa")>
Public Class MovimentacaoTests

    ''' <summary>
    ''' Every write opens its own connection and closes it in Finally; a failed statement fails the
    ''' test at once through the assertion.
    ''' </summary>
    Private Shared Sub Gravar(sql As String, ParamArray args() As Object)
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Assert.True(classMySQL.ExecutarParametros(sql, args))
        Finally
            classMySQL.Desconectar()
        End Try
    End Sub

    ''' <summary>Logs in as admin and opens the screen of the given menu item of frmPrincipal.</summary>
    Private Shared Function Abrir(programa As ProgramaDeTeste, menu As String, form As String) As ControleDosLancamentos
        ' Every screen test starts from a fresh login as admin.
        programa.EntrarEEsperar("admin", "admin")
        Dim l = programa.Criar(Of ControleDosLancamentos)()
        AbrirOutra(l, menu, form)
        Return l
    End Function

    ''' <summary>
    ''' Also used to open a second screen in the same session; Sincronizar runs only after the form
    ''' is known to be open, before any control is read or set.
    ''' </summary>
    Private Shared Sub AbrirOutra(l As ControleDosLancamentos, menu As String, form As String)
        l.AbrirMenu(menu)
        ProgramaDeTeste.Esperar(Function() l.Aberta(form), form & " não abriu")
        l.Sincronizar(form)
    End Sub

    ''' <summary>Launches an advance of supplier 1 in frmLanctoAdiantamento (F7); returns its id.</summary>
    Private Shared Function LancarAdiantamento(l As ControleDosLancamentos, doc As String, valor As String) As Integer
        Const form As String = "frmLanctoAdiantamento"
        ' Supplier 1 is loaded through the form's LocalizarFavorecido method, not through a search
        ' dialog, and Sincronizar runs before the remaining fields are filled.
        l.Chamar(form, "LocalizarFavorecido", 1) : l.Sincronizar(form)
        l.Definir(form, "txtNumeroDocumento", doc)
        l.Definir(form, "cbTipoDocumento", "002")
        l.Definir(form, "txtDescricaoHistorico", "ADIANTAMENTO " & doc)
        l.Definir(form, "txtValor", valor)
        ' The save must answer exactly "Salvo."; the form then shows the new lançamento's id in
        ' txtCodigoPrincipal, which is the value returned.
        Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
        Return CInt(l.Texto(form, "txtCodigoPrincipal"))
    End Function

    ''' <summary>Pays the open instalment of a lançamento in frmPagamento (F3), by transferência from conta corrente 1.</summary>
    Private Shared Sub Pagar(c As ControleDoPrograma, id As Integer)
        ' F3 is sent to frmPrincipal, which opens frmPagamento.
        c.Tecla("frmPrincipal", "", Keys.F3)
        ProgramaDeTeste.Esperar(Function() c.Aberta("frmPagamento"), "frmPagamento não abriu")
        ' The payment type is typed again on each pass until the combo shows "003", because the
        ' types load after the window opens and an earlier entry would not hold.
        ProgramaDeTeste.Esperar(Function()
                                    c.Digitar("frmPagamento", "cmbTipoPagamento", "003")
                                    Return c.Texto("frmPagamento", "cmbTipoPagamento").StartsWith("003")
                                End Function, "os tipos de pagamento não carregaram")
        c.Chamar("frmPagamento", "LocalizarContaCorrente", 1)
        ' Enter in txtIdLan looks up the lançamento; a non-empty txtIdVenc shows its open
        ' instalment was found.
        c.Digitar("frmPagamento", "txtIdLan", CStr(id))
        c.Tecla("frmPagamento", "txtIdLan", Keys.Enter)
        ProgramaDeTeste.Esperar(Function() c.Texto("frmPagamento", "txtIdVenc") <> "", "o lançamento " & id & " não foi achado")
        c.Clicar("frmPagamento", "btnAdicionar")
        ' Exactly one instalment must be in the list before saving.
        ProgramaDeTeste.Esperar(Function() c.Itens("frmPagamento").Length = 1, "o lançamento não entrou na lista")
        c.Clicar("frmPagamento", "BttSalvar")
        ProgramaDeTeste.Esperar(Function()
                                    c.Responder()
                                    Return c.Mensagens().Contains("Salvo.")
                                End Function, "o pagamento não foi salvo")
        ' Every window but the main one is closed, so the next menu opens from a known state.
        c.FecharTudoMenosPrincipal()
    End Sub

    <Fact>
    Public Sub AdiantamentoLancadoEPagoApareceNaListaDeAdiantamentos()
        ' Mod binds tighter than &, so the document is "AD" followed by at most eight digits of
        ' the clock's ticks, and each run uses a new number.
        Dim doc As String = "AD" & DateTime.Now.Ticks Mod 100000000
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "LançamentoDeAdiantamentoToolStripMenuItem1", "frmLanctoAdiantamento")
            ' An empty form must be refused before any real save.
            Assert.Equal("Informação requerida", ClicarEResponder(l, "frmLanctoAdiantamento", "btSalvar"))
            Dim id As Integer = LancarAdiantamento(l, doc, "1.000,00")
            ' The pt-BR text "1.000,00" is stored as 1000.00; the payable is flagged as an advance
            ' with Tipo 2 and is not yet finished.
            Assert.Equal("S|2|N|1000.00", Valor("select concat(adiantamento, '|', Tipo, '|', Finalizado, '|', ValorDocumento) from pagar where IdLancamento = ?", id))
            Assert.Equal("1|N|N", Valor("select concat(Fornecedor, '|', Finalizado, '|', FinalizadoAdiantamento) from adiantamento where IdLancamento = ?", id))
            ' One open instalment carries the whole amount.
            Assert.Equal("1000.00|N", Valor("select concat(ValorPagar, '|', Pago) from vencimentos where IdLancamentos = ?", id))

            ' Not yet paid: not in the list; once paid like any payable, listed.
            AbrirOutra(l, "ListaDeAdiantamentosToolStripMenuItem", "frmAdiantamento")
            ' List rows start with the id padded to five digits and a "|"; for id 42 that is
            ' "00042|".
            Assert.DoesNotContain(l.Linhas("frmAdiantamento", "lvListaContasPagar"), Function(i) i.StartsWith(Format(id, "00000") & "|"))
            ' Pagar starts from F3 on frmPrincipal, so the other windows are closed first.
            programa.Controle.FecharTudoMenosPrincipal()
            Pagar(programa.Controle, id)
            ' A paid advance may no longer be changed.
            AbrirOutra(l, "LançamentoDeAdiantamentoToolStripMenuItem1", "frmLanctoAdiantamento")
            l.Chamar("frmLanctoAdiantamento", "LocalizarLancto", id) : l.Sincronizar("frmLanctoAdiantamento")
            Assert.Equal("Pago", l.Texto("frmLanctoAdiantamento", "LblStatus"))
            ' The reply to btExcluir is not checked; the row still being in pagar is what shows
            ' the paid advance was kept.
            ClicarEResponder(l, "frmLanctoAdiantamento", "btExcluir")
            Assert.Equal("1", Valor("select count(*) from pagar where IdLancamento = ?", id))
            AbrirOutra(l, "ListaDeAdiantamentosToolStripMenuItem", "frmAdiantamento")
            Assert.Contains(l.Linhas("frmAdiantamento", "lvListaContasPagar"), Function(i) i.StartsWith(Format(id, "00000") & "|") AndAlso i.Contains(doc) AndAlso i.Contains("1.000,00"))
        End Using
    End Sub

    ''' <summary>A payable of supplier 1 (an advance when adiantamento, then already paid) with one instalment.</summary>
    Private Shared Function NovoPagar(doc As String, quantia As Double, adiantamento As Boolean) As Integer
        ' An advance gets Tipo 2 with Finalizado and adiantamento "S"; any other payable gets Tipo
        ' 1 and "N".
        Gravar("insert into pagar (NumeroDocumento, DataLancamento, Fornecedor, Descricao, Tipo, ValorDocumento, Finalizado, adiantamento) values (?, curdate(), 1, ?, ?, ?, ?, ?)",
               doc, "TESTE " & doc, If(adiantamento, 2, 1), quantia, If(adiantamento, "S", "N"), If(adiantamento, "S", "N"))
        ' The id is found by NumeroDocumento, so each doc must be unique in pagar; doc, doc/1 and
        ' doc/2 are distinct values.
        Dim id As Integer = CInt(Valor("select IdLancamento from pagar where NumeroDocumento = ?", doc))
        ' The single instalment holds the full amount and is marked paid and finished only for an
        ' advance.
        Gravar("insert into vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status) values (?, curdate(), ?, ?, ?, ?, ?, ?, ?, 'Aprovado')",
               id, doc, quantia, quantia, quantia, quantia, If(adiantamento, "S", "N"), If(adiantamento, "S", "N"))
        If adiantamento Then
            Gravar("insert into adiantamento (IdLancamento, NumeroDocumento, Descricao, ValorDocumento, Fornecedor) values (?, ?, ?, ?, 1)", id, doc, "TESTE " & doc, quantia)
            ' An advance also gets its adiantamento row and a Tipo 5 settlement with IdVencimentos
            ' 0, so it is seeded as already paid.
            Gravar("insert into vencimentosbaixa (IdLancamentos, IdVencimentos, ValorBaixa, DataBaixa, Tipo, Finalizado) values (?, 0, ?, curdate(), 5, 'S')", id, quantia)
        End If
        Return id
    End Function

    <Fact>
    Public Sub BaixaDoAdiantamentoContraDuasNotasFinalizaContabilizaEAbreDaExportacao()
        Dim doc As String = "BX" & DateTime.Now.Ticks Mod 100000000
        Dim adiantamento As Integer = NovoPagar(doc, 1000, True)
        ' The two notes, 600 and 400, add up to the advance's 1000.
        Dim nota1 As Integer = NovoPagar(doc & "/1", 600, False)
        Dim nota2 As Integer = NovoPagar(doc & "/2", 400, False)
        ' nota2 (500,00) had its first instalment of 100,00 paid: Pagamento marks the whole payable Finalizado.
        Gravar("insert into vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Pago, Finalizado, Status) values (?, curdate(), ?, 100, 100, 100, 100, 'S', 'S', 'Aprovado')", nota2, doc & "/2-1")
        ' The payable now totals 500, yet its open instalment is still 400; with nota1's 600, the
        ' notes still total 1.000,00 at the check below.
        Gravar("update pagar set Finalizado = 'S', ValorDocumento = 500 where IdLancamento = ?", nota2)
        Const form As String = "frmBaixarAdiantamento"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "ListaAdiantamentoEmAbertoToolStripMenuItem1", form)
            ' Saving before an advance is chosen must be refused.
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Assert.Contains(l.Linhas(form, "lvAdiantamentos"), Function(i) i.StartsWith(Format(adiantamento, "00000") & "|"))
            ' Advance and notes are loaded through the form's own Localizar methods, each followed
            ' by Sincronizar.
            l.Chamar(form, "LocalizarLanctoAdiantamento", adiantamento) : l.Sincronizar(form)
            Assert.Equal("1.000,00", l.Texto(form, "txtValorAdiantamento"))
            l.Chamar(form, "LocalizarLancNF", nota1) : l.Sincronizar(form)
            l.Chamar(form, "LocalizarLancNF", nota2) : l.Sincronizar(form)
            Assert.Equal("1.000,00", l.Texto(form, "txtValorTotNotas"))
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))

            Assert.Equal("S|S", Valor("select concat(Finalizado, '|', FinalizadoAdiantamento) from adiantamento where IdLancamento = ?", adiantamento))
            Assert.Equal("2", Valor("select count(*) from adiantamento_nf where IdLancAdiantamento = ? and IdLancNF in (?, ?)", adiantamento, nota1, nota2))
            ' "N" sorts before "S", so each min is "S" only when every instalment and both
            ' payables are paid and finished.
            Assert.Equal("S|S|S", Valor("select concat(min(v.Pago), '|', min(v.Finalizado), '|', min(p.Finalizado)) from vencimentos v join pagar p on p.IdLancamento = v.IdLancamentos where p.IdLancamento in (?, ?)", nota1, nota2))
            ' The accounting rows for the advance (Tabela 7) must balance, 1000.00 in debits and
            ' 1000.00 in credits.
            Assert.Equal("1000.00|1000.00", Valor("select concat(sum(if(Flag = 'D', Valor, 0)), '|', sum(if(Flag = 'C', Valor, 0))) from contabilidade where Tabela = 7 and IdTabela = ?", adiantamento))
            ' The entry is proposed in frmContabilizacao, as after a payment; both read back the amounts settled.
            ProgramaDeTeste.Esperar(Function() l.Aberta("frmContabilizacao"), "frmContabilizacao não abriu")
            Assert.Equal("3", l.Texto("frmContabilizacao", "lvItem"))
            Assert.Equal({"1.000,00", "1.000,00"}, {l.Texto(form, "txtValorTotNotas"), l.Texto("frmContabilizacao", "txtValorCusto")})
            ' A settled advance leaves the list of open advances.
            Assert.DoesNotContain(l.Linhas(form, "lvAdiantamentos"), Function(i) i.StartsWith(Format(adiantamento, "00000") & "|"))
            programa.Controle.FecharTudoMenosPrincipal()

            ' Exportação > Contabilidade lists the entry as "AD" and opens it again here.
            AbrirOutra(l, "ContabilidadeToolStripMenuItem", "frmExportacaoContab")
            l.Clicar("frmExportacaoContab", "btPesquisar") : l.Sincronizar("frmExportacaoContab")
            ' Exportação rows start with the table number and the padded id; advance 42 appears as
            ' "7|00042 AD".
            ProgramaDeTeste.Esperar(Function() l.Linhas("frmExportacaoContab", "lvItem").Any(Function(i) i.StartsWith("7|" & Format(adiantamento, "00000") & " AD")), "a baixa não foi listada")
            ' The double click reopens the settlement in frmBaixarAdiantamento; the wait checks
            ' that the padded id is shown, not just that the window exists.
            programa.Controle.DuploClique("frmExportacaoContab", "lvItem", "7|" & Format(adiantamento, "00000") & " AD")
            ProgramaDeTeste.Esperar(Function() l.Aberta(form) AndAlso l.Texto(form, "txtCodigoPrincipal") = Format(adiantamento, "00000"), "a baixa não abriu da exportação")
            Assert.Equal("Baixado", l.Texto(form, "LblStatus"))
            ' The notes come back in the order nota1, nota2, matching the first cell of each
            ' lvNotas row.
            Assert.Equal({Format(nota1, "00000"), Format(nota2, "00000")}, l.Linhas(form, "lvNotas").Select(Function(i) i.Split("|"c)(0)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub PosicaoMensalFechaEReabreOMesEOMesAbertoSegueNaProximaEntrada()
        Const form As String = "frmManutencaoPosicaoMensal"
        Const menu As String = "ManutençãoDaPosiçãoMensalToolStripMenuItem"
        ' ano_mes is read as yyyyMM: integer division by 100 gives the year, and the remainder
        ' gives the month.
        Dim aberto As String = Valor("select valor from contabil.configuracoes where nome = 'ano_mes'")
        Dim inicio As Date = New Date(CInt(aberto) \ 100, CInt(aberto) Mod 100, 1)
        Dim mesAno As String = Format(inicio, "MM/yyyy")
        ' AddMonths carries December over to January of the next year, so seguinte is always the
        ' following yyyyMM.
        Dim seguinte As String = Format(inicio.AddMonths(1), "yyyyMM")
        ' A posting of the open month's last day, 500 from the bank account to the suppliers' account,
        ' put into the journal by Exportação Contábil.
        Dim ultimoDia As Date = inicio.AddMonths(1).AddDays(-1)
        ' Each side has its flag, IdContabil and account; both use Tabela 1 and IdTabela 99998, so
        ' the cleanup in Finally can find exactly these rows.
        For Each lado As Object() In {New Object() {"D", 5, "2.1.1.01.0001"}, New Object() {"C", 3, "1.1.1.02.0001"}}
            Gravar("insert into contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, Data, Flag, Complemento, Valor) values (1, 99998, ?, ?, 'POSICAO', ?, ?, 'POSICAO MENSAL', 500)", lado(1), lado(2), ultimoDia, lado(0))
        Next
        ' Everything after seeding runs under Finally, so the open month and the rows it produced
        ' are restored even when an assertion fails.
        Try
            Using programa As New ProgramaDeTeste()
                programa.EntrarEEsperar("admin", "admin")
                Dim l = programa.Criar(Of ControleDosLancamentos)()
                AbrirOutra(l, "ContabilidadeToolStripMenuItem", "frmExportacaoContab")
                ' A filled txtMesAnoContabil shows that the screen has finished loading before the
                ' period is set.
                ProgramaDeTeste.Esperar(Function() l.Texto("frmExportacaoContab", "txtMesAnoContabil") <> "", "frmExportacaoContab não carregou")
                ' The export period is narrowed to the seeded day.
                l.Definir("frmExportacaoContab", "dtpInicio", Format(ultimoDia, "dd/MM/yyyy"))
                l.Definir("frmExportacaoContab", "dtpFim", Format(ultimoDia, "dd/MM/yyyy"))
                ExportacaoContabTests.Exportar(l, "frmExportacaoContab")
                programa.Controle.FecharTudoMenosPrincipal()
                ' The menu item stays hidden; its click still opens the screen.
                Assert.False(programa.Controle.ItemVisivel(menu))
                ' ClicarItemOculto raises the item's OnClick directly, which still opens the
                ' screen even though the item is hidden.
                programa.Controle.ClicarItemOculto(menu)
                ProgramaDeTeste.Esperar(Function() l.Aberta(form), form & " não abriu")
                Assert.Equal(mesAno, l.Texto(form, "txtMesAberto"))
                ' Closing with an empty month must be refused first.
                l.Definir(form, "txtMesAno", "")
                Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btFecharMes"))
                l.Definir(form, "txtMesAno", mesAno)
                ' The first reply is "Posição Mensal"; the save then follows on its own and is
                ' awaited through the "Salvo." message.
                Assert.Equal("Posição Mensal", ClicarEResponder(l, form, "btFecharMes"))
                ProgramaDeTeste.Esperar(Function()
                                            l.Responder()
                                            Return l.Mensagens().Contains("Salvo.")
                                        End Function, "o mês não foi fechado")
                ' Closing moves ano_mes to the following month.
                Assert.Equal(seguinte, Valor("select valor from contabil.configuracoes where nome = 'ano_mes'"))
                ' Account 3 got only the 500 credit, so its balance is 0.00 debit less 500.00
                ' credit, -500.00.
                Assert.Equal("500.00|0.00|-500.00", Valor("select concat(credito, '|', debito, '|', saldo_atual) from saldo where anomes = ? and tipo = 'R' and id_conta = 3", CInt(aberto)))
                ' Closing writes saldo rows of three distinct tipo values for the closed month.
                Assert.Equal("3", Valor("select count(distinct tipo) from saldo where anomes = ?", CInt(aberto)))
                Assert.Equal("500.00", Valor("select credito from saldo_diario where anomes = ? and id_conta = 3 and data = ?", CInt(aberto), ultimoDia))
                ' Each day holds only that day's postings: the month's daily credits add up to the journal's.
                Assert.Equal(Valor("select sum(t.valor) from diario_det t join diario d on d.id = t.id_diario where t.id_conta = 3 and t.deb_cred = 'C' and d.data between ? and ?", inicio, ultimoDia), Valor("select sum(credito) from saldo_diario where anomes = ? and id_conta = 3", CInt(aberto)))
            End Using

            ' A new session must show the next month as its period, read from the moved ano_mes.
            Using programa As New ProgramaDeTeste()
                programa.EntrarEEsperar("admin", "admin")
                Assert.Equal(Format(inicio.AddMonths(1), "MM/yyyy"), programa.Controle.Principal()("periodo"))
                Dim l = programa.Criar(Of ControleDosLancamentos)()
                programa.Controle.ClicarItemOculto(menu)
                ProgramaDeTeste.Esperar(Function() l.Aberta(form), form & " não abriu")
                ' Only the last closed month may be reopened.
                l.Definir(form, "txtMesAno", Format(inicio.AddMonths(-1), "MM/yyyy"))
                ' The reply is not checked; ano_mes still being seguinte shows the earlier month
                ' was not reopened.
                ClicarEResponder(l, form, "btReabrirMes")
                Assert.Equal(seguinte, Valor("select valor from contabil.configuracoes where nome = 'ano_mes'"))
                l.Definir(form, "txtMesAno", mesAno)
                Assert.Equal("Posição Mensal", ClicarEResponder(l, form, "btReabrirMes"))
                ' The reopen is polled in the database because it may finish after the reply.
                ProgramaDeTeste.Esperar(Function() Valor("select valor from contabil.configuracoes where nome = 'ano_mes'") = aberto, "o mês não foi reaberto")
                ' Reopening removes the closed month's saldo rows.
                Assert.Equal("0", Valor("select count(*) from saldo where anomes = ?", CInt(aberto)))
                Assert.Equal(mesAno, l.Texto(form, "txtMesAberto"))
            End Using
        Finally
            ' ano_mes is put back, and the month's saldo and saldo_diario rows, the seeded
            ' postings and that day's journal entries are removed, so later tests see the same
            ' open month.
            Gravar("update contabil.configuracoes set valor = ? where nome = 'ano_mes'", aberto)
            Gravar("delete from saldo where anomes = ?", CInt(aberto))
            Gravar("delete from saldo_diario where anomes = ?", CInt(aberto))
            Gravar("delete from contabilidade where Tabela = 1 and IdTabela = 99998")
            Gravar("delete from contabil.diario where id_origem = 1 and data = ?", ultimoDia)
        End Try
    End Sub

    Private Shared Function Numero(texto As String) As Double
        ' Screen amounts are in pt-BR format, so "1.234,56" parses as 1234.56.
        Return Double.Parse(texto, Globalization.CultureInfo.GetCultureInfo("pt-BR"))
    End Function

    <Fact>
    Public Sub TransferenciaDeDoisValoresMoveOsSaldosDasDuasContasEContabiliza()
        Const form As String = "frmTransferenciaEntreContas"
        Dim historico As String = "TRANSF " & DateTime.Now.Ticks Mod 100000000
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "TransferênciaEntreContasToolStripMenuItem", form)
            ' The count of transfers before any save is the baseline for the refused attempt.
            Dim antes As String = Valor("select count(*) from transferencia")
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            ' The same account on both sides is refused.
            l.Chamar(form, "LocalizarContaOrigem", 1) : l.Sincronizar(form)
            l.Chamar(form, "LocalizarContaDestino", 1) : l.Sincronizar(form)
            l.Definir(form, "txtValor", "100,00")
            l.Definir(form, "txtHistorico", historico)
            ClicarEResponder(l, form, "btSalvar")
            ' An unchanged count shows that account 1 to account 1 was not saved.
            Assert.Equal(antes, Valor("select count(*) from transferencia"))

            l.Chamar(form, "LocalizarContaDestino", 2) : l.Sincronizar(form)
            ' Both balances are read after destination 2 is chosen and before either save, so they
            ' are the starting point for the sums below.
            Dim origem As Double = Numero(l.Texto(form, "txtSaldoOrigem"))
            Dim destino As Double = Numero(l.Texto(form, "txtSaldoDestino"))
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            ' btNovo clears the form; the accounts are loaded again for a second transfer of 50.
            l.Clicar(form, "btNovo") : l.Sincronizar(form)
            l.Chamar(form, "LocalizarContaOrigem", 1) : l.Sincronizar(form)
            l.Chamar(form, "LocalizarContaDestino", 2) : l.Sincronizar(form)
            l.Definir(form, "txtValor", "50,00")
            l.Definir(form, "txtHistorico", historico)
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            ' The two saves move 100 + 50 = 150: the origin falls by 150, the destination rises by
            ' 150, compared to two decimals.
            Assert.Equal(origem - 150, Numero(l.Texto(form, "txtSaldoOrigem")), 2)
            Assert.Equal(destino + 150, Numero(l.Texto(form, "txtSaldoDestino")), 2)

            ' CInt then CStr drops the zero padding, so "00042" becomes "42" for the query.
            Dim id As String = CStr(CInt(l.Texto(form, "txtCodigoPrincipal")))
            Dim idOutro As String = Valor("select IdOutro from transferencia where IdTransferencia = ?", id)
            ' The outros row takes the money out of account 1, the outras row puts it into account
            ' 2, and both hold the last transfer's 50.00.
            Assert.Equal("1|2|50.00", Valor("select concat(o.IdConta, '|', a.IdConta, '|', a.ValorTotal) from transferencia t join outros o on o.IdOutro = t.IdOutro join outras a on a.IdOutra = t.IdOutra where t.IdTransferencia = ?", id))
            ' The transfer's accounting (Tabela 5, keyed by the outros id) is a debit and a credit
            ' of 50.00, in Id order.
            Assert.Equal("D|1.1.1.02.0002|50.00;C|1.1.1.02.0001|50.00", Valor("select group_concat(concat(Flag, '|', ContaContabil, '|', Valor) order by Id separator ';') from contabilidade where Tabela = 5 and IdTabela = ?", idOutro))

            ' Relatórios > Contas Pagas of today leaves the transfer out: it pays no bill.
            Dim r = programa.Criar(Of ControleDosRelatorios)()
            r.Clicar("frmPrincipal", "ContasPagasToolStripMenuItem1")
            ProgramaDeTeste.Esperar(Function() r.Aberta("frmListContasPagas"), "frmListContasPagas não abriu")
            r.Imprimir("frmListContasPagas", Today, Today, 0, True)
            Dim texto As String = Nothing
            ' The report text is polled until Resultado returns something.
            ProgramaDeTeste.Esperar(Function()
                                        texto = r.Resultado()
                                        Return texto IsNot Nothing
                                    End Function, "Contas Pagas não mostrou nada")
            ' Lines are split on both CRLF and LF; a report line for the transfer would start with
            ' its outros id and a ";".
            Assert.DoesNotContain(texto.Split({vbCrLf, vbLf}, StringSplitOptions.None), Function(linha) linha.StartsWith(idOutro & ";"))
        End Using
    End Sub

    <Fact>
    Public Sub ConciliacaoMarcaDoisMovimentosQueFicamMarcadosAoReabrir()
        Const form As String = "FrmConciliacaoFinac"
        Const menu As String = "ConciliaçãoBancáriaToolStripMenuItem"
        Dim doc As String = "CB" & DateTime.Now.Ticks Mod 100000000
        ' One outgoing 120 and one incoming 300 are seeded on account 2 under the same document;
        ' each id is the highest one with that document, padded to five digits.
        Gravar("insert into outros (IdTipoPagamentos, Documento, Data, IdConta, ValorTotal, Finalizado, Observacoes) values (3, ?, curdate(), 2, 120, 'S', 'PAGTO TESTE')", doc)
        Dim saida As String = Format(CInt(Valor("select max(IdOutro) from outros where Documento = ?", doc)), "00000")
        Gravar("insert into outras (IdTipoPagamentos, Documento, Data, IdConta, ValorTotal, Finalizado, Observacoes) values (3, ?, curdate(), 2, 300, 'S', 'RECEB TESTE')", doc)
        Dim entrada As String = Format(CInt(Valor("select max(IdOutra) from outras where Documento = ?", doc)), "00000")
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, menu, form)
            Dim c = programa.Controle
            ' Searching before an account is chosen must be refused.
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btPesquisar"))
            l.Chamar(form, "LocalizarContaCorrente", 2) : l.Sincronizar(form)
            l.Clicar(form, "btPesquisar") : l.Sincronizar(form)
            ' Rows are matched by type, padded id, document, note and pt-BR amount, in that column
            ' order.
            Assert.Contains(l.Linhas(form, "lvMovimentos"), Function(i) i.Contains("|Saída|" & saida & "|" & doc & "|PAGTO TESTE|120,00"))
            Assert.Contains(l.Linhas(form, "lvMovimentos"), Function(i) i.Contains("|Entrada|" & entrada & "|" & doc & "|RECEB TESTE|300,00"))
            Dim conciliado As Double = Numero(l.Texto(form, "txtSaldoConciliado"))
            c.Marcar(form, "lvMovimentos", "Saída|" & saida)
            c.Marcar(form, "lvMovimentos", "Entrada|" & entrada)
            ' Ticking both adds the 300 coming in and takes off the 120 going out: 300 - 120 =
            ' 180.
            Assert.Equal(conciliado + 180, Numero(l.Texto(form, "txtSaldoConciliado")), 2)
            ' The statement's balance against the conciliated one.
            l.Definir(form, "txtSaldoExtrato", Format(conciliado + 200, "Standard"))
            Assert.Equal("20,00", l.Texto(form, "txtDiferenca"))
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            ' Saving marks both movements as conciliated in their own tables.
            Assert.Equal("S|S", Valor("select concat((select CBConcilia from outros where IdOutro = ?), '|', (select CBConcilia from outras where IdOutra = ?))", CInt(saida), CInt(entrada)))

            ' Opened again, the two stay ticked.
            c.FecharTudoMenosPrincipal()
            AbrirOutra(l, menu, form)
            l.Chamar(form, "LocalizarContaCorrente", 2) : l.Sincronizar(form)
            l.Clicar(form, "btPesquisar") : l.Sincronizar(form)
            ' After reopening and searching again, the ticks come from what was saved, not from
            ' the earlier window.
            Dim marcados As String() = c.Marcados(form, "lvMovimentos")
            Assert.Contains(marcados, Function(i) i.Contains("|Saída|" & saida & "|"))
            Assert.Contains(marcados, Function(i) i.Contains("|Entrada|" & entrada & "|"))
        End Using
    End Sub

End Class

Partial Public Class ControleDoPrograma
    ''' <summary>Closes every window but frmPrincipal and waits until they are gone.</summary>
    Public Sub FecharTudoMenosPrincipal()
        ' Close runs on each form's own thread through Invoke, which blocks until it returns;
        ' disposed forms are skipped, and frmPrincipal is left open.
        For Each f As Form In Formularios()
            Dim janela As Form = f
            If Not TypeOf janela Is Financeiro.NET.frmPrincipal AndAlso Not janela.IsDisposed Then janela.Invoke(New Action(Sub() janela.Close()))
        Next
    End Sub

    ''' <summary>Selects the first row of a list view whose cells, joined by "|", start with inicio, and double-clicks it.</summary>
    Public Sub DuploClique(nomeTipo As String, lista As String, inicio As String)
        Dim janela As Form = Achar(nomeTipo)
        ' BeginInvoke returns at once, so a window or dialog that the double-click opens does not
        ' block the caller; callers then wait for its result.
        janela.BeginInvoke(New Action(
            Sub()
                Dim lv As ListView = CType(Membro(janela, lista), ListView)
                ' The first matching row is used; First throws when no row matches.
                Dim item As ListViewItem = lv.Items.Cast(Of ListViewItem)().First(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)).StartsWith(inicio))
                item.Selected = True
                ' OnDoubleClick is protected, so it is reached by reflection; it raises the list's
                ' DoubleClick as a real double click would.
                GetType(Control).GetMethod("OnDoubleClick", Membros).Invoke(lv, New Object() {EventArgs.Empty})
            End Sub))
    End Sub
    Public Function ItemVisivel(item As String) As Boolean
        Dim p As Form = Achar("frmPrincipal")
        ' Visible is read on the main window's thread through Invoke.
        Return CBool(p.Invoke(New Func(Of Boolean)(Function() CType(Membro(p, item), ToolStripItem).Visible)))
    End Function

    ''' <summary>Raises the Click of a menu item of frmPrincipal that is kept hidden (PerformClick skips a hidden item).</summary>
    Public Sub ClicarItemOculto(item As String)
        Dim p As Form = Achar("frmPrincipal")
        ' BeginInvoke lets a screen opened by the click show without blocking the test thread.
        p.BeginInvoke(New Action(Sub() GetType(ToolStripItem).GetMethod("OnClick", Membros).Invoke(Membro(p, item), New Object() {EventArgs.Empty})))
    End Sub
    ''' <summary>Ticks the check box of the row whose cells, joined by "|", contain texto (as a click on it does).</summary>
    Public Sub Marcar(nomeTipo As String, lista As String, texto As String)
        Dim janela As Form = Achar(nomeTipo)
        janela.Invoke(New Action(
            Sub()
                Dim lv As ListView = CType(Membro(janela, lista), ListView)
                ' Setting Checked raises the list view's check events, as a click does, so the
                ' form's own handlers update their totals.
                lv.Items.Cast(Of ListViewItem)().First(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)).Contains(texto)).Checked = True
            End Sub))
    End Sub

    ''' <summary>The ticked rows of a list view, cells joined by "|".</summary>
    Public Function Marcados(nomeTipo As String, lista As String) As String()
        Dim janela As Form = Achar(nomeTipo)
        ' The rows are read on the window's thread through Invoke, and the array is passed back to
        ' the caller.
        Return CType(janela.Invoke(New Func(Of String())(
            Function() CType(Membro(janela, lista), ListView).Items.Cast(Of ListViewItem)().Where(Function(i) i.Checked).Select(
                Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())), String())
    End Function
End Class
