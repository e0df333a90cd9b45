' Exportação > Contabilidade opened from frmPrincipal's menu: the postings of a period go into the
' accounting database's diario/diario_det; exporting the same period again replaces them.
Imports Modulos

''' <summary>
''' Tests in the "Programa" xUnit collection run one after another rather than in parallel, since
''' they share one database and each starts the program's windows.
''' </summary>
<Collection("Programa")>
Public Class ExportacaoContabTests

    ''' <summary>
    ''' The posting date in the form the SQL comparisons use; the screen's date pickers are set to
    ''' the same day as 30/12/2026.
    ''' </summary>
    Private Const Dia As String = "2026-12-30"

    ''' <summary>
    ''' Opens a connection for this one query and closes it in Finally, even when an assertion
    ''' fails, so no connection stays open between checks. Returns the first column of the first row
    ''' as text.
    ''' </summary>
    Private Shared Function Valor(sql As String, ParamArray valores() As Object) As String
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            Dim rs As New ADODB.Recordset
            Assert.True(classMySQL.ConsultarParametros(sql, rs, valores))
            Return Convert.ToString(rs.Fields(0).Value)
        Finally
            classMySQL.Desconectar()
        End Try
    End Function

    ''' <summary>
    ''' Runs one export on an export screen that is already open: list the period, require a balance
    ''' difference of 0,00, then click Exportar and keep answering prompts until one more message
    ''' has been collected.
    ''' </summary>
    Friend Shared Sub Exportar(l As ControleDosLancamentos, form As String)
        l.Clicar(form, "btPesquisar")
        l.Sincronizar(form)
        ProgramaDeTeste.Esperar(Function() l.Texto(form, "lvItem") <> "0", "o período não foi listado")
        Assert.Equal("0,00", l.Texto(form, "txtDiferenca"))
        ' Counting the messages before the click lets the wait recognise the export's own closing
        ' message rather than one left by an earlier step.
        Dim antes As Integer = l.Mensagens().Length
        l.Clicar(form, "btExportar")
        ProgramaDeTeste.Esperar(Function()
                                    l.Responder()
                                    Return l.Mensagens().Length > antes
                                End Function, "a exportação não terminou")
    End Sub

    <Fact>
    Public Sub ExportarOMesmoPeriodoDuasVezesDeixaUmSoDiario()
        ' A random eight-character suffix lets the two seeded lines be counted in diario_det even
        ' when other runs left rows for the same day.
        Dim complemento As String = "EXPORTACAO " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.True(classMySQL.Conectar("127.0.0.1", 3307, "financeiro", "financeiro", "financeiro"))
        Try
            ' One debit line and one credit line of 50 each, so the day balances and the 0,00
            ' check in Exportar passes.
            For Each lado As String() In {New String() {"D", "7", "3.1.1.02.0001"}, New String() {"C", "5", "2.1.1.01.0001"}}
                Assert.True(classMySQL.ExecutarParametros("INSERT INTO contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, Data, Flag, Complemento, Valor) VALUES (1, 99999, ?, ?, 'EXPORTACAO', ?, ?, ?, 50)",
                                                          lado(1), lado(2), Dia, lado(0), complemento))
            Next
        Finally
            classMySQL.Desconectar()
        End Try

        Using programa As New ProgramaDeTeste()
            programa.EntrarEEsperar("admin", "admin")
            Dim l = programa.Criar(Of ControleDosLancamentos)()
            Dim form As String = "frmExportacaoContab"
            l.AbrirMenu("ContabilidadeToolStripMenuItem")
            ' Load has run once it has written the open period.
            ProgramaDeTeste.Esperar(Function() l.Aberta(form) AndAlso l.Texto(form, "txtMesAnoContabil") <> "", form & " não abriu")
            l.Definir(form, "dtpInicio", "30/12/2026")
            l.Definir(form, "dtpFim", "30/12/2026")
            Exportar(l, form)
            ' These counts after the first export are the baseline that the second export must
            ' reproduce exactly.
            Dim linhas As String = Valor("SELECT COUNT(*) FROM contabilidade WHERE Data = ?", Dia)
            Dim diarios As String = Valor("SELECT COUNT(*) FROM contabil.diario WHERE id_origem = 1 AND data = ?", Dia)
            Dim detalhes As String = Valor("SELECT COUNT(*) FROM contabil.diario_det")
            ' Each posting of the day must become exactly one detail line under that day's
            ' headers.
            Assert.Equal(linhas, Valor("SELECT COUNT(*) FROM contabil.diario_det d JOIN contabil.diario c ON c.id = d.id_diario WHERE c.id_origem = 1 AND c.data = ?", Dia))
            Assert.Equal("2", Valor("SELECT COUNT(*) FROM contabil.diario_det WHERE descricao_historico_padrao = ?", complemento))

            ' Exported again: the same headers and lines, no leftovers of the first export.
            Exportar(l, form)
            Assert.Equal(diarios, Valor("SELECT COUNT(*) FROM contabil.diario WHERE id_origem = 1 AND data = ?", Dia))
            Assert.Equal(detalhes, Valor("SELECT COUNT(*) FROM contabil.diario_det"))
            Assert.Equal("2", Valor("SELECT COUNT(*) FROM contabil.diario_det WHERE descricao_historico_padrao = ?", complemento))
            ' One closing message per export: two in all.
            Assert.Equal(2, l.Mensagens().Length)
            Assert.All(l.Mensagens(), Sub(m) Assert.NotEqual("Erro", m))
        End Using
    End Sub

End Class
