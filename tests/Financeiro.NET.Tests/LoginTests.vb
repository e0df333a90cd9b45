' The start of the program: App.exe's own start (frmLogin), the company dialog and the main
' window, against the seeded MariaDB.
Imports Modulos

<Collection("Programa")>
Public Class LoginTests

    Private Shared Function PeriodoAberto() As String
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        ' The connection is opened only for this one query and closed in Finally, so a failing
        ' assertion still disconnects before the program under test starts.
        Try
            Dim rs As New ADODB.Recordset
            Assert.True(classMySQL.Consultar("select valor from contabil.configuracoes where nome='ano_mes'", rs))
            Dim anoMes As String = rs.Fields("valor").Value.ToString
            Return Right(anoMes, 2) & "/" & Left(anoMes, 4)
        Finally
            classMySQL.Desconectar()
        End Try
    End Function

    <Fact>
    Public Sub UsuarioCadastradoEntraEAJanelaPrincipalFicaAberta()
        ' The expected period is read from the database before the program starts, so the check
        ' does not depend on anything the window computes.
        Dim periodo As String = PeriodoAberto()
        Using programa As New ProgramaDeTeste()
            Dim c = programa.Controle
            programa.EntrarEEsperar("maria", "maria123")
            Threading.Thread.Sleep(1500)
            c.Responder()

            Dim estado = c.Principal()
            ' Principal returns its state as strings keyed by name, so visibility is compared with
            ' the text "True", not with a Boolean.
            Assert.Equal("True", estado("visivel"))
            Assert.False(programa.Terminou(), "o programa terminou ao fechar o login")
            Assert.False(c.Aberta("frmLogin"))
            Assert.Equal("Maria", estado("usuario"))
            Assert.Equal(periodo, estado("periodo"))
            Assert.Equal("Cadastros|Movimentação|Conciliação Bancária|Contratos|Previsão|Exportação|Importação|Relatórios|Ferramentas|Ajuda", estado("menu"))
            Assert.NotEqual("", estado("empresa"))
            Assert.NotEqual("0", estado("idEmpresa"))
            Assert.Equal("maria", estado("login"))
            Assert.Equal("almox", estado("bdFornecedor"))
            Assert.Equal("contabil", estado("bdContab"))
            Assert.Empty(c.Mensagens())
        End Using
    End Sub

    <Fact>
    Public Sub SenhaErradaOuCampoVazioRecusaOLogin()
        Using programa As New ProgramaDeTeste()
            Dim c = programa.Controle
            c.Entrar("maria", "senha-errada")
            ' Each wait calls Responder on every pass, so the rejection message is answered and
            ' recorded; the count only grows, so the second wait needs more than one message.
            ProgramaDeTeste.Esperar(Function()
                                        c.Responder()
                                        Return c.Mensagens().Length > 0
                                    End Function, "o login errado não foi recusado com uma mensagem")
            c.Entrar("maria", "")
            ProgramaDeTeste.Esperar(Function()
                                        c.Responder()
                                        Return c.Mensagens().Length > 1
                                    End Function, "o campo vazio não foi recusado com uma mensagem")
            ' The short pause and extra Responder let a late dialog be recorded before the exact,
            ' ordered list of the two captions is compared.
            Threading.Thread.Sleep(500)
            c.Responder()

            Assert.Equal({"Login", "Informação requerida"}, c.Mensagens())
            Assert.True(c.Aberta("frmLogin"))
            ' Principal gives Nothing while the main window has not been opened.
            Assert.Null(c.Principal())
            Assert.False(programa.Terminou())
        End Using
    End Sub

End Class
