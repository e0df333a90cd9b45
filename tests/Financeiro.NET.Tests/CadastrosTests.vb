' The Cadastros registers and Ferramentas > Configurações, each opened from frmPrincipal's menu and
' driven through its own controls: an empty required field is refused, two records are added, one
' is found again and changed, one is deleted, and what was saved is what the rest of the program
' reads (the lançamento and payment lookups, the login, the menu permissions, GetConfig).
Imports Modulos

''' <summary>
''' Sharing the Programa collection makes xUnit run these tests one after another rather than in
''' parallel against the same program and database.
''' </summary>
<Collection("Programa")>
Public Class CadastrosTests

    Private Shared Function Marca() As String
        ' A clock-based marker of at most eight digits, added to names and codes so records from
        ' one run do not clash with earlier ones. For example, "9" & Right(m, 3) makes a
        ' four-digit agency number.
        Return CStr(DateTime.Now.Ticks Mod 100000000)
    End Function

    ''' <summary>Logs in and opens the screen of the given menu item.</summary>
    Private Shared Function Abrir(programa As ProgramaDeTeste, menu As String, form As String, Optional usuario As String = "admin", Optional senha As String = "admin") As ControleDosLancamentos
        ' Logs in as admin unless another user is given, then drives the program through a
        ' ControleDosLancamentos created inside it.
        programa.EntrarEEsperar(usuario, senha)
        Dim l = programa.Criar(Of ControleDosLancamentos)()
        l.AbrirMenu(menu)
        ' Waits until the form reports itself open, failing with the given message otherwise.
        ProgramaDeTeste.Esperar(Function() l.Aberta(form), form & " não abriu")
        Return l
    End Function

    ''' <summary>Novo, the given fields (name, value pairs), Salvar; returns the new record's code.</summary>
    Private Shared Function Cadastrar(l As ControleDosLancamentos, form As String, ParamArray campos() As String) As String
        ' Cadastrar is CadastrarCom with an action that does nothing.
        Return CadastrarCom(l, form, Sub()
                                     End Sub, campos)
    End Function

    ''' <summary>As Cadastrar, with the lookups (search call-backs) antes makes after Novo.</summary>
    Private Shared Function CadastrarCom(l As ControleDosLancamentos, form As String, antes As Action, ParamArray campos() As String) As String
        ' Novo first clears the form, so the save inserts a record rather than changing the loaded
        ' one.
        l.Clicar(form, "btNovo") : l.Sincronizar(form)
        antes()
        ' campos holds name, value pairs, read two at a time; an odd count would index past its
        ' end.
        For i As Integer = 0 To campos.Length - 1 Step 2
            l.Definir(form, campos(i), campos(i + 1))
        Next
        ' The save is answered through its message, whose title must be Salvo.; a refused save
        ' shows another title and fails here.
        Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
        ' The new record's code is read back from txtCodigo and must not be empty.
        Dim codigo As String = l.Texto(form, "txtCodigo")
        Assert.NotEqual("", codigo)
        Return codigo
    End Function

    ''' <summary>Finds the record by its code (as the search window calls back) and deletes it.</summary>
    Private Shared Sub Excluir(l As ControleDosLancamentos, form As String, codigo As String, contagem As String)
        ' Localizar is called with the code as a number, as the search window would call it.
        l.Chamar(form, "Localizar", CDbl(codigo)) : l.Sincronizar(form)
        ' The first message after Excluir must carry the title Atenção.
        Assert.Equal("Atenção", ClicarEResponder(l, form, "btExcluir"))
        ' Keeps answering messages until the count query returns 0, so both the confirmation and
        ' whatever follows are dismissed.
        ProgramaDeTeste.Esperar(Function()
                                    l.Responder()
                                    Return Valor(contagem, CInt(codigo)) = "0"
                                End Function, form & ": o registro não foi excluído")
    End Sub

    ''' <summary>
    ''' Counts every audit row, so the difference across a test is what that test logged.
    ''' </summary>
    Private Shared Function Rastreamentos() As Integer
        Return CInt(Valor("select count(*) from rastreamento"))
    End Function

    <Fact>
    Public Sub HistoricoCadastradoEAchadoPeloLancamentoAPagar()
        Dim m As String = Marca()
        Dim form As String = "frmCadastroHistorico"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "HistóricoToolStripMenuItem", form)
            ' Taken after the form opens, so only the writes below are counted.
            Dim rastros As Integer = Rastreamentos()
            ' With the form empty, the save must be refused with the required-field message.
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Dim id1 As String = Cadastrar(l, form, "txtDescricao", "HIST A " & m)
            Dim id2 As String = Cadastrar(l, form, "txtDescricao", "HIST B " & m)
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("HIST A " & m, l.Texto(form, "txtDescricao"))
            l.Definir(form, "txtDescricao", "HIST C " & m)
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            ' The change is checked in the contabil schema's table, not only on the form.
            Assert.Equal("HIST C " & m, Valor("select descricao from contabil.historico_padrao where id = ?", CInt(id1)))
            Excluir(l, form, id2, "select count(*) from contabil.historico_padrao where id = ?")
            ' Two inserts, one change and one deletion make four audit rows; the refused save adds
            ' none.
            Assert.Equal(rastros + 4, Rastreamentos())

            LocalizarNoLancamentoAPagar(l, "LocalizarHistorico", id1)
            ' Only the start is compared, so text after the description does not matter.
            Assert.StartsWith("HIST C " & m, l.Texto("frmLanctoPagar", "txtDescricaoHistorico"))
        End Using
    End Sub

    ''' <summary>Opens LP from the menu and calls one of its lookups as its search window does.</summary>
    Private Shared Sub LocalizarNoLancamentoAPagar(l As ControleDosLancamentos, metodo As String, id As String)
        l.AbrirMenu("menuMovimentacaoContasPagarLancamento")
        ProgramaDeTeste.Esperar(Function() l.Carregada("frmLanctoPagar"), "frmLanctoPagar não abriu")
        l.Chamar("frmLanctoPagar", metodo, CDbl(id)) : l.Sincronizar("frmLanctoPagar")
    End Sub

    <Fact>
    Public Sub ContratoCadastradoEAchadoPeloLancamentoAPagar()
        Dim m As String = Marca()
        Dim form As String = "frmCadastroContrato"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "ContratoToolStripMenuItem", form)
            Dim rastros As Integer = Rastreamentos()
            ' Filling the contract number alone still leaves the save refused.
            l.Definir(form, "txtContrato", "CT-" & m)
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Dim id1 As String = Cadastrar(l, form, "txtContrato", "CT-" & m, "txtContratada", "CONTRATADA A")
            Dim id2 As String = Cadastrar(l, form, "txtContrato", "CX-" & m, "txtContratada", "CONTRATADA B")
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("CONTRATADA A", l.Texto(form, "txtContratada"))
            l.Definir(form, "txtContrato", "CY-" & m)
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            ' Both columns are read as one value joined by |, showing that a new number keeps the
            ' contratada.
            Assert.Equal("CY-" & m & "|CONTRATADA A", Valor("select concat(contrato, '|', Contratada) from contrato where id = ?", CInt(id1)))
            Excluir(l, form, id2, "select count(*) from contrato where id = ?")
            Assert.Equal(rastros + 4, Rastreamentos())

            LocalizarNoLancamentoAPagar(l, "LocalizarContrato", id1)
            Assert.Equal("CY-" & m, l.Texto("frmLanctoPagar", "txtNumeroContrato"))
        End Using
    End Sub

    <Fact>
    Public Sub TipoDeCustoCadastradoEAchadoPeloLancamentoAPagar()
        Dim m As String = Marca()
        Dim form As String = "frmCadastroTipoCusto"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "TipoDeCustoToolStripMenuItem", form)
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            ' Sign and percentage are set only on the first record; the second uses the form's
            ' defaults.
            Dim id1 As String = Cadastrar(l, form, "txtDescricao", "CUSTO A " & m, "cmbSinal", "-", "txtPercentual", "2,5")
            Dim id2 As String = Cadastrar(l, form, "txtDescricao", "CUSTO B " & m)
            ' The 2,5 typed with a comma comes back as 2.5000, and a new record has ativo 1.
            Assert.Equal("-|2.5000|1", Valor("select concat(sinal, '|', percentual, '|', ativo) from tipo_custo where id = ?", CInt(id1)))
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("-", l.Texto(form, "cmbSinal"))
            l.Definir(form, "txtCodTributo", "5952")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            ' Changing the tribute code leaves the percentage as it was.
            Assert.Equal("5952|2.5000", Valor("select concat(cod_tributo, '|', percentual) from tipo_custo where id = ?", CInt(id1)))
            Excluir(l, form, id2, "select count(*) from tipo_custo where id = ?")

            LocalizarNoLancamentoAPagar(l, "LocalizarCusto", id1)
            Assert.Equal("CUSTO A " & m, l.Texto("frmLanctoPagar", "txtDescCusto"))
            ' The type's sign reaches the lançamento screen's somar/subtrair field.
            Assert.Equal("-", l.Texto("frmLanctoPagar", "txtSomar_Subtrair"))
        End Using
    End Sub

    <Fact>
    Public Sub FornecedorCadastradoComContatoEAchadoPeloLancamentoAPagar()
        Dim m As String = Marca()
        Dim form As String = "frmCadastroFornecedor"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "FornecedorToolStripMenuItem", form)
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Dim id1 As String = CadastrarCom(l, form, Sub()
                                                          ' After Novo, the accounting account is looked up as
                                                          ' id 1005, and a contact is added to the list before
                                                          ' the save.
                                                          l.Chamar(form, "LocalizarConta", 1005) : l.Sincronizar(form)
                                                          l.Definir(form, "txtContatoNome", "CONTATO " & m) : l.Definir(form, "txtContatoEmail", "c@example.com")
                                                          l.Clicar(form, "btAdicionarContato") : l.Sincronizar(form)
                                                      End Sub, "txtNome", "FORNEC A " & m, "txtCnpj", "11.222.333/0001-44")
            Dim id2 As String = Cadastrar(l, form, "txtNome", "FORNEC B " & m)
            ' Checks the account code brought by that lookup, ativo 1, fornecedor 1 and associado
            ' N, in the almox schema.
            Assert.Equal("2.1.1.01.0001|1|1|N", Valor("select concat(conta_ctb, '|', ativo, '|', fornecedor, '|', associado) from almox.fornecedor where id = ?", CInt(id1)))
            Assert.Equal("CONTATO " & m & "|c@example.com", Valor("select concat(nome, '|', email) from almox.fornecedor_contato where id_fornecedor = ?", CInt(id1)))
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            ' Loading the supplier back must bring its single contact into the list.
            Assert.Equal("1", l.Texto(form, "lvContatos"))
            l.Definir(form, "txtTelefone", "(11) 5555-6666")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            Assert.Equal("(11) 5555-6666", Valor("select telefone from almox.fornecedor where id = ?", CInt(id1)))
            ' Saving a change must keep one contact, not add a copy of it.
            Assert.Equal("1", Valor("select count(*) from almox.fornecedor_contato where id_fornecedor = ?", CInt(id1)))
            Excluir(l, form, id2, "select count(*) from almox.fornecedor where id = ?")

            LocalizarNoLancamentoAPagar(l, "LocalizarFavorecido", id1)
            Assert.Equal("FORNEC A " & m, l.Texto("frmLanctoPagar", "txtDescricaoFornecedor"))
            ' The lançamento screen also takes the supplier's accounting account.
            Assert.Equal("2.1.1.01.0001", l.Texto("frmLanctoPagar", "txtContaContabil"))
        End Using
    End Sub

    <Fact>
    Public Sub AgenciaCadastradaComSeuBancoEAchadaPelaContaCorrente()
        Dim m As String = Marca()
        Dim form As String = "frmCadastroAgencia"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "AgênciaToolStripMenuItem", form)
            ' Set before the refused save, which shows that the agency number alone does not
            ' satisfy the required fields.
            l.Definir(form, "txtAgencia", "9" & Right(m, 3))
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            ' Each agency needs its bank. Bank 237 is looked up again after every Novo, because
            ' Novo clears it.
            Dim banco As Action = Sub()
                                      l.Chamar(form, "LocalizarBanco", 237) : l.Sincronizar(form)
                                  End Sub
            Dim id1 As String = CadastrarCom(l, form, banco, "txtAgencia", "9" & Right(m, 3), "txtDigito", "7", "txtDescricao", "AGENCIA A " & m)
            Dim id2 As String = CadastrarCom(l, form, banco, "txtAgencia", "8" & Right(m, 3), "txtDescricao", "AGENCIA B " & m)
            ' The bank lookup fills id, number and description into the agency row; here id and
            ' number are both 237.
            Assert.Equal("237|237|BANCO BRADESCO S.A.|7", Valor("select concat(id_banco, '|', numero_banco, '|', descricao_banco, '|', digito) from agencia where id = ?", CInt(id1)))
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("AGENCIA A " & m, l.Texto(form, "txtDescricao"))
            l.Definir(form, "txtDigito", "8")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            Assert.Equal("8", Valor("select digito from agencia where id = ?", CInt(id1)))
            Excluir(l, form, id2, "select count(*) from agencia where id = ?")

            l.AbrirMenu("ContaCorrenteToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() l.Aberta("frmCadastroContaCorrente"), "frmCadastroContaCorrente não abriu")
            ' The conta corrente screen's agency lookup must bring the agency number and its
            ' bank's description.
            l.Chamar("frmCadastroContaCorrente", "LocalizarAgencia", CDbl(id1)) : l.Sincronizar("frmCadastroContaCorrente")
            Assert.Equal("9" & Right(m, 3), l.Texto("frmCadastroContaCorrente", "txtAgencia"))
            Assert.Equal("BANCO BRADESCO S.A.", l.Texto("frmCadastroContaCorrente", "txtDescricaoBanco"))
        End Using
    End Sub

    <Fact>
    Public Sub BancoCadastradoPeloNumeroEAchadoPelaAgencia()
        ' Mod binds before +, so a marker of 12345678 gives 25678 and a number of 35678. The range
        ' 10000 to 89999 keeps numero and numero + 1 clear of bank 237 used below.
        Dim numero As Integer = 10000 + CInt(Marca()) Mod 80000
        Dim form As String = "frmCadastroBanco"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "BancoToolStripMenuItem", form)
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Dim id1 As String = Cadastrar(l, form, "txtNumero", CStr(numero), "txtDescricao", "BANCO A")
            Dim id2 As String = Cadastrar(l, form, "txtNumero", CStr(numero + 1), "txtDescricao", "BANCO B")
            ' The bank's id is its number, as the payment screens look the accounts up.
            Assert.Equal(numero, CInt(id1))
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("BANCO A", l.Texto(form, "txtDescricao"))
            l.Definir(form, "txtDescricao", "BANCO C")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            Assert.Equal("BANCO C|1", Valor("select concat(descricao, '|', ativo) from banco where id = ?", numero))
            ' Only the second bank is deleted; the first, renamed, is what the agency screen must
            ' find.
            Excluir(l, form, id2, "select count(*) from banco where id = ?")
            ' A number that exists is refused, and the user is told so with the database's message.
            l.Clicar(form, "btNovo") : l.Sincronizar(form)
            l.Definir(form, "txtNumero", "237") : l.Definir(form, "txtDescricao", "BANCO D")
            l.Clicar(form, "btSalvar")
            ' Waits for the message carrying the database's duplicate-key text and checks that it
            ' starts with the program's own prefix.
            Assert.StartsWith("Erro: O banco de dados recusou a gravação", programa.Controle.EsperarMensagem("Duplicate entry '237'"))

            l.AbrirMenu("AgênciaToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() l.Aberta("frmCadastroAgencia"), "frmCadastroAgencia não abriu")
            l.Chamar("frmCadastroAgencia", "LocalizarBanco", numero) : l.Sincronizar("frmCadastroAgencia")
            Assert.Equal("BANCO C", l.Texto("frmCadastroAgencia", "txtDescricaoBanco"))
        End Using
    End Sub

    <Fact>
    Public Sub ContaCorrenteCadastradaEAchadaPeloPagamento()
        Dim m As String = Marca()
        Dim form As String = "frmCadastroContaCorrente"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "ContaCorrenteToolStripMenuItem", form)
            ' Agency 2 is looked up before the refused save, so the agency alone does not satisfy
            ' the required fields.
            l.Chamar(form, "LocalizarAgencia", 2) : l.Sincronizar(form)
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Dim agenciaEConta As Action = Sub()
                                              l.Chamar(form, "LocalizarAgencia", 2) : l.Sincronizar(form)
                                              ' Agency 2 and accounting account 1004 are set again
                                              ' after each Novo, which clears them.
                                              l.Chamar(form, "LocalizarConta", 1004) : l.Sincronizar(form)
                                          End Sub
            Dim id1 As String = CadastrarCom(l, form, agenciaEConta, "txtContaCorrente", "7" & Right(m, 5), "txtDigito", "1")
            Dim id2 As String = CadastrarCom(l, form, agenciaEConta, "txtContaCorrente", "6" & Right(m, 5))
            ' Expects bank 237, agency id 2 numbered 4321, id_conta_contabil 4 with code
            ' 1.1.1.02.0002 (though the lookup was called with 1004), and ativo 1.
            Assert.Equal("237|2|237|4321|4|1.1.1.02.0002|1", Valor("select concat(id_banco, '|', id_agencia, '|', numero_banco, '|', agencia, '|', id_conta_contabil, '|', conta_contabil, '|', ativo) from conta_corrente where id = ?", CInt(id1)))
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("BANCO BRADESCO C/C", l.Texto(form, "txtDescricaoContaContabil"))
            l.Definir(form, "txtDigito", "2")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            Assert.Equal("2", Valor("select digito from conta_corrente where id = ?", CInt(id1)))
            Excluir(l, form, id2, "select count(*) from conta_corrente where id = ?")

            l.AbrirMenu("PagamentoToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() l.Aberta("frmPagamento"), "frmPagamento não abriu")
            ' The payment screen finds the account by id and shows its bank, number and accounting
            ' account.
            l.Chamar("frmPagamento", "LocalizarContaCorrente", CDbl(id1)) : l.Sincronizar("frmPagamento")
            Assert.Equal("237", l.Texto("frmPagamento", "txtCodigoBanco"))
            Assert.Equal("7" & Right(m, 5), l.Texto("frmPagamento", "txtContaCorrente"))
            Assert.Equal("1.1.1.02.0002", l.Texto("frmPagamento", "txtContaContabilBanco"))
        End Using
    End Sub

    <Fact>
    Public Sub UsuarioCadastradoEntraNoPrograma()
        Dim m As String = Marca()
        Dim form As String = "frmCadastroUsuarios"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "UsuáriosToolStripMenuItem", form)
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Dim id1 As String = Cadastrar(l, form, "txtNome", "USUARIO A " & m, "txtLogin", "ua" & m, "txtSenha", "senha1")
            Dim id2 As String = Cadastrar(l, form, "txtNome", "USUARIO B " & m, "txtLogin", "ub" & m, "txtSenha", "senha2")
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("ua" & m, l.Texto(form, "txtLogin"))
            l.Definir(form, "txtSenha", "senha3")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            ' The password is stored as typed, and a new user gets perfil_menus 0 and ativo S.
            Assert.Equal("senha3|0|S", Valor("select concat(senha, '|', perfil_menus, '|', ativo) from selteza.usuarios where id = ?", CInt(id1)))
            Excluir(l, form, id2, "select count(*) from selteza.usuarios where id = ?")
            l.Clicar(form, "btNovo") : l.Sincronizar(form)
            l.Definir(form, "txtNome", "OUTRO ADMIN") : l.Definir(form, "txtLogin", "admin") : l.Definir(form, "txtSenha", "x")
            l.Clicar(form, "btSalvar")
            ' An existing login, admin, is refused by the database's duplicate-key check and
            ' reported with the program's prefix.
            Assert.StartsWith("Erro: O banco de dados recusou a gravação", programa.Controle.EsperarMensagem("Duplicate entry 'admin'"))
        End Using
        ' A fresh program run logs in as the new user with the changed password.
        Using programa As New ProgramaDeTeste()
            programa.EntrarEEsperar("ua" & m, "senha3")
            ' The main window's usuario value must be that user's name.
            Assert.Equal("USUARIO A " & m, programa.Controle.Principal()("usuario"))
        End Using
    End Sub

    <Fact>
    Public Sub PermissaoRetiradaEscondeOItemNoProximoLogin()
        Dim m As String = Marca()
        ' A profile between 100 and 899 taken from the marker; perfil + 1 is used as well.
        Dim perfil As Integer = 100 + CInt(m) Mod 800
        Dim form As String = "frmCadastroPermissaoMenu"
        ' The user is written straight to the database so that a login with this profile exists
        ' for the last part.
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Assert.True(classMySQL.ExecutarParametros("insert into selteza.usuarios (nome, login, senha, perfil_menus, ativo) values (?, ?, 'p', ?, 'S')", "PERFIL " & m, "p" & m, perfil))
        classMySQL.Desconectar()
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "PermissãoDeMenusToolStripMenuItem", form)
            Dim c = programa.Criar(Of ControleDosCadastros)()
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            ' Two profiles, each saved with Banco unchecked; the second exists only to be deleted.
            For Each p As Integer In {perfil, perfil + 1}
                l.Clicar(form, "btNovo") : l.Sincronizar(form)
                l.Definir(form, "txtPerfil", CStr(p))
                c.MarcarItem(form, "BancoToolStripMenuItem", False)
                Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            Next
            ' An unchecked item is saved as habilitado 0 and a checked one as 1.
            Assert.Equal("0", Valor("select habilitado from selteza.permissao_menu_det where id_permissao = ? and name = 'BancoToolStripMenuItem'", perfil))
            Assert.Equal("1", Valor("select habilitado from selteza.permissao_menu_det where id_permissao = ? and name = 'AgênciaToolStripMenuItem'", perfil))
            l.Clicar(form, "btNovo") : l.Sincronizar(form)
            ' Novo before Localizar, so the tree shows what is stored and not what was just set.
            l.Chamar(form, "Localizar", perfil) : l.Sincronizar(form)
            Assert.False(c.ItemMarcado(form, "BancoToolStripMenuItem"))
            Assert.True(c.ItemMarcado(form, "AgênciaToolStripMenuItem"))
            ' Deleting profile perfil + 1 must remove all of its detail rows.
            l.Chamar(form, "Localizar", perfil + 1) : l.Sincronizar(form)
            Assert.Equal("Atenção", ClicarEResponder(l, form, "btExcluir"))
            ProgramaDeTeste.Esperar(Function()
                                        l.Responder()
                                        Return Valor("select count(*) from selteza.permissao_menu_det where id_permissao = ?", perfil + 1) = "0"
                                    End Function, "a permissão não foi excluída")
        End Using
        ' A new login with the profile must pick up the saved permissions.
        Using programa As New ProgramaDeTeste()
            programa.EntrarEEsperar("p" & m, "p")
            Dim c = programa.Criar(Of ControleDosCadastros)()
            Assert.False(c.MenuHabilitado("BancoToolStripMenuItem"))
            Assert.True(c.MenuHabilitado("AgênciaToolStripMenuItem"))
        End Using
    End Sub

    <Fact>
    Public Sub ConfiguracaoAlteradaEOQueGetConfigDevolve()
        Dim m As String = Marca()
        Dim form As String = "frmConfiguracoes"
        Using programa As New ProgramaDeTeste()
            Dim l = Abrir(programa, "ConfiguraçõesToolStripMenuItem", form)
            Assert.Equal("Informação requerida", ClicarEResponder(l, form, "btSalvar"))
            Dim id1 As String = Cadastrar(l, form, "txtNome", "teste.a." & m, "txtValor", "1", "txtGrupo", "teste")
            Dim id2 As String = Cadastrar(l, form, "txtNome", "teste.b." & m, "txtValor", "1")
            l.Chamar(form, "Localizar", CDbl(id1)) : l.Sincronizar(form)
            Assert.Equal("teste", l.Texto(form, "txtGrupo"))
            l.Definir(form, "txtValor", "VALOR " & m)
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
            Excluir(l, form, id2, "select count(*) from configuracoes where id = ?")
            ' A Valor cleared is no value: GetConfig gives Valor Padrão.
            Cadastrar(l, form, "txtNome", "teste.c." & m, "txtValor", "1", "txtValorPadrao", "PADRAO " & m)
            ' The third record's Valor is cleared and saved again.
            l.Definir(form, "txtValor", "")
            Assert.Equal("Salvo.", ClicarEResponder(l, form, "btSalvar"))
        End Using
        ' GetConfig runs in this test process on its own connection, which Finally closes even
        ' when an assertion fails.
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Assert.Equal("VALOR " & m, classPrincipal.GetConfig("teste.a." & m))
            ' A deleted name returns the default the caller passes.
            Assert.Equal("nenhum", classPrincipal.GetConfig("teste.b." & m, "nenhum"))
            ' An empty Valor falls back to the stored Valor Padrão.
            Assert.Equal("PADRAO " & m, classPrincipal.GetConfig("teste.c." & m))
        Finally
            classMySQL.Desconectar()
        End Try
    End Sub

End Class

''' <summary>Runs inside the program's AppDomain: the menu tree of frmCadastroPermissaoMenu and frmPrincipal's menu items.</summary>
Public Class ControleDosCadastros
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Only a visible, undisposed form that has finished loading counts. Otherwise the result is
    ''' Nothing, so callers need the form open.
    ''' </summary>
    Private Shared Function Achar(nomeTipo As String) As Form
        Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = nomeTipo AndAlso Not f.IsDisposed AndAlso f.Visible AndAlso LoadConcluido(f))
    End Function

    ''' <summary>
    ''' Finds the tvMenus tree anywhere in the form and every node named item, at any depth.
    ''' </summary>
    Private Shared Function Nos(f As Form, item As String) As TreeNode()
        Return CType(f.Controls.Find("tvMenus", True)(0), TreeView).Nodes.Find(item, True)
    End Function

    Public Sub MarcarItem(form As String, item As String, marcado As Boolean)
        Dim f As Form = Achar(form)
        ' The nodes are changed on the form's UI thread through Invoke, and every node with that
        ' name is set.
        f.Invoke(New Action(Sub()
                                For Each no As TreeNode In Nos(f, item)
                                    no.Checked = marcado
                                Next
                            End Sub))
    End Sub

    Public Function ItemMarcado(form As String, item As String) As Boolean
        Dim f As Form = Achar(form)
        ' Reads the first matching node, on the UI thread.
        Return CBool(f.Invoke(New Func(Of Boolean)(Function() Nos(f, item)(0).Checked)))
    End Function

    ''' <summary>Whether frmPrincipal's menu item is enabled (confMenus disables and hides a removed right).</summary>
    Public Function MenuHabilitado(item As String) As Boolean
        Dim p As Form = Achar("frmPrincipal")
        ' Reads the menu item through frmPrincipal's property of that name, public or not, and
        ' returns its Enabled value on the UI thread.
        Return CBool(p.Invoke(New Func(Of Boolean)(Function() CType(p.GetType().GetProperty(item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(p), ToolStripItem).Enabled)))
    End Function
End Class
