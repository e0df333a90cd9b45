Imports ADODB
Imports Modulos
Imports Modulos.classPrincipal
Imports Modulos.classMySQL

Namespace Financeiro.NET
Partial Public Class frmRecebimento
    Inherits System.Windows.Forms.Form

    ' The handlers and routines below mirror frmPagamento (SalvarPagamento, Contabil, Navegacao) with the receiving
    ' side's tables: Outras/RecebimentosBaixa/Recebimentos/Receber, Contabilidade Tabela 6 and the
    ' rastreamento prefix "R ".

    Private Sub SalvarPagamento()
        ' Saves the receipt on screen inside one database transaction: it resolves the bank
        ' account, writes the Outras header, settles each lvItem instalment with a
        ' RecebimentosBaixa row and rebuilds the accounting entries. It then commits or rolls back
        ' according to MSucesso. VB's And does not short-circuit, so every later statement still
        ' runs after one fails; the accumulated flag only decides the final COMMIT or ROLLBACK.
        Dim rs As Recordset = New Recordset
        Dim MTipoOperacao As String = ""
        Dim MTipo As String = ""
        Dim MValorCus As Double = 0, MValorVencido As Double = 0, ValorLiquidoReceber As Double = 0
        Dim IdPagamentoSalvo As Double = 0
        Dim MDataLanc As String = ""
        Dim IdLancamentoItem As Integer
        ' Val reads the leading number from the first three characters of the combo text. Text
        ' that does not start with digits gives 0, which is then stored as IdTipoPagamentos and
        ' TipoPagamento.
        Dim idTipo As Double = Val(Mid(cmbTipoPagamento.Text, 1, 3))
        Dim MSucesso As Boolean = True
        ' Each path below ends this transaction: the account and lookup failures roll back and
        ' return early, and otherwise the block at the end commits or rolls back.
        Executar("START TRANSACTION", True, True, 0)

        ' The bank account is looked up only when all three fields are filled; otherwise MIdBanco,
        ' MIdAgencia and MIdConta keep whatever values they already held and are written with the
        ' header as they are.
        If (Trim(txtCodigoBanco.Text) <> "" And Trim(txtAgencia.Text) <> "" And Trim(txtContaCorrente.Text) <> "") Then
            If ConsultarParametros("SELECT * FROM `Conta_Corrente` WHERE Id_Banco = ? And Agencia = ? And conta_corrente = ?", rs,
                                   Trim(txtCodigoBanco.Text), Trim(txtAgencia.Text), Trim(txtContaCorrente.Text)) Then
                If rs.RecordCount > 0 Then
                    ' These form-level fields carry the account into the Outras INSERT or UPDATE
                    ' below.
                    MIdBanco = rs.Fields("Numero_Banco").Value
                    MIdAgencia = rs.Fields("Id_Agencia").Value
                    MIdConta = rs.Fields("Id").Value
                    MContaIdC = rs.Fields("Id_Conta_Contabil").Value
                    MContaC = rs.Fields("Conta_Contabil").Value
                    MContaDescC = rs.Fields("Descricao_Conta_Contabil").Value
                Else
                    MsgBox("Banco/Agência/Conta não cadastrada.", MsgBoxStyle.Critical, "Erro")
                    txtCodigoBanco.Focus()
                    Executar("ROLLBACK", True, True, 0)
                    Return
                End If
            End If
            rs.Close()
        End If

        ' Column 4 of each item is the description and column 5 the amount received. Descriptions
        ' are joined with two spaces and later trimmed and upper-cased into Observacoes. Amounts
        ' are summed into MValorCus through implicit string-to-Double conversion, so items of 100
        ' and 50 give 150.
        For i As Integer = 0 To lvItem.Items.Count - 1
            MTipoOperacao = MTipoOperacao & "  " & lvItem.Items(i).SubItems(4).Text
            MValorCus = MValorCus + lvItem.Items(i).SubItems(5).Text
        Next i

        ' The header is found by txtCodigo: no row means a new receipt (INSERT branch) and an
        ' existing row means an edit (UPDATE branch). Only a failed query takes the Else that
        ' reports the receipt as not found and rolls back.
        If ConsultarParametros("SELECT * FROM `Outras` Where IdOutra = ?", rs, Val(Trim(txtCodigo.Text))) Then
            If rs.RecordCount <= 0 Then
                ' On insert, ValorTotal is the item sum MValorCus while ValorExtenso spells out
                ' txtValorTotPagto; IdDesp is fixed at 0 and the row is created finished ('S') and
                ' non-simple ('N').
                MSucesso = MSucesso And ExecutarParametros("INSERT INTO outras (IdTipoPagamentos, NumCheque, Documento, Data, CBData, IdBanco, IdAgencia, IdConta, Favorecido, IdDesp, ValorTotal, ValorExtenso, Finalizado, Simples, Observacoes, IdUsuario, DataInclusao) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 0, ?, ?, 'S', 'N', ?, ?, NOW())",
                                   idTipo, Trim(txtNDocTipoPgto.Text), Trim(txtNChequeDoc.Text), dtpData.Value, dtpData.Value,
                                   MIdBanco, MIdAgencia, MIdConta, Val(Trim(txtCodFavorecido.Text)), MValorCus,
                                   ValorPorExtenso(Trim(txtValorTotPagto.Text)), UCase(Trim(MTipoOperacao)), usuario.id)
                ' The new id is taken only when no id is on screen, and is zero-padded to five
                ' digits, so 42 becomes "00042"; every later statement keys on this text through
                ' CDbl.
                If (txtCodigoPrincipal.Text.Length = 0) Then
                    txtCodigoPrincipal.Text = Format(classPrincipal.GetLastInsertID("outras"), "00000")
                End If

                ' Settlement rows tied to this id are cleared first, so the loop below writes one
                ' per item without duplicating rows from earlier saves.
                MSucesso = MSucesso And ExecutarParametros("DELETE FROM recebimentosbaixa WHERE IdOutros = ?", CDbl(txtCodigoPrincipal.Text))

                For i As Integer = 0 To lvItem.Items.Count - 1
                    ' Item columns: 0 is the lançamento id, 1 the instalment id, 3 the document, 5
                    ' the amount received and 6 the amount open on the instalment.
                    Dim idLan As Double = CDbl(lvItem.Items(i).SubItems(0).Text)
                    Dim idVenc As Double = CDbl(lvItem.Items(i).SubItems(1).Text)
                    Dim valorRecebido As Double = CDbl(lvItem.Items(i).SubItems(5).Text)
                    MValorVencido = lvItem.Items(i).SubItems(6).Text
                    ' The remainder left open; for example, 300 open and 200 received leaves 100
                    ' for the new instalment inserted below.
                    ValorLiquidoReceber = MValorVencido - valorRecebido
                    IdLancamentoItem = idLan
                    ' The comparison is exact, so any difference between the two amounts takes the
                    ' partial branch.
                    If MValorVencido = valorRecebido Then
                        ' A full settlement closes the instalment and marks the whole receivable
                        ' (Receber) finished by lançamento id.
                        MSucesso = MSucesso And ExecutarParametros("UPDATE Recebimentos SET Finalizado = 'S', Pago = 'S' WHERE IdLancamentos = ? AND IdVencimentos = ?", idLan, idVenc)
                        MSucesso = MSucesso And ExecutarParametros("UPDATE Receber SET Finalizado = 'S' WHERE IdLancamento = ?", idLan)
                    Else
                        ' A partial receipt closes the instalment at the amount received and opens
                        ' a new one, due on the receipt date, for the rest.
                        MSucesso = MSucesso And ExecutarParametros("UPDATE Recebimentos SET Finalizado = 'S', Pago = 'S', ValorDocumento = ?, ValorTotal = ?, ValorPagar = ?, ValorSemAcres = ? WHERE IdLancamentos = ? AND IdVencimentos = ?",
                                           valorRecebido, valorRecebido, valorRecebido, valorRecebido, idLan, idVenc)
                        ' The remainder row copies the item's document and takes Tipo 31 and
                        ' status 'Aprovado'. Receber stays open here because only the
                        ' full-settlement branch finishes it.
                        MSucesso = MSucesso And ExecutarParametros("INSERT INTO Recebimentos (IdLancamentos, DataVencimento, Documento, ValorDocumento, Tipo, ValorTotal, ValorPagar, IdUsuario, DataInclusao, Status) VALUES (?, ?, ?, ?, 31, ?, ?, ?, NOW(), 'Aprovado')",
                                           idLan, dtpData.Value.Date, lvItem.Items(i).SubItems(3).Text, ValorLiquidoReceber, ValorLiquidoReceber, ValorLiquidoReceber, usuario.id)
                    End If

                    ' Tipo 6 and IdOutros tie each settlement row to this receipt. BttExcluir
                    ' reopens instalments through these rows, and the previous/next buttons
                    ' navigate by their IdOutros.
                    MSucesso = MSucesso And ExecutarParametros("INSERT INTO recebimentosbaixa (IdLancamentos, IdVencimentos, ValorBaixa, DataBaixa, TipoPagamento, IdOutros, Tipo, Finalizado, IdUsuario, DataInclusao, Descricao) VALUES (?, ?, ?, ?, ?, ?, 6, 'S', ?, NOW(), ?)",
                                       idLan, idVenc, valorRecebido, dtpData.Value.Date, idTipo, CDbl(txtCodigoPrincipal.Text), usuario.id, lvItem.Items(i).SubItems(4).Text)
                    ' Each call deletes and rebuilds the Tabela 6 entries for all items of the
                    ' receipt, so after the loop the entries reflect the whole list.
                    SalvarContabil(IdLancamentoItem)
                Next i

                MTipo = "INSERT"
            Else
                ' On an edit the header is rewritten in place, keyed by txtCodigoPrincipal; here
                ' ValorTotal comes from txtValorTotPagto instead of the item sum.
                MSucesso = MSucesso And ExecutarParametros("UPDATE Outras SET IdTipoPagamentos = ?, NumCheque = ?, Documento = ?, Data = ?, CBData = ?, IdBanco = ?, IdAgencia = ?, IdConta = ?, Favorecido = ?, ValorTotal = ?, ValorExtenso = ?, Finalizado = 'S', Simples = 'N', Observacoes = ?, IdUsuario = ?, DataInclusao = NOW() WHERE IdOutra = ?",
                                   idTipo, Trim(txtNDocTipoPgto.Text), Trim(txtNChequeDoc.Text), dtpData.Value, dtpData.Value,
                                   MIdBanco, MIdAgencia, MIdConta, Val(Trim(txtCodFavorecido.Text)), CDbl(Trim(txtValorTotPagto.Text)),
                                   ValorPorExtenso(Trim(txtValorTotPagto.Text)), UCase(Trim(MTipoOperacao)), usuario.id, CDbl(txtCodigoPrincipal.Text))

                MSucesso = MSucesso And ExecutarParametros("DELETE FROM recebimentosbaixa WHERE IdOutros = ?", CDbl(txtCodigoPrincipal.Text))

                ' In the edit branch every item is treated as fully settled: there is no partial
                ' split, and the amount in column 5 is written as the settled value.
                For i As Integer = 0 To lvItem.Items.Count - 1
                    Dim idLan As Double = CDbl(lvItem.Items(i).SubItems(0).Text)
                    IdLancamentoItem = idLan
                    MSucesso = MSucesso And ExecutarParametros("UPDATE Recebimentos SET Finalizado = 'S', Pago = 'S' WHERE IdLancamentos = ? AND IdVencimentos = ?", idLan, CDbl(lvItem.Items(i).SubItems(1).Text))
                    MSucesso = MSucesso And ExecutarParametros("UPDATE Receber SET Finalizado = 'S' WHERE IdLancamento = ?", idLan)
                    MSucesso = MSucesso And ExecutarParametros("INSERT INTO recebimentosbaixa (IdLancamentos, IdVencimentos, ValorBaixa, DataBaixa, TipoPagamento, IdOutros, Tipo, Finalizado, IdUsuario, DataInclusao, Descricao) VALUES (?, ?, ?, ?, ?, ?, 6, 'S', ?, NOW(), ?)",
                                       idLan, CDbl(lvItem.Items(i).SubItems(1).Text), CDbl(Trim(lvItem.Items(i).SubItems(5).Text)), dtpData.Value.Date, idTipo,
                                       CDbl(txtCodigoPrincipal.Text), usuario.id, lvItem.Items(i).SubItems(4).Text)
                    ' Unlike the insert branch, the accounting entries are rebuilt here only when
                    ' intIdEmpresa is not 204.
                    If intIdEmpresa <> 204 Then SalvarContabil(IdLancamentoItem)
                Next i
                MTipo = "UPDATE"
            End If
        Else
            MsgBox("Lançamento não encontrado.", MsgBoxStyle.Exclamation, "Atenção")
            txtCodigo.Focus()
            Executar("ROLLBACK", True, True, 0)
            Exit Sub
        End If

        rs.Close()

        ' A commit requires both no pending VB error and MSucesso still true after every statement
        ' above.
        If Err.Number <> 0 Or Not MSucesso Then
            MsgBox("Não foi possível completar: Mensagem N°: " & Err.Number & " (" & Err.Description & ")", MsgBoxStyle.Critical, "Erro")
            Executar("ROLLBACK", True, True, 0)
            ' The id of a receipt just inserted is rolled back with it.
            If MTipo = "INSERT" Then txtCodigoPrincipal.Text = ""
        Else
            ' The trace line uses the "R " prefix with the receipt id and records whether the
            ' receipt was created or changed.
            Executar("COMMIT", True, True, 0)

            If MTipo = "INSERT" Then
                classPrincipal.GravaRastreamento("R " & txtCodigoPrincipal.Text & " Foi Salvo")
            Else
                classPrincipal.GravaRastreamento("R " & txtCodigoPrincipal.Text & " Foi Alterado")
            End If
            ' The id and date are copied before LimparForm clears the controls they come from.
            IdPagamentoSalvo = txtCodigoPrincipal.Text
            MDataLanc = dtpData.Value
            LimparForm(Me)
            MsgBox("Dados salvos com sucesso.", MsgBoxStyle.Information, "Salvo.")

            ' After a save with a positive id, frmContabilizacao receives the id, the item sum,
            ' the date and the status. Its Tag is set to 6, the same table number the accounting
            ' entries use.
            If (IdPagamentoSalvo > 0) Then
                frmContabilizacao.txtCodigoPrincipal.Text = IdPagamentoSalvo
                frmContabilizacao.txtValorCusto.Text = MValorCus
                frmContabilizacao.dtDataLancamento.Value = MDataLanc
                frmContabilizacao.LblStatus.Text = LblStatus.Text
                frmContabilizacao.Tag = 6
                frmContabilizacao.Show()
            End If
        End If

    End Sub

    ''' <summary>The active account of plano_contas with this printed code: id, code and description.</summary>
    Private Function ContaPlano(contaImpressao As String) As Object()
        ' Defaults to id 0 with an empty code and description, which is what callers get when the
        ' query fails or no active account has that printed code.
        Dim rs As New Recordset
        Dim conta As Object() = {0, "", ""}
        ' The schema name in strBD_PlanoContas is concatenated into the statement; only the
        ' printed code is passed as a parameter.
        If ConsultarParametros("Select id, conta_impressao, descricao from " & strBD_PlanoContas & ".`plano_contas` where conta_impressao = ? AND ativo = 1", rs, contaImpressao) Then
            If rs.RecordCount > 0 Then
                conta = {rs.Fields("id").Value, rs.Fields("conta_impressao").Value.ToString, rs.Fields("descricao").Value.ToString}
            End If
            rs.Close()
        End If
        Return conta
    End Function

    ''' <summary>
    ''' Writes one Tabela 6 entry for the receipt in txtCodigoPrincipal, dated by dtpData, with
    ''' IdChave fixed at 1. Here conta is the three-element array from ContaPlano and flag is "D" or
    ''' "C".
    ''' </summary>
    Private Sub InserirContabil(conta As Object(), flag As String, valor As Double, complemento As String)
        ExecutarParametros("insert into contabilidade (Tabela, IdTabela, IdContabil, ContaContabil, Descricao, IdChave, Data, Flag, Complemento, Valor, IdUsuario, Datainclusao) VALUES (6, ?, ?, ?, ?, 1, ?, ?, ?, ?, ?, ?)",
                           CDbl(txtCodigoPrincipal.Text), conta(0), conta(1), Trim(conta(2)), dtpData.Value, flag, complemento, valor, usuario.id, GetDataHoraMySQL())
    End Sub

    ''' <summary>
    ''' Rebuilds every accounting entry (Tabela 6) of this receipt from the items in lvItem, the
    ''' mirror of frmPagamento.SalvarContabil. For each item: the bank account is debited with the
    ''' amount received; juro is credited to contabil.juros.cliente, desconto and taxa are debited
    ''' to contabil.desconto.cliente and contabil.taxa.cliente; the customer account is credited
    ''' with what balances them. Example: received 1000 with juro 20, desconto 5 and taxa 3 gives
    ''' bank D 1000, desconto D 5, taxa D 3, juros C 20 and customer C 1000 - 20 + 5 + 3 = 988.
    ''' </summary>
    Private Sub SalvarContabil(ByVal idLancamento As Integer)
        ' Without a receipt id there is nothing to key the entries on, and CDbl below would fail
        ' on empty text.
        If Trim(txtCodigoPrincipal.Text) = "" Then Exit Sub
        Dim rs As New Recordset
        Dim juro As Double = 0, desconto As Double = 0, taxa As Double = 0, saldo As Double = 0

        ' All entries of this receipt are deleted first, so the loop rebuilds the full set.
        ExecutarParametros("Delete From contabilidade WHERE IdTabela = ? AND Tabela = 6", CDbl(txtCodigoPrincipal.Text))

        ' Both accounts are resolved once for all items: the customer's from txtContaContabilFor,
        ' filled by LocalizarLancamentoReceber, and the bank's from txtContaContabilBanco. A code
        ' with no active account yields id 0 and empty texts in the entries.
        Dim contaCliente As Object() = ContaPlano(txtContaContabilFor.Text)
        Dim contaBanco As Object() = ContaPlano(txtContaContabilBanco.Text)

        For i As Integer = 0 To lvItem.Items.Count - 1
            ' Reset per item so that an instalment that is not found contributes no juro, desconto
            ' or taxa left over from the previous item.
            juro = 0 : desconto = 0 : taxa = 0
            ' The adjustments come from the instalment row, which a partial receipt has already
            ' updated within the same save.
            If ConsultarParametros("SELECT juro, desconto, taxa FROM `Recebimentos` Where IdLancamentos = ? and IdVencimentos = ?", rs,
                                   CDbl(lvItem.Items(i).SubItems(0).Text), CDbl(lvItem.Items(i).SubItems(1).Text)) Then
                If rs.RecordCount > 0 Then
                    juro = rs.Fields("juro").Value
                    desconto = rs.Fields("desconto").Value
                    taxa = rs.Fields("taxa").Value
                End If
                rs.Close()
            End If

            Dim complemento As String = lvItem.Items(i).SubItems(4).Text
            ' saldo starts at the amount received and ends as the customer credit.
            saldo = CDbl(Trim(lvItem.Items(i).SubItems(5).Text))

            ' Only positive amounts create an entry and change saldo; zero or negative values are
            ' skipped.
            If juro > 0 Then
                saldo = saldo - juro
                InserirContabil(ContaPlano(GetConfig("contabil.juros.cliente")), "C", juro, complemento)
            End If
            If desconto > 0 Then
                saldo = saldo + desconto
                InserirContabil(ContaPlano(GetConfig("contabil.desconto.cliente")), "D", desconto, complemento)
            End If
            If taxa > 0 Then
                saldo = saldo + taxa
                InserirContabil(ContaPlano(GetConfig("contabil.taxa.cliente")), "D", taxa, complemento)
            End If

            'Recebimento Cliente Credito
            InserirContabil(contaCliente, "C", saldo, complemento)
            'Recebimento Banco Debito
            InserirContabil(contaBanco, "D", CDbl(Trim(lvItem.Items(i).SubItems(5).Text)), complemento)
        Next
    End Sub

    Private Sub BttLocalizar_Click(sender As Object, e As EventArgs) Handles BttLocalizar.Click
        ' The string passed to PesquisarReceb matches the LocalizarReceb method that the other
        ' handlers call.
        PesquisarReceb(Me, "LocalizarReceb", "")
    End Sub

    Private Sub BttExcluir_Click(sender As Object, e As EventArgs) Handles BttExcluir.Click

        Dim rsBaixa As New Recordset

        ' The period is built from characters 7–10 (year) and 4–5 (month) of the date text, which
        ' assumes a dd/MM/yyyy format, giving a yyyyMM number. A receipt dated before the open
        ' period intAnoMesAberto cannot be deleted.
        If intAnoMesAberto > CDbl(Mid(dtpData.Value, 7, 4) & (Mid(dtpData.Value, 4, 2))) Then
            MsgBox("O lote está fechado, verifique na contabilidade!", MsgBoxStyle.Exclamation)
            dtpData.Focus()
            Exit Sub
        End If

        ' Any status text means the receipt is already reconciled, and deletion is refused.
        If LblStatus.Text <> "" Then
            MsgBox("Receb. já conciliado, verifique!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            If MsgBox("Tem certeza que deseja excluir o recebimento " & Format(Convert.ToDouble(txtCodigoPrincipal.Text), "00000") & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' The id is read once so that the deletes below do not depend on the text box.
                Dim idRecebimento As Double = CDbl(txtCodigoPrincipal.Text)

                ' The reopen updates and the deletes run in one transaction; only a failed query
                ' of RecebimentosBaixa takes the rollback branch.
                Executar("START TRANSACTION", True, True)

                ' Each RecebimentosBaixa row names an instalment settled by this receipt; the
                ' instalment and its receivable are reopened before the rows are deleted.
                If ConsultarParametros("Select * from `RecebimentosBaixa` where IdOutros = ?", rsBaixa, idRecebimento) Then
                    ' The settlement rows must be read before they are deleted below, since they
                    ' are this receipt's link to its instalments.
                    While rsBaixa.EOF = False
                        ExecutarParametros("UPDATE Recebimentos SET Finalizado = 'N', Pago = 'N' WHERE IdLancamentos = ? AND IdVencimentos = ?",
                                           rsBaixa.Fields("IdLancamentos").Value, rsBaixa.Fields("IdVencimentos").Value)
                        ExecutarParametros("UPDATE Receber SET Finalizado = 'N' WHERE IdLancamento = ?", rsBaixa.Fields("IdLancamentos").Value)
                        rsBaixa.MoveNext()
                    End While
                    rsBaixa.Close()

                    ' Only the non-simple header is removed, matching the Simples = 'N' that
                    ' SalvarPagamento writes; the settlement rows and the Tabela 6 entries are
                    ' deleted next.
                    ExecutarParametros("Delete from `Outras` where IdOutra = ? and Simples = 'N'", idRecebimento)
                    ExecutarParametros("Delete from `RecebimentosBaixa` where IdOutros = ?", idRecebimento)
                    ExecutarParametros("Delete from `Contabilidade` where IdTabela = ? And tabela = 6", idRecebimento)

                    Executar("COMMIT", True, True)

                    ' Logged with the same "R " prefix as saves, before BttNovo's click handler
                    ' runs.
                    GravaRastreamento("R " & txtCodigoPrincipal.Text & " Foi Excluido")
                    MsgBox("Registros Excluidos com sucesso.", MsgBoxStyle.Information)
                    BttNovo.PerformClick()
                Else
                    Executar("ROLLBACK", True, True)
                End If
            End If
        End If
    End Sub

    'Botão anterior
    Private Sub btAnterior_Click(sender As Object, e As EventArgs) Handles btAnterior.Click
        ' Finds the nearest lower receipt id that has settlement rows and a non-simple header;
        ' with no receipt loaded it jumps to the lowest such id instead.
        Dim idAtual As Double = 0
        Dim rs As Recordset = New Recordset
        Dim ok As Boolean
        If (txtCodigoPrincipal.Text.Length > 0) Then
            idAtual = CDbl(txtCodigoPrincipal.Text)
            ok = ConsultarParametros("Select recebimentosbaixa.IdOutros as regLancamento From recebimentosbaixa INNER Join outras ON recebimentosbaixa.IdOutros = outras.IdOutra Where recebimentosbaixa.IdOutros < ? and Outras.Simples = 'N' order by recebimentosbaixa.IdOutros desc limit 1", rs, idAtual)
        Else
            ok = Consultar("Select recebimentosbaixa.IdOutros as regLancamento From recebimentosbaixa INNER Join outras ON recebimentosbaixa.IdOutros = outras.IdOutra Where Outras.Simples = 'N' order by recebimentosbaixa.IdOutros limit 1", rs, True, True)
        End If

        If ok Then
            If (rs.RecordCount > 0) Then
                ' A result equal to the current id is reported as no previous record rather than
                ' reloaded.
                If (rs.Fields("regLancamento").Value = idAtual) Then
                    MsgBox("Nenhum registro anterior.", MsgBoxStyle.Information, "Primeiro registro")
                Else
                    LocalizarReceb(rs.Fields("regLancamento").Value)
                End If
            Else
                MsgBox("Nenhum registro anterior.", MsgBoxStyle.Information, "Primeiro registro")
            End If
        End If
    End Sub

    'Botão próximo
    Private Sub btProximo_Click(sender As Object, e As EventArgs) Handles btProximo.Click
        ' Mirror of btAnterior: the nearest higher id or, with no receipt loaded, the highest such
        ' id, the opposite end from btAnterior.
        Dim idAtual As Double = 0
        Dim rs As Recordset = New Recordset
        Dim ok As Boolean
        If (txtCodigoPrincipal.Text.Length > 0) Then
            idAtual = CDbl(txtCodigoPrincipal.Text)
            ok = ConsultarParametros("Select recebimentosbaixa.IdOutros as regLancamento From recebimentosbaixa INNER Join outras ON recebimentosbaixa.IdOutros = outras.IdOutra Where recebimentosbaixa.IdOutros > ? and Outras.Simples = 'N' order by recebimentosbaixa.IdOutros limit 1", rs, idAtual)
        Else
            ok = Consultar("Select recebimentosbaixa.IdOutros as regLancamento From recebimentosbaixa INNER Join outras ON recebimentosbaixa.IdOutros = outras.IdOutra Where Outras.Simples = 'N' order by recebimentosbaixa.IdOutros desc limit 1", rs, True, True)
        End If

        If ok Then
            If (rs.RecordCount > 0) Then
                If (rs.Fields("regLancamento").Value = idAtual) Then
                    MsgBox("Nenhum registro posterior.", MsgBoxStyle.Information, "Último registro")
                Else
                    LocalizarReceb(rs.Fields("regLancamento").Value)
                End If
            Else
                MsgBox("Nenhum registro posterior.", MsgBoxStyle.Information, "Último registro")
            End If
        End If
    End Sub

    Private Sub btLimparHistorico_Click(sender As Object, e As EventArgs) Handles btLimparHistorico.Click
        txtCodigoHistorico.Text = ""
        txtHistorico.Text = ""
    End Sub

    Private Sub btLocalizarHistorico_Click(sender As Object, e As EventArgs) Handles btLocalizarHistorico.Click
        PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
    End Sub

    ''' <summary>
    ''' Both fields are cleared first, so an unknown or inactive id leaves them empty; a hit shows
    ''' the id zero-padded to five digits and the description upper-cased. The method's name is the
    ''' string handed to PesquisarHistorico.
    ''' </summary>
    Public Sub LocalizarHistorico(ByVal id As Double)
        Dim rs As New Recordset
        txtCodigoHistorico.Text = ""
        txtHistorico.Text = ""
        If ConsultarParametros("Select descricao from " & strBD_Contab & ".historico_padrao where id=? And ativo=1", rs, id) Then
            If rs.RecordCount > 0 Then
                txtCodigoHistorico.Text = Format(id, "00000")
                txtHistorico.Text = UCase(rs.Fields("descricao").Value.ToString)
            End If
            rs.Close()
        End If
    End Sub

    Private Sub txtCodigoHistorico_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoHistorico.KeyDown
        If e.KeyCode = Keys.F3 Then
            PesquisarHistorico(Me, "LocalizarHistorico", "ativo=1")
        ElseIf e.KeyCode = Keys.Enter And txtCodigoHistorico.Text.Length > 0 Then
            ' Enter looks up the typed code directly, and F3 opens the search instead.
            LocalizarHistorico(txtCodigoHistorico.Text)
        End If
    End Sub

    ''' <summary>
    ''' Each change empties the document number field and enables it only when the payment type text
    ''' contains "cheque" in any letter case.
    ''' </summary>
    Private Sub cmbTipoPagamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoPagamento.SelectedIndexChanged
        lblNDocTipoPgto.Text = "Nº Cheque:"
        txtNDocTipoPgto.Text = ""
        txtNDocTipoPgto.Enabled = False
        If cmbTipoPagamento.Text.Trim.ToLower.Contains("cheque") Then
            txtNDocTipoPgto.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking an item moves it back into the edit fields and removes it from the list, so editing
    ''' means taking the item out and adding it again; TotalizarPagto then recomputes the totals.
    ''' txtIdLan is set first because its TextChanged handler clears the other fields.
    ''' </summary>
    Private Sub lvItem_Click(sender As Object, e As EventArgs) Handles lvItem.Click
        For Each itmX As ListViewItem In lvItem.SelectedItems
            txtIdLan.Text = itmX.SubItems(0).Text
            txtIdVenc.Text = itmX.SubItems(1).Text
            txtVenc.Text = itmX.SubItems(2).Text
            txtDoc.Text = itmX.SubItems(3).Text
            txtHistorico.Text = itmX.SubItems(4).Text
            ' Both value fields start at the amount from column 5.
            txtValorPagto.Text = itmX.SubItems(5).Text
            txtValorLanc.Text = itmX.SubItems(5).Text
            lvItem.Items.Remove(lvItem.SelectedItems(0))
            TotalizarPagto()
        Next
    End Sub

    ''' <summary>
    ''' A double click drops the item without loading it, recomputes the totals and moves focus to
    ''' btPesqLanc.
    ''' </summary>
    Private Sub lvItem_DoubleClick(sender As Object, e As EventArgs) Handles lvItem.DoubleClick
        If lvItem.SelectedItems.Count > 0 Then
            lvItem.Items.Remove(lvItem.SelectedItems(0))
            TotalizarPagto()
        End If
        btPesqLanc.Select()
    End Sub

    ''' <summary>
    ''' Leaving the code field with text in it loads that receipt.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        If Trim(txtCodigo.Text) <> "" Then
            LocalizarReceb(Trim(txtCodigo.Text))
        End If
    End Sub

    Private Sub txtCodigoBanco_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoBanco.KeyDown
        If e.KeyCode = Keys.Enter And txtCodigoBanco.Text.Length > 0 Then
            LocalizarContaCorrente(txtCodigoBanco.Text)
        ElseIf e.KeyCode = Keys.F3 Then
            PesquisarContaCorrente(Me, "LocalizarContaCorrente", "ativo=1")
        End If
    End Sub

    Private Sub txtCodigoPesquisa_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodigoPesquisa.KeyDown
        If txtCodigoPesquisa.Text.Length > 0 And e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the text box; only numeric text
            ' is searched.
            e.SuppressKeyPress = True
            If IsNumeric(txtCodigoPesquisa.Text) = True Then
                LocalizarReceb(txtCodigoPesquisa.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The fields are cleared here as well because pressing Enter on an unchanged code does not
    ''' raise TextChanged.
    ''' </summary>
    Private Sub txtIdLan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIdLan.KeyDown
        If txtIdLan.Text <> "" And e.KeyCode = Keys.Enter Then
            txtIdVenc.Text = ""
            txtVenc.Text = ""
            txtDoc.Text = ""
            txtValorLanc.Text = ""
            txtValorPagto.Text = ""
            txtHistorico.Text = ""

            LocalizarLancamentoReceber(CDbl(txtIdLan.Text))
        End If
    End Sub

    ''' <summary>
    ''' A new lançamento code makes the instalment on screen stale, so its fields are emptied;
    ''' the lookups fill txtIdLan before the other fields.
    ''' </summary>
    Private Sub txtIdLan_TextChanged(sender As Object, e As EventArgs) Handles txtIdLan.TextChanged
        txtIdVenc.Text = ""
        txtVenc.Text = ""
        txtDoc.Text = ""
        txtValorLanc.Text = ""
        txtValorPagto.Text = ""
        txtHistorico.Text = ""
    End Sub

    ''' <summary>
    ''' The receivables twin of frmPagamento.LocalizarLancamentoPagar: the first open instalment
    ''' (Recebimentos) of the lançamento, then its receivable and payer.
    ''' </summary>
    Public Sub LocalizarLancamentoReceber(id As Double)
        ' Loads the first open instalment in IdVencimentos order into the edit fields, then the
        ' receivable's description and the payer from the fornecedor table.
        Dim rs As Recordset = New Recordset
        Dim rs1 As Recordset = New Recordset
        Dim rsFor As Recordset = New Recordset
        If ConsultarParametros("SELECT * FROM `recebimentos` WHERE IdLancamentos = ? AND finalizado = 'N' ORDER BY IdVencimentos", rs, id) Then
            If rs.RecordCount > 0 Then
                ' txtIdLan is set first: if its text changes, TextChanged clears the other fields,
                ' which are then filled below.
                txtIdLan.Text = Format(rs.Fields("IdLancamentos").Value, "00000")
                txtIdVenc.Text = Format(rs.Fields("IdVencimentos").Value, "00000")
                txtVenc.Text = Format(rs.Fields("DataVencimento").Value, "dd/MM/yyyy")
                txtDoc.Text = rs.Fields("Documento").Value.ToString
                ' Both value fields get ValorPagar in the "Standard" format, with thousands
                ' separators and two decimals.
                txtValorLanc.Text = Format(rs.Fields("ValorPagar").Value, "Standard")
                txtValorPagto.Text = Format(rs.Fields("ValorPagar").Value, "Standard")
                If ConsultarParametros("SELECT * FROM `Receber` Where `IdLancamento` = ?", rs1, rs.Fields("IdLancamentos").Value) Then
                    If rs1.RecordCount > 0 Then
                        txtHistorico.Text = UCase(rs1.Fields("Descricao").Value.ToString)
                        If ConsultarParametros("SELECT id, nome, conta_ctb from " & strBD_Fornecedor & ".fornecedor where id=?", rsFor, rs1.Fields("Fornecedor").Value) Then
                            If rsFor.RecordCount > 0 Then
                                ' The payer code and name are filled only while they are empty, so
                                ' the first item's payer is kept for the whole receipt. The
                                ' account code in txtContaContabilFor is replaced on every lookup
                                ' and is the customer account that SalvarContabil credits.
                                If txtCodFavorecido.Text = "" Then
                                    txtCodFavorecido.Text = Format(rsFor.Fields("id").Value, "00000")
                                    txtDescricaoFavorecido.Text = rsFor.Fields("nome").Value.ToString
                                End If
                                txtContaContabilFor.Text = rsFor.Fields("conta_ctb").Value.ToString
                            End If
                            rsFor.Close()
                        End If
                    End If
                    rs1.Close()
                End If
            End If
            rs.Close()
        End If
    End Sub

End Class
End Namespace
