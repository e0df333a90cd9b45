' Lançamento a Receber opened from frmPrincipal's menu: F3 in Código searches the receivables and
' loads the chosen one.
Imports Modulos

<Collection("Programa")>
Public Class LancamentoAReceberTests

    ''' <summary>A receivable of supplier 1 with its cost, one instalment and one cost-centre line; returns its id.</summary>
    Private Shared Function NovoRecebivel(doc As String) As Integer
        ' The receivable is seeded directly in the database, and the connection is closed in
        ' Finally before the program starts.
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Assert.True(classMySQL.ExecutarParametros("INSERT INTO receber (NumeroDocumento, DataLancamento, Fornecedor, Descricao, ValorDocumento) VALUES (?, CURDATE(), 1, 'F3', 70)", doc))
            ' Read right after the receber insert, before the other inserts, so the id is the
            ' receivable's own.
            Dim id As Integer = CInt(classPrincipal.GetLastInsertID("receber"))
            ' The single instalment's document is the receivable's number plus "/1", for example
            ' "Fab12/1".
            Assert.True(classMySQL.ExecutarParametros("INSERT INTO recebimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, ValorTotal, ValorPagar) VALUES (?, CURDATE(), ?, 70, 70, 70)", id, doc & "/1"))
            Assert.True(classMySQL.ExecutarParametros("INSERT INTO recebervalor (IdLancamento, IdChave, Custo, Valor, Sinal) VALUES (?, 1, 'VALOR DOCUMENTO', 70, '+')", id))
            Assert.True(classMySQL.ExecutarParametros("INSERT INTO recebercentrocusto (IdLancamento, IdCentroCusto, Codigo, Descricao, ValorCentroCusto) VALUES (?, 1, '1.01.001', 'ADMINISTRAÇÃO', 70)", id))
            Return id
        Finally
            classMySQL.Desconectar()
        End Try
    End Function

    Private Shared Function Abrir(programa As ProgramaDeTeste) As ControleDosLancamentos
        programa.EntrarEEsperar("admin", "admin")
        Dim l = programa.Criar(Of ControleDosLancamentos)()
        l.AbrirMenu("LançamentoToolStripMenuItem")
        ProgramaDeTeste.Esperar(Function() l.Carregada("frmLanctoReceber"), "frmLanctoReceber não abriu")
        Return l
    End Function

    <Fact>
    Public Sub F3NoCodigoPesquisaOsRecebiveisECarregaOEscolhido()
        ' A random document number, so the search filter matches only this receivable and exactly
        ' one result can be expected.
        Dim doc As String = "F" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Dim id As Integer = NovoRecebivel(doc)
        Using programa As New ProgramaDeTeste()
            Dim form As String = "frmLanctoReceber"
            Dim l = Abrir(programa)
            ' Tecla raises the key on txtCodigo without waiting, because the search window it
            ' opens is modal. That is why the opening is awaited.
            programa.Controle.Tecla(form, "txtCodigo", Keys.F3)
            ProgramaDeTeste.Esperar(Function() l.Aberta("frmPesquisaSimples"), "a pesquisa não abriu")
            l.Sincronizar("frmPesquisaSimples")
            l.Definir("frmPesquisaSimples", "txtFiltro", doc)
            Dim telas = programa.Criar(Of ControleDasTelas)()
            telas.ClicarEEsperar("frmPesquisaSimples", "btPesquisar")
            ' The document number is unique, so the search must list only the seeded receivable.
            Assert.Equal("1", l.Texto("frmPesquisaSimples", "lvResultado"))
            ' Selecting calls the chosen id back into frmLanctoReceber, which then loads the
            ' receivable.
            telas.ClicarEEsperar("frmPesquisaSimples", "btSelecionar")
            l.Responder()
            Assert.Empty(l.Mensagens())
            ' The code is shown zero-padded to five digits; for example, id 42 is shown as
            ' "00042".
            Assert.Equal(Format(id, "00000"), l.Texto(form, "txtCodigo"))
            Assert.Equal(doc, l.Texto(form, "txtNumeroDocumento"))
        End Using
    End Sub

End Class
