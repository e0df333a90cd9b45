' The lançamento screens (LP, LP simples, LR, LR simples) and their contabilização, each opened
' from frmPrincipal's menu and driven through its own controls, read back from MariaDB.
Imports Modulos

<Collection("Programa")>
Public Class LancamentosTests

    ''' <summary>Logs in as admin and opens the screen of the given menu item.</summary>
    Private Shared Function Abrir(programa As ProgramaDeTeste, menu As String, form As String) As ControleDosLancamentos
        ' Every lançamento test starts a fresh admin session and waits until the screen has
        ' finished loading.
        programa.EntrarEEsperar("admin", "admin")
        Dim l = programa.Criar(Of ControleDosLancamentos)()
        l.AbrirMenu(menu)
        ProgramaDeTeste.Esperar(Function() l.Carregada(form), form & " não abriu")
        Return l
    End Function

    ''' <summary>
    ''' Chooses favorecido 1 through the screen's public method, the same way the search window
    ''' calls it back, and syncs before filling the text fields that depend on it.
    ''' </summary>
    Private Shared Sub PreencherCabecalho(l As ControleDosLancamentos, form As String, doc As String)
        l.Chamar(form, "LocalizarFavorecido", 1)
        l.Sincronizar(form)
        l.Definir(form, "txtNumeroDocumento", doc)
        l.Definir(form, "txtDescricaoHistorico", "TESTE " & doc)
        l.Definir(form, "cbTipoDocumento", "001")
    End Sub

    ''' <summary>Costs 1000 (+) and 100 (-), three instalments of 900, two cost centres of 500 and 400.</summary>
    Private Shared Sub PreencherItens(l As ControleDosLancamentos, form As String)
        ' Each Chamar is followed by Sincronizar, so the located item is on screen before its
        ' value is typed and added.
        l.Chamar(form, "LocalizarCusto", 1) : l.Sincronizar(form)
        l.Definir(form, "txtValorCusto", "1.000,00") : l.Clicar(form, "btnAdicionar") : l.Sincronizar(form)
        l.Chamar(form, "LocalizarCusto", 2) : l.Sincronizar(form)
        l.Definir(form, "txtValorCusto", "100,00") : l.Clicar(form, "btnAdicionar") : l.Sincronizar(form)
        ' 1.000,00 (+) minus 100,00 (−) gives the document total of 900,00.
        Assert.Equal("900,00", l.Texto(form, "txtValorTotCusto"))
        l.Definir(form, "dtpDataVencimento", "20/12/2026")
        l.Definir(form, "txtValorVenc", "900,00")
        ' The pagar screen splits one value into instalments: 3 instalments, 30 days apart. The
        ' receber screen takes two instalments of 450 added by hand.
        If form = "frmLanctoPagar" Then
            l.Definir(form, "txtParcela", "3") : l.Definir(form, "txtInterDias", "30")
            l.Clicar(form, "btnAdicionarVenc") : l.Sincronizar(form)
        Else
            ' The 450 overrides the 900 typed just above, so the two hand-added instalments also
            ' total 900.
            l.Definir(form, "txtValorVenc", "450,00") : l.Clicar(form, "btnAdicionarVenc") : l.Sincronizar(form)
            l.Definir(form, "dtpDataVencimento", "20/01/2027")
            l.Definir(form, "txtValorVenc", "450,00") : l.Clicar(form, "btnAdicionarVenc") : l.Sincronizar(form)
        End If
        Assert.Equal("900,00", l.Texto(form, "txtValorTotVenc"))
        l.Chamar(form, "LocalizarCentroCusto", 1) : l.Sincronizar(form)
        l.Definir(form, "txtValorCentroCusto", "500,00") : l.Clicar(form, "btnAdicionarCentroCusto") : l.Sincronizar(form)
        ' The second cost centre differs per screen, so each screen is tested with the centre it
        ' accepts.
        l.Chamar(form, "LocalizarCentroCusto", If(form = "frmLanctoPagar", 2, 3)) : l.Sincronizar(form)
        l.Definir(form, "txtValorCentroCusto", "400,00") : l.Clicar(form, "btnAdicionarCentroCusto") : l.Sincronizar(form)
        Assert.Equal("900,00", l.Texto(form, "txtValorTotCentroCusto"))
    End Sub

    Private Shared Sub Lancamento(form As String, menu As String, tabela As String, prefixoVenc As String, codigoTabela As Integer)
        ' "T" plus the last eight digits of the clock ticks gives a document number that differs
        ' between runs.
        Dim doc As String = "T" & DateTime.Now.Ticks Mod 100000000
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, menu, form)
            ' An empty required field is refused with the screen's message and nothing is written.
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "BttSalvar"))
            PreencherCabecalho(l, form, doc)
            PreencherItens(l, form)
            ' The same save that was refused before now succeeds with every section filled.
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "BttSalvar"))

            ' Simples = 'N' keeps this lookup from matching a simplified entry.
            Dim id As String = Valor("select IdLancamento from " & tabela & " where NumeroDocumento = ? and Simples = 'N'", doc)
            Assert.NotEqual("", id)
            ' Amounts read back from MariaDB use a dot ("900.00"), while the screen shows them
            ' with a comma.
            Assert.Equal("900.00", Valor("select ValorDocumento from " & tabela & " where IdLancamento = ?", id))
            ' Two cost rows: the 1000 (+) and the 100 (−).
            Assert.Equal("2", Valor("select count(*) from " & tabela & "valor where IdLancamento = ?", id))
            Assert.Equal("900.00", Valor("select sum(ValorCentroCusto) from " & tabela & "centrocusto where IdLancamento = ?", id))
            Assert.Equal("2", Valor("select count(*) from " & tabela & "centrocusto where IdLancamento = ?", id))
            Dim venc As String = If(tabela = "pagar", "vencimentos", "recebimentos")
            Assert.Equal("900.00", Valor("select sum(ValorPagar) from " & venc & " where IdLancamentos = ?", id))
            If tabela = "pagar" Then
                ' 900 in three instalments 30 days apart: 300 each.
                Assert.Equal("3", Valor("select count(*) from vencimentos where IdLancamentos = ?", id))
                ' limit 1,1 picks the second due date: 20/12/2026 plus 30 days is 2027-01-19.
                Assert.Equal("2027-01-19", Valor("select date_format(DataVencimento, '%Y-%m-%d') from vencimentos where IdLancamentos = ? order by DataVencimento limit 1,1", id))
            Else
                ' The two hand-added receipts of 450.
                Assert.Equal("2", Valor("select count(*) from recebimentos where IdLancamentos = ?", id))
            End If
            ' The automatic accounting entry balances: debits = credits = 900.
            Assert.Equal("900.00", Valor("select sum(Valor) from contabilidade where Tabela = ? and IdTabela = ? and Flag = 'D'", codigoTabela, id))
            ' Debits and credits are checked separately, so an entry with only one side cannot
            ' pass.
            Assert.Equal("900.00", Valor("select sum(Valor) from contabilidade where Tabela = ? and IdTabela = ? and Flag = 'C'", codigoTabela, id))

            ' Found again by its code; changed; the rows are replaced, not doubled.
            l.Clicar(form, "BttNovo")
            ' Novo may ask a question first, so each poll answers any prompt and waits until the
            ' item list is empty.
            ProgramaDeTeste.Esperar(Function()
                                        l.Responder()
                                        Return l.Texto(form, "lvItem") = "0"
                                    End Function, "Novo não limpou a tela")
            ' Reloads by id through the screen's public method; the id is passed as Double because
            ' Chamar takes one.
            l.Chamar(form, If(tabela = "pagar", "LocalizarLanctoPagar", "LocalizarLanctoReceber"), CDbl(id)) : l.Sincronizar(form)
            Assert.Equal(doc, l.Texto(form, "txtNumeroDocumento"))
            Assert.Equal(If(tabela = "pagar", "3", "2"), l.Texto(form, "lvItemVenc"))
            Assert.Equal("2", l.Texto(form, "lvItemCentroCusto"))
            l.Definir(form, "txtComplementoHistorico", "ALTERADO")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "BttSalvar"))
            Assert.Equal("ALTERADO", Valor("select Complemento from " & tabela & " where IdLancamento = ?", id))
            ' The counts and totals are unchanged after the second save, which shows the rows were
            ' replaced, not added again.
            Assert.Equal("2", Valor("select count(*) from " & tabela & "centrocusto where IdLancamento = ?", id))
            Assert.Equal("900.00", Valor("select sum(ValorPagar) from " & venc & " where IdLancamentos = ?", id))
            ' The last audit row holds the screen prefix and the zero-padded id, for example "LP
            ' 00042 Foi Alterado".
            Assert.Contains(prefixoVenc & Format(CInt(id), "00000") & " Foi Alterado", l.Linhas(form, "lvRastreamento").Last())

            ' Deleted with everything that goes with it.
            ClicarEResponder(l, form, "BttExcluir")
            ' Deleting asks for confirmation, so each poll answers any prompt until the row is
            ' gone.
            ProgramaDeTeste.Esperar(Function()
                                        l.Responder()
                                        Return Valor("select count(*) from " & tabela & " where IdLancamento = ?", id) = "0"
                                    End Function, "o lançamento não foi excluído")
            Assert.Equal("0", Valor("select count(*) from " & venc & " where IdLancamentos = ?", id))
            ' The accounting rows of the entry go with it.
            Assert.Equal("0", Valor("select count(*) from contabilidade where Tabela = ? and IdTabela = ?", codigoTabela, id))
        End Using
    End Sub

    <Fact>
    Public Sub LancamentoAPagarGravaEncontraAlteraEExclui()
        Lancamento("frmLanctoPagar", "menuMovimentacaoContasPagarLancamento", "pagar", "LP ", 1)
    End Sub

    <Fact>
    Public Sub LancamentoAReceberGravaEncontraAlteraEExclui()
        Lancamento("frmLanctoReceber", "LançamentoToolStripMenuItem", "receber", "LR ", 3)
    End Sub

    ''' <summary>
    ''' The simplified screens save an entry that is settled at once, with its settlement (baixa)
    ''' and the matching outros/outras row.
    ''' </summary>
    Private Shared Sub Simples(form As String, menu As String, tabela As String, codigoTabela As Integer, centro2 As Integer)
        Dim doc As String = "S" & DateTime.Now.Ticks Mod 100000000
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, menu, form)
            ' On this screen the buttons are named btSalvar/btNovo/btExcluir, not Btt*.
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            l.Definir(form, "cmbTipoLancto", "001")
            l.Definir(form, "cmbTipoPagamento", "003")
            l.Definir(form, "cbTipoDocumento", "002")
            l.Definir(form, "txtNumeroDocumento", doc)
            l.Chamar(form, "LocalizarFavorecido", 2) : l.Sincronizar(form)
            l.Chamar(form, "LocalizarHistorico", 1) : l.Sincronizar(form)
            l.Chamar(form, "LocalizarContaCorrente", 1) : l.Sincronizar(form)
            l.Definir(form, "txtValor", "250,00")
            l.Chamar(form, "LocalizarCentroCusto", 1) : l.Sincronizar(form)
            ' 150 + 100 matches the 250 of the entry.
            l.Definir(form, "txtValorCentroCusto", "150,00") : l.Clicar(form, "btnAdicionarCentroCusto") : l.Sincronizar(form)
            l.Chamar(form, "LocalizarCentroCusto", centro2) : l.Sincronizar(form)
            l.Definir(form, "txtValorCentroCusto", "100,00") : l.Clicar(form, "btnAdicionarCentroCusto") : l.Sincronizar(form)
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))

            Dim id As String = Valor("select IdLancamento from " & tabela & " where NumeroDocumento = ? and Simples = 'S'", doc)
            Assert.NotEqual("", id)
            Dim venc As String = If(tabela = "pagar", "vencimentos", "recebimentos")
            Dim baixa As String = If(tabela = "pagar", "vencimentosbaixa", "recebimentosbaixa")
            Dim outros As String = If(tabela = "pagar", "outros o on o.IdOutro", "outras o on o.IdOutra")
            Assert.Equal("2", Valor("select count(*) from " & tabela & "centrocusto where IdLancamento = ?", id))
            ' The single instalment is already marked paid when the simplified entry is saved.
            Assert.Equal("S", Valor("select Pago from " & venc & " where IdLancamentos = ?", id))
            ' Joining the settlement to its outros/outras row checks three things in one value:
            ' the total, the Simples flag and account 1.
            Assert.Equal("250.00|S|1", Valor("select concat(o.ValorTotal, '|', o.Simples, '|', o.IdConta) from " & baixa & " b join " & outros & " = b.IdOutros where b.IdLancamentos = ?", id))
            Assert.Equal("250.00", Valor("select sum(Valor) from contabilidade where Tabela = ? and IdTabela = ? and Flag = 'D'", codigoTabela, id))
            Assert.Equal("250.00", Valor("select sum(Valor) from contabilidade where Tabela = ? and IdTabela = ? and Flag = 'C'", codigoTabela, id))
            ' The line without a cost centre is the bank-account side of the entry.
            Assert.Equal("1.1.1.02.0001", Valor("select ContaContabil from contabilidade where Tabela = ? and IdTabela = ? and CentroCusto = ''", codigoTabela, id))

            ' Clears the screen and then reloads by id, to show that the saved entry can be found
            ' again.
            l.Clicar(form, "btNovo") : l.Sincronizar(form)
            l.Chamar(form, "LocalizarLancto", CDbl(id)) : l.Sincronizar(form)
            Assert.Equal(doc, l.Texto(form, "txtNumeroDocumento"))
            Assert.Equal("250,00", l.Texto(form, "txtValor"))
            Assert.Equal("2", l.Texto(form, "lvItemCentroCusto"))
            ' Account 1 is shown zero-padded as "00001".
            Assert.Equal("00001", l.Texto(form, "txtCodigoConta"))

            ClicarEResponder(l, form, "btExcluir")
            ProgramaDeTeste.Esperar(Function()
                                        l.Responder()
                                        Return Valor("select count(*) from " & tabela & " where IdLancamento = ?", id) = "0"
                                    End Function, "o lançamento simples não foi excluído")
            ' The settlement rows are deleted with the entry.
            Assert.Equal("0", Valor("select count(*) from " & baixa & " where IdLancamentos = ?", id))
        End Using
    End Sub

    <Fact>
    Public Sub LancamentoSimplesAPagarGravaEncontraEExclui()
        Simples("frmLanctoPagarSimples", "menuMovimentacaoContasPagarLancamentoSimplificado", "pagar", 2, 2)
    End Sub

    <Fact>
    Public Sub LancamentoSimplesAReceberGravaEncontraEExclui()
        Simples("frmLanctoReceberSimples", "RecebimentoSimplificadoToolStripMenuItem", "receber", 4, 3)
    End Sub

    <Fact>
    Public Sub ContabilizacaoMostraAPartidaERecusaDebitoDiferenteDoCredito()
        ' "C" plus eight tick digits, unique per run.
        Dim doc As String = "C" & DateTime.Now.Ticks Mod 100000000
        Using programa As New ProgramaDeTeste()
            Dim form As String = "frmLanctoPagar"
            Dim l = Abrir(programa, "menuMovimentacaoContasPagarLancamento", form)
            PreencherCabecalho(l, form, doc)
            PreencherItens(l, form)
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "BttSalvar"))
            ' The document number is unique per run, so no Simples filter is needed.
            Dim id As String = Valor("select IdLancamento from pagar where NumeroDocumento = ?", doc)

            l.Clicar(form, "BttContabilizacao")
            ProgramaDeTeste.Esperar(Function() l.Aberta("frmContabilizacao"), "frmContabilizacao não abriu")
            l.Sincronizar("frmContabilizacao")
            ' Two cost centres debited, the supplier credited.
            Assert.Equal({"7|3.1.1.02.0001|DESPESAS ADMINISTRATIVAS|D|500,00|TESTE " & doc & "|1.01.001",
                          "7|3.1.1.02.0001|DESPESAS ADMINISTRATIVAS|D|400,00|TESTE " & doc & "|1.01.002",
                          "5|2.1.1.01.0001|FORNECEDORES NACIONAIS|C|900,00|TESTE " & doc & "|"}, l.Linhas("frmContabilizacao", "lvItem"))
            ' The entry balances as generated: 500 + 400 debited against 900 credited.
            Assert.Equal("0,00", l.Texto("frmContabilizacao", "txtDiferenca"))

            ' A one-sided extra line unbalances the entry: saving is refused and the rows stay.
            l.Chamar("frmContabilizacao", "LocalizarConta", 6) : l.Sincronizar("frmContabilizacao")
            l.Definir("frmContabilizacao", "cmbFlag", "D")
            l.Definir("frmContabilizacao", "txtValor", "10,00")
            l.Clicar("frmContabilizacao", "btnAdicionar") : l.Sincronizar("frmContabilizacao")
            ' The one-sided debit of 10 shows up as a difference of 10,00.
            Assert.Equal("10,00", l.Texto("frmContabilizacao", "txtDiferenca"))
            ClicarEResponder(l, "frmContabilizacao", "BttSalvar")
            ' Still the three saved rows, so the refused save wrote nothing.
            Assert.Equal("3", Valor("select count(*) from contabilidade where Tabela = 1 and IdTabela = ?", id))

            ' Balanced by a credit of 10, it is saved.
            l.Chamar("frmContabilizacao", "LocalizarConta", 10) : l.Sincronizar("frmContabilizacao")
            l.Definir("frmContabilizacao", "cmbFlag", "C")
            l.Definir("frmContabilizacao", "txtValor", "10,00")
            l.Clicar("frmContabilizacao", "btnAdicionar") : l.Sincronizar("frmContabilizacao")
            Assert.Equal("Salvo.", ClicarEResponder(l, "frmContabilizacao", "BttSalvar"))
            ' The three original rows plus the two added lines.
            Assert.Equal("5", Valor("select count(*) from contabilidade where Tabela = 1 and IdTabela = ?", id))
            ' Credits are now 900 + 10 = 910, matching the 910 of debits.
            Assert.Equal("910.00", Valor("select sum(Valor) from contabilidade where Tabela = 1 and IdTabela = ? and Flag = 'C'", id))
        End Using
    End Sub

End Class
