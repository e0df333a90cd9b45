' frmTransferenciaEntreContas: moves an amount from one conta corrente to another on a date. The
' debit is written in outros on the origin account and the credit in outras on the destination
' account (where Pagamento and Recebimento write bank movements), tied by a transferencia row; its
' accounting entry (Tabela 5 of the outros row: destination bank debited, origin bank credited)
' is shown by frmContabilizacao.
Imports ADODB
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports Modulos

Namespace Financeiro.NET
Partial Public Class frmTransferenciaEntreContas

    ''' <summary>The tipo_pagamento of a transfer (003 TRANSFERÊNCIA).</summary>
    Private Const TipoTransferencia As Integer = 3

    ''' <summary>
    ''' IdOutro of the debit row in outros, set by LocalizarTransferencia or by the insert in
    ''' Salvar; 0 means no transfer is loaded. It is also the IdTabela of the Tabela 5 accounting
    ''' rows, so it must be set before they are written or deleted.
    ''' </summary>
    Private idOutro As Double = 0
    ''' <summary>
    ''' IdOutra of the credit row in outras, set together with idOutro. The update branch of Salvar
    ''' and Excluir both target it.
    ''' </summary>
    Private idOutra As Double = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmTransferenciaEntreContas_Load(sender As Object, e As EventArgs) Handles Me.Load
        LimparCampos()
        ' A query-only menu profile may look at transfers but neither save nor delete them.
        If usuario.perfil_menus = IdConsulta Then
            btSalvar.Enabled = False
            btExcluir.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to a new transfer. The ids go back to 0, so a following save inserts instead
    ''' of rewriting old rows.
    ''' </summary>
    Private Sub LimparCampos()
        LimparForm(Me)
        idOutro = 0
        idOutra = 0
        txtValor.Text = "0,00"
        LblStatus.Text = ""
        dtpData.Value = Today
        txtCodigoContaOrigem.Focus()
    End Sub

    ''' <summary>What entered (outras) less what left (outros) the conta corrente up to the date.</summary>
    Public Shared Function SaldoContaCorrente(idConta As Double, ate As Date) As Double
        Dim rs As New Recordset
        ' Entries and exits are summed separately, with coalesce, so an account with no rows on
        ' one side counts 0 instead of making the difference null. Comparing Data with the start
        ' of the next day covers the whole day of ate: ate at 14:00 becomes midnight of the
        ' following day, so rows of that day at any hour are included.
        If ConsultarParametros("select (select coalesce(sum(ValorTotal), 0) from outras where IdConta = ? and Data < ?) - (select coalesce(sum(ValorTotal), 0) from outros where IdConta = ? and Data < ?) as saldo",
                               rs, idConta, ate.Date.AddDays(1), idConta, ate.Date.AddDays(1)) Then
            ' Returns 0 both when the query fails and when it yields no row.
            If rs.RecordCount > 0 Then Return CDbl(rs.Fields("saldo").Value)
        End If
        Return 0
    End Function

    ''' <summary>Fills the code, description and balance of a conta corrente (all empty when id is none).</summary>
    Private Sub LocalizarConta(id As Double, codigo As TextBox, descricao As TextBox, saldo As TextBox)
        Dim rs As New Recordset
        codigo.Text = ""
        descricao.Text = ""
        saldo.Text = ""
        ' The three boxes are emptied first, so an unknown id leaves them all blank. Salvar relies
        ' on a blank description to refuse the account.
        If ConsultarParametros("select * from conta_corrente where id = ?", rs, id) Then
            If rs.RecordCount > 0 Then
                ' Codes show zero-padded to five digits: 42 becomes 00042.
                codigo.Text = Format(rs.Fields("id").Value, "00000")
                descricao.Text = rs.Fields("numero_banco").Value.ToString & " " & rs.Fields("descricao_banco").Value.ToString & " AG " & rs.Fields("agencia").Value.ToString & " C/C " & rs.Fields("conta_corrente").Value.ToString & "-" & rs.Fields("digito").Value.ToString
                ' Shows the current balance, not the one at the transfer date. It passes the day
                ' before Date.MaxValue because SaldoContaCorrente adds a day, which past
                ' Date.MaxValue would throw.
                saldo.Text = Format(SaldoContaCorrente(id, Date.MaxValue.AddDays(-1)), "Standard")
            End If
        End If
    End Sub

    Public Sub LocalizarContaOrigem(id As Double)
        LocalizarConta(id, txtCodigoContaOrigem, txtDescrContaOrigem, txtSaldoOrigem)
    End Sub

    Public Sub LocalizarContaDestino(id As Double)
        LocalizarConta(id, txtCodigoContaDestino, txtDescrContaDestino, txtSaldoDestino)
    End Sub

    Public Sub LocalizarTransferencia(id As Double)
        Dim rs As New Recordset
        ' Clearing first means a failed lookup leaves an empty form with ids 0, not the previous
        ' transfer.
        LimparCampos()
        ' The left joins bring in the conciliation flag of each side. A missing movement row
        ' yields nulls rather than losing the transfer.
        If Not ConsultarParametros("select t.*, o.CBConcilia as ConciliadoDebito, a.CBConcilia as ConciliadoCredito from transferencia t left join outros o on o.IdOutro = t.IdOutro left join outras a on a.IdOutra = t.IdOutra where t.IdTransferencia = ?", rs, id) Then
            MsgBox("Não foi possível conectar ao Servidor.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        If rs.RecordCount = 0 Then
            MsgBox("Código não encontrado!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        txtCodigoPrincipal.Text = Format(rs.Fields("IdTransferencia").Value, "00000")
        dtpData.Value = CDate(rs.Fields("Data").Value)
        txtValor.Text = Format(rs.Fields("Valor").Value, "Standard")
        txtDocumento.Text = rs.Fields("Documento").Value.ToString
        txtHistorico.Text = rs.Fields("Historico").Value.ToString
        ' Keeps the linked row ids for a later update or delete.
        idOutro = CDbl(rs.Fields("IdOutro").Value)
        idOutra = CDbl(rs.Fields("IdOutra").Value)
        ' Either side being conciliated marks the whole transfer, and Bloqueada then refuses to
        ' change or delete it.
        If rs.Fields("ConciliadoDebito").Value.ToString = "S" OrElse rs.Fields("ConciliadoCredito").Value.ToString = "S" Then LblStatus.Text = "Conciliado"
        Dim origem As Double = CDbl(rs.Fields("IdContaOrigem").Value)
        Dim destino As Double = CDbl(rs.Fields("IdContaDestino").Value)
        LocalizarContaOrigem(origem)
        LocalizarContaDestino(destino)
    End Sub

    ''' <summary>True (with its message) when the transfer may not be changed: conciliated, or of a closed month.</summary>
    Private Function Bloqueada() As Boolean
        ' Relies on the status label set by LocalizarTransferencia; for a new transfer the label
        ' is empty.
        If LblStatus.Text = "Conciliado" Then
            MsgBox("Transferência conciliada, não pode ser alterada!", MsgBoxStyle.Exclamation)
            Return True
        End If
        ' Both sides are numbers of the form year*100+month. A date in a month before the open one
        ' gives a smaller number and is blocked; the open month and later ones pass.
        If intAnoMesAberto > CDbl(Format(dtpData.Value, "yyyyMM")) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Return True
        End If
        Return False
    End Function

    Private Sub Salvar()
        Dim campos() As Control = {txtCodigoContaOrigem, txtCodigoContaDestino, txtValor, txtHistorico}
        Dim sm As String = TestarCampos(campos)
        If sm.Length > 0 Then
            MsgBox(sm, MsgBoxStyle.Exclamation, "Informação requerida")
            Exit Sub
        End If
        ' A code typed but not found leaves its description blank, so this catches accounts that
        ' do not exist.
        If txtDescrContaOrigem.Text = "" OrElse txtDescrContaDestino.Text = "" Then
            MsgBox("Conta corrente não encontrada!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Codes are compared as numbers, so 00012 and 12 are the same account.
        If CDbl(txtCodigoContaOrigem.Text) = CDbl(txtCodigoContaDestino.Text) Then
            MsgBox("As contas de origem e destino devem ser diferentes!", MsgBoxStyle.Exclamation)
            txtCodigoContaDestino.Focus()
            Exit Sub
        End If
        ' IsNumeric runs before CDbl, so text that is not a number is refused instead of raising.
        ' Zero and negative amounts are refused too.
        If Not IsNumeric(txtValor.Text) OrElse CDbl(txtValor.Text) <= 0 Then
            MsgBox("Digite o valor da transferência!", MsgBoxStyle.Exclamation)
            txtValor.Focus()
            Exit Sub
        End If
        ' The conciliation and closed-month checks use the values now on the form, including a
        ' changed date.
        If Bloqueada() Then Exit Sub

        Dim valor As Double = CDbl(txtValor.Text)
        Dim agora As Date = GetDataHoraMySQL()
        ' A transfer not yet saved has no code; a filled code selects the update branch.
        Dim novo As Boolean = (Trim(txtCodigoPrincipal.Text) = "")
        Dim rs As New Recordset
        Dim origem, destino As Object()
        ' The account data is read again from conta_corrente: items 0 to 2 go into the movement
        ' rows, items 3 to 5 into the accounting lines.
        origem = DadosConta(CDbl(txtCodigoContaOrigem.Text))
        destino = DadosConta(CDbl(txtCodigoContaDestino.Text))
        Dim extenso As String = ValorPorExtenso(CDec(valor))
        Dim ok As Boolean = True
        Dim id As Double

        ' All writes below form one transaction, so the three tables and the accounting agree or
        ' nothing is kept. ok is chained with And, which evaluates both sides, so later statements
        ' still run after a failure; the ROLLBACK discards them.
        Executar("START TRANSACTION")
        If novo Then
            ' The debit is an outros row on the origin account, typed as a transfer, with
            ' favorecido 0 and already finalised.
            ok = ok And ExecutarParametros("insert into outros (IdTipoPagamentos, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, ValorTotal, ValorExtenso, Finalizado, Simples, Observacoes, IdUsuario, DataInclusao) values (?, ?, ?, ?, ?, ?, ?, 0, ?, ?, 'S', 'S', ?, ?, ?)",
                                           TipoTransferencia, txtDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, origem(0), origem(1), origem(2), valor, extenso, txtHistorico.Text, usuario.id, agora)
            ' Read at once, because both the transferencia row and the accounting lines need it.
            idOutro = GetLastInsertID("outros")
            ' The credit is the matching row in outras, on the destination account.
            ok = ok And ExecutarParametros("insert into outras (IdTipoPagamentos, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, ValorTotal, ValorExtenso, Finalizado, Simples, Observacoes, IdUsuario, DataInclusao) values (?, ?, ?, ?, ?, ?, ?, 0, ?, ?, 'S', 'S', ?, ?, ?)",
                                           TipoTransferencia, txtDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, destino(0), destino(1), destino(2), valor, extenso, txtHistorico.Text, usuario.id, agora)
            idOutra = GetLastInsertID("outras")
            ' The link row keeps both account ids and both movement ids; LocalizarTransferencia
            ' and Excluir read them.
            ok = ok And ExecutarParametros("insert into transferencia (Data, IdContaOrigem, IdContaDestino, Valor, Documento, Historico, IdOutro, IdOutra, IdUsuario, DataInclusao) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                           dtpData.Value.Date, origem(2), destino(2), valor, txtDocumento.Text, txtHistorico.Text, idOutro, idOutra, usuario.id, agora)
            id = GetLastInsertID("transferencia")
        Else
            ' An update keeps the code and the ids loaded by LocalizarTransferencia, rewriting the
            ' rows in place.
            id = CDbl(txtCodigoPrincipal.Text)
            ok = ok And ExecutarParametros("update outros set Documento = ?, Data = ?, CBData = ?, IdBanco = ?, IdAgencia = ?, IdConta = ?, ValorTotal = ?, ValorExtenso = ?, Observacoes = ? where IdOutro = ?",
                                           txtDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, origem(0), origem(1), origem(2), valor, extenso, txtHistorico.Text, idOutro)
            ok = ok And ExecutarParametros("update outras set Documento = ?, Data = ?, CBData = ?, IdBanco = ?, IdAgencia = ?, IdConta = ?, ValorTotal = ?, ValorExtenso = ?, Observacoes = ? where IdOutra = ?",
                                           txtDocumento.Text, dtpData.Value.Date, dtpData.Value.Date, destino(0), destino(1), destino(2), valor, extenso, txtHistorico.Text, idOutra)
            ok = ok And ExecutarParametros("update transferencia set Data = ?, IdContaOrigem = ?, IdContaDestino = ?, Valor = ?, Documento = ?, Historico = ? where IdTransferencia = ?",
                                           dtpData.Value.Date, origem(2), destino(2), valor, txtDocumento.Text, txtHistorico.Text, id)
        End If
        ' The accounting entry: the destination bank debited, the origin bank credited.
        ok = ok And ExecutarParametros("delete from contabilidade where Tabela = 5 and IdTabela = ?", idOutro)
        ' The old lines were deleted just before, so a changed amount, date or account replaces
        ' both lines instead of adding to them. Chave 1 is the debit and chave 2 the credit, each
        ' for the full amount.
        ok = ok And GravarPartida(1, destino, "D", valor, agora)
        ok = ok And GravarPartida(2, origem, "C", valor, agora)
        ' On any failure the whole save is undone, and the form keeps what was typed.
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível salvar a transferência.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' The trail code is zero-padded: transfer 42 is logged as TR 00042.
        GravaRastreamento("TR " & Format(id, "00000") & If(novo, " Foi Salvo", " Foi Alterado"))
        MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")
        ' Reloads from the database so the form shows what was stored, with its ids and status.
        LocalizarTransferencia(id)
    End Sub

    ''' <summary>Of a conta corrente: bank number, agency id, id, accounting account id, account and its description.</summary>
    Private Shared Function DadosConta(id As Double) As Object()
        Dim rs As New Recordset
        If ConsultarParametros("select numero_banco, id_agencia, id, id_conta_contabil, conta_contabil, descricao_conta_contabil from conta_corrente where id = ?", rs, id) Then
            If rs.RecordCount > 0 Then
                ' Val reads the leading digits of the bank number, giving 237 from 237 and 0 from
                ' an empty value. The items are positional, read by index in Salvar and
                ' GravarPartida.
                Return New Object() {CLng(Val(rs.Fields("numero_banco").Value.ToString)), rs.Fields("id_agencia").Value, rs.Fields("id").Value,
                                     rs.Fields("id_conta_contabil").Value, rs.Fields("conta_contabil").Value.ToString, rs.Fields("descricao_conta_contabil").Value.ToString}
            End If
        End If
        ' An account that is not found keeps its id and gets zeros and empty strings, so callers
        ' still receive six items.
        Return New Object() {0, 0, id, 0, "", ""}
    End Function

    Private Function GravarPartida(chave As Integer, conta As Object(), flag As String, valor As Double, agora As Date) As Boolean
        ' Each line is tied to Tabela 5 and idOutro, which is how the deletes in Salvar and
        ' Excluir find it. The date and complement are taken from the form.
        Return ExecutarParametros("insert into contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, IdChave, Data, Flag, Complemento, Valor, IdUsuario, DataInclusao) values (5, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                  idOutro, conta(3), conta(4), conta(5), chave, dtpData.Value.Date, flag, txtHistorico.Text, valor, usuario.id, agora)
    End Function

    Private Sub Excluir()
        If Trim(txtCodigoPrincipal.Text) = "" Then Exit Sub
        If Bloqueada() Then Exit Sub
        If MsgBox("Tem certeza que deseja excluir a Transferência " & txtCodigoPrincipal.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Executar("START TRANSACTION")
        ' The link, both movements and the accounting lines are removed together or not at all.
        Dim ok As Boolean = ExecutarParametros("delete from transferencia where IdTransferencia = ?", CDbl(txtCodigoPrincipal.Text))
        ok = ok And ExecutarParametros("delete from outros where IdOutro = ?", idOutro)
        ok = ok And ExecutarParametros("delete from outras where IdOutra = ?", idOutra)
        ok = ok And ExecutarParametros("delete from contabilidade where Tabela = 5 and IdTabela = ?", idOutro)
        If Not ok Then
            Executar("ROLLBACK")
            MsgBox("Não foi possível excluir a transferência.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Executar("COMMIT")
        ' Logged before LimparCampos, which empties the code.
        GravaRastreamento("TR " & txtCodigoPrincipal.Text & " Foi Excluido")
        MsgBox("Registros Excluidos com sucesso.", MsgBoxStyle.Information)
        LimparCampos()
    End Sub

    Private Sub btSalvar_Click(sender As Object, e As EventArgs) Handles btSalvar.Click
        Salvar()
    End Sub

    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click
        Excluir()
    End Sub

    Private Sub btNovo_Click(sender As Object, e As EventArgs) Handles btNovo.Click
        LimparCampos()
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Close()
    End Sub

    Private Sub BttContabilizacao_Click(sender As Object, e As EventArgs) Handles BttContabilizacao.Click
        ' There is nothing to show until a transfer has been saved or loaded.
        If idOutro = 0 Then Exit Sub
        ' Passes the debit row's id and Tag 5, the same IdTabela and Tabela the accounting lines
        ' were written with.
        frmContabilizacao.txtCodigoPrincipal.Text = Format(idOutro, "00000")
        frmContabilizacao.txtValorCusto.Text = txtValor.Text
        frmContabilizacao.dtDataLancamento.Value = dtpData.Value
        frmContabilizacao.txtDescricaoHistorico.Text = txtHistorico.Text
        frmContabilizacao.LblStatus.Text = LblStatus.Text
        frmContabilizacao.Tag = 5
        frmContabilizacao.Show()
    End Sub

    Private Sub btPesqContaOrigem_Click(sender As Object, e As EventArgs) Handles btPesqContaOrigem.Click
        ' The search window calls the named public method back with the chosen id; ativo=1 limits
        ' it to active accounts.
        PesquisarContaCorrente(Me, "LocalizarContaOrigem", "ativo=1")
    End Sub

    Private Sub btPesqContaDestino_Click(sender As Object, e As EventArgs) Handles btPesqContaDestino.Click
        PesquisarContaCorrente(Me, "LocalizarContaDestino", "ativo=1")
    End Sub

    Private Sub txtCodigoContaOrigem_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoContaOrigem.KeyDown
        ' Enter looks up the typed code, and F3 opens the search.
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(txtCodigoContaOrigem.Text) Then
            LocalizarContaOrigem(CDbl(txtCodigoContaOrigem.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarContaCorrente(Me, "LocalizarContaOrigem", "ativo=1")
        End If
    End Sub

    Private Sub txtCodigoContaDestino_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoContaDestino.KeyDown
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(txtCodigoContaDestino.Text) Then
            LocalizarContaDestino(CDbl(txtCodigoContaDestino.Text))
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarContaCorrente(Me, "LocalizarContaDestino", "ativo=1")
        End If
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        SomenteDouble(e.KeyChar, txtValor, False)
    End Sub

    Private Sub txtValor_LostFocus(sender As Object, e As EventArgs) Handles txtValor.LostFocus
        ' Reformats to two decimals with group separators: with a comma decimal separator, 1234,5
        ' becomes 1.234,50.
        If IsNumeric(txtValor.Text) Then txtValor.Text = Format(CDbl(txtValor.Text), "Standard")
    End Sub

    Private Sub frmTransferenciaEntreContas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter moves to the next field, as Tab does.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{Tab}")
    End Sub

End Class
End Namespace
