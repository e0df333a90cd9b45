' The Ferramentas and Ajuda menu of frmPrincipal, as admin: connection settings, backup and
' restore, the audit trail, Trocar Empresa, Trocar de Usuário, the update check and the menu tree.
Imports System.IO
Imports Modulos

''' <summary>
''' Shares the serial "Programa" collection with the other program-driving tests.
''' </summary>
<Collection("Programa")>
Public Class FerramentasTests
    Implements IDisposable

    ' The saved connection (user settings, which Mono keeps under XDG_DATA_HOME) goes to a folder of
    ' this test run, not the user's own.
    Private ReadOnly pastaConfig As String = Path.Combine(Path.GetTempPath(), "financeiro-testes-config")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the variable is set before every test.
    ''' Environment variables belong to the process, so the program started by the test reads the
    ''' same value.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", pastaConfig)
    End Sub

    ''' <summary>
    ''' Deleting the folder drops any connection a test saved, so the next test starts from the
    ''' default connection again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(pastaConfig) Then Directory.Delete(pastaConfig, True)
    End Sub

    ''' <summary>
    ''' Returns Nothing when the query yields no row, so "no row" can be told apart from an empty
    ''' value. The SQL text becomes the assertion message.
    ''' </summary>
    Private Shared Function Valor(sql As String) As String
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Dim rs As New ADODB.Recordset
            Assert.True(classMySQL.Consultar(sql, rs), sql)
            Return If(rs.RecordCount = 0, Nothing, rs.Fields(0).Value.ToString)
        Finally
            classMySQL.Desconectar()
        End Try
    End Function

    ''' <summary>
    ''' Like Valor, each statement gets its own connection, which is closed in Finally.
    ''' </summary>
    Private Shared Sub Executar(sql As String)
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Assert.True(classMySQL.Executar(sql), sql)
        Finally
            classMySQL.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' The caller owns the returned program and disposes of it with Using.
    ''' </summary>
    Private Shared Function Entrar(usuario As String, senha As String) As ProgramaDeTeste
        Dim programa As New ProgramaDeTeste()
        programa.EntrarEEsperar(usuario, senha)
        ' A fixed one-second pause, then one call to Responder, before the test starts clicking.
        Threading.Thread.Sleep(1000)
        programa.Controle.Responder()
        Return programa
    End Function

    <Fact>
    Public Sub ConexaoMostradaTestadaESalvaValeNoProximoInicio()
        Using programa = Entrar("admin", "admin")
            Dim c = programa.Controle
            c.ClicarMenu("ConfigurarConexãoToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() c.Aberta("frmMySqlConfig"), "frmMySqlConfig não abriu")
            Assert.Equal("127.0.0.1", c.Texto("frmMySqlConfig", "txtHost"))
            Assert.Equal("3307", c.Texto("frmMySqlConfig", "txtPorta"))
            Assert.Equal("financeiro", c.Texto("frmMySqlConfig", "txtBanco"))

            ' A port with nothing listening on it, so the test reports a failure and saving is
            ' refused.
            c.Digitar("frmMySqlConfig", "txtPorta", "3399")
            c.Clicar("frmMySqlConfig", "btTestar")
            Assert.Contains("Não foi possível conectar", c.EsperarMensagem("Configurar Conexão"))
            c.Clicar("frmMySqlConfig", "btSalvar")
            Assert.Contains("não foi salva", c.EsperarMensagem("Configurar Conexão"))

            ' Back to the working port, but with the host written differently, so the next start
            ' shows whether the saved value was used instead of 127.0.0.1.
            c.Digitar("frmMySqlConfig", "txtPorta", "3307")
            c.Digitar("frmMySqlConfig", "txtHost", "localhost")
            c.Clicar("frmMySqlConfig", "btTestar")
            Assert.Contains("sucesso", c.EsperarMensagem("Configurar Conexão"))
            c.Clicar("frmMySqlConfig", "btSalvar")
            Assert.Contains("salva", c.EsperarMensagem("Configurar Conexão"))
        End Using

        ' A second start in the same test reads the connection saved under the temporary
        ' XDG_DATA_HOME.
        Using programa = Entrar("admin", "admin")
            Assert.Equal("localhost", programa.Controle.Texto("frmPrincipal", "labelHostname"))
        End Using
    End Sub

    <Fact>
    Public Sub BackupGravadoERestauradoTrazALinhaDeVolta()
        ' A fixed file name, deleted first so that a dump left by an earlier run cannot satisfy
        ' the checks.
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "financeiro-teste-backup.sql")
        File.Delete(arquivo)
        Using programa = Entrar("admin", "admin")
            Dim c = programa.Controle
            c.ClicarMenu("CriarBackupToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() c.Aberta("frmMySqlBackUp"), "frmMySqlBackUp não abriu")
            ' A path inside a folder that does not exist, so the backup fails and the result box
            ' names the path.
            c.Digitar("frmMySqlBackUp", "txtArquivo", Path.Combine(Path.GetTempPath(), "pasta-que-nao-existe", "x.sql"))
            c.Clicar("frmMySqlBackUp", "btBackup")
            Assert.Contains("Não foi possível criar o backup", c.EsperarMensagem("Criar Backup"))
            Assert.Contains("pasta-que-nao-existe", c.Texto("frmMySqlBackUp", "txtResultado"))

            c.Digitar("frmMySqlBackUp", "txtArquivo", arquivo)
            c.Clicar("frmMySqlBackUp", "btBackup")
            Assert.Contains("sucesso", c.EsperarMensagem("Criar Backup"))
            Dim dump As String = File.ReadAllText(arquivo)
            ' The dump must create all six databases, not only the financial one.
            For Each banco In {"financeiro", "contabil", "ctb", "almox", "selteza", "parametros"}
                Assert.Contains("CREATE DATABASE /*!32312 IF NOT EXISTS*/ `" & banco & "`", dump)
            Next

            ' The row is changed after the backup, so only a working restore can bring back
            ' "Filial".
            Executar("UPDATE financeiro.empresa SET razao_social = 'Alterada' WHERE id_empresa = 2")
            c.ClicarMenu("RestaurarBackupToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() c.Aberta("frmMySqlRestore"), "frmMySqlRestore não abriu")
            c.Digitar("frmMySqlRestore", "txtArquivo", arquivo)
            c.Clicar("frmMySqlRestore", "btRestaurar")
            ' ResponderSim returns False until a visible Yes/No box exists, so Esperar keeps
            ' retrying until the confirmation appears and is answered.
            ProgramaDeTeste.Esperar(AddressOf c.ResponderSim, "a restauração não pediu confirmação")
            Assert.Contains("sucesso", c.EsperarMensagem("Restaurar Backup"))
            Assert.Equal("Filial", Valor("SELECT razao_social FROM financeiro.empresa WHERE id_empresa = 2"))
        End Using
        File.Delete(arquivo)
    End Sub

    <Fact>
    Public Sub RastreamentoListaAsOperacoesDosUsuariosEFiltra()
        ' The program is disposed at once, so maria's session leaves both an entry row and an exit
        ' row in the trail.
        Using programa = Entrar("maria", "maria123")
        End Using
        Using programa = Entrar("admin", "admin")
            Dim c = programa.Controle
            c.ClicarMenu("RastreamentoDeOperaçõesToolStripMenuItem")
            ProgramaDeTeste.Esperar(Function() c.Aberta("frmRastreamento"), "frmRastreamento não abriu")
            Dim hoje As String = Format(Today, "dd/MM/yyyy")
            ' Mono pumps messages while the list fills (its scroll bar appears), so the list is read until it is whole.
            ProgramaDeTeste.Esperar(Function()
                                        Dim linhas = c.Linhas("frmRastreamento", "lvRastreamento")
                                        Return linhas.Any(Function(l) l.StartsWith(hoje) AndAlso l.Contains("|maria|Entrou no Modulo Financeiro.|" & Environment.MachineName & "|")) AndAlso
                                            linhas.Any(Function(l) l.Contains("|admin|Entrou no Modulo Financeiro.|")) AndAlso
                                            linhas.Any(Function(l) l.Contains("|maria|Saiu do Modulo Financeiro.|"))
                                    End Function, "a lista não mostrou as entradas e saídas dos dois usuários")

            ' On a ComboBox, Digitar selects the first item whose text starts with "maria".
            c.Digitar("frmRastreamento", "cmbUsuario", "maria")
            c.Clicar("frmRastreamento", "btPesquisar")
            ProgramaDeTeste.Esperar(Function()
                                        Dim linhas = c.Linhas("frmRastreamento", "lvRastreamento")
                                        Return linhas.Any() AndAlso linhas.All(Function(l) l.Contains("|maria|"))
                                    End Function, "o filtro de usuário não foi aplicado")

            ' A period that ends yesterday must drop today's rows. The wait succeeds as soon as no
            ' row starts with today's date.
            c.Definir("frmRastreamento", "dtpInicial", "Value", Today.AddDays(-3))
            c.Definir("frmRastreamento", "dtpFinal", "Value", Today.AddDays(-1))
            c.Clicar("frmRastreamento", "btPesquisar")
            ProgramaDeTeste.Esperar(Function() Not c.Linhas("frmRastreamento", "lvRastreamento").Any(Function(l) l.StartsWith(hoje)), "o filtro de período não foi aplicado")
        End Using
    End Sub

    <Fact>
    Public Sub F12TrocaAEmpresaMostrada()
        Using programa = Entrar("admin", "admin")
            Dim c = programa.Controle
            ' Picks whichever company is not shown now, so the test works from either starting
            ' company.
            Dim outra As String = If(c.Principal()("empresa") = "Matriz", "Filial", "Matriz")
            c.Tecla("frmPrincipal", "", Keys.F12)
            ProgramaDeTeste.Esperar(Function() c.Aberta("frmSelecionarRegional"), "F12 não abriu a escolha da empresa")
            c.Digitar("frmSelecionarRegional", "cmbEmpresa", outra)
            c.Clicar("frmSelecionarRegional", "btOK")
            ProgramaDeTeste.Esperar(Function() c.Principal()("empresa") = outra, "a empresa mostrada não mudou")
            Assert.Equal(If(outra = "Matriz", "1", "2"), c.Principal()("idEmpresa"))
        End Using
    End Sub

    <Fact>
    Public Sub TrocarDeUsuarioVoltaAoLoginEOutroLoginAbreAJanelaPrincipal()
        Using programa = Entrar("admin", "admin")
            Dim c = programa.Controle
            ' The admin's audit rows are counted before leaving, to show that exactly one row is
            ' added on the way out.
            Dim linhasAdmin As Integer = CInt(Valor("SELECT COUNT(*) FROM financeiro.rastreamento WHERE login_usuario = 'admin'"))
            c.ClicarMenu("TrocarDeUsuárioToolStripMenuItem1")
            ProgramaDeTeste.Esperar(Function() c.Aberta("frmLogin") AndAlso c.Principal() Is Nothing, "Trocar de Usuário não voltou ao login")
            ' The exit from the main window is audited before the connection closes.
            Assert.Equal(linhasAdmin + 1, CInt(Valor("SELECT COUNT(*) FROM financeiro.rastreamento WHERE login_usuario = 'admin'")))
            ' The same program instance logs in again; Terminou staying false shows the process
            ' did not exit when the user changed.
            programa.EntrarEEsperar("maria", "maria123")
            Assert.Equal("Maria", c.Principal()("usuario"))
            Assert.False(programa.Terminou())
        End Using
    End Sub

    <Fact>
    Public Sub GerarUpdateDatPublicaEVerificarAtualizacoesRespondeAsDuasFormas()
        ' The folder sits next to the test assembly; the Finally removes it even when an assertion
        ' fails.
        Dim pasta As String = Path.Combine(Path.GetDirectoryName(GetType(FerramentasTests).Assembly.Location), "atualizacao")
        Try
            Using programa = Entrar("admin", "admin")
                Dim c = programa.Controle
                c.ClicarMenu("GerarUpdatedatToolStripMenuItem")
                Assert.Contains("publicada", c.EsperarMensagem("Atualização Automática"))
                ' ReadAllLines yields an array, so Assert.Contains requires a whole line equal to
                ' "App.exe", not just a substring.
                Assert.Contains("App.exe", File.ReadAllLines(Path.Combine(pasta, "update.dat")))

                c.ClicarMenu("VerificarAtualizaçõesToolStripMenuItem")
                c.EsperarMensagem("O sistema já está atualizado!")

                ' Writing a higher version number than the current one makes the second check
                ' report that updates are available.
                File.WriteAllText(Path.Combine(pasta, "version.dat"), "99.0.0.0")
                c.ClicarMenu("VerificarAtualizaçõesToolStripMenuItem")
                c.EsperarMensagem("Existem atualizações disponíveis!")
            End Using
        Finally
            ' Removes the published files so later runs start without an update.dat or
            ' version.dat.
            If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub AtualizarEstruturaDosMenusReescreveAArvore()
        ' An orphan menu row that the rewrite must delete.
        Executar("INSERT INTO selteza.permissao_menu (id_sistema, name, text, parent_name, ordem) VALUES (1, 'MenuQueNaoExisteMais', 'x', '', 99)")
        Using programa = Entrar("admin", "admin")
            programa.Controle.ClicarMenu("AtualizarEstruturaPadrãoDosMenusToolStripMenuItem")
            ' The menu click does not wait, so both database checks poll until the rewrite is
            ' visible.
            ProgramaDeTeste.Esperar(Function() Valor("SELECT COUNT(*) FROM selteza.permissao_menu WHERE name = 'MenuQueNaoExisteMais'") = "0", "a estrutura dos menus não foi reescrita")
            ProgramaDeTeste.Esperar(Function() Valor("SELECT parent_name FROM selteza.permissao_menu WHERE id_sistema = 1 AND name = 'TrocarEmpresaToolStripMenuItem'") = "FerramentasToolStripMenuItem1", "o item Trocar Empresa não foi gravado")
        End Using
    End Sub

End Class
