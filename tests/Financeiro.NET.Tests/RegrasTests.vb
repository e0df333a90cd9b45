' The rules of Modulos.classMySQL and Modulos.classPrincipal that the screens rest on, against
' the seeded MariaDB (one kept connection, as the program uses it).
Imports System.Globalization
Imports System.Threading
Imports Modulos

''' <summary>
''' Putting these tests in the "Programa" collection makes xUnit run them one after another, never
''' alongside RelatoriosTests, which also writes to the same MariaDB through classMySQL.
''' </summary>
<Collection("Programa")>
Public Class RegrasTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test connects here and Dispose
    ''' disconnects after it; anything tied to the connection, such as a TEMPORARY table, lasts only
    ''' for that one test.
    ''' </summary>
    Public Sub New()
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        classMySQL.Desconectar()
    End Sub

    ''' <summary>
    ''' Reads the one SUM row of t_teste as a Double. It works only after the same test has created
    ''' t_teste on this connection. On an empty table SUM is NULL, and CDbl would then throw.
    ''' </summary>
    Private Shared Function Soma() As Double
        Dim rs As New ADODB.Recordset
        Assert.True(classMySQL.Consultar("SELECT SUM(v) AS total FROM t_teste", rs))
        Soma = CDbl(rs.Fields("total").Value)
        rs.Close()
    End Function

    <Fact>
    Public Sub ExecutarDaAsLinhasAfetadasETransacoesValemNaConexaoMantida()
        Dim linhas As Object = Nothing
        ' A TEMPORARY table is visible only to the connection that made it, so every later call
        ' that finds t_teste shows that Executar and Consultar share the kept connection; InnoDB
        ' is what lets ROLLBACK undo the update below.
        Assert.True(classMySQL.Executar("CREATE TEMPORARY TABLE t_teste (id INT AUTO_INCREMENT PRIMARY KEY, v INT) ENGINE=InnoDB"))
        ' With the two True flags, linhas receives the affected-row count: 3 for a three-row
        ' insert.
        Assert.True(classMySQL.Executar("INSERT INTO t_teste (v) VALUES (1), (2), (3)", True, True, linhas))
        Assert.Equal(3, CInt(linhas))
        Assert.True(classMySQL.Executar("INSERT INTO t_teste (v) VALUES (4)"))
        ' The fourth row is inserted alone, so the last auto-increment id is 4, returned as a
        ' Double.
        Assert.Equal(4.0, classPrincipal.GetLastInsertID("t_teste"))

        Assert.True(classMySQL.Executar("START TRANSACTION"))
        ' Rows hold v = 1, 2, 3, 4, and v > 2 matches 3 and 4, so 2 rows change; after ROLLBACK
        ' the sum is still 1+2+3+4 = 10.
        Assert.True(classMySQL.Executar("UPDATE t_teste SET v = v + 10 WHERE v > 2", True, True, linhas))
        Assert.Equal(2, CInt(linhas))
        Assert.True(classMySQL.Executar("ROLLBACK"))
        Assert.Equal(10.0, Soma())

        Assert.True(classMySQL.Executar("START TRANSACTION"))
        ' Deleting v = 1 and committing leaves 2+3+4 = 9.
        Assert.True(classMySQL.Executar("DELETE FROM t_teste WHERE v = 1", True, True, linhas))
        Assert.True(classMySQL.Executar("COMMIT"))
        Assert.Equal(9.0, Soma())

        ' An update that matches nothing still returns True with 0 rows, while a statement on a
        ' missing table returns False instead of throwing.
        Assert.True(classMySQL.Executar("UPDATE t_teste SET v = 0 WHERE v = 999", True, True, linhas))
        Assert.Equal(0, CInt(linhas))
        Assert.False(classMySQL.Executar("UPDATE tabela_que_nao_existe SET v = 1", False))
    End Sub

    <Fact>
    Public Sub ConsultarReabreORecordsetComContagemRealEFalhaSemExcecao()
        Dim rs As New ADODB.Recordset
        ' With both flags the recordset reports the real count, 2 seeded companies; MoveLast
        ' landing on id 2 shows the ORDER BY was kept.
        Assert.True(classMySQL.Consultar("SELECT id_empresa FROM empresa ORDER BY id_empresa", rs, True, True))
        Assert.Equal(2, rs.RecordCount)
        rs.MoveLast()
        Assert.Equal(2, CInt(rs.Fields("id_empresa").Value))
        ' The same recordset is reused without closing, and closed again after a failed query.
        Assert.True(classMySQL.Consultar("SELECT razao_social FROM empresa WHERE id_empresa = 1", rs))
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal("Matriz", rs.Fields("razao_social").Value)
        rs.Close()
        ' A bad column makes Consultar return False rather than raise, and rs can still be closed
        ' afterwards.
        Assert.False(classMySQL.Consultar("SELECT coluna_que_nao_existe FROM empresa", rs))
        rs.Close()
    End Sub

    <Fact>
    Public Sub GetConfigDaOPadraoELeOutroBancoESetConfigInsereEAtualiza()
        ' The second argument is the fallback for a missing name; with the name alone a missing
        ' key yields "".
        Assert.Equal("padrao", classPrincipal.GetConfig("chave.que.nao.existe", "padrao", "", ""))
        Assert.Equal("", classPrincipal.GetConfig("chave.que.nao.existe"))
        Dim rs As New ADODB.Recordset
        Assert.True(classMySQL.Consultar("SELECT valor FROM contabil.configuracoes WHERE nome = 'ano_mes'", rs))
        ' Passing "contabil" as the third argument reads configuracoes of that database, checked
        ' against the value read there directly.
        Assert.Equal(rs.Fields("valor").Value.ToString, classPrincipal.GetConfig("ano_mes", Nothing, "contabil", ""))

        ' A fresh name each run means SetConfig first takes its insert path, and the Finally
        ' deletes only this row even if an assertion fails.
        Dim nome As String = "teste.config." & Guid.NewGuid().ToString("N")
        Try
            ' The apostrophe in the description checks that SetConfig's SQL survives quotes. The
            ' second call updates rather than inserts, since the count stays 1. Its empty
            ' description leaves the first one in place.
            classPrincipal.SetConfig(nome, "String", "primeiro", "0", "descrição d'água", 0, "", "")
            Assert.Equal("primeiro", classPrincipal.GetConfig(nome, "x", "", ""))
            classPrincipal.SetConfig(nome, "String", "segundo", "", "", 0, "", "")
            Assert.Equal("segundo", classPrincipal.GetConfig(nome))
            Assert.True(classMySQL.Consultar("SELECT COUNT(*) AS n, MAX(descricao) AS d FROM configuracoes WHERE nome = '" & nome & "'", rs))
            Assert.Equal(1, CInt(rs.Fields("n").Value))
            Assert.Equal("descrição d'água", rs.Fields("d").Value.ToString)
        Finally
            classMySQL.Executar("DELETE FROM configuracoes WHERE nome = '" & nome & "'")
        End Try
    End Sub

    <Fact>
    Public Sub SetDoubleMySqlEscreveOPontoDecimalQualquerQueSejaACultura()
        ' pt-BR writes "1.234,56", so the result must come out as 1234.56 with a dot. Empty and
        ' DBNull give "0". The Finally restores the thread's culture for the tests that follow.
        Dim anterior = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
            Assert.Equal("1234.56", classPrincipal.SetDoubleMySql("1.234,56"))
            Assert.Equal("0.5", classPrincipal.SetDoubleMySql(0.5))
            Assert.Equal("-12.3", classPrincipal.SetDoubleMySql(-12.3D))
            Assert.Equal("0", classPrincipal.SetDoubleMySql(""))
            Assert.Equal("0", classPrincipal.SetDoubleMySql(DBNull.Value))
        Finally
            Thread.CurrentThread.CurrentCulture = anterior
        End Try
    End Sub

    <Fact>
    Public Sub TestarCamposNomeiaCadaCampoVazio()
        ' TestarCampos names each control whose text is blank, and whitespace alone counts as
        ' blank. The label is AccessibleDescription when set and Name otherwise. Entries follow
        ' the array order, filled ones are skipped, and the lines are joined by CRLF; with none
        ' blank it returns "".
        Dim codigo As New TextBox With {.Name = "txtCodigo", .AccessibleDescription = "Codigo Custo", .Text = " "}
        Dim valor As New TextBox With {.Name = "txtValor", .Text = ""}
        Dim cheio As New TextBox With {.Name = "txtCheio", .AccessibleDescription = "Cheio", .Text = "12"}
        Assert.Equal("* O campo `Codigo Custo` não foi preenchido." & vbCrLf & "* O campo `txtValor` não foi preenchido.",
                     classPrincipal.TestarCampos(New Control() {codigo, cheio, valor}))
        Assert.Equal("", classPrincipal.TestarCampos(New Control() {cheio}))
    End Sub

End Class
