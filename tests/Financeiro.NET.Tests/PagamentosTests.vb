' Pagamento (F3), Recebimento (F6) and the supervisor check (frmLoginAcesso), driven from
' frmPrincipal as a user does, against the seeded MariaDB; each test makes its own open
' payables/receivables.
Imports Modulos

''' <summary>
''' The xUnit collection "Programa" keeps these tests from running in parallel with other tests of
''' that collection, which matters because they share one database and drive one program window.
''' </summary>
<Collection("Programa")>
Public Class PagamentosTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test opens its own connection to the
    ''' MariaDB on port 3307, and Dispose closes it. A failed connection fails the test before any
    ''' screen opens.
    ''' </summary>
    Public Sub New()
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        classMySQL.Desconectar()
    End Sub

    ''' <summary>
    ''' Runs a parameterized query and returns each row as its fields joined by "|". Values are
    ''' converted with the invariant culture, so database decimals come back as "100.00", while the
    ''' screen texts asserted elsewhere use a comma, as in "315,00". A query with no rows gives an
    ''' empty list.
    ''' </summary>
    Private Shared Function Linhas(sql As String, ParamArray valores() As Object) As List(Of String)
        Dim rs As New ADODB.Recordset
        Dim lista As New List(Of String)
        Assert.True(classMySQL.ConsultarParametros(sql, rs, valores))
        Do While Not rs.EOF
            Dim campos As New List(Of String)
            For i As Integer = 0 To rs.Fields.Count - 1
                campos.Add(Convert.ToString(rs.Fields(i).Value, Globalization.CultureInfo.InvariantCulture))
            Next
            lista.Add(String.Join("|", campos))
            rs.MoveNext()
        Loop
        rs.Close()
        Return lista
    End Function

    ''' <summary>A lançamento (pagar or receber) of supplier 1 with its instalments: {valor sem acréscimo, juro, desconto}.</summary>
    Private Shared Function NovoLancamento(receber As Boolean, ParamArray parcelas()() As Double) As Integer
        ' One flag picks both tables: the header goes to pagar or receber, and the instalments go
        ' to vencimentos or recebimentos.
        Dim tabela As String = If(receber, "receber", "pagar")
        Dim tabelaVenc As String = If(receber, "recebimentos", "vencimentos")
        ' The header's ValorDocumento is the sum of the instalments' values without acréscimo. For
        ' {100,0,0} and {150,0,0} it is 250.
        Assert.True(classMySQL.ExecutarParametros("INSERT INTO " & tabela & " (NumeroDocumento, DataLancamento, Fornecedor, Descricao, ValorDocumento, Finalizado) VALUES ('NF TESTE', CURDATE(), 1, 'TESTE', ?, 'N')", parcelas.Sum(Function(p) p(0))))
        ' The new header's id links the instalments below and is what the tests type into
        ' txtIdLan.
        Dim id As Integer = CInt(classPrincipal.GetLastInsertID(tabela))
        For n As Integer = 0 To parcelas.Length - 1
            Dim p As Double() = parcelas(n)
            ' Each instalment is due today, is open and approved, and is numbered "NF TESTE/1",
            ' "NF TESTE/2", and so on. ValorPagar is valor + juro − desconto, so {200, 20, 5}
            ' stores 215, while ValorDocumento and ValorTotal keep 200.
            Assert.True(classMySQL.ExecutarParametros("INSERT INTO " & tabelaVenc & " (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Juro, Desconto, Pago, Finalizado, Status) VALUES (?, CURDATE(), ?, ?, ?, ?, ?, ?, ?, 'N', 'N', 'Aprovado')",
                                                      id, "NF TESTE/" & (n + 1), p(0), p(0), p(0) + p(1) - p(2), p(0), p(1), p(2)))
        Next
        Return id
    End Function

    ''' <summary>
    ''' Logs in as admin and then answers whatever dialog the start-up left open, after a one-second
    ''' pause to let it appear.
    ''' </summary>
    Private Shared Function Entrar() As ProgramaDeTeste
        Dim programa As New ProgramaDeTeste()
        Dim c = programa.Controle
        programa.EntrarEEsperar("admin", "admin")
        Threading.Thread.Sleep(1000)
        c.Responder()
        Return programa
    End Function

    ''' <summary>
    ''' Polls until a message with this title has been seen, answering dialogs on each pass so that
    ''' a pending box cannot block the screen. On timeout it rethrows with every message that did
    ''' arrive, to show what came instead.
    ''' </summary>
    Private Shared Sub EsperarMensagem(c As ControleDoPrograma, titulo As String)
        Try
            ProgramaDeTeste.Esperar(Function()
                                        c.Responder()
                                        Return c.Mensagens().Contains(titulo)
                                    End Function, "não apareceu a mensagem " & titulo)
        Catch ex As TimeoutException
            Throw New TimeoutException(ex.Message & " (vieram: " & String.Join("; ", c.Mensagens()) & ")")
        End Try
    End Sub

    ''' <summary>Opens the screen by its key and chooses the payment type (transferência) once Load has filled the types.</summary>
    Private Shared Sub Abrir(c As ControleDoPrograma, tela As String, tecla As Keys)
        ' The key is sent to frmPrincipal, as a user would press it, and then the test waits for
        ' the screen to be open.
        c.Tecla("frmPrincipal", "", tecla)
        ProgramaDeTeste.Esperar(Function() c.Aberta(tela), tela & " não abriu")
        ' Typing "003" is retried until the combo shows it, because before Load fills the payment
        ' types the typed text does not stick.
        ProgramaDeTeste.Esperar(Function()
                                    c.Digitar(tela, "cmbTipoPagamento", "003")
                                    Return c.Texto(tela, "cmbTipoPagamento").StartsWith("003")
                                End Function, "os tipos de pagamento não carregaram")
    End Sub

    ''' <summary>Opens the screen by its key, fills the header (transferência, conta corrente 1) and adds the first open instalment of each lançamento.</summary>
    Private Shared Sub Preencher(c As ControleDoPrograma, tela As String, tecla As Keys, lancamentos As Integer())
        ' The header must be filled before the instalments are added; the save test further down
        ' shows that saving without a conta corrente is refused.
        Abrir(c, tela, tecla)
        ' Calls the screen's own LocalizarContaCorrente with 1 instead of going through a search
        ' dialog.
        c.Chamar(tela, "LocalizarContaCorrente", 1)
        For Each id As Integer In lancamentos
            ' Enter on txtIdLan looks up the lançamento. A non-empty txtIdVenc shows that an open
            ' instalment was loaded, so only the first open one of each lançamento is added.
            c.Digitar(tela, "txtIdLan", CStr(id))
            c.Tecla(tela, "txtIdLan", Keys.Enter)
            ProgramaDeTeste.Esperar(Function() c.Texto(tela, "txtIdVenc") <> "", "o lançamento " & id & " não foi achado")
            c.Clicar(tela, "btnAdicionar")
            ' List rows begin with the lançamento id padded to five digits and a "|", so
            ' lançamento 42 is matched as "00042|".
            ProgramaDeTeste.Esperar(Function() c.Itens(tela).Any(Function(i) i.StartsWith(Format(id, "00000") & "|")), "o lançamento " & id & " não entrou na lista")
        Next
    End Sub

    ''' <summary>Saves the payment or receipt on screen once more and waits for its second "Salvo.".</summary>
    Private Shared Sub SalvarDeNovo(c As ControleDoPrograma, tela As String)
        ' Waits for exactly two "Salvo." messages, so it relies on the first save of the same
        ' session having already shown one.
        c.Clicar(tela, "BttSalvar")
        ProgramaDeTeste.Esperar(Function()
                                    c.Responder()
                                    Return c.Mensagens().Count(Function(m) m = "Salvo.") = 2
                                End Function, tela & " não salvou de novo")
    End Sub

    <Fact>
    Public Sub PagamentoDeParcelasBaixaAcheSeDeNovoEExcluirReabre()
        ' a has two instalments of 100 and 150. b has one of 200 with juro 20 and desconto 5, so
        ' 215 is due.
        Dim a As Integer = NovoLancamento(False, {100, 0, 0}, {150, 0, 0})
        Dim b As Integer = NovoLancamento(False, {200, 20, 5})
        Using programa As ProgramaDeTeste = Entrar()
            Dim c = programa.Controle
            Preencher(c, "frmPagamento", Keys.F3, {a, b})
            ' 315 is a's first instalment (100) plus b's 215. a's second instalment is not on the
            ' screen.
            Assert.Equal("315,00", c.Texto("frmPagamento", "txtValorTotPagto"))
            c.Clicar("frmPagamento", "BttSalvar")
            EsperarMensagem(c, "Salvo.")

            ' a was inserted before b, so ordering by IdLancamentos puts a's baixa first. Both
            ' rows carry the same payment id, which is read from the first row.
            Dim baixas = Linhas("SELECT IdOutros, IdLancamentos, ValorBaixa, Tipo FROM vencimentosbaixa WHERE IdLancamentos IN (?, ?) ORDER BY IdLancamentos", a, b)
            Assert.Equal(2, baixas.Count)
            Dim idPagto As Integer = CInt(baixas(0).Split("|"c)(0))
            ' Tipo 5 marks payment baixas, and it matches Tabela = 5 in contabilidade. Each baixa
            ' equals the amount actually paid for that instalment.
            Assert.Equal({idPagto & "|" & a & "|100.00|5", idPagto & "|" & b & "|215.00|5"}, baixas)
            Assert.Equal({"1|315.00|S|N"}, Linhas("SELECT Favorecido, ValorTotal, Finalizado, Simples FROM outros WHERE IdOutro = ?", idPagto))
            ' Rows in IdVencimentos order: a/1 is paid, a/2 is still open, b/1 is paid.
            Assert.Equal({"S|S", "N|N", "S|S"}, Linhas("SELECT Pago, Finalizado FROM vencimentos WHERE IdLancamentos IN (?, ?) ORDER BY IdVencimentos", a, b))
            ' The accounting entry: juro and desconto on their own accounts, the supplier debited
            ' with what balances them, the bank credited with the amount paid.
            Assert.Equal({"D|2.1.1.01.0001|100.00", "C|1.1.1.02.0001|100.00",
                          "D|3.1.1.01.0001|20.00", "C|4.1.1.01.0001|5.00", "D|2.1.1.01.0001|200.00", "C|1.1.1.02.0001|215.00"},
                         Linhas("SELECT Flag, ContaContabil, Valor FROM contabilidade WHERE Tabela = 5 AND IdTabela = ? ORDER BY Id", idPagto))
            ' Lista de Pagas finds the payment (made now, at this time of day) in a period that ends today.
            Dim l = programa.Criar(Of ControleDosLancamentos)()
            ' Lista de Pagas is opened from its menu item through a second controller on the same
            ' program.
            l.AbrirMenu("PagasListagemToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() l.Aberta("frmPesquisaPagamentos"), "Lista de Pagas não abriu")
            ' Start and end are both today, so the payment made moments ago must fall inside a
            ' period that ends today.
            l.Definir("frmPesquisaPagamentos", "txtDt_inicio", Today.ToString("dd/MM/yyyy"))
            l.Definir("frmPesquisaPagamentos", "txtDt_fim", Today.ToString("dd/MM/yyyy"))
            l.Definir("frmPesquisaPagamentos", "txtNumLancto", CStr(a))
            ' The search is clicked through ControleDasTelas, which waits for the click to finish
            ' before the grid is read.
            programa.Criar(Of ControleDasTelas)().ClicarEEsperar("frmPesquisaPagamentos", "btPesquisar")
            Assert.Equal(1, l.Linhas("frmPesquisaPagamentos", "lvListaPagamentos").Length)

            ' Loads the saved payment back onto the screen by its id, with the same routine the
            ' screen itself uses.
            c.Chamar("frmPagamento", "LocalizarPagto", idPagto)
            Assert.Equal(Format(idPagto, "00000"), c.Texto("frmPagamento", "txtCodigoPrincipal"))
            Assert.Equal("00001", c.Texto("frmPagamento", "txtCodFavorecido"))
            Assert.Equal("315,00", c.Texto("frmPagamento", "txtValorTotPagto"))
            Assert.Equal({Format(a, "00000"), Format(b, "00000")}, c.Itens("frmPagamento").Select(Function(i) i.Split("|"c)(0)).ToArray())
            ' Saved again, the payment settles only the instalments it lists: a's second stays open.
            SalvarDeNovo(c, "frmPagamento")
            Assert.Equal({"S|S", "N|N", "S|S"}, Linhas("SELECT Pago, Finalizado FROM vencimentos WHERE IdLancamentos IN (?, ?) ORDER BY IdVencimentos", a, b))
            ' Loaded again so that the deletion acts on the payment just saved once more.
            c.Chamar("frmPagamento", "LocalizarPagto", idPagto)

            c.Clicar("frmPagamento", "BttExcluir")
            ' Waits until the confirmation box is there and answers yes to it.
            ProgramaDeTeste.Esperar(Function() c.ResponderSim(), "a exclusão não pediu confirmação")
            ' Deletion is confirmed by polling the database, answering any message the screen
            ' shows meanwhile.
            ProgramaDeTeste.Esperar(Function()
                                        c.Responder()
                                        Return Linhas("SELECT IdOutro FROM outros WHERE IdOutro = ?", idPagto).Count = 0
                                    End Function, "o pagamento não foi excluído")
            ' Deleting reopens every instalment, including b/1 and a/1, which this payment had
            ' settled.
            Assert.Equal({"N|N", "N|N", "N|N"}, Linhas("SELECT Pago, Finalizado FROM vencimentos WHERE IdLancamentos IN (?, ?) ORDER BY IdVencimentos", a, b))
            Assert.Empty(Linhas("SELECT IdBaixa FROM vencimentosbaixa WHERE IdOutros = ?", idPagto))
            Assert.Empty(Linhas("SELECT Id FROM contabilidade WHERE Tabela = 5 AND IdTabela = ?", idPagto))
        End Using
    End Sub

    <Fact>
    Public Sub RecebimentoDeParcelasBaixaAcheSeDeNovoEExcluirReabre()
        ' Receivables mirror the payables test: a is 300 + 300, and b is 100 with juro 10 and
        ' desconto 4, so 106 is due.
        Dim a As Integer = NovoLancamento(True, {300, 0, 0}, {300, 0, 0})
        Dim b As Integer = NovoLancamento(True, {100, 10, 4})
        Using programa As ProgramaDeTeste = Entrar()
            Dim c = programa.Controle
            Preencher(c, "frmRecebimento", Keys.F6, {a, b})
            ' 406 is a's first instalment (300) plus b's 106.
            Assert.Equal("406,00", c.Texto("frmRecebimento", "txtValorTotPagto"))
            c.Clicar("frmRecebimento", "BttSalvar")
            EsperarMensagem(c, "Salvo.")

            Dim baixas = Linhas("SELECT IdOutros, IdLancamentos, ValorBaixa, Tipo FROM recebimentosbaixa WHERE IdLancamentos IN (?, ?) ORDER BY IdLancamentos", a, b)
            Assert.Equal(2, baixas.Count)
            Dim idReceb As Integer = CInt(baixas(0).Split("|"c)(0))
            ' Tipo 6 marks receipt baixas and matches Tabela = 6 in contabilidade. The receipt
            ' itself lives in outras, not outros.
            Assert.Equal({idReceb & "|" & a & "|300.00|6", idReceb & "|" & b & "|106.00|6"}, baixas)
            Assert.Equal({"1|406.00|S|N"}, Linhas("SELECT Favorecido, ValorTotal, Finalizado, Simples FROM outras WHERE IdOutra = ?", idReceb))
            Assert.Equal({"S|S", "N|N", "S|S"}, Linhas("SELECT Pago, Finalizado FROM recebimentos WHERE IdLancamentos IN (?, ?) ORDER BY IdVencimentos", a, b))
            ' Debit and credit are the reverse of the payment's: the supplier account is credited
            ' and the bank debited. Juro and desconto also use other accounts.
            Assert.Equal({"C|2.1.1.01.0001|300.00", "D|1.1.1.02.0001|300.00",
                          "C|4.1.1.01.0002|10.00", "D|3.1.1.01.0003|4.00", "C|2.1.1.01.0001|100.00", "D|1.1.1.02.0001|106.00"},
                         Linhas("SELECT Flag, ContaContabil, Valor FROM contabilidade WHERE Tabela = 6 AND IdTabela = ? ORDER BY Id", idReceb))

            ' Here the receipt is found by typing its code in txtCodigoPesquisa, and the test
            ' waits until both listed instalments are loaded.
            c.Digitar("frmRecebimento", "txtCodigoPesquisa", CStr(idReceb))
            c.Tecla("frmRecebimento", "txtCodigoPesquisa", Keys.Enter)
            ProgramaDeTeste.Esperar(Function() c.Itens("frmRecebimento").Length = 2, "o recebimento não foi achado pelo código")
            Assert.Equal(Format(idReceb, "00000"), c.Texto("frmRecebimento", "txtCodigoPrincipal"))
            SalvarDeNovo(c, "frmRecebimento")
            Assert.Equal({"S|S", "N|N", "S|S"}, Linhas("SELECT Pago, Finalizado FROM recebimentos WHERE IdLancamentos IN (?, ?) ORDER BY IdVencimentos", a, b))
            ' Searched again so that the deletion acts on the receipt just saved once more.
            c.Digitar("frmRecebimento", "txtCodigoPesquisa", CStr(idReceb))
            c.Tecla("frmRecebimento", "txtCodigoPesquisa", Keys.Enter)
            ProgramaDeTeste.Esperar(Function() c.Itens("frmRecebimento").Length = 2, "o recebimento não foi achado de novo")

            c.Clicar("frmRecebimento", "BttExcluir")
            ProgramaDeTeste.Esperar(Function() c.ResponderSim(), "a exclusão não pediu confirmação")
            ProgramaDeTeste.Esperar(Function()
                                        c.Responder()
                                        Return Linhas("SELECT IdOutra FROM outras WHERE IdOutra = ?", idReceb).Count = 0
                                    End Function, "o recebimento não foi excluído")
            Assert.Equal({"N|N", "N|N", "N|N"}, Linhas("SELECT Pago, Finalizado FROM recebimentos WHERE IdLancamentos IN (?, ?) ORDER BY IdVencimentos", a, b))
            Assert.Empty(Linhas("SELECT IdBaixa FROM recebimentosbaixa WHERE IdOutros = ?", idReceb))
            Assert.Empty(Linhas("SELECT Id FROM contabilidade WHERE Tabela = 6 AND IdTabela = ?", idReceb))
        End Using
    End Sub

    <Fact>
    Public Sub PagamentoParcialFechaAParcelaNoValorPagoEAbreOResto()
        ' A single open instalment of 100 is paid only in part.
        Dim a As Integer = NovoLancamento(False, {100, 0, 0})
        Using programa As ProgramaDeTeste = Entrar()
            Dim c = programa.Controle
            Abrir(c, "frmPagamento", Keys.F3)
            c.Chamar("frmPagamento", "LocalizarContaCorrente", 1)
            c.Digitar("frmPagamento", "txtIdLan", CStr(a))
            c.Tecla("frmPagamento", "txtIdLan", Keys.Enter)
            ProgramaDeTeste.Esperar(Function() c.Texto("frmPagamento", "txtIdVenc") <> "", "o lançamento não foi achado")
            ' The amount typed before adding replaces the full 100, with a comma as the decimal
            ' sign.
            c.Digitar("frmPagamento", "txtValorPagto", "60,00")
            c.Clicar("frmPagamento", "btnAdicionar")
            ProgramaDeTeste.Esperar(Function() c.Itens("frmPagamento").Length = 1, "a parcela não entrou na lista")
            c.Clicar("frmPagamento", "BttSalvar")
            EsperarMensagem(c, "Salvo.")

            ' The instalment is closed at the 60 paid with Tipo 0, and a new open instalment for
            ' the remaining 40 (100 − 60) is created with Tipo 31.
            Assert.Equal({"60.00|S|S|0", "40.00|N|N|31"}, Linhas("SELECT ValorPagar, Pago, Finalizado, Tipo FROM vencimentos WHERE IdLancamentos = ? ORDER BY IdVencimentos", a))
            ' The header stays unfinished while the 40 remains open.
            Assert.Equal({"N"}, Linhas("SELECT Finalizado FROM pagar WHERE IdLancamento = ?", a))
        End Using
    End Sub

    <Fact>
    Public Sub SalvarSemContaCorrenteRecusaComAMensagemDaTela()
        Using programa As ProgramaDeTeste = Entrar()
            Dim c = programa.Controle
            ' Counting all outros rows assumes no other test inserts at the same time, which the
            ' collection attribute provides.
            Dim antes As Integer = Linhas("SELECT IdOutro FROM outros").Count
            ' Only the payment type is chosen; the conta corrente is left empty.
            Abrir(c, "frmPagamento", Keys.F3)
            c.Clicar("frmPagamento", "BttSalvar")
            EsperarMensagem(c, "Informação requerida")
            ' The refusal must leave the outros table unchanged.
            Assert.Equal(antes, Linhas("SELECT IdOutro FROM outros").Count)
        End Using
    End Sub

    <Fact>
    Public Sub AcessoRestritoSoParaOSupervisor()
        Using programa As ProgramaDeTeste = Entrar()
            Dim c = programa.Controle
            ' frmContasPagar is opened from its menu item, and its delete button asks for a
            ' supervisor.
            c.Clicar("frmPrincipal", "PesquisaLançamentoToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() c.Aberta("frmContasPagar"), "frmContasPagar não abriu")

            ' Each entry holds a user, a password and the expected AcessoRestrito written as
            ' "True" or "False". maria must be refused and supervisor accepted.
            For Each usuario As String() In {New String() {"maria", "maria123", "False"}, New String() {"supervisor", "super123", "True"}}
                c.Clicar("frmContasPagar", "BttExcluir")
                ProgramaDeTeste.Esperar(Function() c.ResponderSim(), "a exclusão não pediu confirmação")
                ProgramaDeTeste.Esperar(Function() c.Aberta("frmLoginAcesso"), "frmLoginAcesso não abriu")
                ' The message count before logging in lets the check below tell whether a new
                ' message appeared.
                Dim mensagens As Integer = c.Mensagens().Length
                c.Digitar("frmLoginAcesso", "txtUsuario", usuario(0))
                c.Digitar("frmLoginAcesso", "txtSenha", usuario(1))
                c.Clicar("frmLoginAcesso", "btOK")
                ProgramaDeTeste.Esperar(Function() Not c.Aberta("frmLoginAcesso"), "frmLoginAcesso não fechou")
                ' A short pause lets any refusal message appear before it is answered.
                Threading.Thread.Sleep(500)
                c.Responder()
                ' AcessoRestrito is compared as text with the expected "True" or "False".
                Assert.Equal(usuario(2), c.AcessoRestrito().ToString())
                ' Only the refusal tells the user "Acesso negado !".
                Assert.Equal(usuario(2) = "False", c.Mensagens().Length > mensagens)
            Next
        End Using
    End Sub

End Class
