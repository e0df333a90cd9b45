' Cadastros > Centro de Custos opened from frmPrincipal's menu: a centre ticked by its label for
' payables only is offered by Lançamento a Pagar's cost-centre search and not by Lançamento a
' Receber's; and the read-only profile can save none.
Imports Modulos

''' <summary>
''' The "Programa" collection makes xUnit run these tests one at a time, since they drive the same
''' kind of program and share its database.
''' </summary>
<Collection("Programa")>
Public Class CentroCustoTests

    ''' <summary>
    ''' Opens a fresh connection for each query and returns the first column of the first row as
    ''' text, using the current culture. The connection is closed in Finally even when an Assert
    ''' inside fails.
    ''' </summary>
    Private Shared Function Valor(sql As String, ParamArray valores() As Object) As String
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Dim rs As New ADODB.Recordset
            Assert.True(classMySQL.ConsultarParametros(sql, rs, valores))
            ' An empty string for no rows lets a missing centre show up as a mismatch in the
            ' caller's Assert.Equal, not as an exception.
            If rs.RecordCount = 0 Then Return ""
            Return Convert.ToString(rs.Fields(0).Value)
        Finally
            classMySQL.Desconectar()
        End Try
    End Function

    ''' <summary>How many centres the screen's cost-centre search button offers for the filter.</summary>
    Private Shared Function Oferecidos(l As ControleDosLancamentos, telas As ControleDasTelas, menu As String, form As String, filtro As String) As String
        ' AbrirMenu only posts the click, so the wait is needed. Carregada holds off until the
        ' screen's Load has filled cbTipoDocumento.
        l.AbrirMenu(menu)
        ProgramaDeTeste.Esperar(Function() l.Carregada(form), form & " não abriu")
        l.Clicar(form, "btPesqCentroCusto")
        ProgramaDeTeste.Esperar(Function() l.Aberta("frmPesquisaSimples"), "a pesquisa de centros de custo não abriu")
        ' The filter is the centre's unique description, so the count is "1" when the screen
        ' offers the centre and "0" when it does not.
        l.Definir("frmPesquisaSimples", "txtFiltro", filtro)
        telas.ClicarEEsperar("frmPesquisaSimples", "btPesquisar")
        ' For a ListView, Texto returns its row count, not its text.
        Dim quantos As String = l.Texto("frmPesquisaSimples", "lvResultado")
        l.Clicar("frmPesquisaSimples", "btFechar")
        ' The search window is closed and awaited so the next screen's search is not confused with
        ' this one.
        ProgramaDeTeste.Esperar(Function() Not l.Aberta("frmPesquisaSimples"), "a pesquisa não fechou")
        Return quantos
    End Function

    <Fact>
    Public Sub CentroSoDoPagarEOferecidoNoLancamentoAPagarENaoNoAReceber()
        ' Eight random hex characters make the description unique to this run, so queries and
        ' searches by it match only this centre.
        Dim descricao As String = "TESTE CC " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Dim form As String = "frmCadastroCentroCusto"
        Using programa As New ProgramaDeTeste()
            programa.EntrarEEsperar("admin", "admin")
            Dim l = programa.Criar(Of ControleDosLancamentos)()
            Dim telas = programa.Criar(Of ControleDasTelas)()
            l.AbrirMenu("CentroDeCustosToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() l.Aberta(form), form & " não abriu")
            l.Clicar(form, "btNovo") : l.Sincronizar(form)
            ' The code comes from the clock. For example, ticks ending in …4567 give 4567 Mod 10 =
            ' 7 and 456 Mod 1000 = 456, so the code is "9.97.456".
            l.Definir(form, "txtCodigoString", "9.9" & (DateTime.Now.Ticks Mod 10) & "." & (DateTime.Now.Ticks \ 10 Mod 1000).ToString("000"))
            l.Definir(form, "txtDescricao", descricao)
            ' The account search's pick, found for the company offered first at login.
            l.Chamar(form, "LocalizarConta", 1007) : l.Sincronizar(form)
            Assert.Equal("3.1.1.02.0001", l.Texto(form, "txtConta"))
            ' Marcar finds check boxes by the label the user reads, so these texts must match the
            ' screen exactly.
            telas.Marcar(form, "Só Lanc. Pagar", True)
            telas.Marcar(form, "Só Lacto Receber", False)
            l.Clicar(form, "btSalvar")
            ' Each pass closes any message box on screen and records its caption, so Mensagens
            ' ends up with the captions in order.
            ProgramaDeTeste.Esperar(Function()
                                        l.Responder()
                                        Return l.Mensagens().Length > 0
                                    End Function, "salvar não mostrou mensagem")
            Assert.Equal({"Salvo."}, l.Mensagens())
            ' The stored flags are entrada 0 and saida 1, matching the two boxes ticked above.
            Assert.Equal("0|1", Valor("SELECT CONCAT(entrada, '|', saida) FROM centro_custo WHERE descricao = ?", descricao))

            Assert.Equal("1", Oferecidos(l, telas, "menuMovimentacaoContasPagarLancamento", "frmLanctoPagar", descricao))
            Assert.Equal("0", Oferecidos(l, telas, "LançamentoToolStripMenuItem", "frmLanctoReceber", descricao))
        End Using
    End Sub

    <Fact>
    Public Sub PerfilDeConsultaNaoSalvaNemExcluiDepoisDeNovoOuLocalizar()
        ' The seeded configuracoes name profile 2 the read-only one.
        Dim login As String = "consulta" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        ' The user is inserted before the program starts, so the login screen can find it.
        Assert.True(classMySQL.ExecutarParametros("insert into selteza.usuarios (nome, login, senha, perfil_menus, ativo) values ('CONSULTA', ?, 'p', 2, 'S')", login))
        classMySQL.Desconectar()
        Dim form As String = "frmCadastroCentroCusto"
        Using programa As New ProgramaDeTeste()
            programa.EntrarEEsperar(login, "p")
            Dim l = programa.Criar(Of ControleDosLancamentos)()
            l.AbrirMenu("CentroDeCustosToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() l.Aberta(form), form & " não abriu")
            l.Clicar(form, "btNovo") : l.Sincronizar(form)
            ' The test checks Enabled rather than clicking, and it checks after both Novo and
            ' Localizar, since either could turn the buttons back on.
            Assert.False(l.Habilitado(form, "btSalvar") OrElse l.Habilitado(form, "btExcluir"), "Novo reabriu Salvar ou Excluir")
            l.Chamar(form, "Localizar", 1) : l.Sincronizar(form)
            Assert.Equal("00001", l.Texto(form, "txtCodigo"))
            Assert.False(l.Habilitado(form, "btSalvar") OrElse l.Habilitado(form, "btExcluir"), "Localizar reabriu Salvar ou Excluir")
        End Using
    End Sub

End Class
