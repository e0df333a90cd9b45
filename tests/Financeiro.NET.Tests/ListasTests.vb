' The lists of Movimentação (a Pagar, a Receber, Pagas, a Contabilizar, Adiantamentos, Conciliação
' de Contratos), each opened from frmPrincipal's menu and searched again and again with other
' filters, as a user does; and an error inside one of them, which the program shows and survives.
Imports Modulos

<Collection("Programa")>
Public Class ListasTests

    Private Shared Function Executar(sql As String, ParamArray valores() As Object) As Integer
        Assert.True(classMySQL.ExecutarParametros(sql, valores), sql)
        Return CInt(classPrincipal.GetLastInsertID(Split(Split(sql, "INTO ")(1), " ")(0)))
    End Function

    Private Shared Function Valor(sql As String, ParamArray valores() As Object) As String
        Dim rs As New ADODB.Recordset
        Assert.True(classMySQL.ConsultarParametros(sql, rs, valores))
        Return Convert.ToString(rs.Fields(0).Value)
    End Function

    ''' <summary>n payables of today under document doc, each with one open instalment, one cost-centre
    ''' line, an advance and a payment line (all in one payment of document doc); and n receivables
    ''' with one open instalment each.</summary>
    Private Shared Sub Lancamentos(doc As String, n As Integer)
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Dim pagamento As Integer = Executar("INSERT INTO outros (Documento, Data, Favorecido, ValorTotal, Finalizado) VALUES (?, CURDATE(), 1, ?, 'S')", doc, 10 * n)
            For i As Integer = 1 To n
                Dim id As Integer = Executar("INSERT INTO pagar (NumeroDocumento, DataLancamento, Fornecedor, Descricao, ValorDocumento) VALUES (?, CURDATE(), 1, 'LISTA', 10)", doc)
                Executar("INSERT INTO vencimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar, ValorSemAcres, Status) VALUES (?, CURDATE(), ?, 10, 10, 10, 10, 'Aprovado')", id, doc & "/" & i)
                Executar("INSERT INTO pagarcentrocusto (IdLancamento, IdCentroCusto, ValorCentroCusto) VALUES (?, 1, 10)", id)
                Executar("INSERT INTO vencimentosbaixa (IdLancamentos, IdOutros, ValorBaixa, DataBaixa) VALUES (?, ?, 10, CURDATE())", id, pagamento)
                Executar("INSERT INTO adiantamento (IdLancamento, NumeroDocumento, Descricao, ValorDocumento, Fornecedor) VALUES (?, ?, 'LISTA', 10, 1)", id, doc)
                Dim receber As Integer = Executar("INSERT INTO receber (NumeroDocumento, DataLancamento, Fornecedor, Descricao, ValorDocumento) VALUES (?, CURDATE(), 1, 'LISTA', 10)", doc)
                Executar("INSERT INTO recebimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar) VALUES (?, CURDATE(), ?, 10, 10, 10)", receber, doc & "/" & i)
            Next
        Finally
            classMySQL.Desconectar()
        End Try
    End Sub

    ''' <summary>Payables of doc that the list "a Contabilizar" offers: those no accounting row names.</summary>
    Private Shared Function NaoContabilizados(doc As String) As Integer
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Return CInt(Valor("SELECT COUNT(*) FROM pagar WHERE NumeroDocumento = ? AND IdLancamento NOT IN (SELECT idtabela FROM contabilidade)", doc))
        Finally
            classMySQL.Desconectar()
        End Try
    End Function

    Private Shared Function Abrir(programa As ProgramaDeTeste, menu As String, form As String) As ControleDosLancamentos
        programa.EntrarEEsperar("admin", "admin")
        Dim l = programa.Criar(Of ControleDosLancamentos)()
        l.AbrirMenu(menu)
        ProgramaDeTeste.Esperar(Function() l.Aberta(form), form & " não abriu")
        l.Sincronizar(form)
        l.Responder()
        Return l
    End Function

    ''' <summary>Searches by document doc and checks the list shows exactly esperadas rows, all of doc.</summary>
    Private Shared Sub Pesquisar(programa As ProgramaDeTeste, l As ControleDosLancamentos, form As String, lista As String, botao As String, doc As String, esperadas As Integer)
        l.Definir(form, "txtNumeroDocumento", doc)
        programa.Criar(Of ControleDasTelas)().ClicarEEsperar(form, botao)
        l.Sincronizar(form)
        Dim linhas As String() = l.Linhas(form, lista)
        Assert.Equal(esperadas, linhas.Length)
        Assert.All(linhas, Sub(linha) Assert.Contains(doc, linha))
    End Sub

    ''' <summary>A second and a third search show exactly the rows of the last filter, and one that finds
    ''' nothing empties the list and its total (when given). A list its Load fills (cheiaAoAbrir) is searched
    ''' once those rows are in.</summary>
    Private Shared Sub Lista(menu As String, form As String, lista As String, cheiaAoAbrir As Boolean, Optional botao As String = "btPesquisar", Optional contabil As Boolean = False, Optional total As String = Nothing)
        Dim a As String = "LA" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Dim b As String = "LB" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Lancamentos(a, 2)
        Lancamentos(b, 3)
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, menu, form)
            If cheiaAoAbrir Then
                ' Load's rows come in while the window is already on screen: wait until they stop.
                Dim anterior As Integer = -1
                ProgramaDeTeste.Esperar(Function()
                                            Dim agora As Integer = l.Linhas(form, lista).Length
                                            Dim parou As Boolean = agora > 0 AndAlso agora = anterior
                                            anterior = agora
                                            Threading.Thread.Sleep(500)
                                            Return parou
                                        End Function, form & " não se preencheu ao abrir")
            End If
            If form = "frmConciliacaoContratos" Then
                l.Definir(form, "dtpInicial", Today.ToString("dd/MM/yyyy"))
                l.Definir(form, "dtpFinal", Today.ToString("dd/MM/yyyy"))
            End If
            Pesquisar(programa, l, form, lista, botao, a, If(contabil, NaoContabilizados(a), 2))
            Pesquisar(programa, l, form, lista, botao, b, If(contabil, NaoContabilizados(b), 3))
            Pesquisar(programa, l, form, lista, botao, a, If(contabil, NaoContabilizados(a), 2))
            If total IsNot Nothing Then Assert.Equal("20,00", l.Texto(form, total))
            Pesquisar(programa, l, form, lista, botao, "LZ" & Guid.NewGuid().ToString("N").Substring(0, 10), 0)
            If total IsNot Nothing Then Assert.Equal("0,00", l.Texto(form, total))
        End Using
    End Sub

    ''' <summary>Types 31/02/2026 into both period boxes and clicks btPesquisar with the mouse, as the user does (an
    ''' error then leaves the click's handler), until a message box is shown or the program ends.</summary>
    Private Shared Sub PesquisarComDataErrada(programa As ProgramaDeTeste, l As ControleDosLancamentos, form As String)
        l.Definir(form, "txtDt_inicio", "31/02/2026")
        l.Definir(form, "txtDt_fim", "31/02/2026")
        Dim ponto As String = programa.Criar(Of ControleDasTelas)().NaTela(form, "btPesquisar")
        Process.Start("xdotool", "mousemove " & ponto & " click 1").WaitForExit()
        ProgramaDeTeste.Esperar(Function()
                                    l.Responder()
                                    Return l.Mensagens().Length > 0 OrElse programa.Terminou()
                                End Function, "a data errada não teve resposta")
    End Sub

    <Fact>
    Public Sub ListaAPagarMostraSoAsParcelasDaUltimaPesquisa()
        Lista("PesquisaLançamentoToolStripMenuItem", "frmContasPagar", "lvListaContasPagar", True, total:="lblTotalPagar")
    End Sub

    <Fact>
    Public Sub ListaAReceberMostraSoAsParcelasDaUltimaPesquisaEAvisaDaDataErrada()
        Lista("PesquisaLançÀReceberToolStripMenuItem", "frmContasReceber", "lvListaContasReceber", True, total:="lblTotalReceber")

        ' A date that does not exist: the screen says so, and no error reaches the program.
        Using programa As New ProgramaDeTeste()
            Dim form As String = "frmContasReceber"
            Dim l = Abrir(programa, "PesquisaLançÀReceberToolStripMenuItem", form)
            PesquisarComDataErrada(programa, l, form)
            Assert.Equal({"App"}, l.Mensagens())
        End Using
    End Sub

    <Fact>
    Public Sub ListaAContabilizarMostraSoOsLancamentosDaUltimaPesquisa()
        Lista("AContabilToolStripMenuItem", "frmContasContabil", "lvListaContasContabil", True, contabil:=True)
    End Sub

    <Fact>
    Public Sub ListaDeAdiantamentosMostraSoOsDaUltimaPesquisa()
        Lista("ListaDeAdiantamentosToolStripMenuItem", "frmAdiantamento", "lvListaContasPagar", True, "btnPesquisa")
    End Sub

    <Fact>
    Public Sub ConciliacaoDeContratosMostraSoOsLancamentosDaUltimaPesquisa()
        Lista("ConciliaçãoDeContratoToolStripMenuItem", "frmConciliacaoContratos", "lvListaConciliacaoContratos", False)
    End Sub

    <Fact>
    Public Sub ListaPagasMostraSoOsPagamentosDaUltimaPesquisaEUmaDataErradaNaoFechaOPrograma()
        Lista("PagasListagemToolStripMenuItem", "frmPesquisaPagamentos", "lvListaPagamentos", False)

        ' A date that does not exist: the program shows the error and goes on.
        Dim doc As String = "LC" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Lancamentos(doc, 2)
        Using programa As New ProgramaDeTeste()
            Dim form As String = "frmPesquisaPagamentos"
            Dim l = Abrir(programa, "PagasListagemToolStripMenuItem", form)
            PesquisarComDataErrada(programa, l, form)
            Assert.False(programa.Terminou(), "o programa terminou com o erro")
            Assert.Equal({"Erro"}, l.Mensagens())
            Assert.True(l.Aberta("frmPrincipal"))
            ' The screen still answers a right search.
            l.Definir(form, "txtDt_inicio", Today.ToString("dd/MM/yyyy"))
            l.Definir(form, "txtDt_fim", Today.ToString("dd/MM/yyyy"))
            Pesquisar(programa, l, form, "lvListaPagamentos", "btPesquisar", doc, 2)
        End Using
    End Sub

End Class
